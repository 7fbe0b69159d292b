' Fills the dgvReporte grid with, for each component of a production plan, how much is still
' outstanding after reservations, consumption and returns, plus its cost. rptFaltantes walks
' planea_produccion in three nested levels: parent rows with padre '0', their children with
' seccion up to 2, and the component rows under each child. Every query goes through
' iCLSdevuelveDts, and each time OdbConnection.sTipoSistema picks either the mgw-table schema or
' the adm-table schema. The checked cost radio button sets each component's unit cost, and an
' optional unidad_conversion factor rescales quantities and cost. Components listed in
' sustitucionmulti are priced by averaging their substitute products.
Partial Public Class FrmRpCos01
    Inherits Form

    ''' <summary>
    ''' sCondicion must be a WHERE fragment that can take an " and ..." suffix, because the parent
    ''' query appends the padre filter and ORDER BY to it. Every result row is appended to
    ''' dgvReporte. Any exception from the nested queries or conversions ends the whole report in
    ''' the Catch below.
    ''' </summary>
    Private Sub rptFaltantes(ByVal sCondicion As String, ByVal stipoCosto As String)
        CLSCanvasCarga.IniciaCarga()
        ' Counts parent orders that were fully processed. The error message shows it so the
        ' failing parent can be located.
        Dim iorden As Integer = 0
        Try
            Dim dtPadre As DataTable
            Dim dcosto As Double
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' folioop rebuilds the text key that movements carry in ctextoex01 / ctextoextra1.
                ' For orden 15, folio 'A7', tipodoc 'OP' and empty seriedoc, STR(15) pads to "
                ' 15", then "+A7" and trimming give "15A7", and the result is "15A7->OP". With
                ' seriedoc 'B' it becomes "15A7->OP_B".
                Dim sUnidad As String = "orden,tipodoc,proceso,procesos.nombre,codigo,folio,ccodigop01,mgw10005.cnombrep01,seriedoc,IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folioop"
                Dim sTablas As String = "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01"
                ' Only rows with padre '0' are parents. Ordering by orden fixes the order in which
                ' rows reach the grid.
                sCondicion = sCondicion & " and padre='0' order by orden"
                Dim sqlstatement As String = sUnidad & sTablas & sCondicion
                ' The three query pieces together are capped at 1000 characters. A long condition
                ' from many selected items aborts the report with a message before anything is
                ' queried.
                If sqlstatement.Length > 1000 Then
                    MsgBox("Son demasiados elementos selecionados para realizar el reporte... Disminuya elementos en el destino", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                dtPadre = iCLSdevuelveDts.DevuelveDTS(sUnidad, sTablas, sCondicion).Tables(0)
            Else
                ' Same parent query as the mgw branch, but it uses CASE instead of IIF and treats
                ' a NULL seriedoc like an empty one when building folioop.
                dtPadre = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,proceso,procesos.nombre,codigo,folio,ccodigoproducto,cnombreproducto,seriedoc, CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folioop", "planea_produccion INNER JOIN procesos on planea_produccion.proceso=procesos.clave INNER JOIN admproductos on planea_produccion.idprodu01=admproductos.cidproducto", sCondicion & " and padre='0' order by orden").Tables(0)
            End If
            dcosto = 0
            ' Each parent row is matched to its children by the four key columns orden, tipodoc,
            ' folio and seriedoc. folio and seriedoc are trimmed before they are quoted.
            For z = 0 To dtPadre.Rows.Count - 1
                Dim dtHijos As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' agregue el left join para procesos para que me muestre los vacios
                    dtHijos = iCLSdevuelveDts.DevuelveDTS("ccodigop01,mgw10005.cnombrep01,codigo,cidprodu01,proceso,procesos.nombre, ident, serie", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 left JOIN procesos on planea_produccion.proceso=procesos.clave", "WHERE seccion<=2 and orden=" & dtPadre.Rows(z).Item("orden") & " AND tipodoc='" & dtPadre.Rows(z).Item("tipodoc") & "' AND folio='" & dtPadre.Rows(z).Item("folio").ToString.Trim & "' and seriedoc='" & dtPadre.Rows(z).Item("seriedoc").ToString.Trim & "' order by sufijo").Tables(0)
                Else
                    ' Column 3 of dtHijos is the child's product id (cidprodu01 / cidproducto).
                    ' Later filters on CIMPORTE04 / CIMPORTEEXTRA4 compare against it. The left
                    ' join to procesos keeps children that have no matching process.
                    dtHijos = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,codigo,cidproducto,proceso,procesos.nombre, ident, serie", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO left JOIN procesos on planea_produccion.proceso=procesos.clave", "WHERE seccion<=2 and orden=" & dtPadre.Rows(z).Item("orden") & " AND tipodoc='" & dtPadre.Rows(z).Item("tipodoc") & "' AND folio='" & dtPadre.Rows(z).Item("folio").ToString.Trim & "' and seriedoc='" & dtPadre.Rows(z).Item("seriedoc").ToString.Trim & "'").Tables(0)
                End If

                ' For each child, its serie value decides where the component rows are read from.
                For y = 0 To dtHijos.Rows.Count - 1
                    Dim dtMovimientos As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' CDbl on serie throws if the value is not numeric, which stops the report
                        ' through the outer Catch. A serie of 1 reads components straight from
                        ' planea_produccion (padre = serie). Any other value reads them from
                        ' planeaseries linked by the child's ident.
                        If CDbl(dtHijos.Rows(y).Item("serie").ToString.Trim) = 1 Then
                            ' DISTINCT collapses the duplicates that the left join to mgw10010 can
                            ' produce, since no mgw10010 column is selected. In dtMovimientos,
                            ' column 1 is the product code, column 2 the name, column 4 the unit
                            ' abbreviation and column 5 the product id; the code below reads them
                            ' by index.
                            dtMovimientos = iCLSdevuelveDts.DevuelveDTS("distinct IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as ordprod,ccodigop01,mgw10005.cnombrep01,cantidad,cabrevia01,mgw10005.cidprodu01,seriedoc,'' as cobserva01, serie, reservado, salida_act", "planea_produccion left join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 left JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad left join mgw10010 ON (IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.ctextoex01) and mgw10010.CIMPORTE03 = " & dtHijos.Rows(y).Item("ident") & " and mgw10010.ciddocum02=33", "WHERE padre='" & dtHijos.Rows(y).Item("serie") & "' AND orden=" & dtPadre.Rows(z).Item("orden") & " AND tipodoc='" & dtPadre.Rows(z).Item("tipodoc") & "' AND folio='" & dtPadre.Rows(z).Item("folio").ToString.Trim & "' and seccion<7 and seriedoc='" & dtPadre.Rows(z).Item("seriedoc").ToString.Trim & "' and planea_produccion.proceso <> 'MA-3'").Tables(0)
                        Else
                            ' Takes cantidad and salida_act from planeaseries, filtered by identpp
                            ' = the child's ident and padre = its serie. The process 'MA-3'
                            ' exclusion still applies through planea_produccion.
                            dtMovimientos = iCLSdevuelveDts.DevuelveDTS("distinct IIF(seriedoc='',RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as ordprod,CCODIGOP01,mgw10005.CNOMBREP01,planeaseries.cantidad,cabrevia01,mgw10005.cidprodu01,seriedoc,'' as cobservamov, serie, reservado, planeaseries.salida_act", "planea_produccion left join planeaseries on planea_produccion.ident = planeaseries.identpp left JOIN mgw10005 ON planeaseries.idprodu01 = mgw10005.CIDPRODU01 left join mgw10026 on mgw10005.cidunida01=mgw10026.CIDUNIDAD left JOIN mgw10010 ON (IIF(seriedoc='',RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))=mgw10010.ctextoex01) and mgw10010.CIMPORTE03 = " & dtHijos.Rows(y).Item("ident") & " and mgw10010.ciddocum02=33", "where planeaseries.identpp = " & dtHijos.Rows(y).Item("ident") & " and planeaseries.padre = '" & dtHijos.Rows(y).Item("serie") & "' and planeaseries.seccion<7 and planea_produccion.proceso <> 'MA-3'").Tables(0)
                        End If
                    Else
                        If CDbl(dtHijos.Rows(y).Item("serie").ToString.Trim) = 1 Then
                            ' Besides the key text and CIMPORTEEXTRA3, this join requires ident to
                            ' equal the part of CTEXTOEXTRA2 after its first hyphen. For example,
                            ' 'X-57' yields '57'.
                            dtMovimientos = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,ccodigoproducto,admproductos.cnombreproducto,cantidad,admUnidadesMedidaPeso.cabreviatura,admproductos.cidproducto,seriedoc,'' as cobservamov, serie, reservado, salida_act", "planea_produccion left join admproductos on planea_produccion.idprodu01=admproductos.cidproducto left JOIN admunidadesmedidapeso ON admProductos.cidunidadbase=admUnidadesMedidaPeso.cidunidad left JOIN admMovimientos ON (/*planea_produccion.idprodu01=admMovimientos.cidproducto AND*/ CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1) and admMovimientos.CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("ident") & " and admMovimientos.Ciddocumentode=33 and ident=SUBSTRING( admMovimientos.CTEXTOEXTRA2,PATINDEX('%-%',admMovimientos.CTEXTOEXTRA2)+1,LEN(admMovimientos.CTEXTOEXTRA2))", "WHERE padre='" & dtHijos.Rows(y).Item("serie") & "' AND orden=" & dtPadre.Rows(z).Item("orden") & " AND tipodoc='" & dtPadre.Rows(z).Item("tipodoc") & "' AND folio='" & dtPadre.Rows(z).Item("folio").ToString.Trim & "' and seccion<7 and /*admMovimientos.CIMPORTEEXTRA4 = " & dtHijos.Rows(y).Item("ident") & " and*/ seriedoc='" & dtPadre.Rows(z).Item("seriedoc").ToString.Trim & "' and planea_produccion.proceso <> 'MA-3'").Tables(0)
                        Else
                            dtMovimientos = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as ordprod,ccodigoproducto,admproductos.cnombreproducto,planeaseries.cantidad,admUnidadesMedidaPeso.cabreviatura,admproductos.cidproducto,seriedoc,'' as cobservamov, serie, reservado, planeaseries.salida_act", "planea_produccion left join planeaseries on planea_produccion.ident = planeaseries.identpp left JOIN admProductos ON planeaseries.idprodu01 = admProductos.cidProducto left join admUnidadesMedidaPeso on admProductos.CIDUNIDADBASE=admUnidadesMedidaPeso.CIDUNIDAD left JOIN admMovimientos ON (CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(planea_produccion.orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END=admMovimientos.ctextoextra1) and admMovimientos.CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("ident") & " and admMovimientos.Ciddocumentode=33", "where planeaseries.identpp = " & dtHijos.Rows(y).Item("ident") & " and planeaseries.padre = '" & dtHijos.Rows(y).Item("serie") & "' and planeaseries.seccion<7 and planea_produccion.proceso <> 'MA-3'").Tables(0)
                        End If
                    End If

                    ' Per-component working values are re-declared on each pass, so the substitute
                    ' totals, the substitute flag and the unit text start fresh for every
                    ' component.
                    For w = 0 To dtMovimientos.Rows.Count - 1
                        Dim numproceso As String = Nothing
                        ' Today's date is the upper bound for the cost-history lookups in both the
                        ' main and substitute cost paths.
                        Dim hoy As Date = Now.Date
                        Dim dtprodh As New DataTable
                        Dim bBnd As Boolean = False
                        Dim cunid As String = ""
                        Dim StrReManu As String = ""
                        Dim dcostocont As Double = 0
                        Dim iCcont As Integer = 0

                        ' Exactly one of these radio buttons is expected to be checked. If none
                        ' is, numproceso stays Nothing, and because Nothing compares equal to ""
                        ' in VB, the later check turns it into "0".
                        If rdbEstandar.Checked Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                numproceso = iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dtMovimientos.Rows(w).Item(5).ToString.Trim, "S").Trim
                            Else
                                numproceso = iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5).ToString.Trim, "S").Trim
                            End If
                        ElseIf rdbPromedio.Checked Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The mgw branch writes the date as a brace-caret literal. The adm
                                ' branch compares a yyyyMMdd string. Both restrict to warehouse 0
                                ' and sort newest first.
                                numproceso = iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dtMovimientos.Rows(w).Item(5).ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & hoy.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                            Else
                                numproceso = iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5).ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & hoy.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                            End If
                        ElseIf rdbUltimoCosto.Checked Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                numproceso = iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dtMovimientos.Rows(w).Item(5).ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & hoy.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                            Else
                                numproceso = iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5).ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & hoy.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                            End If
                        ElseIf rdbCostoSistema.Checked Then
                            Dim codigoP As String = dtMovimientos.Rows(w).Item(1).ToString.Trim
                            Dim idprodu As String = dtMovimientos.Rows(w).Item(5).ToString.Trim
                            Dim tp As String = ""
                            ' Str puts a leading space before non-negative numbers. numproceso is
                            ' converted back implicitly wherever it is used in arithmetic.
                            numproceso = Str(dCostoDir(codigoP, idprodu, tp))
                        ElseIf rdbCostoMovimiento.Checked Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Both values come from the same movements: same order key,
                                ' document type 33, CIMPORTE03 equal to the child's serie, and the
                                ' component's product id.
                                Dim numerocostos1 As String = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTE03 = " & dtHijos.Rows(y).Item("serie") & " AND cidprodu01=" & dtMovimientos.Rows(w).Item(5) & " AND ciddocum02=33", "S")
                                Dim numeroCOstoscap As String = iCLSdevuelveDts.DevuelveValor("round(ccostoca01," & OdbConnection.iDecimalesUnidades & ")", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTE03 = " & dtHijos.Rows(y).Item("serie") & " AND cidprodu01=" & dtMovimientos.Rows(w).Item(5) & " AND ciddocum02=33", "S")
                                If numerocostos1 = "" Or numerocostos1 = "NULL" Then : numerocostos1 = "0" : End If
                                If numeroCOstoscap = "" Or numeroCOstoscap = "NULL" Then : numeroCOstoscap = 0 : End If
                                ' The implicit string-to-number product over the unit total leaves
                                ' the captured cost. For example, 4 units at 12.5 give 4 * 12.5 /
                                ' 4 = 12.5.
                                numproceso = numerocostos1 * numeroCOstoscap / numerocostos1
                            Else
                                Dim numerocostos1 As Double = iCLSdevuelveDts.DevuelveValor("CUNIDADES", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("serie") & " AND CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5) & " AND CIDDOCUMENTODE=33", "I")
                                Dim numeroCostoscap As Double = iCLSdevuelveDts.DevuelveValor("CCOSTOCAPTURADO", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("serie") & " AND CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5) & " AND CIDDOCUMENTODE=33", "I")

                                ' When both lookups return zero, the aggregate query is skipped
                                ' and the cost is set to "0".
                                If numerocostos1 = 0 And numeroCostoscap = 0 Then
                                    numproceso = "0"
                                Else
                                    ' The cost is the unit-weighted average of captured costs,
                                    ' rounded to iDecimalesUnidades. For example, 2 units at 10
                                    ' and 3 units at 15 give (20 + 45) / 5 = 13.
                                    numproceso = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES * CCOSTOCAPTURADO)/sum(CUNIDADES)," & OdbConnection.iDecimalesUnidades & ")", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("serie") & " AND CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5) & " AND CIDDOCUMENTODE=33", "S")
                                End If
                            End If
                        End If

                        ' Lookups that return nothing come back as "NULL" or an empty string.
                        ' These and the other listed strings are normalised to "0" before any
                        ' arithmetic.
                        If numproceso = "NULL" Or numproceso = "" Or numproceso = "NeuN" Then : numproceso = "0" : End If
                        Dim cunimed As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Units already consumed for this component under this order and
                            ' child. In the mgw branch the sum is also limited to movements whose
                            ' CIMPORTE04 equals the child's product id.
                            cunimed = iCLSdevuelveDts.DevuelveValor("sum(cunidades)as total", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTE03 = " & dtHijos.Rows(y).Item("serie") & " AND cidprodu01=" & dtMovimientos.Rows(w).Item(5) & " AND ciddocum02=33 AND CIMPORTE04 =" & dtHijos.Rows(y).Item(3), "S").Trim
                        Else
                            cunimed = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("serie") & " AND CIDPRODUCTO=" & dtMovimientos.Rows(w).Item(5) & " AND CIDDOCUMENTODE=33", "S").Trim
                        End If
                        If cunimed = "NULL" Or cunimed = "" Then : cunimed = "0" : End If
                        Dim cdevol As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Returns are summed from document type 32 movements marked 'DEV' in
                            ' the second text field, with the same order key, serie and product
                            ' filters.
                            cdevol = iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "mgw10010", "where ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTE03 = " & dtHijos.Rows(y).Item("serie") & " and cidprodu01=" & dtMovimientos.Rows(w).Item(5) & " and ciddocum02=32 and ctextoex02='DEV'", "S")
                        Else
                            cdevol = iCLSdevuelveDts.DevuelveValor("sum(cunidades) devoluciones", "admmovimientos", "where ctextoextra1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("serie") & " and cidproducto=" & dtMovimientos.Rows(w).Item(5) & " and ciddocumentode=32 and ctextoextra2='DEV'", "S")
                        End If

                        If cdevol = "NULL" Or cdevol = "" Then : cdevol = "0" : End If
                        ' A per-product conversion factor keyed by product code. The string "NULL"
                        ' means there is no conversion row, and quantities and cost then stay as
                        ' they are.
                        Dim cfactconv As String = iCLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & dtMovimientos.Rows(w).Item(1) & "'", "S")
                        Dim number1 As Double
                        Dim number2 As Double
                        If cfactconv <> "NULL" Then
                            ' With a factor, planned quantity is multiplied and returns are
                            ' divided by it. For example, cantidad 10 and factor 2.5 give 25, and
                            ' 5 returned units give 2. Both are rounded to iDecimalesUnidades.
                            number1 = FormatNumber(CDbl(dtMovimientos.Rows(w).Item("cantidad")) * cfactconv, OdbConnection.iDecimalesUnidades)
                            number2 = FormatNumber(cdevol / cfactconv, OdbConnection.iDecimalesUnidades)
                            ' The unit cost is multiplied by the same factor, so the cost column
                            ' matches the converted quantity.
                            Dim number3 As Double = FormatNumber(numproceso * cfactconv, OdbConnection.iDecimalesUnidades)
                            numproceso = number3
                        Else
                            number1 = dtMovimientos.Rows(w).Item("cantidad")
                            number2 = cdevol
                        End If

                        ' When the product has a converted unit name, its abbreviation is looked
                        ' up by name. Otherwise the movement row's own abbreviation (column 4) is
                        ' shown.
                        Dim cuniadmea As String = iCLSdevuelveDts.DevuelveValor("uenom", "unidad_conversion", "WHERE Codigop='" & dtMovimientos.Rows(w).Item(1) & "'", "S")
                        Dim abrevunidad As String
                        If cuniadmea <> "NULL" Then
                            Dim iabreviatura As String = iCLSdevuelveDts.DevuelveValor("cabreviatura", "admUnidadesMedidaPeso ", "where CNOMBREUNIDAD='" & cuniadmea.ToString.Trim & "'", "S")
                            abrevunidad = iabreviatura.ToString.Trim
                        Else
                            abrevunidad = dtMovimientos.Rows(w).Item(4)
                        End If

                        Dim starget As Double = 0
                        Dim cabrevia As String = dtMovimientos.Rows(w).Item(4)
                        Dim ccantidad As Double = 0

                        ' A component with any sustitucionmulti rows as idprodp is priced from its
                        ' substitute products rather than from itself.
                        If iCLSdevuelveDts.DevuelveValor("count(idprodp)", "sustitucionmulti", "WHERE idprodp=" & dtMovimientos.Rows(w).Item(5).ToString.Trim, "S") > 0 Then

                            bBnd = True
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' cunid sums the substitutes' consumption (type 33), limited to
                                ' the child's product id. StrReManu sums their 'DEV' returns (type
                                ' 32). The substitute ids come from the subquery on
                                ' sustitucionmulti.
                                cunid = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' AND ciddocum02=33 and cidprodu01 in (select idprodh from sustitucionmulti where idprodp = " & dtMovimientos.Rows(w).Item(5) & ") AND CIMPORTE04 =" & dtHijos.Rows(y).Item(3), "S").Trim
                                StrReManu = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' AND ciddocum02=32 and cidprodu01 in (select idprodh from sustitucionmulti where idprodp = " & dtMovimientos.Rows(w).Item(5) & ") and ctextoex02='DEV'", "S").Trim
                            Else
                                cunid = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' AND CIDDOCUMENTODE=33 and CIDPRODUCTO in (select idprodh from sustitucionmulti where idprodp = " & dtMovimientos.Rows(w).Item(5) & ") AND CIMPORTEEXTRA4 =" & dtHijos.Rows(y).Item(3), "S").Trim
                                StrReManu = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)as total", "admMovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' AND ciddocumentode=32 and CIDPRODUCTO in (select idprodh from sustitucionmulti where idprodp = " & dtMovimientos.Rows(w).Item(5) & ") and CTEXTOEXTRA2='DEV'", "S").Trim

                            End If

                            If cunid = "NULL" Or cunid = "" Then : cunid = "0" : End If
                            If StrReManu = "NULL" Or StrReManu = "" Then : StrReManu = "0" : End If
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' One row per movement of each substitute under the parent's
                                ' folioop key, aliased to the adm column names so both schemas can
                                ' be read by the same names below.
                                dtprodh = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOP01 as CCODIGOPRODUCTO, p.CNOMBREP01 as CNOMBREPRODUCTO, p.CIDPRODU01 as CIDPRODUCTO, m.CUNIDADE02 as CUNIDADESCAPTURADAS", "sustitucionmulti sm inner join MGW10005 p on sm.idprodh = p.CIDPRODU01 inner join MGW10010 m on m.CIDPRODU01 = p.CIDPRODU01", "where m.CTEXTOEX01 = '" & dtPadre.Rows(z).Item("folioop").ToString.Trim & "' and sm.idprodp = " & dtMovimientos.Rows(w).Item(5) & " and m.ciddocum02=33 and m.cimporte04=" & dtHijos.Rows(y).Item(3)).Tables(0)
                            Else
                                dtprodh = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOPRODUCTO, p.CNOMBREPRODUCTO, p.CIDPRODUCTO, m.CUNIDADESCAPTURADAS", "sustitucionmulti sm inner join admProductos p on sm.idprodh = p.CIDPRODUCTO inner join admMovimientos m on m.CIDPRODUCTO = p.CIDPRODUCTO", "where m.CTEXTOEXTRA1 = '" & dtPadre.Rows(z).Item("folioop").ToString.Trim & "' and sm.idprodp = " & dtMovimientos.Rows(w).Item(5) & " and m.Ciddocumentode=33 and m.CIMPORTEEXTRA4 =" & dtHijos.Rows(y).Item(3)).Tables(0)
                            End If

                            ' Each substitute movement row is priced with the checked cost method.
                            ' The result is added to dcostocont and counted in iCcont, so the
                            ' average can be taken afterwards.
                            For q = 0 To dtprodh.Rows.Count - 1
                                If rdbEstandar.Checked Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        numproceso = iCLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim, "S").Trim
                                    Else
                                        numproceso = iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim, "S").Trim
                                    End If
                                ElseIf rdbPromedio.Checked Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        numproceso = iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & hoy.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                                    Else
                                        numproceso = iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & hoy.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                                    End If
                                ElseIf rdbUltimoCosto.Checked Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        numproceso = iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim & " AND cidalmacen=0 AND Cfechaco01<=" & hoy.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                                    Else
                                        numproceso = iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & hoy.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                                    End If
                                ElseIf rdbCostoSistema.Checked Then
                                    Dim codigoP As String = dtprodh.Rows(q).Item("CCODIGOPRODUCTO").ToString.Trim
                                    Dim idprodu As String = dtprodh.Rows(q).Item("CIDPRODUCTO").ToString.Trim
                                    Dim tp As String = ""
                                    numproceso = Str(dCostoDir(codigoP, idprodu, tp))
                                ElseIf rdbCostoMovimiento.Checked Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        Dim numerocostos1 As String = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTE03 = " & dtHijos.Rows(y).Item("serie") & " AND cidprodu01=" & dtprodh.Rows(q).Item("CIDPRODUCTO") & " AND ciddocum02=33", "S")
                                        Dim numeroCOstoscap As String = iCLSdevuelveDts.DevuelveValor("round(ccostoca01," & OdbConnection.iDecimalesUnidades & ")", "mgw10010", "WHERE ctextoex01='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTE03 = " & dtHijos.Rows(y).Item("serie") & " AND cidprodu01=" & dtprodh.Rows(q).Item("CIDPRODUCTO") & " AND ciddocum02=33", "S")
                                        If numerocostos1 = "" Or numerocostos1 = "NULL" Then : numerocostos1 = "0" : End If
                                        If numeroCOstoscap = "" Or numeroCOstoscap = "NULL" Then : numeroCOstoscap = 0 : End If
                                        ' Same unit-total arithmetic as for the main component,
                                        ' here for the substitute's movements.
                                        numproceso = numerocostos1 * numeroCOstoscap / numerocostos1
                                    Else
                                        numproceso = iCLSdevuelveDts.DevuelveValor("round(sum(CUNIDADES * CCOSTOCAPTURADO)/sum(CUNIDADES)," & OdbConnection.iDecimalesUnidades & ")", "admmovimientos", "WHERE CTEXTOEXTRA1='" & dtMovimientos.Rows(w).Item("ordprod").ToString.Trim & "' and CIMPORTEEXTRA3 = " & dtHijos.Rows(y).Item("serie") & " AND CIDPRODUCTO=" & dtprodh.Rows(q).Item("CIDPRODUCTO") & " AND CIDDOCUMENTODE=33", "S")
                                    End If
                                End If

                                If numproceso = "NULL" Or numproceso = "" Or numproceso = "NeuN" Then
                                    numproceso = "0"
                                Else
                                    ' ccantidad holds the factor of the original component, not of
                                    ' the substitute. It keeps the value from the last priced
                                    ' substitute and stays 0 if none was priced.
                                    ccantidad = iCLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "where cidprodu01=" & dtMovimientos.Rows(w).Item(5), "I")
                                    If ccantidad > 0 Then
                                        ' The substitute cost is scaled by the factor and rounded
                                        ' to two decimals. For example, a cost of 8 with factor
                                        ' 1.5 gives 12.00.
                                        numproceso = FormatNumber(numproceso * ccantidad, 2)
                                    End If
                                End If

                                iCcont = iCcont + 1
                                dcostocont = dcostocont + numproceso
                            Next

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' For substituted components, the unit abbreviation shown comes
                                ' from the unit that unidad_conversion maps through uidestruc.
                                cabrevia = iCLSdevuelveDts.DevuelveValor("cabrevia01", "mgw10026 M26 inner join unidad_conversion UC on M26.CIDUNIDAD=UC.uidestruc", "where cidprodu01=" & dtMovimientos.Rows(w).Item(5), "S").Trim
                            Else
                                cabrevia = iCLSdevuelveDts.DevuelveValor("cabreviatura", "admUnidadesMedidaPeso M26 inner join unidad_conversion UC on M26.CIDUNIDAD=UC.uidestruc", "where cidprodu01=" & dtMovimientos.Rows(w).Item(5), "S").Trim
                            End If

                        End If
                        If bBnd Then

                            ' For substituted components, the base quantity is the planned
                            ' cantidad minus the reserved amount.
                            starget = CDbl(dtMovimientos.Rows(w).Item("cantidad")) - CDbl(dtMovimientos.Rows(w).Item("reservado"))
                            ' This row is written only when the remainder equals salida_act and
                            ' the planned quantity is zero. It uses the last numproceso and the
                            ' component's own returns, and the substitute average is not applied.
                            If starget = CDbl(dtMovimientos.Rows(w).Item("salida_act")) And CDbl(dtMovimientos.Rows(w).Item("cantidad")) = 0 Then
                                dgvReporte.Rows.Add(dtMovimientos.Rows(w).Item("ordprod"), dtHijos.Rows(y).Item(0), dtHijos.Rows(y).Item(1), dtMovimientos.Rows(w).Item(1), dtMovimientos.Rows(w).Item(2), dtHijos.Rows(y).Item("proceso"), dtHijos.Rows(y).Item("nombre"), FormatNumber(dtMovimientos.Rows(w).Item("cantidad"), OdbConnection.iDecimalesUnidades), dtMovimientos.Rows(w).Item("reservado"), FormatNumber(starget - CDbl(dtMovimientos.Rows(w).Item("reservado")), OdbConnection.iDecimalesUnidades), FormatNumber(cdevol, OdbConnection.iDecimalesUnidades), FormatNumber(starget + CDbl(cdevol) - CDbl(dtMovimientos.Rows(w).Item("reservado")), OdbConnection.iDecimalesUnidades), dtMovimientos.Rows(w).Item(4), FormatNumber((starget + CDbl(cdevol)) * numproceso, OdbConnection.iDecimalesUnidades), "", "", "", "", "", cabrevia, dtMovimientos.Rows(w).Item(4), FormatNumber(dtMovimientos.Rows(w).Item("cantidad"), OdbConnection.iDecimalesUnidades))
                            Else
                                ' Otherwise the remainder is converted by the component's factor,
                                ' when one was found.
                                If ccantidad > 0 Then : starget = starget * ccantidad : End If

                                cdevol = CDbl(StrReManu)
                                ' The cost is the plain average over the priced substitute rows.
                                ' For example, 10 and 14 give 12. With no substitute rows, 0 / 0
                                ' gives NaN, and the next check turns that into 0.
                                numproceso = dcostocont / iCcont
                                If numproceso = "NULL" Or numproceso = "" Or numproceso = "NeuN" Or numproceso = "NaN" Then : numproceso = "0" : End If
                                dgvReporte.Rows.Add(dtMovimientos.Rows(w).Item("ordprod"), dtHijos.Rows(y).Item(0), dtHijos.Rows(y).Item(1), dtMovimientos.Rows(w).Item(1), dtMovimientos.Rows(w).Item(2), dtHijos.Rows(y).Item("proceso"), dtHijos.Rows(y).Item("nombre"), FormatNumber(dtMovimientos.Rows(w).Item("cantidad"), OdbConnection.iDecimalesUnidades), dtMovimientos.Rows(w).Item("reservado"), FormatNumber(starget - CDbl(dtMovimientos.Rows(w).Item("reservado")), OdbConnection.iDecimalesUnidades), FormatNumber(cdevol, OdbConnection.iDecimalesUnidades), FormatNumber(starget + CDbl(cdevol) - CDbl(dtMovimientos.Rows(w).Item("reservado")), OdbConnection.iDecimalesUnidades), dtMovimientos.Rows(w).Item(4), FormatNumber((starget + CDbl(cdevol)) * numproceso, OdbConnection.iDecimalesUnidades), "", "", "", "", "", cabrevia, dtMovimientos.Rows(w).Item(4), FormatNumber(dtMovimientos.Rows(w).Item("cantidad"), OdbConnection.iDecimalesUnidades))
                            End If
                        Else
                            starget = CDbl(cunimed) - CDbl(dtMovimientos.Rows(w).Item("salida_act")) - CDbl(cdevol)
                            If starget = 0 Then
                                starget = dtMovimientos.Rows(w).Item("cantidad")
                            End If
                            ' Outstanding quantity is converted planned quantity minus reserved,
                            ' minus consumed, plus converted returns. For example, 25 - 5 - 12 + 2
                            ' = 10. The cost column is this amount times the unit cost.
                            Dim dFaltante As Decimal = number1 - CDbl(dtMovimientos.Rows(w).Item("reservado")) - CDbl(cunimed) + number2
                            ' The grid receives 22 values in a fixed order: order key, child code
                            ' and name, component code and name, process code and name, planned
                            ' quantity, reserved, the remainder before returns, returns, the
                            ' remainder after returns, unit, cost, five blanks, two unit or name
                            ' fields, and planned quantity again.
                            dgvReporte.Rows.Add(dtMovimientos.Rows(w).Item("ordprod"), dtHijos.Rows(y).Item(0), dtHijos.Rows(y).Item(1), dtMovimientos.Rows(w).Item(1), dtMovimientos.Rows(w).Item(2), dtHijos.Rows(y).Item("proceso"), dtHijos.Rows(y).Item("nombre"), FormatNumber(dtMovimientos.Rows(w).Item("cantidad"), OdbConnection.iDecimalesUnidades), dtMovimientos.Rows(w).Item("reservado"), FormatNumber(number1 - CDbl(dtMovimientos.Rows(w).Item("reservado")) - CDbl(cunimed), OdbConnection.iDecimalesUnidades), FormatNumber(number2, OdbConnection.iDecimalesUnidades), FormatNumber(number1 - CDbl(dtMovimientos.Rows(w).Item("reservado")) - CDbl(cunimed) + number2, OdbConnection.iDecimalesUnidades), abrevunidad, FormatNumber(dFaltante * numproceso, OdbConnection.iDecimalesUnidades), "", "", "", "", "", dtMovimientos.Rows(w).Item(4), dtMovimientos.Rows(w).Item(2), FormatNumber(dtMovimientos.Rows(w).Item("cantidad"), OdbConnection.iDecimalesUnidades))
                        End If
                    Next
                Next
                ' iorden grows only after a parent's children and components have all been
                ' written.
                iorden = iorden + 1
            Next
        Catch ex As Exception
            ' The message adds iorden, the count of parents finished before the failure. Rows
            ' already added stay in the grid.
            MessageBox.Show(ex.Message & " " & iorden)
        End Try
    End Sub

End Class
