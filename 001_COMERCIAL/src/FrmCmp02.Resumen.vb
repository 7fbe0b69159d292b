' Builds the purchase-projection summary in dgvResumen from the rows ticked in dgvMateriasPrimas.
' The first time a ticked material's code appears, it gets a new summary row with its min and max
' levels, in-transit units and stock for the warehouse named in cmbAlmacen, followed by one row
' per substitute product. When the code appears again, its quantities are added into the row
' already there. A final pass over every row then rewrites the suggested column from the totals,
' transit and stock columns. OdbConnection.sTipoSistema chooses which schema each lookup queries.
Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    Private Sub fillResumen()
        Try


            ' The warehouse id is looked up by the name shown in cmbAlmacen. It is then
            ' concatenated into the filters below, so an unmatched name leaves those filters
            ' without a value.
            Dim sIdAlmacen = Nothing

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sIdAlmacen = ICLSdevuelveDTS.DevuelveValorParametros("SELECT cidalmacen FROM mgw10003 WHERE cnombrea01=@p0", "S", cmbAlmacen.Text)
            Else
                sIdAlmacen = ICLSdevuelveDTS.DevuelveValorParametros("SELECT cidalmacen FROM admalmacenes WHERE cnombrealmacen=@p0", "S", cmbAlmacen.Text)
            End If
            dgvResumen.ClearSelection()
            dgvResumen.Rows.Clear()
            Dim sTieneDepot As String = Nothing
            ' Stock filter passed to ExistenciasAdmin. When sTipoSistema is either of the two
            ' tested values the column is cidalmacen, otherwise DepotID.
            If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                sTieneDepot = "cidalmacen=" & sIdAlmacen
            Else
                sTieneDepot = "DepotID=" & sIdAlmacen
            End If
            Dim Pasa As Boolean = kFALSE
            For Each row As DataGridViewRow In dgvMateriasPrimas.Rows
                ' Only rows whose selection cell holds CheckState.Checked take part. Unticked
                ' materials contribute nothing to the summary.
                If row.Cells(nICOLUMNMATERIASPRIMASSELECCIONADO).Value = CheckState.Checked Then
                    Pasa = kFALSE
                    For Each row2 As DataGridViewRow In dgvResumen.Rows
                        ' Summary rows are matched by column 0 against the material code in column
                        ' 4. Substitute rows added further down also carry a code in column 0, so
                        ' a later material with the same code accumulates into that row.
                        If row2.Cells(nICOLUMNRESUMENETIQUETAMATERIA).Value.ToString().Trim = row.Cells(nICOLUMNMATERIASPRIMASCODIGO).Value.ToString().Trim Then
                            ' Accumulates the material's column 14 into summary column 3 and its
                            ' column 6 into summary column 2. For example, 10 and 4 already in the
                            ' row plus 5 and 2 from this material give 15 and 6.
                            row2.Cells(nICOLUMNRESUMENCANTIDADNECESARIA).Value = FormatNumber((CDbl(row2.Cells(nICOLUMNRESUMENCANTIDADNECESARIA).Value.ToString()) + CDbl(row.Cells(nICOLUMNMATERIASPRIMASCANTIDADNECESARIA).Value.ToString())).ToString(), OdbConnection.iDecimalesUnidades, 0)
                            row2.Cells(nICOLUMNRESUMENNECESARIATOTAL).Value = FormatNumber((CDbl(row2.Cells(nICOLUMNRESUMENNECESARIATOTAL).Value.ToString()) + CDbl(row.Cells(nICOLUMNMATERIASPRIMASTOTALPASTA).Value.ToString())).ToString(), OdbConnection.iDecimalesUnidades, 0)
                            Pasa = kTRUE
                            Exit For
                        End If

                    Next
                    ' First occurrence of this code: every lookup below runs only once per
                    ' distinct code.
                    If Pasa = kFALSE Then
                        Dim idocs As DataTable = Nothing
                        Dim minimo As String = Nothing
                        Dim maximo As String = Nothing
                        Dim existenciasActual As String = Nothing
                        Dim idproducto As String = Nothing
                        Dim enTransito As String = Nothing

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then

                            'comparar con todos los maximos y minimos
                            idocs = ICLSdevuelveDTS.DevuelveDTS("M16.cexisten02,M16.cexisten01", "mgw10016 M16 INNER JOIN mgw10005 M05 ON M16.cidprodu01=M05.cidprodu01", "where ccodigop01='" & row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString() & "' and CIDALMACEN=" & sIdAlmacen, 0).Tables(0)
                            idproducto = ICLSdevuelveDTS.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString() & "'", "S").Trim
                            ' In-transit units are the pending units summed over document type 17
                            ' with a positive pending amount.
                            enTransito = ICLSdevuelveDTS.DevuelveValor("sum(CUNIDADE03) transito", "mgw10010", "WHERE ciddocum02=17 AND CUNIDADE03>0 AND cidprodu01=" & idproducto, "S")
                        Else
                            'comparar con todos los maximos y minimos
                            idocs = ICLSdevuelveDTS.DevuelveDTS("CEXISTENCIAMAXBASE,CEXISTENCIAMINBASE", "admMaximosMinimos inner join admProductos on admMaximosMinimos.CIDPRODUCTO=admProductos.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString() & "' and CIDALMACEN=" & sIdAlmacen, 0).Tables(0)
                            idproducto = ICLSdevuelveDTS.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO='" & row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString() & "'", "S").Trim
                            enTransito = ICLSdevuelveDTS.DevuelveValor("sum(CUNIDADESPENDIENTES) transito", "admMovimientos", "where CIDDOCUMENTODE=17 and CUNIDADESPENDIENTES>0 and CIDPRODUCTO=" & idproducto, "S")
                        End If
                        ' An aggregate with no matching rows can come back as the text "NULL" or
                        ' empty. Treating both as 0 keeps the CDbl calls below from failing.
                        If enTransito = "NULL" Or enTransito = "" Then
                            enTransito = "0"
                        End If


                        ' Only the first matching row is read. Column 1 holds the minimum and
                        ' column 0 the maximum, and both default to 0 when none is set.
                        If idocs.Rows.Count > 0 Then
                            'cargar los maximos y minimos si es que hay
                            minimo = idocs(0)(1)
                            maximo = idocs(0)(0)
                        Else
                            minimo = "0"
                            maximo = "0"
                        End If
                        'cargar existencias
                        existenciasActual = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(idproducto, sTieneDepot), OdbConnection.iDecimalesUnidades, 0)
                        Dim cantidadNecesaria As String = FormatNumber(row.Cells(nICOLUMNMATERIASPRIMASTOTALPASTA).Value.ToString().Trim(), OdbConnection.iDecimalesUnidades, 0, 0, 0)
                        Dim cantidadNecesariaUnitaria As String = FormatNumber(row.Cells(nICOLUMNMATERIASPRIMASCANTIDADNECESARIA).Value.ToString().Trim(), OdbConnection.iDecimalesUnidades, 0, 0, 0)
                        ' Total, minus the per-row quantity, plus the minimum, minus stock net of
                        ' transit, clamped at 0. For example, 100 - 20 + 10 - (50 - 5) gives 45.
                        Dim Necesario As Double = CDbl(cantidadNecesaria) - CDbl(cantidadNecesariaUnitaria) + CDbl(minimo) - (CDbl(existenciasActual) - CDbl(enTransito))
                        If Necesario < 0 Then
                            Necesario = 0
                        End If
                        ' This runs after Necesario is computed, so only the displayed stock is
                        ' divided by the conversion factor. A factor of 0 or less leaves the stock
                        ' as it is.
                        Dim factorConvertir As Double = CDbl(ICLSdevuelveDTS.DevuelveValor("factconv", "unidad_conversion", "where cidprodu01=" & idproducto, "I"))
                        If factorConvertir > 0 Then
                            existenciasActual = CDbl(existenciasActual) / factorConvertir
                        End If
                        ' Ten values in the column order of dgvResumen. The last one, False,
                        ' leaves Selec unticked.
                        dgvResumen.Rows.Add(row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString(), row.Cells(nICOLUMNMATERIASPRIMASNOMBRE).Value.ToString(), FormatNumber(cantidadNecesaria, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(cantidadNecesariaUnitaria, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(existenciasActual, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(maximo, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(minimo, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(enTransito, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(Necesario, OdbConnection.iDecimalesUnidades, 0, 0, 0), False)
                        'sustituciones multiples
                        Dim idocsSinst As DataTable
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            idocsSinst = ICLSdevuelveDTS.DevuelveDTS("M05.CCODIGOP01,M05.CNOMBREP01,idprodh", "sustitucionmulti SM inner join MGW10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join MGW10005 M052 on SM.idprodp=M052.CIDPRODU01", "where  M052.CCODIGOP01='" & row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString() & "'", 4).Tables(0)
                        Else
                            idocsSinst = ICLSdevuelveDTS.DevuelveDTS("M05.CCODIGOPRODUCTO,M05.CNOMBREPRODUCTO,idprodh", "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join admProductos M052 on SM.idprodp=M052.CIDPRODUCTO", "where  M052.CCODIGOPRODUCTO='" & row.Cells(nICOLUMNMATERIASPRIMASNUMEROPASTA).Value.ToString() & "'", 3).Tables(0)
                        End If
                        ' Each substitute product gets its own row. It repeats the parent's two
                        ' quantities but uses its own stock, limits and transit.
                        For i = 0 To idocsSinst.Rows.Count - 1
                            Dim existenciaFisica = iclsFuncionesTk.ExistenciasAdmin(idocsSinst(i)(2), sTieneDepot)
                            'se ocupa cambiar los minimos y o maximos
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                idocs = ICLSdevuelveDTS.DevuelveDTS("M16.cexisten02,M16.cexisten01", "mgw10016 M16 INNER JOIN mgw10005 M05 ON M16.cidprodu01=M05.cidprodu01", "where ccodigop01='" & idocsSinst(i)(1) & "' and CIDALMACEN=" & sIdAlmacen, 0).Tables(0)
                                enTransito = ICLSdevuelveDTS.DevuelveValor("sum(CUNIDADE01) transito", "mgw10010", "WHERE ciddocum02=17 AND CUNIDADE01>0 AND cidprodu01=" & idocsSinst(i)(2), "S")
                            Else
                                idocs = ICLSdevuelveDTS.DevuelveDTS("CEXISTENCIAMAXBASE,CEXISTENCIAMINBASE", "admMaximosMinimos inner join admProductos on admMaximosMinimos.CIDPRODUCTO=admProductos.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & idocsSinst(i)(0) & "' and CIDALMACEN=" & sIdAlmacen, 3).Tables(0)
                                enTransito = ICLSdevuelveDTS.DevuelveValor("sum(CUNIDADESPENDIENTES) transito", "admMovimientos", "where CIDDOCUMENTODE=17 and CUNIDADESPENDIENTES>0 and CIDPRODUCTO=" & idocsSinst(i)(2), "S")
                            End If
                            If enTransito = "NULL" Or enTransito = "" Then
                                enTransito = "0"
                            End If
                            If idocs.Rows.Count > 0 Then
                                'cargar los maximos y minimos si es que hay
                                minimo = idocs(0)(1)
                                maximo = idocs(0)(0)
                            Else
                                minimo = "0"
                                maximo = "0"
                            End If

                            ' Substitute rows fill only the first eight columns. Sugerido stays
                            ' empty until the final pass and Selec is not set.
                            dgvResumen.Rows.Add(idocsSinst(i)(0), idocsSinst(i)(1), FormatNumber(cantidadNecesaria, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(cantidadNecesariaUnitaria, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(existenciaFisica, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(maximo, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(minimo, OdbConnection.iDecimalesUnidades, 0, 0, 0), FormatNumber(enTransito, OdbConnection.iDecimalesUnidades, 0, 0, 0))
                        Next
                    End If
                End If
            Next
            ' This pass runs over every row, parents and substitutes alike. It replaces the
            ' Necesario value written when each row was added.
            For i = 0 To dgvResumen.Rows.Count - 1

                ' Both of the first two indexes equal 3 and cancel out, so the result is total
                ' minus transit minus stock. For example, 100 - 5 - 50 gives 45. Stock here is the
                ' possibly converted column 4.
                dgvResumen.Item(nICOLUMNRESUMENNECESARIO, i).Value = FormatNumber(CDbl(dgvResumen.Item(nICOLUMNRESUMENCANTIDADNECESARIA, i).Value) - CDbl(dgvResumen.Item(nICOLUMNRESUMENOCUPADOPARATRABAJO, i).Value) + CDbl(dgvResumen.Item(nICOLUMNRESUMENNECESARIATOTAL, i).Value - CDbl(dgvResumen.Item(nICOLUMNRESUMENENTRANSITO, i).Value) - CDbl(dgvResumen.Item(nICOLUMNRESUMENDISPONIBLE, i).Value)), OdbConnection.iDecimalesUnidades, 0)
                ' Negative results, where stock and transit exceed the total, are shown as 0.
                If CDbl(dgvResumen.Item(nICOLUMNRESUMENNECESARIO, i).Value) < 0 Then
                    dgvResumen.Item(nICOLUMNRESUMENNECESARIO, i).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, 0)
                End If
            Next

        Catch ex As Exception
            ' Any failure during the fill only shows its message, and rows added up to that point
            ' stay in the grid.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
