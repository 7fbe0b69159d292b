' Declares the grid columns and the working state of a Windows Forms form class. No methods are
' shown here. Every column is declared WithEvents, so handlers elsewhere in the partial class can
' bind to them with Handles clauses. The public fields are how outside code reads or sets the
' form's state, while the private fields hold values that the class's other members share.
Imports System.ComponentModel
Imports Newtonsoft.Json.Linq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these columns is declared WithEvents only so that event handlers can attach to it.
    ''' The designer creates and configures them.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As DataGridViewTextBoxColumn
    Friend WithEvents Codigo As DataGridViewTextBoxColumn
    Friend WithEvents Materia As DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike its neighbours, this is an image column, so its cells carry images rather than text
    ''' values.
    ''' </summary>
    Friend WithEvents Cselec As DataGridViewImageColumn
    Friend WithEvents cSelec2 As DataGridViewTextBoxColumn
    Friend WithEvents cCodProv As DataGridViewTextBoxColumn
    Friend WithEvents Ccodigo As DataGridViewTextBoxColumn
    Friend WithEvents Cnombre As DataGridViewTextBoxColumn
    Friend WithEvents Calmacen As DataGridViewTextBoxColumn
    Friend WithEvents Ccantidad As DataGridViewTextBoxColumn
    Friend WithEvents Cunidad As DataGridViewTextBoxColumn
    Friend WithEvents Cexistencias As DataGridViewTextBoxColumn
    Friend WithEvents Cprecio As DataGridViewTextBoxColumn
    Friend WithEvents Cneto As DataGridViewTextBoxColumn
    Friend WithEvents Cdescuento1 As DataGridViewTextBoxColumn
    Friend WithEvents Cdescuento2 As DataGridViewTextBoxColumn
    Friend WithEvents CporcenIva As DataGridViewTextBoxColumn
    Friend WithEvents CIva As DataGridViewTextBoxColumn
    Friend WithEvents Ctotal As DataGridViewTextBoxColumn
    Friend WithEvents CReferencia As DataGridViewTextBoxColumn
    Friend WithEvents CcomVenta As DataGridViewTextBoxColumn
    Friend WithEvents Ctexto1 As DataGridViewTextBoxColumn
    Friend WithEvents Ctexto2 As DataGridViewTextBoxColumn
    Friend WithEvents Ctexto3 As DataGridViewTextBoxColumn
    Friend WithEvents Cfechaext As DataGridViewTextBoxColumn
    Friend WithEvents Cimporte1 As DataGridViewTextBoxColumn
    Friend WithEvents Cimporte2 As DataGridViewTextBoxColumn
    Friend WithEvents Cimporte3 As DataGridViewTextBoxColumn
    Friend WithEvents Cimporte4 As DataGridViewTextBoxColumn
    Friend WithEvents Csegcont As DataGridViewTextBoxColumn
    Friend WithEvents Cobserv As DataGridViewTextBoxColumn
    Friend WithEvents CidMov As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields are public, so any code holding a reference to the form can assign them
    ''' directly.
    ''' </summary>
    Public idDir As String
    Public estado As String
    Public ultimaCol As Integer
    ''' <summary>
    ''' DataTable is a reference type, so a table assigned here from outside is the same object the
    ''' caller holds, and changes show on both sides.
    ''' </summary>
    Public dtPedido As DataTable
    Public dtPedido2 As DataTable

    Private sCodConcepto As String
    Private idProducto As Integer
    ''' <summary>
    ''' All three names in this single declaration take the Integer type from the one As clause.
    ''' </summary>
    Private idMoned2, idMoned1, idcliente As Integer
    Private listaPre As Boolean
    ''' <summary>
    ''' This field starts at zero until code assigns it.
    ''' </summary>
    Private iva As Double
    ' The host's tax rate as read at load; gravar and gravarMov zero it while saving and put this back.
    Private ivaEmpresa As Double
    Private textGrid As String
    ''' <summary>
    ''' With no As clause, this field is typed Object, so it can hold a value of any type.
    ''' </summary>
    Private LlaveD
    Private idPedido As Integer
    ''' <summary>
    ''' These are Integer fields, so a fractional value assigned to them is rounded to a whole
    ''' number.
    ''' </summary>
    Private decCantidad As Integer
    Private decPrecio As Integer
    Private decTipoCa As Integer
    ''' <summary>
    ''' This is a two-dimensional array declared without bounds. It stays Nothing until it is sized
    ''' or assigned, so indexing it before then throws.
    ''' </summary>
    Private arrOrden(,) As String

End Class
