' Holds the state of a Windows Forms form: grid columns and controls bound with WithEvents, helper
' objects created with the form, and private tables, lists and flags. It also has a constructor
' that builds the designer layout and a Dispose override that frees the designer's component
' container. Each form instance owns its own copies of all of these fields.
Imports System.ComponentModel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FRMPLN05
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to these columns, and assigning a new
    ''' object to a field moves its handlers to that object.
    ''' </summary>
    Friend WithEvents ÓrdenesAgrupadas As DataGridViewTextBoxColumn
    Friend WithEvents UnidadesAgrupadas As DataGridViewTextBoxColumn
    Friend WithEvents ClientesAgrupados As DataGridViewTextBoxColumn
    Friend WithEvents CodigoComponente As DataGridViewTextBoxColumn
    Friend WithEvents DetalleComponente As DataGridViewTextBoxColumn
    Friend WithEvents UnidadesComponentes As DataGridViewTextBoxColumn
    Friend WithEvents ProcesosComponentes As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents chbPedidos As CheckBox
    Friend WithEvents Folio As DataGridViewTextBoxColumn
    Friend WithEvents Fecha As DataGridViewTextBoxColumn
    Friend WithEvents Cliente As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents Codigo As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents FechaDetalle As DataGridViewTextBoxColumn
    Friend WithEvents Unidades As DataGridViewTextBoxColumn
    Friend WithEvents Agregar As DataGridViewCheckBoxColumn
    Friend WithEvents Panel1 As Panel

    ''' <summary>
    ''' These helpers are created when the instance's fields initialize, which happens before the
    ''' constructor body calls InitializeComponent.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSdevuelveDTS As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas

#Region "variables"

    ''' <summary>
    ''' Each table starts with no columns and no rows until code fills it.
    ''' </summary>
    Dim dttDatos As New DataTable
    Dim dttPedidos As New DataTable
    Dim dttTodosPedidos As New DataTable
    Dim dttComponentes As New DataTable
    Dim dttMaterial As New DataTable
    Dim dttBusqueda As New DataTable
    Dim dttProductosAgrupados As New DataTable
    Dim dttPedidoAgrupado As New DataTable
    Dim dttPlaneaProduccion As New DataTable

    ''' <summary>
    ''' Byte holds 0 to 255, so assigning a value outside that range raises an OverflowException.
    ''' </summary>
    Dim Operacion As Byte = 0
    Dim documentosQuery As String

    Dim isNewPedido As Boolean = False
    Dim isEdited As Boolean = False

    Dim productosAgrupados As New List(Of Int32)
    Dim listaPadres As New List(Of String)

    ''' <summary>
    ''' This stays Nothing until assigned, so enumerating it first throws a NullReferenceException.
    ''' </summary>
    Dim componentesAgrupados As IEnumerable(Of componenteAgrupado)

    Dim folioPedido As String = ""

#End Region

#Region "Funciones del programador"

    Dim BbanderaF3 As Byte = 0

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
