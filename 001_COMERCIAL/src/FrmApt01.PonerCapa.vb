' Opens lot or series capture for one row of the sub-product grid. Starting an edit in column 3 of
' dgvSubProd stores the row in iRenSub, looks up the product's stock-control code into
' OdbConnection.sTipo, and then either calls ponerCapa for codes "17" and "4" or opens the
' multi-layer panel for "20". ponerCapa repeats that lookup for row iRenSub, sets bSubProd and
' sTipoCapa, and shows the lots or series panel with the header, detail and menu disabled. New lot
' rows are added from the keyboard, and the lots panel can be dragged with the mouse through the
' shared dragging and posicion fields.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Funciones"

    ''' <summary>
    ''' Reads the code of the row in iRenSub, so that field must be set first, as the CellBeginEdit
    ''' handler does. Code "17" opens the lots panel, "4" opens the series panel, and any other code
    ''' clears sTipoCapa.
    ''' </summary>
    Private Sub ponerCapa()
        Dim sTipoMtdSub As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Doubling single quotes keeps the product code a valid SQL literal, and appending ""
            ' turns a Nothing cell into an empty string before the replace.
            sTipoMtdSub = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Replace(dgvSubProd(0, iRenSub).Value & "", "'", "''") & "'", "S").Trim
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            sTipoMtdSub = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Replace(dgvSubProd(0, iRenSub).Value & "", "'", "''") & "'", "S").Trim
        Else
            sTipoMtdSub = 0
        End If
        If sTipoMtdSub = "17" Then
            bSubProd = True
            Dim dtsAlmacen As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtsAlmacen = iclsDevuelveDts.DevuelveDTS("UPPER(cnombrea01)", "mgw10003", "Where cidalmacen>0", 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtsAlmacen = iclsDevuelveDts.DevuelveDTS("UPPER(CNOMBREALMACEN)", "admAlmacenes", "Where CIDALMACEN>0", 0).Tables(0)
            Else
                dtsAlmacen = iclsDevuelveDts.DevuelveDTS("DepotName", "orgDepot", "Where DepotID>0 and OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & "", 0).Tables(0)
            End If
            ' The item list is cleared before refilling so that repeated calls do not stack
            ' duplicate warehouse names.
            C04.Items.Clear()
            For i As Integer = 0 To dtsAlmacen.Rows.Count - 1
                C04.Items.Add(dtsAlmacen(i).Item(0).ToString.Trim)
            Next
            sTipoCapa = "LOTES"
            ' The panel is placed at a different point depending on whether the sub-product panel
            ' is showing.
            If pnlSubProd.Visible Then
                pnlMovCapas.Location = New Point(190, 28)
            Else
                pnlMovCapas.Location = New Point(11, 28)
            End If
            pnlMovCapas.Visible = True
            ' The header, detail and menu are disabled while the panel is open, but the
            ' sub-product panel stays enabled.
            grbDetalle.Enabled = False
            grbEncabezado.Enabled = False
            tstMenu.Enabled = False
            pnlSubProd.Enabled = True
            ' Adds the single starting row that the following lines fill by index 0.
            dgvCapas.Rows.Add()
            ' This configuration flag selects which lot column is shown and how the widths are
            ' split. Both width sets add up to the same 484 pixels.
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim Then
                cLoteProd.Visible = 1
                cLoteComer.Visible = 0
                C01.Width = 143
                C02.Width = 143
                C03.Width = 95
                C04.Width = 103
            Else
                cLoteProd.Visible = 0
                cLoteComer.Visible = 1
                C01.Width = 73
                C02.Width = 118
                C03.Width = 95
                C04.Width = 228
            End If
            dgvCapas(0, 0).Value = CmbOrdPro.Text.Trim
            ' C02 gets today's date in long format, and C03 gets the next day in short format.
            dgvCapas(C02.Index, 0).Value = FormatDateTime(Now, 1)
            Dim nuevaFecha As Date
            ' Formatting as a short date and converting back drops the time part, so adding one
            ' day gives a date with no time.
            nuevaFecha = FormatDateTime(Now, 2)
            nuevaFecha = DateAdd("d", 1, nuevaFecha)
            dgvCapas(C03.Index, 0).Value = FormatDateTime(nuevaFecha, 2)
            dgvCapas(C04.Index, 0).Value = mktAlmacen.Text
            ' The quantity starts at zero, formatted with the configured number of unit decimals.
            dgvCapas(C05.Index, 0).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)
            dgvCapas.Focus()
        ElseIf sTipoMtdSub = "4" Then
            bSubProd = True
            ' Series need a warehouse. If none is set, the product and description are cleared and
            ' focus returns to the warehouse box, so the series panel is not opened.
            If TxtAlm.Text = "" Or TxtAlm.Text = "(Ninguno)" Then
                MsgBox("Debes de seleccionar un almacén para hacer la asignación de las series de este producto")
                TxtProd.Text = ""
                txtDescrip.Text = ""
                TxtAlm.Focus()
            Else
                sTipoCapa = "SERIES"
                If pnlSubProd.Visible Then
                    pnlSubProd.Enabled = True
                End If
                pnlSeries.BringToFront()
                pnlSeries.Visible = True
                TextBox1.Text = 2
                grbDetalle.Enabled = False
                grbEncabezado.Enabled = False
                tstMenu.Enabled = False
                ' Each opening starts from an empty series grid.
                dgvSeries.Rows.Clear()
                pnlSeries.Focus()
            End If
        Else
            sTipoCapa = ""
        End If
    End Sub

#End Region
    Private Sub TxtOrdProd_TextChanged(sender As Object, e As EventArgs) Handles txtOrdProd.TextChanged
    End Sub
    Private Sub dgvSubProd_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvSubProd.CellBeginEdit
        If e.ColumnIndex = 3 Then
            ' Records the edited row for ponerCapa, which reads it instead of taking a parameter.
            iRenSub = dgvSubProd.CurrentRow.Index
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.sTipo = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & Replace(dgvSubProd(0, iRenSub).Value & "", "'", "''") & "'", "S").Trim
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.sTipo = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Replace(dgvSubProd(0, iRenSub).Value & "", "'", "''") & "'", "S").Trim
            Else
                OdbConnection.sTipo = 0
            End If
            If OdbConnection.sTipo = "17" Or OdbConnection.sTipo = "4" Then
                ' Ending the edit first commits the cell before ponerCapa disables the surrounding
                ' controls.
                dgvSubProd.EndEdit()
                ponerCapa()
            ElseIf OdbConnection.sTipo = "20" Then
                ' Code "20" is handled here instead of in ponerCapa.
                If pnlSubProd.Visible Then
                    pnlCapasMulti.Location = New Point(328, 16)
                Else
                    pnlCapasMulti.Location = New Point(9, 119)
                End If
                pnlCapasMulti.Visible = True
                grbDetalle.Enabled = False
                grbEncabezado.Enabled = False
                tstMenu.Enabled = False
                cSerieM.Visible = True
                If pnlSubProd.Visible Then
                    pnlSubProd.Enabled = True
                End If
                cPedimentoM.HeaderText = "Lote Operat"
                cFechaM.HeaderText = "Lote Prod."
                cLoteM.HeaderText = "Lote Comercial"
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim Then
                    cFechaM.Visible = True
                    cLoteM.Visible = False
                Else
                    cFechaM.Visible = False
                    cLoteM.Visible = True
                End If
                cPedimentoM.Visible = True
                cFechaM.ReadOnly = True
                cPedimentoM.ReadOnly = True
                cFabricacionM.Visible = 1
                cFabricacionM.ReadOnly = 0
                cCaducidadM.Visible = 1
                cCaducidadM.ReadOnly = 1
                cDisponibleM.Visible = 0
                cSelecMulti.Visible = 0
                tsbMasivoCarga.Visible = 1
                cLoteM.ReadOnly = False
                ' These later ReadOnly assignments override the earlier ones, so manufacture ends
                ' up read-only and expiry ends up editable.
                cFabricacionM.ReadOnly = 1
                cCaducidadM.ReadOnly = 0
                cCantidadM.Visible = True
                lblTitCapa.Text = "Asignación de serie y lote"
                ' Adds one starting row with the order text, today's date in two columns and a
                ' quantity of "1".
                dgvCapaMulti.Rows.Add("", txtOrdProd.Text, "", "", Now.Date.ToString("dd/MM/yyyy"), Now.Date.ToString("dd/MM/yyyy"), "", "1", "", "", My.Resources.nada)
            End If
        End If
    End Sub
    Private Sub pnlMovCapas_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlMovCapas.MouseMove
        Me.Cursor = Cursors.Arrow
        If dragging Then
            ' Moves the panel by the cursor's offset from where the button was pressed. For
            ' example, with X at 190 and a press at e.X 10, a move to e.X 25 puts X at 205.
            pnlMovCapas.Location = New Point(pnlMovCapas.Location.X + e.X - posicionX, pnlMovCapas.Location.Y + e.Y - posicionY)
            Refresh()
        End If
    End Sub
    Private Sub pnlMovCapas_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlMovCapas.MouseUp
        ' Clearing the flag stops MouseMove from moving the panel.
        dragging = 0
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub pnlMovCapas_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlMovCapas.MouseDown
        ' Stores the press point inside the panel as the drag anchor.
        dragging = 1
        posicionX = e.X
        posicionY = e.Y
    End Sub
    Private Sub DgvEntradas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvEntradas.CellContentClick
    End Sub
    Private Sub pnlMovCapas_Paint(sender As Object, e As PaintEventArgs) Handles pnlMovCapas.Paint
    End Sub
    Private Sub dgvCapas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvCapas.KeyPress
    End Sub
    Private Sub dgvCapas_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvCapas.KeyDown
        ' Delete works in any column; Enter and Down only in column 2.
        If dgvCapas.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
                ' A new row is added only from the last row. On other rows the key keeps its
                ' default grid navigation.
                If dgvCapas.CurrentRow.Index = dgvCapas.Rows.Count - 1 Then
                    ' Column 1 must be non-empty and column 5 must be greater than zero. CDbl
                    ' throws on a blank or non-numeric quantity.
                    If dgvCapas(1, dgvCapas.CurrentRow.Index).Value <> "" And CDbl(dgvCapas(5, dgvCapas.CurrentRow.Index).Value) > 0 Then
                        ' The new row copies the current row's column 0 and some later fields,
                        ' leaves columns 1 and 2 blank, and ends with a formatted zero.
                        dgvCapas.Rows.Add(dgvCapas(0, dgvCapas.CurrentRow.Index).Value, "", "", dgvCapas(3, dgvCapas.CurrentRow.Index).Value, dgvCapas(4, dgvCapas.CurrentRow.Index).Value, dgvCapas(6, dgvCapas.CurrentRow.Index).Value, FormatNumber(0, OdbConnection.iDecimalesUnidades))
                    Else
                        MsgBox("Revise los campos de Lote Productivo y/o cantidad, son necesario", MsgBoxStyle.Critical)
                    End If
                End If
            ElseIf e.KeyCode = Keys.Delete Then
                ' Style 36 is Yes/No with a question icon; the row is removed only on Yes.
                If MsgBox("Es la celda correcta que deseas eliminar", 36) = MsgBoxResult.Yes Then
                    dgvCapas.Rows.RemoveAt(dgvCapas.CurrentRow.Index)
                End If
            End If
        Else
            ' Outside column 2, Delete is the only key handled.
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Es la celda correcta que deseas eliminar", 36) = MsgBoxResult.Yes Then
                    dgvCapas.Rows.RemoveAt(dgvCapas.CurrentRow.Index)
                End If
            End If
        End If
    End Sub
End Class
