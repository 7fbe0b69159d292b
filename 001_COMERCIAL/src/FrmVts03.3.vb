Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

End Class
