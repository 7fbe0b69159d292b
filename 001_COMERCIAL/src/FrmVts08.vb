' Holds the designer-declared fields of a Windows Forms form: eighteen text-box grid columns, one
' text box, and the form's working state as integers, strings, two DataTables, a Double and a
' string array. Only declarations appear here, so every field starts at its type's default value.
Imports ConsProduccion.WIN
Imports LORLERELiSolutions
Imports ClassDevComponents

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to each column's events, and Friend limits access to
    ''' this assembly.
    ''' </summary>
    Friend WithEvents Cdescuento1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cdescuento2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CporcenIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ctotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CReferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CcomVenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ctexto1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ctexto2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ctexto3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cfechaext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cimporte1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cimporte2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cimporte3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cimporte4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Csegcont As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cobserv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CidMov As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A WithEvents TextBox field stays Nothing until something assigns it, so its events cannot
    ''' fire before then.
    ''' </summary>
    Friend WithEvents txtEdoCancelado As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These Public fields can be read or overwritten from outside the form with no validation.
    ''' </summary>
    Public columna As Integer
    Public idPedido As Integer
    Public ultimaCol As Integer
    ''' <summary>
    ''' Byte holds only 0 to 255, so assigning 256 raises an OverflowException.
    ''' </summary>
    Public banRef As Byte
    ''' <summary>
    ''' Both DataTables are Nothing until assigned, so reading their rows first throws
    ''' NullReferenceException.
    ''' </summary>
    Public dtPedido As DataTable
    Public dtPedido2 As DataTable
    Private iva As Double
    Private listaPre As String
    Private idCliente As String
    Private idProducto As String
    Private idMoned1 As String
    Private idMoned2 As String
    Public idDir As String
    Public estado As String
    Private claveUser As String
    Public textGrid As String
    Public calle As String
    Public numInt As String
    Public numExt As String
    Public colonia As String
    Public cp As String
    Public municipio As String
    Public ciudad As String
    Public estadoD As String
    Public pais As String
    Public tel1 As String
    Public tel2 As String
    Public tel3 As String
    Public tel4 As String
    Public paginaInt As String
    Public email As String
    ''' <summary>
    ''' At class level Dim declares Private fields, and these Integers start at 0.
    ''' </summary>
    Dim decCantidad As Integer
    Dim decPrecio As Integer
    Dim decTipoCa As Integer
    Dim iIdConcep As Integer
    Dim sSerie As String
    ''' <summary>
    ''' The array has no bounds until ReDim or assignment, so indexing it first throws
    ''' NullReferenceException.
    ''' </summary>
    Private sArrFormula() As String

End Class
