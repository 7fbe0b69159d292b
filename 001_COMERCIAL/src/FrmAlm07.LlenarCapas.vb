' Fills the layer grid with the lot or pedimento layers consumed by production documents, and sets
' which columns of the multi-layer grid are shown. llenarCapas first collects one folio key per
' planning document in sections 3 to 6 that shares a key with the rows listed in idents. It then
' reads the movement layers tied to each key and writes one grid row per layer, converting
' quantities only for entry movements. ponerCapasMultiples resets colours, then switches column
' visibility and the title by a layer type code.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads OdbConnection.sTipoSistema, tipoMovimiento and iDecimalesUnidades and the form field
    ''' idents; the ByRef arguments are only read. On any exception the message is shown and the
    ''' grid keeps whatever rows were added before the failure.
    ''' </summary>
    Private Sub llenarCapas(ByRef sCodigo As String, ByRef sAlmacen As String, ByRef stipo As String)
        cargaConfiguracion()
        Try
            Dim dtMovimientos As New DataTable
            Dim dtMovimientosCapas As New DataTable
            Dim iCapa As String = Nothing
            Dim iProducto As String = Nothing
            Dim lote As Object = Nothing
            Dim dtFolios As New DataTable
            ' The folio key is orden and folio trimmed together, then '->' and tipodoc, plus '_'
            ' and seriedoc when a series exists. The subquery keeps every row whose key matches a
            ' key of a row in idents, and the GROUP BY leaves one row per key.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtFolios = iclsDevuelveDts.DevuelveDTS("CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN " +
                    "RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) " +
                    "ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio",
                    "planea_produccion pp inner join mgw10005 m5 on pp.idprodu01=m5.cidprodu01",
                    "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) in(select IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) from planea_produccion pp where pp.ident in(" + idents + ")) and pp.seccion between 3 and 6 group by pp.SERIEDOC, pp.orden,pp.folio,pp.tipodoc").Tables(0)
            Else
                ' Builds the same key as the AdminPAQ branch, but joins admProductos and keeps
                ' only products whose CCONTROLEXISTENCIA is one of the listed values.
                dtFolios = iclsDevuelveDts.DevuelveDTS("CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN " +
                    "RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) " +
                    "ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio",
                   "planea_produccion pp inner join admProductos m5 on pp.idprodu01=m5.CIDPRODUCTO",
                   "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN " +
                    "RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) " +
                    "ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END in(select CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN " +
                    "RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) " +
                    "ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END from planea_produccion pp where pp.ident in(" + idents + ")) " +
                    "and pp.seccion between 3 and 6 " +
                    "and M5.CCONTROLEXISTENCIA in (1,9, 17,3,25) group by pp.SERIEDOC, pp.orden,pp.folio,pp.tipodoc").Tables(0)
            End If
            ' Layers are read only when sTipoSistema is "LORLEREL I COMERCIAL"; for any other
            ' system the table stays empty and the grid ends up cleared with no rows.
            For i = 0 To dtFolios.Rows.Count - 1
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' The product id is looked up again for every folio, with single quotes
                    ' doubled; it is then concatenated into the layer query without quotes.
                    iProducto = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO = '" + Replace(sCodigo, "'", "''") + "'", "S")
                    If stipo = "LOTES" Then
                        ' Takes movements of document type 33 whose CTEXTOEXTRA1 equals the folio
                        ' key, restricted to layers of type 3. CCOSTOESPECIFICO is units times
                        ' layer cost, and CCANTIDAD is a fixed zero. Merge gathers the results of
                        ' all folios into one table for the display loop.
                        dtMovimientosCapas.Merge(iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIMIENTO AS CIDMOVIMIENTO, " +
                                                    "cp.CNUMEROLOTE AS CNUMEROLOTE, " +
                                                    "cp.CCOSTO as COSTO_LOTE, " +
                                                    "cp.CFECHAFABRICACION AS CFECHAFABRICACION, " +
                                                    "cp.CFECHACADUCIDAD AS CFECHACADUCIDAD, " +
                                                    "mc.CUNIDADES as CONSUMIDO, " +
                                                    "(mc.CUNIDADES * cp.CCOSTO) AS CCOSTOESPECIFICO, " +
                                                    "0 as CCANTIDAD, " +
                                                    "cp.CIDCAPA AS CIDCAPA, " +
                                                    "d.CFOLIO as CFOLIO",
                                                    "admMovimientos m inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO " +
                                                    "inner join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO " +
                                                    "inner join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA",
                                                    "where m.CIDDOCUMENTODE = 33 and m.CTEXTOEXTRA1 = '" + Replace(dtFolios.Rows(i)(0).ToString.Trim, "'", "''") + "' " +
                                                    "and m.CIDPRODUCTO = " + iProducto + " and cp.CTIPOCAPA = 3 order by m.CIDMOVIMIENTO asc", 0).Tables(0))
                    Else
                        ' The pedimento number and date are aliased to CNUMEROLOTE and
                        ' CFECHAFABRICACION, so the display loop reads the same names in both
                        ' modes. ADUANA takes the place of the expiry date, and only layers of
                        ' type 2 are read.
                        dtMovimientosCapas.Merge(iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIMIENTO AS CIDMOVIMIENTO, " +
                                                    "cp.CPEDIMENTO AS CNUMEROLOTE, " +
                                                    "cp.CCOSTO as COSTO_LOTE, " +
                                                    "cp.CFECHAPEDIMENTO AS CFECHAFABRICACION, " +
                                                    "cp.CADUANA AS ADUANA, " +
                                                    "mc.CUNIDADES as CONSUMIDO, " +
                                                    "(mc.CUNIDADES * cp.CCOSTO) AS CCOSTOESPECIFICO, " +
                                                    "0 as CCANTIDAD, " +
                                                    "cp.CIDCAPA AS CIDCAPA, " +
                                                    "d.CFOLIO as CFOLIO",
                                                    "admMovimientos m inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO " +
                                                    "inner join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO " +
                                                    "inner join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA",
                                                    "where m.CIDDOCUMENTODE = 33 and m.CTEXTOEXTRA1 = '" + Replace(dtFolios.Rows(i)(0).ToString.Trim, "'", "''") + "' " +
                                                    "and m.CIDPRODUCTO = " + iProducto + " and cp.CTIPOCAPA = 2 order by m.CIDMOVIMIENTO asc").Tables(0))
                    End If
                End If
            Next
            ' The grid is cleared before rows are added, so grid row i matches table row i, which
            ' the expiry colouring depends on.
            dgvCapas.Rows.Clear()
            ' The conversion factor is looked up by the product code, and the rows are converted
            ' only when the lookup did not return the text NULL.
            Dim sFactorConversion As String = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" + Replace(sCodigo, "'", "''") + "'", "S")
            ' This variable is declared outside the loop and assigned only for entries, so for any
            ' other tipoMovimiento every row shows 0.
            Dim sConsumido1 As Double = 0.0
            For i = 0 To dtMovimientosCapas.Rows.Count - 1
                Dim sConsumido2 As Double
                If OdbConnection.tipoMovimiento = "Entrada" Then
                    sConsumido1 = dtMovimientosCapas.Rows(i)("CONSUMIDO")
                    If sConsumido1 >= 0 Then

                        ' A negative consumed value skips the conversion and is shown as read.
                        ' Example: a factor of 12 and a consumed value of 24 give 2, rounded to
                        ' iDecimalesUnidades places.
                        If sFactorConversion <> "NULL" Then
                            sConsumido2 = FormatNumber((1 / sFactorConversion) * sConsumido1, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                            sConsumido1 = sConsumido2
                        End If
                    End If
                End If
                ' Columns are lot, manufacture date, expiry, consumed, a zero quantity to assign,
                ' and the layer id.
                If stipo = "LOTES" Then
                    dgvCapas.Rows.Add(dtMovimientosCapas.Rows(i)("CNUMEROLOTE"), FormatDateTime(dtMovimientosCapas.Rows(i)("CFECHAFABRICACION"), DateFormat.ShortDate), FormatDateTime(dtMovimientosCapas.Rows(i)("CFECHACADUCIDAD"), DateFormat.ShortDate), FormatNumber(sConsumido1, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), FormatNumber(0.0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), dtMovimientosCapas.Rows(i)("CIDCAPA"))
                    ' Both dates are reduced to a short date and parsed back, so the time of day
                    ' is ignored. A layer expiring today stays uncoloured; only strictly earlier
                    ' dates turn red.
                    If CDate(FormatDateTime(dtMovimientosCapas.Rows(i)("CFECHACADUCIDAD"), DateFormat.ShortDate)) < CDate(FormatDateTime(Now, DateFormat.ShortDate)) Then
                        dgvCapas.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvCapas.Rows(i).DefaultCellStyle.ForeColor = Color.White
                    End If
                Else
                    ' Pedimento rows show the customs office in the third column and get no expiry
                    ' check.
                    dgvCapas.Rows.Add(dtMovimientosCapas.Rows(i)("CNUMEROLOTE"), FormatDateTime(dtMovimientosCapas.Rows(i)("CFECHAFABRICACION"), DateFormat.ShortDate), dtMovimientosCapas.Rows(i)("ADUANA"), FormatNumber(sConsumido1, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), FormatNumber(0.0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), dtMovimientosCapas.Rows(i)("CIDCAPA"))
                End If

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' limpiaColores runs first. Only codes 28, 12, 20 and 25 change anything; any other code keeps
    ''' the previous visibility and title.
    ''' </summary>
    Private Sub ponerCapasMultiples(ByVal sTipoCapa As String)
        limpiaColores()
        ' Code 28 shows all eight columns.
        If sTipoCapa = "28" Then
            cSerieM.Visible = True
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = True
            cCaducidadM.Visible = True
            cDisponibleM.Visible = True
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de lote, serie y pedimento"
        ElseIf sTipoCapa = "12" Then
            cSerieM.Visible = False
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = True
            cCaducidadM.Visible = True
            cDisponibleM.Visible = True
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de serie y pedimento"
        ElseIf sTipoCapa = "20" Then
            cSerieM.Visible = True
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = False
            cCaducidadM.Visible = True
            cDisponibleM.Visible = False
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de serie y lote"
        ElseIf sTipoCapa = "25" Then
            cSerieM.Visible = False
            cPedimentoM.Visible = True
            cFechaM.Visible = True
            cLoteM.Visible = True
            cFabricacionM.Visible = True
            cCaducidadM.Visible = True
            cDisponibleM.Visible = True
            cCantidadM.Visible = True
            lblTitCapa.Text = "Asignación de lote y pedimento"
        End If
    End Sub
End Class
