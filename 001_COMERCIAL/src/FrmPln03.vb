' Holds the designer half of a Windows Forms form: the control fields, the teardown of the
' designer component container, and the form's own working fields. Field initializers run when
' each form instance is created, before the constructor body, so the helper objects and lists
' exist before InitializeComponent builds the controls. Every control field stays Nothing until
' the constructor has called InitializeComponent.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose, not from finalization. It is
            ' Nothing when the designer created no components that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form Dispose also tears down the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class bind to these controls.
    ''' Friend exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LblInfo As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents TstEmbarque As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tstSalir As ToolStripButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbProceso As ComboBox
    Friend WithEvents CmbTurno As ComboBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents dtpMapa As DateTimePicker
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents lblPestaña As Label
    Friend WithEvents DgvMapa As Windows.Forms.DataGridView
    Friend WithEvents dgvFechas As DataGridView
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents HScrollBar1 As HScrollBar
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents NumUpDownFrec As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents rdbGeneral As RadioButton
    Friend WithEvents rdbDetalle As RadioButton
    Friend WithEvents gbOP As GroupBox
    Friend WithEvents txtFolioFinId As TextBox
    Friend WithEvents txtFolioIniId As TextBox
    Friend WithEvents btnFolioFin As Button
    Friend WithEvents btnFolioIni As Button
    Friend WithEvents Panel13 As Panel
    Friend WithEvents txtFolioFin As TextBox
    Friend WithEvents Panel14 As Panel
    Friend WithEvents txtFolioIni As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents mnuNuevo As ToolStripMenuItem
    Friend WithEvents mnuEliminar As ToolStripMenuItem
    Friend WithEvents clave As DataGridViewTextBoxColumn
    Friend WithEvents descrip As DataGridViewTextBoxColumn
    Friend WithEvents vInef As DataGridViewTextBoxColumn
    Friend WithEvents c1 As DataGridViewTextBoxColumn
    Friend WithEvents c2 As DataGridViewTextBoxColumn
    Friend WithEvents c3 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These four helper objects are created once per form instance and live as long as the form.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim IClsFuncionesTK As New ClsFuncionesTK
    Dim turno As Integer
    Dim columna1 As Integer = &H93D0020
    Dim ren1 As Integer = &H76270054
    Dim pos As Integer
    Dim contador As Integer = &H2E6E5B5E
    Dim multiplo As Integer = &HC372002
    Dim limite As Integer = &H3B816937
    Dim scroll1 As Integer = 0
    Dim largo As Integer = &HFFFFFFFFEADD25E5
    Dim iniA As Integer = &H3AF4542D
    ''' <summary>
    ''' Starts as Nothing rather than an empty string until code elsewhere assigns it.
    ''' </summary>
    Dim sOrden As String = Nothing
    Dim bBanDiaNoLaboral As Boolean
    ''' <summary>
    ''' Public so a caller can set these after constructing the form and before showing it. Both are
    ''' Nothing until then.
    ''' </summary>
    Public ScodPro As String
    Public SidTurno As String
    ''' <summary>
    ''' No table is created here, so any use before assignment meets Nothing.
    ''' </summary>
    Dim dtPlanea As DataTable
    Dim bandera As Byte = &H7E
    ''' <summary>
    ''' Created empty for each instance, so entries never carry over between forms.
    ''' </summary>
    Dim lOrdProd As New List(Of String)
    Dim incidencia As Integer = &HFFFFFFFFF2599B53


    ''' <summary>
    ''' VB arrays take an upper bound, so this holds one element more than &amp;H69, indexed from
    ''' zero. Each element starts at the default value of mantto.
    ''' </summary>
    Dim infoMantto(&H69) As mantto

    ''' <summary>
    ''' InitializeComponent must run first here; until it does, every control field above is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
