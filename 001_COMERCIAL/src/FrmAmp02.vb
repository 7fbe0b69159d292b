' Declares the controls and shared state of a Windows Forms window built from grids, a tool strip,
' a message panel and two background workers, and handles its construction and disposal. The
' constructor builds the controls. Binding sources, helper objects, flags and data tables are
' created as fields and kept for the life of the form. Dispose releases the component container
' before handing off to the base form.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports Newtonsoft.Json
Imports System.Security.Principal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAmp02

    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers in this partial class attach through Handles
    ''' clauses. The fields are Nothing until InitializeComponent runs in the constructor.
    ''' </summary>
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents tstMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tstSustituir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents lblMensajes As System.Windows.Forms.Label
    Friend WithEvents cmdF3Produccion As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtCProduccion As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dgvComponentes As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMP As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMPS As System.Windows.Forms.DataGridView
    Friend WithEvents lblEdo As Label
    Friend WithEvents lblEstado As Label
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so code there must not touch these
    ''' controls directly. Its ProgressChanged and RunWorkerCompleted events are the place to update
    ''' the UI.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents codigoC As DataGridViewTextBoxColumn
    Friend WithEvents nombreC As DataGridViewTextBoxColumn
    Friend WithEvents codigoMP As DataGridViewTextBoxColumn
    Friend WithEvents nombreMP As DataGridViewTextBoxColumn
    Friend WithEvents codigoMPS As DataGridViewTextBoxColumn
    Friend WithEvents nombreMPS As DataGridViewTextBoxColumn
    Friend WithEvents dgvMezclas As DataGridView
    Friend WithEvents codigoM As DataGridViewTextBoxColumn
    Friend WithEvents nombreM As DataGridViewTextBoxColumn
    Friend WithEvents pnlOrdenProd As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents dgvExplosion As DataGridView
    Friend WithEvents grdProceso As DataGridViewTextBoxColumn
    Friend WithEvents grdCodigo2 As DataGridViewTextBoxColumn
    Friend WithEvents grdNombreP As DataGridViewTextBoxColumn
    Friend WithEvents grdUnidad As DataGridViewTextBoxColumn
    Friend WithEvents grdCantidad As DataGridViewTextBoxColumn
    Friend WithEvents GrdDisponible As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdReservado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdIdprodu01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdPadre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdCantidad_u As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdComp_mt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_unidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdRH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdSufijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdCimporte02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPRESERVA As DataGridViewTextBoxColumn
    Friend WithEvents SALIDA_ACT As DataGridViewTextBoxColumn
    Friend WithEvents ident As DataGridViewTextBoxColumn
    Friend WithEvents UNIDADADMIN As DataGridViewTextBoxColumn
    Friend WithEvents cTipoServ As DataGridViewTextBoxColumn
    Friend WithEvents cLoteRes As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Field initializers run before the constructor body, so this binding source already exists
    ''' when InitializeComponent runs. It also keeps its event hookup for the whole life of the
    ''' form.
    ''' </summary>
    Private WithEvents bsDatos As New BindingSource

    ''' <summary>
    ''' One binding source per data set lets each grid keep its own current-row position.
    ''' </summary>
    Private WithEvents bsMezclas As New BindingSource
    Private WithEvents bsMP As New BindingSource
    Private WithEvents bsMPS As New BindingSource

    ''' <summary>
    ''' Each form instance gets its own helper objects, created along with the form, so no state in
    ''' them is shared between windows.
    ''' </summary>
    Private ICLSLlenaControl As New CLSLlenaControl
    Private ICLSDevuelveDts As New CLSdevuelveDts
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private ICLSManttoTablas As New ClsManttoTablas
    Private IClsFuncionesTK As New ClsFuncionesTK

    ''' <summary>
    ''' The message text starts empty rather than Nothing, so it can be concatenated or compared
    ''' without a null check.
    ''' </summary>
    Dim textoMSG As String = ""

    Dim BbanderaF3 As Byte = 0 'bandera que checa el estado de la ventana emergente de F3 y evita que se puedan abrir varias ventanas de F3
    ''' <summary>
    ''' Like the F3 flag, this is a Byte, so it holds 0 to 255, and it starts at 0.
    ''' </summary>
    Dim datCargados As Byte = 0

    ''' <summary>
    ''' These tables stay Nothing until code assigns them, so any reader must check for Nothing
    ''' first.
    ''' </summary>
    Private dtÓrdenesProduccion As DataTable
    Private dtÓrdenesProduccionB As DataTable

    Private dtTodosDatos As DataTable

    ''' <summary>
    ''' InitializeComponent must run before any control field is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone. The components container is Nothing when no designer component was
            ' registered into it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window handle and its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
