Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dgvFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvHoras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMotivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvident As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvidentpp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvidenttc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvtipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalTME As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Tstbitacora As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label

End Class
