' Manages the detail grids of a movement form: the series grid, the layer grid (dgvCapas) and the
' layer-return grid (dgvDevCapas). Date pickers and a customs combo box are laid over the current
' grid cell and write their choice back into that cell when closed or confirmed. The shared fields
' sMovimiento, sTipoCapa and sTipoSistema select which columns react and which database tables are
' checked. The customs combo must be filled by llenarCombo before ponerCombo shows it, because
' ponerCombo reads the sAduanas array that llenarCombo builds.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    Private Sub Label12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Adds a blank row to the layer grid for the user to fill in.
    ''' </summary>
    Private Sub tsbAgregaCapa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAgregaCapa.Click

        dgvCapas.Rows.Add()
    End Sub

    Private Sub TxtCodigo_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodigo.TextChanged

    End Sub

    ''' <summary>
    ''' Recounts the series rows and shows the result in txtCantidadSerie. It runs after every
    ''' toggle, deletion or checked series edit, so the box always matches the grid.
    ''' </summary>
    Private Sub totalSel()

        Dim iTotal As Integer = 0
        For i = 0 To (dgvSeries.RowCount - 1)
            ' In "Salida" column 2 holds the 0/1 selection flag, so the total is the count of
            ' selected rows. Otherwise it holds the series text, and each non-empty one counts.
            If sMovimiento = "Salida" Then
                iTotal += CInt(dgvSeries.Item(2, i).Value)
            ElseIf Convert.ToString(dgvSeries.Item(2, i).Value).Trim <> "" Then
                iTotal += 1
            End If
        Next
        ' The Integer total is converted implicitly to text for the TextBox.
        txtCantidadSerie.Text = iTotal
    End Sub
    Private Sub DgvComponente_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles DgvComponente.CellValueNeeded

    End Sub

    ''' <summary>
    ''' In "Salida" mode, Enter on column 2 toggles the row's selection. The hidden flag in column 2
    ''' switches between "0" and "1", and column 1 shows the matching image. totalSel runs on every
    ''' Enter, even when the current cell is in another column.
    ''' </summary>
    Private Sub dgvSeries_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSeries.KeyDown

        If sMovimiento = "Salida" Then
            If e.KeyCode = Keys.Enter Then
                If dgvSeries.CurrentCell.ColumnIndex = 2 Then
                    ' Any value other than "0", including "1" or an empty cell, counts as selected
                    ' and is cleared by the Else branch.
                    If dgvSeries.CurrentRow.Cells(2).Value = "0" Then
                        dgvSeries.CurrentRow.Cells(1).Value = My.Resources.si
                        dgvSeries.CurrentRow.Cells(2).Value = "1"
                    Else
                        dgvSeries.CurrentRow.Cells(1).Value = My.Resources.nada
                        dgvSeries.CurrentRow.Cells(2).Value = "0"
                    End If
                End If
                totalSel()
            End If
        Else
            ' Only movements other than "Salida" may remove series rows.
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Realmente deseas eliminar el registro seleccionado", vbSystemModal + vbYesNo, Nothing) = vbYes Then
                    dgvSeries.Rows.Remove(dgvSeries.CurrentRow)
                    totalSel()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' On F4, F8, Up or Down, this picks the overlay for the current cell. In LOTES mode, columns 4
    ''' and 5 get the date picker. Otherwise column 2 gets the date picker, and column 24 gets the
    ''' customs combo only for the LORLEREL system.
    ''' </summary>
    Private Sub dgvCapas_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCapas.KeyUp

        If e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F8 Or e.KeyValue = Keys.Down Or e.KeyValue = Keys.Up Then
            If sTipoCapa = "LOTES" Then
                If dgvCapas.CurrentCell.ColumnIndex = 4 Or dgvCapas.CurrentCell.ColumnIndex = 5 Then
                    ponerdtpicker()
                End If
            Else
                If dgvCapas.CurrentCell.ColumnIndex = 2 Then
                    ponerdtpicker()
                ElseIf dgvCapas.CurrentCell.ColumnIndex = 24 Then
                    If sTipoSistema = "LORLEREL I COMERCIAL" Then
                        ' llenarCombo must come first, because ponerCombo exits when sAduanas(0)
                        ' is empty.
                        llenarCombo()
                        ponerCombo()
                    End If

                End If
            End If
        End If
    End Sub
    Private Sub dtpFechaProd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaProd.CloseUp

        Call ponerFecha()
    End Sub

    Private Sub dtpFechaProd_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFechaProd.KeyUp

        If e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F8 Then
            Call ponerFecha()
        End If
    End Sub

    Private Sub dtpFechaProd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFechaProd.LostFocus

        Call ponerFecha()

    End Sub
    ''' <summary>
    ''' Writes the picked date into the current cell in short-date format and hides the picker. The
    ''' choice of picker and grid depends on mode: LOTES with "Entrada" uses dtpFechaDev over
    ''' dgvDevCapas, and every other case uses dtpFechaProd over dgvCapas. That holds whichever
    ''' picker raised the event.
    ''' </summary>
    Private Sub ponerFecha()

        If sTipoCapa = "LOTES" And sMovimiento = "Entrada" Then
            dtpFechaDev.Visible = False
            dgvDevCapas.Item(dgvDevCapas.CurrentCell.ColumnIndex, dgvDevCapas.CurrentCell.RowIndex).Value = FormatDateTime(dtpFechaDev.Value, vbShortDate)
        Else
            dtpFechaProd.Visible = False
            dgvCapas.Item(dgvCapas.CurrentCell.ColumnIndex, dgvCapas.CurrentCell.RowIndex).Value = FormatDateTime(dtpFechaProd.Value, vbShortDate)
        End If

    End Sub
    ''' <summary>
    ''' Places cmbAduana over the current layer cell, using the display rectangle stored in the
    ''' field r, then shows it and gives it focus.
    ''' </summary>
    Private Sub ponerCombo()
        Try
            ' An empty first entry means no customs entries were read. If sAduanas was never
            ' filled, the index raises an exception, which the Catch shows as a message.
            If sAduanas(0) = "" Then Exit Sub
            r = Me.dgvCapas.GetCellDisplayRectangle(Me.dgvCapas.CurrentCell.ColumnIndex, Me.dgvCapas.CurrentCell.RowIndex, True)
            Dim rc = Me.dgvCapas.GetCellDisplayRectangle(Me.dgvCapas.CurrentCell.ColumnIndex, Me.dgvCapas.CurrentCell.RowIndex, False)

            cmbAduana.Width = r.Width
            ' cmbAduana.Width was just set to r.Width, so nCellX equals r.X. For r.X = 120 and
            ' r.Width = 80, the combo goes at 121.
            Dim nCellX As Integer = r.X + r.Width - cmbAduana.Width
            cmbAduana.Location = New Point(nCellX + 1, r.Y + 1)
            cmbAduana.Visible = True
            cmbAduana.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the ADUANAS section and loads its entries into cmbAduana. Only leading entries that
    ''' contain "#" are added, and the first entry is preselected.
    ''' </summary>
    Private Sub llenarCombo()
        Try
            Dim data As String
            leerArchivo(data)
            ' GetPrivateProfileSection fills the buffer with "key=value" entries separated by
            ' Chr(0) and ends with a double Chr(0). Splitting on Chr(0) therefore leaves empty
            ' strings after the last entry, and the loop below stops at the first piece without
            ' "#". data must be set by leerArchivo, which only happens for "LORLEREL I COMERCIAL".
            sAduanas = data.Split(ControlChars.NullChar)
            cmbAduana.Items.Clear()

            For i As Integer = 0 To sAduanas.Length - 1
                If sAduanas(i).Contains("#") Then
                    cmbAduana.Items.Add(sAduanas(i))
                Else
                    Exit For
                End If
            Next
            ' An empty first piece means the section was empty or could not be read. In that case
            ' the combo is left with no preselected text.
            If sAduanas(0) = "" Then
                Exit Sub
            Else
                cmbAduana.Text = sAduanas(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For the LORLEREL system, fills sRetVal with the raw ADUANAS section of Vistas.ini. The file
    ''' is found in the directory stored under registry entry 2. For any other system, sRetVal is
    ''' left unchanged.
    ''' </summary>
    Private Sub leerArchivo(ByRef sRetVal As String)
        Dim v As RegistroAdminPaq = New RegistroAdminPaq()
        Dim cadDirEmp As String = (New Librerias.RegistrySL).LeerRegistro(13, sTipoSistema)
        Dim directorioLorlerel As String
        Dim size As Integer = 0
        If sTipoSistema = "LORLEREL I COMERCIAL" Then
            ' The buffer is 4096 null characters, and Len passes that capacity to the API. A
            ' section longer than the buffer comes back truncated.
            sRetVal = New String(ControlChars.NullChar, 4096)
            directorioLorlerel = (New Librerias.RegistrySL).LeerRegistro(2, "LORLEREL I COMERCIAL")
            Dim numBytes As Integer = GetPrivateProfileSection("ADUANAS", sRetVal, Len(sRetVal), directorioLorlerel & "\Vistas.ini")
        End If

    End Sub

    ''' <summary>
    ''' Enter or F4 in the combo commits the shown entry to the grid.
    ''' </summary>
    Private Sub cmbAduana_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbAduana.KeyUp
        If e.KeyValue = Keys.Enter Or e.KeyValue = Keys.F4 Then
            Call ponerAduana()
        End If
    End Sub

    ''' <summary>
    ''' New series rows start with flag "1" and the selected image, so they count once their series
    ''' text in column 2 is filled.
    ''' </summary>
    Private Sub tsbAgregarSerie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAgregarSerie.Click

        dgvSeries.Rows.Add("", "1", "", My.Resources.si)
    End Sub

    Private Sub cmbAduana_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAduana.Click

    End Sub
    ''' <summary>
    ''' Splits the combo text at the first "=". For "A#1=Norte", the current cell gets "A#1" and
    ''' column 24 gets "Norte". The combo is opened only from column 24, so both writes hit that
    ''' cell and the text after "=" is what remains. Text without "=" makes Substring(0, -1) throw.
    ''' </summary>
    Private Sub ponerAduana()
        cmbAduana.Visible = False
        Dim sCad As String = cmbAduana.Text
        dgvCapas.Item(dgvCapas.CurrentCell.ColumnIndex, dgvCapas.CurrentCell.RowIndex).Value = sCad.Substring(0, sCad.IndexOf("="))
        dgvCapas.Item(24, dgvCapas.CurrentCell.RowIndex).Value = sCad.Substring(sCad.IndexOf("=") + 1)
        cmbAduana.Focus()
    End Sub

    ''' <summary>
    ''' Any change of selection, including a mouse pick, commits straight away.
    ''' </summary>
    Private Sub cmbAduana_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAduana.SelectedValueChanged
        Call ponerAduana()
    End Sub

    Private Sub btnProd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProd.Click
        Call buscarConcepto()
    End Sub
    ''' <summary>
    ''' Sets the shared search parameters (code, name and id fields, table, filter) for the concept
    ''' lookup. AdminPAQ uses its own table names, and every other system uses the adm* schema.
    ''' After the F3 search it reads the chosen code, description and id from FrmGen002_Busquedas.
    ''' </summary>
    Private Sub buscarConcepto()

        If sTipoSistema = "AdminPAQ" Then
            GCampo1 = "ccodigoc01"
            GCampo2 = "cnombrec01"
            GCampo3 = "cidconce01"
            Gtabla = "mgw10006"
            ' The filter ends in "and " so the search code can append its own condition.
            GCondicion = "WHERE ciddocum01=2 and "
        Else
            GCampo1 = "CCODIGOCONCEPTO"
            GCampo2 = "CNOMBRECONCEPTO"
            GCampo3 = "CIDCONCEPTODOCUMENTO"
            Gtabla = "admConceptos"
            GCondicion = "where CIDDOCUMENTODE=2 and "
        End If

        IClsConfiguraControl.BuscaF3(txtCodConcep, 0, 0, Nothing)
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        sIdConcep = FrmGen002_Busquedas.Gidentificador
        ' An empty id from a cancelled or empty search is stored as "0" rather than "".
        If sIdConcep = "" Then sIdConcep = "0"
        ' The production-order table is emptied and rebound before llenarTablas refills it. It is
        ' assigned again afterwards so the combo shows the refilled rows.
        dtOrdProd.Clear()
        CmbOrdPro.DataSource = dtOrdProd

        Call llenarTablas()
        CmbOrdPro.DataSource = dtOrdProd
    End Sub
    ''' <summary>
    ''' A click reacts only on column 24 outside LOTES mode under LORLEREL. The other branches are
    ''' empty.
    ''' </summary>
    Private Sub dgvCapas_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCapas.CellClick
        If sTipoCapa = "LOTES" Then
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
            End If
        Else
            If e.ColumnIndex = 2 Then

            ElseIf e.ColumnIndex = 24 Then
                If sTipoSistema = "LORLEREL I COMERCIAL" Then
                    llenarCombo()
                    ponerCombo()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In "Entrada" mode, ending an edit on column 3 checks that the series text in column 2 is
    ''' new. For AdminPAQ it looks the series up in mgw10032. A return other than "NULL" means it
    ''' already exists, so the series is cleared and totalSel is skipped.
    ''' </summary>
    Private Sub dgvSeries_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSeries.CellEndEdit

        Try

            If sMovimiento = "Entrada" Then
                If e.ColumnIndex = 3 Then


                    If sTipoSistema = "AdminPAQ" Then
                        ' Single quotes are doubled so the series text stays inside the SQL string
                        ' literal.
                        If iclsDevuelveDts.DevuelveValor("cnumeros01", "mgw10032", "WHERE cnumeros01='" & Convert.ToString(dgvSeries.Item(2, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim <> "NULL" Then
                            MsgBox("La serie ya existe intente con otro nuevo...", vbOKOnly, Nothing)
                            dgvSeries.Item(2, e.RowIndex).Value = ""
                            Exit Sub
                        End If
                    End If

                    Call totalSel()

                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    Private Sub cmbAlmMp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlmMp.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Adds a blank row to the return grid.
    ''' </summary>
    Private Sub tsbAgregarDevLotes_Click(sender As Object, e As EventArgs) Handles tsbAgregarDevLotes.Click
        dgvDevCapas.Rows.Add()
    End Sub

    ''' <summary>
    ''' Cancels the return panel and re-enables the controls it locked. It passes each row's
    ''' column-8 value to cancelaCapas. It then puts focus back on row iRenEnter of DgvComponente
    ''' and sets that row's quantity in column 2 to zero.
    ''' </summary>
    Private Sub tsbCancelarDevLotes_Click(sender As Object, e As EventArgs) Handles tsbCancelarDevLotes.Click
        tsbagregar.Enabled = True
        pnlDevLotes.Visible = False
        grbDetalle.Enabled = True
        grbMovMp.Enabled = True
        tstMenu.Enabled = True
        ' The loop stops at RowCount - 2, so the last grid row is skipped.
        For i As Integer = 0 To (dgvDevCapas.RowCount - 2)
            cancelaCapas(dgvDevCapas.Item(8, i).Value)
        Next
        DgvComponente.Rows(iRenEnter).Selected = True
        DgvComponente.CurrentCell = DgvComponente.Item(2, iRenEnter)
        Me.DgvComponente.Item(2, iRenEnter).Value = FormatNumber(0, iDecimal, TriState.False, TriState.UseDefault, TriState.False)
        DgvComponente.EndEdit()
    End Sub

    ''' <summary>
    ''' Records the column being edited in iColum.
    ''' </summary>
    Private Sub dgvDevCapas_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvDevCapas.CellBeginEdit
        iColum = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' In LOTES mode, clicking column 4 or 7 calls ponerdtpicker, and clicking any other column
    ''' hides the return date picker.
    ''' </summary>
    Private Sub dgvDevCapas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDevCapas.CellClick
        If sTipoCapa = "LOTES" Then
            If e.ColumnIndex = 4 Or e.ColumnIndex = 7 Then
                Call ponerdtpicker()
            Else
                If dtpFechaDev.Visible = True Then
                    dtpFechaDev.Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub dtpFechaDev_CloseUp(sender As Object, e As EventArgs) Handles dtpFechaDev.CloseUp
        Call ponerFecha()
    End Sub

    Private Sub dtpFechaDev_KeyUp(sender As Object, e As KeyEventArgs) Handles dtpFechaDev.KeyUp
        If e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F8 Then
            Call ponerFecha()
        End If
    End Sub

    ''' <summary>
    ''' After column 3 is edited, the typed return quantity is checked. For LOTES "Entrada" on
    ''' AdminPAQ, it first looks up the lot in column 1 in mgw10025. An existing lot resets column 4
    ''' and exits before the quantity check.
    ''' </summary>
    Private Sub dgvDevCapas_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDevCapas.CellEndEdit
        Dim dCantidad As Double = 0
        Dim dCantDevueltas As Double = 0
        Dim dDiferencia As Double = 0
        Dim dDevuelve As Double = 0
        Try
            If e.ColumnIndex = 3 Then
                If sTipoCapa = "LOTES" And sMovimiento = "Entrada" Then
                    If sTipoSistema = "AdminPAQ" Then
                        If iclsDevuelveDts.DevuelveValor("cnumerol01", "mgw10025", "WHERE cnumerol01='" & Convert.ToString(dgvDevCapas.Item(1, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim <> "NULL" Then
                            MsgBox("El lote ya existe intente con otro nuevo...", vbOKOnly, Nothing)
                            dgvDevCapas.Item(4, e.RowIndex).Value = FormatNumber(0, iDecimal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                            Exit Sub
                        End If
                    End If
                End If

                ' The cell values are converted implicitly to Double. Non-numeric text throws, and
                ' the empty Catch leaves the cell as typed.
                dDevuelve = Me.dgvDevCapas.Item(3, e.RowIndex).Value
                dCantidad = Me.dgvDevCapas.Item(6, e.RowIndex).Value
                dCantDevueltas = Me.dgvDevCapas.Item(7, e.RowIndex).Value
                ' Allowed return is the quantity in column 6 minus what is already returned in
                ' column 7. With 10 and 4, up to 6 may be returned; entering 7 shows the message
                ' and resets column 3 to zero. The value is read from and written to column 3.
                dDiferencia = (dCantidad - dCantDevueltas)
                If dDevuelve >= 0 And dDevuelve <= dDiferencia Then
                    ' FormatNumber with iDecimal decimals, no forced leading zero and digit
                    ' grouping. With iDecimal = 2, 1234.5 becomes "1,234.50" in a comma-grouping
                    ' culture.
                    dgvDevCapas.Item(3, e.RowIndex).Value = FormatNumber(dDevuelve, iDecimal, TriState.False, TriState.UseDefault, TriState.True)
                Else
                    MessageBox.Show("Puedes devolver hasta " & dDiferencia & " unidades.", "Devoluciones", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dgvDevCapas.Item(3, e.RowIndex).Value = FormatNumber(0, iDecimal, TriState.False, TriState.False, TriState.False)
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The grid reuses its editing controls, so the handler is removed before it is added. That
    ''' keeps exactly one Valid subscription instead of one more per edit.
    ''' </summary>
    Private Sub dgvDevCapas_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvDevCapas.EditingControlShowing
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    ''' <summary>
    ''' In LOTES mode, F4, F8, Up or Down on column 4 or 8 calls ponerdtpicker.
    ''' </summary>
    Private Sub dgvDevCapas_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvDevCapas.KeyUp

        If e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F8 Or e.KeyValue = Keys.Down Or e.KeyValue = Keys.Up Then
            If sTipoCapa = "LOTES" Then
                If dgvDevCapas.CurrentCell.ColumnIndex = 4 Or dgvDevCapas.CurrentCell.ColumnIndex = 8 Then
                    ponerdtpicker()
                End If
            End If
        End If
    End Sub

    Private Sub dgvDevCapas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDevCapas.CellEnter
        ' Entering column 4 or 8 in LOTES mode calls ponerdtpicker, so keyboard navigation and
        ' clicks both reach that call.
        If sTipoCapa = "LOTES" And (e.ColumnIndex = 4 Or e.ColumnIndex = 8) Then ponerdtpicker()
    End Sub
End Class
