' Handles each key press in txtUnidad by passing the event, the box, 10 and a shared setting to
' ICLSLlenaControl.numeros.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb

Partial Public Class FrmGen29_servicios
    Inherits System.Windows.Forms.Form

#Region "Eventos"
    Private Sub txtUnidad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnidad.KeyPress
        ' OdbConnection.iDecimalesUnidades is read anew on every key press, so a change to it
        ' applies from the next key.
        Call ICLSLlenaControl.numeros(e, txtUnidad, 10, OdbConnection.iDecimalesUnidades)
    End Sub
#End Region

End Class
