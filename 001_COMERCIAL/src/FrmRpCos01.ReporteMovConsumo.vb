' Fills the form's dgvReporte grid with production orders broken down into components, their
' substitution lines and the substitute products behind each line, showing issued and returned
' quantities, unit-converted figures and costs. rptMovCon takes a WHERE clause and picks one of
' two SQL dialects from OdbConnection.sTipoSistema. It then runs four nested loops, and the keys
' found at each level (orden, tipodoc, folio, seriedoc, codigo, product ids) are spliced into the
' next level's query. The date pickers, rdbFecha, the five cost radio buttons, validaAnexo and
' cclavesat all shape the queries. Each main row is written before its substitutes, and the
' substitutes' totals are then written back into its C15 and C16 cells.
Partial Public Class FrmRpCos01
    Inherits Form

    ''' <summary>
    ''' Inside this method the local DataTable named dgvReporte hides the form's grid of the same
    ''' name, so report rows reach the grid only through Me.dgvReporte. sCondision is spliced
    ''' verbatim into SQL and later followed by " and ...", so it must be a complete WHERE clause.
    ''' Rows are only appended and nothing here clears the grid first.
    ''' </summary>
    Private Sub rptMovCon(sCondision As String)
        Try
            Dim dgvReporte As DataTable
            Dim dgvReporte2 As DataTable

            'FECHA
            Dim dFechaInicial, dFechaFinal As Date
            ' FormatDateTime with vbShortDate drops the time part by round-tripping through
            ' short-date text back into a Date. These two dates are read only by the second system
            ' type's date-range query.
            dFechaInicial = FormatDateTime(dtpFechaI.Value, vbShortDate)
            dFechaFinal = FormatDateTime(dtpFechaF.Value, vbShortDate)

            Dim dSumaCostoFamilia As Double
            ' iDecimales works as a flag: it stays 0 until some substitution row finds a
            ' conversion factor, and at the end a 0 hides the converted-value columns.
            Dim iDecimales As Byte
            iDecimales = 0

            Dim tipo As String
            ' tipo is the tipodoc of the planning rows matching sCondision; it is consulted only
            ' in the second system type's non-date branch, to choose which date column is
            ' selected.
            tipo = iCLSdevuelveDts.DevuelveValor("tipodoc", "planea_produccion", sCondision, "S")

            ' Every query below exists in two dialects: the first system type uses mgw-prefixed
            ' tables, IIF and {^...} date literals, while the second uses adm-prefixed tables,
            ' CASE and CONVERT. Any other sTipoSistema value falls through to empty queries.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' clave is the column list shared by the top-level order queries; cclavesat holds
                ' a column expression that is inserted as-is, so it must be valid in the active
                ' dialect.
                Dim clave As String = "orden,tipodoc,proceso,procesos.nombre,codigo,planea_produccion.folio,ccodigop01,mgw10005.cnombrep01,idprodu01," & cclavesat & ",seriedoc"
                ' join ties planning rows to procesos, to the product table and to transacciodocto
                ' through orden = folio. joinAdmin replaces that last join with mgw10008 (alias
                ' M08) through orden = CFOLIO, which the 'P' query below needs in order to read
                ' M08.cfecha.
                Dim join As String = "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01   INNER JOIN transacciodocto td on planea_produccion.orden = td.folio"
                Dim joinAdmin As String = "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01  INNER JOIN mgw10008 M08 on planea_produccion.orden = M08.CFOLIO"
                ' miConsultaSQL is built only to measure its length: the three pieces are glued
                ' without separators and never executed. A condition that pushes it past 37000
                ' characters, which grows with the number of selected elements, stops the report
                ' with a message before any query runs or any grid row is added.
                Dim miConsultaSQL As String = clave & join & sCondision
                If miConsultaSQL.Length > 37000 Then
                    MsgBox("Son demasiados elementos selecionados para realizar el reporte... Disminuya elementos en el destino")
                    Exit Sub
                Else
                    ' With rdbFecha checked, the order date comes from transacciodocto. Otherwise
                    ' two result sets, 'OP' rows and 'P' rows, are built and merged.
                    If rdbFecha.Checked = True Then
                        dgvReporte = iCLSdevuelveDts.DevuelveDTS(clave & ",td.fecha fecha", join, sCondision & " and padre='0' order by orden", 0).Tables(0)
                    Else
                        ' The date is rebuilt from the text column fecha by reordering substrings:
                        ' characters 4-5 first, then 1-2, then 7-10, joined with slashes and
                        ' passed to CTOD. Only tipodoc 'OP' rows are taken, and this expression
                        ' column has no alias.
                        dgvReporte = iCLSdevuelveDts.DevuelveDTS(clave & ",CTOD(SUBSTR(fecha,4,2)+'/' + SUBSTR(fecha,1,2)+ '/' + SUBSTR(fecha,7,4))", join, sCondision & " and padre='0' AND planea_produccion.tipodoc='OP' order by orden", 0).Tables(0)
                        ' The second set takes tipodoc 'P' rows joined to M08 with ciddocum02=2,
                        ' and their date comes from M08.cfecha aliased as fecha.
                        dgvReporte2 = iCLSdevuelveDts.DevuelveDTS(clave & ",M08.cfecha fecha", joinAdmin, sCondision & " and padre='0' AND ciddocum02=2 and tipodoc='P' order by orden", 0).Tables(0)

                        ' DataTable.Merge appends dgvReporte2's rows into dgvReporte, matching
                        ' columns by name. The 'OP' rows come first and the 'P' rows after them,
                        ' each group ordered by orden.
                        dgvReporte.Merge(dgvReporte2)
                    End If
                    ' When validaAnexo is set, the table is replaced by what reporteAnexo20
                    ' returns for "CodigosSAT", keyed with ccodigop01, cidprodu01 and cclavesat.
                    ' The loops below read columns from the returned table.
                    If validaAnexo = True Then
                        dgvReporte = iclsFuncionesTK.reporteAnexo20(dgvReporte, "CodigosSAT", "ccodigop01", "cidprodu01", "cclavesat")
                    End If
                End If
            Else
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    If rdbFecha.Checked = True Then
                        ' In date mode this branch ignores sCondision. It takes top-level
                        ' (padre='0') rows with seccion<=2 and concept 'OP' whose td.fecha, parsed
                        ' with CONVERT style 103 (dd/mm/yyyy), lies between the two pickers'
                        ' dates, which are written as yyyyMMdd text. No ORDER BY is given, so row
                        ' order is whatever the server returns.
                        dgvReporte = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,proceso,procesos.nombre,codigo,planea_produccion.folio,ccodigoproducto,cnombreproducto,idprodu01," & cclavesat & ",seriedoc,convert(date,td.fecha,103)", "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN admproductos on planea_produccion.idprodu01=admproductos.cidproducto 
                                                         INNER JOIN transacciodocto td on planea_produccion.orden = td.folio", " WHERE planea_produccion.seccion<=2 AND td.concep = 'OP' and planea_produccion.padre='0' and CONVERT(date,td.fecha,103) between '" & dFechaInicial.ToString("yyyyMMdd") & "' and '" & dFechaFinal.ToString("yyyyMMdd") & "'", 0).Tables(0)
                    Else
                        ' Outside date mode, tipo decides the date source. For 'OP' the
                        ' transacciodocto date is joined in, and orders without a matching
                        ' transacciodocto row drop out. For any other value cfechaex01 is
                        ' converted instead and that join is left out.
                        If tipo = "OP" Then
                            dgvReporte = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,proceso,procesos.nombre,codigo,planea_produccion.folio,ccodigoproducto,cnombreproducto,idprodu01," & cclavesat & ",seriedoc,convert(date,td.fecha,103)", "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN admproductos on planea_produccion.idprodu01=admproductos.cidproducto 
                                                          INNER JOIN transacciodocto td on planea_produccion.orden = td.folio", sCondision & " and padre='0' order by orden", 0).Tables(0)
                        Else
                            dgvReporte = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,proceso,procesos.nombre,codigo,planea_produccion.folio,ccodigoproducto,cnombreproducto,idprodu01," & cclavesat & ",seriedoc,convert(date,cfechaex01,103)", "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN admproductos on planea_produccion.idprodu01=admproductos.cidproducto", sCondision & " and padre='0' order by orden", 0).Tables(0)
                        End If
                    End If
                    If validaAnexo = True Then
                        ' Here the literal "1" is passed where the first dialect passes a column
                        ' name, and the value of cclavesat is passed rather than the text
                        ' "cclavesat".
                        dgvReporte = iclsFuncionesTK.reporteAnexo20(dgvReporte, "CodigosSAT", "ccodigoproducto", "1", cclavesat)
                    End If
                Else
                    ' For an unrecognized system type, DevuelveDTS is called with empty arguments
                    ' and its first table is used as the order list, so the loops below run over
                    ' whatever rows it returns.
                    dgvReporte = iCLSdevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                End If
            End If

            dSumaCostoFamilia = 0
            ' Level 1 makes one pass per top-level order. Each order's orden, tipodoc, folio and
            ' seriedoc are the keys that the lower queries repeat.
            For i = 0 To dgvReporte.Rows.Count - 1
                Dim dgvReporteFam As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Level 2 fetches the order's component rows (seccion<=2) that share its
                    ' orden, tipodoc, trimmed folio and trimmed seriedoc. orden is spliced
                    ' unquoted, so it must be numeric. The LEFT JOIN to procesos keeps components
                    ' that have no matching process. Item(0) is later read as the product code and
                    ' Item(1) as the name.
                    dgvReporteFam = iCLSdevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,codigo,cidprodu01,proceso,procesos.nombre," & cclavesat & ", ident, serie,subgrupo",
                                                                 "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 left JOIN procesos on planea_produccion.proceso=procesos.clave",
                                                                 "WHERE seccion<=2 and orden=" & dgvReporte(i).Item("orden") & " AND tipodoc='" & dgvReporte(i).Item("tipodoc") & "' AND folio='" & dgvReporte(i).Item("folio").ToString.Trim & "' and seriedoc='" & dgvReporte(i).Item("seriedoc").ToString.Trim & "'", 0).Tables(0)
                    If validaAnexo = True Then
                        dgvReporteFam = iclsFuncionesTK.reporteAnexo20(dgvReporteFam, "CodigosSAT", "ccodigop01", "1", cclavesat)
                    End If
                Else
                    ' Every system type other than the first, including an unrecognized one, uses
                    ' this admProductos version. Its leading columns keep the same order, so the
                    ' positional reads Item(0) and Item(1) still give code and name.
                    dgvReporteFam = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,codigo,cidproducto,proceso,procesos.nombre," & cclavesat & ", ident, serie,subgrupo",
                             "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO left JOIN procesos on planea_produccion.proceso=procesos.clave",
                             "WHERE seccion<=2 and orden=" & dgvReporte(i).Item("orden") & " AND tipodoc='" & dgvReporte(i).Item("tipodoc") & "' AND folio='" & dgvReporte(i).Item("folio").ToString.Trim & "' and seriedoc='" & dgvReporte(i).Item("seriedoc").ToString.Trim & "'", 0).Tables(0)
                    If validaAnexo = True Then
                        dgvReporteFam = iclsFuncionesTK.reporteAnexo20(dgvReporteFam, "CodigosSAT", "ccodigoproducto", "cidproducto", cclavesat)
                    End If
                End If
                ' Level 3 fetches, for each component, the substitution lines whose padre equals
                ' the component's codigo.
                For i2 = 0 To dgvReporteFam.Rows.Count - 1
                    Dim dgvReporteSustitucion As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' subgrupo chooses the source of the substitution rows: 1 reads planning
                        ' rows directly, and any other value goes through planeaseries. CDbl on an
                        ' empty or non-numeric subgrupo throws, and the outer Catch then ends the
                        ' report with a message, keeping only the rows added so far.
                        If CDbl(dgvReporteFam(i2).Item("subgrupo").ToString.Trim) = 1 Then
                            ' The folio key joins STR(orden) and folio, trims the result, then
                            ' adds '->' and tipodoc, plus '_' and seriedoc when seriedoc is not
                            ' empty. For example, orden 15, folio A and tipodoc OP give 15A->OP,
                            ' or 15A->OP_X with seriedoc X. The WHERE tests on mgw10010 columns
                            ' (CIMPORTE03 equal to the component's product id, Ciddocum02=33) drop
                            ' rows that have no matching movement, so this LEFT JOIN behaves like
                            ' an inner join.
                            dgvReporteSustitucion = iCLSdevuelveDts.DevuelveDTS("DISTINCT IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio,ccodigop01,mgw10005.cnombrep01,mgw10005.cidprodu01,'' as CFECHA,IIF(mgw10026.cdesplie01 = '', mgw10026.cabrevia01, mgw10026.cdesplie01) as cdesplie01,ccodigop01," & cclavesat & ",mgw10026.cclaveint,mgw10005.ccontrol01,mgw10005.cidunixml,seriedoc,'' as cobservamov, serie",
                            "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad left join mgw10010 ON (IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.ctextoex01)",
                            "WHERE padre='" & dgvReporteFam(i2).Item("codigo") & "' and mgw10010.CIMPORTE03 = " & dgvReporteFam(i2).Item("cidprodu01") & " AND orden=" & dgvReporte(i).Item("orden") & " AND tipodoc='" & dgvReporte(i).Item("tipodoc") & "' AND folio='" & dgvReporte(i).Item("folio").ToString.Trim & "' and seccion<7 and Ciddocum02=33 and planea_produccion.SERIEDOC='" & dgvReporte(i).Item("seriedoc").ToString.Trim & "'", 0).Tables(0)
                        Else
                            ' For other subgrupo values the product comes from planeaseries rows
                            ' linked by identpp to the component's ident, with padre equal to the
                            ' component's trimmed codigo. Here the order is tied in only through
                            ' ident, not through orden, tipodoc or folio.
                            dgvReporteSustitucion = iCLSdevuelveDts.DevuelveDTS("distinct IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio, CCODIGOP01, CNOMBREP01, CIDPRODU01, '' as CFECHA, IIF(mgw10026.cdesplie01 = '', mgw10026.cabrevia01, mgw10026.cdesplie01) as CDESPLIE01, CCODIGOP01, " & cclavesat & ", CCLAVEINT, CCONTROL01, CIDUNIXML, SERIEDOC, '' as cobservamov, serie", "planea_produccion inner join planeaseries on planea_produccion.ident = planeaseries.identpp INNER JOIN mgw10005 ON planeaseries.idprodu01 = mgw10005.CIDPRODU01 inner join mgw10026 on mgw10005.CIDUNIDADBASE=mgw10026.CIDUNIDAD left JOIN mgw10010 ON (IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.CTEXTOEX01)", "where identpp = " & dgvReporteFam(i2).Item("ident") & " and mgw10010.CIMPORTE03 = " & dgvReporteFam(i2).Item("cidprodu01") & " and planeaseries.padre = '" & dgvReporteFam(i2).Item("codigo").ToString.Trim & "'", 0).Tables(0)
                        End If
                        ' Before the two reporteAnexo20 passes, rows with cespremio "1" and a
                        ' non-empty cclaveint have cclaveint replaced by the unit key found in
                        ' mgw10026 through cidunidademp.
                        If validaAnexo = True Then
                            If dgvReporteSustitucion.Rows.Count > 0 Then
                                For index As Integer = 0 To dgvReporteSustitucion.Rows.Count - 1
                                    If dgvReporteSustitucion(index).Item("cespremio") = "1" And dgvReporteSustitucion(index).Item("cclaveint") <> "" Then
                                        dgvReporteSustitucion(index).Item("cclaveint") = iCLSdevuelveDts.DevuelveValor("cclaveint", "mgw10026", "where cidunidad = " & dgvReporteSustitucion(index).Item("cidunidademp"), "S").ToString
                                    End If
                                Next
                            End If
                            ' The product-code pass runs first and its result feeds the unit pass
                            ' on "UMSAT"; each pass replaces the whole table.
                            dgvReporteSustitucion = iclsFuncionesTK.reporteAnexo20(dgvReporteSustitucion, "CodigosSAT", "cidprodu01", "ccodigop01", "cclaveint")
                            dgvReporteSustitucion = iclsFuncionesTK.reporteAnexo20(dgvReporteSustitucion, "UMSAT", "cdesplie01", "cunidade02", "cabrevia01")
                        End If
                    Else
                        ' The second dialect repeats the same two routes, using admProductos,
                        ' admUnidadesMedidaPeso and admMovimientos.
                        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            If CDbl(dgvReporteFam(i2).Item("subgrupo").ToString.Trim) = 1 Then
                                ' This key uses CASE and treats a NULL seriedoc like an empty one.
                                ' The movement join also needs the product to match and
                                ' ctextoextra2 to contain the component's ident as a substring, so
                                ' ident 12 also matches text holding 112. CIDDOCUMENTO, proceso
                                ' and CIMPORTEEXTRA3 are selected because the quantity and cost
                                ' queries below filter on them.
                                dgvReporteSustitucion = iCLSdevuelveDts.DevuelveDTS("DISTINCT CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ccodigoproducto,admProductos.cnombreproducto,admProductos.cidproducto,'' as CFECHA,case when admUnidadesMedidaPeso.CDESPLIEGUE = '' then admUnidadesMedidaPeso.CABREVIATURA else admUnidadesMedidaPeso.CDESPLIEGUE end as cdespliegue,ccodigoproducto," & cclavesat & ",admUnidadesMedidaPeso.cclaveint,admProductos.ccontrolexistencia,admProductos.cidunixml,seriedoc,'' as cobservamov, serie,admMovimientos.CIDDOCUMENTO,proceso,admMovimientos.CIMPORTEEXTRA3",
                                "planea_produccion inner join admproductos on planea_produccion.idprodu01=admproductos.cidproducto INNER JOIN admUnidadesMedidaPeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad left JOIN admMovimientos ON (planea_produccion.idprodu01=admMovimientos.cidproducto AND CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1 and admMovimientos.CTEXTOEXTRA2 like '%' + convert(varchar,ident) + '%')
                                                      left join admMovimientosSerie ms on admMovimientos.CIDMOVIMIENTO = ms.CIDMOVIMIENTO left join admNumerosSerie ns on ns.CIDSERIE = ms.CIDSERIE left join admCapasProducto cp on cp.CIDPRODUCTO = admProductos.CIDPRODUCTO left join tblMovExt mex on mex.cidmovimie = admMovimientos.CIDMOVIMIENTO",
                                "WHERE padre='" & dgvReporteFam(i2).Item("codigo") & "' and admMovimientos.CIMPORTEEXTRA3 = " & dgvReporteFam(i2).Item("cidproducto") & " AND orden=" & dgvReporte(i).Item("orden") & " AND tipodoc='" & dgvReporte(i).Item("tipodoc") & "' AND folio='" & dgvReporte(i).Item("folio").ToString.Trim & "' and seccion<7 and Ciddocumentode=33 and planea_produccion.SERIEDOC='" & dgvReporte(i).Item("seriedoc").ToString.Trim & "' ", 0).Tables(0)
                            Else
                                ' This is the planeaseries route, with the movement join made on
                                ' the folio key alone. The same extra columns are selected for the
                                ' later filters.
                                dgvReporteSustitucion = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio, CCODIGOPRODUCTO, CNOMBREPRODUCTO, admProductos.CIDPRODUCTO, '' as CFECHA, case when admUnidadesMedidaPeso.CDESPLIEGUE = '' then admUnidadesMedidaPeso.CABREVIATURA else admUnidadesMedidaPeso.CDESPLIEGUE end as CDESPLIEGUE, CCODIGOPRODUCTO, " & cclavesat & ", CCLAVEINT, CCONTROLEXISTENCIA, CIDUNIXML, SERIEDOC, '' as cobservamov, serie, admMovimientos.CIMPORTEEXTRA3, admMovimientos.CIDDOCUMENTO, planea_produccion.proceso",
                                "planea_produccion inner join planeaseries on planea_produccion.ident = planeaseries.identpp INNER JOIN admProductos ON planeaseries.idprodu01 = admProductos.cidProducto inner join admUnidadesMedidaPeso on admProductos.CIDUNIDADBASE=admUnidadesMedidaPeso.CIDUNIDAD left JOIN admMovimientos ON (CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1) 
                                                                     left join admMovimientosSerie ms on admMovimientos.CIDMOVIMIENTO = ms.CIDMOVIMIENTO left join admNumerosSerie ns on ns.CIDSERIE = ms.CIDSERIE left join admCapasProducto cp on cp.CIDPRODUCTO = admProductos.CIDPRODUCTO", "where identpp = " & dgvReporteFam(i2).Item("ident") & " and admMovimientos.CIMPORTEEXTRA3 = " & dgvReporteFam(i2).Item("cidproducto") & " and planeaseries.padre = '" & dgvReporteFam(i2).Item("codigo").ToString.Trim & "'", 0).Tables(0)
                            End If
                            If validaAnexo = True Then
                                If dgvReporteSustitucion.Rows.Count > 0 Then
                                    For index As Integer = 0 To dgvReporteSustitucion.Rows.Count - 1
                                        ' This branch does the same replacement as the first
                                        ' dialect, but looks the unit up in admUnidadesMedidaPeso
                                        ' through cidunidad.
                                        If dgvReporteSustitucion(index).Item("cespremio") = "1" And dgvReporteSustitucion(index).Item("cclaveint") <> "" Then
                                            dgvReporteSustitucion(index).Item("cclaveint") = iCLSdevuelveDts.DevuelveValor("cclaveint", "admUnidadesMedidaPeso", "where cidunidad = " & dgvReporteSustitucion(index).Item("cidunidad"), "S").ToString
                                        End If
                                    Next
                                End If
                                ' The product pass is keyed by cidproducto and ccodigoproducto,
                                ' and the unit pass by ccontrolexistencia and cunidadbase.
                                dgvReporteSustitucion = iclsFuncionesTK.reporteAnexo20(dgvReporteSustitucion, "CodigosSAT", "cidproducto", "ccodigoproducto", "cclaveint")
                                dgvReporteSustitucion = iclsFuncionesTK.reporteAnexo20(dgvReporteSustitucion, "UMSAT", "ccontrolexistencia", "cunidadbase", "cabrevia01")
                            End If
                        Else
                            ' For an unrecognized type no substitution rows are fetched, so
                            ' nothing is added at level 4 for this component.
                            dgvReporteSustitucion = iCLSdevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)
                        End If
                    End If
                    ' Level 4 writes one main grid row per substitution row, followed by one row
                    ' per substitute product found for it. Quantities and costs are held as
                    ' strings because DevuelveValor returns text, and CDbl converts them each time
                    ' they are combined.
                    For i3 = 0 To dgvReporteSustitucion.Rows.Count - 1
                        Dim nCantFolio As String = Nothing
                        Dim dCantSustitucion As String = Nothing
                        Dim nCantSustitucion As String = Nothing
                        Dim dCantDevSustitucion As String = Nothing
                        Dim nCosto_nCantidadDif_nCostoProducto As String = Nothing
                        Dim dgvReporteSustitucion2 As New DataTable
                        ' bandera records whether substitutes exist. The two _Dif accumulators are
                        ' reset for each substitution row and collect the substitutes' figures.
                        Dim bandera As Boolean = False
                        Dim dCantFolio_Dif As Double = 0
                        Dim dCantDevSustitucion_Dif As Double = 0

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Substitutes are products listed in sustitucionmulti as idprodh for
                            ' the row's product (idprodp) that also have a ciddocum02=33 movement
                            ' under the same folio key with cimporte04 equal to the component's
                            ' product id. There is one result row per matching movement, so a
                            ' substitute with several movements appears more than once.
                            dgvReporteSustitucion2 = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOP01, p.CNOMBREP01, p.CIDPRODU01, m.CUNIDADE02, IIF(um.cdesplie01 = '', um.cabrevia01, um.cdesplie01) as CDESPLIEGUE", "sustitucionmulti sm inner join MGW10005 p on sm.idprodh = p.CIDPRODU01 inner join MGW10010 m on m.CIDPRODU01 = p.CIDPRODU01 inner join MGW10026 um on p.cidunida01=um.cidunidad", "where m.CTEXTOEX01 = '" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and sm.idprodp = " & dgvReporteSustitucion(i3).Item("cidprodu01") & " and m.ciddocum02=33 and m.cimporte04=" & dgvReporteFam(i2).Item("cidprodu01"), 0).Tables(0)
                        Else
                            dgvReporteSustitucion2 = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOPRODUCTO, p.CNOMBREPRODUCTO, p.CIDPRODUCTO, m.CUNIDADESCAPTURADAS, case when um.CDESPLIEGUE = '' then um.CABREVIATURA else um.CDESPLIEGUE end as CDESPLIEGUE", "sustitucionmulti sm inner join admProductos p on sm.idprodh = p.CIDPRODUCTO inner join admMovimientos m on m.CIDPRODUCTO = p.CIDPRODUCTO inner join admUnidadesMedidaPeso um on p.CIDUNIDADBASE = um.CIDUNIDAD", "where m.CTEXTOEXTRA1 = '" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and sm.idprodp = " & dgvReporteSustitucion(i3).Item("cidproducto") & " and m.Ciddocumentode=33 and m.CIMPORTEEXTRA4=" & dgvReporteFam(i2).Item("cidproducto"), 0).Tables(0)
                        End If
                        ' When substitutes exist, the main row's sums cover all substitute
                        ' products listed for it rather than its own product. Units from 33-typed
                        ' movements are restricted to this component; units from 32-typed
                        ' movements are restricted to those marked 'DEV'.
                        If dgvReporteSustitucion2.Rows.Count > 0 Then
                            bandera = True
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND ciddocum02=33 and cidprodu01 in (select idprodh from sustitucionmulti where idprodp = " & dgvReporteSustitucion(i3).Item("cidprodu01") & ") AND CIMPORTE04 =" & dgvReporteFam(i2).Item("cidprodu01"), "S").Trim
                                nCantSustitucion = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND ciddocum02=32 and cidprodu01 in (select idprodh from sustitucionmulti where idprodp = " & dgvReporteSustitucion(i3).Item("cidprodu01") & ") and ctextoex02='DEV'", "S").Trim
                            Else
                                nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND CIDDOCUMENTODE=33 and CIDPRODUCTO in (select idprodh from sustitucionmulti where idprodp = " & dgvReporteSustitucion(i3).Item("cidproducto") & ") AND CIMPORTEEXTRA4 =" & dgvReporteFam(i2).Item("cidproducto"), "S").Trim
                                nCantSustitucion = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND ciddocumentode=32 and CIDPRODUCTO in (select idprodh from sustitucionmulti where idprodp = " & dgvReporteSustitucion(i3).Item("cidproducto") & ") and CTEXTOEXTRA2='DEV'", "S").Trim
                            End If
                        Else
                            ' Without substitutes, both sums are limited to the row's own product
                            ' and to movements tied to the component's product id through
                            ' CIMPORTE03.
                            bandera = False
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(cunidades)as total", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTE03 = " & dgvReporteFam(i2).Item("cidprodu01") & " AND cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01") & " AND ciddocum02=33 and cimporte04=" & dgvReporteFam(i2).Item("cidprodu01"), "S").Trim
                                nCantSustitucion = iCLSdevuelveDts.DevuelveValor("sum(cunidades)as total", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTE03 = " & dgvReporteFam(i2).Item("cidprodu01") & " AND cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01") & " AND ciddocum02=32 and ctextoex02='DEV'", "S").Trim
                            Else
                                ' In the second dialect the filter is the row's own
                                ' CIMPORTEEXTRA3. For process MA-3 the 33-typed sum is also
                                ' narrowed to the row's CIDDOCUMENTO, while the 'DEV' sum below is
                                ' not.
                                If dgvReporteSustitucion(i3).Item("proceso").ToString.Trim = "MA-3" Then
                                    nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dgvReporteSustitucion(i3).Item("cimporteextra3") & " AND CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto") & " AND ciddocumentode=33 AND CIDDOCUMENTO =" & dgvReporteSustitucion(i3).Item("ciddocumento"), "S").Trim
                                Else
                                    nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dgvReporteSustitucion(i3).Item("cimporteextra3") & " AND CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto") & " AND ciddocumentode=33", "S").Trim
                                End If
                                nCantSustitucion = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dgvReporteSustitucion(i3).Item("cimporteextra3") & " AND CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto") & " AND ciddocumentode=32 and CTEXTOEXTRA2='DEV'", "S").Trim
                            End If
                        End If
                        ' The text "NULL" and an empty string are both treated as no value and set
                        ' to "0", so the CDbl calls below always receive a number.
                        If nCantFolio = "NULL" Or nCantFolio = "" Then
                            nCantFolio = "0"
                        End If
                        If nCantSustitucion = "NULL" Or nCantSustitucion = "" Then
                            nCantSustitucion = "0"
                        End If

                        ' nCostoProducto holds the main row's cost under the chosen method.
                        ' dFechaCosto is today's date, so historical costs are taken as of today
                        ' and not as of the report's date range.
                        Dim nCostoProducto As String = Nothing
                        Dim dFechaCosto As Date = Now.Date
                        ' If no cost radio is checked, nCostoProducto stays Nothing, which VB
                        ' compares equal to "", and the normalization below turns it into "0".
                        If rdbEstandar.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01").ToString.Trim, "S").Trim
                            Else
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto").ToString.Trim, "S").Trim
                            End If
                        ElseIf rdbPromedio.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Average and last cost read the historical-cost table for
                                ' warehouse 0 with a cost date on or before today, newest first.
                                ' The first dialect writes the date as a {^yyyy/MM/dd} literal,
                                ' and the second as quoted yyyyMMdd text.
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01").ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & dFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                            Else
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto").ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                            End If
                        ElseIf rdbUltimoCosto.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01").ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & dFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                            Else
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto").ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                            End If
                        ElseIf rdbCostoSistema.Checked = True Then
                            ' rdbCostoSistema delegates to dCostoDir with the row's Item(1)
                            ' (product code), Item(3) (product id) and folio key. Str turns the
                            ' Double back into text with a leading space for non-negative values,
                            ' which CDbl still reads.
                            Dim ica As String = dgvReporteSustitucion(i3).Item(1).ToString.Trim
                            Dim iaa As String = dgvReporteSustitucion(i3).Item(3).ToString.Trim
                            Dim iaa2 As String = dgvReporteSustitucion(i3).Item("folio").ToString.Trim
                            nCostoProducto = Str(dCostoDir(ica, iaa, iaa2))
                        ElseIf rdbCostoMovimiento.Checked = True Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Movement cost is a net value: units times captured cost summed
                                ' over the 33-typed movements, minus the same sum over the
                                ' 32-typed 'DEV' ones. For example, 400 issued and 50 returned
                                ' give 350. The first dialect rounds the first sum to 4 decimals.
                                nCostoProducto = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES * ccostoca01),4)", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTE03 = " & dgvReporteFam(i2).Item("cidprodu01") & " AND cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01") & " AND ciddocum02=33", "I")
                                nCostoProducto = CDbl(nCostoProducto) - CDbl(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * ccostoca01)", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTE03 = " & dgvReporteFam(i2).Item("cidprodu01") & " AND cidprodu01=" & dgvReporteSustitucion(i3).Item("cidprodu01") & " AND ciddocum02=32 and ctextoex02='DEV'", "I"))
                            Else
                                ' As with the quantities, the MA-3 process narrows only the
                                ' 33-typed value to the row's CIDDOCUMENTO; the 'DEV' value
                                ' subtracted below is not narrowed.
                                If dgvReporteSustitucion(i3).Item("proceso").ToString.Trim = "MA-3" Then
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * CCOSTOCAPTURADO)", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dgvReporteSustitucion(i3).Item("cimporteextra3") & " AND CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto") & " AND CIDDOCUMENTODE=33 AND CIDDOCUMENTO =" & dgvReporteSustitucion(i3).Item("ciddocumento"), "I")
                                Else
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * CCOSTOCAPTURADO)", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dgvReporteSustitucion(i3).Item("cimporteextra3") & " AND CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto") & " AND CIDDOCUMENTODE=33", "I")
                                End If
                                nCostoProducto = CDbl(nCostoProducto) - CDbl(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * CCOSTOCAPTURADO)", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dgvReporteSustitucion(i3).Item("cimporteextra3") & " AND CIDPRODUCTO=" & dgvReporteSustitucion(i3).Item("cidproducto") & " AND CIDDOCUMENTODE=32 and  CTEXTOEXTRA2='DEV'", "I"))
                            End If
                        End If
                        ' This is the same normalization as for the quantities, and it also covers
                        ' the Nothing left when no cost radio is checked.
                        If nCostoProducto = "NULL" Or nCostoProducto = "" Then
                            nCostoProducto = "0"
                        End If
                        ' A negative cost can occur when the 'DEV' value exceeds the issued value.
                        ' It is replaced by its absolute value, so -12.5 becomes 12.5.
                        If CDbl(nCostoProducto) < 0 Then
                            nCostoProducto = CDbl(nCostoProducto) * -1
                        End If
                        ' The conversion factor is looked up in unidad_conversion by the row's
                        ' product code, Item(1). "NULL" means none was found, and the converted
                        ' figures then stay "0".
                        Dim nFactorConversion As String = iCLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & dgvReporteSustitucion(i3).Item(1) & "'", "S")
                        nCosto_nCantidadDif_nCostoProducto = "0"
                        dCantSustitucion = "0"
                        dCantDevSustitucion = "0"
                        Dim nCantidadDif As Double = 0
                        Dim nCantRecompra As Double = 0
                        Dim dCantSustitucion_Dif As Double = 0
                        ' With a factor, quantities are divided by it and the cost is multiplied
                        ' by it. For example, 120 issued, 20 returned, factor 10 and cost 3 give
                        ' 12 and 2 converted, a difference of 10 and a converted cost of 30. A
                        ' zero difference sets the cost to 0. Setting iDecimales keeps the
                        ' converted columns visible.
                        If nFactorConversion <> "NULL" Then
                            Dim nCantidad As Double = CDbl(nCantFolio) / CDbl(nFactorConversion)
                            dCantSustitucion = nCantidad

                            nCantidad = CDbl(nCostoProducto) * CDbl(nFactorConversion)
                            nCosto_nCantidadDif_nCostoProducto = nCantidad

                            nCantidad = CDbl(nCantSustitucion) / CDbl(nFactorConversion)
                            dCantDevSustitucion = nCantidad

                            nCantidadDif = CDbl(dCantSustitucion) - CDbl(dCantDevSustitucion)
                            iDecimales = 1
                            If nCantidadDif = 0 Then
                                nCostoProducto = 0
                            End If
                        End If
                        ' nCantDevSustitucion_Dif is the net in original units (120 - 20 = 100 in
                        ' the example). nCantRecompra divides the cost by that net and is 0 when
                        ' either side is 0; a value of 250 over 100 units gives 2.5. It is rounded
                        ' to OdbConnection.iDecimalesUnidades without digit grouping so that CDbl
                        ' can read it back.
                        Dim nCantDevSustitucion_Dif As Double = CDbl(nCantFolio) - CDbl(nCantSustitucion)
                        If CDbl(nCostoProducto) = 0 Or nCantDevSustitucion_Dif = 0 Then
                            nCantRecompra = 0
                        Else
                            nCantRecompra = CDbl(FormatNumber(CDbl(nCostoProducto) / nCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False))
                        End If
                        ' Under movement cost, nCostoProducto is a total value, so the main row
                        ' shows the unit value nCantRecompra, then the converted cost, the total,
                        ' and the converted total. With no factor, the converted cells are written
                        ' as 0. These rows end at cclaveint and carry no seriedoc or serie.
                        If rdbCostoMovimiento.Checked = True Then 'ESTA ES LA OPCION COSTO POR AUXILIAR DE INVENTARIOS QUE CONSULTA EL COSTO CALCULADO EN EL AUXILIAR... ADMINPAQ FIERE EL COSTO(NO TOMA EL CALCULO DE LA FORMULA)
                            If nFactorConversion = "NULL" Then
                                Me.dgvReporte.Rows.Add(dgvReporteSustitucion(i3).Item("folio"), dgvReporte(i).Item("orden").ToString, dgvReporteFam(i2).Item(0), dgvReporteFam(i2).Item(1), dgvReporteSustitucion(i3).Item(1), dgvReporteSustitucion(i3).Item(2), dgvReporteFam(i2).Item("proceso"), dgvReporteFam(i2).Item("nombre"),
                                                       FormatNumber(nCantFolio, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       dgvReporteSustitucion(i3).Item(5),
                                                       FormatNumber(nCantRecompra, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(CDbl(nCostoProducto), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       dgvReporteSustitucion(i3).Item("cclaveint"))
                            Else
                                Me.dgvReporte.Rows.Add(dgvReporteSustitucion(i3).Item("folio"), dgvReporte(i).Item("orden").ToString, dgvReporteFam(i2).Item(0), dgvReporteFam(i2).Item(1), dgvReporteSustitucion(i3).Item(1), dgvReporteSustitucion(i3).Item(2), dgvReporteFam(i2).Item("proceso"), dgvReporteFam(i2).Item("nombre"),
                                                       FormatNumber(nCantFolio, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(dCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(dCantDevSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCantidadDif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       dgvReporteSustitucion(i3).Item(5),
                                                       FormatNumber(nCantRecompra, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCosto_nCantidadDif_nCostoProducto, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCostoProducto, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       FormatNumber(nCantidadDif * CDbl(nCosto_nCantidadDif_nCostoProducto), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                       dgvReporteSustitucion(i3).Item("cclaveint").ToString.Trim)
                            End If
                        Else
                            ' For the other methods nCostoProducto is a unit cost, so the row
                            ' shows it with the converted cost and two line totals: net units
                            ' times cost, and converted net times converted cost. In the example,
                            ' 100 x 3 and 10 x 30 both give 300. Item(5) is the unit display name
                            ' in both dialects.
                            Me.dgvReporte.Rows.Add(dgvReporteSustitucion(i3).Item("folio"), dgvReporte(i).Item("orden").ToString, dgvReporteFam(i2).Item(0), dgvReporteFam(i2).Item(1).ToString, dgvReporteSustitucion(i3).Item(1), dgvReporteSustitucion(i3).Item(2), dgvReporteFam(i2).Item("proceso"), dgvReporteFam(i2).Item("nombre"),
                                                   FormatNumber(nCantFolio, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(dCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(dCantDevSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantidadDif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   dgvReporteSustitucion(i3).Item(5),
                                                   FormatNumber(nCostoProducto, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCosto_nCantidadDif_nCostoProducto, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantDevSustitucion_Dif * CDbl(nCostoProducto), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantidadDif * CDbl(nCosto_nCantidadDif_nCostoProducto), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   dgvReporteSustitucion(i3).Item("cclaveint").ToString.Trim,
                                                   dgvReporteSustitucion(i3).Item("seriedoc").ToString.Trim,
                                                   dgvReporteSustitucion(i3).Item("serie").ToString.Trim)
                        End If

                        ' dOpReal keeps the main row's converted quantity (12 in the example, or 0
                        ' without a factor). Each substitute's converted cost is its unit value
                        ' divided by it.
                        Dim dOpReal As Double = CDbl(dCantSustitucion)
                        'FILAS PERTENECIENTES A PROD
                        Dim iFilaSumas As Integer = Me.dgvReporte.Rows.Count - 1
                        Dim dblOpReal As Double = 0
                        Dim sCodigoP As String = Me.dgvReporte.Rows(iFilaSumas).Cells("C1").Value
                        ' Each substitute gets its own cost by the same method, read through its
                        ' own product id. For rdbCostoSistema, Item(1) and Item(2) of the
                        ' substitute row are passed with an empty folio key.
                        For i4 = 0 To dgvReporteSustitucion2.Rows.Count - 1
                            If rdbEstandar.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dgvReporteSustitucion2(i4).Item("CIDPRODU01").ToString.Trim, "S").Trim
                                Else
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dgvReporteSustitucion2(i4).Item("CIDPRODUCTO").ToString.Trim, "S").Trim
                                End If
                            ElseIf rdbPromedio.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dgvReporteSustitucion2(i4).Item("CIDPRODU01").ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & dFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                                Else
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dgvReporteSustitucion2(i4).Item("CIDPRODUCTO").ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                                End If
                            ElseIf rdbUltimoCosto.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dgvReporteSustitucion2(i4).Item("CIDPRODU01").ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & dFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                                Else
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dgvReporteSustitucion2(i4).Item("CIDPRODUCTO").ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                                End If
                            ElseIf rdbCostoSistema.Checked = True Then
                                Dim ica As String = dgvReporteSustitucion2(i4).Item(1).ToString.Trim
                                Dim iaa As String = dgvReporteSustitucion2(i4).Item(2).ToString.Trim
                                Dim iaa2 As String = ""
                                nCostoProducto = Str(dCostoDir(ica, iaa, iaa2))
                            ElseIf rdbCostoMovimiento.Checked = True Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' The substitute's movement cost nets its 33-typed and 'DEV'
                                    ' values under the same folio key, without the component
                                    ' filter used for the main row.
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES * ccostoca01),4)", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND cidprodu01=" & dgvReporteSustitucion2(i4).Item("CIDPRODU01") & " AND ciddocum02=33", "S")
                                    nCostoProducto = CDbl(nCostoProducto) - CDbl(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * ccostoca01)", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND cidprodu01=" & dgvReporteSustitucion2(i4).Item("CIDPRODU01") & " AND ciddocum02=32 and ctextoex02='DEV'", "I"))
                                Else
                                    nCostoProducto = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * CCOSTOCAPTURADO)", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND CIDPRODUCTO=" & dgvReporteSustitucion2(i4).Item("CIDPRODUCTO") & " AND CIDDOCUMENTODE=33", "S")
                                    nCostoProducto = CDbl(nCostoProducto) - CDbl(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES * CCOSTOCAPTURADO)", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND CIDPRODUCTO=" & dgvReporteSustitucion2(i4).Item("CIDPRODUCTO") & " AND CIDDOCUMENTODE=32 and  CTEXTOEXTRA2='DEV'", "I"))
                                End If
                            End If
                            If nCostoProducto = "NULL" Or nCostoProducto = "" Then
                                nCostoProducto = "0"
                            End If
                            ' nCantFolio is recomputed per substitute as its 33-typed units for
                            ' this component. nCantSustitucion keeps the main row's 'DEV' total,
                            ' so the net below subtracts the main row's returns.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND cidprodu01=" & dgvReporteSustitucion2(i4).Item("CIDPRODU01") & " AND ciddocum02=33 AND CIMPORTE04 =" & dgvReporteFam(i2).Item("cidprodu01"), "S").Trim
                            Else
                                nCantFolio = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dgvReporteSustitucion(i3).Item("folio").ToString.Trim & "' AND CIDPRODUCTO=" & dgvReporteSustitucion2(i4).Item("CIDPRODUCTO") & " AND CIDDOCUMENTODE=33 AND CIMPORTEEXTRA4 =" & dgvReporteFam(i2).Item("cidproducto"), "S").Trim
                            End If
                            If nCantFolio = "NULL" Or nCantFolio = "" Then
                                nCantFolio = "0"
                            End If
                            nCantDevSustitucion_Dif = CDbl(nCantFolio) - CDbl(nCantSustitucion)
                            If CDbl(nCostoProducto) = 0 Or nCantDevSustitucion_Dif = 0 Then
                                nCantRecompra = 0
                            Else
                                nCantRecompra = CDbl(FormatNumber(CDbl(nCostoProducto) / nCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False))
                            End If
                            Dim dFactorSustitucion As Double
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The substitute's factor is the factconv of the parent product it
                                ' replaces, found through sustitucionmulti by the substitute's
                                ' code. When it is not positive, the converted values keep
                                ' whatever they last held, from the main row or the previous
                                ' substitute.
                                dFactorSustitucion = CDbl(iCLSdevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join mgw10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where M05.CCODIGOP01='" & dgvReporteSustitucion2(i4).Item("CCODIGOP01") & "'", "I"))
                            Else
                                dFactorSustitucion = CDbl(iCLSdevuelveDts.DevuelveValor("UC.factconv", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01", "where M05.CCODIGOPRODUCTO='" & dgvReporteSustitucion2(i4).Item("CCODIGOPRODUCTO") & "'", "I"))
                            End If

                            If dFactorSustitucion > 0 Then
                                ' For example, with factor 10, 60 issued units become 6, and a
                                ' unit value of 2.4 against the main row's 12 gives a converted
                                ' cost of 0.2. With 20 returned (2 converted), the difference of 4
                                ' times 0.2 gives 0.8.
                                Dim dValor As Double = CDbl(FormatNumber(CDbl(nCantFolio) / dFactorSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False))
                                dCantSustitucion = dValor
                                dValor = CDbl(FormatNumber(nCantRecompra / dOpReal, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False))
                                nCosto_nCantidadDif_nCostoProducto = dValor
                                dValor = CDbl(FormatNumber(CDbl(nCantSustitucion) / dFactorSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False))
                                dCantDevSustitucion = dValor
                                nCantidadDif = CDbl(dCantSustitucion) - CDbl(dCantDevSustitucion)
                                dCantSustitucion_Dif = CDbl(FormatNumber(nCantidadDif * CDbl(nCosto_nCantidadDif_nCostoProducto), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False))
                            End If
                            ' Substitute rows leave the component and process cells blank and take
                            ' code and name from the substitute. The unit name comes from
                            ' CDESPLIEGUE, and the last cell is empty.
                            Me.dgvReporte.Rows.Add(dgvReporteSustitucion(i3).Item("folio"), dgvReporte(i).Item("orden"), "", "", dgvReporteSustitucion2(i4).Item(0), dgvReporteSustitucion2(i4).Item(1), "", "",
                                                   FormatNumber(nCantFolio, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(dCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(dCantDevSustitucion, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCantidadDif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   dgvReporteSustitucion2(i4).Item("CDESPLIEGUE"),
                                                   FormatNumber(nCantRecompra, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCosto_nCantidadDif_nCostoProducto, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(nCostoProducto, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   FormatNumber(dCantSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                   "")
                            dCantFolio_Dif += nCantRecompra
                            ' dCantDevSustitucion_Dif sums the substitutes' costs, and that sum is
                            ' written back onto the main row once the loop ends.
                            dCantDevSustitucion_Dif += CDbl(nCostoProducto)
                        Next

                        ' When substitutes exist, the main row's C16 becomes the summed substitute
                        ' cost, and C15 becomes that sum divided by the value in the main row's
                        ' C8. For example, 90 over 30 gives 3. C8 holds formatted text, which is
                        ' converted to Double on assignment.
                        If bandera = True Then
                            Dim aux2 As Double = Me.dgvReporte.Rows(iFilaSumas).Cells("C8").Value
                            Me.dgvReporte.Rows(iFilaSumas).Cells("C15").Value = FormatNumber(dCantDevSustitucion_Dif / aux2, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
                            Me.dgvReporte.Rows(iFilaSumas).Cells("C16").Value = FormatNumber(dCantDevSustitucion_Dif, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
                        End If
                    Next
                Next
            Next
            ' When no substitution row found a conversion factor, the converted-value columns are
            ' hidden. Once any row sets iDecimales to 1, they all stay visible.
            If iDecimales = 0 Then
                C14.Visible = False
                C10.Visible = False
                C12.Visible = False
                C17.Visible = False
                C19.Visible = False
                C24.Visible = False
                C26.Visible = False
            End If
        Catch ex As Exception
            ' Any failure in a query, conversion or grid write ends the whole report with the
            ' exception's message, and rows added before the failure stay in the grid.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
