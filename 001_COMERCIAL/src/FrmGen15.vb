''' <summary>
''' Collects a SQL Server address, instance, user and password, and either tests a connection with
''' them or stores them in the machine registry for the rest of the program. On load, the instance
''' list is filled from the network's SQL Server enumeration. Saving writes the values only when the
''' registry key has to be created. In that case it also copies them into OdbConnection and sets
''' sEstatus to 1. The password is stored TripleDES-encrypted and Base64-encoded, using a key hashed
''' from myKey; des and hashmd5 are shared by both cipher functions.
''' </summary>
Public Class FrmGen15
    Dim SQLCon As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Set to 1 only when save creates the key, and to 0 by Button2; otherwise it keeps its prior
    ''' value when the form closes.
    ''' </summary>
    Public sEstatus As Byte
    Private des As New Security.Cryptography.TripleDESCryptoServiceProvider
    Private hashmd5 As New Security.Cryptography.MD5CryptoServiceProvider
    Private myKey As String = "GartetraProd"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' All four fields must be non-empty; text made only of spaces still passes.
            If txtIP.Text <> "" And cmbInstancia.Text <> "" And txtUsuario.Text <> "" And bde.Text <> "" Then
                Dim strInstancia As String = Encriptar(bde.Text)
                Dim Registro As Microsoft.Win32.RegistryKey
                ' Opened writable; if this key already exists, nothing is written and the form
                ' just closes.
                Registro = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Sistemas Modelo\LORLEREL I PRODUCCION", True)

                If Registro Is Nothing Then
                    Registro = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Sistemas Modelo\LORLEREL I PRODUCCION", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                    ' Registry value names come from the label texts, so renaming a label renames
                    ' the stored value.
                    Registro.SetValue(lblIP.Text, txtIP.Text)
                    Registro.SetValue(lblInstancia.Text, cmbInstancia.Text.Trim)

                    Registro.SetValue(lblUsuario.Text, txtUsuario.Text)
                    Registro.SetValue(bdd.Text, strInstancia)

                    Registro.Close()
                    OdbConnection.sInstancia = txtIP.Text
                    OdbConnection.sInstancia = OdbConnection.sInstancia & "\" & cmbInstancia.Text.Trim
                    OdbConnection.sUsuario = txtUsuario.Text
                    ' OdbConnection gets the plain password; only the registry copy is encrypted.
                    OdbConnection.sPassword = bde.Text
                    Me.sEstatus = 1
                End If
                Me.Close()
                Exit Sub
            Else
                MsgBox("Faltan datos por introducir", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Catch x As Exception
            MessageBox.Show(x.Message)
        End Try
    End Sub

    Private Sub FrmGen15_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Servidores As System.Data.Sql.SqlDataSourceEnumerator = System.Data.Sql.SqlDataSourceEnumerator.Instance
        Dim table As DataTable
        Try
            ' If this throws NotImplementedException, an empty table is used, so the list stays
            ' empty and the instance can still be typed.
            table = Servidores.GetDataSources()
        Catch ex As NotImplementedException
            table = New DataTable
        End Try
        Dim ErrIndex As Integer

        Dim n As Integer = table.Rows.Count - 1
        ErrIndex = 0
        While ErrIndex <= n
            ' Column 0 of each row is the server name.
            cmbInstancia.Items.Add(table(ErrIndex)(0).ToString.Trim)
            ErrIndex = ErrIndex + 1
        End While
    End Sub

    Private Sub cmbInstancia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInstancia.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.sEstatus = 0

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            Dim CadConexion As String
            ' Tests the entered values with SQL authentication against the CompacWAdmin database
            ' without saving anything.
            Dim sInstancia As String = Me.txtIP.Text & "\" & Me.cmbInstancia.Text
            Dim sUsuario As String = Me.txtUsuario.Text
            Dim sPassword As String = Me.bde.Text
            Dim iDB As String = "CompacWAdmin"
            Dim Constructor As New SqlClient.SqlConnectionStringBuilder
            Constructor.DataSource = sInstancia
            Constructor.InitialCatalog = iDB
            Constructor.UserID = sUsuario
            Constructor.Password = sPassword
            CadConexion = Constructor.ConnectionString
            Me.SQLCon = New SqlClient.SqlConnection(CadConexion)
            SQLCon.Open()
            MsgBox("La conexión ocurrio de forma satisfactoria", MsgBoxStyle.Information)
        Catch x As Exception
            MessageBox.Show("Error al intentar la Conexión")
        Finally
            SQLCon.Close()
        End Try
    End Sub

    Private Function Encriptar(ByVal texto As String) As String
        If Trim(texto) = "" Then
            Encriptar = ""
        Else
            des.Key = hashmd5.ComputeHash((New System.Text.UnicodeEncoding).GetBytes(myKey))
            ' This replaces the previous line's key, so the key is the 16-byte MD5 of myKey's
            ' UTF-8 bytes.
            des.Key = hashmd5.ComputeHash((New System.Text.UTF8Encoding).GetBytes(myKey))
            des.Mode = Security.Cryptography.CipherMode.ECB
            Dim encrypt As System.Security.Cryptography.ICryptoTransform = des.CreateEncryptor()
            ' ASCII encoding turns any non-ASCII character into '?' before encryption.
            Dim buff() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes(texto)
            ' With the default padding, a 5-character password pads to 8 bytes and gives 12 Base64
            ' characters.
            Encriptar = Convert.ToBase64String(encrypt.TransformFinalBlock(buff, 0, buff.Length))
        End If
    End Function

    ''' <summary>
    ''' Decodes Base64 and decrypts in ECB with the MD5 of myKey's UTF-16 bytes, reading the result
    ''' as ASCII; blank input returns an empty string.
    ''' </summary>
    Private Function Desencriptar(ByVal texto As String) As String
        If Trim(texto) = "" Then
            Desencriptar = ""
        Else
            des.Key = hashmd5.ComputeHash((New System.Text.UnicodeEncoding).GetBytes(myKey))
            des.Mode = Security.Cryptography.CipherMode.ECB
            Dim desencrypta As System.Security.Cryptography.ICryptoTransform = des.CreateDecryptor()
            Dim buff() As Byte = Convert.FromBase64String(texto)
            Desencriptar = System.Text.ASCIIEncoding.ASCII.GetString(desencrypta.TransformFinalBlock(buff, 0, buff.Length))
        End If
    End Function

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
