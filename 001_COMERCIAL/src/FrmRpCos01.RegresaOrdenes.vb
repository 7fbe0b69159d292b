' Returns rows from the destination grid to dtOrdProd, the table behind dgvFuente. One button
' copies the first four cells of the selected destination row and deletes that row. The other
' merges all of dtDestino into dtOrdProd and then empties dtDestino.
Partial Public Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click

        Try
            If dgvDestino.RowCount > 0 AndAlso dgvDestino.CurrentRow IsNot Nothing Then
                dtOrdProd.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value,
                                   dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value,
                                   dgvDestino.Item(2, dgvDestino.CurrentRow.Index).Value,
                                   dgvDestino.Item(3, dgvDestino.CurrentRow.Index).Value)
                ' The row is removed from the DataTable bound to dgvDestino, so it disappears from
                ' that grid once it has been copied.
                CType(dgvDestino.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
                dgvFuente.DataSource = dtOrdProd
                dgvFuente.Refresh()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorlerel i Producción", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        dtOrdProd.Merge(dtDestino)
        dgvFuente.DataSource = dtOrdProd
        ' Clearing dtDestino is safe only after the merge, because Merge has already copied its
        ' rows into dtOrdProd.
        dtDestino.Rows.Clear()
        dgvDestino.Refresh()
        dgvFuente.Refresh()
    End Sub

End Class
