' FormD: "Digitalizar imagen" de FrmVts08. Toma la imagen del documento del pedido y la guarda en la
' carpeta de documentos de pedidos con el folio del documento; showdialog1 devuelve ese folio
' ("" si se cancela).
Public Class FormD
    Inherits System.Windows.Forms.Form

    Private rutaDestino As String
    Private folioDocto As String

    Public Sub New(ByVal titulo As String, ByVal ruta As String, ByVal folio As String)
        Me.Text = titulo
        rutaDestino = ruta
        folioDocto = folio
    End Sub

    Public Function showdialog1() As String
        Using dlg As New OpenFileDialog With {.Title = Me.Text, .Filter = "Imágenes y documentos|*.jpg;*.jpeg;*.png;*.bmp;*.tif;*.pdf|Todos|*.*"}
            If dlg.ShowDialog() <> DialogResult.OK Then Return ""
            IO.Directory.CreateDirectory(rutaDestino)
            IO.File.Copy(dlg.FileName, IO.Path.Combine(rutaDestino, folioDocto & IO.Path.GetExtension(dlg.FileName)), True)
        End Using
        Return folioDocto
    End Function
End Class
