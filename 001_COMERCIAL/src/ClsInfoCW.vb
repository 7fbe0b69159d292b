' Reads install directories of a desktop program from the local-machine registry and writes one
' value under a fixed key. infcw tries the Wow6432Node path first, falls back to the plain
' SOFTWARE path and returns an empty string when no key is found. CompSistema relies on that empty
' string to warn the user and close frmGen001_Empresas.
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Security.Permissions

Public Class ClsInfoCW

    Private strcadprog As String
    Private strcarruta As String
    Private IClsdevuelveDts As CLSdevuelveDts

    Sub New()
        IClsdevuelveDts = New CLSdevuelveDts
    End Sub

    ''' <summary>
    ''' opcion selects a value: 0 for DIRECTORIOBASE, 1 for DIRECTORIODATOS, 2 for
    ''' DIRECTORIOREPORTES. Any other value returns an empty string. If the value name is absent,
    ''' GetValue returns Nothing and ToString raises a NullReferenceException, which reaches the
    ''' caller after Finally closes the key.
    ''' </summary>
    Public Function infcw(ByVal opcion As Byte, ByRef productos As String)
        Dim strltoret As String = String.Empty
        Dim regkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Computación en Acción, SA CV\" & productos)

        If regkey Is Nothing Then
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Computación en Acción, SA CV\" & productos)
        End If

        If Not regkey Is Nothing Then
            Try
            If opcion = 0 Then
                strltoret = regkey.GetValue("DIRECTORIOBASE").ToString
            End If

            If opcion = 1 Then
                strltoret = regkey.GetValue("DIRECTORIODATOS").ToString
            End If

            If opcion = 2 Then
                strltoret = regkey.GetValue("DIRECTORIOREPORTES").ToString
            End If
            Finally
                regkey.Close()
            End Try
        End If
        regkey = Nothing
        infcw = strltoret
    End Function

    Public Sub CompSistema()
        Try

            ' An exception from infcw lands in the Catch below, which only shows its message and
            ' does not close the form.
            strcadprog = infcw(1, "AdminPAQ")
                If strcadprog = "" Then
                MessageBox.Show("No se encuentra instalado el AdminPAQ", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    frmGen001_Empresas.Close()
                Else
                    strcarruta = infcw(2, "AdminPAQ")
                    If strcarruta = "" Then
                        MessageBox.Show("No se encuentra la ruta de datos del AdminPAQ, consulte a su administrador", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        frmGen001_Empresas.Close()
                    End If
                End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ponerFechaReg(ByVal fecha As String)

        Dim regkey As RegistryKey
        Dim myuser As String = System.Environment.UserDomainName & "\" & System.Environment.UserName
        Dim rs As New RegistrySecurity()
        Dim myRegistry As String = "SOFTWARE\Wow6432Node\ElroRex\RenvoRo V. 2.0.0"

        Dim myPERMISSIONS As New RegistryPermission(RegistryPermissionAccess.Read, myRegistry)

        rs.AddAccessRule(New RegistryAccessRule(myuser, RegistryRights.FullControl, InheritanceFlags.None, PropagationFlags.None, AccessControlType.Allow))
        myPERMISSIONS.AddPathList(RegistryPermissionAccess.Write, myRegistry)

        ' Opening with True asks for write access. If the key does not exist, Nothing comes back
        ' and nothing is written.
        regkey = Registry.LocalMachine.OpenSubKey(myRegistry, True)
        If Not regkey Is Nothing Then
            ' Because the value kind is DWord, SetValue converts fecha to a number, so it must be
            ' numeric text.
            regkey.SetValue("FechaValue", fecha, RegistryValueKind.DWord)
            regkey.Close()
        End If

    End Sub
End Class
