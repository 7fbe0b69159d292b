' Fills the component, raw-material and packaging cost tables and the shared listaProc list from
' one product structure. Costos joins dtEstruc to dtproduc three times, once per comp_mt group,
' then walks dtEstruc alone to rebuild listaProc with ClsConceptosCos entries for the mold rows.
' Every lookup goes through ICLSdevuelveDts.DevuelveValor, and OdbConnection.sTipoSistema picks
' which of two catalog table sets is queried. A non-empty sFechaCorte takes the hourly rate from
' units posted against order sOrdProd instead of from the mold catalog, and that path can stop the
' run after showing a message box.
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class ClsFuncionesTK

    ''' <summary>
    ''' Builds the cost tables from the structure rows in dtEstruc (EstructuraProducto) joined to
    ''' dtproduc. Rows with comp_mt 1, 2 or 4 (made in a mold) become components and their
    ''' processes in listaProc, 3 or 5 raw materials and services, 6 packaging. The three output tables receive
    ''' their columns here, so each must arrive without them, since DataColumnCollection.Add throws
    ''' on a duplicate name. Returns 3 when every section is filled. Returns 0 when a cut-off check
    ''' stops it early, and the tables stay partly filled. All cells are strings from FormatNumber
    ''' and are read back with CDbl, so both sides follow the current culture's number format.
    ''' </summary>
    Function Costos(ByRef dtEstruc As DataTable, ByRef dtproduc As DataTable, ByRef dtcomponente As DataTable,
                    ByRef dtMatPrima As DataTable, ByRef dtEmpaque As DataTable, ByRef ndecimal As Integer, ByRef fechaC As Date, Optional ByRef tipoCos As Boolean = True, Optional ByRef porcentMer As Boolean = True, Optional ByRef porcenVar As Double = 0, Optional ByRef sQueCosto As String = "", Optional ByRef sFechaCorte As String = "", Optional ByRef sOrdProd As String = "", Optional ByVal cantCalcular As Double = 0) As Byte
        Dim cols As New DataColumn, mer As New DataColumn, cant As New DataColumn, prodh As New DataColumn, unipro As New DataColumn, ciclop As New DataColumn, rech As New DataColumn, pzaemp As New DataColumn, proceso As New DataColumn, idmolde As New DataColumn, hr As New DataColumn

        ' Every column is typed String, so any number stored here is the culture-formatted text
        ' that FormatNumber returns. Later steps turn it back into a number with CDbl before doing
        ' arithmetic.
        dtcomponente.Columns.Add("codigoC12", Type.GetType("System.String"))
        dtcomponente.Columns.Add("nombreC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("pesoGrC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("pesoMrC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("porMerC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("prodHrC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("uniProC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("cicloPC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("recHumC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("pzaEmpC", Type.GetType("System.String"))
        dtcomponente.Columns.Add("proceso", Type.GetType("System.String"))
        Dim codigMC As New DataColumn, nombrMC As New DataColumn, factorMC As New DataColumn, unimeMC As New DataColumn, costoMC As New DataColumn, imporMC As New DataColumn
        ' Raw-material columns. CostoMC and imporMC are rewritten several times further down, by
        ' the conversion factor and by the cantCalcular block, so the last assignment in each row
        ' wins.
        dtMatPrima.Columns.Add("codigMC", Type.GetType("System.String"))
        dtMatPrima.Columns.Add("nombrMC", Type.GetType("System.String"))
        dtMatPrima.Columns.Add("factoMC", Type.GetType("System.String"))
        dtMatPrima.Columns.Add("unimeMC", Type.GetType("System.String"))
        dtMatPrima.Columns.Add("CostoMC", Type.GetType("System.String"))
        dtMatPrima.Columns.Add("imporMC", Type.GetType("System.String"))
        Dim codigEC As New DataColumn, nombEmC As New DataColumn, factorEC As New DataColumn, unimeEC As New DataColumn, costoEC As New DataColumn, imporEC As New DataColumn
        ' Packaging columns mirror the raw-material ones, and each packaging row gets imporEC =
        ' factoEC * CostoEC at the end.
        dtEmpaque.Columns.Add("codigEC", Type.GetType("System.String"))
        dtEmpaque.Columns.Add("nombEmC", Type.GetType("System.String"))
        dtEmpaque.Columns.Add("factoEC", Type.GetType("System.String"))
        dtEmpaque.Columns.Add("unimeEC", Type.GetType("System.String"))
        dtEmpaque.Columns.Add("CostoEC", Type.GetType("System.String"))
        dtEmpaque.Columns.Add("imporEC", Type.GetType("System.String"))

        ' The query is deferred and only runs at the For Each. CInt on both keys matches them as
        ' integers whatever type the columns hold. A structure row with no matching product drops
        ' out of the result, and a DBNull key makes CInt throw.
        Dim fila = From estructura In dtEstruc
                   Join producto In dtproduc
                       On CInt(estructura.Item("IDPRODU01")) Equals CInt(producto.Item("CIDPRODU01"))
                   Where Trim(estructura.Item("comp_mt")) = "1" Or Trim(estructura.Item("comp_mt")) = "2" Or Trim(estructura.Item("comp_mt")) = "4"

        ' intNumReg doubles as the row index of the row just added. That only lines up when
        ' dtcomponente starts with no rows, because Rows.Add appends after any existing ones.
        Dim intNumReg As Integer = 0

        For Each dtreg In fila
            ' The empty object array adds a row with every column DBNull, and the following lines
            ' then fill it in by column name.
            dtcomponente.Rows.Add(New Object() {})
            dtcomponente.Rows(intNumReg).Item("codigoC12") = dtreg.producto("Ccodigop01").ToString.Trim
            dtcomponente.Rows(intNumReg).Item("nombreC") = dtreg.producto("Cnombrep01").ToString.Trim
            ' peso_u and peso_c are passed to FormatNumber as trimmed text, so each must parse as
            ' a number in the current culture or FormatNumber throws.
            dtcomponente.Rows(intNumReg).Item("pesoGrC") = FormatNumber(dtreg.estructura.Item("peso_u").ToString.Trim, ndecimal)
            dtcomponente.Rows(intNumReg).Item("pesoMrC") = FormatNumber(dtreg.estructura.Item("peso_c").ToString.Trim, ndecimal)
            ' Doubling single quotes keeps a process key that contains an apostrophe inside the
            ' SQL string literal. The same pattern is used for every text key in this method.
            Dim proc As String = ICLSdevuelveDts.DevuelveValor("nombre", "procesos", "WHERE clave='" & dtreg.estructura.Item("proceso").ToString.Trim.Replace("'", "''") & "'", "S").Trim()
            dtcomponente.Rows(intNumReg).Item("proceso") = proc
            ' When porcentMer is True, the scrap percentage comes from the process catalog. When
            ' it is False, the caller's porcenVar goes into every component row unchanged.
            If porcentMer = True Then
                Dim merma As String = ICLSdevuelveDts.DevuelveValor("Merma", "Procesos", "WHERE Clave='" & dtreg.estructura.Item("proceso").ToString.Trim.Replace("'", "''") & "'", "S").Trim()
                ' The code treats the text "NULL" from DevuelveValor as no value. Otherwise the
                ' fraction is scaled to a percentage: a stored 0.05 becomes 5, shown as "5.00"
                ' when ndecimal is 2.
                If merma <> "NULL" Then
                    dtcomponente.Rows(intNumReg).Item("porMerC") = FormatNumber((merma * 100), ndecimal)
                Else
                    ' The fallback is the fixed text "0.00", whatever ndecimal is.
                    dtcomponente.Rows(intNumReg).Item("porMerC") = "0.00"
                End If
            Else
                dtcomponente.Rows(intNumReg).Item("porMerC") = FormatNumber(porcenVar, ndecimal)
            End If

            Dim prod_hr As String
            ' With no cut-off date, the rate per hour is read from the mold on the level-1 machine
            ' for this product. If there is no such row it becomes "0.00".
            If sFechaCorte = "" Then
                prod_hr = ICLSdevuelveDts.DevuelveValor("P_hora", "moldes INNER JOIN  Moldes_maquina ON Moldes.Id_molde=Moldes_maquina.Cve_molde", "WHERE Moldes.Id_molde=" & dtreg.estructura.Item("id_molde").ToString.Trim() &
                                        " AND Idprodu01=" & dtreg.estructura.Item("idprodu01").ToString.Trim() & " AND Nivel_maq=1", "S").Trim()
                If prod_hr = "NULL" Then
                    prod_hr = "0.00"
                End If
            Else
                ' FormatDateTime with ShortDate drops the time part, and the result converts back
                ' to a Date at midnight of the cut-off day.
                Dim f1 As Date = FormatDateTime(CDate(sFechaCorte), DateFormat.ShortDate)
                ' The production start is the finicial of the section-1 planning row for the
                ' order. The order key is the order number as text followed by the folio, and the
                ' highest sufijo is taken first.
                Dim f2 As Date = ICLSdevuelveDts.DevuelveValor("finicial", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden) + folio))='" & Replace(sOrdProd, "'", "''") & "' AND seccion=1 ORDER BY sufijo desc", "S").Trim()
                ' The gap is counted in minutes. The vbSunday argument has no effect on a minute
                ' interval.
                Dim resta As Long = DateDiff(DateInterval.Minute, f2, f1, vbSunday)

                ' A cut-off earlier than the production start ends the whole method with 0. The
                ' three tables keep whatever rows were already added, and listaProc keeps its
                ' previous contents because it is cleared only later.
                If resta < 0 Then
                    MsgBox("La fecha de inicio de produccion es mayor a la fecha de corte")
                    Return 0
                End If
                Dim totMov As String
                ' The total sums the units on documents of type 32 for this component. Those
                ' documents are matched to the order by exact text in one system type and by the
                ' prefix "order->" in the other.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    totMov = ICLSdevuelveDts.DevuelveValor("sum(Cunidades) as total", "mgw10010", "WHERE ctextoex01 = '" & Replace(sOrdProd, "'", "''") & "' AND ciddocum02=32 AND cidprodu01=" & dtreg.estructura.Item("idprodu01").ToString.Trim(), "S").Trim()
                Else
                    totMov = ICLSdevuelveDts.DevuelveValor("sum(CUNIDADES) as total", "admMovimientos", "WHERE CTEXTOEXTRA1 LIKE '" & Replace(sOrdProd, "'", "''") & "->%' AND CIDDOCUMENTODE=32 AND CIDPRODUCTO=" & dtreg.estructura.Item("idprodu01").ToString.Trim(), "S").Trim()
                End If
                ' An empty or "NULL" sum means nothing was posted for this component. The
                ' component's name is shown and the method returns 0 with the tables partly
                ' filled.
                If totMov = "NULL" Or totMov = "" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        MsgBox("No se han registrado movimientos de este componete--> " & ICLSdevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "WHERE Cidprodu01=" & dtreg.estructura.Item("idprodu01").ToString.Trim(), "S").Trim())
                    Else
                        MsgBox("No se han registrado movimientos de este componete--> " & ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dtreg.estructura.Item("idprodu01").ToString.Trim(), "S").Trim())
                    End If
                    Return 0
                End If

                ' Rate = posted units / (8 * minutes). For example, a 1440-minute gap gives 11520
                ' as the divisor, so 5760 units give 0.5. A zero gap uses 24 as the divisor
                ' instead, which avoids dividing by zero.
                Dim unidades As Double = 8 * resta
                If unidades = 0 Then
                    unidades = 24
                End If
                Dim resDiv As Double = CDbl(totMov) / unidades
                prod_hr = CStr(resDiv)
            End If

            ' prod_hr is either catalog text or the CStr of the computed rate, and both are parsed
            ' again by FormatNumber.
            dtcomponente.Rows(intNumReg).Item("prodHrC") = FormatNumber(prod_hr, ndecimal)

            ' The cavity count of the mold fills uniProC. With no mold row the cell is left DBNull
            ' rather than set to zero.
            Dim cavidades As String = ICLSdevuelveDts.DevuelveValor("N_cav", "moldes", "WHERE id_molde=" & dtreg.estructura.Item("id_molde").ToString.Trim(), "S").Trim()
            If cavidades <> "NULL" Then
                dtcomponente.Rows(intNumReg).Item("uniProC") = FormatNumber(CDbl(cavidades), ndecimal)
            End If

            ' The cycle time uses the same mold, machine-level-1 and product filter as the catalog
            ' hourly rate, and defaults to "0.00".
            Dim ciclo As String = ICLSdevuelveDts.DevuelveValor("ciclo", "moldes INNER JOIN  Moldes_maquina ON Moldes.Id_molde=Moldes_maquina.Cve_molde", "WHERE Moldes.Id_molde=" & dtreg.estructura.Item("id_molde").ToString.Trim() & " AND Idprodu01=" & dtreg.estructura.Item("idprodu01").ToString.Trim() & " AND Nivel_maq=1", "S").Trim()
            If ciclo = "NULL" Then
                ciclo = "0.00"
            End If
            dtcomponente.Rows(intNumReg).Item("cicloPC") = FormatNumber(ciclo, ndecimal)

            dtcomponente.Rows(intNumReg).Item("recHumC") = FormatNumber(dtreg.estructura.Item("rh").ToString.Trim(), ndecimal)

            ' pzaEmpC takes an extra amount field from the product catalog of the active system
            ' type.
            Dim impor As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                impor = ICLSdevuelveDts.DevuelveValor("Cimporte01", "mgw10005", "WHERE Cidprodu01=" & dtreg.estructura.Item("idprodu01").ToString.Trim(), "S").Trim()
            Else
                impor = ICLSdevuelveDts.DevuelveValor("CIMPORTEEXTRA1", "admProductos", "WHERE CIDPRODUCTO=" & dtreg.estructura.Item("idprodu01").ToString.Trim(), "S").Trim()
            End If
            dtcomponente.Rows(intNumReg).Item("pzaEmpC") = FormatNumber(impor, ndecimal)

            ' The counter moves on only after every column of the current row is written, so it
            ' always points at the next row to be added.
            intNumReg += 1
        Next

        ' Second pass, over rows with comp_mt 3 or 5. intNumReg restarts at 0 because dtMatPrima
        ' has its own row numbering.
        Dim fila2 = From estructura In dtEstruc
                    Join producto In dtproduc
                        On CInt(estructura.Item("IDPRODU01")) Equals CInt(producto.Item("CIDPRODU01"))
                    Where Trim(estructura.Item("comp_mt")) = "3" Or Trim(estructura.Item("comp_mt")) = "5"
        intNumReg = 0

        For Each dtreg In fila2
            ' FormatNumber rounds the quantity to ndecimal places, and the result text converts
            ' back to Double: 1.2345 with 2 decimals becomes 1.23.
            Dim cantRe As Double = FormatNumber(dtreg.estructura.Item("cantidad"), ndecimal)
            Dim nfRe As Integer = 2
            ' The loop then writes cantRe into row nfRe, so a nonzero result is handled as a match
            ' already in dtMatPrima. That row is updated in place, and no new row is added for
            ' this product.
            If buscaelementodt(dtMatPrima, dtreg.producto("Ccodigop01").ToString.Trim(), cantRe, nfRe) <> 0 Then
                dtMatPrima.Rows(nfRe).Item("factoMC") = cantRe
                ' The recomputed import is stored as a plain Double, with no FormatNumber applied.
                dtMatPrima.Rows(nfRe).Item("imporMC") = CDbl(dtMatPrima.Rows(nfRe).Item("factoMC")) * CDbl(dtMatPrima.Rows(nfRe).Item("CostoMC"))
                Continue For
            End If

            dtMatPrima.Rows.Add(New Object() {})
            dtMatPrima.Rows(intNumReg).Item("codigMC") = dtreg.producto("Ccodigop01").ToString.Trim()
            dtMatPrima.Rows(intNumReg).Item("nombrMC") = dtreg.producto("Cnombrep01").ToString.Trim()
            dtMatPrima.Rows(intNumReg).Item("factoMC") = FormatNumber(dtreg.estructura.Item("cantidad"), ndecimal)

            ' A product listed in unidad_conversion gets the abbreviation of the structure's unit.
            ' Any other product keeps the unit text from its product row.
            Dim monex As String = ICLSdevuelveDts.DevuelveValor("codigop", "unidad_conversion", "where codigop='" & dtreg.producto("Ccodigop01").ToString.Trim().Replace("'", "''") & "'", "S")
            If monex = "NULL" Then
                dtMatPrima.Rows(intNumReg).Item("unimeMC") = dtreg.producto("Cdesplie01")
            Else
                dtMatPrima.Rows(intNumReg).Item("unimeMC") = ICLSdevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso", "where CIDUNIDAD=" & dtreg.estructura.Item("unidad"), "S")
            End If

            Dim infCosto As String
            ' infCosto is only set on the branches that read a cost, and is checked against "NULL"
            ' only on those branches.
            infCosto = Nothing
            Dim campoCosto As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                campoCosto = ICLSdevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
            Else
                campoCosto = ICLSdevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
            End If
            ' For these two values of the product's existence-control field, the cost is the
            ' newest entry of the cost-layer table, ordered by CFECHA descending.
            If campoCosto = "17" Or campoCosto = "9" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTO", "MGw10025", "where CIDPRODU01=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " order by CFECHA desc", "S").Trim()
                Else
                    infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTO", "admCapasProducto", "where CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " order by CFECHA desc", "S").Trim
                End If
                dtMatPrima.Rows(intNumReg).Item("CostoMC") = If(infCosto <> "NULL", FormatNumber(CDbl(infCosto), ndecimal), "0.00")
            Else
                ' When tipoCos is False, costs come from tblcostosetks for the product, and
                ' sQueCosto is ignored.
                If tipoCos = False Then
                    Dim tblCostos As String = ICLSdevuelveDts.DevuelveValor("Costo", "tblcostosetks", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
                    If tblCostos <> "NULL" Then
                        dtMatPrima.Rows(intNumReg).Item("CostoMC") = FormatNumber(CDbl(tblCostos), ndecimal)
                    Else
                        dtMatPrima.Rows(intNumReg).Item("CostoMC") = "0.00"
                    End If
                Else
                    ' sQueCosto must match one of these three texts exactly, including the case.
                    ' Any other value, the empty default among them, falls through to dCostoDir.
                    Select Case sQueCosto
                        Case "Costo Estandar"
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
                            Else
                                infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
                            End If
                        Case "Costo Promedio"
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' In a custom date format the slash becomes the current culture's
                                ' date separator, while the braces and caret are copied as
                                ' written. The other system type instead compares against a quoted
                                ' yyyyMMdd text.
                                infCosto = ICLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND cidalmacen=0 AND Cfechaco01<=" & fechaC.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
                            Else
                                infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & fechaC.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                            End If
                        Case "Ultimo Costo"
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                infCosto = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND cidalmacen=0 AND Cfechaco01<=" & fechaC.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
                            Else
                                infCosto = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & fechaC.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                            End If
                        Case Else
                            Dim idprodu As String = dtreg.producto("Ccodigop01").ToString.Trim()
                            Dim clavprod As String = dtreg.producto("CIDPRODU01").ToString.Trim()
                            Dim uniadmin As String = ""
                            Dim idunidad As String = ""
                            ' Str writes a number with a leading space for non-negative values,
                            ' and never produces "NULL". So this case always reaches the CDbl on
                            ' the next branch.
                            infCosto = Str(dCostoDir(idprodu, clavprod, uniadmin, idunidad))
                    End Select
                    If infCosto <> "NULL" Then
                        dtMatPrima.Rows(intNumReg).Item("CostoMC") = FormatNumber(CDbl(infCosto), ndecimal)
                    Else
                        dtMatPrima.Rows(intNumReg).Item("CostoMC") = "0.00"
                    End If

                End If

            End If
            ' A conversion factor, found by product code, scales both the import and the unit
            ' cost. For example, factoMC 2, factor 1000 and cost 0.05 give imporMC 100 and CostoMC
            ' 50.
            Dim factor As String = Nothing
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                factor = ICLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion INNER JOIN mgw10005 ON unidad_conversion.cidprodu01=mgw10005.cidprodu01", "WHERE ccodigop01='" & dtMatPrima.Rows(intNumReg).Item("codigMC").ToString.Replace("'", "''") & "'", "S").Trim()
            Else
                factor = ICLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion INNER JOIN admproductos ON unidad_conversion.cidprodu01=admproductos.cidproducto", "WHERE ccodigoproducto='" & dtMatPrima.Rows(intNumReg).Item("codigMC").ToString.Replace("'", "''") & "'", "S").Trim()
            End If
            Dim valCant As Double
            If factor <> "NULL" Then
                ' Without a factor, a DBNull cost counts as 0 and imporMC = factoMC * CostoMC. For
                ' example, 3 * 1.50 gives "4.50".
                If dtMatPrima.Rows(intNumReg).Item("CostoMC") = "" Then
                    valCant = 0.0
                Else
                    valCant = dtMatPrima.Rows(intNumReg).Item("CostoMC")
                End If
                dtMatPrima.Rows(intNumReg).Item("imporMC") = FormatNumber(CDbl(dtMatPrima.Rows(intNumReg).Item("factoMC")) * CDbl(factor) * valCant, ndecimal)
                dtMatPrima.Rows(intNumReg).Item("CostoMC") = FormatNumber(CDbl(dtMatPrima.Rows(intNumReg).Item("CostoMC")) * CDbl(factor), ndecimal)
            Else
                If dtMatPrima.Rows(intNumReg).Item("CostoMC") Is DBNull.Value Then
                    valCant = 0.0
                Else
                    valCant = dtMatPrima.Rows(intNumReg).Item("CostoMC")
                End If
                dtMatPrima.Rows(intNumReg).Item("imporMC") = FormatNumber(CDbl(dtMatPrima.Rows(intNumReg).Item("factoMC")) * valCant, ndecimal)
            End If
            ' A nonzero cantCalcular recomputes the row by the structure's unit code. Rows whose
            ' unit is none of the four codes keep the values set above.
            If cantCalcular <> 0.0 Then
                If dtreg.estructura("unidad").ToString.Trim = "COM-1" Or dtreg.estructura("unidad").ToString.Trim = "PROD-1" Then
                    dtMatPrima.Rows(intNumReg).Item("CostoMC") = FormatNumber(dtreg.estructura.Item("cantidad"), ndecimal)
                    Dim valunit As Double
                    If dtreg.estructura("unidad").ToString.Trim = "PROD-1" Then
                        ' For PROD-1, the unit value is the newest amount (highest idMonto) of the
                        ' extra expense whose code equals the material code, or 0 if there is
                        ' none.
                        Dim sMonto As String = ICLSdevuelveDts.DevuelveValor("top 1 monto", "tblgextras CE inner join tblmonext ME on CE.idgtoext=ME.idgtoext", "WHERE CE.codgtoext='" & dtMatPrima.Rows(intNumReg).Item("codigMC").ToString.Replace("'", "''") & "' order by idMonto desc", "S").Trim()
                        valunit = If(sMonto = "NULL", 0, CDbl(sMonto))
                    Else
                        ' For COM-1, the standard cost comes from the product catalog. With a
                        ' third system type value, valunit keeps its default of 0.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            valunit = ICLSdevuelveDts.DevuelveValor("CCOSTOES01", "mgw10005", "WHERE ccodigop01='" & dtMatPrima.Rows(intNumReg).Item("codigMC").ToString.Replace("'", "''") & "'", "S").Trim()
                        Else
                            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                valunit = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "where ccodigoproducto='" & dtMatPrima.Rows(intNumReg).Item("codigMC").ToString.Replace("'", "''") & "'", "S").Trim()
                            End If
                        End If
                    End If
                    ' imporMC first holds cantCalcular and is then multiplied by the new CostoMC.
                    ' For example, valunit 3, factoMC 2 and cantCalcular 10 give CostoMC 6 and
                    ' imporMC 60.
                    dtMatPrima.Rows(intNumReg).Item("imporMC") = FormatNumber(cantCalcular, ndecimal)
                    dtMatPrima.Rows(intNumReg).Item("CostoMC") = FormatNumber(valunit * CDbl(dtMatPrima.Rows(intNumReg).Item("factoMC")), ndecimal)
                    dtMatPrima.Rows(intNumReg).Item("imporMC") = FormatNumber(CDbl(dtMatPrima.Rows(intNumReg).Item("imporMC")) * CDbl(dtMatPrima.Rows(intNumReg).Item("CostoMC")), ndecimal)
                ElseIf dtreg.estructura("unidad").ToString.Trim = "COM-2" Or dtreg.estructura("unidad").ToString.Trim = "PROD-2" Then
                    ' For COM-2 and PROD-2, the cost is spread over cantCalcular units. For
                    ' example, CostoMC 50 with cantCalcular 10 becomes 5, and factoMC then becomes
                    ' 5 * 10 = 50. cantCalcular is nonzero here, so the division is defined.
                    dtMatPrima.Rows(intNumReg).Item("factoMC") = FormatNumber(dtreg.estructura.Item("cantidad"), ndecimal)
                    dtMatPrima.Rows(intNumReg).Item("imporMC") = FormatNumber(cantCalcular, ndecimal)
                    dtMatPrima.Rows(intNumReg).Item("CostoMC") = FormatNumber(CDbl(dtMatPrima.Rows(intNumReg).Item("CostoMC")) / cantCalcular, ndecimal)
                    dtMatPrima.Rows(intNumReg).Item("factoMC") = FormatNumber(CDbl(dtMatPrima.Rows(intNumReg).Item("CostoMC")) * cantCalcular, ndecimal)
                End If
            End If

            intNumReg += 1
        Next

        ' Third pass, over rows with comp_mt 6, filling dtEmpaque from its own row 0.
        Dim fila3 = From estructura In dtEstruc
                    Join producto In dtproduc
                        On CInt(estructura.Item("IDPRODU01")) Equals CInt(producto.Item("CIDPRODU01"))
                    Where Trim(estructura.Item("comp_mt")) = "6"
        intNumReg = 0

        For Each dtreg In fila3
            ' Unlike the raw-material pass, the quantity used for a match is not rounded first.
            Dim cantEm As Double = CDbl(dtreg.estructura.Item("cantidad"))
            Dim nfEm As Integer = 0
            ' As with raw materials, a nonzero result updates row nfEm with the quantity and
            ' recomputes its import, and no new row is added.
            If buscaelementodt(dtEmpaque, dtreg.producto("Ccodigop01").ToString.Trim(), cantEm, nfEm) <> 0 Then
                dtEmpaque.Rows(nfEm).Item("factoEC") = FormatNumber(cantEm, ndecimal)
                dtEmpaque.Rows(nfEm).Item("imporEC") = FormatNumber(CDbl(dtEmpaque.Rows(nfEm).Item("factoEC")) * CDbl(dtEmpaque.Rows(nfEm).Item("CostoEC")), ndecimal)
                Continue For
            End If

            dtEmpaque.Rows.Add(New Object() {})
            dtEmpaque.Rows(intNumReg).Item("codigEC") = dtreg.producto("Ccodigop01").ToString.Trim()
            dtEmpaque.Rows(intNumReg).Item("nombEmC") = dtreg.producto("Cnombrep01").ToString.Trim()
            dtEmpaque.Rows(intNumReg).Item("factoEC") = FormatNumber(dtreg.estructura.Item("cantidad"), ndecimal)

            ' This uses the same unit rule as raw materials: a product found in unidad_conversion
            ' takes the structure unit's abbreviation.
            If ICLSdevuelveDts.DevuelveValor("codigop", "unidad_conversion", "where codigop='" & dtreg.producto("Ccodigop01").ToString.Trim().Replace("'", "''") & "'", "S") = "NULL" Then
                dtEmpaque.Rows(intNumReg).Item("unimeEC") = dtreg.producto("Cdesplie01")
            Else
                dtEmpaque.Rows(intNumReg).Item("unimeEC") = ICLSdevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso", "where CIDUNIDAD=" & dtreg.estructura.Item("unidad"), "S")
            End If

            ' With tipoCos False, a missing tblcostosetks cost is written through FormatNumber, so
            ' it follows ndecimal. The raw-material pass writes a fixed "0.00" in the same case.
            If tipoCos = False Then
                Dim tblCostos As String = ICLSdevuelveDts.DevuelveValor("Costo", "tblcostosetks", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
                If tblCostos <> "NULL" Then
                    dtEmpaque.Rows(intNumReg).Item("CostoEC") = FormatNumber(CDbl(tblCostos), ndecimal)
                Else
                    dtEmpaque.Rows(intNumReg).Item("CostoEC") = FormatNumber(0, ndecimal)
                End If
            Else
                Dim infCosto As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    infCosto = ICLSdevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "WHERE Ccodigop01='" & dtreg.producto("Ccodigop01").ToString.Trim().Replace("'", "''") & "'", "S").Trim()
                Else
                    infCosto = ICLSdevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CCODIGOPRODUCTO='" & dtreg.producto("Ccodigop01").ToString.Trim().Replace("'", "''") & "'", "S").Trim()
                End If
                Dim valCosto As String = "0"
                ' This is the same cost selection as for raw materials, with the same date formats
                ' and the same dCostoDir fallback. There is no existence-control check and no
                ' conversion factor in this pass.
                Select Case sQueCosto
                    Case "Costo Estandar"
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOES01", "Mgw10005", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
                        Else
                            infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim(), "S").Trim()
                        End If
                    Case "Costo Promedio"
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            infCosto = ICLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND cidalmacen=0 AND Cfechaco01<=" & fechaC.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
                        Else
                            infCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & fechaC.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                        End If
                    Case "Ultimo Costo"
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            infCosto = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND cidalmacen=0 AND Cfechaco01<=" & fechaC.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
                        Else
                            infCosto = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & dtreg.producto("CIDPRODU01").ToString.Trim() & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & fechaC.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                        End If
                    Case Else
                        Dim idprodu As String = dtreg.producto("Ccodigop01").ToString.Trim()
                        Dim clavprod As String = dtreg.producto("CIDPRODU01").ToString.Trim()
                        Dim uniadmin As String = ""
                        Dim idunidad As String = ""
                        infCosto = Str(dCostoDir(idprodu, clavprod, uniadmin, idunidad))
                End Select
                If infCosto <> "NULL" Then
                    dtEmpaque.Rows(intNumReg).Item("CostoEC") = FormatNumber(CDbl(infCosto), ndecimal)
                Else
                    dtEmpaque.Rows(intNumReg).Item("CostoEC") = "0.00"
                End If
            End If
            ' The import is quantity times unit cost. For example, factoEC 4 and CostoEC 2.5 give
            ' "10.00".
            dtEmpaque.Rows(intNumReg).Item("imporEC") = FormatNumber(CDbl(dtEmpaque.Rows(intNumReg).Item("factoEC")) * CDbl(dtEmpaque.Rows(intNumReg).Item("CostoEC")), ndecimal)

            intNumReg += 1
        Next

        ' Last pass. It walks dtEstruc alone, without the product join, so mold rows whose product
        ' is absent from dtproduc still produce an entry in listaProc.
        Dim dtlinqListProceso As EnumerableRowCollection(Of DataRow) = From filaProc In dtEstruc
                                                                        Where Trim(filaProc.Item("comp_mt")) = "1" Or Trim(filaProc.Item("comp_mt")) = "2" Or Trim(filaProc.Item("comp_mt")) = "4"
        ' listaProc lives outside this method and is emptied here on every run that reaches this
        ' point. A caller reading it after a return of 0 sees the list from an earlier call.
        listaProc.Clear()
        Dim fila_act As Integer = 0
        Dim totalreg As Integer = dtlinqListProceso.Count()
        For Each drListProceso As DataRow In dtlinqListProceso
            Dim sProcesoAListar As String = drListProceso("proceso").ToString.Trim()
            ' Rows with a blank process key add nothing to listaProc.
            If drListProceso("proceso").ToString.Trim() <> "" Then
                Dim strConultaP As String = Nothing
                ' The catalog hourly rate defaults to 1 here, while the component table defaults
                ' to "0.00". Assigning 1 to a String stores the text "1".
                If sFechaCorte = "" Then
                    strConultaP = ICLSdevuelveDts.DevuelveValor("P_hora", "moldes INNER JOIN  Moldes_maquina ON Moldes.Id_molde=Moldes_maquina.Cve_molde", "WHERE Moldes.Id_molde=" & drListProceso("Id_molde").ToString.Trim() & " AND Idprodu01=" & drListProceso("Idprodu01").ToString.Trim() & " AND Nivel_maq=1", "S").Trim()
                    If strConultaP = "NULL" Then
                        strConultaP = 1
                    End If
                Else
                    Dim f1 As Date = FormatDateTime(CDate(sFechaCorte), DateFormat.ShortDate)
                    ' The start date here comes from the planning row with padre='0', not the
                    ' section-1 row used above. No negative-interval check is made, so a start
                    ' after the cut-off gives a negative rate.
                    Dim f2 As Date = ICLSdevuelveDts.DevuelveValor("finicial", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden) + folio))='" & Replace(sOrdProd, "'", "''") & "' AND padre='0'", "S").Trim()
                    Dim resta As Long = DateDiff(DateInterval.Minute, f2, f1, vbSunday)
                    Dim totMov As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        totMov = ICLSdevuelveDts.DevuelveValor("sum(Cunidades) as total", "mgw10010", "WHERE ctextoex01 = '" & Replace(sOrdProd, "'", "''") & "' AND ciddocum02=32 AND cidprodu01=" & drListProceso("idprodu01").ToString.Trim(), "S").Trim()
                    Else
                        totMov = ICLSdevuelveDts.DevuelveValor("sum(CUNIDADES) as total", "admMovimientos", "WHERE CTEXTOEXTRA1 LIKE '" & Replace(sOrdProd, "'", "''") & "->%' AND CIDDOCUMENTODE=32 AND CIDPRODUCTO=" & drListProceso("idprodu01").ToString.Trim(), "S").Trim()
                    End If

                    ' Missing posted units stop the method with 0 here too. The three tables are
                    ' already complete at this point, and listaProc is partly filled.
                    If totMov = "NULL" Or totMov = "" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            MsgBox("No se han registrado movimientos de este componete--> " & ICLSdevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "WHERE Cidprodu01=" & drListProceso("idprodu01").ToString.Trim(), "S").Trim())
                        Else
                            MsgBox("No se han registrado movimientos de este componete--> " & ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & drListProceso("idprodu01").ToString.Trim(), "S").Trim())
                        End If
                        Return 0
                    End If
                    ' The same divisor rule applies: 8 * minutes, or 24 when the gap is zero.
                    Dim unidades As Double = 8 * resta
                    If unidades = 0 Then
                        unidades = 24
                    End If
                    Dim resDiv As Double = CDbl(totMov) / unidades
                    strConultaP = CStr(resDiv)
                End If
                ' Each entry keeps the raw mold, process, product and rh values from the structure
                ' row, together with the hourly-rate text worked out above.
                Dim objConceptosPro As New ClsConceptosCos
                objConceptosPro.DidMolde = drListProceso("Id_molde")
                objConceptosPro.DcveProceso = drListProceso("proceso")
                objConceptosPro.DidProdu = drListProceso("Idprodu01")
                objConceptosPro.Dprod_hr = strConultaP
                objConceptosPro.DrH = drListProceso("rh")
                listaProc.Add(objConceptosPro)
            End If
            fila_act += 1
        Next
        ' 3 is returned only when all four passes finish without an early return.
        Return 3
    End Function
End Class
