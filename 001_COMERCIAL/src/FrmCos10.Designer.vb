<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCos10
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents PicMsg As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents grbDocto As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvServicios As System.Windows.Forms.DataGridView
    Friend WithEvents grbProrra As System.Windows.Forms.GroupBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents lblMatPri As System.Windows.Forms.Label
    Friend WithEvents dgvProrrateo As System.Windows.Forms.DataGridView
    Friend WithEvents PnlRango As System.Windows.Forms.Panel
    Friend WithEvents rdbLibre As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFecha As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFolio As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaF As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaI As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbFolioFin As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbFolioInicio As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAceptarMovEnl As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelarMovEnl As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvDestino As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFuente As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRegresaTodo As System.Windows.Forms.Button
    Friend WithEvents btnRegresaUno As System.Windows.Forms.Button
    Friend WithEvents btnAgregaTodo As System.Windows.Forms.Button
    Friend WithEvents btnAgregaUno As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cMP01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMP02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMP03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMP04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMP05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMP06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIdMovi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSelec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cExist As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cIdProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSelecion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlProceso As System.Windows.Forms.Panel
    Friend WithEvents pgbProceso As System.Windows.Forms.ProgressBar
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
