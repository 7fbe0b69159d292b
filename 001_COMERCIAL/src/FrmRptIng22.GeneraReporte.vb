' Builds a production traceability report for the production orders that pass the checked filters,
' all within one button handler. It turns the checked filters into a condition string and finds
' the matching orders. It then walks each order's planning rows, subproduct movements, final
' movements and multiple-substitution movements, adds one or more dgvReporte rows per movement,
' and exports the grid through ClsAutomatizacionOffice. Two query dialects run side by side,
' chosen by comparing OdbConnection.sTipoSistema with one system name: an IIF/NVL/DTOC dialect
' over the mgw tables and a CASE/CONVERT/FORMAT dialect over the adm tables. The incidencia value
' gates the run: a checked range filter with an empty bound sets it nonzero, and then no report
' runs.
Imports COMERCIAL.CLSReportes
Imports System.Data.Common

Partial Public Class FrmRptIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler that validates the filters, builds the condition, fills the grid and exports
    ''' it. Every database read goes through iCLSdevuelveDts.DevuelveDTS, with the column list, the
    ''' source tables and the filter tail passed as separate strings and the first table of the
    ''' result used.
    ''' </summary>
    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        ' The whole handler sits in one Try, so any conversion, query or export error anywhere
        ' below ends in the single Catch at the bottom instead of reaching the caller.
        Try
            ' Becomes True only when no filter checkbox is checked; it stays False as soon as any
            ' one of them is checked.
            Dim condicion As Boolean = False

            'Si todos los filtros están des x FolioOp,FechaOp,Prod_Padre,LoteProd,LoteCom,Materia Prima se mostrará el siguiente error

            condicion = chkFolioOP.Checked = 0 And chkFechaOP.Checked = 0 And chkProdPadre.Checked = 0 And chkLoteProd.Checked = 0 And chkLoteCom.Checked = 0 And chkMP.Checked = 0 And chkFechaMov.Checked = 0
            ' All seven checkboxes, the movement-date one included, must be unchecked for this to
            ' hold; comparing Checked with 0 works because an unchecked box gives False, which
            ' equals 0 here.
            If condicion Then
                ' The grid is cleared only further down, so leaving here keeps whatever rows the
                ' previous run produced on screen.
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Elije por lo menos un filtro para completar la operación")
                ' Returns before any query runs, so no database work is done without at least one
                ' filter.
                Exit Sub
            End If


            'Si la bandera incidencia tiene un valor diferente de 0 significa que al menos uno de los filtros no esta bien configurado y no se ejecuta el reporte

            If incidencia = 0 Then

                ' dt ends up holding the orders that passed the filters. dtsubproductot holds the
                ' planning rows of those orders, and dtsubproductomp holds each order's
                ' components. dtmovimientos holds the final movements of one component. dtmov and
                ' nvd are used only by the IIF branch, as the raw orders and the raw movements.
                Dim dt As DataTable = New DataTable
                Dim dtsubproductot As DataTable = New DataTable
                Dim dtsubproductomp As DataTable = New DataTable
                Dim dtmovimientos As DataTable = New DataTable
                Dim dtmov As DataTable = New DataTable
                Dim nvd As DataTable = New DataTable

                ' FormatDateTime with ShortDate returns text without the time, and assigning it to
                ' a Date parses it back, so a picker value carrying 14:30 ends up at midnight of
                ' the same day; the parse follows the current culture.
                Dim fechainio As Date = FormatDateTime(dtpFechaOPIni.Value, DateFormat.ShortDate)
                Dim fechafino As Date = FormatDateTime(dtpFechaOpFin.Value, DateFormat.ShortDate)
                ' The movement-date pair is prepared here even when chkFechaMov is unchecked; it
                ' is only read if that box is checked.
                Dim fechainimov As Date = FormatDateTime(dtpFechaMovIni.Value, DateFormat.ShortDate)
                Dim fechafinmov As Date = FormatDateTime(dtpFechaMovFin.Value, DateFormat.ShortDate)

                ' Comma-separated list of distinct order idents, later placed inside an IN (...)
                ' clause for the planning-row query.
                Dim valores As String = ""
                ' Condition text grown filter by filter. In the IIF branch it becomes a
                ' DataTable.Select expression over dtfiltro's column names; in the CASE branch it
                ' is the SQL WHERE tail of the order query, using the aliases dc, m and me.
                Dim condicionORDO As String = ""
                ' GROUP BY tail that only the CASE-branch final-movement query appends; the loop
                ' reassigns the same text on every component.
                Dim condicionbusqueda As String = ""

                ' Clears the rows of the previous run, so the grid and the export contain only
                ' this run's results.
                dgvReporte.Rows.Clear()

                'verificadno si es necesario un where
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' A DataTable.Select filter cannot begin with the WHERE keyword, so this
                    ' branch seeds a bare always-true term; each filter below can then start with
                    ' " And" regardless of which filters are checked.
                    condicionORDO = "1 = 1"
                Else
                    ' The SQL seed carries the keyword itself, because this string is passed whole
                    ' as the WHERE part of the order query.
                    condicionORDO = "Where 1 = 1"
                End If


                'Primer filtro con foliosOp
                If chkFolioOP.Checked Then
                    ' Both visible boxes must be filled; the numeric bounds, however, come from
                    ' the companion Id boxes, not from the text the user sees.
                    If txtFolioIni.Text <> "" And txtFolioFin.Text <> "" Then

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Val reads the leading number and CLng rounds it. For example, " 45 "
                            ' gives 45, "12abc" gives 12 and text with no leading digits gives 0,
                            ' so a blank Id box turns into a bound of 0.
                            condicionORDO = condicionORDO + " And ident >= " + CStr(CLng(Val(txtFolioIniId.Text.Trim))) + " And ident <=" + CStr(CLng(Val(txtFolioFinId.Text.Trim)))
                        Else
                            ' SQL BETWEEN includes both ends, matching the >= and <= pair used by
                            ' the IIF branch.
                            condicionORDO = condicionORDO + " And dc.ident between " + CStr(CLng(Val(txtFolioIniId.Text.Trim))) + " And " + CStr(CLng(Val(txtFolioFinId.Text.Trim)))
                        End If

                    Else
                        ' Marks the folio range as incomplete. The remaining filters are still
                        ' appended, but the second incidencia check stops the report before any
                        ' query runs.
                        incidencia = 2
                    End If
                End If

                'Filtrando las fechas de la tabla de documentos por fecha_doc
                If chkFechaOP.Checked Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Compares the fecha_doc column of dtfiltro against day/month/year text
                        ' built from the pickers; that column is filled from the fecha_doc the IIF
                        ' order query produces.
                        condicionORDO = condicionORDO + " And fecha_doc >= '" + fechainio.ToString("dd/MM/yyyy") + "' And fecha_doc <= '" + fechafino.ToString("dd/MM/yyyy") + "'"
                    Else
                        ' Style 103 in CONVERT reads day/month/year, and the yyyyMMdd literal is
                        ' eight digits year-month-day, a form SQL Server reads the same way under
                        ' any language setting.
                        condicionORDO = condicionORDO + " And CONVERT(Date, dc.fecha_doc, 103) between '" + fechainio.ToString("yyyyMMdd") + "' and '" + fechafino.ToString("yyyyMMdd") + "'"
                    End If
                End If

                'Filtrando por productos padres 
                If chkProdPadre.Checked Then
                    ' Same rule as the folio filter: both visible boxes must be filled, and the
                    ' bounds come from the Id boxes through Val and CLng.
                    If txtProdPadreIni.Text <> "" And txtProdPadreFin.Text <> "" Then

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' prod_padre here is the dtfiltro column filled from pp.idprodu01 of
                            ' the top-level order row.
                            condicionORDO = condicionORDO + " And prod_padre >= " + CStr(CLng(Val(txtProdPadreIniId.Text.Trim))) + " And prod_padre <= " + CStr(CLng(Val(txtProdPadreFinId.Text.Trim)))
                        Else
                            ' dc.prod_padre is the idprodu01 of the order, as exposed by the
                            ' documentos CTE of the CASE order query.
                            condicionORDO = condicionORDO + " and dc.prod_padre between " + CStr(CLng(Val(txtProdPadreIniId.Text.Trim))) + " and " + CStr(CLng(Val(txtProdPadreFinId.Text.Trim)))
                        End If

                    Else
                        ' Code 1 flags an incomplete parent-product range. Each filter uses a
                        ' different nonzero code, but only zero versus nonzero matters in this
                        ' method.
                        incidencia = 1

                    End If
                End If

                'Filtrando por productos Materia primas
                If chkMP.Checked Then
                    ' Raw-material range, bounded again by the hidden Id boxes.
                    If txtMPIni.Text <> "" And txtMPFin.Text <> "" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' prod_mp comes from the movements joined to each order. Orders with
                            ' no matching movement carry 0 there, so a range starting at 0 also
                            ' keeps them.
                            condicionORDO = condicionORDO + " And prod_mp >= " + CStr(CLng(Val(txtMPIniId.Text.Trim))) + " and prod_mp <= " + CStr(CLng(Val(txtMPFinId.Text.Trim)))
                        Else
                            ' Filters on the product of the movements that the CASE order query
                            ' joins through the folio text; orders with no such movement have a
                            ' NULL m.CIDPRODUCTO and fail BETWEEN.
                            condicionORDO = condicionORDO + " and m.CIDPRODUCTO between " + CStr(CLng(Val(txtMPIniId.Text.Trim))) + " and " + CStr(CLng(Val(txtMPFinId.Text.Trim)))
                        End If
                    Else
                        ' Code 4 flags an incomplete raw-material range.
                        incidencia = 4
                    End If
                End If

                'lotes incluidos
                If chkLoteProd.Checked Then

                    ' The lot filter does not compare lot text directly; the Id range first
                    ' selects lot codes from tblMovExt, and those codes are then matched with IN.
                    Dim dtlote As New DataTable
                    Dim LotesIncluidos As String = ""
                    ' Both visible lot boxes must be filled; the Id boxes give the tblMovExt id
                    ' range.
                    If txtLoteProdIni.Text <> "" And txtLoteProdFin.Text <> "" Then

                        ' group by loteprod with max(Id) yields each lot code once. For example,
                        ' ids 3, 4 and 5 carrying lots A, B and A return just A and B, sorted by
                        ' code.
                        dtlote = iCLSdevuelveDts.DevuelveDTS("loteprod as codigo, max(Id) as ident", "tblMovExt", "where loteprod is not null AND id between " + CStr(CLng(Val(txtLoteProdIniId.Text.Trim))) + " AND " + CStr(CLng(Val(txtLoteProdFinId.Text.Trim))) + " group by loteprod order by loteprod asc", 0).Tables(0)
                        For i As Integer = 0 To dtlote.Rows.Count - 1
                            ' Each code is trimmed and its single quotes are doubled, so it stays
                            ' one quoted literal in both SQL and DataTable expressions; each item
                            ' ends with a comma.
                            LotesIncluidos = LotesIncluidos + "'" + dtlote(i).Item("codigo").ToString.Trim.Replace("'", "''") + "',"
                        Next
                        ' Cuts at the last comma, which is always the separator after the final
                        ' item. If the range returned no lots, LastIndexOf gives -1, Substring
                        ' raises ArgumentOutOfRangeException and the Catch below reports it.
                        LotesIncluidos = LotesIncluidos.Substring(0, LotesIncluidos.LastIndexOf(","))
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' lote_prod is the dtfiltro column filled from me.loteprod, with ''
                            ' for orders that have no movement.
                            condicionORDO = condicionORDO + " and lote_prod in(" + LotesIncluidos + ")"
                        Else
                            ' me is the tblMovExt alias joined to the movements in the CASE order
                            ' query.
                            condicionORDO = condicionORDO + " and me.loteprod in(" + LotesIncluidos + ")"
                        End If
                    Else
                        ' Code 5 flags an incomplete production-lot range.
                        incidencia = 5
                    End If
                End If

                'Filtrando por lotecom
                If chkLoteCom.Checked Then
                    ' Same procedure as the production-lot filter, applied to the lotecom column.
                    Dim dtcom As New DataTable
                    Dim LoteComInclu As String = ""
                    If txtLoteComIni.Text <> "" And txtLoteComFin.Text <> "" Then
                        ' Each lotecom code appears once, sorted, whatever the number of tblMovExt
                        ' rows in the id range that carry it.
                        dtcom = iCLSdevuelveDts.DevuelveDTS("lotecom as codigo, max(Id) as ident", "tblMovExt", "where lotecom is not null AND id between " + CStr(CLng(Val(txtLoteComIniId.Text.Trim))) + " AND " + CStr(CLng(Val(txtLoteComFinId.Text.Trim))) + " group by lotecom order by lotecom asc", 0).Tables(0)
                        For i As Integer = 0 To dtcom.Rows.Count - 1
                            ' Builds a list such as 'L1','L2', with the trailing comma removed on
                            ' the next line.
                            LoteComInclu = LoteComInclu + "'" + dtcom(i).Item("codigo").ToString.Trim.Replace("'", "''") + "',"
                        Next
                        ' With no lot codes in the range, LastIndexOf returns -1 and Substring
                        ' throws, so the Catch handles the empty case.
                        LoteComInclu = LoteComInclu.Substring(0, LoteComInclu.LastIndexOf(","))
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Matches the lote_com column of dtfiltro.
                            condicionORDO = condicionORDO + " and lote_com in(" + LoteComInclu + ")"
                        Else
                            ' Matches me.lotecom in the CASE order query.
                            condicionORDO = condicionORDO + " and me.lotecom in(" + LoteComInclu + ")"
                        End If
                    Else
                        ' Code 6 flags an incomplete commercial-lot range.
                        incidencia = 6
                    End If
                End If

                'condicion estandar para los movimientos de salidas y entradas
                If chkFechaMov.Checked Then
                    ' The movement-date range needs no text validation, because both bounds come
                    ' from date pickers.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' fecha_mov in dtfiltro is the movement date as text taken from nvd,
                        ' compared here against day/month/year text.
                        condicionORDO = condicionORDO + " And fecha_mov >= '" + fechainimov.ToString("dd/MM/yyyy") + "' And fecha_mov <= '" + fechafinmov.ToString("dd/MM/yyyy") + "'"
                    Else
                        ' m.CFECHA is the date of the movement joined to the order, converted with
                        ' style 103 and compared against eight-digit year-month-day literals.
                        condicionORDO = condicionORDO + " and CONVERT(date, m.CFECHA, 103) between '" + fechainimov.ToString("yyyyMMdd") + "' and '" + fechafinmov.ToString("yyyyMMdd") + "'"
                    End If
                End If


                'Si la variable incidencia tiene un valor igual a 0 entonces se puede pasar a ejecutar el reporte
                If incidencia = 0 Then

                    ' Shown before the long chain of queries so the user sees progress while the
                    ' form waits.
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Ejecutando reporte, por favor espere...")

                    ' In the IIF branch the condition goes to DataTable.Select, which takes the
                    ' sort separately, so nothing is appended here.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        If condicionORDO Is Nothing Then
                            condicionORDO = ""
                        End If
                    Else
                        ' ORDER BY rides on the end of the WHERE text because DevuelveDTS receives
                        ' the filter and the ordering as one string.
                        condicionORDO = condicionORDO + " order by dc.ident asc"
                    End If

                    'se guardan en la tabla dt las ordenes de producción que cumplen con los filtros
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then

                        ' Loads every top-level planning row (seccion 1, padre '0') as an order.
                        ' The folio text joins orden and folio, then '->' and tipodoc, plus '_'
                        ' and seriedoc when a series exists. For example, orden 12, folio A,
                        ' tipodoc P and no series give "12A->P"; with series X the result is
                        ' "12A->P_X". For tipodoc P the date comes from the joined d.cfecha,
                        ' otherwise from fecha.
                        dtmov = iCLSdevuelveDts.DevuelveDTS("distinct pp.ident, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, IIF(pp.tipodoc = 'P', DTOC(d.cfecha), fecha) as fecha_doc, pp.idprodu01 as prod_padre", "planea_produccion pp left join mgw10008 d on pp.orden = d.CFOLIO and pp.SERIEDOC = d.CSERIEDO01 and d.CIDDOCUM02 = 2 left join transacciodocto td on pp.orden = td.folio and pp.SERIEDOC = td.serie and td.concep = 'OP'", "WHERE pp.seccion=1 AND pp.padre='0'", 0).Tables(0)
                        ' Loads every movement whose extra text is non-empty, with its product and
                        ' tblMovExt lots. That extra text is the key the join below matches
                        ' against the order folio text; NVL turns missing parts into empty text.
                        nvd = iCLSdevuelveDts.DevuelveDTS("NVL(RTRIM(LTRIM(m.ctextoex01)), '') as folio, NVL(m.CIDPRODU01, '') as prod_mp, NVL(me.loteprod, '') as lote_prod, NVL(me.lotecom, '') as lote_com, NVL(m.CFECHA, '') as fecha_mov", "mgw10010 m left join tblMovExt me on m.CIDMOVIM01 = me.cidmovimie", "Where m.ctextoex01 <> ''", 0).Tables(0)

                        'se unen las ordenes con sus movimientos para poder aplicar los filtros
                        Dim consulta = From w In dtmov.AsEnumerable
                                       Group Join s In nvd.AsEnumerable
                                       On w.Field(Of String)("folio").Trim Equals s.Field(Of String)("folio").Trim
                                       Into sList = Group
                                       From s In sList.DefaultIfEmpty
                                       Select ident = w.Field(Of Object)("ident"),
                                              folio = w.Field(Of Object)("folio"),
                                              fecha_doc = w.Field(Of Object)("fecha_doc"),
                                              prod_padre = w.Field(Of Object)("prod_padre"),
                                              prod_mp = If(s Is Nothing, String.Empty, s.Field(Of Object)("prod_mp")),
                                              lote_prod = If(s Is Nothing, String.Empty, s.Field(Of Object)("lote_prod")),
                                              lote_com = If(s Is Nothing, String.Empty, s.Field(Of Object)("lote_com")),
                                              fecha_mov = If(s Is Nothing, String.Empty, s.Field(Of Object)("fecha_mov"))

                        ' The Group Join above is a left outer join on trimmed folio text, so an
                        ' order appears once per matching movement, or once with empty movement
                        ' fields when none match. The query is deferred and runs when the For Each
                        ' below walks it.
                        Dim dtfiltro As New DataTable
                        ' Columns added with a name alone are String columns, so every value
                        ' copied into dtfiltro, and every filter applied to it, works on text.
                        dtfiltro.Columns.Add("ident")
                        dtfiltro.Columns.Add("folio")
                        dtfiltro.Columns.Add("fecha_doc")
                        dtfiltro.Columns.Add("prod_padre")
                        dtfiltro.Columns.Add("prod_mp")
                        dtfiltro.Columns.Add("lote_prod")
                        dtfiltro.Columns.Add("lote_com")
                        dtfiltro.Columns.Add("fecha_mov")

                        ' Copies each joined order/movement pair into dtfiltro, giving
                        ' DataTable.Select a table to filter by the names used in condicionORDO.
                        For Each reg In consulta
                            Dim nuevaFila As DataRow = dtfiltro.NewRow
                            nuevaFila("ident") = reg.ident.ToString.Trim
                            nuevaFila("folio") = reg.folio.ToString.Trim
                            ' fecha_doc is stored as it came from the order query; the String
                            ' column turns it into text.
                            nuevaFila("fecha_doc") = reg.fecha_doc
                            nuevaFila("prod_padre") = reg.prod_padre.ToString.Trim
                            ' An empty product becomes 0 instead of empty text; CObj gives both
                            ' results of If the common type Object.
                            nuevaFila("prod_mp") = If(reg.prod_mp.ToString.Trim = "", CObj(0), reg.prod_mp.ToString.Trim)
                            nuevaFila("lote_prod") = reg.lote_prod.ToString.Trim
                            nuevaFila("lote_com") = reg.lote_com.ToString.Trim
                            nuevaFila("fecha_mov") = reg.fecha_mov.ToString.Trim
                            dtfiltro.Rows.Add(nuevaFila)
                        Next

                        ' Clone copies only the schema, so dt starts empty with dtfiltro's eight
                        ' columns.
                        dt = dtfiltro.Clone
                        ' Applies the built condition to every joined row and sorts by ident. An
                        ' order can come back several times, once per movement that passed; the
                        ' ident list below removes those repeats.
                        Dim filas() As DataRow = dtfiltro.Select(condicionORDO, "ident asc")
                        For Each filaSel As DataRow In filas
                            ' ImportRow copies the selected rows into dt, keeping them in the
                            ' order Select returned.
                            dt.ImportRow(filaSel)
                        Next

                    Else

                        ' The CTE documentos builds the same folio text as the IIF branch,
                        ' treating a NULL series like an empty one, and takes the date from
                        ' d.CFECHA for type P or from td.fecha otherwise. The outer query joins
                        ' movements and tblMovExt so condicionORDO can filter on m and me. Because
                        ' only dc columns are selected with distinct, an order matched by several
                        ' movements still comes back once; FORMAT returns fecha_doc as text, and
                        ' 'yyy' prints a four-digit year in full.
                        dt = iCLSdevuelveDts.DevuelveDTS("With documentos As (Select distinct pp.ident, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Folio, case when pp.tipodoc = 'P' then d.CFECHA else CONVERT(date, td.fecha, 103) end as fecha_doc, pp.idprodu01 as prod_padre from planea_produccion pp left join admDocumentos d on pp.orden = d.CFOLIO and isnull(pp.SERIEDOC, '') = isnull(d.CSERIEDOCUMENTO, '') and d.CIDDOCUMENTODE = 2 left join transacciodocto td on pp.orden = td.folio and isnull(pp.SERIEDOC, '') = isnull(td.serie, '') and td.concep = 'OP' WHERE pp.seccion=1 AND pp.padre='0') select distinct dc.ident, dc.Folio, format(dc.fecha_doc, 'dd/MM/yyy') as fecha_doc, dc.prod_padre", "documentos dc left join admMovimientos m on dc.Folio = m.CTEXTOEXTRA1 left join tblMovExt me on m.CIDMOVIMIENTO = me.cidmovimie", condicionORDO, 1).Tables(0)

                    End If

                    ' With no matching order, the Else at the bottom clears the status and returns
                    ' without touching the grid or exporting.
                    If dt.Rows.Count > 0 Then 'si existe al menos uno, se obtienen sus movimientos

                        'se llena un string con los idents de la tabla dt sin que estos se repitan
                        For i As Integer = 0 To dt.Rows.Count - 1
                            ' Wrapping both sides in commas stops partial matches. For example,
                            ' with valores "12,3," the test for 2 looks for ",2," in ",12,3," and
                            ' finds none, so 2 is added, while the test for 3 finds ",3," and
                            ' skips it.
                            If Not ("," + valores).Contains("," + dt(i).Item(0).ToString + ",") Then
                                ' Each ident is written followed by a comma, which the next test
                                ' relies on.
                                valores = valores + dt(i).Item(0).ToString + ","
                            End If
                        Next

                        ' dt holds at least one row here, so valores ends with a comma and the cut
                        ' always leaves a non-empty list.
                        valores = valores.Substring(0, valores.LastIndexOf(","))

                        'se traen los subproductos de planea produccion de las OP seleccionadas
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Loads every planning row of the selected idents, with product code,
                            ' name and process name; inner joins drop rows lacking a product or
                            ' process. fecha_doc is an empty placeholder filled by the loop below.
                            dtsubproductot = iCLSdevuelveDts.DevuelveDTS("pp.ident, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.idprodu01 as id_prod, p.CCODIGOP01 as codigo_prod, p.CNOMBREP01 as nombre_prod, pp.codigo as codigo, pp.proceso as codigo_proc, pr.nombre as nombre_proc, '' as fecha_doc", "planea_produccion pp INNER JOIN procesos pr on pp.proceso=pr.clave INNER JOIN mgw10005 p on pp.idprodu01=p.CIDPRODU01", "WHERE pp.ident in (" + valores + ") order by pp.ident asc", 0).Tables(0)
                        Else
                            ' Same planning-row load in the CASE dialect; rows come back ordered
                            ' by ident, which the positional date copy below depends on.
                            dtsubproductot = iCLSdevuelveDts.DevuelveDTS("pp.ident, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.idprodu01 as id_prod, p.ccodigoproducto as codigo_prod, p.cnombreproducto as nombre_prod, pp.codigo as codigo, pp.proceso as codigo_proc, pr.nombre as nombre_proc, '' as fecha_doc", "planea_produccion pp INNER JOIN procesos pr on pp.proceso=pr.clave INNER JOIN admproductos p on pp.idprodu01=p.cidproducto", "WHERE pp.ident in (" + valores + ") order by pp.ident asc", 0).Tables(0)
                        End If

                        'se recupera la fecha del documento de cada orden
                        Dim [join] As Object = Nothing
                        ' The IIF branch reads dates from dtmov, whose distinct query lists orders
                        ' without the per-movement repeats that dt can hold in that branch.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The inner join pairs each order with its planning rows by trimmed
                            ' ident; LINQ Join keeps the order of the outer sequence.
                            [join] = From fol In dtmov.AsEnumerable
                                     Join pad In dtsubproductot.AsEnumerable
                                     On fol("ident").ToString.Trim Equals pad("ident").ToString.Trim
                                     Select folio = pad.Field(Of Object)("folio"), id_prod = pad.Field(Of Object)("id_prod"), codigo_prod = pad.Field(Of Object)("codigo_prod"), nombre_prod = pad.Field(Of Object)("nombre_prod"), codigo = pad.Field(Of Object)("codigo"), codigo_proc = pad.Field(Of Object)("codigo_proc"), nombre_proc = pad.Field(Of Object)("nombre_proc"), fecha_doc = fol.Field(Of Object)("fecha_doc")
                        Else
                            ' In the CASE branch dt is already distinct per order and ordered by
                            ' ident, so it serves directly as the date source.
                            [join] = From fol In dt.AsEnumerable
                                     Join pad In dtsubproductot.AsEnumerable
                                     On fol("ident").ToString.Trim Equals pad("ident").ToString.Trim
                                     Select folio = pad.Field(Of Object)("folio"), id_prod = pad.Field(Of Object)("id_prod"), codigo_prod = pad.Field(Of Object)("codigo_prod"), nombre_prod = pad.Field(Of Object)("nombre_prod"), codigo = pad.Field(Of Object)("codigo"), codigo_proc = pad.Field(Of Object)("codigo_proc"), nombre_proc = pad.Field(Of Object)("nombre_proc"), fecha_doc = fol.Field(Of Object)("fecha_doc")
                        End If

                        ' Position counter into dtsubproductot for the copy below.
                        Dim contador As Integer = 0
                        ' Copies dates by position, row n of the join into row n of
                        ' dtsubproductot. This holds only while the join returns exactly one
                        ' result per planning row, in the same ident order. [join] is typed
                        ' Object, so row.fecha_doc is resolved by late binding at run time.
                        For Each row As Object In [join]
                            dtsubproductot(contador).Item("fecha_doc") = row.fecha_doc
                            contador = contador + 1
                        Next

                        ' Each planning row of the selected orders is processed in turn; its folio
                        ' text keys every later query for that order.
                        For h As Integer = 0 To dtsubproductot.Rows.Count - 1
                            Dim filaPadre As DataRow

                            'se traen los componentes de la orden (seccion <= 2)
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Loads the rows of this order with seccion up to 2 by rebuilding
                                ' the folio text in SQL and comparing it with the order's folio.
                                ' The left join on procesos keeps rows that have no process.
                                dtsubproductomp = iCLSdevuelveDts.DevuelveDTS("p.CIDPRODU01 as id_prod, p.CCODIGOP01 as codigo_prod, p.CNOMBREP01 as nombre_prod, pp.codigo as codigo, pp.proceso as codigo_proce, pr.nombre as nombre_proce,pp.subgrupo", "planea_produccion pp inner join mgw10005 p on pp.idprodu01=p.CIDPRODU01 left JOIN procesos pr on pp.proceso=pr.clave", "WHERE pp.seccion<=2 and IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' order by pp.ident asc", 0).Tables(0)
                            Else
                                ' The CASE-dialect version of the component load, with the same
                                ' folio rebuild and the NULL series treated as empty.
                                dtsubproductomp = iCLSdevuelveDts.DevuelveDTS("p.cidproducto as id_prod, p.CCODIGOPRODUCTO as codigo_prod, p.CNOMBREPRODUCTO as nombre_prod, pp.codigo as codigo, pp.proceso as codigo_proce, pr.nombre as nombre_proce,pp.subgrupo", "planea_produccion pp inner join admProductos p on pp.idprodu01=p.CIDPRODUCTO left JOIN procesos pr on pp.proceso=pr.clave", "WHERE pp.seccion<=2 and CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' order by pp.ident asc", 0).Tables(0)
                            End If

                            'el producto padre se agrega al inicio con codigo 0
                            filaPadre = dtsubproductomp.NewRow
                            ' Builds a synthetic row for the order's own product from the planning
                            ' row. Its codigo of 0 is what later selects the top-level final
                            ' movements (pp.padre = '0').
                            filaPadre("id_prod") = dtsubproductot(h).Item("id_prod").ToString.Trim
                            filaPadre("codigo_prod") = dtsubproductot(h).Item("codigo_prod")
                            filaPadre("nombre_prod") = dtsubproductot(h).Item("nombre_prod")
                            ' The 0 also makes the subproduct test below skip this row, because
                            ' its codigo reads back as "0".
                            filaPadre("codigo") = 0
                            filaPadre("codigo_proce") = dtsubproductot(h).Item("codigo_proc")
                            filaPadre("nombre_proce") = dtsubproductot(h).Item("nombre_proc")
                            ' Inserting at index 0 puts the order's own product, and its
                            ' movements, before any component in the grid.
                            dtsubproductomp.Rows.InsertAt(filaPadre, 0)

                            ' For each component row, starting with the synthetic parent:
                            ' subproduct movements, then final movements, then substitution
                            ' movements.
                            For sp As Integer = 0 To dtsubproductomp.Rows.Count - 1
                                ' A new empty table each pass, so a row skipped by the codigo test
                                ' leaves no stale subproduct rows from the previous component.
                                Dim dtsubproductomp1 As DataTable = New DataTable
                                Dim valorsub As String

                                ' ToString of the synthetic row's 0 is "0", so only real
                                ' components get a subproduct query.
                                If dtsubproductomp(sp).Item("codigo").ToString.Trim <> "0" Then
                                    ' Finds movements whose extra text equals this order's folio
                                    ' and whose product is listed in subproducto as a child of
                                    ' this component's product. Units and amounts depend on the
                                    ' product's control value: 4 gives one unit, 8, 9, 16 and 17
                                    ' take the units from the joined capas rows, anything else
                                    ' takes the movement's own units.
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        'conceptos de las materias de la produción
                                        dtsubproductomp1 = iCLSdevuelveDts.DevuelveDTS("c.CNOMBREC01 as concepto, d.CFOLIO as folio_doc, d.CSERIEDO01 as serie_doc, m.cfecha as fecha_mov, m.CTEXTOEX01 as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOP01 as codigo_prod, p.CNOMBREP01 as nombre_prod, 'SUB' as tipo_pord, IIF(p.ccontrol01 = 4, 1, IIF(p.ccontrol01 = 8 or p.ccontrol01 = 9 or p.ccontrol01 = 16 or p.ccontrol01 = 17, mc.CUNIDADES, m.CUNIDADES)) AS unidades, um.CNOMBREU01 as um, m.CCOSTOCA01 as costo_capturado, IIF(p.ccontrol01 = 4, 1 * m.CCOSTOCA01, IIF(p.ccontrol01 = 8 or p.ccontrol01 = 9 or p.ccontrol01 = 16 or p.ccontrol01 = 17, mc.CUNIDADES * m.CCOSTOCA01, m.CNETO)) as neto, p.CIDPRODU01 as id_prod", "mgw10010 m inner JOIN subproducto s ON m.CIDPRODU01 = s.idprodhijo left join mgw10005 p on s.idprodhijo = p.CIDPRODU01 left join mgw10026 um on p.CIDUNIDA01 = um.CIDUNIDAD left join tblMovExt me on m.CIDMOVIM01 = me.cidmovimie and m.CIDDOCUM01 = me.ciddocumen left join mgw10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 left join mgw10006 c on d.CIDCONCE01 = c.CIDCONCE01 left join mgw10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01", "WHERE m.CTEXTOEX01='" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' and s.idprodpadr = " & dtsubproductomp(sp).Item("id_prod") & " order by d.cfolio, m.cidmovim01", 0).Tables(0)
                                        'para lorlerel comercial
                                    Else
                                        'conceptos de las materias de la produción
                                        dtsubproductomp1 = iCLSdevuelveDts.DevuelveDTS("c.CNOMBRECONCEPTO as concepto, d.CFOLIO as folio_doc, d.CSERIEDOCUMENTO as serie_doc, FORMAT(m.cfecha, 'dd/MM/yyy') as fecha_mov, m.CTEXTOEXTRA1 as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOPRODUCTO as codigo_prod, p.CNOMBREPRODUCTO as nombre_prod, 'SUB' as tipo_pord, case when p.CCONTROLEXISTENCIA = 4 THEN 1 when p.CCONTROLEXISTENCIA IN(8, 9, 16, 17) THEN mc.CUNIDADES else m.CUNIDADES END AS unidades, um.CNOMBREUNIDAD as um, m.CCOSTOCAPTURADO as costo_capturado, case when p.CCONTROLEXISTENCIA = 4 THEN 1 * m.CCOSTOCAPTURADO when p.CCONTROLEXISTENCIA IN(8, 9, 16, 17) THEN mc.CUNIDADES * m.CCOSTOCAPTURADO else m.CNETO END AS neto, case when cp.CTIPOCAPA = 2 then cp.CPEDIMENTO when cp.CTIPOCAPA = 3 then  cp.CNUMEROLOTE else ns.CNUMEROSERIE end as lote_capa, p.CIDPRODUCTO as id_prod, P.CCONTROLEXISTENCIA as tipo_capa", "admMovimientos m inner JOIN subproducto s ON m.CIDPRODUCTO = s.idprodhijo left join admProductos p on s.idprodhijo = p.CIDPRODUCTO left join admUnidadesMedidaPeso um on p.CIDUNIDADBASE = um.CIDUNIDAD left join tblMovExt me on m.CIDMOVIMIENTO = me.cidmovimie and m.CIDDOCUMENTO = me.ciddocumen left join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO left join admConceptos c on d.CIDCONCEPTODOCUMENTO = c.CIDCONCEPTODOCUMENTO left join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO left join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA left join admMovimientosSerie ms on m.CIDMOVIMIENTO=ms.CIDMOVIMIENTO left join admNumerosSerie ns on ms.CIDSERIE=ns.CIDSERIE", "WHERE m.ctextoextra1='" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' and s.idprodpadr = " & dtsubproductomp(sp).Item("id_prod") & " order by d.CFOLIO, m.CIDMOVIMIENTO", 0).Tables(0)
                                    End If
                                End If

                                ' Each subproduct movement adds one grid row tagged with the
                                ' literal tipo_pord of the query, under this component's code and
                                ' name.
                                For f As Integer = 0 To dtsubproductomp1.Rows.Count - 1
                                    Dim fechamovsub As Object = Nothing
                                    Dim fechadocsub As Object = Nothing

                                    ' A NULL date becomes empty text; otherwise CDate parses the
                                    ' value with the current culture, and the value is rewritten
                                    ' as dd/MM/yyyy.
                                    If dtsubproductomp1(f).Item("fecha_mov") Is DBNull.Value Then
                                        fechamovsub = ""
                                    Else
                                        ' In the CASE branch the query has already turned the date
                                        ' into text with FORMAT, so this step parses that text and
                                        ' formats it again.
                                        fechamovsub = CDate(dtsubproductomp1(f).Item("fecha_mov")).ToString("dd/MM/yyyy").Trim
                                    End If

                                    ' The order date comes from the value the positional copy
                                    ' wrote into this planning row.
                                    If dtsubproductot(h).Item("fecha_doc") Is DBNull.Value Then
                                        fechadocsub = ""
                                    Else
                                        fechadocsub = CDate(dtsubproductot(h).Item("fecha_doc")).ToString("dd/MM/yyyy")
                                    End If

                                    'agrega
                                    dgvReporte.Rows.Add(dtsubproductomp1(f)("concepto").ToString.Trim,
                                                        dtsubproductomp1(f)("folio_doc").ToString.Trim,
                                                        dtsubproductomp1(f)("serie_doc").ToString.Trim,
                                                        fechamovsub,
                                                        dtsubproductomp1(f)("folio").ToString.Trim,
                                                        fechadocsub,
                                                        dtsubproductomp1(f)("loteprod").ToString.Trim,
                                                        dtsubproductomp1(f)("lotecom").ToString.Trim,
                                                        dtsubproductomp(sp).Item("codigo_prod").ToString.Trim,
                                                        dtsubproductomp(sp).Item("nombre_prod").ToString.Trim,
                                                        dtsubproductomp1(f)("tipo_pord").ToString.Trim,
                                                        dtsubproductomp1(f)("codigo_prod").ToString.Trim,
                                                        dtsubproductomp1(f)("nombre_prod").ToString.Trim,
                                                        FormatNumber(dtsubproductomp1(f)("unidades").ToString.Trim, OdbConnection.iDecimalesUnidades),
                                                        dtsubproductomp1(f)("um").ToString.Trim,
                                                        FormatNumber(dtsubproductomp1(f)("costo_capturado").ToString.Trim, OdbConnection.iDecimalesUnidades),
                                                        FormatNumber(dtsubproductomp1(f)("neto").ToString.Trim, OdbConnection.iDecimalesUnidades),
                                                        dtsubproductomp1(f)("lote_capa").ToString.Trim)
                                Next

                                ' Components without a subgrupo use 0. The synthetic parent row
                                ' never receives a subgrupo, so it always takes this branch.
                                If dtsubproductomp(sp).Item("subgrupo") Is DBNull.Value Then
                                    valorsub = "0"
                                Else
                                    ' The value is placed unquoted after pp.grupo= in the
                                    ' final-movement query.
                                    valorsub = dtsubproductomp(sp).Item("subgrupo")
                                End If

                                ' With no aggregate in the select list, this GROUP BY works like
                                ' DISTINCT over these expressions, merging rows that the
                                ' one-to-many joins on capas and series repeat with equal values.
                                condicionbusqueda = "group by  c.CNOMBRECONCEPTO,m.CIDMOVIMIENTO,d.CFOLIO,d.CSERIEDOCUMENTO,m.cfecha,me.loteprod,me.lotecom, p.CCODIGOPRODUCTO,p.CNOMBREPRODUCTO,um.CNOMBREUNIDAD,m.CCOSTOCAPTURADO,ns.CNUMEROSERIE,ns.CPEDIMENTO,p.CIDPRODUCTO,P.CCONTROLEXISTENCIA,pp.seriedoc,pp.orden,pp.folio,pp.tipodoc,pp.seccion,pp.padre,mc.CUNIDADES,cp.CTIPOCAPA,cp.CPEDIMENTO,m.CUNIDADES,m.CNETO,ns.CNUMEROSERIE,ns.CNUMEROLOTE,cp.CNUMEROLOTE,pr.CCODIGOPRODUCTO, pr.CNOMBREPRODUCTO"

                                ' Final movements are the planning rows under this component
                                ' (pp.padre equals its codigo) on the same folio, with seccion
                                ' below 7 and the component's grupo, reached through tblplaneamov.
                                ' tipo_pord maps seccion 1 with padre '0' to PT, 1 with another
                                ' padre to COMP, then 2 RP, 3 MP, 4 MZ, 5 ML, 6 EM and 7 SR. Rows
                                ' are ordered by seccion and padre.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                    'Movimientos Finales (pt y comp)
                                    dtmovimientos = iCLSdevuelveDts.DevuelveDTS("c.CNOMBREC01 as concepto, d.CFOLIO as folio_doc, d.CSERIEDO01 as serie_doc, m.cfecha as fecha_mov, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOP01 as codigo_prod, p.CNOMBREP01 as nombre_prod, IIF(pp.seccion = 1 And pp.padre = '0', 'PT', IIF(pp.seccion = 1 and pp.padre <> '0', 'COMP', IIF(pp.seccion = 2, 'RP', IIF(pp.seccion = 3, 'MP', IIF(pp.seccion = 4, 'MZ', IIF(pp.seccion = 5, 'ML', IIF(pp.seccion = 6, 'EM', IIF(pp.seccion = 7, 'SR', '')))))))) as tipo_pord, IIF(p.ccontrol01 = 4, 1, IIF(p.ccontrol01 = 8 or p.ccontrol01 = 9 or p.ccontrol01 = 16 or p.ccontrol01 = 17, mc.CUNIDADES, m.CUNIDADES)) as unidades, um.CNOMBREU01 as um, m.CCOSTOCA01 as costo_capturado, IIF(p.ccontrol01 = 4, 1 * m.CCOSTOCA01, IIF(p.ccontrol01 = 8 or p.ccontrol01 = 9 or p.ccontrol01 = 16 or p.ccontrol01 = 17, mc.CUNIDADES * m.CCOSTOCA01, m.CNETO)) as neto, p.CIDPRODU01 as id_prod", "planea_produccion pp inner join tblplaneamov PM on PP.ident=PM.idplanea inner join mgw10010 m on PM.idmovim=m.cidmovim01 left join tblMovExt me on m.CIDMOVIM01 = me.cidmovimie and m.CIDDOCUM01 = me.ciddocumen left join mgw10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 left join mgw10006 c on d.CIDCONCE01 = c.CIDCONCE01 left join mgw10005 p on pp.idprodu01 = p.CIDPRODU01 left join mgw10026 um on p.CIDUNIDA01 = um.CIDUNIDAD left join mgw10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01", "WHERE pp.padre='" + dtsubproductomp(sp).Item("codigo").ToString.Trim.Replace("'", "''") + "' and IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' and pp.seccion<7 and pp.grupo=" + valorsub + " order by pp.seccion, pp.padre", 1).Tables(0)
                                Else
                                    'Movimientos Finales (pt y comp)
                                    dtmovimientos = iCLSdevuelveDts.DevuelveDTS("c.CNOMBRECONCEPTO as concepto, d.CFOLIO as folio_doc, pp.SERIEDOC as serie_doc, FORMAT(m.cfecha, 'dd/MM/yyy') as fecha_mov, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOPRODUCTO as codigo_prod, p.CNOMBREPRODUCTO as nombre_prod, case when pp.seccion = 1 And pp.padre = '0' then 'PT' when pp.seccion = 1 and pp.padre <> '0' then 'COMP' when pp.seccion = 2 then 'RP' when pp.seccion = 3 then 'MP' when pp.seccion = 4 then 'MZ' when pp.seccion = 5 then 'ML' when pp.seccion = 6 then 'EM' when pp.seccion = 7 then 'SR' end as tipo_pord, case when p.CCONTROLEXISTENCIA = 4 THEN 1 when p.CCONTROLEXISTENCIA IN(8, 9, 16, 17) THEN mc.CUNIDADES else m.CUNIDADES END AS unidades, um.CNOMBREUNIDAD as um, m.CCOSTOCAPTURADO as costo_capturado, case when p.CCONTROLEXISTENCIA = 4 THEN 1 * m.CCOSTOCAPTURADO when p.CCONTROLEXISTENCIA IN(8, 9, 16, 17) THEN mc.CUNIDADES * m.CCOSTOCAPTURADO else m.CNETO END AS neto,case when cp.CTIPOCAPA = 3 or cp.CTIPOCAPA = 4  then cp.CNUMEROLOTE else ns.CNUMEROLOTE end as lote_capa,ns.CNUMEROSERIE,case when cp.CTIPOCAPA = 2 or cp.CTIPOCAPA = 4  then cp.CPEDIMENTO else ns.CPEDIMENTO end as CPEDIMENTO,  p.CIDPRODUCTO as id_prod, P.CCONTROLEXISTENCIA as tipo_capa,pr.CCODIGOPRODUCTO as cod_prod, pr.CNOMBREPRODUCTO as nom_prod,m.CIDMOVIMIENTO", "planea_produccion pp inner join tblplaneamov PM on PP.ident=PM.idplanea inner join admmovimientos m on PM.idmovim=m.cidmovimiento  left join tblMovExt me on m.CIDMOVIMIENTO = me.cidmovimie and m.CIDDOCUMENTO = me.ciddocumen left join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO left join admConceptos c on d.CIDCONCEPTODOCUMENTO = c.CIDCONCEPTODOCUMENTO left join admProductos p on pp.idprodu01 = p.CIDPRODUCTO left join admProductos pr on m.CIDPRODUCTO = pr.CIDPRODUCTO left join admUnidadesMedidaPeso um on p.CIDUNIDADBASE = um.CIDUNIDAD left join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO left join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA left join admMovimientosSerie ms on m.CIDMOVIMIENTO=ms.CIDMOVIMIENTO left join admNumerosSerie ns on ms.CIDSERIE=ns.CIDSERIE", "WHERE pp.padre='" + dtsubproductomp(sp).Item("codigo").ToString.Trim.Replace("'", "''") + "' and CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' and pp.seccion<7 and pp.grupo=" + valorsub + condicionbusqueda + "  order by pp.seccion, pp.padre", 0).Tables(0)
                                End If

                                ' Fallback used when no movement is linked through tblplaneamov.
                                ' It matches movements directly by trimmed folio text and the same
                                ' product, and drops the grupo condition.
                                If dtmovimientos.Rows.Count = 0 Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' In this dialect the fallback rounds the movement's own
                                        ' units to OdbConnection.iDecimalesUnidades decimals in
                                        ' SQL; the capas-based units are not rounded.
                                        dtmovimientos = iCLSdevuelveDts.DevuelveDTS("c.CNOMBREC01 as concepto, d.CFOLIO as folio_doc, d.CSERIEDO01 as serie_doc, m.cfecha as fecha_mov, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOP01 as codigo_prod, p.CNOMBREP01 as nombre_prod, IIF(pp.seccion = 1 And pp.padre = '0', 'PT', IIF(pp.seccion = 1 and pp.padre <> '0', 'COMP', IIF(pp.seccion = 2, 'RP', IIF(pp.seccion = 3, 'MP', IIF(pp.seccion = 4, 'MZ', IIF(pp.seccion = 5, 'ML', IIF(pp.seccion = 6, 'EM', IIF(pp.seccion = 7, 'SR', '')))))))) as tipo_pord, IIF(p.ccontrol01 = 4, 1, IIF(p.ccontrol01 = 8 or p.ccontrol01 = 9 or p.ccontrol01 = 16 or p.ccontrol01 = 17, mc.CUNIDADES,round(m.CUNIDADES," + CStr(OdbConnection.iDecimalesUnidades) + "))) as unidades, um.CNOMBREU01 as um, m.CCOSTOCA01 as costo_capturado, IIF(p.ccontrol01 = 4, 1 * m.CCOSTOCA01, IIF(p.ccontrol01 = 8 or p.ccontrol01 = 9 or p.ccontrol01 = 16 or p.ccontrol01 = 17, mc.CUNIDADES * m.CCOSTOCA01, m.CNETO)) as neto, p.CIDPRODU01 as id_prod", "planea_produccion pp inner join mgw10010 m on IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = RTRIM(LTRIM(m.CTEXTOEX01)) and pp.idprodu01 = m.CIDPRODU01 left join tblMovExt me on m.CIDMOVIM01 = me.cidmovimie and m.CIDDOCUM01 = me.ciddocumen left join mgw10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 left join mgw10006 c on d.CIDCONCE01 = c.CIDCONCE01 left join mgw10005 p on pp.idprodu01 = p.CIDPRODU01 left join mgw10026 um on p.CIDUNIDA01 = um.CIDUNIDAD left join mgw10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01", "WHERE pp.padre='" + dtsubproductomp(sp).Item("codigo").ToString.Trim.Replace("'", "''") + "' and IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' and pp.seccion<7 order by pp.seccion, pp.padre", 0).Tables(0)
                                    Else
                                        ' Same fallback in the CASE dialect. It also returns the
                                        ' movement's own product (cod_prod, nom_prod), the lot,
                                        ' series and pedimento columns, and CIDMOVIMIENTO, which
                                        ' the grid step below uses.
                                        dtmovimientos = iCLSdevuelveDts.DevuelveDTS("c.CNOMBRECONCEPTO as concepto, d.CFOLIO as folio_doc, pp.SERIEDOC as serie_doc, FORMAT(m.cfecha, 'dd/MM/yyy') as fecha_mov, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOPRODUCTO as codigo_prod, p.CNOMBREPRODUCTO as nombre_prod, case when pp.seccion = 1 And pp.padre = '0' then 'PT' when pp.seccion = 1 and pp.padre <> '0' then 'COMP' when pp.seccion = 2 then 'RP' when pp.seccion = 3 then 'MP' when pp.seccion = 4 then 'MZ' when pp.seccion = 5 then 'ML' when pp.seccion = 6 then 'EM' when pp.seccion = 7 then 'SR' end as tipo_pord, case when p.CCONTROLEXISTENCIA = 4 THEN 1 when p.CCONTROLEXISTENCIA IN(8, 9, 16, 17) THEN mc.CUNIDADES else m.CUNIDADES END AS unidades, um.CNOMBREUNIDAD as um, m.CCOSTOCAPTURADO as costo_capturado, case when p.CCONTROLEXISTENCIA = 4 THEN 1 * m.CCOSTOCAPTURADO when p.CCONTROLEXISTENCIA IN(8, 9, 16, 17) THEN mc.CUNIDADES * m.CCOSTOCAPTURADO else m.CNETO END AS neto,case when cp.CTIPOCAPA = 3 or cp.CTIPOCAPA = 4  then cp.CNUMEROLOTE else ns.CNUMEROLOTE end as lote_capa,ns.CNUMEROSERIE,case when cp.CTIPOCAPA = 2 or cp.CTIPOCAPA = 4  then cp.CPEDIMENTO else ns.CPEDIMENTO end as CPEDIMENTO, p.CIDPRODUCTO as id_prod, P.CCONTROLEXISTENCIA as tipo_capa,pr.CCODIGOPRODUCTO as cod_prod, pr.CNOMBREPRODUCTO as nom_prod,m.CIDMOVIMIENTO", "planea_produccion pp inner join admMovimientos m on CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = RTRIM(LTRIM(m.CTEXTOEXTRA1)) and pp.idprodu01 = m.CIDPRODUCTO left join tblMovExt me on m.CIDMOVIMIENTO = me.cidmovimie and m.CIDDOCUMENTO = me.ciddocumen left join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO left join admConceptos c on d.CIDCONCEPTODOCUMENTO = c.CIDCONCEPTODOCUMENTO left join admProductos p on pp.idprodu01 = p.CIDPRODUCTO left join admProductos pr on m.CIDPRODUCTO = pr.CIDPRODUCTO left join admUnidadesMedidaPeso um on p.CIDUNIDADBASE = um.CIDUNIDAD left join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO left join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA left join admMovimientosSerie ms on m.CIDMOVIMIENTO=ms.CIDMOVIMIENTO left join admNumerosSerie ns on ms.CIDSERIE=ns.CIDSERIE", "WHERE pp.padre='" + dtsubproductomp(sp).Item("codigo").ToString.Trim.Replace("'", "''") + "' and CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" + dtsubproductot(h).Item("folio").ToString.Trim.Replace("'", "''") + "' and pp.seccion<7  order by pp.seccion, pp.padre", 0).Tables(0)
                                    End If
                                End If

                                ' Each final movement adds one or two grid rows, possibly followed
                                ' by its substitution rows.
                                For g As Integer = 0 To dtmovimientos.Rows.Count - 1

                                    ' booval records whether any substitution row was added for
                                    ' this movement; unid and neto hold their totals. All are
                                    ' declared inside the loop, so they restart at zero on every
                                    ' movement.
                                    Dim booval As Boolean = False
                                    Dim unid As Double = 0
                                    Dim neto As Double = 0
                                    Dim uni As String = ""
                                    Dim net As String = ""
                                    Dim cost As String = ""
                                    ' Stays Nothing unless the system-type test below matches,
                                    ' which is what sends Medidas to "N/A".
                                    Dim dtm2 As DataTable = Nothing
                                    Dim Medidas As String
                                    Dim fechavalmov As String
                                    Dim fechavaldoc As String
                                    Dim inforep As Integer

                                    ' Only for one specific system-type value: it reads the child
                                    ' movements owned by this movement (CIDMOVTOOWNER) with their
                                    ' first characteristic value and captured units.
                                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        dtm2 = iCLSdevuelveDts.DevuelveDTS("CV.CVALORCARACTERISTICA,M2.CUNIDADESCAPTURADAS", "admMovimientos M1 inner join admMovimientos M2 on M1.CIDMOVIMIENTO=M2.CIDMOVTOOWNER inner join  admProductosDetalles PD on M2.CIDPRODUCTO=PD.CIDPRODUCTO inner join admCaracteristicasValores CV on PD.CIDVALORCARACTERISTICA1=CV.CIDVALORCARACTERISTICA", "where M1.CIDMOVIMIENTO=" & dtmovimientos(g)("CIDMOVIMIENTO"), 0).Tables(0)
                                    End If

                                    ' Medidas is rebuilt for every movement so values never carry
                                    ' over between movements.
                                    Medidas = ""

                                    If dtm2 IsNot Nothing AndAlso dtm2.Rows.Count > 0 Then
                                        For j As Integer = 0 To dtm2.Rows.Count - 1
                                            ' Lists each child as value, arrow and units, then a
                                            ' comma. For example, children A with 2 and B with 3
                                            ' give "A -> 2 ,B -> 3 ,".
                                            Medidas = Medidas & dtm2(j)("CVALORCARACTERISTICA") & " -> " & dtm2(j)("CUNIDADESCAPTURADAS") & " ,"
                                        Next
                                    Else
                                        ' Used both when the query ran and found no children and
                                        ' when it never ran.
                                        Medidas = "N/A"
                                    End If

                                    ' Both date texts are cleared before being set from this
                                    ' movement's data.
                                    fechavalmov = Nothing
                                    fechavaldoc = Nothing

                                    If dtmovimientos(g).Item("fecha_mov") Is DBNull.Value Then
                                        fechavalmov = ""
                                    Else
                                        ' Parses the movement date with CDate and writes it back
                                        ' as day/month/year.
                                        fechavalmov = CDate(dtmovimientos(g)("fecha_mov")).ToString("dd/MM/yyyy").Trim
                                    End If

                                    If dtsubproductot(h).Item("fecha_doc") Is DBNull.Value Then
                                        fechavaldoc = ""
                                    Else
                                        ' The order date is the same for every movement of this
                                        ' planning row.
                                        fechavaldoc = CDate(dtsubproductot(h).Item("fecha_doc")).ToString("dd/MM/yyyy")
                                    End If

                                    ' Units, net amount and captured cost are read as text so that
                                    ' blank or placeholder values can be replaced before
                                    ' formatting.
                                    uni = dtmovimientos(g)("unidades").ToString.Trim
                                    net = dtmovimientos(g)("neto").ToString.Trim
                                    cost = dtmovimientos(g)("costo_capturado").ToString.Trim

                                    ' A NULL field gives empty text through ToString. Empty text
                                    ' and the listed placeholder strings become "0.0", so
                                    ' FormatNumber always receives a number; for example, a NULL
                                    ' unit with two decimals shows as 0.00.
                                    If uni = "NULL" Or uni = "" Or uni = "NeuN" Then
                                        uni = "0.0"
                                    End If

                                    If net = "NULL" Or net = "" Or net = "NeuN" Then
                                        net = "0.0"
                                    End If

                                    If cost = "NULL" Or cost = "" Or cost = "NeuN" Then
                                        cost = "0.0"
                                    End If

                                    ' The IIF branch adds one 17-value row: document data, dates,
                                    ' lots, the component's code and name, then the movement's
                                    ' type, product, quantities and unit. It has no lot-capa,
                                    ' series, pedimento or Medidas values.
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                        'agrega
                                        dgvReporte.Rows.Add(dtmovimientos(g)("concepto").ToString.Trim,
                                                            dtmovimientos(g)("folio_doc").ToString.Trim,
                                                            dtmovimientos(g)("serie_doc").ToString.Trim,
                                                            fechavalmov,
                                                            dtmovimientos(g)("folio").ToString.Trim,
                                                            fechavaldoc,
                                                            dtmovimientos(g)("loteprod").ToString.Trim,
                                                            dtmovimientos(g)("lotecom").ToString.Trim,
                                                            dtsubproductomp(sp).Item("codigo_prod").ToString.Trim,
                                                            dtsubproductomp(sp).Item("nombre_prod").ToString.Trim,
                                                            dtmovimientos(g)("tipo_pord").ToString.Trim,
                                                            dtmovimientos(g)("codigo_prod").ToString.Trim,
                                                            dtmovimientos(g)("nombre_prod").ToString.Trim,
                                                            FormatNumber(uni, OdbConnection.iDecimalesUnidades),
                                                            dtmovimientos(g)("um").ToString.Trim,
                                                            FormatNumber(cost, OdbConnection.iDecimalesUnidades),
                                                            FormatNumber(net, OdbConnection.iDecimalesUnidades))

                                    Else

                                        'agrega
                                        If dtmovimientos(g).Item("codigo_prod").ToString.Trim = dtmovimientos(g).Item("cod_prod").ToString.Trim Then
                                            ' When the planned product and the product actually
                                            ' moved share a code, one 21-value row is added that
                                            ' carries the real quantities plus lot-capa, series,
                                            ' pedimento and Medidas.
                                            dgvReporte.Rows.Add(dtmovimientos(g)("concepto").ToString.Trim,
                                                                dtmovimientos(g)("folio_doc").ToString.Trim,
                                                                dtmovimientos(g)("serie_doc").ToString.Trim,
                                                                fechavalmov,
                                                                dtmovimientos(g)("folio").ToString.Trim,
                                                                fechavaldoc,
                                                                dtmovimientos(g)("loteprod").ToString.Trim,
                                                                dtmovimientos(g)("lotecom").ToString.Trim,
                                                                dtsubproductomp(sp).Item("codigo_prod").ToString.Trim,
                                                                dtsubproductomp(sp).Item("nombre_prod").ToString.Trim,
                                                                dtmovimientos(g)("tipo_pord").ToString.Trim,
                                                                dtmovimientos(g)("codigo_prod").ToString.Trim,
                                                                dtmovimientos(g)("nombre_prod").ToString.Trim,
                                                                FormatNumber(uni, OdbConnection.iDecimalesUnidades),
                                                                dtmovimientos(g)("um").ToString.Trim,
                                                                FormatNumber(cost, OdbConnection.iDecimalesUnidades),
                                                                FormatNumber(net, OdbConnection.iDecimalesUnidades),
                                                                dtmovimientos(g)("lote_capa").ToString.Trim,
                                                                dtmovimientos(g)("CNUMEROSERIE").ToString.Trim,
                                                                dtmovimientos(g)("CPEDIMENTO").ToString.Trim,
                                                                Medidas)
                                        Else

                                            ' Otherwise two rows are written. The first shows the
                                            ' planned product with 1 unit and zero cost and net;
                                            ' the next one carries the product actually moved,
                                            ' with the real figures.
                                            dgvReporte.Rows.Add(dtmovimientos(g)("concepto").ToString.Trim,
                                                                dtmovimientos(g)("folio_doc").ToString.Trim,
                                                                dtmovimientos(g)("serie_doc").ToString.Trim,
                                                                fechavalmov,
                                                                dtmovimientos(g)("folio").ToString.Trim,
                                                                fechavaldoc,
                                                                dtmovimientos(g)("loteprod").ToString.Trim,
                                                                dtmovimientos(g)("lotecom").ToString.Trim,
                                                                dtsubproductomp(sp).Item("codigo_prod").ToString.Trim,
                                                                dtsubproductomp(sp).Item("nombre_prod").ToString.Trim,
                                                                dtmovimientos(g)("tipo_pord").ToString.Trim,
                                                                dtmovimientos(g)("codigo_prod").ToString.Trim,
                                                                dtmovimientos(g)("nombre_prod").ToString.Trim,
                                                                FormatNumber(1, OdbConnection.iDecimalesUnidades),
                                                                dtmovimientos(g)("um").ToString.Trim,
                                                                FormatNumber(0, OdbConnection.iDecimalesUnidades),
                                                                FormatNumber(0, OdbConnection.iDecimalesUnidades),
                                                                dtmovimientos(g)("lote_capa").ToString.Trim,
                                                                dtmovimientos(g)("CNUMEROSERIE").ToString.Trim,
                                                                dtmovimientos(g)("CPEDIMENTO").ToString.Trim,
                                                                Medidas)

                                            ' The second row uses cod_prod and nom_prod, the
                                            ' product on the movement itself, with the normalised
                                            ' units, cost and net.
                                            dgvReporte.Rows.Add(dtmovimientos(g)("concepto").ToString.Trim,
                                                                dtmovimientos(g)("folio_doc").ToString.Trim,
                                                                dtmovimientos(g)("serie_doc").ToString.Trim,
                                                                fechavalmov,
                                                                dtmovimientos(g)("folio").ToString.Trim,
                                                                fechavaldoc,
                                                                dtmovimientos(g)("loteprod").ToString.Trim,
                                                                dtmovimientos(g)("lotecom").ToString.Trim,
                                                                dtsubproductomp(sp).Item("codigo_prod").ToString.Trim,
                                                                dtsubproductomp(sp).Item("nombre_prod").ToString.Trim,
                                                                dtmovimientos(g)("tipo_pord").ToString.Trim,
                                                                dtmovimientos(g)("cod_prod").ToString.Trim,
                                                                dtmovimientos(g)("nom_prod").ToString.Trim,
                                                                FormatNumber(uni, OdbConnection.iDecimalesUnidades),
                                                                dtmovimientos(g)("um").ToString.Trim,
                                                                FormatNumber(cost, OdbConnection.iDecimalesUnidades),
                                                                FormatNumber(net, OdbConnection.iDecimalesUnidades),
                                                                dtmovimientos(g)("lote_capa").ToString.Trim,
                                                                dtmovimientos(g)("CNUMEROSERIE").ToString.Trim,
                                                                dtmovimientos(g)("CPEDIMENTO").ToString.Trim,
                                                                Medidas)

                                        End If
                                    End If

                                    ' Remembers the last grid row added for this movement, which
                                    ' is the second row when two were written, so that
                                    ' substitution totals can overwrite its cells later.
                                    inforep = dgvReporte.Rows.Count - 1

                                    'condicion para sustituciones multiples
                                    If CDbl(iCLSdevuelveDts.DevuelveValor("count(idprodp)", "sustitucionmulti", "WHERE idprodp=" + dtmovimientos(g)("id_prod").ToString.Trim, "S")) > 0 Then
                                        ' Reached when sustitucionmulti lists this movement's
                                        ' product as idprodp at least once; the count is read as
                                        ' text through DevuelveValor and converted with CDbl.
                                        Dim dtsust As New DataTable
                                        booval = False
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            ' Finds movements on the same folio text for every
                                            ' product listed as idprodh for this idprodp, whose
                                            ' extra amount 4 equals the first column of the
                                            ' current component row, its id_prod. Lot-capa picks
                                            ' the pedimento for capa type 2, the lot number for
                                            ' type 3, and the series number otherwise.
                                            dtsust = iCLSdevuelveDts.DevuelveDTS("c.CNOMBREC01 as concepto, d.CFOLIO as folio_doc, d.CSERIEDO01 as serie_doc, m.cfecha as fecha_mov, m.CTEXTOEX01 as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOP01 as codigo_prod, p.CNOMBREP01 as nombre_prod, 'MP' as tipo_pord, m.CUNIDADES as unidades, um.CNOMBREU01 as um, m.CCOSTOCA01 as costo_capturado, m.CNETO as neto, IIF(cp.CTIPOCAPA = 2, cp.CPEDIMENTO, IIF(cp.CTIPOCAPA = 3, cp.CNUMEROL01, ns.CNUMEROS01)) as lote_capa, p.CIDPRODU01 as id_prod", "sustitucionmulti sm inner join mgw10005 p on sm.idprodh = p.CIDPRODU01 inner join mgw10010 m on m.CIDPRODU01 = p.CIDPRODU01 left join tblMovExt me on m.CIDMOVIM01 = me.cidmovimie and m.CIDDOCUM01 = me.ciddocumen left join mgw10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 left join mgw10006 c on d.CIDCONCE01 = c.CIDCONCE01 left join mgw10026 um on p.CIDUNIDA01 = um.CIDUNIDAD left join mgw10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01 left join mgw10025 cp on mc.CIDCAPA = cp.CIDCAPA left join mgw10036 ms on m.CIDMOVIM01 = ms.CIDMOVIM01 left join mgw10032 ns on ms.CIDSERIE = ns.CIDSERIE", "where m.CTEXTOEX01 = '" + dtmovimientos(g)("folio").ToString.Trim.Replace("'", "''") + "' and sm.idprodp = " & dtmovimientos(g)("id_prod") & " and m.cimporte04=" & dtsubproductomp(sp)(0).ToString.Trim, 0).Tables(0)
                                            'para lorlerel comercial
                                        Else
                                            ' The CASE-dialect version of the substitution query,
                                            ' with the same folio, product and extra-amount
                                            ' matching.
                                            dtsust = iCLSdevuelveDts.DevuelveDTS("c.CNOMBRECONCEPTO as concepto, d.CFOLIO as folio_doc, d.CSERIEDOCUMENTO as serie_doc, FORMAT(m.cfecha, 'dd/MM/yyy') as fecha_mov, m.CTEXTOEXTRA1 as folio, '' as fecha_doc, me.loteprod, me.lotecom, p.CCODIGOPRODUCTO as codigo_prod, p.CNOMBREPRODUCTO as nombre_prod, 'MP' as tipo_pord, m.CUNIDADES as unidades, um.CNOMBREUNIDAD as um, m.CCOSTOCAPTURADO as costo_capturado, m.CNETO as neto, case when cp.CTIPOCAPA = 2 then cp.CPEDIMENTO when cp.CTIPOCAPA = 3 then  cp.CNUMEROLOTE else ns.CNUMEROSERIE end as lote_capa, p.CIDPRODUCTO as id_prod", "sustitucionmulti sm inner join admProductos p on sm.idprodh = p.CIDPRODUCTO inner join admMovimientos m on m.CIDPRODUCTO = p.CIDPRODUCTO left join tblMovExt me on m.CIDMOVIMIENTO = me.cidmovimie and m.CIDDOCUMENTO = me.ciddocumen left join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO left join admConceptos c on d.CIDCONCEPTODOCUMENTO = c.CIDCONCEPTODOCUMENTO left join admUnidadesMedidaPeso um on p.CIDUNIDADBASE = um.CIDUNIDAD left join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO left join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA left join admMovimientosSerie ms on m.CIDMOVIMIENTO=ms.CIDMOVIMIENTO left join admNumerosSerie ns on ms.CIDSERIE=ns.CIDSERIE", "where m.CTEXTOEXTRA1 = '" + dtmovimientos(g)("folio").ToString.Trim.Replace("'", "''") + "' and sm.idprodp = " & dtmovimientos(g)("id_prod") & " and m.CIMPORTEEXTRA4=" & dtsubproductomp(sp)(0).ToString.Trim, 0).Tables(0)
                                        End If

                                        ' Each substitution movement is written as its own
                                        ' 18-value row tagged MP, and its units and net are added
                                        ' to the running totals.
                                        For k As Integer = 0 To dtsust.Rows.Count - 1
                                            If dtsust(k).Item("fecha_mov") Is DBNull.Value Then
                                                fechavalmov = ""
                                            Else
                                                ' Dates are handled as in the other loops: a NULL
                                                ' date becomes empty text, and anything else is
                                                ' parsed and rewritten as dd/MM/yyyy.
                                                fechavalmov = CDate(dtsust(k).Item("fecha_mov")).ToString("dd/MM/yyyy").Trim
                                            End If

                                            If dtsubproductot(h).Item("fecha_doc") Is DBNull.Value Then
                                                fechavaldoc = ""
                                            Else
                                                fechavaldoc = CDate(dtsubproductot(h).Item("fecha_doc")).ToString("dd/MM/yyyy")
                                            End If
                                            'agrega
                                            dgvReporte.Rows.Add(dtsust(k)("concepto").ToString.Trim, dtsust(k)("folio_doc").ToString.Trim, dtsust(k)("serie_doc").ToString.Trim, fechavalmov, dtsust(k)("folio").ToString.Trim, fechavaldoc, dtsust(k)("loteprod").ToString.Trim, dtsust(k)("lotecom").ToString.Trim, dtsubproductomp(sp).Item("codigo_prod").ToString.Trim, dtsubproductomp(sp).Item("nombre_prod").ToString.Trim, dtsust(k)("tipo_pord").ToString.Trim, dtsust(k)("codigo_prod").ToString.Trim, dtsust(k)("nombre_prod").ToString.Trim, FormatNumber(dtsust(k)("unidades").ToString.Trim, OdbConnection.iDecimalesUnidades), dtsust(k)("um").ToString.Trim, FormatNumber(dtsust(k)("costo_capturado").ToString.Trim, OdbConnection.iDecimalesUnidades), FormatNumber(dtsust(k)("neto").ToString.Trim, OdbConnection.iDecimalesUnidades), dtsust(k)("lote_capa").ToString.Trim)


                                            ' The totals use the raw text again, not the formatted
                                            ' grid values.
                                            uni = dtsust(k)("unidades").ToString.Trim
                                            net = dtsust(k)("neto").ToString.Trim

                                            ' Here the placeholder becomes "0", not "0.0"; either
                                            ' converts to 0 when added to the Double totals.
                                            If uni = "NULL" Or uni = "" Or uni = "NeuN" Then
                                                uni = "0"
                                            End If

                                            If net = "NULL" Or net = "" Or net = "NeuN" Then
                                                net = "0"
                                            End If

                                            ' Adding text to a Double converts it implicitly with
                                            ' the current culture. For example, units "2" and
                                            ' "3.5" with nets "20" and "35" give unid 5.5 and neto
                                            ' 55.
                                            unid += uni
                                            neto += net


                                            ' Set on every iteration, so it is True whenever at
                                            ' least one substitution row exists.
                                            booval = True
                                        Next


                                    End If

                                    ' Only when substitutions were found do their totals replace
                                    ' the units, average cost and net of the movement's row;
                                    ' otherwise that row keeps its own values.
                                    If booval Then
                                        dgvReporte.Rows(inforep).Cells("CAES").Value = unid
                                        ' The average is net divided by units; in the example, 55
                                        ' / 5.5 gives 10. Double division does not throw, so 0
                                        ' units leave Infinity or NaN in the cell.
                                        dgvReporte.Rows(inforep).Cells("CADP").Value = neto / unid
                                        dgvReporte.Rows(inforep).Cells("NETO").Value = neto
                                    End If

                                Next
                            Next
                        Next

                        ' The export runs only if the loops added at least one row; matching
                        ' orders can still produce no rows when none of them has movements.
                        If dgvReporte.RowCount > 0 Then

                            Dim ExcelObj As ClsAutomatizacionOffice = New ClsAutomatizacionOffice
                            Dim resultado As Integer

                            ' Exports the whole grid with a fixed title and a header line showing
                            ' the current short date after ten spaces.
                            resultado = ExcelObj.ExportarGridAExcel(dgvReporte, "Reporte Kárdex Global", "", "Fecha de impresión de Reporte:" + New String(" "c, 10) + FormatDateTime(Now, DateFormat.ShortDate), "")

                            ' Only the two known error codes produce a message; any other result
                            ' is taken as a completed export.
                            If resultado = ClsAutomatizacionOffice.ERROREXPORTAR Then
                                MsgBox("Error al tratar de exportar a MS Excel", vbOKOnly)
                            ElseIf resultado = ClsAutomatizacionOffice.NOHAYEXCEL Then
                                MsgBox("Esta computadora no tiene instalado MS Excel", vbOKOnly)
                            End If
                        Else
                            MsgBox("No hay elemntos que mostrar", vbExclamation)
                        End If
                        ' Clears the progress text whether or not the export ran.
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                    Else
                        ' No order passed the filters, so the grid stays cleared and nothing is
                        ' exported.
                        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "")
                        MsgBox("No hay información que mostrar", vbOKOnly)
                        Exit Sub
                    End If
                Else

                    'se le indica al usuario que algun filtro tiene error
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No se puede ejecutar el reporte, corrija los parámetros")
                    ' Leaves with the error text still showing, so the user knows the filters must
                    ' be corrected.
                    Exit Sub

                End If
            Else
                'se le indica al usuario que algun filtro tiene error
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No se puede ejecutar el reporte, corrija los parámetros", 3)

            End If
        Catch ex As Exception
            ' Any failure ends here: a query, a CDate or FormatNumber conversion, an empty lot
            ' list or the export. The status is cleared with mode 2, and rows already added stay
            ' in the grid.
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 2)
            ' Only the exception text is shown; processing stops at the first failure.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
