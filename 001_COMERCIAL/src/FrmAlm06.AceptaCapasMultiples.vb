' Handles acceptance of the multi-layer panel for the raw-material row at iRenEnter. It gathers
' the planned production orders that use that material, chosen by folio range, date range or a
' free list in dgvDestino, and adds to lstCapas one clsCapas entry for each order and each
' qualifying layer row. The units typed for each layer are then spread across those orders in
' proportion to each order's quantity, taken either from consumption movements or from the planned
' quantity. The summed layer quantity is written back to the material grid and the panels are
' closed. TextoSql doubles single quotes in text values spliced into the SQL strings.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports System.Math

Partial Public Class FrmAlm06

    ''' <summary>
    ''' Expects iRenEnter to point at the material row being edited and sTipoSistema to choose
    ''' between the two table layouts. It reads columns 0 to 4 and 6 of dgvCapaMulti and columns 0,
    ''' 3, 4 and 6 of dgvMateriaPrima. Any exception ends the method in the Catch, so entries
    ''' already added to lstCapas stay there.
    ''' </summary>
    Private Sub tsbAceptaMult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAceptaMult.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim iNumCtrlExist As Integer, sIdProducto As String, sTipoConsumoNominal As String, sFolioInicio As String
            Dim sFolioFin As String, dtsPlaneado As DataTable
            Dim dCantidadExistencia As Double, dCantidadCadaProdProdA As Double, sOrdProdAnt As String, dSumaCapaMuti As Double
            'Obtenemos si lleva o no control de existencia
            sTipoConsumoNominal = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
            sFolioInicio = cmbFolioInicio.Text
            sFolioFin = cmbFolioFin.Text
            sIdProducto = Nothing : dtsPlaneado = Nothing : dCantidadExistencia = 0
            ' This stock-control flag decides how the layer total is summed below. When it equals
            ' 37, it also allows clsCapas entries to be built.
            iNumCtrlExist = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where ccodigoproducto='" & TextoSql(CStr(dgvMateriaPrima(0, iRenEnter).Value)) & "'", "I")
            dSumaCapaMuti = 0
            ' An empty layer grid leaves the material row untouched, because the method returns
            ' before running any query.
            If dgvCapaMulti.RowCount = 0 Then
                MsgBox("No hay elemento que agregar", vbInformation)
                Exit Sub
            End If
            ' Passing through CLng makes the id a plain number, so it can go into the IN clauses
            ' without quoting.
            sIdProducto = CLng(dgvMateriaPrima(3, iRenEnter).Value).ToString
            If rdbFolio.Checked Then
                ' Only the text before the concept key is kept: with text 125K and key K, the
                ' range starts at 125. If the key is not found, IndexOf gives -1, Substring throws
                ' and the Catch shows the message.
                sFolioInicio = Long.Parse(sFolioInicio.Substring(0, sFolioInicio.IndexOf(sTipoConsumoNominal))).ToString
                sFolioFin = Long.Parse(sFolioFin.Substring(0, sFolioFin.IndexOf(sTipoConsumoNominal))).ToString
                If sTipoSistema = "AdminPAQ" Then
                    ' Every query builds ordprod the same way: orden and folio trimmed, then '->'
                    ' and tipodoc, plus '_' and seriedoc when a series exists. For example, orden
                    ' 15, folio A, tipodoc P and no series give 15A->P. This text is the key later
                    ' matched against consumption movements and against lstCapas entries.
                    dtsPlaneado = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "where BETWEEN(orden," & sFolioInicio & "," & sFolioFin & ") and idprodu01 in(" & sIdProducto & ") order by orden", 1).Tables(0)
                Else
                    ' Same selection against the admProductos layout, where the series can also be
                    ' NULL.
                    dtsPlaneado = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where orden between " & sFolioInicio & " and " & sFolioFin & " and idprodu01 in(" & sIdProducto & ") order by orden", 0).Tables(0)
                End If
            ElseIf rdbFecha.Checked Then
                Dim dtsSgunDet As DataTable, dtpFechaI As DateTime, dtpFechaF As DateTime
                dtpFechaI = Me.dtpFechaI.Value
                dtpFechaF = Me.dtpFechaF.Value
                If sTipoSistema = "AdminPAQ" Then
                    ' First source: plan rows in sections 3 to 6 of tipodoc P whose order folio
                    ' has a CIDDOCUM02 2 document dated inside the range.
                    dtsPlaneado = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01", "where seccion between 3 and 6 and M8.cfecha between '" & dtpFechaI.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' and idprodu01 in(" & sIdProducto & ") order by orden", 4).Tables(0)
                    ' Second source: orders recorded in transacciodocto with tipodoc and concep
                    ' OP, whose date is read with style 103 and falls in the range.
                    dtsSgunDet = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01", "where CONVERT(date,fecha,103) between '" & dtpFechaI.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & sIdProducto & ") order by orden", 0).Tables(0)
                Else
                    dtsPlaneado = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where seccion between 3 and 6 and M8.cfecha between '" & dtpFechaI.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUMENTODE=2 and PP.tipodoc='P' and idprodu01 in(" & sIdProducto & ") order by orden", 0).Tables(0)
                    dtsSgunDet = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where CONVERT(date,fecha,103) between '" & dtpFechaI.ToString("yyyy/MM/dd") & "' and '" & dtpFechaF.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & sIdProducto & ") order by orden", 2).Tables(0)
                End If
                ' Merge appends the second query's rows, so the loops below see both sources as
                ' one table.
                dtsPlaneado.Merge(dtsSgunDet)
            ElseIf rdbLibre.Checked Then
                ' Free mode matches ordprod directly against the folio texts in column 1 of
                ' dgvDestino, each quoted and separated by commas.
                Dim sAllFolios As String = Nothing
                For ie As Integer = 0 To dgvDestino.RowCount - 1
                    sAllFolios &= "'" & TextoSql(dgvDestino(1, ie).Value.ToString.Trim) & "',"
                Next
                ' Drops the trailing comma. When dgvDestino has no rows, the string is still
                ' Nothing, Substring throws and the Catch reports it.
                sAllFolios = sAllFolios.Substring(0, sAllFolios.Length - 1)
                If sTipoSistema = "AdminPAQ" Then
                    dtsPlaneado = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" & sAllFolios & ") and idprodu01 in(" & sIdProducto & ") order by orden", 0).Tables(0)
                Else
                    dtsPlaneado = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END in(" & sAllFolios & ") and idprodu01 in(" & sIdProducto & ") order by orden", 0).Tables(0)
                End If
            End If
            'obtenemos el total de la cantidad mínima 
            For ie As Integer = 0 To dgvCapaMulti.Rows.Count - 1
                ' The first branch sums column 0 for rows with a positive column 1 and a non-empty
                ' column 2. The second branch sums the positive values of column 1. The result is
                ' only displayed, in column 9 of the material row.
                If iNumCtrlExist <> True Then
                    If CDbl(dgvCapaMulti(1, ie).Value) > 0 And dgvCapaMulti(2, ie).Value <> "" Then
                        dSumaCapaMuti += CDbl(dgvCapaMulti(0, ie).Value)
                    End If
                Else
                    If CDbl(dgvCapaMulti(1, ie).Value) > 0 Then
                        dSumaCapaMuti += CDbl(dgvCapaMulti(1, ie).Value)
                    End If
                End If
            Next
            'ahora obtenemos el total de la cantidad 
            For i As Integer = 0 To dtsPlaneado.Rows.Count - 1
                ' With rdbConsumo checked, each order's quantity is the sum of consumption
                ' movements of document type 33 whose extra text equals its ordprod. Otherwise it
                ' is planea_produccion.cantidad read by ident. If no selection option is checked,
                ' dtsPlaneado is still Nothing here and the Catch handles the error.
                If sTipoSistema = "AdminPAQ" Then
                    If rdbConsumo.Checked Then
                        dCantidadExistencia = iclsDevuelveDts.DevuelveValor("sum(cunidades) consumos", "mgw10010 M10 INNER JOIN MGw10005 M5 ON M10.cidprodu01=M5.cidprodu01", "WHERE ciddocum02=33 AND M10.ctextoex01='" & TextoSql(dtsPlaneado(i)(0).ToString.Trim) & " ' AND M5.ccodigop01='" & TextoSql(dtsPlaneado(i)(1).ToString.Trim) & "'", "I").Trim
                    Else
                        dCantidadExistencia = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & dtsPlaneado(i)(3).ToString.Trim, "I")
                    End If
                Else
                    If rdbConsumo.Checked Then
                        dCantidadExistencia = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO", "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1='" & TextoSql(dtsPlaneado(i)(0).ToString.Trim) & " ' and M5.CCODIGOPRODUCTO='" & TextoSql(dtsPlaneado(i)(1).ToString.Trim) & "'", "I").Trim
                    Else
                        dCantidadExistencia = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & dtsPlaneado(i)(3).ToString.Trim, "I")
                    End If
                End If
                ' sOrdProdAnt ties every layer entry created in the inner loop to this order.
                sOrdProdAnt = dtsPlaneado(i)(0)
                For j As Integer = 0 To dgvCapaMulti.Rows.Count - 1
                    Dim dtsCapa As DataTable = Nothing
                    'aqui agregamos los productos-capa
                    If iNumCtrlExist = 37 Then
                        ' Entries are created only when the flag equals 37 and column 2 is
                        ' non-zero. Each order gets its own copy of every such layer, and each
                        ' copy starts with the full units from column 3, so 2 orders and 3 layers
                        ' give 6 entries.
                        If CDbl(dgvCapaMulti(2, j).Value) <> 0 Then
                            If sTipoSistema = "AdminPAQ" Then
                                dtsCapa = iclsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                            Else
                                ' Lot and customs data come from the layer whose id is in column
                                ' 6. If no row comes back, reading dtsCapa(0) throws.
                                dtsCapa = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CADUANA,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD", "admCapasProducto", "where cidcapa=" & CLng(dgvCapaMulti(6, j).Value), 0).Tables(0)
                            End If
                            'agregamos el enc de la lista
                            lstCapas.Add(New clsCapas With {
                                .sPedimento = dtsCapa(0)(0),
                                .sFechaPedimento = FormatDateTime(dtsCapa(0)(1), DateFormat.ShortDate),
                                .sAduana = dtsCapa(0)(2),
                                .sNumeroLote = dtsCapa(0)(3),
                                .sFechaFabricacion = FormatDateTime(dtsCapa(0)(4), DateFormat.ShortDate),
                                .sFechaCaducidad = FormatDateTime(dtsCapa(0)(5), DateFormat.ShortDate),
                                .dUnidades = dgvCapaMulti(3, j).Value,
                                .sCodigoP = dgvMateriaPrima(0, iRenEnter).Value,
                                .sCodigoA = dgvMateriaPrima(6, iRenEnter).Value,
                                .iIdCapas = dgvCapaMulti(4, j).Value,
                                .sOrdProd = sOrdProdAnt}
                            )
                        End If
                    End If
                Next
                ' Running total of all the orders' quantities, used as the denominator of the
                ' share computed below. For example, orders of 40 and 60 give 100.
                dCantidadCadaProdProdA += dCantidadExistencia
            Next
            ' lstCapas is not cleared in this method, so entries from earlier acceptances are also
            ' visited and rescaled when their code matches.
            For J As Integer = 0 To lstCapas.Count - 1
                Dim dPromedio As Double = 0, dCantidadMat As Double = 0
                ' Only entries whose sCodigoP equals column 4 of the material row are rescaled.
                ' sCodigoP itself was filled from column 0.
                If lstCapas(J).sCodigoP = dgvMateriaPrima(4, iRenEnter).Value Then
                    'Obtiene el promedio de la requición de componentes dependiendo la cantidad
                    dPromedio = lstCapas(J).dUnidades / dCantidadCadaProdProdA
                    ' The ratio just computed is the entry's units divided by the total of all
                    ' orders: 30 units over 100 gives 0.3. A zero total does not throw in Double
                    ' division; it yields an infinite or NaN ratio.
                    For i As Integer = 0 To dtsPlaneado.Rows.Count - 1
                        If sTipoSistema = "AdminPAQ" Then
                            If rdbConsumo.Checked Then
                                dCantidadExistencia = iclsDevuelveDts.DevuelveValor("sum(cunidades) consumos", "mgw10010 M10 INNER JOIN MGw10005 M5 ON M10.cidprodu01=M5.cidprodu01", "WHERE ciddocum02=33 AND M10.ctextoex01='" & TextoSql(dtsPlaneado(i)(0).ToString.Trim) & " ' AND M5.ccodigop01='" & TextoSql(dtsPlaneado(i)(1).ToString.Trim) & "'", "I").Trim
                            Else
                                dCantidadExistencia = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & dtsPlaneado(i)(3).ToString.Trim, "I")
                            End If
                        Else
                            If rdbConsumo.Checked Then
                                dCantidadExistencia = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO", "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1='" & TextoSql(dtsPlaneado(i)(0).ToString.Trim) & " ' and M5.CCODIGOPRODUCTO='" & TextoSql(dtsPlaneado(i)(1).ToString.Trim) & "'", "I").Trim
                            Else
                                dCantidadExistencia = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & dtsPlaneado(i)(3).ToString.Trim, "I")
                            End If
                        End If
                        ' The quantity is read again for every order, but only the order matching
                        ' the entry's sOrdProd sets its units. With a ratio of 0.3, orders of 40
                        ' and 60 get 12 and 18, which add back to the 30 typed.
                        If lstCapas(J).sOrdProd = dtsPlaneado(i)(0).ToString.Trim Then
                            'Calcula la cantidad que se va actualizar, en base al promedio tomado
                            dCantidadMat = dCantidadExistencia * dPromedio
                            ' Rounded to iDecimalesUnidades decimal places, with a leading zero
                            ' and digit grouping.
                            lstCapas(J).dUnidades = FormatNumber(dCantidadMat, iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
                        End If
                    Next
                End If
            Next
            ' Moving the current cell to column 1 of iRenEnter makes that row the current row,
            ' which the later move to column 5 relies on.
            dgvMateriaPrima.Rows(iRenEnter).Selected = False
            dgvMateriaPrima.CurrentCell = dgvMateriaPrima(1, iRenEnter)
            ' Column 9 gets the layer total with iDecimalesUnidades decimals, no forced leading
            ' zero, negatives in parentheses and no grouping.
            dgvMateriaPrima(9, iRenEnter).Value = FormatNumber(dSumaCapaMuti, iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
            ' Disabling the range panel and hiding the layer panel returns input to the material
            ' grid.
            PnlRango.Enabled = False
            PnlRango.Refresh()
            pnlCapasMulti.Visible = False
            dgvMateriaPrima.Focus()
            dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Rows(dgvMateriaPrima.CurrentRow.Index).Cells(5)
            dgvMateriaPrima.RefreshEdit()
        Catch ex As Exception
            ' Errors from parsing, queries or grid indexing appear only as a message, and nothing
            ' done before the failure is undone.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a single-quoted SQL literal, and returns
    ''' Nothing unchanged. The numeric ids and dates in the queries are not passed through it.
    ''' </summary>
    Private Shared Function TextoSql(ByVal sValor As String) As String
        If sValor Is Nothing Then Return sValor
        Return sValor.Replace("'", "''")
    End Function

End Class
