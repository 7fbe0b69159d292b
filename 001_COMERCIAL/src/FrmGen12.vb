''' <summary>
''' About dialog that, on load, applies the shared form setup, shows a newly generated GUID and the
''' running assembly's file version, and closes on Aceptar.
''' </summary>
Public Class FrmGen12

    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim iRegistroAdminPaq As New RegistroAdminPaq

    Private Sub Aceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aceptar.Click
        Me.Close()
    End Sub

    Private Sub FrmGen12_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Valor_Cadena As String
        Valor_Cadena = (New Librerias.RegistrySL).LeerRegistro(2, "xl374dys")
        ICLSConfiguraControl.InicializaForm(Me, "Acerca de")

        ' A fresh GUID is generated on every load and is not stored, so each opening shows a
        ' different value.
        lblGuid.Text = Guid.NewGuid.ToString

        Dim FullPathName As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        ' Reads the version from the executable file's version resource, not from the assembly
        ' version attribute.
        Dim Version As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(FullPathName).FileVersion
        lblVersion.Text = Version

    End Sub
End Class
