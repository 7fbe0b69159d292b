Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlTiemposMuertos As Windows.Forms.Panel
    Public WithEvents Panel9 As Windows.Forms.Panel
    Friend WithEvents tstMenuTM As Windows.Forms.ToolStrip
    Friend WithEvents tstGuardar As Windows.Forms.ToolStripButton
    Friend WithEvents tstborrar As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSalirTM As Windows.Forms.ToolStripButton
    Friend WithEvents lblTituloTME As Windows.Forms.Label
    Friend WithEvents Panel11 As Windows.Forms.Panel
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents tstNuevo As Windows.Forms.ToolStripButton
    Friend WithEvents Label21 As Windows.Forms.Label
End Class
