' Spreads the prices of the services checked in dgvServicios across products, one checked
' classification at a time, and saves each result through guardar. The click handler first
' validates the checked services and builds their id list and the month's first and last day. For
' each checked classification it queries the product-to-service factors, fills dgvProrrateo with
' one yellow header row per service and one row per product, and then splits the service price by
' each product's share of the factor total. The period state in iNumMes, iAnio and the grid
' columns is shared with generaPeriodo and guardar.
Partial Public Class FrmCos12
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Dim strServicios As String = Nothing
            Dim strFactorServ As String = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim

            Dim iProducto As Integer

            Dim tblFactClasif As DataTable = Nothing

            ' With no service rows there is nothing to distribute, so the handler stops before any
            ' query runs.
            If dgvServicios.Rows.Count = 0 Then
                MsgBox("No existen elementos en la distribución de gastos por factor", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                Exit Sub
            End If
            ' Turns the month name chosen in cmbMes into a 1-based number by its position in mes;
            ' if no name matches, iNumMes keeps its previous value.
            For iProd = 0 To mes.Length - 1
                If mes(iProd) = cmbMes.Text Then
                    iNumMes = iProd + 1
                    Exit For
                End If
            Next
            Dim iMesReal As Integer = iNumMes
            ' For January, iAnio is decremented before generaPeriodo is called; the queries below
            ' still use nudAnio and iNumMes.
            If iNumMes = 1 Then
                iAnio -= 1
                iMesReal = 12
                generaPeriodo()
            Else
            End If
            ' Only checked rows count. Each one must have a positive TCAPROSRV amount and a name,
            ' or the whole run aborts with a message naming that row's column 1.
            For i = 0 To dgvServicios.RowCount - 1
                If CDbl(dgvServicios.Item(chkTodoList.Index, i).Value) = 1 Then

                    If dgvServicios.Item(TCAPROSRV.Index, i).Value > 0 And dgvServicios.Item(NOMBRESERVICIO.Index, i).Value <> "" Then
                        ' Builds a comma list of service ids for the SQL IN clauses; rows 5 and 7
                        ' give "5,7," before the trailing comma is cut.
                        strServicios &= dgvServicios.Item(IDPRODSERVICIO.Index, i).Value.ToString & ","
                    Else
                        MsgBox("Favor de introducir la cantida a prorratear al servicio:" & dgvServicios.Item(1, i).Value, MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                        Exit Sub
                    End If

                End If
            Next
            strServicios = strServicios.Substring(0, strServicios.Length - 1)

            ' The month's first day, for example 01/3/2023 for March 2023.
            Dim dFechaAux As Date = CDate("01/" & iNumMes & "/" & nudAnio.Value)

            ' The month's last day from DaysInMonth, giving 31/3/2023 for March and 29/2/2024 for
            ' a leap February; both dates bound every query below.
            Dim dFchaFactor As Date = CDate(Date.DaysInMonth(Convert.ToInt32(nudAnio.Value), iNumMes) & "/" & iNumMes & "/" & nudAnio.Value)
            'Cambio 25 ene 2019
            'se pone for
            For iCont = 0 To chkLisClasif.Items.Count - 1
                ' Any state other than Unchecked counts, so indeterminate items are processed too.
                If chkLisClasif.GetItemCheckState(iCont) <> 0 Then
                    ' Both queries return the same column layout, which the code reads by
                    ' position: 0 label, 1 product code, 2 product name, 4 product id, 5 factor, 6
                    ' service id. Rows are ordered by service id, and the header logic below
                    ' relies on that order.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        'Cambio del dia 15marzo2023
                        tblFactClasif = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,PP.idprodu01,factor,idservicio", "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO" &
                                                                    " inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01" &
                                                                    " inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01", "where seccion between 3 and 6 and M8.cfecha" &
                                                                    " between '" & dFechaAux.ToString("yyyy/MM/dd") & "' and '" & dFchaFactor.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' and PP.padre='0' and FS.idservicio in(" & strServicios & ") order by idservicio,orden", 3).Tables(0)
                    Else
                        tblFactClasif = iCLSdevuelveDts.DevuelveDTS("CV.CCODIGOVALORCLASIFICACION," &
                                                                    " CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,0 ident,CC.idproducto,factor,idservicio",
                                                                    "tblfactorServ FS inner join tblcostoclasif CC on FS.idprodu01=CC.idproducto inner join admClasificacionesValores CV on CC.idvalorcla=CV.CIDVALORCLASIFICACION" &
                                                                    " inner join admProductos M05 on M05.CIDPRODUCTO=CC.idproducto",
                                                                    "where CCODIGOVALORCLASIFICACION='" & chkLisClasif.Items(iCont).ToString.Replace("'", "''") & "'and FS.idservicio in(" & strServicios & ") and CC.anioperiod=" & nudAnio.Value & " order by idservicio", 0).Tables(0)
                    End If

                    ' The grid is rebuilt for every classification, so only the last one processed
                    ' stays on screen.
                    dgvProrrateo.Rows.Clear()

                    ' Holds the service id of the last header row added, so a new header appears
                    ' only when the service changes.
                    Dim cClavesClasif As Integer = 0
                    Dim dCostoFact As Double
                    Dim dCostoServ As Double
                    Dim tblFactorSalida As DataTable

                    Dim dUnitStock As Double
                    Dim dcFactorSal As Double
                    For iServ = 0 To tblFactClasif.Rows.Count - 1
                        Dim dCostoProdFact As Double = 0
                        ' For one product, multiplies the month's costoperN column by the summed
                        ' salida_act of its components in OP documents dated within the month, one
                        ' row per component.
                        Dim tblAuxCostoComp As DataTable = iCLSdevuelveDts.DevuelveDTS("costoper" & iNumMes & "* sum(salida_act), EP1.idprodu01", "estruc_producto EP1, estruc_producto EP2 inner join planea_produccion PP On EP2.idprodu01=PP.idprodu01" &
                                                                                         " inner join transacciodocto TD On (PP.orden=TD.folio And TD.concep=PP.tipodoc And TD.serie=PP.SERIEDOC)" &
                                                                                         " inner join tblcostoclasif CC On PP.idprodu01=CC.idproducto",
                                                                                         "where EP2.padre=EP1.codigo And PP.padre=EP1.codigo And EP1.idprodu01=" & tblFactClasif(iServ).Item(4) &
                                                                                         " And EP1.padre='0' and CC.anioperiod=" & nudAnio.Value & " and concep='OP' and convert(date,fecha,103)  between '" & dFechaAux.ToString("yyyy-MM-dd") & "' and '" & dFchaFactor.ToString("yyyy-MM-dd") & "' group by costoper" & iNumMes & ",EP1.idprodu01", 8).Tables(0)
                        For iAux = 0 To tblAuxCostoComp.Rows.Count - 1
                            dCostoProdFact += CDbl(tblAuxCostoComp(iAux).Item(0))
                        Next

                        ' Units of the product produced in the month, from summed ent_prod of OP
                        ' documents.
                        dUnitStock = iCLSdevuelveDts.DevuelveValor("sum(ent_prod),idprodu01", "transacciodocto TD inner join planea_produccion PP on (TD.folio=PP.orden and TD.concep=PP.tipodoc and TD.serie=PP.SERIEDOC)", "where idprodu01=" & tblFactClasif(iServ).Item(4) & " and padre='0' and  concep='OP' and convert(date,fecha,103)  between '" & dFechaAux.ToString("yyyy-MM-dd") & "' and '" & dFchaFactor.ToString("yyyy-MM-dd") & "' group by idprodu01", "I")

                        If dUnitStock > 0 Then
                            dcFactorSal = dCostoProdFact / dUnitStock
                        Else
                            dcFactorSal = 0
                        End If
                        ' Products with no production, no component cost or a zero unit cost get
                        ' no row and take no part in the distribution.
                        If dUnitStock > 0 And dCostoProdFact > 0 And dcFactorSal > 0 Then
                            ' The product cost becomes its unit cost: 1000 over 10 units gives 100.
                            dCostoProdFact = dcFactorSal

                            ' Because rows come sorted by service, a change of id means a new
                            ' group starts: a yellow two-cell header row with the service's code
                            ' and name goes in first.
                            If cClavesClasif <> CInt(tblFactClasif(iServ).Item(6)) Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    dgvProrrateo.Rows.Add(iCLSdevuelveDts.DevuelveValor("CCODIGOP01", "mgw10005", "where CIDPRODU01=" & tblFactClasif(iServ).Item(6), "S").Trim, iCLSdevuelveDts.DevuelveValor("CNOMBREP01", "mgw10005", "where CIDPRODU01=" & tblFactClasif(iServ).Item(6), "S").Trim)
                                Else
                                    dgvProrrateo.Rows.Add(iCLSdevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "where CIDPRODUCTO=" & tblFactClasif(iServ).Item(6), "S").Trim, iCLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "where CIDPRODUCTO=" & tblFactClasif(iServ).Item(6), "S").Trim)
                                End If
                                cClavesClasif = CInt(tblFactClasif(iServ).Item(6))
                                dgvProrrateo.Rows(dgvProrrateo.RowCount - 1).DefaultCellStyle.BackColor = Color.Yellow
                            End If


                            ' Product row columns: 3 unit cost, 4 units, 5 unit cost again, 6
                            ' factor from tblfactorServ, 7 units times factor. Columns 8 and 9 are
                            ' filled later.
                            dgvProrrateo.Rows.Add(tblFactClasif(iServ).Item(0).ToString.Trim, tblFactClasif(iServ).Item(1).ToString.Trim, tblFactClasif(iServ).Item(2).ToString.Trim, FormatNumber(dCostoProdFact, iDecimalesUnidades), FormatNumber(dUnitStock, iDecimalesUnidades), FormatNumber(dcFactorSal, iDecimalesUnidades), FormatNumber(tblFactClasif(iServ).Item(5).ToString.Trim, iDecimalesUnidades), FormatNumber(dUnitStock * CDbl(tblFactClasif(iServ).Item(5).ToString.Trim), iDecimalesUnidades))

                        End If
                    Next

                    ' A final blank yellow row is added so the loop below also closes the last
                    ' group, because groups are closed only when a row with an empty column 6 is
                    ' reached.
                    If dgvProrrateo.RowCount > 0 Then
                        dgvProrrateo.Rows.Add("", "")
                        dgvProrrateo.Rows(dgvProrrateo.RowCount - 1).DefaultCellStyle.BackColor = Color.Yellow
                        Dim dCostoTotal As Double = 0
                        Dim dFactorTotal As Double = 0

                        Dim dFactorRelativeOnToTotal As Double = 0
                        Dim dFactorServ As Double = 0
                        Dim dWorkPrice As Double = 0
                        Dim iFact As Integer
                        ' The starting price comes from the service whose column 0 matches the
                        ' first header row's code.
                        For i = 0 To dgvServicios.RowCount - 1
                            If dgvProrrateo.Item(0, 0).Value.ToString.Trim = dgvServicios.Item(0, i).Value.ToString.Trim Then
                                dWorkPrice = CDbl(dgvServicios.Item(PRECIOPRODSERV.Index, i).Value)
                                Exit For
                            End If
                        Next
                        'Obtengo factores relativos
                        For i = 0 To dgvProrrateo.RowCount - 1
                            ' Header rows and the closing blank row have no factor in column 6, so
                            ' they mark group boundaries. The first row (i = 0) only opens the
                            ' first group.
                            If dgvProrrateo.Item(6, i).Value = "" Then
                                If i > 0 Then
                                    ' The row that closes a group receives the group's summed cost
                                    ' and factor.
                                    dgvProrrateo.Item(IDPESOSERVICIO.Index, i).Value = FormatNumber(dCostoTotal, iDecimalesUnidades)
                                    dgvProrrateo.Item(FACTORRELATIVO.Index, i).Value = FormatNumber(dFactorTotal, iDecimalesUnidades)
                                    Dim iIniFact As Integer = iFact

                                    For iFactServ = iIniFact To i - 1
                                        ' Each product's share is its factor over the group total,
                                        ' and its amount is that share times the service price.
                                        ' Factors 2 and 3 give shares 0.4 and 0.6, and with a
                                        ' price of 1000 they give 400 and 600.
                                        dgvProrrateo.Item(8, iFactServ).Value = FormatNumber(CDbl(dgvProrrateo.Item(6, iFactServ).Value / dFactorTotal), iDecimalesUnidades)
                                        dgvProrrateo.Item(9, iFactServ).Value = FormatNumber(CDbl(dgvProrrateo.Item(8, iFactServ).Value * dWorkPrice), iDecimalesUnidades)
                                        dFactorRelativeOnToTotal += CDbl(dgvProrrateo.Item(8, iFactServ).Value)
                                        dFactorServ += CDbl(dgvProrrateo.Item(9, iFactServ).Value)
                                    Next
                                    'Ajuste de factor total
                                    If dFactorRelativeOnToTotal < 1 Then
                                        dgvProrrateo.Item(8, i - 1).Value = FormatNumber(CDbl(dgvProrrateo.Item(8, i - 1).Value) + (1 - dFactorRelativeOnToTotal), iDecimalesUnidades)
                                        dFactorRelativeOnToTotal += (1 - dFactorRelativeOnToTotal)
                                    ElseIf dFactorRelativeOnToTotal > 1 Then
                                        dgvProrrateo.Item(8, i - 1).Value = FormatNumber(CDbl(dgvProrrateo.Item(8, i - 1).Value) - (dFactorRelativeOnToTotal - 1), iDecimalesUnidades)
                                        dFactorRelativeOnToTotal -= (dFactorRelativeOnToTotal - 1)
                                    End If
                                    'Ajuste de factor servicio
                                    If dFactorServ < dWorkPrice Then
                                        dgvProrrateo.Item(9, i - 1).Value = FormatNumber(CDbl(dgvProrrateo.Item(9, i - 1).Value) + (dWorkPrice - dFactorServ), iDecimalesUnidades)
                                    ElseIf dFactorServ > dWorkPrice Then
                                        dgvProrrateo.Item(9, i - 1).Value = FormatNumber(CDbl(dgvProrrateo.Item(9, i - 1).Value) - (dFactorServ - dWorkPrice), iDecimalesUnidades)
                                    End If
                                    dgvProrrateo.Item(FACTORRELATIVO.Index, i).Value = FormatNumber(dFactorRelativeOnToTotal, iDecimalesUnidades)
                                    ' Either branch writes the service price into the closing row,
                                    ' since the two values are equal in the first branch.
                                    If dFactorServ = dWorkPrice Then
                                        dgvProrrateo.Item(9, i).Value = FormatNumber(dFactorServ, iDecimalesUnidades)
                                    Else
                                        dgvProrrateo.Item(9, i).Value = FormatNumber(dWorkPrice, iDecimalesUnidades)
                                    End If
                                    'Llenar dinero l costo del servicio
                                    For iPrecServ = 0 To dgvServicios.RowCount - 1
                                        If Not dgvProrrateo.Item(0, i).Value Is Nothing Then
                                            If dgvProrrateo.Item(0, i).Value.ToString.Trim = dgvServicios.Item(0, iPrecServ).Value.ToString.Trim Then
                                                dWorkPrice = CDbl(dgvServicios.Item(PRECIOPRODSERV.Index, iPrecServ).Value)
                                                Exit For
                                            End If
                                        End If
                                    Next

                                    ' The totals are reset so that every group is computed on its
                                    ' own rows only.
                                    dCostoTotal = 0
                                    dFactorTotal = 0
                                    dFactorRelativeOnToTotal = 0
                                    dFactorServ = 0
                                End If
                            Else
                                ' A zero running total marks the first product row of a group, and
                                ' that index is where the share loop starts.
                                If dFactorTotal = 0 Then
                                    iFact = i
                                End If
                                dCostoTotal += CDbl(dgvProrrateo.Item(3, i).Value)
                                dFactorTotal += CDbl(dgvProrrateo.Item(6, i).Value)
                            End If
                        Next
                        dgvProrrateo.PerformLayout()
                        ' Each classification is saved with the month's last day before the grid
                        ' is cleared for the next one.
                        guardar(dFchaFactor, chkLisClasif.Items(iCont))
                    Else
                        ' Shown when no product for this classification passed the cost and
                        ' production checks.
                        MsgBox("No hay periodo de calculo del mes solicitado")
                    End If
                End If
            Next
            MsgBox("El proceso terminó de forma satisfactoria")
        Catch ex As Exception
            ' Any exception ends the whole run, so classifications after the failing one are not
            ' processed.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
