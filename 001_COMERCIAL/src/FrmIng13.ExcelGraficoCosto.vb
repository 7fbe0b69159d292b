' Handles the toolbar and grid events of the product-structure form and computes a product's unit
' cost. Double-clicking an explosion-grid row looks up that row's top-level parent. The export
' button copies the material list into that grid and hands it to ClsAutomatizacionOffice. The
' chart button loads shared fields on OdbConnection and FrmIng14 before opening that form modally.
' dCostoProd picks among historical, last, warehouse-average and standard costs from the product's
' control and costing fields, and every query chooses MGW-named or adm-named tables from
' OdbConnection.sTipoSistema.
Imports COMERCIAL.Ordenamiento

Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

    Private Sub grdExplosion_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdExplosion.CellDoubleClick

        Try


            ' Single quotes are doubled so a code containing an apostrophe stays inside the quoted
            ' SQL literal, e.g. O'R becomes O''R. A null GrdPadre cell makes ToString throw, and
            ' the Catch shows that as a message.
            Dim cproducto As String = grdExplosion.CurrentRow.Cells("GrdPadre").Value.ToString.Trim.Replace("'", "''")
            Dim cCodigoPadre As String = ""
            Dim cNombrePadre As String = ""
            ' Both lookups share one filter: the structure row whose codigo is the clicked value,
            ' at the top level (padre '0') and with n_optimo 1. Only the product table and the
            ' column read differ between the branches.
            If OdbConnection.sTipoSistema <> "AdminPAQ" Then

                cCodigoPadre = ICLSDevuelveDts.DevuelveValor("M5.CCODIGOPRODUCTO", "ESTRUC_PRODUCTO as EP INNER JOIN admProductos as M5 ON EP.idprodu01=M5.CIDPRODUCTO", "where EP.codigo = '" & cproducto & "' and EP.padre = '0' and EP.n_optimo = 1", "S").ToString().Trim
                cNombrePadre = ICLSDevuelveDts.DevuelveValor("M5.CNOMBREPRODUCTO", "ESTRUC_PRODUCTO as EP INNER JOIN admProductos as M5 ON EP.idprodu01=M5.CIDPRODUCTO", "where EP.codigo = '" & cproducto & "' and EP.padre = '0' and EP.n_optimo = 1", "S").ToString().Trim
            Else

                cCodigoPadre = ICLSDevuelveDts.DevuelveValor("M5.CCODIGOP01", "ESTRUC_PRODUCTO as EP INNER JOIN MGW10005 as M5 ON EP.idprodu01=M5.CIDPRODU01", "where EP.codigo = '" & cproducto & "' and EP.padre = '0' and EP.n_optimo = 1", "S").ToString().Trim
                cNombrePadre = ICLSDevuelveDts.DevuelveValor("M5.CNOMBREP01", "ESTRUC_PRODUCTO as EP INNER JOIN MGW10005 as M5 ON EP.idprodu01=M5.CIDPRODU01", "where EP.codigo = '" & cproducto & "' and EP.padre = '0' and EP.n_optimo = 1", "S").ToString().Trim
            End If

            MessageBox.Show("El padre de este producto es: " & vbCr & vbCr & cCodigoPadre & " -> " & cNombrePadre)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click

        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub tstExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstExcel.Click

        Dim lResp As New ClsAutomatizacionOffice
        Dim iExportar As Integer
        ' The grid is emptied first so repeated exports don't pile up rows from earlier clicks; it
        ' is cleared even when the check below then exits.
        Me.grdExplosion.Rows.Clear()

        ' Row 0 of tgvListaMat is never exported because the loop starts at 1, so a count of 1
        ' means there is nothing to send.
        If Me.tgvListaMat.RowCount = 1 Then
            MsgBox("No existen elementos para exportar a Excel", vbInformation)
            Exit Sub
        End If

        'Genera las filas para exportar al Excel
        For i As Integer = 1 To Me.tgvListaMat.Rows.Count - 1

            ' The cProce value fills the first two columns. The requirement uses
            ' OdbConnection.iDecimalesUnidades decimals, with no leading zero, no parentheses and
            ' no digit grouping, so with 2 decimals 0.5 becomes .50 and 1234.5 becomes 1234.50.
            ' The costs are passed unformatted.
            grdExplosion.Rows.Add(New Object() {Me.tgvListaMat("cProce", i).Value, Me.tgvListaMat("cProce", i).Value,
                                                Me.tgvListaMat("cCodProd", i).Value, Me.tgvListaMat("cNomProd", i).Value,
                                                Me.tgvListaMat("cUnid", i).Value, FormatNumber(Me.tgvListaMat("cReque", i).Value, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False),
                                                 Me.tgvListaMat("cCostoUni", i).Value, Me.tgvListaMat("cCostoTot", i).Value})

        Next

        ' The title joins the trimmed code and name. The returned code picks which status message
        ' appears in Mensajes.
        iExportar = lResp.ExportarGridAExcel(Me.grdExplosion, "Estructura de Producto: " & Trim(txtCodigoP.Text) & " -> " & Trim(txtNombreP.Text), "", "", "")

        Select Case iExportar
            Case ClsAutomatizacionOffice.EXPORTO
                ' A successful export clears the status message.
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje)

            Case ClsAutomatizacionOffice.ERROREXPORTAR
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Error al tratar de exportar a MS Excel",
                                         CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)

            Case ClsAutomatizacionOffice.NOHAYEXCEL
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Esta computadora no tiene instalado MS Excel",
                                         CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
        End Select

    End Sub

    Private Sub tstGrafico_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstGrafico.Click

        If Trim(txtCodigoP.Text) = "" Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione un producto por favor", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            Exit Sub
        Else
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje)

            ' FrmIng14 reads its inputs from these shared fields, so all of them must be set
            ' before ShowDialog. GCampo3 carries iIdMolde as it currently stands on this form.
            FrmIng14.Gcodigo = Trim(txtCodigoP.Text)
            OdbConnection.GCampo2 = txtNombreP.Text
            OdbConnection.GCampo3 = iIdMolde
            ' Parsing with the invariant culture accepts only surrounding whitespace, an optional
            ' sign and digits. A non-numeric id throws, and this handler has no Try.
            Dim iIdProd As Integer = Integer.Parse(txtIdProd.Text.Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
            ' GCampo1 receives, as trimmed text, the highest N_optimo among the product's
            ' top-level structure rows.
            OdbConnection.GCampo1 = ICLSDevuelveDts.DevuelveValor("MAX(N_optimo)", "estruc_producto", "WHERE idprodu01=" & iIdProd.ToString(Globalization.CultureInfo.InvariantCulture) & " AND padre='0'", "S").Trim
            FrmIng14.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Returns the product's unit cost rounded to six decimals, or 0 when no cost is found. sIdProd
    ''' goes unquoted into every filter, so it must be a numeric id. The branch is chosen first by
    ''' the inventory-control value cMet, then by the costing method.
    ''' </summary>
    Function dCostoProd(ByRef sIdProd As String) As Double

        Dim cCosto As String = "0"
        Dim cCostoNumerico As Double
        Dim sMetCosteo As String
        Dim cMet As String
        Dim dtFActual As Date
        dtFActual = Now
        Dim iDecUs As Integer
        iDecUs = 2
        Dim iDecimales As Integer
        iDecimales = 2
        Dim cCostosh As DataTable
        ' Only this last assignment matters: the final rounding uses six decimals.
        iDecimales = 6


        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            cMet = ICLSDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where Cidprodu01=" & sIdProd, "S").Trim
        Else
            cMet = ICLSDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CIDPRODUCTO=" & sIdProd, "S").Trim
        End If


        ' Control values 17 and 9 take the newest warehouse-0 historical row by CIDCOSTOH,
        ' whatever its date. Item(1) is CCOSTOH, the second selected column. With no row the cost
        ' is 0.
        If cMet = "17" Or cMet = "9" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                cCostosh = ICLSDevuelveDts.DevuelveDTS("top 1 CIDCOSTOH,CCOSTOH", "Mgw10017",
                                                       "WHERE cidprodu01= " & sIdProd & " AND cidalmacen=0 ORDER BY CIDCOSTOH desc", 1).Tables(0)
            Else
                cCostosh = ICLSDevuelveDts.DevuelveDTS("top 1 CIDCOSTOH,CCOSTOH", "admCostosHistoricos",
                                                       "where cidproducto = " & sIdProd & " AND cidalmacen=0 ORDER BY CIDCOSTOH desc", 1).Tables(0)
            End If
            If cCostosh.Rows.Count > 0 Then
                cCosto = cCostosh.Rows(0).Item(1)
            Else : cCosto = 0
            End If
        Else
            ' Control value 4 uses the last cost of the most recent warehouse-0 record dated on or
            ' before today. The MGW branch writes today as an unquoted {^yyyy/MM/dd} literal,
            ' while the adm branch compares against a quoted yyyyMMdd string.
            If cMet = "4" Then

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cCosto = ICLSDevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dtFActual.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                Else
                    cCosto = ICLSDevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dtFActual.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                End If
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sMetCosteo = ICLSDevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "WHERE Cidprodu01=" & sIdProd, "S").Trim
                Else
                    sMetCosteo = ICLSDevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CIDPRODUCTO=" & sIdProd, "S").Trim
                End If

                Dim ano As String = Now.Year
                Dim mes As String = Now.Month
                Dim dia As String = Now.Day

                ' A method value not listed below leaves cCosto at "0", which ends as 0.
                Select Case sMetCosteo
                    Case "1"
                        cCosto = 0
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            cCosto = ICLSDevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dtFActual.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim

                        Else
                            cCosto = ICLSDevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dtFActual.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                        End If
                    Case "2" 'Promedio

                        Dim iCatPrAlm As Integer

                        ' Configuration entry ident 48, ctipodoc 102 holds the warehouse id used
                        ' for average cost. The value 5555 is treated as not configured.
                        iCatPrAlm = ICLSDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=48 AND ctipodoc=102", "S")

                        If iCatPrAlm = 5555 Then
                            MsgBox("Debes de configurar el almacén para obtener el costo promedio por almacén", vbInformation)
                            ' Returns 0 directly and skips the rounding at the end.
                            Return 0

                        Else

                            Dim cCveAlmacen As String

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cCveAlmacen = ICLSDevuelveDts.DevuelveValor("ccodigoa01", "mgw10003", "WHERE cidalmacen=" & iCatPrAlm, "S").Trim
                            Else
                                cCveAlmacen = ICLSDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admalmacenes", "WHERE CIDALMACEN=" & iCatPrAlm, "S").Trim
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' This has the same shape as the other dated historical lookups,
                                ' but it filters on the configured warehouse instead of warehouse
                                ' 0.
                                cCosto = ICLSDevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE cidprodu01=" & sIdProd & " AND cidalmacen=" & iCatPrAlm & " AND Cfechaco01<=" & dtFActual.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S")

                            Else
                                cCosto = ICLSDevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=" & iCatPrAlm & " AND CFECHACOSTOH<='" & dtFActual.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                            End If

                        End If

                    ' Method 3 reads the last cost of the latest dated warehouse-0 record, as
                    ' control value 4 does.
                    Case "3"
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            cCosto = ICLSDevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " And cidalmacen=0 And Cfechaco01<=" & dtFActual.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                        Else
                            cCosto = ICLSDevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " And CIDALMACEN=0 And CFECHACOSTOH<='" & dtFActual.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                        End If
                    ' For method 0, control values 1, 7, 5 and 3 use the latest dated warehouse-0
                    ' historical cost. Any other control value uses the product's standard-cost
                    ' field. CInt throws if cMet is not numeric.
                    Case "0", "1" 'Costo estandar
                        If CInt(cMet) = 1 Or CInt(cMet) = 7 Or CInt(cMet) = 5 Or CInt(cMet) = 3 Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cCosto = ICLSDevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dtFActual.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                            Else
                                cCosto = ICLSDevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dtFActual.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                            End If
                        Else
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cCosto = ICLSDevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Cidprodu01=" & sIdProd, "S").Trim
                            Else
                                cCosto = ICLSDevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & sIdProd, "S").Trim
                            End If
                        End If
                End Select


            End If

        End If
        ' A literal "NULL" or an empty result both give 0. Otherwise the text is converted and
        ' rounded to six decimals. FormatNumber returns a string that becomes a Double again on
        ' assignment, so "12.3456789" gives 12.345679. Non-numeric text makes CDbl throw.
        If cCosto <> "NULL" Then
            If cCosto <> "" Then
                cCostoNumerico = FormatNumber(CDbl(cCosto), iDecimales, TriState.False, TriState.True, TriState.False)
            Else
                cCostoNumerico = FormatNumber(0.00, iDecimales, TriState.False, TriState.False, TriState.True)
            End If
        Else
            cCostoNumerico = FormatNumber("0", iDecimales, TriState.True, TriState.False, TriState.False)
        End If
        Return cCostoNumerico


    End Function

End Class
