Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents pnlAsigFech As Panel
    Friend WithEvents Panel28 As Panel
    Friend WithEvents Label25 As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents dtpFechF2 As DateTimePicker
    Friend WithEvents dtpFechI2 As DateTimePicker
    Friend WithEvents Label29 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
End Class
