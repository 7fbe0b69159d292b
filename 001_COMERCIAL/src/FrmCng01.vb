' Partial Windows Forms class holding the form's controls, helper objects and form-level state,
' with its constructor and disposal. Field initializers run before the constructor body, so the
' four helper objects and the initialized string already exist when InitializeComponent builds the
' controls. Dispose frees the components container before handing off to the base form.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCng01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses bind event handlers to them, and
    ''' assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtAsunto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dgvMensajes As System.Windows.Forms.DataGridView
    Friend WithEvents descripmsn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbpControlMails As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents chkEnvioAdministrador As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisualizaMSN As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents txtSrvSMTP As System.Windows.Forms.TextBox
    Friend WithEvents chkSrvOutlook As System.Windows.Forms.CheckBox
    Friend WithEvents dgvMensajesEdoPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUsuarios As System.Windows.Forms.DataGridView
    Friend WithEvents usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents para_to As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents para_cc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents para_bcc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    ''' <summary>
    ''' Each form instance gets its own helper objects, created once with the form and kept for its
    ''' lifetime.
    ''' </summary>
    Private ICLSLlenaControl As New CLSLlenaControl
    Private ICLSDevuelveDts As New CLSdevuelveDts
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' These tables start as Nothing and must be assigned before any member or row is read.
    ''' </summary>
    Private dttMensajesEdoPedidos As DataTable
    Private dttMensajes As DataTable
    Private dttUsuarios As DataTable
    Private dttAutorProcesos As DataTable
    Private dttAutorUsuarios As DataTable
    Private dttSubopera As DataTable
    ''' <summary>
    ''' Byte fields start at 0 and can only hold 0 to 255.
    ''' </summary>
    Private datCargados As Byte
    Private proceso As Byte
    Private mensajeSMTP As String = ""
    ''' <summary>
    ''' Unlike mensajeSMTP, this field and both route strings start as Nothing.
    ''' </summary>
    Private servidorSMTP As String
    ''' <summary>
    ''' Both counters start at 0 until assigned.
    ''' </summary>
    Private operacion As Int32
    Private subopera As Int32
    Private rutactual As String
    Private rutatemp As String

    ''' <summary>
    ''' Control fields stay Nothing until InitializeComponent runs, so nothing may touch them before
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' The container is freed only on explicit disposal, and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
