' Declares a Windows Forms window: toolbar buttons, labels, text boxes, radio buttons and a grid
' with its text columns, each declared WithEvents so handler methods can attach to it with
' Handles. Each form instance also creates four helper objects and keeps two private strings and
' one public string. The constructor runs InitializeComponent, and Dispose releases the component
' container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnAcetDupEst As ToolStripButton
    Friend WithEvents btnCancelDup As ToolStripButton
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtAnio As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvExportar As DataGridView
    Friend WithEvents Label11 As Label
    Friend WithEvents txtHoja As System.Windows.Forms.TextBox
    Friend WithEvents rdbVariable As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFijo As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As Label
    Friend WithEvents DataGridViewTextBoxColumn31 As DataGridViewTextBoxColumn
    Friend WithEvents cSelec As DataGridViewTextBoxColumn
    Friend WithEvents cCodigo As DataGridViewTextBoxColumn
    Friend WithEvents CctaAbono As DataGridViewTextBoxColumn
    Friend WithEvents cEstado As DataGridViewTextBoxColumn
    Friend WithEvents cMonto2 As DataGridViewTextBoxColumn
    Friend WithEvents cDiferencia As DataGridViewTextBoxColumn
    Friend WithEvents cTipo As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents cTipoG As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Each form instance gets its own helper objects, created by field initializers during
    ''' construction, before InitializeComponent runs.
    ''' </summary>
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim IClsFuncionesTK As New ClsFuncionesTK

    Dim sOperacion As String
    Dim sCodAnt As String
    ''' <summary>
    ''' Because it is Public, code outside the form can read or assign it; it stays Nothing until
    ''' assigned.
    ''' </summary>
    Public sTipoGasto As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form disposal still runs even if releasing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
