' Rebuilds the distribution of entered raw-material quantities across production-order plan rows
' when the accept button is pressed. The handler collects the product ids with a positive
' quantity, queries the plan rows of the orders tied to the form's idents, and adds one
' dgvDistribucion row per plan row, or one per matching layer in OdbConnection.lstCapas for
' products whose control code is in a fixed set. It shares the form-level sTipoCapa, the idents
' list and the OdbConnection settings with the rest of the form. distribucion() and ajustar() then
' run on the finished grid, and the entry grid is emptied.
Imports System.Data.SqlClient
Imports System.Globalization


Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when dgvMateriaPrima has rows and totalDistribucion() is positive; otherwise a
    ''' message box explains which precondition failed and nothing is rebuilt.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        ' Called before any grid is read or cleared, so it runs even when the handler then stops
        ' at a precondition message.
        ValidaTimeOutSistema()
        Try
            If dgvMateriaPrima.RowCount > 0 Then
                If totalDistribucion() > 0 Then
                    ' Starts as Nothing and grows one id and one comma per qualifying row, so it
                    ' holds a comma-separated list ready for an SQL IN clause.
                    Dim idsProductos As String = Nothing
                    Dim ordenesP As String = Nothing
                    Dim dtCapa As New DataTable
                    ' State flag for the layer matching below: 3 means the layer is already listed
                    ' for this order and is skipped, 4 means a quantity above one lets the next
                    ' layer be tried, and 5 means the product is already distributed for this
                    ' order, so the layer loop stops.
                    Dim lValida As Integer = 1
                    ' Index of the raw-material row where the next layer scan starts; set past a
                    ' row found in state 5 and reset to 0 for each plan row.
                    Dim lFilaInicio As Integer = 0

                    ' dgvTotales is rebuilt from scratch on every press, so earlier totals never
                    ' carry over.
                    dgvTotales.Rows.Clear()
                    'Recorrer Dgv para obtener los productos
                    For fila As Integer = 0 To dgvMateriaPrima.RowCount - 1
                        ' Only rows with a positive quantity take part, both in the id list and in
                        ' the totals grid.
                        If CDbl(dgvMateriaPrima.Item("cantidadMP", fila).Value) > 0 Then
                            ' The id is parsed and re-printed with the invariant culture, so only
                            ' a plain integer enters the query text; a non-numeric id throws and
                            ' the Catch shows the message.
                            idsProductos = idsProductos & Long.Parse(dgvMateriaPrima.Item("idMP", fila).Value.ToString.Trim, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & ","
                            ' Each totals row holds code, name, a starting 0, the entered quantity
                            ' and the warehouse.
                            dgvTotales.Rows.Add(dgvMateriaPrima.Item("codigoMP", fila).Value.ToString.Trim,
                                                dgvMateriaPrima.Item("nombreMP", fila).Value.ToString.Trim,
                                                0, dgvMateriaPrima.Item("cantidadMP", fila).Value.ToString.Trim,
                                                dgvMateriaPrima.Item("almacenMP", fila).Value.ToString.Trim)
                        End If
                    Next

                    ' This drops the trailing comma, turning "12,7," into "12,7". If no row had a
                    ' positive quantity, idsProductos is still Nothing and this call throws, and the
                    ' Catch below shows the message.
                    idsProductos = idsProductos.Substring(0, idsProductos.Length - 1)
                    'Obtiene las OP con los productos que se encuentran en el Dgv
                    If OdbConnection.sTipoSistema <> "AdminPAQ" = False Then 'verificar que sea sistema AdminPAQ

                        ' Returns every plan row whose order key belongs to an order that has at
                        ' least one plan row in idents, limited to the collected products and
                        ' sorted by orden. The key is order number plus folio, "->", the document
                        ' type, and "_" plus the series when it is not empty, e.g. orden 15, folio
                        ' "A", tipodoc "OP", series "B" gives "15A->OP_B".
                        dtCapa = iclsDevuelveDts.DevuelveDTS(
                                 "IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as ordprod, " &
                                 "m5.ccodigop01 as ccodigoproducto, m5.cnombrep01 as cnombreproducto, " &
                                 "pp.ident, pp.idprodu01 as cidproducto, m5.CIDUNIDA01 as cidunidadbase",
                                 "planea_produccion pp inner join mgw10005 m5 on pp.idprodu01=m5.cidprodu01",
                                 "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) in " & "(select IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) from planea_produccion pp where " &
                                 "pp.ident in(" & idents & ")) and " &
                                 "pp.idprodu01 in(" & idsProductos & ") order by pp.orden", 0).Tables(0)

                    Else

                        ' Builds the same order key and filter, but the CASE also treats a NULL
                        ' series as empty, and product data comes from admProductos instead of
                        ' mgw10005.
                        dtCapa = iclsDevuelveDts.DevuelveDTS(
                                     "CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as ordprod, " &
                                     "m5.ccodigoproducto, " &
                                     "m5.cnombreproducto, " &
                                     "pp.ident, pp.idprodu01 as cidproducto, m5.cidunidadbase",
                                     "planea_produccion pp inner join admProductos m5 on PP.idprodu01=M5.CIDPRODUCTO",
                                     "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END in " & "(select CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END from planea_produccion pp where " &
                                     "pp.ident in(" & idents & ")) and " &
                                     "pp.idprodu01 in(" & idsProductos & ") order by pp.orden", 0).Tables(0)

                    End If

                    ' The distribution grid is rebuilt entirely from the query result, one plan
                    ' row at a time in orden order.
                    dgvDistribucion.Rows.Clear()
                    'Recorrer datatable de Op y recorrer el dgv de productos
                    For fila As Integer = 0 To dtCapa.Rows.Count - 1
                        Dim existeProd As Double = 0
                        ' Reads salida_act for this plan row; the value drives both whether a
                        ' distribution row is added and what sumatoria receives.
                        existeProd = iclsDevuelveDts.DevuelveValor("salida_act as entrada", "planea_produccion", "WHERE ident=" & dtCapa(fila).Item("ident").ToString.Trim, "I")

                        ' Plan rows with zero or negative salida_act get no distribution row, but
                        ' they still reach sumatoria below.
                        If existeProd > 0 Then
                            For col As Integer = 0 To dgvMateriaPrima.RowCount - 1
                                ' Leaves sTipoCapa set from the last raw-material row with a
                                ' positive quantity whose code matches this plan row's product; if
                                ' none matches, sTipoCapa keeps the value it held before.
                                If CDbl(dgvMateriaPrima.Item("cantidadMP", col).Value) > 0 And dgvMateriaPrima.Item("codigoMP", col).Value = dtCapa(fila).Item("ccodigoproducto").ToString.Trim Then

                                    'consulta de sql para obtener el tipo de control del producto
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' The value is escaped by doubling single quotes before
                                        ' being placed inside the quoted literal, so a code such
                                        ' as O'B becomes O''B.
                                        sTipoCapa = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & Convert.ToString(dgvMateriaPrima.Item("codigoMP", col).Value).Replace("'", "''") & "'", "I")

                                    Else
                                        sTipoCapa = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(dgvMateriaPrima.Item("codigoMP", col).Value).Replace("'", "''") & "'", "I")

                                    End If
                                End If
                            Next

                            ' Only these six control codes take the per-layer path; any other
                            ' value adds a single row with blank layer units and warehouse.
                            If sTipoCapa = 28 Or sTipoCapa = 20 Or sTipoCapa = 12 Or sTipoCapa = 25 Or sTipoCapa = 17 Or sTipoCapa = 9 Then

                                ' Walks the raw-material rows again, and this time each matching
                                ' row may add one or more layer rows.
                                For col As Integer = 0 To dgvMateriaPrima.RowCount - 1
                                    If CDbl(dgvMateriaPrima.Item("cantidadMP", col).Value) > 0 And dgvMateriaPrima.Item("codigoMP", col).Value = dtCapa(fila).Item("ccodigoproducto").ToString.Trim Then

                                        'ordenes de produccion por producto
                                        If dgvDistribucion.Rows.Count >= 25 And sTipoCapa = 0 Then
                                            ' Compares every layer's product code with column 1 of
                                            ' each distribution row and sets sTipoCapa to 0 on any
                                            ' match.
                                            For fc As Integer = 0 To OdbConnection.lstCapas.Count - 1
                                                For fdis As Integer = 0 To dgvDistribucion.Rows.Count - 1
                                                    If dgvDistribucion.Item(1, fdis).Value = OdbConnection.lstCapas(fc).sCodigoP Then
                                                        sTipoCapa = 0
                                                    End If
                                                Next
                                            Next
                                        Else
                                            If lValida = 3 Then
                                                lValida = 0
                                                Continue For
                                            End If
                                            ' The control code is read again for each matching row
                                            ' because a non-matching row sets sTipoCapa to 0
                                            ' below, which would otherwise hide the layered type
                                            ' from later rows.
                                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                sTipoCapa = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & Convert.ToString(dgvMateriaPrima.Item("codigoMP", col).Value).Replace("'", "''") & "'", "I")
                                            Else
                                                sTipoCapa = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Convert.ToString(dgvMateriaPrima.Item("codigoMP", col).Value).Replace("'", "''") & "'", "I")

                                            End If

                                        End If
                                    Else
                                        ' A row that does not match this plan row's product resets
                                        ' sTipoCapa, so the layer step below is skipped for it.
                                        sTipoCapa = 0
                                    End If

                                    ' Layer matching runs only when the current row restored one
                                    ' of the six layered control codes.
                                    If sTipoCapa = 28 Or sTipoCapa = 12 Or sTipoCapa = 20 Or sTipoCapa = 25 Or sTipoCapa = 17 Or sTipoCapa = 9 Then
                                        Dim pCostoPiezas As Double = 0
                                        'totales por capas FIFO Y LIFO
                                        For filaC As Integer = 0 To OdbConnection.lstCapas.Count - 1

                                            If lValida <> 6 Then

                                                'verifica si la capa ya existe en la distribucion de la OP
                                                For f1 As Integer = 0 To dgvDistribucion.Rows.Count - 1
                                                    ' Column 1 holds the product code and column 0 the
                                                    ' order key, so a layer whose code is already listed
                                                    ' under the same order is not added twice.
                                                    If dgvDistribucion.Item(1, f1).Value = OdbConnection.lstCapas(filaC).sCodigoP And dgvDistribucion.Item(0, f1).Value = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                        lValida = 3
                                                    End If
                                                Next

                                                If lValida = 3 Then
                                                    lValida = 0
                                                    Continue For
                                                End If
                                            End If

                                            ' A non-zero start index means an earlier row in this
                                            ' plan row ended in state 5, so the scan resumes just
                                            ' after it; the Else branch does the same scan from
                                            ' row 0.
                                            If lFilaInicio <> 0 Then
                                                For colP As Integer = lFilaInicio To dgvMateriaPrima.RowCount - 1
                                                    If CDbl(dgvMateriaPrima.Item("cantidadMP", colP).Value) > 0 And dgvMateriaPrima.Item("codigoMP", colP).Value = dtCapa(fila).Item("ccodigoproducto").ToString.Trim And OdbConnection.lstCapas(filaC).sOrdProd = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                        ' With a quantity above one and a layer that matches
                                                        ' both product and order, state 4 lets this layer be
                                                        ' added and then moves on to the next layer instead
                                                        ' of stopping.
                                                        If CDbl(dgvMateriaPrima.Item("cantidadMP", colP).Value) > 1 And OdbConnection.lstCapas(filaC).sCodigoP = dtCapa(fila).Item("ccodigoproducto").ToString.Trim And OdbConnection.lstCapas(filaC).sOrdProd = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                            lValida = 4
                                                        Else
                                                            ' For a quantity of one, a product already listed
                                                            ' under this order sets state 5, records the next
                                                            ' row as the new start and leaves the scan without
                                                            ' adding a row.
                                                            For fdis As Integer = 0 To dgvDistribucion.Rows.Count - 1
                                                                If dgvDistribucion.Item(1, fdis).Value = dgvMateriaPrima.Item("codigoMP", colP).Value And dgvDistribucion.Item(0, fdis).Value = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                                    lValida = 5
                                                                End If
                                                            Next
                                                            If lValida = 5 Then
                                                                lFilaInicio = colP + 1
                                                                Exit For
                                                            End If
                                                        End If

                                                        ' The layer's order key is upper-cased before
                                                        ' comparison while the query value is only trimmed,
                                                        ' so the match depends on the query key already
                                                        ' being upper case.
                                                        If OdbConnection.lstCapas(filaC).sCodigoP = dgvMateriaPrima.Item("codigoMP", colP).Value And UCase(OdbConnection.lstCapas(filaC).sOrdProd) = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                            'Agrega la capa del producto a la distribucion
                                                            dgvDistribucion.Rows.Add(dtCapa(fila).Item("ordprod").ToString.Trim,
                                                                                     dtCapa(fila).Item("ccodigoproducto").ToString.Trim,
                                                                                     dtCapa(fila).Item("cnombreproducto").ToString.Trim,
                                                                                     FormatNumber(existeProd, OdbConnection.iDecimalesUnidades),
                                                                                     OdbConnection.lstCapas(filaC).dUnidades, dgvMateriaPrima.Item("almacenMP", colP).Value, dtCapa(fila).Item("ident").ToString.Trim,
                                                                                     dtCapa(fila).Item("cidproducto").ToString.Trim, dtCapa(fila).Item("cidunidadbase").ToString.Trim)

                                                            pCostoPiezas = OdbConnection.lstCapas(filaC).sCostoCapa

                                                            ' In state 4 only one layer row is added per scan,
                                                            ' and the outer loop continues with the next layer.
                                                            If lValida = 4 Then
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Else
                                                ' Same matching as the branch above, starting from
                                                ' the first raw-material row because no resume index
                                                ' is set.
                                                For colP As Integer = 0 To dgvMateriaPrima.RowCount - 1
                                                    If CDbl(dgvMateriaPrima.Item("cantidadMP", colP).Value) > 0 And dgvMateriaPrima.Item("codigoMP", colP).Value = dtCapa(fila).Item("ccodigoproducto").ToString.Trim And OdbConnection.lstCapas(filaC).sOrdProd = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                        If CDbl(dgvMateriaPrima.Item("cantidadMP", colP).Value) > 1 And OdbConnection.lstCapas(filaC).sCodigoP = dtCapa(fila).Item("ccodigoproducto").ToString.Trim And OdbConnection.lstCapas(filaC).sOrdProd = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                            lValida = 4
                                                        Else
                                                            For fdis As Integer = 0 To dgvDistribucion.Rows.Count - 1
                                                                If dgvDistribucion.Item(1, fdis).Value = dgvMateriaPrima.Item("codigoMP", colP).Value And dgvDistribucion.Item(0, fdis).Value = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                                    lValida = 5
                                                                End If
                                                            Next
                                                            If lValida = 5 Then
                                                                lFilaInicio = colP + 1
                                                                Exit For
                                                            End If
                                                        End If

                                                        If OdbConnection.lstCapas(filaC).sCodigoP = dgvMateriaPrima.Item("codigoMP", colP).Value And UCase(OdbConnection.lstCapas(filaC).sOrdProd) = dtCapa(fila).Item("ordprod").ToString.Trim Then
                                                            'Agrega la capa del producto a la distribucion
                                                            dgvDistribucion.Rows.Add(dtCapa(fila).Item("ordprod").ToString.Trim,
                                                                                     dtCapa(fila).Item("ccodigoproducto").ToString.Trim,
                                                                                     dtCapa(fila).Item("cnombreproducto").ToString.Trim,
                                                                                     FormatNumber(existeProd, OdbConnection.iDecimalesUnidades),
                                                                                     OdbConnection.lstCapas(filaC).dUnidades, dgvMateriaPrima.Item("almacenMP", colP).Value, dtCapa(fila).Item("ident").ToString.Trim,
                                                                                     dtCapa(fila).Item("cidproducto").ToString.Trim, dtCapa(fila).Item("cidunidadbase").ToString.Trim)

                                                            pCostoPiezas = OdbConnection.lstCapas(filaC).sCostoCapa

                                                            If lValida = 4 Then
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            End If

                                            ' State 4 keeps the layer loop going so later layers
                                            ' of the same product and order can still be added.
                                            If lValida = 4 Then
                                                Continue For
                                            End If
                                            ' State 5 ends the layer loop for this raw-material
                                            ' row; lFilaInicio carries the resume point to the
                                            ' next one.
                                            If lValida = 5 Then
                                                Exit For
                                            End If
                                        Next
                                    End If

                                    ' Once the distribution grid reaches 25 rows while a layered
                                    ' control type is active, lValida returns to 1 and sTipoCapa
                                    ' to 0, and the loop over raw-material rows stops.
                                    If dgvDistribucion.Rows.Count >= 25 And sTipoCapa <> 0 Then
                                        lValida = 1
                                        sTipoCapa = 0
                                        Exit For
                                    End If
                                Next

                            Else

                                'Agrega el producto sin capas a la distribucion
                                dgvDistribucion.Rows.Add(dtCapa(fila).Item("ordprod").ToString.Trim,
                                                         dtCapa(fila).Item("ccodigoproducto").ToString.Trim,
                                                         dtCapa(fila).Item("cnombreproducto").ToString.Trim,
                                                         FormatNumber(existeProd, OdbConnection.iDecimalesUnidades),
                                                         "", "", dtCapa(fila).Item("ident").ToString.Trim,
                                                         dtCapa(fila).Item("cidproducto").ToString.Trim, dtCapa(fila).Item("cidunidadbase").ToString.Trim)
                            End If
                        End If
                        ' Called for every plan row, including ones that added no distribution row
                        ' because salida_act was not positive.
                        sumatoria(dtCapa(fila).Item("ccodigoproducto").ToString.Trim, existeProd)
                        ' Resetting here makes the next plan row's layer scan start from the first
                        ' raw-material row.
                        lFilaInicio = 0
                    Next

                    ' Forces the grid to lay out once after the bulk row additions.
                    dgvDistribucion.PerformLayout()

                    ' distribucion() runs before ajustar(), for layered products too. The
                    ' raw-material grid is cleared afterward, so quantities must be entered again.
                    distribucion()
                    ajustar()
                    ' With the distribution built, the range panel is hidden and the menu,
                    ' document and grbProrra groups are enabled again.
                    PnlRango.Visible = False
                    pnlMenu.Enabled = True
                    grbDocto.Enabled = True
                    grbProrra.Enabled = True
                    dgvMateriaPrima.Rows.Clear()
                Else
                    ' Reached when totalDistribucion() returns zero or less.
                    MsgBox("No se ha introducido cantidades para su distribución")

                End If
            Else
                ' Reached when dgvMateriaPrima has no rows at all.
                MsgBox("No se han generado filtros para la distribución")
            End If
        Catch ex As Exception
            ' Any failure, including the parse, the Nothing list or a query error, ends here;
            ' grids cleared earlier in the handler stay partly rebuilt.
            MessageBox.Show(ex.Message)

        End Try


    End Sub


End Class
