' Holds part of a Windows Forms window: its control fields, one set of helper objects per form, a
' constructor and disposal. The constructor must run InitializeComponent before any control field
' is used, and Dispose releases the designer's component container before the base form's own
' cleanup.
Imports System.Data.SqlClient
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field stays Nothing until InitializeComponent assigns it; any handler
    ''' declared with Handles on that field is attached only at that assignment.
    ''' </summary>
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rdbMov As System.Windows.Forms.RadioButton
    Friend WithEvents rdbReal As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnTerminar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnAbrir As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnDesactivar As System.Windows.Forms.Button
    Friend WithEvents btnActivar As System.Windows.Forms.Button
    Friend WithEvents rdbFechaAct As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents rdbFolioAct As System.Windows.Forms.RadioButton
    Friend WithEvents btnQuitaTodos As System.Windows.Forms.Button
    Friend WithEvents btnQuitaUno As System.Windows.Forms.Button
    Friend WithEvents btnAgregaTodos As System.Windows.Forms.Button
    Friend WithEvents btnAgregaUnoSolo As System.Windows.Forms.Button
    Friend WithEvents ltbDestino As System.Windows.Forms.ListBox
    Friend WithEvents ltbFuente As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaAct2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaAct1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdbLibreAct As System.Windows.Forms.RadioButton

#Region "Declaraciones"


    ''' <summary>
    ''' These helpers are created as field initializers, so every form instance gets its own set,
    ''' ready before the constructor body calls InitializeComponent.
    ''' </summary>
    Private iclsConfiguraControl As New CLSConfiguraControl
    Private iCLSLlenaControl As New CLSLlenaControl
    Private iCLSdevuelveDts As New CLSdevuelveDts
    Private iClsFuncionesTK As New ClsFuncionesTK
    Private iClsManttoTablas As New ClsManttoTablas
    Private iclsFuncionesSDK As New ClsFuncionesSDK
    Private sdk_pro As New SDK_PRO
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects such as
            ' the container are left alone.
            If disposing Then
                ' The container can be Nothing when no component was registered in it, so it is
                ' checked before use.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
