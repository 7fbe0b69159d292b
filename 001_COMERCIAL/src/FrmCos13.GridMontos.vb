' Lists the extra-expense records of the current expense type with their two amounts for a chosen
' month, and lets the user look up one record or edit amounts in the grid. Changing cmbMes reloads
' the grid. btnComponente runs a lookup, fills the text boxes from the chosen record and sets
' sOperacion to "Actualiza". Editing an amount cell saves the row through mantenimientoMonto.
' sTipoGasto filters every query, and iDecimalesUnidades sets the decimals shown.
Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

    Private Sub llenarGridMontos()
        Try
            ' The grid is filled only when the month list holds more than one entry; otherwise it
            ' is left untouched, not cleared.
            If cmbMes.Items.Count > 1 Then
                ' Builds "01/MM/yyyy" from the zero-based month index and converts it implicitly
                ' to a Date, so the day-first order depends on the current culture. Example: index
                ' 2 and year 2024 give "01/03/2024".
                Dim fecha1 As Date = "01" & "/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & cmbMes.SelectedIndex + 1, cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value
                ' Gives the last day of the month, so fecha2 closes the range. Example: February
                ' 2024 gives 29.
                Dim sDiasMes As String = DateTime.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1)
                Dim fecha2 As Date = sDiasMes & "/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & cmbMes.SelectedIndex + 1, cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value

                ' Clearing first keeps a reload from duplicating rows, and it makes row i below
                ' match data row i.
                dgvMontos.Rows.Clear()
                ' Each expense gets monto and monto1 from tblmonext rows dated inside the month,
                ' with dates sent as yyyyMMdd. Quotes in sTipoGasto are doubled.
                Dim dtGtosExt As DataTable = iCLSdevuelveDts.DevuelveDTS("codgtoext,nomgtoext, (select monto M from tblmonext montoExt where idgtoext=tblgextras.idgtoext and fecha between '" & fecha1.ToString("yyyyMMdd") & "' and '" & fecha2.ToString("yyyyMMdd") & "') monto, (select monto1 M from tblmonext montoExt where idgtoext=tblgextras.idgtoext and fecha between '" & fecha1.ToString("yyyyMMdd") & "' and '" & fecha2.ToString("yyyyMMdd") & "') monto2,ctacargo,ctaabono,tipo", "tblgextras", "where tipogasto='" & Replace(sTipoGasto, "'", "''") & "'", 0).Tables(0)
                For i As Integer = 0 To dtGtosExt.Rows.Count - 1
                    ' Grid columns are code, name, ctacargo, ctaabono, monto, monto2, then monto2
                    ' minus monto. Nulls become "" or 0. Example: 100 and 80 give -20. Type "F"
                    ' shows "Fijo"; any other value shows "Variable".
                    dgvMontos.Rows.Add(IIf(dtGtosExt(i)(0) Is DBNull.Value, "", dtGtosExt(i)(0).ToString.Trim), IIf(dtGtosExt(i)(1) Is DBNull.Value, "", dtGtosExt(i)(1).ToString.Trim), IIf(dtGtosExt(i)(4) Is DBNull.Value, "", dtGtosExt(i)(4).ToString.Trim), IIf(dtGtosExt(i)(5) Is DBNull.Value, "", dtGtosExt(i)(5).ToString.Trim), FormatNumber(IIf(dtGtosExt(i)(2) Is DBNull.Value, 0, dtGtosExt(i)(2)), iDecimalesUnidades, TriState.False, TriState.True, TriState.True), FormatNumber(IIf(dtGtosExt(i)(3) Is DBNull.Value, 0, dtGtosExt(i)(3)), iDecimalesUnidades, TriState.False, TriState.True, TriState.True), FormatNumber(CDbl(IIf(dtGtosExt(i)(3) Is DBNull.Value, 0, dtGtosExt(i)(3))) - CDbl(IIf(dtGtosExt(i)(2) Is DBNull.Value, 0, dtGtosExt(i)(2))), iDecimalesUnidades, TriState.False, TriState.True, TriState.True), IIf(dtGtosExt(i)(6) = "F", "Fijo", "Variable"))
                    ' A negative difference, such as -20, is shown in red.
                    If CDbl(dgvMontos.Item(6, i).Value) < 0 Then dgvMontos.Item(6, i).Style.ForeColor = Color.Red
                Next i
            End If
        Catch ex As Exception
            ' Errors are only shown, so the grid may stay partly filled.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmbMes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        llenarGridMontos()
    End Sub

    Private Sub btnComponente_Click(sender As System.Object, e As System.EventArgs) Handles btnComponente.Click
        Try
            Dim fecha1 As Date = "01" & "/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & cmbMes.SelectedIndex + 1, cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value
            Dim sDiasMes As String = DateTime.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1)
            Dim fecha2 As Date = sDiasMes & "/" & IIf(cmbMes.SelectedIndex + 1 < 10, "0" & cmbMes.SelectedIndex + 1, cmbMes.SelectedIndex + 1) & "/" & nudAnio.Value

            ' Sets the shared fields and filter that the lookup reads.
            GCampo1 = "codgtoext" : GCampo2 = "nomgtoext" : GCampo3 = "idgtoext" : Gtabla = "tblgextras" : GCondicion = "where tipogasto='" & Replace(sTipoGasto, "'", "''") & "' and "
            IClsConfiguraControl.BuscaF3(txtCodigo, Keys.F3, 0, Nothing)
            ' An empty GCodigo means nothing was picked, so the form keeps its values.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodigo.Text = FrmGen002_Busquedas.GCodigo : sCodAnt = FrmGen002_Busquedas.GCodigo
                Dim dtGtoExt As DataTable = iCLSdevuelveDts.DevuelveDTS("codgtoext,nomgtoext, (select monto M from tblmonext montoExt where idgtoext=tblgextras.idgtoext and fecha between '" & fecha1.ToString("yyyyMMdd") & "' and '" & fecha2.ToString("yyyyMMdd") & "') monto,(select monto1 M from tblmonext montoExt2 where idgtoext=tblgextras.idgtoext and fecha between '" & fecha1.ToString("yyyyMMdd") & "' and '" & fecha2.ToString("yyyyMMdd") & "') monto2", "tblgextras", "where codgtoext='" & Replace(txtCodigo.Text, "'", "''") & "'", 0).Tables(0)
                ' Assumes the code matched a row; an empty result raises an error that the Catch
                ' shows.
                TxtDescrip.Text = dtGtoExt(0)(1).ToString.Trim
                ' A missing amount for the month is shown as zero.
                If dtGtoExt(0)(2) Is DBNull.Value Then
                    txtMonto.Text = FormatNumber(0, iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                Else
                    txtMonto.Text = FormatNumber(dtGtoExt(0)(2), iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                End If
                If dtGtoExt(0)(3) Is DBNull.Value Then
                    txtMonto1.Text = FormatNumber(0, iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
                Else
                    txtMonto1.Text = FormatNumber(dtGtoExt(0)(3), iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
                End If
                ' Marks the next save as an update of the loaded record.
                sOperacion = "Actualiza"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvMontos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMontos.CellEndEdit
        ' Saves only after an edit to column 4 or 5, and only when both amounts are numeric;
        ' otherwise the edit is not stored.
        If (e.ColumnIndex = 4 Or e.ColumnIndex = 5) AndAlso IsNumeric(dgvMontos.Item(4, e.RowIndex).Value) AndAlso IsNumeric(dgvMontos.Item(5, e.RowIndex).Value) Then
            mantenimientoMonto(dgvMontos.Item(0, e.RowIndex).Value, dgvMontos.Item(4, e.RowIndex).Value, dgvMontos.Item(5, e.RowIndex).Value, 3)
            ' Reformats the edited cell after saving; the difference column is not recomputed
            ' here.
            dgvMontos(e.ColumnIndex, e.RowIndex).Value = FormatNumber(dgvMontos(e.ColumnIndex, e.RowIndex).Value, iDecimalesUnidades, TriState.False, TriState.True, TriState.True)
        End If
    End Sub
End Class
