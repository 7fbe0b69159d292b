' Checks the order grid against per-client data before an order is accepted. listaPrecio compares
' each price with the client's list price and writes corrected prices back to the saved document.
' cartaAprob requires an approval letter for each product. factor requires each quantity to be a
' whole number of packs. Each check runs only for one value of varClienteStock and when a
' tblconfiguraciontk flag allows it. Each looks up products in the AdminPAQ or the admProductos
' tables, depending on the edition, and returns a Byte code in which 255 means the check did not
' run or found nothing. TextoSql escapes product codes placed into the SQL text.
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Net.Http
Imports Newtonsoft.Json.JsonConvert

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 255 when the check does not run or every priced row matches. Returns 0 when prices
    ''' differed and were corrected in the grid and the database, and 1 when some products have no
    ''' lista_v2 entry for the client. The 1 overrides the 0 because it is set last.
    ''' </summary>
    Private Function listaPrecio() As Byte
        Dim valor As String = Nothing
        Dim productosDiferentes As String = ""
        Dim productosDiferentesGrid As String = ""
        Dim clasePrecios As String = ""
        listaPrecio = 255
        If varClienteStock = 1 Then
            ' Runs only when setting 18 is False, the opposite sense of the flags read by
            ' cartaAprob and factor.
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 18", "S")) = False Then
                productosDiferentes = ""
                ' There is one slot per checked row, since at most every row can differ, and cont
                ' counts the filled slots. The loop stops at RowCount - 2, so the grid's last row
                ' is never checked.
                Dim arrPrecio(DgvPedidos.RowCount - 2, 1) As String, cont As Int32 = 0
                For x As Int32 = 0 To DgvPedidos.RowCount - 2
                    If DgvPedidos.Item(Ccodigo.Index, x).Value <> "" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            valor = IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "' AND Ctipopro01=1", "S")
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            valor = IClsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "' AND CTIPOPRODUCTO=1", "S")
                        End If
                        ' DevuelveValor reports a missing row as the text "NULL", so codes not
                        ' found as type 1 products are skipped without any message.
                        If valor <> "NULL" Then
                            Dim descuento As String = IClsDevuelveDts.DevuelveValor("Descuento", "lista_v2", "WHERE cidclien01 =" & idCliente & " AND cidprodu01 =" & valor, "S")
                            Dim precio_buscado As Double = DgvPedidos.Item(Cprecio.Index, x).Value
                            If descuento <> "NULL" Then
                                ' Descuento is used as the percentage of the list price that the
                                ' client pays. Example: Descuento 90 and CPRECIO1 200 give 0.9 *
                                ' 200 = 180, so a grid price of 175 is reported and replaced with
                                ' 180.
                                Dim porcentaje_descuento As Double = descuento / 100, precio As String


                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    precio = IClsDevuelveDts.DevuelveValor("Cprecio1", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "'", "S")
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    precio = IClsDevuelveDts.DevuelveValor("CPRECIO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "'", "S")
                                Else
                                    precio = 0
                                End If

                                porcentaje_descuento = porcentaje_descuento * precio
                                ' FormatNumber with grouping off rounds to 4 decimals and returns
                                ' text without thousands separators, so it converts back to
                                ' Double. The comparison below uses this rounded value.
                                porcentaje_descuento = FormatNumber(porcentaje_descuento, 4, True, False, False)
                                If precio_buscado <> porcentaje_descuento Then
                                    productosDiferentes += DgvPedidos.Item(Ccodigo.Index, x).Value & " --> " & DgvPedidos.Item(Cnombre.Index, x).Value & " Precio real: " & porcentaje_descuento & ControlChars.Cr
                                    arrPrecio(cont, 0) = DgvPedidos.Item(Ccodigo.Index, x).Value
                                    ' The saved price has decPrecio decimals and no separators, so
                                    ' it can be placed straight into the UPDATE text below.
                                    arrPrecio(cont, 1) = FormatNumber(porcentaje_descuento, decPrecio, True, False, False)
                                    cont += 1
                                End If
                            Else
                                ' With no lista_v2 row for this client and product, the row is
                                ' only listed and its price is left as it is.
                                productosDiferentesGrid += DgvPedidos.Item(Ccodigo.Index, x).Value & " --> " & DgvPedidos.Item(Cnombre.Index, x).Value & ControlChars.Cr
                            End If
                        End If
                    End If
                Next

                If productosDiferentes <> "" Then
                    MsgBox("Los siguientes productos son diferentes a la lista de precio de LORLEREL i® COMERCIAL" & vbCr & productosDiferentes, vbExclamation + vbOKOnly)
                    ' Each saved code updates only the first grid row with that code, because of
                    ' the Exit For below.
                    For j As Int32 = 0 To cont - 1
                        For x As Int32 = 0 To DgvPedidos.RowCount - 2
                            If DgvPedidos.Item(Ccodigo.Index, x).Value = arrPrecio(j, 0) Then
                                DgvPedidos.Item(Cprecio.Index, x).Value = arrPrecio(j, 1)
                                Dim variable As String = Nothing
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' Finds the movement for the same product in the document with
                                    ' concept 2 and the folio in txtFolio, so the document must
                                    ' already be stored.
                                    variable = IClsDevuelveDts.DevuelveValor("mgw10010.cidmovim01", "mgw10008 INNER JOIN Mgw10010 ON mgw10008.ciddocum01 = mgw10010.ciddocum01  INNER JOIN Mgw10005 ON mgw10010.cidprodu01 = mgw10005.Cidprodu01", "WHERE mgw10008.cidconce01 =2 AND mgw10005.ccodigop01 ='" & TextoSql(arrPrecio(j, 0)) & "' AND Mgw10008.cfolio =" & CDbl(txtFolio.Text), "S")
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    variable = IClsDevuelveDts.DevuelveValor("admMovimientos.CIDMOVIMIENTO", "admDocumentos INNER JOIN admMovimientos ON admDocumentos.CIDDOCUMENTO = admMovimientos.CIDDOCUMENTO  INNER JOIN admProductos ON admMovimientos.CIDPRODUCTO = admProductos.CIDPRODUCTO", "WHERE admDocumentos.CIDCONCEPTODOCUMENTO =2 AND admProductos.ccodigoproducto ='" & TextoSql(arrPrecio(j, 0)) & "' AND admDocumentos.cfolio =" & CDbl(txtFolio.Text), "S")
                                End If
                                ' calculo runs after the new price is in the grid and before the
                                ' UPDATE reads Cdescuento2, so the stored discount is whatever the
                                ' row holds after that call.
                                calculo(x)
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    IClsManttoTablas.operacion("UPDATE Mgw10010 SET Cprecio=" & arrPrecio(j, 1) & ",Cdescuen01=" & CDbl(DgvPedidos.Item(Cdescuento2.Index, x).Value) & " WHERE cidmovim01=" & variable)
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    IClsManttoTablas.operacion("UPDATE admMovimientos SET Cprecio=" & arrPrecio(j, 1) & ",CDESCUENTO1=" & CDbl(DgvPedidos.Item(Cdescuento2.Index, x).Value) & " WHERE CIDMOVIMIENTO=" & variable)
                                End If
                                Exit For
                            End If
                        Next
                    Next
                    ' The document header takes tax and total from txtIva and txtTotal as they
                    ' stand after all corrected rows were recalculated, and the pending amount is
                    ' set equal to the total.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("UPDATE Mgw10008 SET Cimpuesto1=" & CDbl(txtIva.Text) & ",Ctotal=" & CDbl(txtTotal.Text) & ",Cpendiente=" & CDbl(txtTotal.Text) & " WHERE Ciddocum01=" & IClsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10008", "WHERE cidconce01=2 and Cfolio=" & CDbl(txtFolio.Text), "S"))
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        IClsManttoTablas.operacion("UPDATE admDocumentos SET Cimpuesto1=" & CDbl(txtIva.Text) & ",Ctotal=" & CDbl(txtTotal.Text) & ",Cpendiente=" & CDbl(txtTotal.Text) & " WHERE CIDDOCUMENTO=" & IClsDevuelveDts.DevuelveValor("CIDDOCUMENTO", "admDocumentos", "WHERE CIDCONCEPTODOCUMENTO=2 and Cfolio=" & CDbl(txtFolio.Text), "S"))
                    End If
                    listaPrecio = 0
                End If

                If productosDiferentesGrid <> "" Then
                    MsgBox("La siguientes relación cliente productos no se encuentra en la lista de precio de LORLEREL i® COMERCIAL" & vbCr & productosDiferentesGrid, vbExclamation)
                    listaPrecio = 1
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns 0 when any product lacks an approval letter in lista_v2, and 255 otherwise. It runs
    ''' only for varClienteStock 1 with setting 17 True.
    ''' </summary>
    Private Function cartaAprob() As Byte
        Dim valor As String = Nothing
        Dim productosDiferentes As String = ""
        cartaAprob = 255
        If varClienteStock = 1 Then
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 17", "S")) Then
                For x As Int32 = 0 To DgvPedidos.RowCount - 2
                    If DgvPedidos.Item(Ccodigo.Index, x).Value <> "" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            valor = IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "' AND Ctipopro01=1", "S")
                        Else
                            valor = IClsDevuelveDts.DevuelveValor("cidproducto", "admProductos", "WHERE Ccodigoproducto='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "' AND ctipoproducto=1", "S")
                        End If
                        If valor <> "NULL" Then
                            Dim descuento As String = IClsDevuelveDts.DevuelveValor("carta_a", "lista_v2", "WHERE cidclien01 =" & idCliente & " AND cidprodu01 =" & valor, "S")
                            ' A missing lista_v2 row and a carta_a value of False both count as no
                            ' letter.
                            If descuento = "NULL" Or descuento = "False" Then productosDiferentes += DgvPedidos.Item(Ccodigo.Index, x).Value & " --> " & DgvPedidos.Item(Cnombre.Index, x).Value & ControlChars.Cr
                        End If
                    End If
                Next

                If productosDiferentes <> "" Then
                    MsgBox("Los siguientes Producto no cuenta con carta de aprobación" & vbCr & productosDiferentes, vbExclamation)
                    cartaAprob = 0
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns 1 when some quantity is not a whole number of packs. Returns 2 when no quantity
    ''' fails that test but some product has no packing factor, and 255 otherwise. It runs only for
    ''' varClienteStock 2 with setting 15 True. When both lists have entries, only the first message
    ''' is shown.
    ''' </summary>
    Private Function factor() As Byte
        Dim valor As String = Nothing
        Dim productosDiferentes As String = ""
        Dim productosDiferentesGrid As String = ""
        factor = 255
        If varClienteStock = 2 Then
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 15", "S")) Then
                For x As Int32 = 0 To DgvPedidos.RowCount - 2
                    If DgvPedidos.Item(Ccodigo.Index, x).Value <> "" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            valor = IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "' AND ctipopro01=1", "S")
                        Else
                            valor = IClsDevuelveDts.DevuelveValor("cidproducto", "admProductos", "WHERE Ccodigoproducto='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, x).Value) & "' AND ctipoproducto=1", "S")
                        End If
                        If valor <> "NULL" Then
                            Dim cantidad As Double = DgvPedidos.Item(Ccantidad.Index, x).Value, factorEmpaque As Double
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The packing factor is read from the product's first extra amount
                                ' field.
                                factorEmpaque = IClsDevuelveDts.DevuelveValor("cimporte01", "MGW10005", "WHERE Cidprodu01 =" & valor, "S")
                            Else
                                factorEmpaque = IClsDevuelveDts.DevuelveValor("CIMPORTEEXTRA1", "admProductos", "WHERE Cidproducto =" & valor, "S")
                            End If
                            If factorEmpaque > 0 Then
                                Dim devision As Double = cantidad
                                ' The quotient is rounded to 2 decimals before the fraction is
                                ' taken. Example: quantity 25 with factor 12 gives 2.08, which is
                                ' 2 whole packs with fraction 0.08, so the suggestion is 12 * 3 =
                                ' 36. Quantity 24 gives 2.00 and passes. Quantity 12.001 with
                                ' factor 12 rounds to 1.00 and also passes.
                                Dim num As Double = FormatNumber(cantidad / factorEmpaque, 2, True, False, False), x_entero As Integer = CInt(Math.Floor(num)), decimales As Double = num - x_entero
                                If decimales <> 0 Then
                                    productosDiferentes += DgvPedidos.Item(Ccodigo.Index, x).Value & " --> " & DgvPedidos.Item(Cnombre.Index, x).Value & " La cantidad sugerida " & factorEmpaque * (x_entero + 1) & ControlChars.Cr
                                End If
                            Else
                                ' A factor of zero or less counts as missing, which also keeps the
                                ' division above from running with a zero divisor.
                                productosDiferentesGrid += DgvPedidos.Item(Ccodigo.Index, x).Value & " --> " & DgvPedidos.Item(Cnombre.Index, x).Value & ControlChars.Cr
                            End If
                        End If
                    End If
                Next

                If productosDiferentes <> "" Then
                    MsgBox("Los siguientes  productos no cuadra a cajas: " & vbCr & productosDiferentes, vbExclamation)
                    factor = 1
                ElseIf productosDiferentesGrid <> "" Then
                    MsgBox("Los siguientes productos no cuentan con factor de empaque" & vbCr & productosDiferentesGrid, vbExclamation)
                    factor = 2
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Convert.ToString
    ''' turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
End Class
