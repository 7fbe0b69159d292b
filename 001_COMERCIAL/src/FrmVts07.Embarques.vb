' Switches the invoice grid to shipment mode when the Embarques toolbar button is clicked, then
' relabels its columns and title and reloads the grid.
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Private Sub tsbEmbarques_Click(sender As Object, e As EventArgs) Handles tsbEmbarques.Click
        IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "", 5)
        tipoFactura = "embarques"
        dgvFacturasP.Columns("Cfolio").HeaderText = "Folio"
        dgvFacturasP.Columns("Transporte").HeaderText = "Transporte"
        dgvFacturasP.Columns("Elaboró").HeaderText = "Elaboró"
        Me.bdi.Text = "Embarques para Facturar"
        ' The grid is refilled only after the mode, headers and title are set.
        llenarGridFactura()
    End Sub

End Class
