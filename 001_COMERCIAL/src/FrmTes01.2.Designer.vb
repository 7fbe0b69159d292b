Partial Class FrmTes01
    Inherits System.Windows.Forms.Form

End Class
