''' <summary>
''' Returns the image resource named by nomimage with trailing spaces trimmed, or liberar1 when the
''' name is empty; the same image is stored in image.
''' </summary>
Public Class ClsAsignaIconos
    Public Function AsignarIconos(ByVal nomimage As String, ByRef image As System.Drawing.Image)
        Dim icono As String

        icono = "liberar1"

        If nomimage <> "" Then
            image = CType(My.Resources.Resources.ResourceManager.GetObject(nomimage.TrimEnd), Image)
        Else
            image = CType(My.Resources.ResourceManager.GetObject(icono), Image)
        End If
        Return image
    End Function

End Class
