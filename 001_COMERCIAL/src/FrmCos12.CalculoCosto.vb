' Recalculates and stores a monthly average unit cost for every product of one classification
' value in tblcostoclasif. Reads go through iCLSdevuelveDts and each result is written back with
' an UPDATE through iClsManttoTablas. The year comes from nudAnio, the target month from the field
' iNumMes, and rounding from iDecimalesUnidades. sTipoSistema chooses between the "AdminPAQ" table
' set and the adm* table set, and rdbInventario chooses how the opening quantity is found. Level 1
' products average their opening stock with the month's document-19 movements. Other levels build
' the cost from the components consumed by their production orders plus distributed amounts.
Partial Public Class FrmCos12
    Inherits Form

    ''' <summary>
    ''' iMes picks the costoper column that supplies each product's prior cost, while the result is
    ''' always written to costoper &amp; iNumMes. sValor is used only on the non-level-1 path, to
    ''' filter tblDistribucion by Ordenpro. Products are processed and updated one at a time.
    ''' </summary>
    Private Sub calculo(iMes As Integer, iValCalsif As Integer, iNivel As Integer, sValor As String)
        Try
            'llamar costo por periodo o tipo existencia
            Dim dFechaDel As Date = CDate("01/" & iNumMes & "/" & nudAnio.Value)
            Dim dFechaAl As Date = CDate(DateTime.DaysInMonth(nudAnio.Value, iNumMes) & "/" & iNumMes & "/" & nudAnio.Value)
            ' Column 0 of each row is the prior unit cost from costoper & iMes, and column 1 is
            ' the product id. Every later query and the final UPDATE key on column 1. Note that
            ' this filter uses the field iAnio, while the UPDATEs use nudAnio.
            Dim dtProductosClasif As DataTable = iCLSdevuelveDts.DevuelveDTS("costoper" & iMes & ", idproducto", "tblcostoclasif", "where idvalorcla=" & iValCalsif & " and anioperiod=" & iAnio, 0).Tables(0)
            For i As Integer = 0 To dtProductosClasif.Rows.Count - 1
                ' Level 1 is a weighted average: (opening quantity × prior cost + Σ units × price
                ' of document-19 movements) ÷ (opening quantity + Σ units).
                If iNivel = 1 Then
                    Dim dblValor As Double = 0
                    Dim dblNeto As Double = 0
                    If sTipoSistema = "AdminPAQ" Then
                        Dim iEjer As Integer = iCLSdevuelveDts.DevuelveValor("CIDEJERCICIO", "mgw10031", "where CEJERCICIO=" & Me.nudAnio.Value, "I")
                        Dim sCol As String
                        Dim sCol1 As String
                        ' The AdminPAQ inventory columns are two-digit suffixed and offset by one
                        ' from iNumMes. For example, iNumMes = 3 gives centrada04/csalidas04, and
                        ' iNumMes = 9 gives centrada10/csalidas10.
                        If (iNumMes + 1) < 10 Then
                            sCol = "centrada0" & (iNumMes + 1)
                            sCol1 = "csalidas0" & (iNumMes + 1)
                        Else
                            sCol = "centrada" & (iNumMes + 1)
                            sCol1 = "csalidas" & (iNumMes + 1)
                        End If
                        ' When checked, the opening quantity is net entries minus exits of the
                        ' period column for the year's exercise. Otherwise it is a running sum of
                        ' all movements dated before the first of the month.
                        If rdbInventario.Checked = True Then
                            dblValor = iCLSdevuelveDts.DevuelveValor("sum(" & sCol & " - " & sCol1 & ")", "mgw10030", "where cidprodu01=" & dtProductosClasif.Rows(i).Item(1) & " And cIdEjerc01=" & iEjer & " And cTipoExistencia = 1", "I")
                        Else 'AdminPAQ
                            ' Movements flagged 1 add units and those flagged 2 subtract them. Any
                            ' other flag counts as zero.
                            dblValor = iCLSdevuelveDts.DevuelveValor("sum(IIF(CAFECTAE01=1,CUNIDADES,IIF(CAFECTAE01=2,CUNIDADES*-1,0)))", "mgw10010", "where cidprodu01=" & dtProductosClasif.Rows(i).Item(1) & " and CFECHA < {^" & dFechaDel.ToString("yyyy-MM-dd") & "}", "I")
                        End If

                        ' Only document type 19 movements inside the month enter the average, each
                        ' contributing its units (column 0) and captured price (column 1).
                        Dim dsItemCom As DataTable = iCLSdevuelveDts.DevuelveDTS("CUNIDADES,cprecioc01", "mgw10010", "where CIDDOCUM02=19 And cIdProdu01=" & dtProductosClasif.Rows(i).Item(1) & " And (cFecha >= {^" & dFechaDel.ToString("yyyy-MM-dd") & "} and cFecha <= {^" & dFechaAl.ToString("yyyy-MM-dd") & "})", 0).Tables(0)
                        ' The opening quantity is used as a magnitude, so a negative stock balance
                        ' still weights the prior cost positively.
                        If dblValor < 0 Then
                            dblValor = dblValor * -1
                        End If
                        dblNeto += dblValor
                        ' From here dblValor holds a money amount, the opening quantity times the
                        ' prior cost, no longer a quantity.
                        dblValor = dblValor * dtProductosClasif.Rows(i).Item(0)
                        For j As Integer = 0 To dsItemCom.Rows.Count - 1
                            dblNeto += dsItemCom.Rows(j).Item(0)
                            dblValor += dsItemCom.Rows(j).Item(0) * dsItemCom.Rows(j).Item(1)
                        Next j
                        ' Example: opening 10 at prior cost 5 gives 50, and one purchase of 4 at 8
                        ' adds 32, so 82 ÷ 14 = 5.857…, rounded to iDecimalesUnidades. With no
                        ' quantity at all, the prior cost is written back unchanged.
                        If dblNeto > 0 Then
                            Dim IdDocumento As Double = dblValor / dblNeto
                            iClsManttoTablas.operacion("UPDATE tblcostoclasif set costoper" & iNumMes & "=" & Math.Round(IdDocumento, iDecimalesUnidades) & " where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value)
                        Else
                            iClsManttoTablas.operacion("UPDATE tblcostoclasif set costoper" & iNumMes & "=" & Math.Round(dtProductosClasif.Rows(i).Item(0), iDecimalesUnidades) & " where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value)
                        End If
                    Else
                        ' Same calculation as the AdminPAQ branch, using the adm* tables and
                        ' yyyyMMdd date strings instead of {^…} date literals.
                        Dim iEjer As Integer = iCLSdevuelveDts.DevuelveValor("CIDEJERCICIO", "admEjercicios", "where CEJERCICIO=" & Me.nudAnio.Value, "I")
                        If rdbInventario.Checked = True Then
                            ' Here the period column takes the iMes number directly, with no
                            ' padding or +1 offset.
                            dblValor = iCLSdevuelveDts.DevuelveValor("sum (cEntradasPeriodo" & iMes & " - cSalidasPeriodo" & iMes & ")", "admExistenciaCosto", "where cIdProducto=" & dtProductosClasif.Rows(i).Item(1) & " And cIdEjercicio=" & iEjer & " And cTipoExistencia = 1", "I")
                        Else
                            ' Only movements that have affected inventory (cAfectadoInventario =
                            ' 1) count toward the opening quantity in this table set.
                            dblValor = iCLSdevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )",
                                                                 "admMovimientos",
                                                                 "where cIdProducto=" & dtProductosClasif.Rows(i).Item(1) &
                                                                 " And (cAfectadoInventario = 1) and cfecha<'" & dFechaDel.ToString("yyyyMMdd") & "'", "I")
                        End If
                        Dim dsItemCom As DataTable = iCLSdevuelveDts.DevuelveDTS("CUNIDADES,CPRECIOCAPTURADO", "admMovimientos", "where CIDDOCUMENTODE=19 And cIdProducto=" & dtProductosClasif.Rows(i).Item(1) & " And (cFecha between '" & dFechaDel.ToString("yyyyMMdd") & "' and '" & dFechaAl.ToString("yyyyMMdd") & "')", 0).Tables(0)
                        If dblValor < 0 Then
                            dblValor = dblValor * -1
                        End If
                        dblNeto += dblValor
                        dblValor = dblValor * dtProductosClasif.Rows(i).Item(0)
                        For j As Integer = 0 To dsItemCom.Rows.Count - 1
                            dblNeto += dsItemCom.Rows(j).Item(0)
                            dblValor += dsItemCom.Rows(j).Item(0) * dsItemCom.Rows(j).Item(1)
                        Next j
                        If dblNeto > 0 Then
                            Dim IdDocumento As Double = dblValor / dblNeto
                            iClsManttoTablas.operacion("UPDATE tblcostoclasif set costoper" & iNumMes & "=" & Math.Round(IdDocumento, iDecimalesUnidades) & " where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value)
                        Else
                            iClsManttoTablas.operacion("UPDATE tblcostoclasif set costoper" & iNumMes & "=" & Math.Round(dtProductosClasif.Rows(i).Item(0), iDecimalesUnidades) & " where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value)
                        End If
                    End If
                Else
                    Dim txtPeInicio As String = nudAnio.Value & "-" & IIf(iNumMes < 10, "0" & iNumMes, iNumMes) & "-" & DateTime.DaysInMonth(nudAnio.Value, iNumMes)
                    Dim txtPeFin As String = nudAnio.Value & "-" & IIf(iMes < 10, "0" & iMes, iMes) & "-" & DateTime.DaysInMonth(nudAnio.Value, iMes)
                    ' For each component (EP2) under the top-level product (EP1, padre '0'), this
                    ' gets the component's costoper & iNumMes and the summed salida_act of OP
                    ' orders dated in the month. Because it reads the components' current-month
                    ' column, its value depends on whether those components were costed before
                    ' this runs.
                    Dim dsItemsProd As DataTable = iCLSdevuelveDts.DevuelveDTS("(costoper" & iNumMes & "),sum(salida_act),EP2.idprodu01", "estruc_producto EP1,estruc_producto EP2 inner join planea_produccion PP on EP2.idprodu01=PP.idprodu01 inner join transacciodocto TD on (PP.orden=TD.folio and TD.concep=PP.tipodoc and TD.serie=PP.SERIEDOC) inner join tblcostoclasif CC on PP.idprodu01=CC.idproducto", "where EP2.padre=EP1.codigo and PP.padre=EP1.codigo and EP1.idprodu01=" & dtProductosClasif.Rows(i).Item(1) & " and EP1.padre='0' and CC.anioperiod=" & nudAnio.Value & " and concep='OP' and convert(date,fecha,103)  between '" & dFechaDel.ToString("yyyy-MM-dd") & "' and '" & dFechaAl.ToString("yyyy-MM-dd") & "' group by costoper" & iNumMes & ",EP2.idprodu01", 0).Tables(0)
                    Dim dblEntradaOP As Double, dblCosto As Double = 0, dblSalida As Double, dblSalidaStand As Double = 0
                    For j As Integer = 0 To dsItemsProd.Rows.Count - 1
                        Dim PCosStand As Double = 0
                        Dim dblSalidaStant As Double = 0
                        ' Cost and quantity are each rounded half-to-even before multiplying, so
                        ' dblCosto is the sum of rounded products, for example 2.50 × 4.00 + 1.25
                        ' × 8.00 = 20.00.
                        PCosStand = Math.Round(dsItemsProd.Rows(j).Item(0), iDecimalesUnidades, MidpointRounding.ToEven)
                        dblSalidaStant = Math.Round(dsItemsProd.Rows(j).Item(1), iDecimalesUnidades, MidpointRounding.ToEven)
                        dblCosto += PCosStand * dblSalidaStant
                    Next
                    dblSalidaStand = dblCosto
                    ' Quantity produced by this product's OP orders in the month, which is the
                    ' divisor for the material cost per unit.
                    dblEntradaOP = iCLSdevuelveDts.DevuelveValor("sum(ent_prod),idprodu01", "transacciodocto TD inner join planea_produccion PP on (TD.folio=PP.orden and TD.concep=PP.tipodoc and TD.serie=PP.SERIEDOC)", "where idprodu01=" & dtProductosClasif.Rows(i).Item(1) & " and padre='0' and  concep='OP' and convert(date,fecha,103)  between '" & dFechaDel.ToString("yyyy-MM-dd") & "' and '" & dFechaAl.ToString("yyyy-MM-dd") & "' group by idprodu01", "I")
                    If dblEntradaOP <= 0 Then
                        dblCosto = 0
                    End If
                    ' dblSalida is reused here as the opening quantity, found exactly as on the
                    ' level 1 path.
                    dblSalida = 0
                    Dim dblCostoTra As Double = 0
                    If sTipoSistema = "AdminPAQ" Then
                        Dim iEjer As Integer = iCLSdevuelveDts.DevuelveValor("CIDEJERCICIO", "mgw10031", "where CEJERCICIO=" & Me.nudAnio.Value, "I")
                        Dim sCol As String
                        Dim sCol1 As String
                        If (iNumMes + 1) < 10 Then
                            sCol = "centrada0" & (iNumMes + 1)
                            sCol1 = "csalidas0" & (iNumMes + 1)
                        Else
                            sCol = "centrada" & (iNumMes + 1)
                            sCol1 = "csalidas" & (iNumMes + 1)
                        End If
                        If rdbInventario.Checked = True Then
                            dblSalida = iCLSdevuelveDts.DevuelveValor("sum(" & sCol & " - " & sCol1 & ")", "mgw10030", "where cidprodu01=" & dtProductosClasif.Rows(i).Item(1) & " And cIdEjerc01=" & iEjer & " And cTipoExistencia = 1", "I")
                        Else
                            dblSalida = iCLSdevuelveDts.DevuelveValor("sum(IIF(CAFECTAE01=1,CUNIDADES,IIF(CAFECTAE01=2,CUNIDADES*-1,0)))", "mgw10010", "where cidprodu01=" & dtProductosClasif.Rows(i).Item(1) & " and CFECHA < {^" & dFechaDel.ToString("yyyy-MM-dd") & "}", "I")
                        End If


                    Else
                        Dim iEjer As Integer = iCLSdevuelveDts.DevuelveValor("CIDEJERCICIO", "admEjercicios", "where CEJERCICIO=" & Me.nudAnio.Value, "I")
                        If rdbInventario.Checked = True Then
                            dblSalida = iCLSdevuelveDts.DevuelveValor("sum (cEntradasPeriodo" & iMes & " - cSalidasPeriodo" & iMes & ")", "admExistenciaCosto", "where cIdProducto=" & dtProductosClasif.Rows(i).Item(1) & " And cIdEjercicio=" & iEjer & " And cTipoExistencia = 1", "I")
                        Else
                            dblSalida = iCLSdevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then cUnidades when cAfectaExistencia=2 then 0-cUnidades else 0 end )",
                                                                 "admMovimientos",
                                                                 "where cIdProducto=" & dtProductosClasif.Rows(i).Item(1) &
                                                                     " And (cAfectadoInventario = 1) and cfecha<'" & dFechaDel.ToString("yyyyMMdd") & "'", "I")
                        End If
                    End If
                    ' Material cost per produced unit, for example 300 ÷ 100 = 3.00. The
                    ' distributed amount for this product, period-end date and order sValor is
                    ' then added per unit.
                    Dim promDistribu As Double = Math.Round((dblSalidaStand / dblEntradaOP), iDecimalesUnidades, MidpointRounding.ToEven)
                    ' Single quotes in sValor are doubled so the value stays inside the SQL string
                    ' literal.
                    Dim dblAcumuladoDistru As Double = iCLSdevuelveDts.DevuelveValor("sum(costonue)", "tblDistribucion", "where idprodu01=" & dtProductosClasif.Rows(i).Item(1) & " and fecha='" & dFechaAl.ToString("yyyy-MM-dd") & "' and Ordenpro='" & Replace(sValor, "'", "''") & "'", "I")
                    promDistribu = promDistribu + dblAcumuladoDistru
                    ' dblSalidaStand becomes the total production cost: (unit material cost +
                    ' distribution) × quantity produced, for example (3.00 + 0.50) × 100 = 350.
                    dblSalidaStand = promDistribu * dblEntradaOP

                    If dblSalida < 0 Then
                        dblSalida = dblSalida * -1
                    End If
                    ' Opening value is the prior cost from costoper & iMes times the absolute
                    ' opening quantity, for example 4 × 50 = 200.
                    dblCostoTra = iCLSdevuelveDts.DevuelveValor("costoper" & iMes, "tblcostoclasif", "where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value, "I")
                    dblCostoTra = dblCostoTra * dblSalida
                    ' The variables change meaning here: dblSalida becomes total quantity (50 +
                    ' 100 = 150) and dblEntradaOP becomes total value (350 + 200 = 550). The new
                    ' cost is then 550 ÷ 150 = 3.6667.
                    dblSalida = dblSalida + dblEntradaOP
                    dblEntradaOP = dblSalidaStand + dblCostoTra
                    If dblSalida > 0 Then
                        dblSalida = dblEntradaOP / dblSalida
                    End If
                    ' A zero or negative result falls back to the product's prior cost, so a month
                    ' without quantity keeps the old figure.
                    If dblSalida > 0 Then
                        iClsManttoTablas.operacion("UPDATE tblcostoclasif set costoper" & iNumMes & "=" & Math.Round(dblSalida, iDecimalesUnidades) & " where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value)
                    Else
                        iClsManttoTablas.operacion("UPDATE tblcostoclasif set costoper" & iNumMes & "=" & Math.Round(dtProductosClasif.Rows(i).Item(0), iDecimalesUnidades) & " where idproducto=" & dtProductosClasif.Rows(i).Item(1) & " and anioperiod=" & nudAnio.Value)
                    End If
                    ' The "/" operator yields a Double that is rounded into the Integer, so row 1
                    ' of 3 reports 33. Progress is reported only on this non-level-1 path.
                    Dim progreso As Integer = (i + 1) * 100 / dtProductosClasif.Rows.Count
                    If progreso > 0 Then
                        bgwProgress.ReportProgress(progreso, "Detalle")
                    End If
                End If
            Next i
        Catch ex As Exception
            ' Any failure shows its message and ends the loop. Products already updated keep their
            ' new cost, and the remaining products keep their old one.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
