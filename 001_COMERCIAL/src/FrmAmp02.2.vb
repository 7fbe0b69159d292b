Imports System.Data.SqlClient
Partial Public Class FrmAmp02
    Inherits System.Windows.Forms.Form

End Class
