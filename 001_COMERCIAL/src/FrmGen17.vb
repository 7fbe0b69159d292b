''' <summary>
''' Fills an about screen on load: it shows the OdbConnection version and date, runs
''' CLSConfiguraControl form setup with a title, then opens a web page in the embedded browser. The
''' page address carries the serial string returned by querySerial.
''' </summary>
Public Class FrmGen17
    Private iclsConfiguraControl As New CLSConfiguraControl
    Private Sub FrmGen17_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim iShellApi As com.cyvafen.api.CShellApi
            Dim iID As String = ""
            iShellApi = New com.cyvafen.api.CShellApi

            lblVersion.Text = OdbConnection.sVersion
            lblFecha.Text = OdbConnection.sFecha
            iShellApi.querySerial(iID)
            iclsConfiguraControl.InicializaForm(Me, "Acerca de LORLERELi® Producción...")
            Me.BackColor = System.Drawing.SystemColors.Control
            Dim sb As New System.Text.StringBuilder
            ' iID, as left by querySerial, is appended unencoded as the License query value.
            wbAcercaDe.Navigate("https://servicios.about.example/App/About/About.aspx?License=" + iID)
        Catch ex As Exception
            ' Any failure in the load steps appears as a message box, and the form still opens.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub wbAcercaDe_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbAcercaDe.DocumentCompleted

    End Sub

End Class
