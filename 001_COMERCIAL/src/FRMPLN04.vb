' Partial Windows Forms form class: it declares grid columns, panels and labels, along with
' DataTables, lists of agrupaPedido and counters that the form's other members work on. Its
' constructor builds the controls, and its Dispose override releases the component container
' before the base form.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRMPLN04
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these columns and controls lets Handles clauses attach event handlers to them.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IDM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ciddocum01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ciddocum02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CNOMBREP01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cunidades As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' These helper instances are created with each form instance, before InitializeComponent runs,
    ''' because field initializers run first in the constructor.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSdevuelveDTS As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Each table starts empty with no columns, so code that reads them must fill them first.
    ''' </summary>
    Dim dttDatos As DataTable = New DataTable
    Dim dttPedidos As DataTable = New DataTable
    Dim dttTodosPedidos As DataTable = New DataTable
    Dim dttPedidosAgrupados As DataTable = New DataTable
    ''' <summary>
    ''' Friend lists are visible to other code in the same assembly, not only this form.
    ''' </summary>
    Friend PedidosAgrupados As New List(Of agrupaPedido)
    Friend PedidosAgrupadosActualizados As New List(Of agrupaPedido)
    Dim PedidoAgrupado As New agrupaPedido
    Dim PedidoAgrupadoActualizado As New agrupaPedido
    Dim iCLSDocumento As New CLSDocumento
    Dim folios As New List(Of String)
    Dim Operacion As Byte
    Dim isNewPedido As Boolean
    Dim inivalue As Integer
    ''' <summary>
    ''' inivalue also starts at 0, as an Integer default, even without an initializer.
    ''' </summary>
    Dim finvalue As Integer = 0
    Dim LongLinevalue As Integer
    Dim CodStock As String = ""
    ''' <summary>
    ''' A class-level field declared without As gets no type inference, so this is Object and is
    ''' read once when the form is constructed.
    ''' </summary>
    Dim usuario = FrmPrincipal.Usuario
    Dim ExError = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
