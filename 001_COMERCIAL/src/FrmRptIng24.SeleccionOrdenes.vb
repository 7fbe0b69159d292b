' Moves rows back and forth between the source grid dgvFuente and the destination grid dgvDestino,
' either the current row alone or every row at once. Each move copies only the first three cell
' values into a new row of the other grid, then drops the rows it copied from. Both grids
' therefore need at least three columns in matching order.
Partial Public Class FrmRptIng24
    Inherits System.Windows.Forms.Form

    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        ' Without this check, an empty grid would have no current row to copy.
        If dgvFuente.RowCount > 0 Then
            dgvDestino.Rows.Add(New Object() {
        dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value,
        dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value,
        dgvFuente.Item(2, dgvFuente.CurrentRow.Index).Value
       })
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        For i = 0 To dgvFuente.RowCount - 1
            dgvDestino.Rows.Add(New Object() {
                    dgvFuente.Item(0, i).Value,
                    dgvFuente.Item(1, i).Value,
                    dgvFuente.Item(2, i).Value
                    })
        Next
        ' Clearing once after the loop keeps every index i valid while rows are still being read.
        dgvFuente.Rows.Clear()
    End Sub

    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(New Object() {
        dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value,
        dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value,
        dgvDestino.Item(2, dgvDestino.CurrentRow.Index).Value
       })
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        For i = 0 To dgvDestino.RowCount - 1
            dgvFuente.Rows.Add(New Object() {
                    dgvDestino.Item(0, i).Value,
                    dgvDestino.Item(1, i).Value,
                    dgvDestino.Item(2, i).Value
                    })
        Next
        ' As above, removal waits until all rows are copied back to dgvFuente.
        dgvDestino.Rows.Clear()
    End Sub
End Class
