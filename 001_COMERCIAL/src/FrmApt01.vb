' Declares a Windows Forms form's labels, date pickers, text boxes and data-grid columns as Friend
' WithEvents members, followed by a region of class-level working fields: strings, two DataTables,
' a Long, integers, a Boolean and a Double. Only declarations appear here, so each member holds
' its language default (Nothing, 0 or False) until some code assigns it.
Imports CLS_Librerias
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports WSDLUCPGeneric.SDK


Imports System.Security
Imports System.Security.Permissions

Imports CLS_Librerias.clsNotificaciones

Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend WithEvents lets any method of this class with a Handles clause naming these controls
    ''' receive their events; assigning a new instance to a field moves those handlers to it, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents dtpCaducudad As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFabricacion As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtLoteMasivo As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSerieInicio As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtTotalSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' The fields ending in M are column objects only; which grid shows them and in what order
    ''' depends on how they are added to a grid's Columns collection.
    ''' </summary>
    Friend WithEvents cSerieM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPedimentoM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFechaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLoteM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFabricacionM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCaducidadM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDisponibleM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCantidadM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIdCapaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFolioM As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An image column draws its cell values as pictures, so its cells hold Image values rather
    ''' than text.
    ''' </summary>
    Friend WithEvents cSelecMulti As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents txtLoteCom As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtLoteProd As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' A second set of text-column fields; each is Nothing until an instance is assigned to it.
    ''' </summary>
    Friend WithEvents codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents almacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idProd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idAlm1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idUnidad1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lote2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocExt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cseries As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cproceso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoMP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoServ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cObserv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Variables Globales"
    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, and the String fields start as
    ''' Nothing.
    ''' </summary>
    Dim serie, titulo As String
    Dim idprod, idAlmacen As String
    Dim identif, idMov1 As String
    ''' <summary>
    ''' Both DataTable fields are Nothing until assigned, so member calls on them before then throw
    ''' NullReferenceException.
    ''' </summary>
    Dim dtMovimientos As DataTable
    Dim dtOrdProd As DataTable
    ''' <summary>
    ''' folio is a 64-bit Long starting at 0.
    ''' </summary>
    Dim folio As Long
    Dim indiceTxt As Integer
    Dim sCostoServ, sCostoMP, sProces, sIdConcep As String
    ''' <summary>
    ''' dragging starts False, and posicionX and posicionY start at 0.
    ''' </summary>
    Dim dragging As Boolean
    Dim posicionX, posicionY As Integer
    Dim iColum As Integer
    ''' <summary>
    ''' dValAnt is a Double starting at 0.0.
    ''' </summary>
    Dim dValAnt As Double
#End Region

End Class
