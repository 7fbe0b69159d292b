''' <summary>
''' Shows the OdbConnection version and date strings when the form loads.
''' </summary>
Public Class FrmGen16

    Private Sub FrmGen16_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = OdbConnection.sVersion
        lblFecha.Text = OdbConnection.sFecha
    End Sub

End Class
