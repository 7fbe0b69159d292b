' Records an inventory transaction as one header row in transacciodocto followed by one
' transacciomovi row for each row of DgvMovimiento. The header goes in first and its id is read
' back as the highest iddocto, so the header insert must come before the movement loop. Every
' movement row references that id. For each grid row, price, cost and internal ids are looked up
' in catalog tables chosen by OdbConnection.sTipoSistema, and bBanAuto picks between two sets of
' grid columns. Lot parts come from the shared OdbConnection.lstCapas list. An exception stops the
' remaining rows and is only shown in a message box.
Partial Public Class ClsFuncionesSDK


    Sub guardarTransaccion(fecha As String, CodConcepto As String, DgvMovimiento As DataGridView, referencia As String, idMod As Integer, codCteProv As String, CodAgente As String, TipoCambio As Double, Optional ByVal MovAlmacen As Byte = 0, Optional ByVal traspaso As Byte = 0, Optional ByRef serie As String = "", Optional ByRef transDocto As Byte = 0, Optional ByVal sSerie As Byte = 0,
                           Optional ByVal tipoMov As String = "", Optional ByVal concepto As String = "", Optional ByRef bBanAuto As Byte = 0, Optional ByRef sObserv As String = "")
        Try
            Dim folio As Integer
            Dim ptoPartida As Integer
            Dim precio, costo As Double

            Dim cseriepo01 As String = Nothing

            'para Comercial
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The default series for the concept is read from the concept catalog of the
                ' active system type. The third system type gets an empty series.
                cseriepo01 = iclsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE ccodigoc01='" & CodConcepto & "'", "S").Trim
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                cseriepo01 = iclsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='" & CodConcepto & "'", "S").Trim
            Else
                cseriepo01 = ""
            End If


            'Se inserta el encabezado del documento
            folio = 0

            ' Fixed values in this insert: sistemorig '10', importe, both descuento columns and
            ' the three gastos set to 0.0, and edotrans, folio and muestra set to 0. idMod is
            ' stored in the moneda column. A Nothing tipoMov is sent as an empty string.
            ClsFuncionesTK.ConsultaParametros("INSERT INTO transacciodocto(moneda,tipocambio,importe,descuento,descuento2,sistemorig,concepto,serie,fecha,codcteprov,codagente,referencia,afecta,gasto1,gasto2,gasto3,tipomov,edotrans,concep,folio,observdoc,muestra) VALUES(@p0,@p1,0.0,0.0,0.0,'10',@p2,@p3,@p4,@p5,@p6,@p7,'0',0.0,0.0,0.0,@p8,0,@p9,0,@p10,0)", idMod, TipoCambio, CodConcepto, cseriepo01, fecha, codCteProv, CodAgente, referencia, If(tipoMov, ""), concepto, sObserv)

            'Se obtiene el folio del docto insertado
            folio = iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim

            For ptoPartida = 0 To (DgvMovimiento.RowCount() - 1) 'Parametro que se inicializa en cero, se aumenta 1 al fin del for, se usa en la insercion de movimientos (campo consec)

                Dim codigoP As String = Nothing

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    If bBanAuto = 0 Then
                        ' With bBanAuto = 0 the product code comes from the "codigo" column. Any
                        ' other value reads the parallel "CodigoAuto" column, and the same switch
                        ' applies to quantity, warehouse, reference, series and observation below.
                        precio = iclsDevuelveDts.DevuelveValor("Cprecio1", "Mgw10005", "WHERE Ccodigop01 = '" & Trim(DgvMovimiento("codigo", ptoPartida).Value) & "'", "I")
                        costo = iclsDevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Ccodigop01 = '" & Trim(DgvMovimiento("codigo", ptoPartida).Value) & "'", "I")
                    Else
                        precio = iclsDevuelveDts.DevuelveValor("Cprecio1", "Mgw10005", "WHERE Ccodigop01 = '" & Trim(DgvMovimiento("CodigoAuto", ptoPartida).Value) & "'", "I")
                        costo = iclsDevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Ccodigop01 = '" & Trim(DgvMovimiento("CodigoAuto", ptoPartida).Value) & "'", "I")
                    End If
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    If bBanAuto = 0 Then
                        precio = iclsDevuelveDts.DevuelveValor("CPRECIO1", "admProductos", "WHERE CCODIGOPRODUCTO = '" & Trim(DgvMovimiento("codigo", ptoPartida).Value) & "'", "I")
                        costo = iclsDevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CCODIGOPRODUCTO = '" & Trim(DgvMovimiento("codigo", ptoPartida).Value) & "'", "I")
                    Else
                        precio = iclsDevuelveDts.DevuelveValor("CPRECIO1", "admProductos", "WHERE CCODIGOPRODUCTO = '" & Trim(DgvMovimiento("CodigoAuto", ptoPartida).Value) & "'", "I")
                        costo = iclsDevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CCODIGOPRODUCTO = '" & Trim(DgvMovimiento("CodigoAuto", ptoPartida).Value) & "'", "I")
                    End If
                Else
                    precio = iclsDevuelveDts.DevuelveValor("PriceList", "orgProduct", "Where ProductKey = '" & Trim(DgvMovimiento("codigo", ptoPartida).Value) & "'", "I")
                    costo = iclsDevuelveDts.DevuelveValor("CostPrice", "orgProduct", "Where ProductKey = '" & Trim(DgvMovimiento("codigo", ptoPartida).Value) & "'", "I")
                End If

                Dim importe As Double
                Dim importeCosteo As Double

                If bBanAuto = 0 Then
                    ' The trimmed quantity text is converted to Double for the multiplication,
                    ' e.g. costo 12.5 and cant "4" give 50. A non-numeric cell throws.
                    importeCosteo = costo * Trim(DgvMovimiento("cant", ptoPartida).Value)
                Else
                    importeCosteo = costo * Trim(DgvMovimiento("CantAuto", ptoPartida).Value)
                End If


                importe = 0

                Dim almacen As String = Nothing

                Dim sRefDestino As String = Nothing

                Dim idprodu01 As Integer = 1
                Dim idAlmacen01 As Integer = 2
                Dim cunidades01 As Integer = 5
                Dim clote01 As String = Nothing
                Dim cnumerom01 As String = Nothing

                Dim cseries As String = Nothing

                ' Consecutive numbers step by 1000 per grid row: row 0 gets 1000, row 1 gets 2000,
                ' row 2 gets 3000.
                Dim multiplo As Integer = (ptoPartida + 1) * 1000

                Dim idEstudio As String

                Dim cantidad As Double = 0

                If bBanAuto = 0 Then
                    codigoP = Trim(DgvMovimiento("codigo", ptoPartida).Value)
                Else
                    codigoP = Trim(DgvMovimiento("CodigoAuto", ptoPartida).Value)
                End If

                If bBanAuto = 0 Then
                    importe = precio * Trim(DgvMovimiento("cant", ptoPartida).Value)
                Else
                    importe = precio * Trim(DgvMovimiento("CantAuto", ptoPartida).Value)
                End If

                If bBanAuto = 0 Then
                    almacen = Trim(DgvMovimiento("almacen", ptoPartida).Value)
                Else
                    almacen = Trim(DgvMovimiento("AlmacenAuto", ptoPartida).Value)
                End If

                If bBanAuto = 0 Then
                    sRefDestino = Trim(DgvMovimiento("Column5", ptoPartida).Value)
                Else
                    sRefDestino = Trim(DgvMovimiento("Column5Auto", ptoPartida).Value)
                End If

                ' With concepto "PT", product id, unit id, lot and external document come straight
                ' from the grid columns idProd1, idUnidad1, lote2 and DocExt. Only the warehouse
                ' id is looked up, and every system type other than the mgw one uses admAlmacenes.
                If concepto = "PT" Then

                    idprodu01 = Trim(DgvMovimiento("idProd1", ptoPartida).Value)

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        idAlmacen01 = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & almacen & "'", "S").Trim
                    Else
                        idAlmacen01 = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & almacen & "'", "S").Trim
                    End If

                    cunidades01 = Trim(DgvMovimiento("idUnidad1", ptoPartida).Value)

                    clote01 = Trim(DgvMovimiento("lote2", ptoPartida).Value)

                    cnumerom01 = Trim(DgvMovimiento("DocExt", ptoPartida).Value)

                Else

                    ' Otherwise product, warehouse and unit ids are resolved from their codes. The
                    ' unit is found by the abbreviation in Column18, and the lot and document
                    ' values come from Column23 and ctipo.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        idprodu01 = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & codigoP & "'", "S").Trim
                        idAlmacen01 = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & almacen & "'", "S").Trim
                        cunidades01 = iclsDevuelveDts.DevuelveValor("cidunidad", "mgw10026", "WHERE cabrevia01='" & Trim(DgvMovimiento("Column18", ptoPartida).Value) & "'", "S")
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        idprodu01 = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & codigoP & "'", "S").Trim
                        idAlmacen01 = iclsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & almacen & "'", "S").Trim
                        cunidades01 = iclsDevuelveDts.DevuelveValor("CIDUNIDAD", "admUnidadesMedidaPeso", "WHERE CABREVIATURA='" & Trim(DgvMovimiento("Column18", ptoPartida).Value) & "'", "S")
                    Else
                        idprodu01 = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & codigoP & "'", "S").Trim
                        idAlmacen01 = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE DepotID='" & almacen & "'", "S").Trim
                        cunidades01 = iclsDevuelveDts.DevuelveValor("ComboID", "engRefCombo", "WHERE ItemValue='" & Trim(DgvMovimiento("Column18", ptoPartida).Value) & "'", "S")
                    End If

                    clote01 = Trim(DgvMovimiento("Column23", ptoPartida).Value)
                    cnumerom01 = Trim(DgvMovimiento("ctipo", ptoPartida).Value)

                End If

                If bBanAuto = 0 Then
                    cseries = Trim(DgvMovimiento("cseries", ptoPartida).Value)
                    ' The quantity is stored untrimmed and converted to Double. idEstudio may be
                    ' Nothing, which is sent as an empty string in the insert.
                    cantidad = DgvMovimiento("cant", ptoPartida).Value
                    idEstudio = DgvMovimiento("cobserv1", ptoPartida).Value
                Else
                    cseries = Trim(DgvMovimiento("CseriesAuto", ptoPartida).Value)
                    cantidad = DgvMovimiento("CantAuto", ptoPartida).Value
                    idEstudio = DgvMovimiento("cobserv1Auto", ptoPartida).Value
                End If


                'Se obtiene consecutivo de las capas que se tienen en el DgvMovimientoCap-
                Dim cLoteOp As String = Nothing
                Dim cLotePro As String = Nothing
                Dim cLoteComp As String = Nothing

                ' Every entry of lstCapas is scanned. When several entries match the product code,
                ' the last one holding a comma decides the lot parts. The three variables are
                ' reset to Nothing for each grid row.
                For iCapas = 0 To OdbConnection.lstCapas.Count - 1

                    'Si hay capas
                    If OdbConnection.lstCapas(iCapas).sCodigoP = codigoP Then
                        Dim cadSerie As String = OdbConnection.lstCapas(iCapas).sNumeroLote

                        If cadSerie <> "" Then

                            ' "A,B" sets op = A and pro = B and leaves comp empty. "A,B,C" fills
                            ' all three, and any part after the third is ignored. A lot text
                            ' without a comma contributes nothing.
                            If cadSerie.Contains(",") Then

                                Dim lstSerie() As String = cadSerie.Split(",")

                                cLoteOp = lstSerie(0)
                                cLotePro = lstSerie(1)

                                If lstSerie.Length > 2 Then
                                    cLoteComp = lstSerie(2)
                                End If

                            End If

                        End If

                    End If

                Next

                ' The production date is today formatted as eight digits with no separators. The
                ' insert below maps sRefDestino to ordprod, cnumerom01 to doctoext and idEstudio
                ' to observmov, writes sSerie as text into series and leaves codclasif empty.
                Dim fechaActual As Date = Now

                'Inserción de movimientos
                ClsFuncionesTK.ConsultaParametros("INSERT INTO transacciomovi (iddocto,consec,unidades,precio,costo,codprod,codalm,referen,codclasif,ordprod,idprod,idalm,idunidad,lote,doctoext,series,fechaprod,observmov,loteop,lotepro,lotecom) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,'',@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19)", folio, multiplo, cantidad, precio, costo, codigoP, almacen, referencia, sRefDestino, idprodu01, idAlmacen01, cunidades01, clote01, cnumerom01, CStr(sSerie), fechaActual.ToString("yyyyMMdd"), If(idEstudio, ""), If(cLoteOp, ""), If(cLotePro, ""), If(cLoteComp, ""))

            Next

        Catch ex As Exception
            ' Rows inserted before the failure, including the header, stay in the tables because
            ' nothing here undoes them.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
