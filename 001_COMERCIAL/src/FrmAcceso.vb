''' <summary>
''' Acceso del usuario: la clave se busca en tbl00001tk de la base general, como la revisan
''' FrmVts03 y FrmApt01 (el usuario se identifica sólo por su clave). Al aceptar llena los datos del
''' usuario en FrmPrincipal (Usuario, Susuario, SNomusuario, Email1).
''' </summary>
Public Class FrmAcceso
    Inherits System.Windows.Forms.Form

    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim iRegistroAdminPaq As New RegistroAdminPaq

    Friend WithEvents lblClave As New Label With {.Text = "Clave de acceso", .Location = New Point(20, 24), .AutoSize = True}
    Friend WithEvents txtClave As New TextBox With {.Location = New Point(130, 20), .Width = 160, .UseSystemPasswordChar = True}
    Friend WithEvents btnAceptar As New Button With {.Text = "Aceptar", .Location = New Point(130, 60), .Width = 75}
    Friend WithEvents btnSalir As New Button With {.Text = "Salir", .Location = New Point(215, 60), .Width = 75, .DialogResult = DialogResult.Cancel}
    Friend WithEvents lblMensaje As New Label With {.Location = New Point(20, 100), .Size = New Size(290, 20), .ForeColor = Color.Firebrick}

    Public Sub New()
        Text = "LORLEREL i® PRODUCCION Acceso"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(320, 130)
        Controls.AddRange(New Control() {lblClave, txtClave, btnAceptar, btnSalir, lblMensaje})
        AcceptButton = btnAceptar
        CancelButton = btnSalir
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            If ValidaClave(txtClave.Text) Then
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                lblMensaje.Text = "Usuario no identificado, digite nuevamente su clave de acceso"
                txtClave.Focus()
                txtClave.SelectAll()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Busca la clave entre los usuarios de la base general: AdminPAQ, la carpeta de datos del
    ''' sistema (la que contiene las empresas); los tipos SQL, sBaseDatos. La clave se compara aquí,
    ''' no viaja en la consulta. Devuelve True y llena FrmPrincipal si la encuentra.
    ''' </summary>
    Friend Function ValidaClave(ByVal sClave As String) As Boolean
        If Trim(sClave) = "" Then Return False
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            OdbConnection.CreaConnection((New Librerias.RegistrySL).LeerRegistro(2, "AdminPAQ"), OdbConnection.sTipoSistema)
        Else
            OdbConnection.CreaConnection(OdbConnection.sBaseDatos, OdbConnection.sTipoSistema)
        End If
        Dim dtUsuarios As DataTable = ICLSDevuelveDts.DevuelveDTS("iduser,clave,nombre,paterno,materno,email", "tbl00001tk", "").Tables(0)
        For Each drUsuario As DataRow In dtUsuarios.Rows
            If Trim(drUsuario("clave").ToString) = Trim(sClave) Then
                FrmPrincipal.Usuario = CInt(drUsuario("iduser"))
                FrmPrincipal.Susuario = CStr(FrmPrincipal.Usuario)
                FrmPrincipal.SNomusuario = Trim(Trim(drUsuario("nombre").ToString) & " " & Trim(drUsuario("paterno").ToString) & " " & Trim(drUsuario("materno").ToString))
                FrmPrincipal.Email1 = Trim(drUsuario("email").ToString)
                Return True
            End If
        Next
        Return False
    End Function
End Class
