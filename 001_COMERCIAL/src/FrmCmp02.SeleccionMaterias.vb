' Manages the raw-material selection grid. When background worker BW1 finishes, the table is
' sorted, bound to the grid and the select-all box is checked. Clicking a column 1 cell toggles
' it, then runs fillResumen and SetCheckState. SetCheckState recomputes the select-all box from
' the row values. Changing that box writes its state into column 0 of every row and runs
' fillResumen again.
Imports LORLEREL_i_Producción.ClsTiposDocumentales

Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    'Atiende evento al terminar el proceso de carga de los movimientos
    Private Sub BW1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW1.RunWorkerCompleted
        Try
            ' The default view is sorted by Orden, then ident, so the bound grid shows rows in
            ' that order without reordering the table itself.
            dttMateriasPrimas.DefaultView.Sort = "Orden,ident"
            dgvMateriasPrimas.DataSource = dttMateriasPrimas
            ' If the box was not already checked, this raises CheckedChanged, which marks column 0
            ' of every row and runs fillResumen.
            cbSelectTodos.Checked = True

            ICLSLlenaControl.TrimDataGridView(dgvMateriasPrimas)
            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", mostrando)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tstSalir1_Click(sender As Object, e As EventArgs) Handles tstSalir1.Click
        Me.Close() : Me.Dispose()
    End Sub
    Private Sub dgvMateriasPrimas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMateriasPrimas.CellContentClick
        ' Only column 1 clicks in rows with index 1 or higher toggle. A cell holding neither
        ' Checked nor Unchecked, such as Indeterminate, stays as it is.
        Try
            'Valida si es la columna de seleción de las materias primas ó del producto final
            If e.ColumnIndex = 1 And e.RowIndex > 0 Then
                'Obtiene el checkstate de la fila seleccionada
                If dgvMateriasPrimas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = System.Windows.Forms.CheckState.Checked Then
                    dgvMateriasPrimas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = System.Windows.Forms.CheckState.Unchecked
                ElseIf dgvMateriasPrimas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = System.Windows.Forms.CheckState.Unchecked Then
                    dgvMateriasPrimas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = System.Windows.Forms.CheckState.Checked
                End If

                fillResumen()
                ' If SetCheckState changes the box's Checked value, CheckedChanged fires and
                ' rewrites column 0 of all rows.
                SetCheckState()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub SetCheckState()
        If dgvMateriasPrimas.CurrentCell.RowIndex > 0 Then
            Dim estado As System.Windows.Forms.CheckState
            ' The value is seeded from row 1, column 1. Each row's column 0 is compared with the
            ' column 1 value carried from the previous step, and the first mismatch sets the box
            ' to Indeterminate and returns.
            estado = CType(dgvMateriasPrimas.Rows(1).Cells(1).Value, System.Windows.Forms.CheckState)
            For Each dr As DataGridViewRow In dgvMateriasPrimas.Rows
                If estado <> dr.Cells(0).Value Then
                    Me.cbSelectTodos.CheckState = System.Windows.Forms.CheckState.Indeterminate
                    Return
                End If
                estado = CType(dr.Cells(1).Value, System.Windows.Forms.CheckState)
            Next
            ' After the loop, estado holds the last row's column 1 value.
            If estado = System.Windows.Forms.CheckState.Checked Then
                Me.cbSelectTodos.CheckState = System.Windows.Forms.CheckState.Checked
            ElseIf estado = System.Windows.Forms.CheckState.Unchecked Then
                Me.cbSelectTodos.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
    End Sub
    Private Sub cbSelectTodos_CheckedChanged(sender As Object, e As EventArgs) Handles cbSelectTodos.CheckedChanged
        Try
            ' An Indeterminate box leaves the rows untouched.
            If cbSelectTodos.CheckState <> CheckState.Indeterminate Then
                For Each dr As DataGridViewRow In dgvMateriasPrimas.Rows
                    dr.Cells(0).Value = cbSelectTodos.CheckState
                Next
            End If
            fillResumen()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
