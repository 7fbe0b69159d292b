' Reads installation and connection settings from the Windows registry and runs start-up checks on
' versions and on the evaluation period. Lookups under HKLM try the Wow6432Node path first and
' fall back to the plain SOFTWARE path. get_informacion_Produccion fills the shared OdbConnection
' fields, including a password decrypted by Desencriptar. checaVersion branches on
' OdbConnection.sTipoSistema, so that field must already hold a value.
Imports System.Text
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.Win32

Public Class RegistroAdminPaq
    ''' <summary>
    ''' The MD5 hash of this passphrase becomes the TripleDES key in Desencriptar; the two provider
    ''' objects below are created once per instance and reused on every call.
    ''' </summary>
    Dim myKey As String = "GartetraProd"
    Dim des As New TripleDESCryptoServiceProvider()
    Dim hashmd5 As New MD5CryptoServiceProvider()

    ''' <summary>
    ''' Returns one setting of the named product subkey: opcion 1 gives the base directory, 2 the
    ''' data directory, 3 the reports directory and 4 the major version. Any other opcion, or a
    ''' missing subkey, yields an empty string. The chosen value must exist, because ToString is
    ''' called on it directly.
    ''' </summary>
    Public Function get_information_winpaq(ByVal opcion As Byte, ByVal ProductoS As String) As String
        Dim sResultado As String = String.Empty
        Dim aKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Sistemas Modelo\" & ProductoS, False)
        If aKey Is Nothing Then
            'Para Equipos de 32 Bits
            aKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Sistemas Modelo\" & ProductoS, False)
        End If

        If Not aKey Is Nothing Then
            If opcion = 1 Then
                sResultado = aKey.GetValue("DIRECTORIOBASE").ToString()
            End If

            If opcion = 2 Then
                sResultado = aKey.GetValue("DIRECTORIODATOS").ToString()
            End If
            If opcion = 3 Then
                sResultado = aKey.GetValue("DIRECTORIOREPORTES").ToString()
            End If
            If opcion = 4 Then
                Dim Version As String = aKey.GetValue("VERSION").ToString()
                ' Keeps the text before the first dot, e.g. "12.1.0" gives "12"; the stored value
                ' must contain a dot.
                sResultado = Version.Substring(0, Version.IndexOf("."))
            End If
            aKey.Close()
        End If
        aKey = Nothing
        Return sResultado
    End Function

    ''' <summary>
    ''' Returns 1 when the major version in this assembly's Comments metadata equals the installed
    ''' one. It returns 2 when the assembly's number is exactly one higher, e.g. Comments "13.0"
    ''' against installed "12". Otherwise it shows a warning and returns 0. The result is an Object
    ''' because no return type is declared.
    ''' </summary>
    Function ClsValidaVersion()
        Dim sVersionAdminPAQ As String = (New Librerias.RegistrySL).LeerRegistro(4, "AdminPAQ")

        Dim PathApp As String = Reflection.Assembly.GetExecutingAssembly().Location
        Dim VersionAdminPAqCompatible As String = FileVersionInfo.GetVersionInfo(PathApp).Comments.ToString()
        VersionAdminPAqCompatible = VersionAdminPAqCompatible.Substring(0, VersionAdminPAqCompatible.IndexOf("."))

        Dim iResultado As Integer
        If VersionAdminPAqCompatible = sVersionAdminPAQ Then
            iResultado = 1
        ElseIf sVersionAdminPAQ <> "" AndAlso CInt(VersionAdminPAqCompatible) = (CInt(sVersionAdminPAQ) + 1) Then ' es una versión mas actualizada que esta Soportada
            iResultado = 2
        Else
            iResultado = 0
            MessageBox.Show("No se puede ejecutar el sistema, Esta versión de AdminPaq no es Compatible con LORLEREL i® Producción." & vbCr & vbCr & "Versión Actual de AdminPaq: " & sVersionAdminPAQ, "Versión Requerida de AdminPaq: " & VersionAdminPAqCompatible, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return iResultado
    End Function

    ''' <summary>
    ''' Only opcion 4 reads a value, converted late-bound to DateTime; any other option or a missing
    ''' key returns the default DateTime, which getRevisaDemo checks for.
    ''' </summary>
    Public Function get_information_LorrelinProd(ByVal opcion As Byte) As Date
        Dim sResultado As DateTime
        Dim aKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(".xln\xl374dys", True)
        If opcion = 4 Then
            If Not aKey Is Nothing Then
                sResultado = aKey.GetValue("IcfVFCfFb4gSlnnhuBrTOw==")
                aKey.Close()
            End If
        End If
        aKey = Nothing
        Return sResultado
    End Function

    Public Function getRevisaDemo(ByVal StrCadRuta As String) As Boolean
        'Solo para DEMO
        Dim Variable As Object = StrCadRuta & "\stumb"
        Dim FechaDemo As DateTime
        Dim Encripta As New CLSEncripta(Variable)
        FechaDemo = Encripta.desencripta()

        Dim FechaHoy As DateTime = Now
        ' Days left in a 30-day window counted from the decrypted date; the Double is rounded into
        ' the Integer, e.g. 10.4 elapsed days gives 19.6, stored as 20.
        Dim RestDias1 As Integer = 30 - (FechaHoy - FechaDemo).TotalDays()
        ' This local named Registry hides Microsoft.Win32.Registry for the rest of the method.
        Dim Registry As DateTime = get_information_LorrelinProd(4)

        ' The branches are tried in order and the first match wins; only the RetryCancel branch
        ' returns False, and every other path returns True.
        If (RestDias1 > 0) Then
            MessageBox.Show("Se realizo una instalación erronea, favor de enviar el error a info@proveedor.example", "Error -11", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return True
        ElseIf (Now.Date >= New Date(2053, 11, 30)) Then
            'la fecha actual es mayor a la fecha maxima de la version demo
            MessageBox.Show("Se termino el tiempo de vigencia para la evaluación de este demo" & vbCr & "Solicite un nuevo sistema a info@proveedor.example, o a traves de la pagina www.proveedor.example", "Error -15", System.Windows.Forms.MessageBoxButtons.OKCancel, MessageBoxIcon.Stop)
            Return True
        ElseIf Registry.Date = (Nothing) Then
            MessageBox.Show("Baje el nivel del UAC (Configuración de Control de Cuentas de Usuario) o desactive su antivirus para la instalación del sistema", "Atención...")
            Return True
        ElseIf (FechaDemo.Date > Registry.Date) Then
            MessageBox.Show("El sistema no tiene licencia de uso", "Error -10", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        ElseIf (RestDias1 > 15) Then
            MessageBox.Show("¡Su tiempo de Evaluación se ha vencido", "Atención", System.Windows.Forms.MessageBoxButtons.RetryCancel)
            Return False
        Else
            MessageBox.Show("¡Le quedan " & RestDias1.ToString() & " dias de evaluación", "Atención", MessageBoxButtons.OK)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Copies the connection settings into the shared OdbConnection fields; returns 3 when the key
    ''' exists and 0 when it does not.
    ''' </summary>
    Public Function get_informacion_Produccion() As Byte
        Dim iResultado As Byte
        Dim aKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Sistemas Modelo\LORLEREL I PRODUCCION", False)
        If aKey Is Nothing Then
            'Para Equipos de 32 Bits
            aKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Sistemas Modelo\LORLEREL I PRODUCCION", False)
        End If
        If Not aKey Is Nothing Then
            OdbConnection.sInstancia = aKey.GetValue("Dirección IP.")
            OdbConnection.sInstancia = aKey.GetValue("Instancia")
            ' The instance value read last replaces the earlier assignment and is then prefixed
            ' with the server value when present, e.g. SERVER1 and SQLEXPRESS give
            ' SERVER1\SQLEXPRESS.
            If aKey.GetValue("Dirección IP.") IsNot Nothing Then OdbConnection.sInstancia = aKey.GetValue("Dirección IP.") & "\" & OdbConnection.sInstancia
            OdbConnection.sUsuario = aKey.GetValue("Usuario")
            OdbConnection.sPassword = aKey.GetValue("Contraseña")
            ' The stored password is Base64 TripleDES text and is replaced by its decrypted form.
            OdbConnection.sPassword = Desencriptar(OdbConnection.sPassword)
            OdbConnection.sBaseDatos = aKey.GetValue("BASE DE DATOS")
            If OdbConnection.sBaseDatos = Nothing Then
                OdbConnection.sBaseDatos = "CompacWAdmin"
            End If
            iResultado = 3
            aKey.Close()
        End If
        Return iResultado
    End Function
    ''' <summary>
    ''' Returns 2 when the classes-root subkey exists and 1 when it does not; the values inside it
    ''' are not read.
    ''' </summary>
    Public Function get_TipoSistema() As Byte
        Dim iResultado As Byte
        Dim aKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(".xlns\xl360sys", False)
        iResultado = 2
        If aKey Is Nothing Then
            iResultado = 1
        End If
        Return iResultado
    End Function

    ''' <summary>
    ''' Only reads values: with no argument it returns TIPOSISTEMA, and with any argument the Tipo
    ''' value. A missing value leaves Nothing, which VB's = treats as equal to "", so the
    ''' classes-root tipoSys fallback still runs.
    ''' </summary>
    Public Function set_TipoSystem(Optional ByVal sTipo As String = "") As String
        Dim sResultado As String
        Dim aKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Sistemas Modelo\LORLEREL I PRODUCCION", True)
        If aKey Is Nothing Then
            'Para Equipos de 32 Bits
            aKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Sistemas Modelo\LORLEREL I PRODUCCION", True)
        End If
        sResultado = ""
        If Not aKey Is Nothing Then
            If sTipo = "" Then
                sResultado = aKey.GetValue("TIPOSISTEMA")
            Else
                sResultado = aKey.GetValue("Tipo")
            End If
            aKey.Close()
        End If
        If sTipo = "" And sResultado = "" Then
            aKey = Registry.ClassesRoot.OpenSubKey(".xlns\xl360sys", False)
            If Not aKey Is Nothing Then sResultado = aKey.GetValue("tipoSys")
        End If

        Return sResultado
    End Function

    ''' <summary>
    ''' Blank or whitespace input returns "" without touching the providers. Otherwise the key is
    ''' the 16-byte MD5 of the UTF-8 passphrase and ECB mode is used. The text is Base64-decoded,
    ''' decrypted with the provider's default padding and read back as ASCII; invalid Base64 throws
    ''' FormatException.
    ''' </summary>
    Friend Function Desencriptar(ByVal texto As String) As String
        If (Trim(texto) = "") Then
            Return ""
        Else
            des.Key = hashmd5.ComputeHash((New UTF8Encoding).GetBytes(myKey))
            des.Mode = CipherMode.ECB
            Dim encrypt As ICryptoTransform = des.CreateDecryptor()
            Dim buff() As Byte = Convert.FromBase64String(texto)
            Return Encoding.ASCII.GetString(encrypt.TransformFinalBlock(buff, 0, buff.Length))
        End If

    End Function

    Public Function checaVersion(ByRef sNuevaVersion As String) As Byte
        Dim iResultado As Byte
        Dim aKey As RegistryKey
        Dim PathApp As String = Reflection.Assembly.GetExecutingAssembly().Location
        Dim FullVersion As String = FileVersionInfo.GetVersionInfo(PathApp).FileVersion
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            aKey = Registry.ClassesRoot.OpenSubKey(".xln\xl374dys", True)
        Else
            aKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Gartetra Tech\ConexioDB", True)
        End If

        If Not aKey Is Nothing Then
            Dim Names As String() = aKey.GetValueNames()
            Dim Existe As Byte = 0
            For Each nombreCampo As String In Names
                If nombreCampo = "Version" Then
                    Existe = 1
                    Exit For
                End If
            Next
            If Existe = 0 Then
                aKey.SetValue("Version", FullVersion)
                iResultado = 3
            Else
                Dim sVersion As String = aKey.GetValue("Version")
                Dim Numbers() As String = sVersion.Split(".")
                Dim Buil() As String = FullVersion.Split(".")
                ' Only the first two parts are compared, so the stored value needs at least one
                ' dot.
                If Numbers(0) = Buil(0) Then
                    If CInt(Numbers(1)) > CInt(Buil(1)) Then
                        iResultado = 2
                    Else
                        iResultado = 1
                    End If

                Else
                    iResultado = 1
                End If
            End If
        End If
        sNuevaVersion = FullVersion
        If Not aKey Is Nothing Then aKey.Close()
        Return iResultado
    End Function

End Class
