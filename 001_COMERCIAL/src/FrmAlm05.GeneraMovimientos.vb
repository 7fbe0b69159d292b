' Turns each flagged row of the component grid into two inventory documents: consumption rows in
' DgvSalidas and one production-entry row in DgvEntradas, which Salidas and Entradas then post.
' Before any work it rejects orders whose components use controlled-stock codes, asks for
' confirmation, and requires both concepts and both warehouses. Rows are processed from last to
' first. For each one both grids are cleared and rebuilt, so each posting covers only that
' component. OdbConnection.sFolio is reset to "1" before each posting and read afterwards to
' report the folio, and the results for all components go into one summary before bkwMovAlmacen is
' started.
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    Private Sub tsbGenera_Click(sender As Object, e As EventArgs) Handles tsbGenera.Click
        Try
            Dim dtsPrSal As DataTable
            Dim dtSal As DataTable
            Dim CADENA As String = Nothing
            Dim iContProcSalida As Integer
            ' This default condition on the issuing warehouse is kept whenever the warehouse-name
            ' lookup in the stock check returns "NULL".
            Dim dCond As String = "cidalmacen=" & Me.idAlmacenS
            Dim dtsPrEnt As DataTable
            Dim index As Integer

            pgbEntradas.Value = 0
            ' sFolio is shared with the posting routines, which overwrite it. The value left there
            ' after each call is what the summary reports as the folio.
            OdbConnection.sFolio = "1"

            Dim existeComp As Integer
            Dim sMobDepos As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The order key is built as orden+folio+"->"+tipodoc, plus "_"+seriedoc when a
                ' series exists. Orden 15, folio "A", tipodoc "OP" and series "S1" give
                ' "15A->OP_S1". If any component of that order has a control code in the listed
                ' set, the run stops with the message shown. The AdminPAQ branch escapes quotes
                ' with CHR(39); the other branch doubles them.
                existeComp = iclsDevuelveDts.DevuelveValor("count(PT.cnombrep01)", "planea_produccion PP INNER JOIN mgw10005 PT ON PP.idprodu01=PT.cidprodu01", "WHERE IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" & txtOrdProd.Text.Replace("'", "'+CHR(39)+'") & "' AND PT.ccontrol01 in (17,9,4,3)", "I")
            Else
                existeComp = iclsDevuelveDts.DevuelveValor("count(PT.CNOMBREPRODUCTO)", "planea_produccion PP INNER JOIN admProductos PT on PP.idprodu01=PT.CIDPRODUCTO", "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" & txtOrdProd.Text.Replace("'", "''") & "' and CCONTROLEXISTENCIA in(17,9,4,3)", "I")
            End If
            If existeComp > 0 Then
                MsgBox("Es imposible realizar movimientos en automáticos. Debido a que alguno de sus componentes o materias prima, tiene asignados el concepto criterio de control (Lotes, series, pedimentos y características)")
                Exit Sub
            End If
            ' An underscore in the order text means it carries a series. The key expression then
            ' appends "_"+seriedoc; otherwise it appends an empty literal. This fragment is
            ' spliced into the structure query in the stock check.
            If txtOrdProd.Text.Contains("_") Then
                sMobDepos = "'_'+RTRIM(LTRIM(seriedoc))"
            Else
                sMobDepos = "''"
            End If
            ' Answering No to the confirmation ends the run before anything is built or posted.
            If MsgBox("¿La información registrada para realizar los movimientos es correcta?" & vbCr & "Si elige Sí se procederá con el proceso, de lo contrario, puede regresar a verificar su información", vbCritical + vbYesNo) = vbNo Then
                Exit Sub
            End If
            ' A disabled Existencias button gives a second prompt about negative stock, and this
            ' mode also skips the stock check further down.
            If tsbExisten.Enabled = False Then
                If MsgBox("¡Algunos movimientos podrían generar existencias negativas!" & vbCr & "La configuración del sistema administrativo permite realizar movimientos con existencias negativas", vbYesNo + vbExclamation) = vbNo Then
                    Exit Sub
                End If
            End If
            If Me.txtConcepEnt.Text <> "" And Me.txtAlmEnt.Text <> "" And Me.txtConcepSal.Text <> "" And Me.txtAlmSal.Text <> "" Then
                Dim sOrdProd As String = Me.CmbOrdPro.Text.Trim

                ' Same series rule as sMobDepos, but read from CmbOrdPro and qualified with the PP
                ' alias for the queries inside the loop.
                If sOrdProd.Contains("_") Then
                    sOrdProd = "'_'+LTRIM(RTRIM(PP.seriedoc))"
                Else
                    sOrdProd = "''"
                End If

                Dim idPadre As String
                Dim cantidadProducida As Double
                Dim consumoActual As Double
                Dim existencias As Double
                Dim codAlmEnt As String
                Dim cantidadVendida As Double
                Dim strCodigopr As String
                Dim validarvrca As Boolean
                Dim dColPyMSal As String
                Dim cveunid As String
                Dim cveUniMed As String
                Dim nvaCantidad As Double
                Dim sSubgrupo As String

                ' Walks the grid from the last row up. Only rows whose column 5 equals 1 are
                ' processed; the others are skipped.
                For index = dgvComponente.RowCount - 1 To 0 Step -1
                    If dgvComponente.Item(5, index).Value = 1 Then
                        ' Reset for every component, so Salidas is always attempted once per
                        ' processed row.
                        iContProcSalida = 0
                        dgvComponente.Rows(index).Selected = True
                        ' Column 2 holds the component's planea_produccion ident. Its codigo is
                        ' the parent key that selects the child rows below.
                        idPadre = iclsDevuelveDts.DevuelveValor("codigo", "planea_produccion", "WHERE ident=" & dgvComponente.Item(2, index).Value, "S")

                        ' The validar flag of configuration entry 44 for document type 102 decides
                        ' whether the quantity column is taken from cantidad (false) or totalprod
                        ' (true).
                        validarvrca = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S").Trim
                        If validarvrca = False Then
                            dColPyMSal = "pp.cantidad"
                        Else
                            dColPyMSal = "pp.totalprod"
                        End If

                        ''------------------------------------SALIDAS------------------------------------------------
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Reads the children in sections 3 to 6 for this order and parent.
                            ' Item 0 is the code, 2 the product id, 9 the ident and 11 cantidad_u.
                            dtsPrSal = iclsDevuelveDts.DevuelveDTS("m5.ccodigop01,m5.cnombrep01,m5.Cidprodu01," & dColPyMSal & ",pp.Salida_act,m26.Cabrevia01,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,cantidad_u", "planea_produccion pp INNER JOIN Mgw10005 m5 ON pp.idprodu01 = m5.cidprodu01 " &
                                                                                                            " INNER JOIN Mgw10026 m26 ON pp.unidad=m26.Cidunidad",
                                                                                                                "WHERE alltrim(str(pp.orden)) + allTRIM(pp.folio) + '->' + alltrim(tipodoc)+" & sOrdProd & "='" & CmbOrdPro.Text.Trim.Replace("'", "'+CHR(39)+'") & "' AND pp.Padre='" & idPadre & "' AND (pp.seccion>=3 and pp.seccion<7)").Tables(0)
                        Else
                            dtsPrSal = iclsDevuelveDts.DevuelveDTS("m5.CCODIGOPRODUCTO,m5.CNOMBREPRODUCTO,m5.CIDPRODUCTO," & dColPyMSal & ",pp.Salida_act,m26.CABREVIATURA,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,cantidad_u", "planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01 = m5.CIDPRODUCTO " &
                                                                                                            "INNER JOIN admUnidadesMedidaPeso m26 ON pp.unidad=m26.CIDUNIDAD",
                                                                                                                "WHERE LTRIM(RTRIM(str(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(tipodoc))+" & sOrdProd & "='" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' AND pp.Padre='" & idPadre & "' AND (pp.seccion>=3 and pp.seccion<7)").Tables(0)
                        End If

                        ' DgvSalidas is rebuilt for each component, so the Salidas call below
                        ' posts only this component's consumption.
                        DgvSalidas.Rows.Clear()
                        pgbSalidas.Value = 0
                        For i As Integer = 0 To dtsPrSal.Rows.Count - 1
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The warehouse comes from the product's max/min record. When
                                ' there is none, the lookup returns "NULL" and sCodAlmS is used.
                                codAlmEnt = iclsDevuelveDts.DevuelveValor("ccodigoa01", "MGW10003 ALM INNER JOIN MGW10016 MYM ON ALM.cidalmacen=MYM.cidalmacen", "WHERE MYM.cidprodu01=" & dtsPrSal(i).Item(2).ToString.Trim, "S").Trim
                                If codAlmEnt = "NULL" Then
                                    codAlmEnt = sCodAlmS
                                End If
                            Else
                                codAlmEnt = iclsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes AL inner join admMaximosMinimos MM on AL.CIDALMACEN=MM.CIDALMACEN", "where MM.CIDPRODUCTO=" & dtsPrSal(i).Item(2).ToString.Trim, "S").Trim
                                If codAlmEnt = "NULL" Then
                                    codAlmEnt = sCodAlmS
                                End If
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cveunid = iclsDevuelveDts.DevuelveValor("Cabrevia01", "MGW10026 INNER JOIN Mgw10005 ON MGW10026.Cidunidad=Mgw10005.Cidunida01", "WHERE Cidprodu01=" & dtsPrSal(i).Item(2).ToString.Trim, "S").Trim
                            Else
                                cveunid = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso INNER JOIN admProductos ON admUnidadesMedidaPeso.Cidunidad=admProductos.CIDUNIDADBASE", "WHERE Cidproducto=" & dtsPrSal(i).Item(2).ToString.Trim, "S").Trim
                            End If

                            'validar sustitucion
                            Dim idproducto2 As String = Nothing
                            Dim cantidades2 As Double = 0
                            ' A nonzero result from buscaSusti replaces the code with the
                            ' substitute code in idproducto2 and looks up that code's name. The
                            ' quantity stays on the original line's cantidad_u.
                            If buscaSusti(CStr(dtsPrSal(i).Item(0)), idproducto2, cantidades2) <> 0 Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    strCodigopr = iclsDevuelveDts.DevuelveValor("cnombrep01", "mgw10005", "WHERE ccodigop01='" & idproducto2 & "'", "S").Trim
                                Else
                                    strCodigopr = iclsDevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "where CCODIGOPRODUCTO='" & idproducto2 & "'", "S").Trim
                                End If
                                ' Lines with cantidad_u of 0 are skipped. Otherwise the quantity
                                ' is cantidad_u times column 8 of the component; 0.5 per unit with
                                ' 40 units gives 20. Column 3 gets "0-"+ident and column 8 the
                                ' ident, which pidplanea01 reads back.
                                If CDbl(dtsPrSal(i).Item(11)) <> 0 Then
                                    DgvSalidas.Rows.Add(New Object() {idproducto2, strCodigopr, CDbl(dtsPrSal(i).Item(11)) * CDbl(dgvComponente.Item(8, index).Value), "0-" & dtsPrSal(i).Item(9), Me.CmbOrdPro.Text.Trim, dgvComponente.Item(4, index).Value, cveunid, codAlmEnt, dtsPrSal(i).Item(9), "N/A", "1", ""})
                                End If
                            Else
                                If CDbl(dtsPrSal(i).Item(11)) <> 0 Then
                                    DgvSalidas.Rows.Add(New Object() {dtsPrSal(i).Item(0).ToString.Trim, dtsPrSal(i).Item(1).ToString.Trim, CDbl(dtsPrSal(i).Item(11)) * CDbl(dgvComponente.Item(8, index).Value), "0-" & dtsPrSal(i).Item(9), Me.CmbOrdPro.Text.Trim, dgvComponente.Item(4, index).Value, cveunid, codAlmEnt, dtsPrSal(i).Item(9), "N/A", "1", ""})
                                End If
                            End If
                            ' Percentage of child rows done. The Double result is rounded on
                            ' assignment, so with 3 rows the first step shows 33.
                            pgbSalidas.Value = ((i + 1) * 100) / dtsPrSal.Rows.Count
                        Next

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Reads the children in sections below 3, that is the sub-assemblies,
                            ' joined to procesos. These rows also go into DgvSalidas. Item 4 is
                            ' salida_act, 10 reservado, 11 the ident and 13 cantidad_u.
                            dtsPrEnt = iclsDevuelveDts.DevuelveDTS("m5.ccodigop01,ALLTRIM(m5.cnombrep01) as cnombrep01,m5.Cidprodu01," & dColPyMSal & ",pp.salida_act,m26.Cabrevia01,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,pp.ident,pp.cantidad,cantidad_u", "planea_produccion pp INNER JOIN Mgw10005 m5 ON pp.idprodu01 = m5.cidprodu01 " &
                                                                                                           "INNER JOIN Mgw10026 m26 ON pp.unidad=m26.Cidunidad INNER JOIN procesos ON pp.proceso=procesos.clave",
                                                                                                         "WHERE alltrim(str(pp.orden)) + allTRIM(pp.folio) + '->' + alltrim(tipodoc)+" & sOrdProd & " ='" & CmbOrdPro.Text.Trim & "' AND pp.Padre='" & idPadre & "' AND pp.seccion<3").Tables(0)
                        Else
                            dtsPrEnt = iclsDevuelveDts.DevuelveDTS("m5.CCODIGOPRODUCTO,RTRIM(LTRIM(m5.CNOMBREPRODUCTO)) as cnombrep01,m5.CIDPRODUCTO," & dColPyMSal & ",pp.salida_act,m26.CABREVIATURA,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,pp.ident,pp.cantidad,cantidad_u", "planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01 = m5.CIDPRODUCTO " &
                                                                                                           "INNER JOIN admUnidadesMedidaPeso m26 ON pp.unidad=m26.Cidunidad INNER JOIN procesos ON pp.proceso=procesos.clave",
                                                                                                         "WHERE rtrim(ltrim(str(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(tipodoc))+" & sOrdProd & "='" & CmbOrdPro.Text.Trim & "' AND pp.Padre='" & idPadre & "' AND pp.seccion<3").Tables(0)
                        End If
                        For j As Integer = 0 To dtsPrEnt.Rows.Count - 1
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cveUniMed = iclsDevuelveDts.DevuelveValor("Cabrevia01", "MGW10026 INNER JOIN Mgw10005 ON MGW10026.Cidunidad=Mgw10005.Cidunida01", "WHERE Cidprodu01=" & dtsPrEnt(j).Item(2).ToString.Trim, "S").Trim
                            Else
                                cveUniMed = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso INNER JOIN admProductos ON admUnidadesMedidaPeso.Cidunidad=admProductos.CIDUNIDADBASE", "WHERE Cidproducto=" & dtsPrEnt(j).Item(2).ToString.Trim, "S").Trim
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                codAlmEnt = iclsDevuelveDts.DevuelveValor("ccodigoa01", "MGW10003 ALM INNER JOIN MGW10016 MYM ON ALM.cidalmacen=MYM.cidalmacen", "WHERE MYM.cidprodu01=" & dtsPrEnt(j).Item(2).ToString.Trim, "S").Trim
                                ' Same fallback as above, but the entry warehouse code sCodAlmE is
                                ' used.
                                If codAlmEnt = "NULL" Then
                                    codAlmEnt = sCodAlmE
                                End If
                            Else
                                codAlmEnt = iclsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes AL inner join admMaximosMinimos MM on AL.CIDALMACEN=MM.CIDALMACEN", "where MM.CIDPRODUCTO=" & dtsPrEnt(j).Item(2).ToString.Trim, "S").Trim
                                If codAlmEnt = "NULL" Then
                                    codAlmEnt = sCodAlmE
                                End If
                            End If
                            consumoActual = 0
                            cantidadProducida = 0
                            Dim dtReservados As DataTable = iclsDevuelveDts.DevuelveDTS("lote", "tblreservado", "where idplanea=" & dtsPrEnt(j).Item(11)).Tables(0)
                            ' The pending quantity is cantidad_u times the component quantity,
                            ' less reserved and already issued units: 2 times 40, minus 10 and
                            ' minus 5, leaves 65. When tblreservado has rows for the ident, the
                            ' reserved amount is not subtracted, which gives 75. Unlike the
                            ' raw-material lines, these lines are added even when the result is 0.
                            cantidadProducida = CDbl(dtsPrEnt(j).Item(13)) * CDbl(dgvComponente.Item(8, index).Value) - CDbl(dtsPrEnt(j).Item(10)) - CDbl(dtsPrEnt(j).Item(4))

                            If dtReservados.Rows.Count > 0 Then
                                Dim Lote As String = dtsPrEnt(j).Item(13).ToString.Trim
                                cantidadProducida = CDbl(dtsPrEnt(j).Item(13) * CDbl(dgvComponente.Item(8, index).Value)) - CDbl(dtsPrEnt(j).Item(4))
                                DgvSalidas.Rows.Add(New Object() {dtsPrEnt(j).Item(0).ToString.Trim, dtsPrEnt(j).Item(1).ToString.Trim, FormatNumber(cantidadProducida, OdbConnection.iDecimalesUnidades), "0-" & dtsPrEnt(j).Item(11), Me.CmbOrdPro.Text.Trim, dgvComponente.Item(4, index).Value, cveUniMed, codAlmEnt, dtsPrEnt(j).Item(9), "N/A", "1", ""})
                            Else
                                DgvSalidas.Rows.Add(New Object() {dtsPrEnt(j).Item(0).ToString.Trim, dtsPrEnt(j).Item(1).ToString.Trim, FormatNumber(cantidadProducida, OdbConnection.iDecimalesUnidades), "0-" & dtsPrEnt(j).Item(11), Me.CmbOrdPro.Text.Trim, dgvComponente.Item(4, index).Value, cveUniMed, codAlmEnt, dtsPrEnt(j).Item(9), "N/A", "1", ""})
                            End If
                        Next

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Reads the component's own planning row by its ident. Every later
                            ' dtSal(0) assumes this returns at least one row.
                            dtSal = iclsDevuelveDts.DevuelveDTS("m5.ccodigop01,m5.cnombrep01,m5.Cidprodu01,pp.totalprod,pp.Salida_act,m26.Cabrevia01,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado", "planea_produccion pp INNER JOIN Mgw10005 m5 ON pp.idprodu01 = m5.cidprodu01 " &
                                                                                                           "INNER JOIN Mgw10026 m26 ON pp.unidad=m26.Cidunidad", "WHERE ident=" & dgvComponente.Item(2, index).Value).Tables(0)
                        Else
                            dtSal = iclsDevuelveDts.DevuelveDTS("m5.CCODIGOPRODUCTO,m5.CNOMBREPRODUCTO,m5.CIDPRODUCTO,pp.cantidad,pp.Salida_act,m26.CABREVIATURA,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado", "planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01 = m5.CIDPRODUCTO " &
                                                                                                           "INNER JOIN admUnidadesMedidaPeso m26 ON pp.unidad=m26.CIDUNIDAD", "WHERE ident=" & dgvComponente.Item(2, index).Value).Tables(0)
                        End If
                        ' DgvEntradas is rebuilt so it holds exactly one entry row for this
                        ' component.
                        DgvEntradas.Rows.Clear()

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' In this block cveUniMed holds the unit id, not the abbreviation used
                            ' for the output lines, and cveunid holds the component's ident.
                            cveUniMed = iclsDevuelveDts.DevuelveValor("cidunidad", "MGW10026 INNER JOIN Mgw10005 ON MGW10026.Cidunidad=Mgw10005.Cidunida01", "WHERE Cidprodu01=" & dtSal(0).Item(2).ToString.Trim, "S").Trim
                        Else
                            cveUniMed = iclsDevuelveDts.DevuelveValor("cidunidad", "admUnidadesMedidaPeso INNER JOIN admProductos ON admUnidadesMedidaPeso.Cidunidad=admProductos.CIDUNIDADBASE", "WHERE Cidproducto=" & dtSal(0).Item(2).ToString.Trim, "S").Trim
                        End If
                        cveunid = dtSal(0).Item(9).ToString.Trim

                        Dim sPadrePlaneaProd As String = ""
                        Dim sSecProcSal As String = ""
                        Dim partida As String = CStr(dtSal(0).Item(2))
                        Dim strOp As String = CmbOrdPro.Text
                        Dim strComp As String = CStr(dgvComponente.Item(1, index).Value)
                        Dim cntEnt As Double = 0
                        Dim cntSal As Double = 0

                        ' Column 1 holds the process name. It is converted to its procesos clave
                        ' for the queries and the cost call.
                        strComp = iclsDevuelveDts.DevuelveValor("clave", "procesos", "WHERE nombre='" & strComp & "'", "S").Trim

                        Dim desdeproceso As Integer
                        ' desdeproceso takes column 6 of the grid only when the order has planning
                        ' rows for this product under that process; otherwise it is 0.
                        If iclsDevuelveDts.DevuelveValor("count(codigo)", "planea_produccion PP", "WHERE LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+" & sOrdProd & "='" & strOp.Trim & "' AND idprodu01=" & dtSal(0).Item(2).ToString.Trim & " AND proceso='" & strComp & "'", "S") >= 1 Then
                            desdeproceso = dgvComponente.Item(6, index).Value
                        Else
                            desdeproceso = 0
                        End If

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            nvaCantidad = iclsDevuelveDts.DevuelveValor("cantidad_u", "planea_produccion PP", "where idprodu01=" & partida & "and ALLTRIM(STR(orden))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+" & sOrdProd & "='" & strOp.Trim & "'", "S")
                        Else
                            nvaCantidad = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion PP", "where idprodu01=" & partida & "and LTRIM(RTRIM(STR(orden)))+LTRIM(RTRIM(folio))+'->'+LTRIM(RTRIM(tipodoc))+" & sOrdProd & "='" & strOp & "'", "S")
                        End If
                        sSubgrupo = iclsDevuelveDts.DevuelveValor("SUBGRUPO", "planea_produccion", "where ident=" & dgvComponente.Item(2, index).Value, "S")
                        ' sSecProcSal and sPadrePlaneaProd are passed to dCostoEst and then stored
                        ' in the entry row. The cost is rounded to iDecimalesUnidades.
                        Dim cntCostoEst As Double = FormatNumber(iclsFuncionesTk.dCostoEst(partida, strOp, strComp, cntEnt, cntSal, sSecProcSal, sPadrePlaneaProd, nvaCantidad, desdeproceso, sSubgrupo), OdbConnection.iDecimalesUnidades)

                        ' Together with the next step, this replaces the last character of a
                        ' non-empty list with a comma: "12,15;" becomes "12,15,".
                        If sPadrePlaneaProd <> "" Then
                            sPadrePlaneaProd = sPadrePlaneaProd.Substring(0, sPadrePlaneaProd.Length - 1)
                        End If
                        If sPadrePlaneaProd <> "" Then
                            sPadrePlaneaProd = sPadrePlaneaProd & ","
                        End If

                        Dim sIdAlmEnt As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The warehouse code and id come from the product's max/min record,
                            ' with sCodAlmE and idAlmacenE used when either lookup returns "NULL".
                            codAlmEnt = iclsDevuelveDts.DevuelveValor("ALM.ccodigoa01", "MGW10003 ALM INNER JOIN MGW10016 MYM ON ALM.cidalmacen=MYM.cidalmacen", "WHERE MYM.cidprodu01=" & dtSal(0).Item(2).ToString.Trim, "S").Trim
                            sIdAlmEnt = iclsDevuelveDts.DevuelveValor("ALM.cidalmacen", "MGW10003 ALM INNER JOIN MGW10016 MYM ON ALM.cidalmacen=MYM.cidalmacen", "WHERE MYM.cidprodu01=" & dtSal(0).Item(2).ToString.Trim, "S").Trim
                            If codAlmEnt = "NULL" Then
                                codAlmEnt = sCodAlmE
                            End If
                            If sIdAlmEnt = "NULL" Then
                                sIdAlmEnt = idAlmacenE
                            End If
                        Else
                            codAlmEnt = iclsDevuelveDts.DevuelveValor("AL.CCODIGOALMACEN", "admAlmacenes AL inner join admMaximosMinimos MM on AL.CIDALMACEN=MM.CIDALMACEN", "where MM.CIDPRODUCTO=" & dtSal(0).Item(2).ToString.Trim, "S").Trim
                            sIdAlmEnt = iclsDevuelveDts.DevuelveValor("AL.CIDALMACEN", "admAlmacenes AL inner join admMaximosMinimos MM on AL.CIDALMACEN=MM.CIDALMACEN", "where MM.CIDPRODUCTO=" & dtSal(0).Item(2).ToString.Trim, "S").Trim
                            If codAlmEnt = "NULL" Then
                                codAlmEnt = sCodAlmE
                            End If
                            If sIdAlmEnt = "NULL" Then
                                sIdAlmEnt = idAlmacenE
                            End If
                        End If

                        cantidadVendida = dgvComponente.Item(8, index).Value

                        ' Column 3 carries the quantity and column 8 the planea_produccion ident.
                        ' sacarMp reads both after Entradas posts this row.
                        DgvEntradas.Rows.Add(New Object() {dtSal(0).Item(0).ToString.Trim, dtSal(0).Item(1).ToString.Trim, codAlmEnt, cantidadVendida, Me.CmbOrdPro.Text, dtSal(0).Item(2), sIdAlmEnt, cveUniMed, cveunid, "", "1", dgvComponente.Item(1, index).Value, cntCostoEst, sSecProcSal, sPadrePlaneaProd, "", Me.CmbOrdPro.Text})

                        ' Progress counts the rows already done. With 4 rows, index 3 shows 25 and
                        ' index 0 shows 100.
                        pgbEntradas.Value = ((dgvComponente.RowCount - index) * 100) / dgvComponente.RowCount

                        Dim CadenaMsg As String = ""
                        ' Stock is checked only while Existencias is enabled. Column 10 supplies
                        ' the product id whose top-level structure (padre '0') lists the
                        ' sub-components of this order.
                        If tsbExisten.Enabled = True Then
                            idPadre = dgvComponente.Item(10, index).Value
                            Dim dtsCompPMaq As DataTable
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                dtsCompPMaq = iclsDevuelveDts.DevuelveDTS("EP2.idprodu01,cnombrep01", "estruc_producto EP1 inner join estruc_producto EP2 on EP1.codigo=EP2.padre " &
                                    "inner join planea_produccion PP on EP2.idprodu01=PP.idprodu01", "where EP1.idprodu01=" & idPadre & " and EP1.padre='0' and PP.seccion<3 AND ALLTRIM(STR(orden))+ALLTRIM(folio)+'->'+ALLTRIM(tipodoc)+" & sMobDepos & "='" & txtOrdProd.Text.Replace("'", "'+CHR(39)+'") & "'").Tables(0)
                            Else
                                dtsCompPMaq = iclsDevuelveDts.DevuelveDTS("EP2.idprodu01,cnombrep01", "estruc_producto EP1 inner join estruc_producto EP2 on EP1.codigo=EP2.padre " &
                                    "inner join planea_produccion PP on EP2.idprodu01=PP.idprodu01", "where EP1.idprodu01=" & idPadre & " and EP1.padre='0' and PP.seccion<3 AND RTRIM(LTRIM(STR(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+" & sMobDepos & "='" & txtOrdProd.Text.Replace("'", "''") & "'").Tables(0)
                            End If
                            Dim sSinExistencia As String = Nothing
                            Dim sCompEnt As String
                            For j As Integer = 0 To dtsCompPMaq.Rows.Count - 1
                                sCompEnt = dtsCompPMaq(j).Item(0)
                                For d As Integer = 0 To dgvComponente.Rows.Count - 1
                                    If sCompEnt = dgvComponente.Item(10, d).Value Then
                                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                            ' The stock condition uses the warehouse named in
                                            ' txtAlmEnt, falling back to idAlmacenS when no
                                            ' warehouse has that name.
                                            dCond = iclsDevuelveDts.DevuelveValor("ALM.cidalmacen", "MGW10003 ALM ", "WHERE ALM.cnombrea01='" & txtAlmEnt.Text.Replace("'", "'+CHR(39)+'") & "'", "S").Trim
                                            If dCond = "NULL" Then
                                                dCond = "cidalmacen=" & Me.idAlmacenS
                                            Else
                                                dCond = "cidalmacen=" & dCond
                                            End If
                                        Else
                                            dCond = iclsDevuelveDts.DevuelveValor("AL.CIDALMACEN", "admAlmacenes AL ", "where AL.cnombrealmacen='" & txtAlmEnt.Text.Replace("'", "''") & "'", "S").Trim
                                            If dCond = "NULL" Then
                                                dCond = "cidalmacen=" & Me.idAlmacenS
                                            Else
                                                dCond = "cidalmacen=" & dCond
                                            End If
                                        End If
                                        existencias = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(sCompEnt, dCond), OdbConnection.iDecimalesUnidades)

                                        ' A shortage means stock below the quantity in column 8.
                                        ' The name from column 0 is added with a trailing comma,
                                        ' and the inner scan stops at the first matching row.
                                        If existencias < dgvComponente.Item(8, d).Value Then
                                            sSinExistencia = sSinExistencia & dgvComponente.Item(0, d).Value & ","
                                        End If

                                        Exit For
                                    End If
                                Next
                            Next

                            If sSinExistencia IsNot Nothing Then
                                ' The trailing comma leaves an empty last element, which adds one
                                ' blank line before the separator.
                                Dim ArrCad As String() = sSinExistencia.Split(","c)
                                CadenaMsg = "Los siguientes componetes no tienen existencias:" & vbCr
                                For k As Integer = 0 To ArrCad.Length - 1
                                    CadenaMsg &= ArrCad(k) & vbCr
                                Next
                                CadenaMsg &= "****************************************************************" & vbCr
                            End If
                        End If

                        ' Without shortages the component is posted: Salidas first, then Entradas
                        ' only if Salidas returned 0. Each success appends the folio then in
                        ' sFolio and resets it to "1". A failure in either step clears the text,
                        ' so nothing is added to the summary.
                        If CadenaMsg = "" Then
                            Dim mensajeSend As String = ""

                            If iContProcSalida = 0 Then
                                iContProcSalida = Salidas()
                            End If
                            If iContProcSalida = 0 Then
                                mensajeSend = mensajeSend & "Consumos    Folio: " & OdbConnection.sFolio & vbCr
                                OdbConnection.sFolio = "1"
                                iContProcSalida = Entradas()
                            Else
                                mensajeSend = ""
                            End If
                            If iContProcSalida = 0 Then
                                mensajeSend = mensajeSend & "Entregas      Folio: " & OdbConnection.sFolio & vbCr
                                mensajeSend = mensajeSend & "****************************************************************" & vbCr
                                OdbConnection.sFolio = "1"
                            Else
                                mensajeSend = ""
                            End If

                            If mensajeSend <> "" Then
                                CADENA = CADENA & dtSal(0).Item(1).ToString.Trim & " :" & vbCr & mensajeSend
                            End If
                        Else
                            ' When stock is short, nothing is posted for this component and its
                            ' shortage list goes into the summary instead.
                            CADENA = CADENA & dtSal(0).Item(1).ToString.Trim & " :" & vbCr & CadenaMsg
                        End If

                    End If
                Next
                pgbEntradas.Value = 100
                MsgBox("¡El proceso terminó!" & vbCr & "****************************************************************" & vbCr & CADENA)
                tsbGenera.Enabled = False
                ' sFolio is left at "0" once every component has been handled.
                OdbConnection.sFolio = "0"

                ' RunWorkerAsync throws InvalidOperationException if the worker is still busy, and
                ' the catch below would show that message.
                bkwMovAlmacen.RunWorkerAsync()
            Else
                ' Any of the four concept or warehouse boxes left empty shows this warning and
                ' builds nothing.
                ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "Debes de elegir los conceptos y almacenes para poder realizar el proceso!!!", 3)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
