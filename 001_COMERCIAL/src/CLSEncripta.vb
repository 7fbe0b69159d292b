''' <summary>
''' Fecha de instalación guardada cifrada en el archivo "stumb" de la empresa (la lee
''' RegistroAdminPaq.getRevisaDemo). Se descifra como los demás valores de RegistroAdminPaq; sin el
''' archivo no hay fecha y la revisión del demo no pasa.
''' </summary>
Public Class CLSEncripta
    Private ReadOnly ruta As String

    Public Sub New(ByVal ruta As String)
        Me.ruta = ruta
    End Sub

    Public Function desencripta() As Date
        Return CDate((New RegistroAdminPaq).Desencriptar(IO.File.ReadAllText(ruta).Trim))
    End Function
End Class
