' Handles deleting entries from a client's product list and loading the selected grid row into the
' form's edit fields. Deleting marks the current bound row deleted, then sends a DELETE for each
' deleted row in dttClienteLista and resets the fields. Selecting a row copies its product id,
' code, name, list price and discount into the form and computes txtPrecioProd from them. The two
' handlers share the datCargados flag: the selection handler loads data only while it is 1, and
' deletion holds it at 0 until the fields are reset. Typing in either name box clears the status
' message.
Partial Public Class FrmVts05
    Inherits System.Windows.Forms.Form

    Private Sub tstEliminar_Click(sender As Object, e As EventArgs) Handles tstEliminar.Click

        ' An empty grid is skipped because CurrentRow is read on the next steps.
        If dgvListaClien.Rows.Count > 0 Then
            If MessageBox.Show("¿Desea eliminar este registro?", "Atención", MessageBoxButtons.YesNo) = vbYes Then
                ' Holding datCargados at 0 stops dgvListaClien_SelectionChanged from loading a row
                ' while the grid's selection moves during the delete.
                datCargados = 0
                CType(dgvListaClien.CurrentRow.DataBoundItem, DataRowView).Delete()
                ' Only rows in the Deleted state (a saved row removed above; an unsaved one leaves
                ' the table) are processed; each is restored to read its ids, sends a DELETE to
                ' LISTA_v2 matching that row's client id and product id, and is deleted again.
                For Each r As DataRow In dttClienteLista.Rows

                    If r.RowState = DataRowState.Deleted Then


                        r.RejectChanges()
                        ICLSManttoTablas.operacion("DELETE FROM LISTA_v2 WHERE CIDCLIEN01 = " & Trim(r.Item("CIDCLIEN01")) & " AND CIDPRODU01 = " & Trim(r.Item("CIDPRODU01")))
                        r.Delete()

                    End If

                Next

                ' The edit fields go back to zero, formatted to decim decimal places, so they show
                ' no data from the removed row.
                txtPrecioProd.Text = FormatNumber(0, decim, TriState.False, TriState.True)
                txtDescuento.Text = FormatNumber(0, decim, TriState.False, TriState.True)
                txtPrecioL.Text = FormatNumber(0, decim, TriState.False, TriState.True)
                txtCodCliente.Text = ""
                txtCProducto.Text = ""
                txtCProducto.Focus()
                idProd = "0"
                datCargados = 1
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", TipoImagen.Exito)
            End If
        End If
    End Sub

    Private Sub dgvListaClien_SelectionChanged(sender As Object, e As EventArgs) Handles dgvListaClien.SelectionChanged

        ' Row data is loaded only when datCargados is 1, which skips the loading step while a
        ' delete is running.
        If datCargados = 1 Then
            txtCProducto.Text = ""
            txtNomProducto.Text = ""
            txtPrecioL.Text = FormatNumber(0, decim, TriState.True, TriState.False, TriState.True)
            idProd = dgvListaClien.CurrentRow.Cells("CIDPRODU01").Value
            codigoProd = dgvListaClien.CurrentRow.Cells("CCODIGOP01").Value
            txtNomProducto.Text = dgvListaClien.CurrentRow.Cells("CNOMBREP01").Value
            txtPrecioL.Text = dgvListaClien.CurrentRow.Cells("CPRECIO1").Value
            txtPrecioL.Text = FormatNumber(txtPrecioL.Text, decim, TriState.UseDefault, TriState.True, TriState.UseDefault)
            txtDescuento.Text = dgvListaClien.CurrentRow.Cells("descuento").Value
            txtDescuento.Text = FormatNumber(txtDescuento.Text, decim, TriState.False, TriState.False, TriState.True)
            ' This keeps the cell's unformatted value, unlike txtDescuento, which holds the
            ' formatted text.
            descuentoAnterior = dgvListaClien.CurrentRow.Cells("descuento").Value
            txtCodCliente.Text = dgvListaClien.CurrentRow.Cells("CLIENTEPRO").Value

            ' The discount box stays editable only when no positive discount is stored for the
            ' row.
            If txtDescuento.Text = "" Or CDbl(txtDescuento.Text) <= 0 = True Then
                txtDescuento.Enabled = True
            Else
                txtDescuento.Enabled = False
            End If

            ' For example, a discount of 15 and a list price of 200 give ajuste = 0.15 and
            ' txtPrecioProd = 0.15 × 200 = 30.
            valor = txtDescuento.Text
            ajuste = CDbl(valor) / 100
            txtPrecioProd.Text = ajuste * txtPrecioL.Text

            txtPrecioProd.Text = FormatNumber(txtPrecioProd.Text, decim, TriState.True, TriState.True, TriState.False)

        End If
    End Sub

    Private Sub txtNomCliente_TextChanged(sender As Object, e As EventArgs) Handles txtNomCliente.TextChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", TipoImagen.Ninguno)
    End Sub

    Private Sub txtNomProducto_TextChanged(sender As Object, e As EventArgs) Handles txtNomProducto.TextChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", TipoImagen.Ninguno)
    End Sub

    Private Sub txtDescuento_Click(sender As Object, e As EventArgs) Handles txtDescuento.Click
        ' Clicking clears the discount so a new one can be typed, and zeroes the computed price
        ' because it depended on the old discount.
        txtDescuento.Text = ""
        txtPrecioProd.Text = FormatNumber(0, decim, TriState.False, TriState.False, TriState.True)
    End Sub

    Private Sub txtPrecioProd_TextChanged(sender As Object, e As EventArgs) Handles txtPrecioProd.TextChanged
        txtPrecioProd.ForeColor = Color.Black
    End Sub

End Class
