' Runs the administrative-movement panel, the order-grid editing checks and the close prompt for
' the form. The accept and cancel buttons show or hide pnlMovAdmon and call EstadoGrp with the
' opposite flag, so the two always change together. Clicking a grid cell stores its column in the
' shared columna field, and CellBeginEdit reads that field to decide whether to warn about
' quantity capture. The closing handler checks LblEdo, TxtCodigo and the grid rows to decide
' whether to ask before discarding work.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub tsbaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbaceptar.Click

        ' PicCred follows chkMovadmon each time the panel is opened.
        If chkMovadmon.Checked Then
            PicCred.Visible = True
        Else
            PicCred.Visible = False
        End If
        pnlMovAdmon.Visible = True
        EstadoGrp(False)

    End Sub

    Private Sub tsbCancelaMov_Click(sender As Object, e As EventArgs) Handles tsbCancelaMov.Click
        pnlMovAdmon.Visible = False
        EstadoGrp(True)
    End Sub


    Private Sub dtpFechaEnt_LostFocus(sender As Object, e As EventArgs) Handles dtpFechaEnt.LostFocus
        CmbMoneda.Focus()
    End Sub


    Private Sub txtFolio_TextChanged(sender As Object, e As EventArgs) Handles txtFolio.TextChanged

    End Sub

    Private Sub DgvPedidos_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvPedidos.CellBeginEdit
        ' columna is set by DgvPedidos_CellClick, so this test uses the last clicked column rather
        ' than e.ColumnIndex.
        If columna = Ccantidad.Index Then
            Dim sCap = "0"
            ' The product's characteristics field is read from the table that matches the active
            ' system, and single quotes in the code are doubled so it fits inside the SQL literal.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCap = IClsDevuelveDts.DevuelveValor("CBANCARA01", "Mgw10005", "WHERE Ccodigop01='" & Convert.ToString(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                sCap = IClsDevuelveDts.DevuelveValor("CBANCARACTERISTICAS", "admProductos", "WHERE CCODIGOPRODUCTO='" & Convert.ToString(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S").Trim
            Else
                sCap = "0"
            End If

            ' Only a value other than "0" and "NULL" triggers the warning, and the other systems
            ' always yield "0".
            If sCap <> "0" And sCap <> "NULL" Then
                MsgBox("Debes de capturar la cantidad de forma matricial")
                ' The quantity is rewritten with decCantidad decimals, a leading zero and no
                ' grouping, so 5 with decCantidad 2 becomes "5.00".
                DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value, decCantidad, True, 0, 0)
            End If
        End If

    End Sub

    Private Sub DgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellClick
        Try
            ' (e.RowIndex < 0) is compared with 0, so the block runs only for rows with index 0 or
            ' above and not for the header at -1.
            If e.RowIndex < 0 = 0 Then
                ICLSLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "", 0)
                columna = e.ColumnIndex
                ubicarCelda(e.ColumnIndex, e.RowIndex)
                ' The status lookup runs only for rows that already have a movement id.
                If DgvPedidos.Item(CidMov.Index, e.RowIndex).Value <> "" Then
                    ' The grid row index plus one gives the partida, so row 0 maps to partida 1.
                    LblEdo.Text = IClsDevuelveDts.DevuelveValor("clave", "tblconceptostk INNER JOIN seguimiento ON tblconceptostk.ident=seguimiento.estado", "WHERE cfolio=" & Val(txtFolio.Text) & "and SERIE='" & Txtserie.Text.Replace("'", "''") & "' AND tipodoc='P' and partida=" & DgvPedidos.CurrentRow.Index + 1 & " and ctipodoc=10", "S").Trim
                    If LblEdo.Text = "NULL" Then LblEdo.Text = "Sin Liberar"
                    ' A seguimiento status above 20 makes the whole current row read-only.
                    If IClsDevuelveDts.DevuelveValor("estado", "seguimiento", "WHERE cfolio=" & Val(txtFolio.Text) & "and SERIE='" & Txtserie.Text.Replace("'", "''") & "' AND tipodoc='P' and partida=" & DgvPedidos.CurrentRow.Index + 1, "I") > 20 Then
                        DgvPedidos.CurrentRow.ReadOnly = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtDivPart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDivPart.KeyPress
        If rdbPzaOrd.Checked Then
            ' The comparison is True for backspace, so backspace skips these checks and is always
            ' accepted.
            If Asc(e.KeyChar) = Keys.Back = False Then
                ' Code 46 is the period, and a second one is rejected, so at most one decimal
                ' point can be typed.
                If Asc(e.KeyChar) = 46 Then
                    If txtDivPart.Text.Contains(".") Then
                        e.Handled = True
                    End If
                Else
                    ' Characters with codes below 48 or above 57 are rejected.
                    If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
                End If
            End If
        ElseIf rdbDivOrd.Checked Then
            If Asc(e.KeyChar) = Keys.Back = False Then
                If txtDivPart.Text.Length < 1 Then
                    e.Handled = True
                End If
                If Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90 Then
                    e.Handled = False
                End If
            End If
        End If
    End Sub

    Private Sub FrmVts08_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim bandera = True
        ' When no status is shown, the form counts as having pending work only if TxtCodigo holds
        ' text.
        If LblEdo.Text = "" Then
            If TxtCodigo.Text <> "" Then
                bandera = False
            End If
        Else
            ' When a status is shown, the form counts as unsaved only if some row has a value in
            ' column 0 but no movement id yet.
            bandera = False
            For J As Integer = 0 To DgvPedidos.Rows.Count - 1
                If DgvPedidos.Item(0, J).Value <> "" And DgvPedidos.Item(CidMov.Index, J).Value = "" Then
                    bandera = True
                    Exit For
                End If
            Next
        End If
        If bandera = True Then
            ' Style 36 is Yes/No with a question icon, and a No answer cancels the close.
            If MsgBox("Deseas salir del módulo sin guardar cambios", 36) = MsgBoxResult.No Then
                e.Cancel = True
            Else
                ' Confirming the exit clears the characteristics list kept on OdbConnection.
                OdbConnection.lstCaracteristicas.Clear()
            End If
        End If

    End Sub

End Class
