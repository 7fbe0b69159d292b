' Turns the raw materials entered in dgvMateriaPrima into a per-order distribution when the accept
' button is pressed. The handler gathers the materials with a positive quantity and picks matching
' production-plan orders by order-number range, by date range or from an explicit list. For each
' order it reads a quantity, either from consumption movements or from the planned amount. A
' product is added to dgvDistribucion once per order, or once per matching lstCapas slot when its
' existence-control code is in a fixed set. It then passes each order's quantity to sumatoria,
' calls distribucion, and clears dgvMateriaPrima. TextoSql and NumeroSql shape the values spliced
' into the SQL text.
Imports System.Data.SqlClient

Imports Newtonsoft.Json


Imports System.Net.Http

Imports System.Net.Http.Headers




Imports iTextSharp.text

Imports iTextSharp.text.pdf



Imports Microsoft.Reporting.WinForms

Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the material grid has rows and totalDistribucion() is above zero; otherwise
    ''' it shows a message and changes nothing. Any exception from the queries or conversions,
    ''' including the empty-list cases below, ends the run in the Catch. In that case dgvTotales may
    ''' already be cleared.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            If dgvMateriaPrima.RowCount > 0 Then
                If totalDistribucion() > 0 Then
                    ' A comma list of the product ids from column 5, used in every IN (...) filter
                    ' below so that only orders for the entered materials come back.
                    Dim allDocumentos As String = Nothing
                    Dim folInicio As String
                    Dim folFin As String
                    folInicio = cmbFolioInicio.Text
                    folFin = cmbFolioFin.Text
                    Dim dtsDatos As DataTable = Nothing
                    ' willBandera carries state between the loops below. 1 means the product is
                    ' already in the distribution for this order, 2 means the slot is already
                    ' placed, 3 is left after a layered pass ends, and 4 stops after the first
                    ' matching slot. It starts again at 0 for each order row.
                    Dim willBandera As Integer = 0
                    Dim i As Integer
                    Dim Partida As Integer = 0
                    ' dgvTotales is rebuilt from scratch, with one row per material that has a
                    ' positive quantity: code, name, a 0, the quantity and material column 2.
                    dgvTotales.Rows.Clear()
                    For i = 0 To dgvMateriaPrima.RowCount - 1
                        ' Rows with a zero or negative quantity take no part in the order filter
                        ' or the totals.
                        If CDbl(dgvMateriaPrima.Item(4, i).Value) > 0 Then
                            ' NumeroSql reformats the id in invariant culture, so a non-numeric id
                            ' throws and ends the run in the Catch.
                            allDocumentos += NumeroSql(dgvMateriaPrima.Item(5, i).Value.ToString) & ","
                            dgvTotales.Rows.Add(dgvMateriaPrima.Item(0, i).Value.ToString.Trim, dgvMateriaPrima.Item(1, i).Value.ToString.Trim, 0, dgvMateriaPrima.Item(4, i).Value.ToString.Trim, dgvMateriaPrima.Item(2, i).Value.ToString.Trim)
                        End If
                    Next
                    ' Drops the trailing comma, e.g. "12,30," becomes "12,30". If no row had a
                    ' positive quantity the string is still Nothing, and this call throws into the
                    ' Catch.
                    allDocumentos = allDocumentos.Substring(0, allDocumentos.Length - 1)
                    ' Orders are picked by one of three options. If none of them is checked,
                    ' dtsDatos stays Nothing and the row loop below throws into the Catch.
                    If rdbFolio.Checked Then
                        ' The combo text holds the order number first (orden + folio + "->" + tipodoc).
                        folInicio = NumeroSql(Val(ClsFuncionesTK.NumeroDeOrden(folInicio)).ToString)
                        ' Val keeps only the leading number, and NumeroSql turns it into invariant
                        ' text for the range bounds.
                        folFin = NumeroSql(Val(ClsFuncionesTK.NumeroDeOrden(folFin)).ToString)

                        ' Both branches return the same five columns, which the loop below reads
                        ' by position: 0 order text, 1 product code, 2 product name, 3 ident, 4
                        ' idprodu01. The AdminPAQ side uses IIF and a BETWEEN() function; the
                        ' other side uses CASE and the BETWEEN keyword.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The order text is the trimmed orden plus folio, then "->" and
                            ' tipodoc, with "_" and seriedoc added when seriedoc is not empty. For
                            ' example, orden 15, folio "A" and tipodoc "P" give "15A->P"; with
                            ' seriedoc "B" they give "15A->P_B".
                            dtsDatos = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                                   "planea_produccion PP " _
                                                                   & "INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01",
                                                                   "where BETWEEN(orden," & folInicio & "," & folFin & ") and idprodu01 in(" & allDocumentos & ")" _
                                                                   & " order by orden", 0).Tables(0)
                        Else
                            ' This form also treats a NULL seriedoc as empty, which the AdminPAQ
                            ' form does not test.
                            dtsDatos = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                                   "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                                   "where orden between " & folInicio & " and " & folFin & " and idprodu01 in(" & allDocumentos & ")" _
                                                                   & " order by orden", 0).Tables(0)
                        End If
                    ElseIf rdbFecha.Checked Then
                        Dim dtsDatos2 As DataTable
                        ' Only the date part of each picker reaches the SQL, written in the
                        ' yyyy/MM/dd pattern.
                        Dim fechaInicio As Date = dtpFechaI.Value
                        Dim fechafin As Date = dtpFechaF.Value
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' First set: plan rows of tipodoc P with seccion 3 to 6, whose linked
                            ' document has document-type id 2 and a date in the range.
                            dtsDatos = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                                   "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                                                                   "where seccion between 3 and 6 and M8.cfecha between '" & fechaInicio.ToString("yyyy/MM/dd") & "' and '" & fechafin.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2" _
                                                                   & " and PP.tipodoc='P' and idprodu01 in(" & allDocumentos & ") order by orden", 0).Tables(0)
                            ' Second set: OP plan rows found through transacciodocto rows with
                            ' concep 'OP', whose fecha text is read as day/month/year (style 103)
                            ' before the range test.
                            dtsDatos2 = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                                    "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                                                                    "where CONVERT(date,fecha,103) between '" & fechaInicio.ToString("yyyy/MM/dd") & "' and '" & fechafin.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & allDocumentos & ")" _
                                                                    & " order by orden", 0).Tables(0)
                        Else
                            dtsDatos = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                                   "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                                   "where seccion between 3 and 6 and M8.cfecha between '" & fechaInicio.ToString("yyyy/MM/dd") & "' and '" & fechafin.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUMENTODE=2" _
                                                                   & " and PP.tipodoc='P' and idprodu01 in(" & allDocumentos & ") order by orden", 0).Tables(0)
                            dtsDatos2 = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                                "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                                "where CONVERT(date,fecha,103) between '" & fechaInicio.ToString("yyyy/MM/dd") & "' and '" & fechafin.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & allDocumentos & "" _
                                                                & ") order by orden", 0).Tables(0)
                        End If
                        ' Merge folds the OP orders into dtsDatos so that both sets feed the same
                        ' loop below.
                        dtsDatos.Merge(dtsDatos2)
                    ElseIf rdbLibre.Checked Then
                        ' Builds a quoted list from the order texts in column 1 of dgvDestino,
                        ' each escaped by TextoSql, e.g. '15A->P','16A->P_B'.
                        Dim ordenCadena As String = Nothing
                        For i = 0 To dgvDestino.RowCount - 1
                            ordenCadena += "'" & TextoSql(dgvDestino.Item(1, i).Value.ToString.Trim) & "',"
                        Next
                        ' Same trailing-comma trim; if dgvDestino is empty the string is Nothing
                        ' and this throws into the Catch.
                        ordenCadena = ordenCadena.Substring(0, ordenCadena.Length - 1)
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The WHERE clause rebuilds the order text and matches it against the
                            ' list, so list entries must follow exactly that pattern.
                            dtsDatos = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                                                               "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01",
                                                               "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" & ordenCadena & ")" _
                                                               & " and idprodu01 in(" & allDocumentos & ") order by orden", 0).Tables(0)
                        Else
                            dtsDatos = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(Rtrim(tipodoc)+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                                                                   "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                                   "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END in(" & ordenCadena & ")" _
                                                                   & " and idprodu01 in(" & allDocumentos & ") order by orden", 0).Tables(0)
                        End If
                    End If
                    ' dgvDistribucion starts empty on each run, and its row count drives the slot
                    ' logic below.
                    dgvDistribucion.Rows.Clear()
                    ' One pass per order/product row; totSal is the quantity to distribute for
                    ' that row.
                    For i = 0 To dtsDatos.Rows.Count - 1
                        Dim capacidadEspacio As Double
                        Dim totSal As Double = 0
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' With rdbConsumo, totSal is the sum of units from document-type 33
                            ' movements whose extra text is this order text and whose product code
                            ' matches; otherwise it is the planned cantidad of this plan row, read
                            ' by ident.
                            If rdbConsumo.Checked Then
                                totSal = CDbl(iclsDevuelveDts.DevuelveValor("sum(cunidades) consumos", "mgw10010 M10 INNER JOIN MGw10005 M5 ON M10.cidprodu01=M5.cidprodu01", "WHERE ciddocum02=33 AND M10.ctextoex01='" & TextoSql(dtsDatos.Rows.Item(i).Item(0).ToString.Trim) & " ' AND M5.ccodigop01='" & TextoSql(dtsDatos.Rows.Item(i).Item(1).ToString.Trim) & "'", "I").Trim)
                            Else
                                totSal = CDbl(iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & NumeroSql(dtsDatos.Rows.Item(i).Item(3).ToString), "I"))
                            End If
                        Else
                            If rdbConsumo.Checked Then
                                totSal = CDbl(iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO", "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1='" & TextoSql(dtsDatos.Rows.Item(i).Item(0).ToString.Trim) & " ' and M5.CCODIGOPRODUCTO='" & TextoSql(dtsDatos.Rows.Item(i).Item(1).ToString.Trim) & "'", "I").Trim)
                            Else
                                totSal = CDbl(iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & NumeroSql(dtsDatos.Rows.Item(i).Item(3).ToString), "I"))
                            End If
                        End If
                        ' Orders with no positive quantity add no distribution row but still reach
                        ' sumatoria.
                        If totSal > 0 Then
                            ' sTipoCapa is a form field. This scan sets it from the
                            ' existence-control value of the last positive-quantity material with
                            ' this product code; if no such material exists, it keeps its value
                            ' from the previous order row, e.g. the 1 set further down.
                            For j = 0 To dgvMateriaPrima.RowCount - 1
                                If CDbl(dgvMateriaPrima.Item(4, j).Value) > 0 And dgvMateriaPrima.Item(0, j).Value = dtsDatos.Rows.Item(i).Item(1).ToString.Trim Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        sTipoCapa = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & TextoSql(dgvMateriaPrima.Item(0, j).Value) & "'", "I")
                                    Else
                                        sTipoCapa = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TextoSql(dgvMateriaPrima.Item(0, j).Value) & "'", "I")
                                    End If
                                End If
                            Next
                            ' Only these control values take the slot path. Any other value adds a
                            ' single row in the Else below.
                            If sTipoCapa = 28 Or sTipoCapa = 20 Or sTipoCapa = 12 Or sTipoCapa = 25 Or sTipoCapa = 17 Or sTipoCapa = 9 Then
                                ' Walks the materials again. A material for this product may
                                ' re-read sTipoCapa, and a material for another product sets it to
                                ' 0.
                                For cpo1x = 0 To dgvMateriaPrima.RowCount - 1
                                    If CDbl(dgvMateriaPrima.Item(4, cpo1x).Value) > 0 And dgvMateriaPrima.Item(0, cpo1x).Value = dtsDatos.Rows.Item(i).Item(1).ToString.Trim Then
                                        ' Once the distribution has rows, a row of this order for
                                        ' a product that appears in lstCapas sets sTipoCapa to 0. That skips
                                        ' slot placement for this raw-material row, and the exit
                                        ' check at the end of the loop is not taken.
                                        If dgvDistribucion.Rows.Count >= 1 And sTipoCapa <> 0 Then
                                            For h = 0 To OdbConnection.lstCapas.Count - 1
                                                For fila = 0 To dgvDistribucion.Rows.Count - 1
                                                    If dgvDistribucion.Item(1, fila).Value = OdbConnection.lstCapas.Item(h).sCodigoP And dgvDistribucion.Item(0, fila).Value = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                        sTipoCapa = 0
                                                    End If
                                                Next
                                            Next
                                        ElseIf willBandera = 3 Then
                                            willBandera = 0
                                            Continue For
                                        ElseIf OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            sTipoCapa = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & TextoSql(dgvMateriaPrima.Item(0, cpo1x).Value) & "'", "I")
                                        Else
                                            sTipoCapa = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TextoSql(dgvMateriaPrima.Item(0, cpo1x).Value) & "'", "I")
                                        End If
                                    Else
                                        ' A material for another product zeroes sTipoCapa, so
                                        ' neither the slot pass nor the exit check runs for it.
                                        sTipoCapa = 0
                                    End If
                                    ' The slot pass tries each lstCapas entry in list order.
                                    ' capacidadEspacio ends up holding the sCostoCapa of the last
                                    ' slot added.
                                    If (sTipoCapa = 17 Or sTipoCapa = 28 Or sTipoCapa = 20 Or sTipoCapa = 12 Or sTipoCapa = 25 Or sTipoCapa = 17 Or sTipoCapa = 9) Then
                                        capacidadEspacio = 0
                                        For dimReal = 0 To OdbConnection.lstCapas.Count - 1
                                            ' Unless willBandera is already 4, any slot whose
                                            ' product code already has a row for this order is
                                            ' skipped. Example: two MP01 slots for 15A->P with
                                            ' material quantity 1; the first slot adds a row, and
                                            ' the second finds that row, sets 2 and is skipped.
                                            If willBandera <> 4 Then
                                                For posGrid = 0 To dgvDistribucion.Rows.Count - 1
                                                    If dgvDistribucion.Item(1, posGrid).Value = OdbConnection.lstCapas.Item(dimReal).sCodigoP And dgvDistribucion.Item(0, posGrid).Value = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                        willBandera = 2
                                                    End If
                                                Next
                                                If willBandera = 2 Then
                                                    willBandera = 0
                                                    Continue For
                                                End If
                                            End If
                                            ' The two branches differ only in the first material
                                            ' row scanned: Partida when an earlier slot stopped on
                                            ' an already placed product, otherwise row 0.
                                            If Partida > 0 Then
                                                For cpo = Partida To dgvMateriaPrima.RowCount - 1
                                                    If CDbl(dgvMateriaPrima.Item(4, cpo).Value) > 0 And dgvMateriaPrima.Item(0, cpo).Value = dtsDatos.Rows.Item(i).Item(1).ToString.Trim And OdbConnection.lstCapas.Item(dimReal).sOrdProd = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                        ' A material quantity above 1 on this slot's product
                                                        ' and order sets 4. The row is still added, and both
                                                        ' the material scan and the slot pass then end, so
                                                        ' only this slot is placed.
                                                        If CDbl(dgvMateriaPrima.Item(4, cpo).Value) > 1 And OdbConnection.lstCapas.Item(dimReal).sCodigoP = dtsDatos.Rows.Item(i).Item(1).ToString.Trim And OdbConnection.lstCapas.Item(dimReal).sOrdProd = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                            willBandera = 4
                                                        Else
                                                            ' Otherwise, if this material already has a row for
                                                            ' this order, Partida remembers the next material
                                                            ' row and the scan ends with 1, which moves on to
                                                            ' the next slot.
                                                            For grid = 0 To dgvDistribucion.Rows.Count - 1
                                                                If dgvDistribucion.Item(1, grid).Value = dgvMateriaPrima.Item(0, cpo).Value And dgvDistribucion.Item(0, grid).Value = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                                    willBandera = 1
                                                                End If
                                                            Next
                                                            If willBandera = 1 Then
                                                                Partida = cpo + 1
                                                                Exit For
                                                            End If
                                                        End If
                                                        ' Adds a row when the slot belongs to this product
                                                        ' and, with its order text upper-cased, to this
                                                        ' order. The row holds order, code, name, totSal
                                                        ' with iDecimalesUnidades decimals, the slot's
                                                        ' dUnidades, material column 2, ident and idprodu01.
                                                        If OdbConnection.lstCapas.Item(dimReal).sCodigoP = dtsDatos.Rows.Item(i).Item(1).ToString.Trim And UCase(OdbConnection.lstCapas.Item(dimReal).sOrdProd) = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                            dgvDistribucion.Rows.Add(dtsDatos.Rows.Item(i).Item(0).ToString.Trim, dtsDatos.Rows.Item(i).Item(1).ToString.Trim, dtsDatos.Rows.Item(i).Item(2).ToString.Trim, FormatNumber(totSal, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), OdbConnection.lstCapas.Item(dimReal).dUnidades, dgvMateriaPrima.Item(2, cpo).Value, dtsDatos.Rows.Item(i).Item(3).ToString.Trim, dtsDatos.Rows.Item(i).Item(4).ToString.Trim)
                                                            capacidadEspacio = CDbl(OdbConnection.lstCapas.Item(dimReal).sCostoCapa)
                                                            If willBandera = 4 Then
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Else
                                                ' Same scan as the branch above, starting at the
                                                ' first material row.
                                                For cpo = 0 To dgvMateriaPrima.RowCount - 1
                                                    If CDbl(dgvMateriaPrima.Item(4, cpo).Value) > 0 And dgvMateriaPrima.Item(0, cpo).Value = dtsDatos.Rows.Item(i).Item(1).ToString.Trim And OdbConnection.lstCapas.Item(dimReal).sOrdProd = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                        If CDbl(dgvMateriaPrima.Item(4, cpo).Value) > 1 And OdbConnection.lstCapas.Item(dimReal).sCodigoP = dtsDatos.Rows.Item(i).Item(1).ToString.Trim And OdbConnection.lstCapas.Item(dimReal).sOrdProd = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                            willBandera = 4
                                                        Else
                                                            For grid = 0 To dgvDistribucion.Rows.Count - 1
                                                                If dgvDistribucion.Item(1, grid).Value = dgvMateriaPrima.Item(0, cpo).Value And dgvDistribucion.Item(0, grid).Value = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                                    willBandera = 1
                                                                End If
                                                            Next
                                                            If willBandera = 1 Then
                                                                Partida = cpo + 1
                                                                Exit For
                                                            End If
                                                        End If
                                                        If OdbConnection.lstCapas.Item(dimReal).sCodigoP = dtsDatos.Rows.Item(i).Item(1).ToString.Trim And UCase(OdbConnection.lstCapas.Item(dimReal).sOrdProd) = dtsDatos.Rows.Item(i).Item(0).ToString.Trim Then
                                                            dgvDistribucion.Rows.Add(dtsDatos.Rows.Item(i).Item(0).ToString.Trim, dtsDatos.Rows.Item(i).Item(1).ToString.Trim, dtsDatos.Rows.Item(i).Item(2).ToString.Trim, FormatNumber(totSal, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), OdbConnection.lstCapas.Item(dimReal).dUnidades, dgvMateriaPrima.Item(2, cpo).Value, dtsDatos.Rows.Item(i).Item(3).ToString.Trim, dtsDatos.Rows.Item(i).Item(4).ToString.Trim)
                                                            capacidadEspacio = CDbl(OdbConnection.lstCapas.Item(dimReal).sCostoCapa)
                                                            If willBandera = 4 Then
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            End If
                                            ' 1 moves on to the next slot; 4 ends the slot pass
                                            ' after the slot just placed.
                                            If willBandera = 1 Then
                                                Continue For
                                            ElseIf willBandera = 4 Then
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    ' Once the grid holds any row, from this order or an earlier
                                    ' one, the material loop ends after the first material with a
                                    ' non-zero sTipoCapa. Setting sTipoCapa to 1 keeps it non-zero
                                    ' but outside the slot set.
                                    If dgvDistribucion.Rows.Count >= 1 And sTipoCapa <> 0 Then
                                        willBandera = 3
                                        sTipoCapa = 1
                                        Exit For
                                    End If
                                Next
                            Else
                                ' A product outside the slot set gets one row per order, with the
                                ' units and material columns left empty.
                                dgvDistribucion.Rows.Add(dtsDatos.Rows.Item(i).Item(0).ToString.Trim, dtsDatos.Rows.Item(i).Item(1).ToString.Trim, dtsDatos.Rows.Item(i).Item(2).ToString.Trim, FormatNumber(totSal, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.True), "", "", dtsDatos.Rows.Item(i).Item(3).ToString.Trim, dtsDatos.Rows.Item(i).Item(4).ToString.Trim)
                            End If
                        End If
                        ' sumatoria receives the product code and totSal of every order row,
                        ' including a zero totSal.
                        sumatoria(dtsDatos.Rows.Item(i).Item(1).ToString.Trim, totSal)
                        ' Partida is also cleared per order row, but sTipoCapa carries over to the
                        ' next one.
                        Partida = 0
                        willBandera = 0
                    Next
                    dgvDistribucion.PerformLayout()
                    ' distribucion runs only after every order row has been placed in
                    ' dgvDistribucion.
                    distribucion()
                    PnlRango.Visible = False
                    pnlMenu.Enabled = True
                    grbDocto.Enabled = True
                    grbProrra.Enabled = True
                    ' Clearing the materials makes the next press show the no-filters message
                    ' until the grid is filled again.
                    dgvMateriaPrima.Rows.Clear()
                Else
                    MsgBox("No se ha introducido cantidades para su distribución")
                End If
            Else
                MsgBox("No se han generado filtros para la distribución")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error detectado")
        End Try

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal, e.g. O'Neil
    ''' becomes O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Function TextoSql(valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses with invariant culture and Float style (sign, decimal point, exponent and surrounding
    ''' spaces, but no thousands separator), then writes the number back invariantly. For example, "
    ''' 1e3 " becomes "1000" and "2.50" stays "2.50"; other text throws a FormatException, which the
    ''' click handler's Catch reports.
    ''' </summary>
    Private Function NumeroSql(valor As String) As String
        Return Decimal.Parse(valor.Trim, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
