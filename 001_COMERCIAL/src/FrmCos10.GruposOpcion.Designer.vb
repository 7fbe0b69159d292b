Partial Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private WithEvents Panel32 As System.Windows.Forms.Panel
    Private WithEvents Panel31 As System.Windows.Forms.Panel
    Private WithEvents Panel30 As System.Windows.Forms.Panel
    Private WithEvents grb02 As System.Windows.Forms.GroupBox
    Private WithEvents grb01 As System.Windows.Forms.GroupBox
    Private WithEvents grb03 As System.Windows.Forms.GroupBox
End Class
