Partial Public Class FrmGen29_servicios
    Inherits System.Windows.Forms.Form

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub tlbCancel_Click(sender As Object, e As EventArgs) Handles tlbCancel.Click
        pnlServicios.Visible = False
    End Sub

    Private Sub txtCantidadServ_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidadServ.KeyPress
        Call ICLSLlenaControl.numeros(e, txtCantidadServ, 2, 1)
    End Sub
End Class
