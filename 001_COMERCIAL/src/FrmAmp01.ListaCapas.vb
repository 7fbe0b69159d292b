' Gathers lot or pedimento layer assignments into lstCapas from the layer grids, writes the summed
' quantity back, and handles series selection and edits on the component grid. llenarListaCapas
' first calls buscaCapa to drop earlier entries for a product and order, then appends one clsCapas
' for each grid row with positive units. Series rows toggled in dgvSeries are checked against
' lstCapas through buscaSerie before they are marked. buscaCapa, given a series other than "LP",
' removes one entry for each marked row. Form fields such as lstCapas, banderaInsumos and
' iRenEnter carry the state between these handlers and must be set before llenarListaCapas runs.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the lstCapas entries for one product from the open layer grid, then closes the
    ''' layer panel. banderaInsumos picks the product source: True reads txtCodMp and cmbAlmMp,
    ''' False reads row iRenEnter of DgvComponente. dsuma is only read, and its formatted value goes
    ''' to txtMpCant or to that row's sCantUM cell. When banderaInsumos is False, callers must set
    ''' iRenEnter to a valid row.
    ''' </summary>
    Private Sub llenarListaCapas(ByRef dsuma As Double)

        ' And binds tighter than Or, so this reads as (LOTES and Entrada) or (PEDIMENTOS and
        ' Entrada). Any other combination, such as LOTES with a movement of "Salida", reads
        ' dgvCapas in the Else branch.
        If sTipoCapa = "LOTES" And sMovimiento = "Entrada" Or sTipoCapa = "PEDIMENTOS" And sMovimiento = "Entrada" Then
            If banderaInsumos Then
                ' Called with the default series "LP", so every entry matching this product and
                ' order text is dropped before the grid rows are appended.
                buscaCapa(txtCodMp.Text, txtOrdProd.Text)
            Else
                buscaCapa(DgvComponente.Item(DgvComponente.Columns("sCodMP").Index, iRenEnter).Value, txtOrdProd.Text)
            End If
            '--validamos que tenga unidades para asignar---------
            For i As Integer = 0 To dgvDevCapas.RowCount - 1
                ' Rows with zero or negative units are skipped. CDbl raises on a blank or
                ' non-numeric cell, so every devuni cell must hold a number.
                If CDbl(dgvDevCapas.Item(dgvDevCapas.Columns("devuni").Index, i).Value) > 0 Then
                    ' The label caption selects the layer kind. "Asignación de Lotes" builds lot
                    ' entries with lot number, manufacture date and expiry date. Any other caption
                    ' builds pedimento entries with pedimento, pedimento date and customs office.
                    If lblDevCapas.Text = "Asignación de Lotes" Then
                        ' Insumo entries take product and warehouse from the text box and combo
                        ' and carry no cost or folio. The component-row entries in the Else branch
                        ' also copy devcosto and devfolio.
                        If banderaInsumos Then
                            With lstCapas
                                Dim capaLotes As New clsCapas()

                                capaLotes.sNumeroLote = dgvDevCapas.Item(dgvDevCapas.Columns("devlot").Index, i).Value
                                capaLotes.sFechaFabricacion = dgvDevCapas.Item(dgvDevCapas.Columns("devfabl").Index, i).Value
                                capaLotes.sFechaCaducidad = dgvDevCapas.Item(dgvDevCapas.Columns("devcadl").Index, i).Value
                                capaLotes.dUnidades = dgvDevCapas.Item(dgvDevCapas.Columns("devuni").Index, i).Value
                                capaLotes.sCodigoP = txtCodMp.Text
                                capaLotes.sCodigoA = cmbAlmMp.Text
                                capaLotes.iIdCapas = dgvDevCapas.Item(dgvDevCapas.Columns("devszId").Index, i).Value
                                capaLotes.sOrdProd = CmbOrdPro.Text.Trim()
                                .Add(capaLotes)
                            End With
                        Else
                            lstCapas.Add(New clsCapas With {.sNumeroLote = dgvDevCapas.Item(dgvDevCapas.Columns("devlot").Index, i).Value,
                                                    .sFechaFabricacion = dgvDevCapas.Item(dgvDevCapas.Columns("devfabl").Index, i).Value,
                                                    .sFechaCaducidad = dgvDevCapas.Item(dgvDevCapas.Columns("devcadl").Index, i).Value,
                                                    .dUnidades = dgvDevCapas.Item(dgvDevCapas.Columns("devuni").Index, i).Value,
                                                    .sCodigoP = DgvComponente.Item(DgvComponente.Columns("sCodMP").Index, iRenEnter).Value,
                                                    .sCodigoA = DgvComponente.Item(DgvComponente.Columns("almacenMP").Index, iRenEnter).Value,
                                                    .iIdCapas = dgvDevCapas.Item(dgvDevCapas.Columns("devszId").Index, i).Value,
                                                    .sOrdProd = CmbOrdPro.Text.Trim(),
                                                    .sCostoCapa = dgvDevCapas.Item(dgvDevCapas.Columns("devcosto").Index, i).Value,
                                                    .sFolioDoc = dgvDevCapas.Item(dgvDevCapas.Columns("devfolio").Index, i).Value})
                        End If
                    Else
                        ' In this branch product and warehouse always come from row iRenEnter of
                        ' DgvComponente, whatever banderaInsumos holds, and cost and folio are
                        ' copied as well.
                        lstCapas.Add(New clsCapas With {.sPedimento = dgvDevCapas.Item(dgvDevCapas.Columns("devped").Index, i).Value,
                                                   .sFechaPedimento = dgvDevCapas.Item(dgvDevCapas.Columns("devfped").Index, i).Value,
                                                   .sAduana = dgvDevCapas.Item(dgvDevCapas.Columns("devadu").Index, i).Value,
                                                   .dUnidades = dgvDevCapas.Item(dgvDevCapas.Columns("devuni").Index, i).Value,
                                                   .sCodigoP = DgvComponente.Item(DgvComponente.Columns("sCodMP").Index, iRenEnter).Value,
                                                   .sCodigoA = DgvComponente.Item(DgvComponente.Columns("almacenMP").Index, iRenEnter).Value,
                                                   .iIdCapas = dgvDevCapas.Item(dgvDevCapas.Columns("devszId").Index, i).Value,
                                                   .sOrdProd = CmbOrdPro.Text.Trim(),
                                                   .sCostoCapa = dgvDevCapas.Item(dgvDevCapas.Columns("devcosto").Index, i).Value,
                                                   .sFolioDoc = dgvDevCapas.Item(dgvDevCapas.Columns("devfolio").Index, i).Value})
                    End If

                End If
            Next
        Else
            If banderaInsumos Then
                buscaCapa(txtCodMp.Text, txtOrdProd.Text)
            Else
                buscaCapa(DgvComponente.Item(DgvComponente.Columns("sCodMP").Index, iRenEnter).Value, txtOrdProd.Text)
            End If
            ' Same selection over dgvCapas, which has its own column names (dlote, dfab, dcad,
            ' dped, dszid). The units filter reads devuni, and no entry built from this grid sets
            ' sCostoCapa or sFolioDoc.
            For i As Integer = 0 To dgvCapas.RowCount - 1
                If CDbl(dgvCapas.Item(dgvCapas.Columns("devuni").Index, i).Value) > 0 Then
                    If lblCapa.Text = "Asignación de Lotes" Then
                        If banderaInsumos Then
                            With lstCapas
                                Dim capaLotes As New clsCapas

                                capaLotes.sNumeroLote = dgvCapas.Item(dgvCapas.Columns("dlote").Index, i).Value
                                capaLotes.sFechaFabricacion = dgvCapas.Item(dgvCapas.Columns("dfab").Index, i).Value
                                capaLotes.sFechaCaducidad = dgvCapas.Item(dgvCapas.Columns("dcad").Index, i).Value
                                ' Insumo lot entries take their units from dcan, while the
                                ' component-row lot entries just below take them from devuni.
                                capaLotes.dUnidades = dgvCapas.Item(dgvCapas.Columns("dcan").Index, i).Value
                                capaLotes.sCodigoP = txtCodMp.Text
                                capaLotes.sCodigoA = cmbAlmMp.Text
                                capaLotes.iIdCapas = dgvCapas.Item(dgvCapas.Columns("dszid").Index, i).Value
                                capaLotes.sOrdProd = CmbOrdPro.Text.Trim()
                                .Add(capaLotes)
                            End With
                        Else
                            lstCapas.Add(New clsCapas With {.sNumeroLote = dgvCapas.Item(dgvCapas.Columns("dlote").Index, i).Value,
                                                        .sFechaFabricacion = dgvCapas.Item(dgvCapas.Columns("dfab").Index, i).Value,
                                                        .sFechaCaducidad = dgvCapas.Item(dgvCapas.Columns("dcad").Index, i).Value,
                                                        .dUnidades = dgvCapas.Item(dgvCapas.Columns("devuni").Index, i).Value,
                                                        .sCodigoP = DgvComponente.Item(DgvComponente.Columns("sCodMP").Index, iRenEnter).Value,
                                                        .sCodigoA = DgvComponente.Item(DgvComponente.Columns("almacenMP").Index, iRenEnter).Value,
                                                        .iIdCapas = dgvCapas.Item(dgvCapas.Columns("dszid").Index, i).Value,
                                                        .sOrdProd = CmbOrdPro.Text.Trim()})
                        End If
                    Else
                        If banderaInsumos Then
                            With lstCapas
                                Dim capaLotes As New clsCapas

                                capaLotes.sPedimento = dgvCapas.Item(dgvCapas.Columns("dped").Index, i).Value
                                capaLotes.sFechaPedimento = dgvCapas.Item(dgvCapas.Columns("dfped").Index, i).Value
                                capaLotes.sAduana = dgvCapas.Item(dgvCapas.Columns("daduana").Index, i).Value
                                capaLotes.dUnidades = dgvCapas.Item(dgvCapas.Columns("dcan").Index, i).Value
                                capaLotes.sCodigoP = txtCodMp.Text
                                capaLotes.sCodigoA = cmbAlmMp.Text
                                capaLotes.iIdCapas = dgvCapas.Item(dgvCapas.Columns("dszid").Index, i).Value
                                capaLotes.sOrdProd = CmbOrdPro.Text.Trim()
                                .Add(capaLotes)
                            End With
                        Else
                            lstCapas.Add(New clsCapas With {.sPedimento = dgvCapas.Item(dgvCapas.Columns("dped").Index, i).Value,
                                                        .sFechaPedimento = dgvCapas.Item(dgvCapas.Columns("dfped").Index, i).Value,
                                                        .sAduana = dgvCapas.Item(dgvCapas.Columns("daduana").Index, i).Value,
                                                        .dUnidades = dgvCapas.Item(dgvCapas.Columns("dcan").Index, i).Value,
                                                        .sCodigoP = DgvComponente.Item(DgvComponente.Columns("sCodMP").Index, iRenEnter).Value,
                                                        .sCodigoA = DgvComponente.Item(DgvComponente.Columns("almacenMP").Index, iRenEnter).Value,
                                                        .iIdCapas = dgvCapas.Item(dgvCapas.Columns("dszid").Index, i).Value,
                                                        .sOrdProd = CmbOrdPro.Text.Trim()})
                        End If
                    End If
                End If
            Next
        End If

        ' Writes the total back to where the assignment started. For example, dsuma 12.5 with
        ' iDecimal 2 gives "12.50". TriState.True in the grid keeps the leading zero, so 0.5 shows
        ' as "0.50".
        If banderaInsumos Then
            txtMpCant.Text = FormatNumber(dsuma, iDecimal)
        Else
            ' Selecting the row and making its sUnidades cell current moves the grid's current row
            ' to iRenEnter, which the CurrentRow lookup at the end of the method then uses.
            DgvComponente.Rows(iRenEnter).Selected = True


            DgvComponente.CurrentCell = DgvComponente.Item(DgvComponente.Columns("sUnidades").Index, iRenEnter)
            DgvComponente.Item(DgvComponente.Columns("sCantUM").Index, iRenEnter).Value = FormatNumber(dsuma, iDecimal, TriState.True)
        End If

        ' The flag is cleared here, so the next call treats its product as a component row unless
        ' the caller sets the flag again.
        banderaInsumos = False
        pnlMovCapas.Visible = False

        pnlDevLotes.Visible = False

        ' Re-enables the detail group, the movement group and the menu, then puts the cursor on
        ' the sCodMP cell of the current row.
        grbDetalle.Enabled = True
        grbMovMp.Enabled = True
        tstMenu.Enabled = True
        DgvComponente.Focus()
        DgvComponente.CurrentCell = DgvComponente.Rows(DgvComponente.CurrentRow.Index).Cells(DgvComponente.Columns("sCodMP").Index)
    End Sub

    ''' <summary>
    ''' Removes earlier lstCapas entries for a product and order. The stored order and the
    ''' argument both go through UCase before they are compared.
    ''' </summary>
    Private Sub buscaCapa(ByVal scodigoP As String, ByVal sOrdProd1 As String, Optional sSerie As String = "LP")
        Dim ipsocaja As Integer
        Dim sOrdProd As String = Nothing
        If sSerie = "LP" Then
            ' Every matching entry is removed; the rest keep their order.
            lstCapas.RemoveAll(Function(c) (c.sCodigoP = scodigoP.Trim And UCase(c.sOrdProd) = UCase(sOrdProd1)))
        Else
            ' For any other series, each dgvSeries row flagged "1" in column 6 removes at most one
            ' entry. The inner loop keeps the last matching index, so three matches and two
            ' flagged rows remove the last two and keep the first. bandera is reset for each row,
            ' so a row with no remaining match removes nothing.
            For i As Integer = 0 To dgvSeries.Rows.Count - 1
                If dgvSeries.Item(6, i).Value = "1" Then
                    Dim bandera As Boolean = False
                    For j As Integer = 0 To lstCapas.Count - 1
                        If (lstCapas.Item(j).sCodigoP = scodigoP.Trim And UCase(lstCapas.Item(j).sOrdProd) = UCase(sOrdProd1)) Then
                            ipsocaja = j
                            bandera = True
                        End If
                    Next
                    If bandera Then
                        lstCapas.RemoveAt(ipsocaja)
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Closes the series panel without keeping a selection and sets sCantUM of the current
    ''' component row to zero, formatted with iDecimal places. The movement group stays disabled
    ''' while the detail group and the menu are re-enabled.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        pnlSeries.Visible = False
        grbDetalle.Enabled = True
        grbMovMp.Enabled = False
        tstMenu.Enabled = True
        DgvComponente.Focus()
        DgvComponente.Item(DgvComponente.Columns("sCantUM").Index, DgvComponente.CurrentRow.Index).Value = FormatNumber("0", iDecimal)


    End Sub

    ''' <summary>
    ''' Column 7 holds the check image and column 6 holds the "0"/"1" flag that buscaCapa reads. A
    ''' click in column 7 flips both together and then calls totalSel; clicks in other columns are
    ''' ignored.
    ''' </summary>
    Private Sub dgvSeries_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSeries.CellContentClick
        If e.ColumnIndex = 7 Then
            If dgvSeries.CurrentRow.Cells(6).Value = "0" Then
                ' A series whose text plus "-D" already appears as a pedimento in lstCapas cannot
                ' be selected: the message is shown and the flag stays "0". Deselecting skips this
                ' check.
                If buscaSerie(dgvSeries.CurrentRow.Cells(2).Value) Then
                    MsgBox("Ya no se puede agregar esta serie")
                    Exit Sub
                End If
                dgvSeries.CurrentRow.Cells(7).Value = My.Resources.si
                dgvSeries.CurrentRow.Cells(6).Value = "1"
            Else
                dgvSeries.CurrentRow.Cells(7).Value = My.Resources.nada
                dgvSeries.CurrentRow.Cells(6).Value = "0"
            End If
            totalSel()
        End If
    End Sub

    ''' <summary>
    ''' Declared without As, so it returns an Object that holds a Boolean, and the caller's If
    ''' converts it at run time. Scans lstCapas in order and stops at the first match. For example,
    ''' sSerie "S10" matches an entry whose sPedimento is "S10-D" but not one that is just "S10". An
    ''' empty list returns False.
    ''' </summary>
    Public Function buscaSerie(ByVal sSerie As String)
        Dim bandera As Object = False
        For i As Integer = 0 To lstCapas.Count - 1
            If lstCapas.Item(i).sPedimento = sSerie & "-D" Then
                bandera = True
                Exit For
            End If
        Next
        Return bandera
    End Function



    ''' <summary>
    ''' The handler has no statements, so layout events on DgvComponente run nothing here.
    ''' </summary>
    Private Sub DgvComponente_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles DgvComponente.Layout

    End Sub

    ''' <summary>
    ''' Committing while the cell is dirty pushes an edit, such as a combo pick, into the cell value
    ''' at once rather than when the cell loses focus, so the code below reads the new value.
    ''' </summary>
    Private Sub DgvComponente_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvComponente.CurrentCellDirtyStateChanged
        If DgvComponente.IsCurrentCellDirty Then
            DgvComponente.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        ' iColum is a form field, so the last edited column stays visible to other handlers.
        iColum = DgvComponente.CurrentCell.ColumnIndex
        Dim sfiltro As String = ""
        Dim existenciaAdmin As Double
        'se agrego validacion para obtener las existencias administrativas
        If iColum = 6 And sTipoSistema = "LORLEREL I COMERCIAL PRO" Then
            ' Only edits to column 6 under this one sTipoSistema value reach here. The chosen
            ' value is copied into column 3 of every row, and then each row's administrative stock
            ' is recomputed.
            Dim almacenIngre As String = System.Convert.ToString(DgvComponente.Item(DgvComponente.CurrentCell.ColumnIndex, DgvComponente.CurrentCell.RowIndex).Value)
            For m As Integer = 0 To DgvComponente.Rows.Count - 1
                DgvComponente.Rows(m).Cells(3).Value = almacenIngre
                ' The filter is rebuilt for each row from column 1; for example, a value of 4
                ' gives "DepotID=4".
                sfiltro = "DepotID=" & DgvComponente.Item(1, m).Value
                ' The product key in column 5 is looked up in orgProduct to get its ProductID.
                ' Single quotes are doubled for the SQL literal, so "AB'1" becomes "AB''1". The
                ' formatted result is converted back to Double and then formatted again into
                ' column 32.
                existenciaAdmin = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & Replace(System.Convert.ToString(DgvComponente.Item(5, m).Value), "'", "''") & "'", "S").Trim, sfiltro), iDecimal)
                DgvComponente.Rows(m).Cells(32).Value = FormatNumber(existenciaAdmin, iDecimal)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Empty handler, so changing the movement date runs nothing here.
    ''' </summary>
    Private Sub dtpfechaMov_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpfechaMov.ValueChanged


    End Sub


End Class
