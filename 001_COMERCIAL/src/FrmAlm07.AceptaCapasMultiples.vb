' Accepts the layers chosen in the multi-layer panel for the raw-material row at iRenEnter, ties
' them to the planned production orders that use that product, and splits each layer's units among
' those orders. The set of orders comes from whichever filter mode is checked: a folio range, a
' date range or a free list, and each query has an AdminPAQ form and another form. Each chosen
' layer is appended to the shared OdbConnection.lstCapas once per order, tagged with that order's
' ordprod key. Each entry is then rescaled by that order's share of the combined salida_act. The
' distribution step in tsbAceptarMovEnl_Click later matches these entries by sCodigoP and
' sOrdProd.
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    Private Sub tsbAceptaMult_Click(sender As Object, e As EventArgs) Handles tsbAceptaMult.Click
        Try

            Dim iAlmacen As Integer
            Dim idproducto As String
            Dim iconcepto As String
            Dim iOrdProd As String
            Dim fechaini As String
            Dim fechafin As String

            Dim idtsTotales As DataTable
            Dim dPeso As Double = 0
            Dim dTotal As Double

            idproducto = Nothing
            ' The concept code separates the order number from the rest of each folio combo text,
            ' and the folio branch cuts each text at its first occurrence.
            iconcepto = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim()
            fechaini = cmbFolioInicio.Text
            fechafin = cmbFolioFin.Text
            idtsTotales = Nothing
            dTotal = 0
            ' iAlmacen is the stock-control value of the product code in column 7, read from
            ' admProductos whatever the system type. Only the value 1 sends layers into lstCapas.
            ' It also decides which grid columns count toward TotalElement.
            iAlmacen = CInt(iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where ccodigoproducto='" & CStr(dgvMateriaPrima.Item(7, iRenEnter).Value).Replace("'", "''") & "'", "I"))
            Dim TotalElement As Double = 0


            ' With no layer rows the handler leaves before any grid or list is touched.
            If dgvCapaMulti.RowCount = 0 Then
                MsgBox("No hay elemento que agregar", MsgBoxStyle.Critical)
                Exit Sub
            End If


            ' The column 12 text goes into every IN(...) clause below as it stands.
            idproducto = dgvMateriaPrima.Item(12, iRenEnter).Value

            If rdbFolio.Checked = True Then

                ' Only the text before the concept code is kept. If the code is absent, IndexOf
                ' gives -1, Substring throws, and the Catch shows the message.
                fechaini = fechaini.Substring(0, fechaini.IndexOf(iconcepto))
                fechafin = fechafin.Substring(0, fechafin.IndexOf(iconcepto))
                ' Parsing as Long with the invariant culture and writing the number back reduces
                ' the prefix to plain digits, so " 0012 " becomes "12" before it enters the range.
                fechaini = Long.Parse(fechaini.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                fechafin = Long.Parse(fechafin.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    idtsTotales = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01", "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01", "where BETWEEN(orden," & fechaini & "," & fechafin & ") and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                Else
                    idtsTotales = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01", "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO", "where orden between " & fechaini & " and " & fechafin & " and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                End If
            ElseIf rdbFecha.Checked = True Then

                Dim dtstemp As DataTable
                Dim fecha1, fecha2 As Date

                fecha1 = dtpFechaI.Value
                fecha2 = dtpFechaF.Value
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    idtsTotales = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                            "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                            "where seccion between 3 and 6" & " and M8.cfecha between '" & fecha1.ToString("yyyy/MM/dd") & "' and '" & fecha2.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                    dtstemp = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                            "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01",
                            "where CONVERT(date,fecha,103) between '" & fecha1.ToString("yyyy/MM/dd") & "' and '" & fecha2.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                Else
                    idtsTotales = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                            "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                            "where seccion between 3 and 6" & " and M8.cfecha between '" & fecha1.ToString("yyyy/MM/dd") & "' and '" & fecha2.ToString("yyyy/MM/dd") & "' and M8.CIDDOCUMENTODE=2 and PP.tipodoc='P' and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                    dtstemp = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,M5.CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,idprodu01",
                            "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO",
                            "where CONVERT(date,fecha,103) between '" & fecha1.ToString("yyyy/MM/dd") & "' and '" & fecha2.ToString("yyyy/MM/dd") & "' and PP.tipodoc='OP' and concep='OP' and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                End If
                ' Merge adds the orders found through transacciodocto to those found through the
                ' documents table, so both sources feed the loops below.
                idtsTotales.Merge(dtstemp)

            ElseIf rdbLibre.Checked = True Then

                Dim iPedimentos As String = Nothing


                ' The loop stops at RowCount - 2, leaving out the grid's last row. Each code is
                ' quoted, with inner quotes doubled, and followed by a comma.
                For i As Integer = 0 To dgvDestino.RowCount - 2
                    iPedimentos &= "'" & dgvDestino.Item(0, i).Value.ToString.Trim.Replace("'", "''") & "',"
                Next

                ' This removes the trailing comma. If no rows were gathered, iPedimentos is still
                ' Nothing, this call throws, and the Catch shows the message.
                iPedimentos = iPedimentos.Substring(0, iPedimentos.Length - 1)

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    idtsTotales = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01",
                            "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01",
                            "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" & iPedimentos & ") and idprodu01 in(" & idproducto & ") order by orden", 0).Tables(0)
                Else
                    ' This form filters by the order keys of the planned rows listed in idents,
                    ' not by iPedimentos, and it names its code and id columns differently. The
                    ' loops below read only ordprod and ident.
                    idtsTotales = iclsDevuelveDts.DevuelveDTS("CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as ordprod, m5.ccodigoproducto, m5.cnombreproducto, pp.ident, pp.idprodu01 as cidproducto, m5.cidunidadbase",
                                                              "planea_produccion pp inner join admProductos m5 on PP.idprodu01=M5.CIDPRODUCTO",
                                                              "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END in (select CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END from planea_produccion pp where pp.ident in(" & idents & ")) and pp.idprodu01 in(" & idproducto & ") order by pp.orden", 0).Tables(0)
                End If

            End If

            ' TotalElement sums the chosen quantities for the column 19 total. This loop stops at
            ' Count - 2, while the layer loop below runs to Count - 1.
            For iMatPrimas As Integer = 0 To dgvCapaMulti.Rows.Count - 2

                ' For control value 1, a row counts when column 4 is positive and column 9 is not
                ' blank, and column 3 is added. Otherwise a positive column 5 adds column 2.
                If (iAlmacen = 1) = True Then
                    If CDbl(dgvCapaMulti.Item(4, iMatPrimas).Value) > 0 And dgvCapaMulti.Item(9, iMatPrimas).Value <> "" Then
                        TotalElement += CDbl(dgvCapaMulti.Item(3, iMatPrimas).Value)
                    End If
                Else
                    If CDbl(dgvCapaMulti.Item(5, iMatPrimas).Value) > 0 Then
                        TotalElement += CDbl(dgvCapaMulti.Item(2, iMatPrimas).Value)
                    End If
                End If

            Next

            ' dPeso collects salida_act over every order found and becomes the denominator for the
            ' split below.
            For iProductos As Integer = 0 To idtsTotales.Rows.Count - 1

                dTotal = CDbl(iclsDevuelveDts.DevuelveValor("salida_act as entrada", "planea_produccion", "WHERE ident=" & idtsTotales(iProductos)("ident").ToString.Trim(), "I"))
                iOrdProd = idtsTotales(iProductos)("ordprod")

                ' Each qualifying layer row is added once per order, and every copy carries the
                ' layer's full column 3 units until the rescaling pass.
                For iMatPrimas As Integer = 0 To dgvCapaMulti.Rows.Count - 1
                    Dim dtMP As DataTable = Nothing

                    If iAlmacen = 1 Then


                        If (CDbl(dgvCapaMulti.Item(9, iMatPrimas).Value) = 0) = False Then

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                dtMP = iclsDevuelveDts.DevuelveDTS("", "", "", 0).Tables(0)

                            Else
                                ' Only the first row of the result is read. An empty result makes
                                ' dtMP(0) throw into the Catch.
                                dtMP = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CADUANA,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD", "admCapasProducto", "where cidcapa=" & dgvCapaMulti.Item(1, iMatPrimas).Value, 0).Tables(0)
                            End If

                            ' The entry holds the layer details, its units, the product and
                            ' warehouse codes of row iRenEnter, the layer id from column 4, and
                            ' the order key that later matches distribution rows.
                            OdbConnection.lstCapas.Add(New OdbConnection.clsCapas With {
                                       .sPedimento = dtMP(0)("CPEDIMENTO"),
                                       .sFechaPedimento = FormatDateTime(dtMP(0)("CFECHAPEDIMENTO"), DateFormat.LongDate),
                                       .sAduana = dtMP(0)("CADUANA"),
                                       .sNumeroLote = dtMP(0)("CNUMEROLOTE"),
                                       .sFechaFabricacion = FormatDateTime(dtMP(0)("CFECHAFABRICACION"), DateFormat.ShortDate),
                                       .sFechaCaducidad = FormatDateTime(dtMP(0)("CFECHACADUCIDAD"), DateFormat.GeneralDate),
                                       .dUnidades = CDbl(dgvCapaMulti.Item(3, iMatPrimas).Value),
                                       .sCodigoP = dgvMateriaPrima.Item(1, iRenEnter).Value,
                                       .sCodigoA = dgvMateriaPrima.Item(11, iRenEnter).Value,
                                       .iIdCapas = CInt(dgvCapaMulti.Item(4, iMatPrimas).Value),
                                       .sOrdProd = iOrdProd})
                        End If

                    End If
                Next
                dPeso += dTotal
            Next

            ' The rescaling pass walks the whole shared list, so every entry with this row's
            ' product code is rescaled, not only the ones just added.
            For iGen As Integer = 0 To OdbConnection.lstCapas.Count - 1
                Dim dPadre As Double = 0
                Dim dHijo As Double = 0

                If OdbConnection.lstCapas(iGen).sCodigoP = dgvMateriaPrima.Item(1, iRenEnter).Value Then
                    ' dPadre is the layer's units per unit of total output. For example, a 10-unit
                    ' layer with two orders of salida_act 30 and 70 gives dPeso 100 and dPadre
                    ' 0.1, so the two copies become 3 and 7. A dPeso of 0 makes this Double
                    ' division give infinity or NaN.
                    dPadre = OdbConnection.lstCapas(iGen).dUnidades / dPeso

                    For iProductos As Integer = 0 To idtsTotales.Rows.Count - 1

                        ' salida_act is queried again for every order, once per matching entry.
                        dTotal = CDbl(iclsDevuelveDts.DevuelveValor("salida_act as entrada", "planea_produccion", "WHERE ident=" & idtsTotales(iProductos)("ident").ToString.Trim(), "I"))

                        If OdbConnection.lstCapas(iGen).sOrdProd = idtsTotales(iProductos)("ordprod").ToString.Trim() Then

                            dHijo = dTotal * dPadre
                            ' The order's share is rounded to iDecimalesUnidades and replaces the
                            ' entry's full units.
                            OdbConnection.lstCapas(iGen).dUnidades = CDbl(FormatNumber(dHijo, OdbConnection.iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.True))

                        End If

                    Next


                End If
            Next

            dgvMateriaPrima.Rows(iRenEnter).Selected = False
            dgvMateriaPrima.CurrentCell = dgvMateriaPrima(21, iRenEnter)
            ' Column 19 of the raw-material row shows TotalElement with grouped digits.
            dgvMateriaPrima.Item(19, iRenEnter).Value = FormatNumber(TotalElement, OdbConnection.iDecimalesUnidades, , , TriState.True)
            pnlCapasMulti.Visible = False
            PnlRango.Enabled = True
            dgvMateriaPrima.Focus()
            ' After the panel closes, the cursor returns to column 21 of the current raw-material
            ' row and RefreshEdit redraws that cell.
            dgvMateriaPrima.CurrentCell = dgvMateriaPrima.Rows(dgvMateriaPrima.CurrentRow.Index).Cells(21)
            dgvMateriaPrima.RefreshEdit()
        Catch ex As Exception
            ' Any failure, including the parse and Substring cases above, only shows its message.
            ' Entries already added to lstCapas stay in the list.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
