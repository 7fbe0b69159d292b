' The exit button and handle destruction each run a helper before closing and disposing the form.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        gFact()
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub FrmCos10_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        frmLocCat()
        ' Checking Disposing keeps Close and Dispose from being called again when the handle is
        ' destroyed during disposal.
        If Not Disposing Then Me.Close()
        If Not Disposing Then Me.Dispose()
    End Sub
End Class
