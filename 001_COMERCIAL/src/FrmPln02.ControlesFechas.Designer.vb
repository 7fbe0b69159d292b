Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlfechas As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents lblProducir As System.Windows.Forms.Label
    Friend WithEvents lblTProducir As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents lblReservados As System.Windows.Forms.Label
    Friend WithEvents tabprincipal As System.Windows.Forms.TabControl
    Friend WithEvents tstGrafico As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstMapa As System.Windows.Forms.ToolStripButton
End Class
