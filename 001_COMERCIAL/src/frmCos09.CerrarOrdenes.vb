' Closes production orders by recosting them. cerrar turns the filter chosen on the form into a
' WHERE clause on planea_produccion; that filter is a folio range, a date range or the free list
' in lsbDestino. It then loads the top-level orders and, for each one, walks the delivered rows
' and their child rows to add up material, extra and process costs. The resulting unit cost is
' written to the entry movements through the SDK, carried to the exit movements according to the
' product's costing method, and recorded in tblmovcostos. An order is flagged closed only when its
' rows were costed without problems, and llenarFiltros then reloads the lists so that closed
' orders drop out. The SDK session opened at the start is ended after the summary message; the
' menu and options stay locked while the work runs, across an xBase back end (mgw tables), an
' adm-table back end and an sdk_pro back end.
Partial Public Class frmCos09
    Inherits Form

    ''' <summary>
    ''' Runs the whole closing pass on the orders picked by the active filter. State flows through
    ''' several accumulators: pymerr, costo3 and costoentrada hold cost sums. Three message lists
    ''' (cFAltas, cNCerradas and cSinEntregas) decide which single summary message is shown at the
    ''' end. Any exception is caught at the bottom and shown with a line number taken from its stack
    ''' trace.
    ''' </summary>
    Private Sub cerrar()
        ' pymerr sums the cost of every child of the current delivered row plus that row's process
        ' costs. It is reset to 0 after each such row, so at the unit-cost division it holds only
        ' the current row's total.
        Dim pymerr As Double = 0
        Try
            ' The two back ends that use SDK_ADMW start it through iclsFuncionesSDK, and any other
            ' value opens the sdk_pro database. The same split ends the session after the summary
            ' message, so both halves must stay in step.
            If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                iclsFuncionesSDK.iniciaSDK()
            Else
                sdk_pro.ConnectToDatabase(OdbConnection.rutaSDkPRO)
            End If
            ' The menu and options are locked while the pass runs; each early exit below
            ' re-enables both before leaving.
            pnlMenu.Enabled = False
            grbproceso.Enabled = False
            ' cWhere stays Nothing when no filter option is checked. For free selection it is
            ' built up by appending, and it only gets its WHERE prefix after the loop.
            Dim cWhere As String = Nothing
            Dim cFolio_inicio As String
            Dim cFolio_fin As String
            If rdbFolio.Checked Then
                pnlProceso.Visible = True
                Dim conseri As String
                ' A folio shown with an underscore came from a row with a series, so the SQL
                ' expression must append '_'+seriedoc to rebuild the same text. Without it the
                ' comparison would never match.
                If cmbFolioInicio.Text.Contains("_") Then
                    conseri = "+'_'+seriedoc"
                Else
                    conseri = ""
                End If
                ' When the start and end folios are the same, the single order is matched by its
                ' rebuilt display text. Otherwise both folios are turned into ident values and the
                ' range is taken on ident.
                If cmbFolioInicio.Text.Trim = cmbFolioFin.Text.Trim Then
                    If OdbConnection.sTipo = "AdminPAQ" Then
                        ' alltrim trims both sides in the xBase dialect, while the SQL branch uses
                        ' LTRIM/RTRIM. The compared text has the form orden+folio+'->'+tipodoc
                        ' with an optional _seriedoc, e.g. "12A1->OP_B", the same shape
                        ' llenarFiltros shows.
                        cWhere = "WHERE seccion=1 AND padre='0' and alltrim(str(orden,50)+folio+'->'+tipodoc" + conseri + ")='" + cmbFolioInicio.Text + "'"
                    Else
                        cWhere = "WHERE seccion=1 AND padre='0' and ltrim(rtrim(str(orden,50)+folio))+'->'+LTRIM(RTRIM(tipodoc" + conseri + "))='" + cmbFolioInicio.Text + "'"
                    End If

                Else
                    ' The end folio is checked for its own underscore because the start and end
                    ' folios may differ in having a series.
                    Dim conseriFin As String = ""
                    If cmbFolioFin.Text.Contains("_") Then conseriFin = "+'_'+seriedoc"
                    ' Literal for false in each dialect, so only orders not yet closed by
                    ' recosting can supply the range bounds.
                    Dim sPadre As String = "0"
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then sPadre = ".F."
                    ' Looks up the ident of the row whose rebuilt folio equals the start folio,
                    ' and the next line does the same for the end folio. Both results are spliced
                    ' unquoted into a numeric range.
                    cFolio_inicio = iCLSdevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" + conseri + "))='" + cmbFolioInicio.Text.Trim + "' AND padre='0' and bcierrecos=" + sPadre, "S").Trim
                    cFolio_fin = iCLSdevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" + conseriFin + "))='" + cmbFolioFin.Text.Trim + "' AND padre='0' and bcierrecos=" + sPadre, "S").Trim
                    ' The ident range is inclusive, so it also takes any order whose ident falls
                    ' between the two picked ones, whatever its folio. If the start ident is
                    ' larger than the end ident, the range is empty and no orders are processed.
                    cWhere = "WHERE seccion=1 AND padre='0' and ident>=" + cFolio_inicio + " and ident<=" + cFolio_fin
                End If
            ElseIf rdbFecha.Checked Then
                pnlProceso.Visible = True
                Dim dFechaI, dFechaF As Date
                ' FormatDateTime yields short-date text, and assigning it back to a Date drops the
                ' time part, so the range compares whole days.
                dFechaI = FormatDateTime(dtpFechaI.Value.Date, DateFormat.ShortDate)
                dFechaF = FormatDateTime(dtpFechaF.Value.Date, DateFormat.ShortDate)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The xBase dialect takes an unquoted {^...} date literal. The SQL branch
                    ' compares cfechaex01 with a quoted yyyyMMdd string.
                    cWhere = "WHERE seccion=1 AND padre='0' and cfechaex01>=" + dFechaI.ToString("{^yyyy/MM/dd}") + " and cfechaex01<=" + dFechaF.ToString("{^yyyy/MM/dd}")
                Else
                    cWhere = "WHERE seccion=1 AND padre='0' and cfechaex01>='" + dFechaI.ToString("yyyyMMdd") + "' and cfechaex01<='" + dFechaF.ToString("yyyyMMdd") + "'"
                End If
            ElseIf rdbLibre.Checked Then
                ' Free selection with nothing in lsbDestino warns, unlocks the form and stops
                ' before any order query runs.
                If lsbDestino.Items.Count = 0 Then
                    MsgBox("Selecciona al menos 1 elemento", MsgBoxStyle.Exclamation)
                    pnlProceso.Visible = False
                    pnlMenu.Enabled = True
                    grbproceso.Enabled = True
                    Exit Sub
                End If
                pnlProceso.Visible = True
                Dim conseri As String
                ' Builds one OR term per chosen folio. Each item decides on its own whether the
                ' series suffix is appended, so folios with and without a series can be mixed.
                For i As Integer = 0 To lsbDestino.Items.Count - 1
                    If lsbDestino.Items(i).ToString.Contains("_") Then
                        conseri = "+'_'+seriedoc"
                    Else
                        conseri = ""
                    End If

                    cWhere = cWhere & "RTRIM(LTRIM(str(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc" & conseri & "))='" & lsbDestino.Items(i) & "' OR "
                Next
                ' Removes the trailing " OR " (four characters) left by the last term, e.g. "a OR
                ' b OR " becomes "a OR b". lsbDestino has at least one item here, so there is
                ' always a trailing separator to remove.
                cWhere = cWhere.Substring(0, cWhere.Length - 4)
                cWhere = "WHERE seccion=1 AND padre='0' and (" + cWhere + ")"
            End If
            ' Both bars use a fixed scale of 0 to 5, and the loops below map their progress onto
            ' it.
            pgbProceso1.Maximum = 5
            pgbProceso2.Maximum = 5
            pgbProceso1.Value = 0
            pgbProceso2.Value = 0
            Dim dts As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Dim campos As String = "orden,folio,tipodoc,idprodu01,seriedoc"
                Dim tblmaestra As String = "planea_produccion"
                ' Measures the field list, table name and filter together. With free selection
                ' each chosen folio adds a long OR term, so this length grows with lsbDestino.
                ' Over 1969 characters the run stops with a message and unlocks the form.
                Dim dats As String = campos + tblmaestra + cWhere
                If dats.Length > 1969 Then
                    MsgBox("Son demasiados elementos selecionados para realizar el reporte... Disminuya elementos en el destino")
                    pnlProceso.Visible = False
                    pnlMenu.Enabled = True
                    grbproceso.Enabled = True
                    Exit Sub
                End If
                ' Columns of dts are 0 orden, 1 folio, 2 tipodoc, 3 idprodu01 and 4 seriedoc. Each
                ' row is one top-level order (seccion=1, padre='0').
                dts = iCLSdevuelveDts.DevuelveDTS(campos, tblmaestra, cWhere, 0).Tables(0)

            Else
                dts = iCLSdevuelveDts.DevuelveDTS("orden,folio,tipodoc,idprodu01,seriedoc", "planea_produccion", cWhere, 0).Tables(0)
            End If
            ' Zero-pads single-digit totals, so 7 rows shows "07" and 12 shows "12". The counter
            ' inside the loop uses the same rule.
            If dts.Rows.Count < 10 Then
                lblTotal.Text = "0" & dts.Rows.Count
            Else
                lblTotal.Text = dts.Rows.Count
            End If
            ' The three lists collect "folio-->product name" lines per category. They are not
            ' reset per order, so they cover the whole run.
            Dim cFAltas As String = Nothing
            Dim cNCerradas As String = Nothing
            Dim cSinEntregas As String = Nothing
            ' One pass per top-level order; all costing and the closing flags for that order
            ' happen inside.
            For ccvc As Integer = 0 To dts.Rows.Count - 1
                If ccvc + 1 < 10 Then
                    lblContador.Text = "0" & (ccvc + 1)
                Else
                    lblContador.Text = ccvc + 1
                End If
                Dim dtBus As DataTable
                ' Loads every row of the same order with seccion below 3, highest SUBGRUPO first.
                ' Columns: 0 codigo, 1 orden, 2 folio, 3 tipodoc, 4 idprodu01, 5 cnombrep01, 6
                ' ent_prod, 7 ident, 8 seriedoc, 9 SUBGRUPO.
                dtBus = iCLSdevuelveDts.DevuelveDTS("codigo,orden,folio,tipodoc,idprodu01,cnombrep01,ent_prod,ident,seriedoc,SUBGRUPO", "planea_produccion", "where orden=" & dts(ccvc).Item(0).ToString & " and tipodoc='" & dts(ccvc).Item(2).ToString & "' and folio='" & dts(ccvc).Item(1).ToString & "' and seriedoc='" & dts(ccvc).Item(4) & "' and seccion<3 order by SUBGRUPO desc", 0).Tables(0)
                ' Maps the order index onto 0..5; the Double quotient is rounded when assigned to
                ' Integer. With 3 orders, the first gives 5/3 = 1.67 → 2, the second 10/3 = 3.33 →
                ' 3 and the last 5.
                Dim avance1 As Integer = (((ccvc + 1) * 5) / dts.Rows.Count)
                pgbProceso1.Value = avance1
                ' campos records the outcome of the last row handled: 0 costed, 1 no deliveries, 2
                ' entry movement not in state "1", 3 no material cost. Only its final value,
                ' together with cFAltas, decides whether the order is flagged closed.
                Dim campos As Byte = 0
                For h As Integer = 0 To dtBus.Rows.Count - 1
                    ' Only rows whose delivered quantity is above zero are costed, and the rest
                    ' are listed in cSinEntregas. This also keeps ent_prod from being a zero
                    ' divisor in the unit-cost divisions below.
                    If CDbl(dtBus(h).Item(6)) > 0 Then
                        Dim dTBB As DataTable
                        ' Child rows of the current row (padre equals its ident) within the same
                        ' order. Columns: 0 ident, 1 salida_act, 2 idprodu01, 3 seccion, 4
                        ' proceso, 5 cantidad.
                        dTBB = iCLSdevuelveDts.DevuelveDTS("ident,salida_act,idprodu01,seccion,proceso,cantidad", "planea_produccion", "where padre='" & dtBus(h).Item(7) & "' and orden=" & dts(ccvc).Item(0).ToString & " and tipodoc='" & dts(ccvc).Item(2).ToString & "' and folio='" & dts(ccvc).Item(1).ToString & "' and seriedoc='" & dts(ccvc).Item(4).ToString & "'", 0).Tables(0)
                        Dim conseri As String
                        ' Suffix used to rebuild the order text with its series: seriedoc "B"
                        ' gives "_B", and a blank series gives nothing.
                        If Not dtBus(h).Item(8).ToString.Trim = "" Then
                            conseri = "_" + dtBus(h).Item(8).ToString.Trim
                        Else
                            conseri = ""
                        End If
                        ' Same 0..5 mapping for the row index within the order; with 4 rows the
                        ' first gives 5/4 = 1.25 → 1.
                        Dim avance2 As Integer = (((h + 1) * 5) / dtBus.Rows.Count)
                        pgbProceso2.Value = avance2
                        ' Per-row accumulators: tc is the child quantity used as a multiplier,
                        ' costo3 and costoentrada sum material costs, and costo4 sums cmem values.
                        ' costo2 fixes the reference time for the historical cost lookups.
                        Dim tc As Double = 0
                        Dim decimales As Integer = OdbConnection.iDecimalesUnidades
                        Dim costo1 As Double = 0
                        Dim costo2 As Date = Now
                        Dim costo3 As Double = 0
                        Dim costo4 As Double = 0
                        ' Order text with series for this row; orden 12, folio "A1", tipodoc "OP"
                        ' and series "B" give "12A1->OP_B". It is the key for entry movements
                        ' (text extra field), tblmovcostos and tblprorrateoop.
                        Dim consecutivo As String = dtBus(h).Item(1).ToString.Trim + dtBus(h).Item(2).ToString.Trim + "->" + dtBus(h).Item(3).ToString.Trim + conseri
                        Dim costoentrada As Double = 0
                        For k As Integer = 0 To dTBB.Rows.Count - 1
                            ' The quantity basis is cantidad when rdbReal is checked, otherwise
                            ' salida_act. FormatNumber rounds it to the configured unit decimals,
                            ' and the text converts back to Double.
                            If rdbReal.Checked Then
                                tc = FormatNumber(dTBB(k).Item(5), decimales)
                            Else
                                tc = FormatNumber(dTBB(k).Item(1), decimales)
                            End If
                            Dim cmem As String = "0"
                            ' Children with seccion 3 are not summed into the material cost, but
                            ' their cost still flows into pymerr. Their cost is stored per entry
                            ' movement in tblmovcostos, and they always use cantidad as the
                            ' quantity.
                            If dTBB(k).Item(3) = 3 Then
                                tc = FormatNumber(dTBB(k).Item(5), decimales)
                                ' The part of proceso after its first hyphen selects the cost
                                ' source, e.g. "PROD-1" yields "1". With no hyphen, IndexOf
                                ' returns -1 and the whole text is compared.
                                Dim cadena As String = dTBB(k).Item(4).ToString.Trim
                                Dim costoMoneda As String
                                Dim dtMovEnt As DataTable
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Entry movements of the parent product for this order: type
                                    ' 32 documents whose movement text equals consecutivo,
                                    ' excluding those marked 'DEV', newest folio first. Column 0
                                    ' is the document id and 1 the movement id.
                                    dtMovEnt = iCLSdevuelveDts.DevuelveDTS("mgw10008.ciddocum01,mgw10010.cidmovim01", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE mgw10010.ctextoex01='" & consecutivo & "' AND mgw10008.ciddocum02=32 AND cidprodu01=" & dtBus(h).Item(4) & "and mgw10010.ctextoex02<>'DEV' ORDER BY cfolio desc", 0).Tables(0)
                                Else
                                    dtMovEnt = iCLSdevuelveDts.DevuelveDTS("M8.CIDDOCUMENTO,M10.cidmovimiento", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO", "WHERE M10.CTEXTOEXTRA1 ='" & consecutivo & "' AND M8.CIDDOCUMENTODE=32 AND CIDPRODUCTO=" & dtBus(h).Item(4) & "and M10.ctextoextra2<>'DEV' ORDER BY cfolio desc", 0).Tables(0)
                                End If
                                ' PROD-1 and PROD-2 are stored with tipo 'SP' and priced from
                                ' tblmonext. Every other seccion 3 process is stored as 'SA' and
                                ' priced from the product's standard cost.
                                If dTBB(k).Item(4).ToString.Trim = "PROD-1" Or dTBB(k).Item(4).ToString.Trim = "PROD-2" Then
                                    If cadena.Substring(cadena.IndexOf("-") + 1) = "1" Then
                                        ' Takes the latest amount (highest idMonto) for the child
                                        ' product, and a "NULL" result counts as zero. The cost is
                                        ' tc × amount × delivered quantity, e.g. tc 2, amount 10
                                        ' and ent_prod 5 give 100.
                                        costoMoneda = iCLSdevuelveDts.DevuelveValor("top 1 monto", "tblmonext", "where idgtoext=" & dTBB(k).Item(2) & "order by idMonto desc", "S").Trim
                                        If costoMoneda = "NULL" Then costoMoneda = "0"
                                        costo1 = tc * CDbl(costoMoneda) * CDbl(dtBus(h).Item(6))
                                    Else
                                        ' Any other suffix takes the rounded quantity itself as
                                        ' the cost.
                                        costo1 = tc
                                    End If
                                    ' Unit cost per delivered unit; with the example above, 100 /
                                    ' 5 = 20.
                                    Dim costoUnit As Double = costo1 / CDbl(dtBus(h).Item(6))
                                    For xa As Integer = 0 To dtMovEnt.Rows.Count - 1
                                        Dim cantidad As Double = CDbl(dtBus(h).Item(6))
                                        ' Builds MM/dd/yyyy text with zero-padded month and day,
                                        ' so month 3 and day 5 give "03/05/" followed by the year.
                                        Dim fecha As String = IIf(Now.Month < 10, "0" & Now.Month, Now.Month) & "/" & IIf(Now.Day < 10, "0" & Now.Day, Now.Day) & "/" & Now.Year
                                        ' Upsert keyed by order, child product, tipo SP, document
                                        ' and movement. A result other than "NULL" means the row
                                        ' exists, so only its cost is updated; otherwise a new row
                                        ' is inserted with concepto '99'.
                                        If iCLSdevuelveDts.DevuelveValor("ordprod", "tblmovcostos", "WHERE ordprod='" & consecutivo & "' and idprodu01=" & dTBB(k).Item(2) & " and tipo='SP' and iddocto=" & dtMovEnt(xa).Item(0) & " and idmovim=" & dtMovEnt(xa).Item(1), "S") <> "NULL" Then
                                            iClsManttoTablas.operacion("UPDATE tblmovcostos SET costo=" & costoUnit & "WHERE ordprod='" & consecutivo & "' and idprodu01=" & dTBB(k).Item(2) & " and tipo='SP' and iddocto=" & dtMovEnt(xa).Item(0) & " and idmovim=" & dtMovEnt(xa).Item(1))
                                        Else
                                            iClsManttoTablas.operacion("insert into tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,TIPO)values('" & consecutivo & "'," & costoUnit & "," & dTBB(k).Item(2).ToString.Trim & "," & dtMovEnt(xa).Item(0) & "," & cantidad & "," & dtMovEnt(xa).Item(1) & ",'" & fecha & "','99','SP')")
                                        End If
                                    Next
                                Else
                                    ' Standard cost of the child product from the table of the
                                    ' active back end; the third back end reads CostPrice from
                                    ' orgProduct.
                                    If cadena.Substring(cadena.IndexOf("-") + 1) = "1" Then
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            costoMoneda = iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "mgw10005", "WHERE cidprodu01=" & dTBB(k).Item(2), "S").Trim
                                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                            costoMoneda = iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "where CIDPRODUCTO=" & dTBB(k).Item(2), "S").Trim
                                        Else
                                            costoMoneda = iCLSdevuelveDts.DevuelveValor("CostPrice", "orgProduct", "where ProductID=" & dTBB(k).Item(2), "S").Trim
                                        End If
                                        ' Rounded to the unit decimals, unlike the SP branch; e.g.
                                        ' tc 3, standard cost 4.5 and ent_prod 2 give 27.
                                        costo1 = FormatNumber(tc * CDbl(costoMoneda) * CDbl(dtBus(h).Item(6)), decimales)
                                    Else
                                        costo1 = tc
                                    End If
                                    Dim costoUnit As Double = costo1 / CDbl(dtBus(h).Item(6))
                                    ' A NaN quotient is stored as 0 instead of being written to
                                    ' tblmovcostos.
                                    If Double.IsNaN(costoUnit) Then costoUnit = 0
                                    For xa As Integer = 0 To dtMovEnt.Rows.Count - 1
                                        Dim cantidad As Double = CDbl(dtBus(h).Item(6))
                                        Dim fecha As String = IIf(Now.Month < 10, "0" & Now.Month, Now.Month) & "/" & IIf(Now.Day < 10, "0" & Now.Day, Now.Day) & "/" & Now.Year
                                        ' Same upsert as the SP branch, but keyed and inserted
                                        ' with tipo 'SA'.
                                        If iCLSdevuelveDts.DevuelveValor("ordprod", "tblmovcostos", "WHERE ordprod='" & consecutivo & "' and idprodu01=" & dTBB(k).Item(2) & " and tipo='SA' and iddocto=" & dtMovEnt(xa).Item(0) & " and idmovim=" & dtMovEnt(xa).Item(1), "S") <> "NULL" Then
                                            iClsManttoTablas.operacion("UPDATE tblmovcostos SET costo=" & costoUnit & "WHERE ordprod='" & consecutivo & "' and idprodu01=" & dTBB(k).Item(2) & " and tipo='SA' and iddocto=" & dtMovEnt(xa).Item(0) & " and idmovim=" & dtMovEnt(xa).Item(1))
                                        Else
                                            iClsManttoTablas.operacion("insert into tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,TIPO)values('" & consecutivo & "'," & costoUnit & "," & dTBB(k).Item(2).ToString.Trim & "," & dtMovEnt(xa).Item(0) & "," & cantidad & "," & dtMovEnt(xa).Item(1) & ",'" & fecha & "','99','SA')")
                                        End If
                                    Next
                                End If
                            Else
                                ' Material children take their cost by mode: rdbReal uses a
                                ' per-product cost, and rdbMov derives it from the movements
                                ' tagged with this order.
                                If rdbReal.Checked Then
                                    ' The two SDK back ends get the direct cost from
                                    ' iClsFuncionesTK.dCostoDir with an empty warehouse and
                                    ' "CostoProm". The third uses sdk_pro.GetProductCost, and both
                                    ' results are rounded to the unit decimals.
                                    Dim entrada As Boolean = OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"
                                    If entrada Then
                                        Dim cBodega As String = ""
                                        Dim cidprodu As String = dTBB(k).Item(2).ToString.Trim
                                        ' Order text built from the dts columns without trimming,
                                        ' unlike consecutivo.
                                        Dim consecutivot As String = dts(ccvc).Item(0).ToString & dts(ccvc).Item(1).ToString & "->" & dts(ccvc).Item(2).ToString & conseri
                                        Dim ccoddocto As String = "CostoProm"
                                        costo1 = FormatNumber(iClsFuncionesTK.dCostoDir(cBodega, cidprodu, consecutivot, ccoddocto), decimales)
                                    Else
                                        costo1 = FormatNumber(sdk_pro.GetProductCost(CInt(dTBB(k).Item(2))), decimales)
                                    End If
                                ElseIf rdbMov.Checked Then
                                    Dim costomov As String = Nothing
                                    Dim costomp As Double = 0
                                    ' Trimmed order text with series, used to find the movements
                                    ' tagged with this order.
                                    Dim ordprodMov As String = dts(ccvc).Item(0).ToString.Trim & dts(ccvc).Item(1).ToString.Trim & "->" & dts(ccvc).Item(2).ToString.Trim & conseri
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' A positive sum means the child appears as idprodp in
                                        ' sustitucionmulti. Its cost is then the total of the
                                        ' substitute products (idprodh) on type 33 documents, and
                                        ' tc is set to 1 so that total is not multiplied again.
                                        Dim numsust As String = iCLSdevuelveDts.DevuelveValor("sum(idprodp) as total", "sustitucionmulti", "where idprodp=" & dTBB(k).Item(2).ToString.Trim, "S")
                                        ' An empty or "NULL" sum is treated as having no
                                        ' substitutes.
                                        If numsust = "" Or numsust = "NULL" Then numsust = 0
                                        If CInt(numsust) > 0 Then
                                            costomov = iCLSdevuelveDts.DevuelveValor("sum(ccostoca01*CUNIDADES) costo", "mgw10010 INNER JOIN sustitucionmulti ON mgw10010.cidprodu01=sustitucionmulti.idprodh", "WHERE ctextoex01='" & ordprodMov & "' and idprodp=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocum02=33", "S")
                                            tc = 1
                                        Else
                                            ' costomp is the cost × units of type 32 entries
                                            ' tagged 'DEV' for this child; it is subtracted from
                                            ' the movement cost further down.
                                            costomp = CDbl(iCLSdevuelveDts.DevuelveValor("sum(cunidades*ccostoca01)", "mgw10010", "where ctextoex01='" & ordprodMov & "' and cidprodu01=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocum02=32 and ctextoex02='DEV'", "I"))
                                            ' True when the product's control field is not 4, in
                                            ' which case the cost comes straight from movement
                                            ' cost × units. With 4, it comes from the
                                            ' serial-number tables joined to the movements.
                                            Dim CONTROLCANTIDAD As Boolean = If(iCLSdevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where cidprodu01=" & dTBB(k).Item(2), "I") = 4, 1, 0) = 0
                                            Dim costoventa As String
                                            If CONTROLCANTIDAD Then
                                                costoventa = iCLSdevuelveDts.DevuelveValor("sum(ccostoca01*cunidades) costo", "mgw10010", "WHERE ctextoex01='" & ordprodMov & "' and cidprodu01=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocum02=33", "S")
                                            Else
                                                costoventa = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES*CCOSTO) costo", "mgw10010 M10 inner join mgw10036 M36 on M10.CIDMOVIM01=M36.CIDMOV01 inner join mgw10032 M32 on M36.CIDSERIE=M32.CIDSERIE", "where ctextoex01='" & ordprodMov & "' and M10.cidprodu01=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocum02=33", "S")
                                            End If
                                            ' Units on the same type 33 movements; cost divided by
                                            ' units gives an average unit cost, e.g. 150 over 10
                                            ' units gives 15. tc keeps the child quantity in this
                                            ' path, so the later scaling multiplies the average by
                                            ' it.
                                            Dim cunidadesventa As String = iCLSdevuelveDts.DevuelveValor("sum(cunidades) unidades", "mgw10010", "WHERE ctextoex01='" & ordprodMov & "' and cidprodu01=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocum02=33", "S")
                                            If cunidadesventa = "NULL" Or cunidadesventa = "" Then cunidadesventa = "0"
                                            If costoventa = "NULL" Or costoventa = "" Then costoventa = "0"
                                            ' Only a positive cost is used; otherwise costomov
                                            ' stays Nothing and counts as no cost below.
                                            If CDbl(costoventa) > 0 Then
                                                costomov = CStr(CDbl(costoventa) / CDbl(cunidadesventa))
                                            End If
                                        End If
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        ' Same substitute test as the xBase branch, run against
                                        ' the adm tables.
                                        Dim numsust As String = iCLSdevuelveDts.DevuelveValor("sum(idprodp) as total", "sustitucionmulti", "where idprodp=" & dTBB(k).Item(2).ToString.Trim, "S")
                                        If numsust = "" Or numsust = "NULL" Then numsust = 0
                                        If CInt(numsust) > 0 Then
                                            ' With substitutes, the total cost of the substitute
                                            ' products on type 33 movements is used and tc becomes
                                            ' 1.
                                            costomov = iCLSdevuelveDts.DevuelveValor("sum(ccostocapturado*CUNIDADES) costo", "admMovimientos inner join sustitucionmulti on admMovimientos.CIDPRODUCTO=sustitucionmulti.idprodh", "where ctextoextra1='" & ordprodMov & "' and idprodp=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocumentode=33", "S")
                                            tc = 1
                                        Else
                                            ' Cost of the 'DEV' entries for this child, subtracted
                                            ' later as in the xBase branch.
                                            costomp = CDbl(iCLSdevuelveDts.DevuelveValor("sum(cunidades*CCOSTOCAPTURADO)", "admMovimientos", "where ctextoextra1='" & ordprodMov & "' and cidproducto=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocumentode=32 and CTEXTOEXTRA2='DEV'", "I"))
                                            Dim CONTROLCANTIDAD As Boolean = If(iCLSdevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admproductos", "where cidproducto=" & dTBB(k).Item(2), "I") = 4, 1, 0) = 0
                                            If CONTROLCANTIDAD Then
                                                ' When control is not 4, movements are found through
                                                ' tblplaneamov by the child's ident rather than by
                                                ' order text.
                                                costomov = iCLSdevuelveDts.DevuelveValor("sum(cunidades * CCOSTOCAPTURADO)  costo", "admMovimientos m10 inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "where PM.idplanea=" & dTBB(k).Item(0) & " AND ciddocumentode=33", "S")
                                            Else
                                                ' When control is 4, series costs are limited to
                                                ' movements whose CIMPORTEEXTRA4 equals the row's
                                                ' SUBGRUPO.
                                                costomov = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES*CCOSTO) costo", "admMovimientos M10 inner join admMovimientosSerie M36 on M10.CIDMOVIMIENTO=M36.CIDMOVIMIENTO inner join admNumerosSerie M32 on M36.CIDSERIE=M32.CIDSERIE", "where ctextoextra1='" & ordprodMov & "' and M10.cidproducto=" & dTBB(k).Item(2).ToString.Trim & " AND ciddocumentode=33 and CIMPORTEEXTRA4=" & dtBus(h).Item(9), "S")
                                            End If
                                            ' In this back end costomov is a total in both paths,
                                            ' so tc is 1 and the later scaling leaves it
                                            ' unchanged.
                                            tc = 1
                                        End If
                                    Else
                                        ' Third back end: costs come from the items of type 17
                                        ' documents linked by lote to the order text. With
                                        ' substitutes the CostPrice values are summed; otherwise
                                        ' they are averaged over the matching items, and tc keeps
                                        ' the child quantity.
                                        Dim numsust As String = iCLSdevuelveDts.DevuelveValor("sum(idprodp) as total", "sustitucionmulti", "where idprodp=" & dTBB(k).Item(2).ToString.Trim, "S")
                                        If numsust = "" Or numsust = "NULL" Then numsust = 0
                                        If CInt(numsust) > 0 Then
                                            costomov = iCLSdevuelveDts.DevuelveValor("sum(CostPrice) costo", "docDocumentItem di inner join sustitucionmulti sm on di.ProductID=sm.idprodh inner join documentos planea_produccion dpp on di.DocumentID = dpp.idDocumento", "where dpp.lote='" & ordprodMov & "' and sm.idprodp=" & dTBB(k).Item(2).ToString.Trim & " AND dpp.tipoDocumento=17", "S")
                                        Else
                                            costomov = iCLSdevuelveDts.DevuelveValor("avg(CostPrice) costo", "docDocumentItem di inner join documentos planea_produccion dpp on di.DocumentID = dpp.idDocumento", "where dpp.lote='" & ordprodMov & "' and di.ProductID=" & dTBB(k).Item(2).ToString.Trim & " AND dpp.tipoDocumento=17", "S")
                                        End If
                                    End If
                                    ' Nothing compares equal to "" in VB string comparison, so an
                                    ' unset costomov also yields zero cost. Otherwise the 'DEV'
                                    ' cost is subtracted, e.g. 150 − 30 = 120.
                                    If costomov = "NULL" Or costomov = "" Then
                                        costo1 = 0
                                    Else
                                        costo1 = FormatNumber(CDbl(costomov) - costomp, decimales)
                                    End If
                                End If
                                ' cfactor is set to "NULL" just above, so the cost is scaled by
                                ' tc. A unit cost of 12.5 with tc 4 becomes 50, while a total with
                                ' tc 1 stays unchanged.
                                Dim cfactor As String = "NULL"
                                If cfactor <> "NULL" Then
                                    costo1 *= CDbl(cfactor) * tc
                                Else
                                    costo1 = tc * costo1
                                End If
                                ' costo3 feeds the per-unit material cost stored on the 'MP' rows,
                                ' and costoentrada decides whether the row is costed at all.
                                costo3 = costo3 + costo1
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    cmem = "0"
                                Else
                                    cmem = "0"
                                End If
                                If cmem = "NULL" Or cmem = "" Then cmem = "0"
                                costoentrada = costoentrada + costo1
                            End If
                            ' pymerr gets the cost of every child, seccion 3 ones included, while
                            ' costo3 holds only the material part.
                            costo4 = costo4 + CDbl(cmem)
                            pymerr = pymerr + costo1
                        Next
                        ' Series part of the SQL expression, added only when the order text
                        ' carries a series.
                        Dim conserie As String
                        If consecutivo.Contains("_") Then
                            conserie = "+'_'+seriedoc"
                        Else
                            conserie = ""
                        End If
                        Dim dtp As DataTable
                        ' Process and mold data of the parent product in this order; llenaLista
                        ' loads it before costProd is called.
                        dtp = iCLSdevuelveDts.DevuelveDTS("planea_produccion.proceso,id_molde,idprodu01,pxhora,rechumano",
                                                          "planea_produccion INNER JOIN moldes ON planea_produccion.molde=moldes.codigo_m",
                                                          "WHERE RTRIM(LTRIM(STR(orden,50)+folio)+'->'+tipodoc" + conserie + ")='" + consecutivo + "' AND seccion=1 AND idprodu01=" + dtBus(h).Item(4).ToString.Trim, 0).Tables(0)
                        ' Process costs are added only when the material cost is positive and the
                        ' process data was found. costProd is called with 0 and then 1 as its
                        ' second argument, and both results are added to pymerr.
                        If costoentrada > 0 Then
                            If dtp.Rows.Count > 0 Then
                                iClsFuncionesTK.llenaLista(dtp)
                                Dim tprocesos As Double = 0
                                tprocesos = iClsFuncionesTK.costoProd("procesos.clave='" + dtp(0).Item(0).ToString.Trim + "'", 0, 1, decimales)
                                pymerr = pymerr + tprocesos
                                tprocesos = iClsFuncionesTK.costoProd("procesos.clave='" + dtp(0).Item(0).ToString.Trim + "'", 1, 1, decimales)
                                pymerr = pymerr + tprocesos
                            End If
                        End If
                        ' Order text without series, used only in the summary messages.
                        Dim consecuentejem As String = dtBus(h).Item(1).ToString.Trim + dtBus(h).Item(2).ToString.Trim + "->" + dtBus(h).Item(3).ToString.Trim
                        ' A row whose material cost is not positive is listed in cFAltas, and none
                        ' of its movements is touched.
                        If costoentrada > 0 Then
                            Dim cod_op_nota As DataTable
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Entry movements of the parent product. Columns: 0 movement id, 1
                                ' captured cost, 2 document id, 3 units, 4 document date. The adm
                                ' branch finds them through tblplaneamov by the row's ident, and
                                ' the third back end selects only four columns from type 16
                                ' documents found by lote.
                                cod_op_nota = iCLSdevuelveDts.DevuelveDTS("cidmovim01,CCOSTOCA01,mgw10008.ciddocum01,CUNIDADES,M8.CFECHA", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE mgw10010.ctextoex01='" & consecutivo & "' AND mgw10008.ciddocum02=32 AND cidprodu01=" & dtBus(h).Item(4) & "and mgw10010.ctextoex02<>'DEV' ORDER BY cfolio desc", 0).Tables(0)
                            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                cod_op_nota = iCLSdevuelveDts.DevuelveDTS("CIDMOVIMIENTO,CCOSTOCAPTURADO,M8.CIDDOCUMENTO,CUNIDADES,M8.CFECHA", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "WHERE PM.idplanea=" & dtBus(h).Item(7) & " AND M8.CIDDOCUMENTODE=32 and M10.ctextoextra2<>'DEV' ORDER BY cfolio desc", 0).Tables(0)
                            Else
                                cod_op_nota = iCLSdevuelveDts.DevuelveDTS("di.DocumentItemID,di.CostPrice,d.DocumentID,di.Quantity", "docDocument d INNER JOIN docDocumentItem di ON d.DocumentID=di.DocumentID inner join documentos planea_produccion dpp on d.DocumentID = dpp.idDocumento", "WHERE dpp.lote ='" & consecutivo & "' AND dpp.tipoDocumento=16 AND di.ProductID=" & dtBus(h).Item(4) & " /*and M10.ctextoextra2<>'DEV'*/ ORDER BY d.DocumentID desc", 0).Tables(0)
                            End If
                            Dim ret As Integer = 0
                            If costo4 > 0 Then
                                If cod_op_nota.Rows.Count > 0 Then
                                    costo4 = costo4 / cod_op_nota.Rows.Count
                                End If
                            End If
                            ' One pass per entry movement; campos is reset here, so the last
                            ' movement's outcome sets the row status.
                            For f As Integer = 0 To cod_op_nota.Rows.Count - 1
                                campos = 0
                                Dim ifolio As Integer
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Folio of the entry document, used with the order text to
                                    ' find prorated adjustments.
                                    ifolio = iCLSdevuelveDts.DevuelveValor("cfolio", "mgw10008", "WHERE ciddocum01=" & cod_op_nota(f).Item(2), "I")
                                Else
                                    ifolio = iCLSdevuelveDts.DevuelveValor("cfolio", "admDocumentos", "WHERE CIDDOCUMENTO=" & cod_op_nota(f).Item(2), "I")
                                End If

                                Dim rundosred As String
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Sums costonue − costoant from tblprorrateoop for this order
                                    ' and folio. The xBase branch rounds in SQL and matches idmov
                                    ' against the document id; the others match it against the
                                    ' movement id.
                                    rundosred = iCLSdevuelveDts.DevuelveValor("ROUND(sum(costonue-costoant)," & CStr(OdbConnection.iDecimalesUnidades) & ") totaluni", "tblprorrateoop", "where ordprod='" & consecutivo & "' and foliodocto=" & ifolio & " and idmov=" & cod_op_nota(f).Item(2), "S")
                                Else
                                    rundosred = iCLSdevuelveDts.DevuelveValor("sum((costonue-costoant)) totaluni", "tblprorrateoop", "where ordprod='" & consecutivo & "' and foliodocto=" & ifolio & " and idmov=" & cod_op_nota(f).Item(0), "S")
                                End If
                                Dim cprodkey As String = "0"
                                Dim tpsubproducto As Double
                                ' An empty or "NULL" result means no adjustment. Otherwise
                                ' cprodkey is resolved so the adjustment is applied only to the
                                ' product it belongs to.
                                If rundosred = "" Or rundosred = "NULL" Then
                                    tpsubproducto = 0
                                Else
                                    tpsubproducto = CDbl(rundosred)
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' Product id whose code appears in tblprorrateoop for this
                                        ' order, looked up in each back end's product table.
                                        cprodkey = iCLSdevuelveDts.DevuelveValor("cidprodu01", "tblprorrateoop inner join mgw10005 on tblprorrateoop.codigo=mgw10005.ccodigop01", "where ordprod='" + consecutivo + "'", "S")
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        cprodkey = iCLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "tblprorrateoop inner join admproductos on tblprorrateoop.codigo=admProductos.CCODIGOPRODUCTO", "where ordprod='" + consecutivo + "'", "S")
                                    Else
                                        cprodkey = iCLSdevuelveDts.DevuelveValor("ProductID", "tblprorrateoop inner join orgProduct on tblprorrateoop.codigo=orgProduct.ProductKey", "where ordprod='" + consecutivo + "'", "S")
                                    End If
                                End If
                                ' The document's printed flag is set to 0 before the entry is
                                ' changed, and back to 1 only when the last SDK code is 0. The
                                ' third back end skips both updates.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=0 WHERE ciddocum01=" & cod_op_nota(f).Item(2))
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=0 WHERE CIDDOCUMENTO=" & cod_op_nota(f).Item(2))
                                End If

                                ' costosalida is the divisor for the new unit cost: the delivered
                                ' quantity, less costo4 when costo4 is positive.
                                Dim costosalida As Double = 0
                                If costo4 > 0 Then
                                    costosalida = CDbl(dtBus(h).Item(6)) - costo4
                                Else
                                    costosalida = CDbl(dtBus(h).Item(6))
                                End If
                                Dim cstfactrnvo As Double
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Cost of subproducts delivered on this order: type 32
                                    ' entries, not 'DEV', of any product that subproducto lists as
                                    ' a child of the parent. It is subtracted from pymerr, which
                                    ' leaves it out of the main product's unit cost.
                                    cstfactrnvo = CDbl(iCLSdevuelveDts.DevuelveValor("sum(CCOSTOCA01*CUNIDADES)", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "where mgw10010.ctextoex01='" & consecutivo & "' AND mgw10008.ciddocum02=32 and mgw10010.ctextoex02<>'DEV' AND cidprodu01 in (select idprodhijo from subproducto where idprodpadr=" & dtBus(h).Item(4) & ")", "I"))
                                Else
                                    cstfactrnvo = CDbl(iCLSdevuelveDts.DevuelveValor("sum(CCOSTOCAPTURADO*CUNIDADES)", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO", "WHERE M10.CTEXTOEXTRA1 ='" & consecutivo & "' AND M8.CIDDOCUMENTODE=32 and M10.ctextoextra2<>'DEV' AND CIDPRODUCTO in (select idprodhijo from subproducto where idprodpadr=" & dtBus(h).Item(4) & ")", "I"))
                                End If
                                ' New unit cost of the main product is (child and process costs −
                                ' subproduct cost) ÷ delivered quantity, e.g. (1000 − 100) / 30 =
                                ' 30. It is kept as text because it is passed to the SDK and
                                ' spliced into SQL.
                                Dim costonuevo As String = CStr((pymerr - cstfactrnvo) / costosalida)
                                ' Average material cost per delivered unit, stored on the 'MP'
                                ' rows of tblmovcostos; e.g. costo3 600 over 30 units gives 20.
                                Dim cosotot As Double = costo3 / CDbl(dtBus(h).Item(6))
                                Dim idmov As String = CStr(cod_op_nota(f).Item(0))
                                ' The prorated adjustment is added only when it belongs to this
                                ' row's product, e.g. 30 + 2.5 = 32.5.
                                If tpsubproducto > 0 Then
                                    If cprodkey = dtBus(h).Item(4) Then
                                        costonuevo = CStr(CDbl(costonuevo) + tpsubproducto)
                                    End If
                                End If
                                ' State of the entry movement's document, read from each back
                                ' end's document header.
                                Dim cEstado As String
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    cEstado = iCLSdevuelveDts.DevuelveValor("cestadoc01", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE cidmovim01=" + idmov, "S").Trim
                                Else
                                    cEstado = iCLSdevuelveDts.DevuelveValor("CESTADOCONTABLE", "admDocumentos inner join admMovimientos on admDocumentos.CIDDOCUMENTO=admMovimientos.CIDDOCUMENTO", "where CIDMOVIMIENTO=" + idmov, "S").Trim
                                End If
                                ' Only state "1" lets the movement be recosted. Any other state
                                ' lists the row in cNCerradas, which is reported as orders whose
                                ' delivery movements are already accounted.
                                If cEstado = "1" Then
                                    campos = 0
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        ' Writes the new cost to the entry movement; ret keeps the
                                        ' SDK return code, which is checked after the exit
                                        ' movements.
                                        ret = SDK_ADMW.fModificaCostoEntrada(idmov, costonuevo)
                                        Dim ccod As String = CStr(cod_op_nota(f).Item(4))
                                        Dim cprodce As String = iCLSdevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & dtBus(h).Item(4), "S")
                                        ' Recosts the parent product by code for the month and
                                        ' year of the entry document. ccod is the document date as
                                        ' text; in a dd/MM/yyyy layout, Substring(3,2) is the
                                        ' month and Substring(6,4) the year. A non-zero result
                                        ' only shows a message, and processing continues.
                                        Dim recostprod As Long = SDK_ADMW.fRecosteoProducto(cprodce, CInt(ccod.Substring(6, 4)), CInt(ccod.Substring(3, 2)), "", "", "", "", "", "", "", 1, 1)
                                        If recostprod <> 0 Then
                                            MsgBox("Error recosteo")
                                        End If
                                        ' Exit movements (type 33 documents) of the parent product
                                        ' for this order; they receive the sale-side cost below.
                                        ' The adm branch finds them through tblplaneamov by the
                                        ' row's ident.
                                        Dim dtmm As DataTable
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            dtmm = iCLSdevuelveDts.DevuelveDTS("cidmovim01,CCOSTOCA01,mgw10008.ciddocum01,CUNIDADES", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE mgw10010.ctextoex01='" & consecutivo & "' AND mgw10008.ciddocum02=33 AND cidprodu01=" & dtBus(h).Item(4) & "and mgw10010.ctextoex02<>'DEV' ORDER BY cfolio desc", 0).Tables(0)
                                        Else
                                            dtmm = iCLSdevuelveDts.DevuelveDTS("CIDMOVIMIENTO,CCOSTOCAPTURADO,M8.CIDDOCUMENTO,CUNIDADES", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "WHERE PM.idplanea=" & dtBus(h).Item(7) & " and M8.CIDDOCUMENTODE=33 and M10.ctextoextra2<>'DEV' ORDER BY cfolio desc", 0).Tables(0)
                                        End If
                                        ' trelacpmp is the product's costing-method field and
                                        ' crespectofil its control field; together they pick where
                                        ' costovta comes from.
                                        Dim trelacpmp As Integer
                                        Dim crespectofil As Integer
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            trelacpmp = CInt(iCLSdevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "WHERE cidprodu01=" & dtBus(h).Item(4), "I").Trim)
                                            crespectofil = CInt(iCLSdevuelveDts.DevuelveValor("ccontrol01", "Mgw10005", "WHERE cidprodu01=" & dtBus(h).Item(4), "I").Trim)
                                        Else
                                            trelacpmp = CInt(iCLSdevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CIDPRODUCTO=" & dtBus(h).Item(4), "I").Trim)
                                            crespectofil = CInt(iCLSdevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "WHERE CIDPRODUCTO=" & dtBus(h).Item(4), "I").Trim)
                                        End If
                                        ' Defaults to the new unit cost, so values not handled by
                                        ' the Select Case keep it.
                                        Dim costovta As Double = CDbl(costonuevo)
                                        Select Case trelacpmp
                                            ' Case 1 uses the latest historical Ccostoh for
                                            ' warehouse 0 on or before costo2, which was set to
                                            ' Now when the row started.
                                            Case 1
                                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dtBus(h).Item(4) & " AND cidalmacen=0 AND Cfechaco01<=" & costo2.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim)
                                                Else
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtBus(h).Item(4) & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & costo2.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim)
                                                End If
                                            ' Case 2 uses the historical cost for the entry
                                            ' movement's warehouse on exactly that movement's
                                            ' date.
                                            Case 2
                                                Dim fecmov As Date = CDate(iCLSdevuelveDts.DevuelveValor("CFECHA", "admMovimientos", "where CIDMOVIMIENTO=" + idmov, "S"))
                                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dtBus(h).Item(4) & " AND cidalmacen=" & iCLSdevuelveDts.DevuelveValor("cidalmacen", "mgw10010", "where cidmovim01=" + idmov, "I") & " AND Cfechaco01=" & fecmov.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim)
                                                Else
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtBus(h).Item(4) & " AND CIDALMACEN=" & iCLSdevuelveDts.DevuelveValor("CIDALMACEN", "admMovimientos", "where CIDMOVIMIENTO=" + idmov, "I") & " AND CFECHACOSTOH='" & fecmov.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim)
                                                End If

                                            ' Case 3 uses the latest last-cost value for warehouse
                                            ' 0 on or before costo2.
                                            Case 3
                                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dtBus(h).Item(4) & " AND cidalmacen=0 AND Cfechaco01<=" & costo2.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim)
                                                Else
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtBus(h).Item(4) & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & costo2.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim)
                                                End If
                                            ' Case 6 uses the cost of the serial number tied to
                                            ' the movement when control is 4, and otherwise the
                                            ' cost of the layer tied to it.
                                            Case 6
                                                If crespectofil = 4 Then
                                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                        costovta = CDbl(iCLSdevuelveDts.DevuelveValor("ccosto", "MGW10036 M36 inner join MGW10032 M32 on M36.CIDSERIE=M32.CIDSERIE", "where CIDMOVIM01=" + idmov, "I"))
                                                    Else
                                                        costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CCOSTO", "admMovimientosSerie M36 inner join admNumerosSerie M32 on M36.CIDSERIE=M32.CIDSERIE", "where CIDMOVIMIENTO=" + idmov, "I"))
                                                    End If
                                                Else
                                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                        costovta = CDbl(iCLSdevuelveDts.DevuelveValor("ccosto", "MGW10025 M25 inner join MGW10028 M28 on M25.CIDCAPA=M28.CIDCAPA", "where CIDMOVIM01=" + idmov, "I"))
                                                    Else
                                                        costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CCOSTO", "admCapasProducto M25 inner join admMovimientosCapas M28 on M25.CIDCAPA=M28.CIDCAPA", "where CIDMOVIMIENTO=" + idmov, "I"))
                                                    End If
                                                End If
                                            ' Case 7 uses the product's standard cost.
                                            Case 7
                                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dtBus(h).Item(4), "S"))
                                                Else
                                                    costovta = CDbl(iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dtBus(h).Item(4), "S"))
                                                End If
                                        End Select

                                        ' Each exit movement is located, opened for editing, given
                                        ' costovta as its captured cost and saved. ret is
                                        ' overwritten on every call, so only the last save's code
                                        ' is checked afterwards.
                                        For fv As Integer = 0 To dtmm.Rows.Count - 1
                                            Dim idMovVenta As Integer = CInt(dtmm(fv).Item(0).ToString.Trim)
                                            ret = SDK_ADMW.fBuscarIdMovimiento(idMovVenta)
                                            ret = SDK_ADMW.fEditarMovimiento()
                                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                                ret = SDK_ADMW.fSetDatoMovimiento("ccostoca01", CStr(costovta))
                                            Else
                                                ret = SDK_ADMW.fSetDatoMovimiento("CCOSTOCAPTURADO", CStr(costovta))
                                            End If
                                            ret = SDK_ADMW.fGuardaMovimiento()
                                        Next
                                    End If
                                    ' tblmovcostos is updated for every back end. 'MN' rows of
                                    ' this movement and product get the new unit cost, 'MP' rows
                                    ' of this movement get the average material cost, and both
                                    ' updates run before ret is checked.
                                    iClsManttoTablas.operacion("UPDATE tblmovcostos SET costo=" & costonuevo & " WHERE ordprod='" & consecutivo & "' and idmovim=" & idmov & " and idprodu01=" & dtBus(h).Item(4) & " and tipo='MN'")
                                    iClsManttoTablas.operacion("UPDATE tblmovcostos SET costo=" & cosotot & " WHERE ordprod='" & consecutivo & "' and idmovim=" & idmov & " and tipo='MP'")
                                    ' A non-zero SDK code shows its message, resets the bars,
                                    ' unlocks the form and leaves cerrar, so no further orders are
                                    ' processed or flagged closed.
                                    If ret <> 0 Then
                                        Funciones_Globales.MensajeError(ret)
                                        pgbProceso1.Value = 0
                                        pgbProceso2.Value = 0
                                        pnlProceso.Visible = False
                                        pnlMenu.Enabled = True
                                        grbproceso.Enabled = True
                                        Exit Sub
                                    End If
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=1 WHERE ciddocum01=" & cod_op_nota(f).Item(2))
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDDOCUMENTO=" & cod_op_nota(f).Item(2))
                                    End If
                                Else
                                    campos = 2
                                    cNCerradas = cNCerradas & consecuentejem & "-->" & dtBus(h).Item(5) & ControlChars.Cr
                                End If
                            Next
                        Else
                            campos = 3
                            cFAltas = cFAltas & consecuentejem & "-->" & dtBus(h).Item(5) & ControlChars.Cr
                        End If
                        ' Reset so the next delivered row starts its cost sum from zero.
                        pymerr = 0
                    Else
                        campos = 1
                        cSinEntregas = cSinEntregas & dtBus(h).Item(1).ToString.Trim & dtBus(h).Item(2).ToString.Trim & "->" & dtBus(h).Item(3).ToString.Trim & "-->" & dtBus(h).Item(5) & ControlChars.Cr
                    End If
                Next
                ' The order is flagged closed only when the last row left campos at 0 and cFAltas
                ' is still empty; an untouched Nothing compares equal to "". Since cFAltas is not
                ' reset per order, one row without cost keeps every later order of the run open
                ' too.
                If campos = 0 And cFAltas = "" Then
                    ' bcierrecos becomes true in each dialect (".T." or 1) and bActiva becomes 0.
                    ' llenarFiltros lists only orders whose bcierrecos is false, so closed orders
                    ' disappear after the refresh.
                    Dim sbcierre As String = "1"
                    Dim bActiva As Byte = 0
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sbcierre = ".T."
                        bActiva = 0
                    End If
                    iClsManttoTablas.operacion("UPDATE planea_produccion SET bcierrecos=" & sbcierre & ", bActiva = " & bActiva & "  WHERE orden=" & dts(ccvc).Item(0).ToString.Trim & " and folio='" & dts(ccvc).Item(1).ToString & "' and tipodoc='" & dts(ccvc).Item(2).ToString & "' and seriedoc='" & dts(ccvc).Item(4).ToString & "'")
                    ' bestatus is set to 1 in a second statement with the same order key.
                    iClsManttoTablas.operacion("UPDATE planea_produccion SET bestatus=1 WHERE orden=" & dts(ccvc).Item(0).ToString.Trim & " and folio='" & dts(ccvc).Item(1).ToString & "' and tipodoc='" & dts(ccvc).Item(2).ToString & "' and seriedoc='" & dts(ccvc).Item(4).ToString & "'")
                End If
            Next
            ' Only one summary is shown, in priority order: rows without cost, then rows with
            ' accounted movements, then rows without deliveries, then success.
            If Not cFAltas = "" Then
                MsgBox("Las siguientes OPs o Ps no se cerraron debido a que no tienen movimientos de almacén o el importe de los insumos es igual a cero:" & ControlChars.Cr & cFAltas)
            ElseIf Not cNCerradas = "" Then
                MsgBox("Las siguientes Órdenes de producción no se cerraron ya que los movimientos de entrega han sido contabilizados:" & ControlChars.Cr & cNCerradas)
            ElseIf Not cSinEntregas = "" Then
                MsgBox("Las siguientes OPs o Ps no cuenta con entregas:" & ControlChars.Cr & cSinEntregas)
            Else
                MsgBox("El proceso terminó de forma satisfactoria.", MsgBoxStyle.Information, "LORLEREL i Producción")
            End If
            ' Ends the session with the call that matches the one used to start it at the top.
            If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                iclsFuncionesSDK.terminaSDK()
            Else
                sdk_pro.DisconnectToDatabase()
            End If
            pnlProceso.Visible = False
            pnlMenu.Enabled = True
            grbproceso.Enabled = True

            ' Reloads the folios and idents so orders closed in this run drop out of the combo and
            ' lists.
            llenarFiltros()
        Catch ex As Exception
            ' A trace built from the exception gives the file line of its first frame;
            ' GetFileLineNumber returns 0 when no debug symbols are available.
            Dim st As New StackTrace(True)
            st = New StackTrace(ex, True)
            MessageBox.Show(ex.Message & vbCr & "Linea:" & st.GetFrame(0).GetFileLineNumber().ToString)
        End Try
    End Sub

End Class
