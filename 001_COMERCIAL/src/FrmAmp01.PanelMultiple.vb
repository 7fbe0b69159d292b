' Fills and shows the layer and serial-number panel pnlCapasMulti for one material, and records
' which column of dgvCapas is being edited. visualizaPanelMultiple locks the rest of the form and
' clears dgvCapaMulti. It then picks a query for iclsDevuelveDts.DevuelveDTS from the form fields
' banAgregaMp, sMovimiento and OdbConnection.sTipoSistema and from its stipo argument. Product and
' warehouse come either from txtCodMp and cmbAlmMp or from row iRenEnter of DgvComponente, so that
' row index must point at the component before the call. Query rows are copied into the grid with
' a column layout that depends on stipo and on the branch taken.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form


    Private Sub visualizaPanelMultiple(ByVal stipo As String)

        pnlCapasMulti.Location = New System.Drawing.Point(378, 202)
        ' Only in mode 1 is the panel raised above other controls and CSeleccion shown; in other
        ' modes the panel keeps its place in the z-order.
        If banAgregaMp = 1 Then
            pnlCapasMulti.BringToFront()
            Me.CSeleccion.Visible = True
        End If
        pnlCapasMulti.Visible = True
        ' Detail editing and the toolbar are turned off while the panel is open, leaving the
        ' movement group as the only other enabled area.
        grbDetalle.Enabled = False

        grbMovMp.Enabled = True
        tstMenu.Enabled = False


        ' Clearing first means every branch below starts from an empty grid, and a query that
        ' returns no rows leaves it empty.
        dgvCapaMulti.Rows.Clear()
        If banAgregaMp = 2 Then
            ' This is a textual comparison, character by character: "28" > "25" is true because
            ' '8' > '5', while "25" itself is not greater and goes to the layer branch.
            If stipo > "25" Then
                ' Only a single blank row is offered here; nothing is read from the database.
                dgvCapaMulti.Rows.Add()

                btnMulti.Visible = True

            Else
                btnMulti.Visible = True
                'Captura/Visiualiza datos almacenados de Capa multiple
                Dim sqldtstotal As DataTable

                ' For AdminPAQ the call passes empty field, table and filter strings, and its
                ' result is not copied into the grid, so the grid stays empty.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sqldtstotal = iclsDevuelveDts.DevuelveDTS("", "", "").Tables(0)
                Else
                    ' Reads the layers of the product in txtCodMp in the warehouse chosen in
                    ' cmbAlmMp, including layers with zero stock. Single quotes are doubled, so a
                    ' code A'1 is sent as 'A''1' inside the SQL literal.
                    sqldtstotal = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,cidcapa", "admcapasproducto M25 inner join admproductos M05 on M25.cidproducto=M05.cidproducto inner join admalmacenes M03 on M25.cidalmacen=M03.cidalmacen", "where ccodigoproducto='" + txtCodMp.Text.Replace("'", "''") + "' and ccodigoalmacen='" + cmbAlmMp.Text.Replace("'", "''") + "'").Tables(0)
                    ' Grid columns are a blank first cell, the five pedimento and lot fields,
                    ' stock, a zero starting quantity and the layer id last. With
                    ' iDecimalesUnidades = 2 in an en-US culture, a stock of 1234.5 shows as
                    ' "1,234.50".
                    For i As Integer = 0 To sqldtstotal.Rows.Count - 1
                        'pCPEDIMENTO,pCFECHAPEDIMENTO,pCNUMEROLOTE,pCFECHAFABRICACION,pCFECHACADUCIDAD,pCEXISTENCIA,ccidcapa
                        dgvCapaMulti.Rows.Add(New Object() {"", sqldtstotal.Rows(i).Item("CPEDIMENTO"), sqldtstotal.Rows(i).Item("CFECHAPEDIMENTO"), sqldtstotal.Rows(i).Item("CNUMEROLOTE"), sqldtstotal.Rows(i).Item("CFECHAFABRICACION"),
                                             sqldtstotal.Rows(i).Item("CFECHACADUCIDAD"), FormatNumber(sqldtstotal.Rows(i).Item("CEXISTENCIA"), iDecimalesUnidades, , , TriState.True), FormatNumber(0, iDecimalesUnidades, , TriState.True, TriState.True), sqldtstotal.Rows(i).Item("cidcapa")})

                    Next
                End If
            End If
        Else
            If stipo > "25" Then
                Dim sqldtstotal As DataTable
                ' For Entrada, reads serials attached to movements with CIDDOCUMENTODE 33 whose
                ' CTEXTOEXTRA1 equals txtOrdProd. Product and warehouse come from columns 2 and 3
                ' of row iRenEnter of DgvComponente.
                If sMovimiento = "Entrada" Then
                    sqldtstotal = iclsDevuelveDts.DevuelveDTS("CNUMEROSERIE,CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,M32.cidserie", "admMovimientos M10 inner join admMovimientosSerie M36 on M10.CIDMOVIMIENTO=M36.CIDMOVIMIENTO " &
                                                              " inner join admNumerosSerie M32 on M36.CIDSERIE=M32.CIDSERIE inner join admproductos M05 on M32.CIDPRODUCTO=M05.CIDPRODUCTO inner join admalmacenes M03 on M32.cidalmacen=M03.cidalmacen", "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1='" & txtOrdProd.Text.Replace("'", "''") & "' and M05.ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item(2, iRenEnter).Value), "'", "''") & "' and CCODIGOALMACEN='" & Replace(Convert.ToString(DgvComponente.Item(3, iRenEnter).Value), "'", "''") & "'").Tables(0)
                Else
                    ' Otherwise, reads serials with CESTADO = 1 for the product in column 0 and
                    ' the warehouse in column 4 of the same row. Convert.ToString turns an empty
                    ' cell into an empty string, so the filter still builds.
                    sqldtstotal = iclsDevuelveDts.DevuelveDTS("CNUMEROSERIE, CPEDIMENTO, CFECHAPEDIMENTO, CNUMEROLOTE, CFECHAFABRICACION, CFECHACADUCIDAD, cidserie",
                                                              "admNumerosSerie M32 inner join admproductos M05 on M32.cidproducto=M05.cidproducto inner join admAlmacenes M03 on M32.CIDALMACEN=M03.CIDALMACEN", "where ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item(0, iRenEnter).Value), "'", "''") & "' and CESTADO=1 and CCODIGOALMACEN='" & Replace(Convert.ToString(DgvComponente.Item(4, iRenEnter).Value), "'", "''") & "'").Tables(0)
                End If
                For i As Integer = 0 To sqldtstotal.Rows.Count - 1
                    ' The layout follows the numeric value of stipo. For 28 the serial id goes
                    ' first and the serial number into column 8; the final branch puts the
                    ' pedimento first and the lot number into column 8. All three layouts put "0"
                    ' in column 7 and the nada image in column 10.
                    If CDbl(stipo) = 28 Then
                        dgvCapaMulti.Rows.Add(New Object() {sqldtstotal.Rows(i).Item("cidserie"), sqldtstotal.Rows(i).Item("CPEDIMENTO"), sqldtstotal.Rows(i).Item("CFECHAPEDIMENTO"), sqldtstotal.Rows(i).Item("CNUMEROLOTE"), sqldtstotal.Rows(i).Item("CFECHAFABRICACION"),
                                         sqldtstotal.Rows(i).Item("CFECHACADUCIDAD"), "", "0", sqldtstotal.Rows(i).Item("CNUMEROSERIE"), "", My.Resources.nada})
                    ElseIf CDbl(stipo) = 12 Then
                        dgvCapaMulti.Rows.Add(New Object() {sqldtstotal.Rows(i).Item("cidserie"), sqldtstotal.Rows(i).Item("CNUMEROSERIE"), sqldtstotal.Rows(i).Item("CFECHACADUCIDAD"), "", "", "", "", "0", sqldtstotal.Rows(i).Item("CCODIGOPRODUCTO"), "", My.Resources.nada})
                    Else
                        dgvCapaMulti.Rows.Add(New Object() {sqldtstotal.Rows(i).Item("CPEDIMENTO"), "", "", sqldtstotal.Rows(i).Item("CFECHAPEDIMENTO"), sqldtstotal.Rows(i).Item("CFECHACADUCIDAD"), sqldtstotal.Rows(i).Item("CNUMEROSERIE"),
                                         "", "0", sqldtstotal.Rows(i).Item("CNUMEROLOTE"), "", My.Resources.nada})
                    End If
                Next
                btnMulti.Visible = True
            Else
                btnMulti.Visible = True
                'Captura/Visiualiza datos almacenados de Capa multiple
                Dim sqldtstotal As DataTable

                ' This loads layers for stipo at or below "25". For AdminPAQ the call passes empty
                ' strings and the copy loop is skipped, so no rows are added.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sqldtstotal = iclsDevuelveDts.DevuelveDTS("", "", "").Tables(0)
                Else
                    ' Entrada reads layers linked to movements of the order in txtOrdProd with
                    ' CIDDOCUMENTODE 33. Mode 1 reads layers of the component row; any other case
                    ' reads layers of txtCodMp in cmbAlmMp. These last two keep only layers with
                    ' CEXISTENCIA > 0.
                    If sMovimiento = "Entrada" Then
                        sqldtstotal = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,M10.CUNIDADES,M25.cidcapa", "admMovimientos M10 inner join admMovimientosCapas M28 on M10.CIDMOVIMIENTO=M28.CIDMOVIMIENTO inner join admCapasProducto M25 on M28.CIDCAPA=M25.CIDCAPA inner join admproductos M05 on M25.cidproducto=M05.cidproducto inner join admalmacenes M03 on M25.cidalmacen=M03.cidalmacen", "where ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item(0, iRenEnter).Value), "'", "''") & "' and ccodigoalmacen='" & Replace(Convert.ToString(DgvComponente.Item(3, iRenEnter).Value), "'", "''") & "' and M10.CTEXTOEXTRA1='" & txtOrdProd.Text.Replace("'", "''") & "' and CIDDOCUMENTODE=33").Tables(0)
                    ElseIf banAgregaMp = 1 Then
                        sqldtstotal = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,cidcapa", "admcapasproducto M25 inner join admproductos M05 on M25.cidproducto=M05.cidproducto inner join admalmacenes M03 on M25.cidalmacen=M03.cidalmacen", "where ccodigoproducto='" & Replace(Convert.ToString(DgvComponente.Item(0, iRenEnter).Value), "'", "''") & "' and ccodigoalmacen='" & Replace(Convert.ToString(DgvComponente.Item(3, iRenEnter).Value), "'", "''") & "' and CEXISTENCIA>0").Tables(0)
                    Else
                        sqldtstotal = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,cidcapa", "admcapasproducto M25 inner join admproductos M05 on M25.cidproducto=M05.cidproducto inner join admalmacenes M03 on M25.cidalmacen=M03.cidalmacen", "where ccodigoproducto='" + txtCodMp.Text.Replace("'", "''") + "' and ccodigoalmacen='" + cmbAlmMp.Text.Replace("'", "''") + "' and CEXISTENCIA>0").Tables(0)
                    End If
                    ' Uses the same column layout as the mode 2 load, but here the zero quantity
                    ' gets a leading digit and no parentheses for negatives, while stock uses
                    ' parentheses.
                    For i As Integer = 0 To sqldtstotal.Rows.Count - 1
                        'pCPEDIMENTO,pCFECHAPEDIMENTO,pCNUMEROLOTE,pCFECHAFABRICACION,pCFECHACADUCIDAD,pCEXISTENCIA,ccidcapa
                        dgvCapaMulti.Rows.Add(New Object() {"", sqldtstotal.Rows(i).Item("CPEDIMENTO"), sqldtstotal.Rows(i).Item("CFECHAPEDIMENTO"), sqldtstotal.Rows(i).Item("CNUMEROLOTE"), sqldtstotal.Rows(i).Item("CFECHAFABRICACION"),
                                             sqldtstotal.Rows(i).Item("CFECHACADUCIDAD"), FormatNumber(sqldtstotal.Rows(i).Item("CEXISTENCIA"), iDecimalesUnidades, , TriState.True, TriState.True), FormatNumber(0, iDecimalesUnidades, TriState.True, TriState.False, TriState.True), sqldtstotal.Rows(i).Item("cidcapa")})

                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the index of the column whose edit is starting in the form field iColum, so it is
    ''' still available after the event returns. It is overwritten on every new edit.
    ''' </summary>
    Private Sub dgvCapas_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvCapas.CellBeginEdit
        iColum = e.ColumnIndex
    End Sub


End Class
