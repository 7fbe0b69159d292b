' Routes clicks on ToolStripButton3 of this form to dAgregaCapasMulti, which holds all the
' handling logic.
Imports System.Data.SqlClient
Imports COMERCIAL.JWTSIGNER
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Sender and event arguments are ignored, so every click triggers the same call.
        dAgregaCapasMulti()
    End Sub

End Class
