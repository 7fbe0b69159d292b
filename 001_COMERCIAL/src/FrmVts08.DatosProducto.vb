' Fills the remaining cells of one order row in DgvPedidos after a product lookup: tax percentage,
' name, quantity, unit, price, discount, warehouse and stock. At almost every step the value of
' sTipoSistema decides which tables are read through IClsDevuelveDts.DevuelveValor: the mgw
' tables, the adm tables, or the eng/org tables. Once tax, quantity, price and discount are in the
' row, calculo and totalProd recompute the row and the totals, and only then are the warehouse and
' stock cells filled. The form fields iva and idProducto are written here for other code to use,
' and any exception is only shown in a message box.
Partial Public Class FrmVts08
    Inherits Form

    Private Sub obtenDatosRestantes(dtProducto As DataTable, ren1 As Integer, sValor As String)
        Try
            ' An empty lookup result only shows an info message, and the row is left as it was.
            If Not dtProducto.Rows.Count > Cero Then

                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "¡El código de producto no existe!", TipoMsg.Info)

            Else
                Dim cadena As String
                Dim idFormula As Integer

                If sTipoSistema = "AdminPAQ" Then
                    ' The tax formula comes from the concept whose id is 2, in the mgw or adm
                    ' tables. Any other back end uses Uno. The returned text is assigned to an
                    ' Integer, so a non-numeric value throws and ends in the Catch.
                    idFormula = IClsDevuelveDts.DevuelveValor("CIDFORMU04", "mgw10006", "WHERE cidconce01=2", "S").Trim()
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    idFormula = IClsDevuelveDts.DevuelveValor("CIDFORMULAPORCIMPUESTO1", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=2", "S").Trim()
                Else
                    idFormula = Uno
                End If

                ' Each branch sets the form field iva from a different source. No gives zero,
                ' Aplicar uses the customer's tax, Incluido uses the product's tax, and
                ' Por_Separado uses the global parameters row. If idFormula matches no branch, iva
                ' keeps the value it had before this call.
                If idFormula = eIvaDoc.No Then 'no
                    iva = 0
                ElseIf idFormula = eIvaDoc.Aplicar Then 'aplicar
                    'Si se encuentra la llave 1 del formulario, quiere decir que en el documento esta palomeado "Aplicar Iva"
                    If sTipoSistema = "AdminPAQ" Then
                        ' The customer is keyed by TxtCodigo. Single quotes are doubled so the
                        ' code stays inside the SQL string literal.
                        iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                    Else
                        iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                    End If
                ElseIf idFormula = eIvaDoc.Incluido Then 'incluido
                    If sTipoSistema = "AdminPAQ" Then
                        ' The product code is read from DgvPedidos.CurrentRow, not from ren1. The
                        ' tax therefore belongs to whichever row is current.
                        iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10005", "WHERE Ccodigop01='" & Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                    Else
                        iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                    End If
                ElseIf idFormula = eIvaDoc.Por_Separado Then 'por separado
                    If sTipoSistema = "AdminPAQ" Then
                        iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
                    Else
                        iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                    End If
                ElseIf idFormula = Siete Then
                    If sTipoSistema = "AdminPAQ" Then
                        iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10005", "WHERE Ccodigop01='" & Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                    Else
                        iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                    End If

                    If iva = 0 Then
                        If sTipoSistema = "AdminPAQ" Then
                            iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                        Else
                            iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                        End If
                        If iva = 0 Then
                            If sTipoSistema = "AdminPAQ" Then
                                iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
                            Else
                                iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                            End If
                        End If
                    End If
                ElseIf idFormula = Nueve Then
                    ' The Nueve formula uses the same three-step fallback in a different order:
                    ' customer, then product, then global parameters.
                    If sTipoSistema = "AdminPAQ" Then
                        iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "mgw10002", "WHERE Ccodigoc01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                    Else
                        iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admClientes", "WHERE CCODIGOCLIENTE='" & TxtCodigo.Text.Replace("'", "''") & "'", "S")
                    End If

                    If iva = 0 Then
                        If sTipoSistema = "AdminPAQ" Then
                            iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10005", "WHERE Ccodigop01='" & Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                        Else
                            iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & Convert.ToString(DgvPedidos(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value).Replace("'", "''") & "'", "S")
                        End If
                        If iva = 0 Then
                            If sTipoSistema = "AdminPAQ" Then
                                iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
                            Else
                                iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                            End If
                        End If
                    End If

                ElseIf idFormula = eIvaDoc.iva10 Then

                    ' TOP 1 is written into the column argument. The result is the percentage of
                    ' the first item of the default tax type.
                    iva = IClsDevuelveDts.DevuelveValor("top 1 tti.TaxPerc", "engTaxType tt inner join engTaxTypeItem tti on tt.TaxTypeID = tti.TaxTypeID", "Where tt.DefaultTax = 1", "S")

                End If
                ' Stored as text with PorcenIVADecDoc decimals and a "%" suffix. For example, 16
                ' with two decimals becomes "16.00%".
                DgvPedidos(CporcenIva.Index, ren1).Value = FormatNumber(iva, NumDigitsAfterDecimal:=PorcenIVADecDoc) & "%"

                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", TipoMsg.Limpiar)

                If Cnombre.Visible() = True Then
                    DgvPedidos(Cnombre.Index, ren1).Value = dtProducto(0)(CUNO).ToString.Trim
                End If

                ' sValor must be numeric, or CDbl throws. A zero leaves the quantity cell
                ' unchanged. Any other value resets the quantity to UnoCero with decCantidad
                ' decimals.
                If CDbl(sValor) = 0 Then

                Else
                    DgvPedidos("Ccantidad", ren1).Value = FormatNumber(UnoCero, NumDigitsAfterDecimal:=decCantidad)
                End If

                DgvPedidos(Cunidad.Index, ren1).Value = dtProducto(ceridoc2)(cnumerounidadUno).ToString.Trim

                ' idProducto is taken from the lookup row here and is assigned again from another
                ' cell at the end of the method.
                idProducto = dtProducto(CER)(eidproct).ToString.Trim

                Dim res2 As Double

                ' listaPre is compared as the text "True". In that case the price comes from the
                ' lookup row and may be converted with tipoCambio. Otherwise it comes from
                ' listaTeknoprod.
                If listaPre = "True" Then
                    Dim moneda2 As String
                    If sTipoSistema = "AdminPAQ" Then
                        moneda2 = IClsDevuelveDts.DevuelveValor("Cidmoned02", "Mgw10000", "", "S")
                    ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                        moneda2 = IClsDevuelveDts.DevuelveValor("CIDMONEDALISTA2", "admParametros", "", "S")
                    Else
                        moneda2 = IClsDevuelveDts.DevuelveValor("Value", "engParameter", "Where [Key] = 'CurrencyID'", "S")
                    End If

                    ' The price is converted only when the back end's list currency differs from
                    ' idMoned2. For the mgw/adm back ends, idMoned2 = 1 multiplies by tipoCambio:
                    ' a price of 10 at 20.5 gives 205. Any other currency divides instead. The two
                    ' branches also differ in digit grouping and in showing negatives in
                    ' parentheses.
                    If moneda2 <> idMoned2 Then

                        If (sTipoSistema = "AdminPAQ") Or (sTipoSistema = "LORLEREL I COMERCIAL") Then
                            If idMoned2 = 1 Then
                                DgvPedidos("Cprecio", ren1).Value = FormatNumber(dtProducto(cerocero)(cincoinco) * tipoCambio,
                                                      NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.Si,
                                                      UseParensForNegativeNumbers:=eNegativo.Si)
                            Else
                                DgvPedidos("Cprecio", ren1).Value = FormatNumber(dtProducto(0)(diez) / tipoCambio,
                                                      NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.No,
                                                      UseParensForNegativeNumbers:=eNegativo.No)
                            End If
                        Else
                            ' For the eng back end, idMoned2 values of 1 or 2 multiply by
                            ' tipoCambio, and every other value divides.
                            If idMoned2 = 1 Or idMoned2 = 2 Then
                                DgvPedidos("Cprecio", ren1).Value = FormatNumber(dtProducto(0)(cuatro) * tipoCambio,
                                                      NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.No,
                                                      UseParensForNegativeNumbers:=eNegativo.No)
                            Else
                                DgvPedidos("Cprecio", ren1).Value = FormatNumber(dtProducto(ceroU)(Tres) / tipoCambio,
                                                      NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.No,
                                                      UseParensForNegativeNumbers:=eNegativo.No)
                            End If
                        End If

                    Else
                        ' When the currencies match, the price cell is copied from the lookup row
                        ' without conversion.
                        DgvPedidos("Cprecio", ren1).Value = FormatNumber((dtProducto(Cero)(diez)),
                                              NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.No,
                                              UseParensForNegativeNumbers:=eNegativo.No)
                    End If
                Else
                    Dim dvl As Double
                    dvl = dtProducto(Seis)("ProductDerivedListID")
                    ' ProductDerivedListID from the lookup row selects the price in
                    ' listaTeknoprod. FormatNumber rounds it to decPrecio decimals before it is
                    ' stored back as a Double.
                    res2 = FormatNumber(listaTeknoprod(dvl), NumDigitsAfterDecimal:=decPrecio)

                    ' A price of zero or less shows a message asking for the customer-product
                    ' price to be registered. The zero or negative price is still written, with
                    ' negatives shown in parentheses.
                    If res2 > 0 Then
                        DgvPedidos("Cprecio", ren1).Value = FormatNumber(res2, NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.Si,
                                                                                     UseParensForNegativeNumbers:=eNegativo.No)
                    Else
                        MsgBox("No existe la relación cliente producto en la lista de precio de LORLEREL i® COMERCIAL... favor de dar de alta", eTipoMsg.MsgInformacion)
                        DgvPedidos("Cprecio", ren1).Value = FormatNumber(res2, NumDigitsAfterDecimal:=decPrecio, GroupDigits:=eGrupoSep.No,
                                              UseParensForNegativeNumbers:=eNegativo.Si)
                    End If
                End If

                If sTipoSistema = "AdminPAQ" Then
                    ' The customer discount is read by the numeric idCliente from the table that
                    ' matches the back end.
                    cadena = IClsDevuelveDts.DevuelveValor("cdescuen01", "mgw10002", "WHERE cidclien01=" & idCliente, "S")
                Else
                    If sTipoSistema = "LORLEREL I COMERCIAL" Then
                        cadena = IClsDevuelveDts.DevuelveValor("CDESCUENTOMOVTO", "admClientes", "WHERE CIDCLIENTEPROVEEDOR=" & idCliente, "S")
                    Else
                        cadena = IClsDevuelveDts.DevuelveValor("Discount", "orgCustomer", "WHERE CustomerID=" & idCliente, "S")
                    End If
                End If

                ' The text in cadena is compared numerically with 0. A zero discount writes
                ' "0.00%" and "0.00" to both discount cells. Otherwise only Cdescuento1 is set,
                ' and Cdescuento2 keeps its previous value.
                If cadena = 0 Then
                    DgvPedidos(Cdescuento1.Index, ren1).Value = "0.00%"
                    DgvPedidos(Cdescuento2.Index, ren1).Value = "0.00"
                Else
                    DgvPedidos(Cdescuento1.Index, ren1).Value = FormatNumber(cadena, NumDigitsAfterDecimal:=decPrecio, UseParensForNegativeNumbers:=eNegativo.No, GroupDigits:=eGrupoSep.No) & "%"
                End If
                ' The row calculation and the totals run after tax, quantity, price and discount
                ' are set, so they see the final values. The warehouse and stock cells filled
                ' below are not yet present when they run.
                calculo(ren1)
                totalProd()

                If sTipoSistema = "AdminPAQ" Then
                    ' The warehouse is the one linked to the concept typed in txtConcepto. The adm
                    ' back end turns a literal "NULL" into "(Ninguno)", and the eng back end
                    ' writes Cero2.
                    DgvPedidos(Calmacen.Index, ren1).Value = IClsDevuelveDts.DevuelveValor("Ccodigoa01", "mgw10006 INNER JOIN mgw10003 ON mgw10006.cidalmasum = mgw10003.cidalmacen", "WHERE ccodigoc01='" & txtConcepto.Text.Replace("'", "''") & "'", "S").Trim()
                Else
                    If sTipoSistema = "LORLEREL I COMERCIAL" Then
                        DgvPedidos(Calmacen.Index, ren1).Value = IClsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admConceptos INNER JOIN admAlmacenes ON admConceptos.CIDALMASUM = admAlmacenes.CIDALMACEN", "WHERE CCODIGOCONCEPTO='" & txtConcepto.Text.Replace("'", "''") & "'", "S").Trim()
                        If DgvPedidos(Calmacen.Index, ren1).Value = "NULL" Then
                            DgvPedidos(Calmacen.Index, ren1).Value = "(Ninguno)"
                        End If
                    Else
                        DgvPedidos(Calmacen.Index, ren1).Value = Cero2
                    End If
                End If

                ' Stock is looked up only when its column is visible, which avoids the SDK or view
                ' query otherwise.
                If Cexistencias.Visible() = True Then

                    Dim existencias As Double = 0

                    If sTipoSistema = "AdminPAQ" Or sTipoSistema = "LORLEREL I COMERCIAL" Then
                        'Obtener las existencias de cada producto
                        iClsFuncionesSDK.iniciaSDK()
                        ' The SDK reports stock for the product and the warehouse cell just
                        ' filled, as of today, through the existencias argument. If this call
                        ' throws, terminaSDK is skipped.
                        SDK_ADMW.fRegresaExistencia(dtProducto(eIdProd2)(0).ToString.Trim, DgvPedidos(Calmacen.Index, ren1).Value.ToString.Trim, Now.Year, Now.Month, Now.Day, existencias)
                        iClsFuncionesSDK.terminaSDK()
                    Else
                        ' The eng back end sums QtyPresent for the company, product and depot.
                        ' This depends on the warehouse cell being filled above.
                        existencias = IClsDevuelveDts.DevuelveValor("sum(QtyPresent)", "vwLBSProductQuantityList", "where OwnedBusinessEntityID = " & iIdEmpresa & " and ProductKey = '" & dtProducto(eIdProd2)(0).ToString.Trim.Replace("'", "''") & "' and DepotID = '" & DgvPedidos(Calmacen.Index, ren1).Value.ToString.Trim.Replace("'", "''") & "'", "S")
                    End If

                    ' Negative stock is shown in parentheses, with decCantidad decimals.
                    DgvPedidos("Cexistencias", ren1).Value = FormatNumber(existencias, NumDigitsAfterDecimal:=decCantidad, UseParensForNegativeNumbers:=eNegativo.Si, GroupDigits:=eGrupoSep.No)
                End If
                ' idProducto is replaced with a value from a different cell of the lookup table.
                ' This is the value left for other code.
                idProducto = dtProducto(quince)(diez).ToString.Trim
            End If

        Catch ex As Exception
            ' Any exception only shows its message. Cells written before the failure keep their
            ' new values.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
End Class
