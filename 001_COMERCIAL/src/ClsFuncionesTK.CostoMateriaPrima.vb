' Works out unit costs for production costing. dCostoMP picks one product's material cost from the
' accounting tables, choosing the source by the product's existence-control value and then its
' costing method. costoProd prices the processes held in listaProc for a quantity, under every
' active concept of a spending type. llenaLista refills listaProc, as Costos also does, and one of
' them must run before costoProd, which reads the per-hour rates stored there. Each query branches
' on OdbConnection.sTipoSistema, using the AdminPAQ tables for "AdminPAQ" and the adm tables
' otherwise, and the text "NULL" from DevuelveValor means no value was found.
Partial Public Class ClsFuncionesTK
    ''' <summary>
    ''' Returns the rounded cost of product id sIdProd. sCodAlm matters only for costing method 2,
    ''' where it picks the warehouse whose history row is read.
    ''' </summary>
    Public Function dCostoMP(ByVal sIdProd As String, ByVal sCodAlm As String) As Double
        Dim dCosto As Double
        Dim sTipoCosteo As String
        ' Starts as "0", so a costing method that no Case below matches gives a cost of 0.
        Dim sCostoPromedio As String = "0"
        ' History lookups keep the newest row dated on or before today.
        Dim dFecha As Date = Now
        Dim sMetodoCosteo As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            sTipoCosteo = ICLSdevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where Cidprodu01=" & sIdProd, "S").Trim()
        Else
            sTipoCosteo = ICLSdevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CIDPRODUCTO=" & sIdProd, "S").Trim()
        End If
        ' Control values 17 and 9 take the plain average of all the product's cost layers, without
        ' weighting by quantity, so layers of 10 and 20 give 15.
        If sTipoCosteo = "17" Or sTipoCosteo = "9" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCostoPromedio = ICLSdevuelveDts.DevuelveValor("AVG(CCOSTO) as promedio", "MGw10025 ", "where CIDPRODU01=" & sIdProd, "S").Trim()
            Else
                sCostoPromedio = ICLSdevuelveDts.DevuelveValor("AVG(CCOSTO) as promedio", "admCapasProducto ", "where CIDPRODUCTO=" & sIdProd, "S").Trim()
            End If
        ElseIf sTipoCosteo = "4" Then
            ' Control value 4 takes the last cost from the newest history row of almacen 0.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCostoPromedio = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
            Else
                sCostoPromedio = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
            End If
        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sMetodoCosteo = ICLSdevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "WHERE Cidprodu01=" & sIdProd, "S").Trim()
            Else
                sMetodoCosteo = ICLSdevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CIDPRODUCTO=" & sIdProd, "S").Trim()
            End If
            ' The method text is compared with numeric Case values, so "1" matches Case 1.
            Select Case sMetodoCosteo
                Case 1 'PEPS
                    'Dtm10017(historico)  'Dtm10025(Capas)
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
                    Else
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                    End If
                Case 2
                    Dim sIdAlmacen As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sIdAlmacen = ICLSdevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & Replace(sCodAlm, "'", "''") & "'", "S")
                    Else
                        sIdAlmacen = ICLSdevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "where ccodigoalmacen='" & Replace(sCodAlm, "'", "''") & "'", "S")
                    End If
                    ' An unknown warehouse code comes back as "NULL" and falls back to almacen 0,
                    ' the same rows the other methods read.
                    If sIdAlmacen = "NULL" Then
                        sIdAlmacen = "0"
                    End If
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE cidprodu01=" & sIdProd & " AND cidalmacen=" & sIdAlmacen & " AND Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S")
                    Else
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=" & sIdAlmacen & " AND CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                    End If
                Case 6 'Ultimo Costo
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " And cidalmacen=0 And Cfechaco01<=" & dFecha.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim()
                    Else
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " And CIDALMACEN=0 And CFECHACOSTOH<='" & dFecha.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim()
                    End If
                ' Methods 5 and 8 both use the product's standard cost.
                Case 5, 8 'Costo estandar
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Cidprodu01=" & sIdProd, "S").Trim()
                    Else
                        sCostoPromedio = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & sIdProd, "S").Trim()
                    End If
            End Select
        End If

        ' Both "NULL" and an empty result give 0. Any other text must parse as a number, or CDbl
        ' throws.
        If sCostoPromedio <> "NULL" Then
            If sCostoPromedio <> "" Then
                ' FormatNumber rounds to iDecimalesUnidades and returns text, which is converted
                ' back to Double. For example, 12.3456 with 2 decimals gives 12.35.
                dCosto = FormatNumber(CDbl(sCostoPromedio), OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.False)
            Else
                dCosto = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
            End If
        Else
            dCosto = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
        End If
        Return dCosto
    End Function
    ''' <summary>
    ''' cadena is inserted raw as a WHERE condition on the cost tables, so it must be valid SQL on
    ''' its own. dCantidad is the quantity whose process hours are priced, and the total is rounded
    ''' to iDecimal.
    ''' </summary>
    Public Function costoProd(ByRef cadena As String, ByRef tipoGasto As Byte, ByRef dCantidad As Double, ByRef iDecimal As Integer) As Double
        Dim dubCosto, dubCostoUnidad, DubTotal, resultadoHR, dResultadoGral As Double
        Dim dtConceptos, dtCostosProc As DataTable
        dubCosto = 0
        dubCostoUnidad = 0
        DubTotal = 0
        resultadoHR = 0
        dResultadoGral = 0
        costoProd = 0
        ' Only concepts with estado 0 count, and with none the result is 0.
        dtConceptos = ICLSdevuelveDts.DevuelveDTS("Codconcep,Nomconcep", "tblConcepGastosPrinovio", "WHERE estado=0 AND tipogasto=" & tipoGasto, 0).Tables(0)
        For xx = 0 To dtConceptos.Rows.Count - 1
            'buscamos cuales costos están en el historial
            dtCostosProc = ICLSdevuelveDts.DevuelveDTS("tblcostosgraltk.Codcosto,tblcostosgraltk.nomcosto,procesos.clave,tbldetalleCostostk.porcentaje,tblcostosgraltk.Montocosto,cantidad,Factor,tblcostosgraltk.idcosto,nombre", "tblcostosgraltk INNER JOIN tbldetalleCostostk ON tblcostosgraltk.idcosto = tbldetalleCostostk.idcosto INNER JOIN procesos ON procesos.id_pross =tbldetalleCostostk.idproceso INNER JOIN tblConcepGastosPrinovio ON tbldetalleCostostk.idconcepto = tblConcepGastosPrinovio.idconcepto", "WHERE (" & cadena & ") AND tblcostosgraltk.estado=0 AND tblConcepGastosPrinovio.Codconcep ='" & dtConceptos(xx)(0).ToString().Trim() & "'", 0).Tables(0)

            ' Reset for each concept, so each concept's matches are summed on their own before
            ' being added to DubTotal.
            dResultadoGral = 0
            ' A cost row is added once for each listaProc entry whose process key equals its
            ' clave, so a process listed twice is charged twice.
            For cont = 0 To listaProc.Count - 1
                For i = 0 To dtCostosProc.Rows.Count - 1
                    If dtCostosProc(i)(2).ToString().Trim() = _listaProc(cont).DcveProceso Then
                        ' A process with zero output per hour adds nothing instead of dividing by
                        ' zero.
                        If _listaProc(cont).Dprod_hr = 0 Then
                            resultadoHR = 0
                        Else
                            ' Hours needed for the quantity, so 500 units at 250 per hour give 2.
                            resultadoHR = FormatNumber((dCantidad * 1) / _listaProc(cont).Dprod_hr, iDecimal, TriState.True, TriState.True, TriState.UseDefault)
                        End If
                        ' Column 5 is cantidad. When it is 0, the hourly cost is derived from
                        ' porcentaje, Factor, Montocosto and the unit's cantidadhr rather than
                        ' taken from Montocosto.
                        If CDbl(dtCostosProc(i)(5).ToString().Trim()) = 0 Then
                            Dim dCantidadHr As Double = ICLSdevuelveDts.DevuelveValor("cantidadhr", "tblcostunidmtks INNER JOIN tblcostosgraltk ON tblcostunidmtks.idunidad = tblcostosgraltk.idunidad", "WHERE idcosto=" & dtCostosProc(i)(7).ToString().Trim(), "S").Trim()
                            Dim dCantidadConcepto As Double = dtCostosProc(i)(6)
                            ' Computes (porcentaje / 100 × Factor) / Montocosto / cantidadhr. For
                            ' example, 50, 200, 10 and 5 give 100 / 10 / 5 = 2.
                            dubCosto = FormatNumber((((CDbl(dtCostosProc(i)(3).ToString().Trim()) / 100) * dCantidadConcepto) / CDbl(dtCostosProc(i)(4).ToString().Trim())) / dCantidadHr, iDecimal, TriState.UseDefault, TriState.True, TriState.True)
                        Else
                            ' Otherwise Montocosto itself is the cost per hour.
                            dubCosto = FormatNumber(dtCostosProc(i)(4).ToString().Trim(), iDecimal, TriState.True, TriState.False, TriState.False)
                        End If
                        ' Cost for this process is hourly cost times hours, so 40 × 2 = 80.
                        dubCostoUnidad = dubCosto * resultadoHR
                        dResultadoGral = dResultadoGral + dubCostoUnidad
                    End If
                Next
            Next
            DubTotal = DubTotal + dResultadoGral
        Next
        ' Both branches round the total to iDecimal and differ only in the display flags passed to
        ' FormatNumber.
        If tipoGasto = 0 Then
            costoProd = FormatNumber(DubTotal, iDecimal, TriState.True, TriState.UseDefault, TriState.False)
        Else
            costoProd = FormatNumber(DubTotal, iDecimal, TriState.True, TriState.True, TriState.True)
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the process list that costoProd reads from dtLista, whose first five columns must
    ''' be process key, molde id, product id, output per hour and rh, in that order.
    ''' </summary>
    Public Sub llenaLista(ByVal dtLista As DataTable)
        Dim objConceptos As ClsConceptosCos
        ' Clearing first keeps entries from an earlier fill or from Costos from remaining.
        listaProc.Clear()
        For indice As Integer = 0 To dtLista.Rows.Count - 1
            objConceptos = New ClsConceptosCos()
            objConceptos.DcveProceso = dtLista(indice)(0).ToString().Trim()
            objConceptos.DidMolde = dtLista(indice)(1).ToString().Trim()
            objConceptos.DidProdu = dtLista(indice)(2).ToString().Trim()
            ' Output per hour and rh go through CDbl, so a blank or non-numeric cell throws and
            ' leaves the list holding only the rows added before it.
            objConceptos.Dprod_hr = CDbl(dtLista(indice)(3).ToString().Trim())
            objConceptos.DrH = CDbl(dtLista(indice)(4).ToString().Trim())
            listaProc.Add(objConceptos)
        Next
    End Sub
End Class
