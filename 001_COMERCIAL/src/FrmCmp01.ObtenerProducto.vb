' Fills the current row of the DgvCompras purchase grid from the product code typed into it,
' querying either the AdminPAQ tables or the adm* tables depending on sTipoSistema. obtenerPrd
' looks up the product, works out the IVA rate from a rule stored on document concept 2, and
' writes the name, unit, quantity, supplier price and IVA into the row. It then writes the
' discount from the supplier in TxtCodigo and the warehouse from the concept chosen in
' cmbConceptoCom. It recalculates the row through calculo and the totals through totalProd. The
' form fields iva and idProducto are written here and persist after the call.
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Funciones"
    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example A'B
    ''' becomes A''B. Convert.ToString turns Nothing into an empty string, so a blank grid cell
    ''' gives WHERE code=''.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Needs DgvCompras.CurrentRow; with no current row, the Index access throws and the Catch at
    ''' the end reports it. filaAct is captured once, so every later write goes to the same row even
    ''' if the selection changes.
    ''' </summary>
    Private Sub obtenerPrd()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Dts As DataTable

            Dim filaAct As Integer
            filaAct = DgvCompras.CurrentRow.Index
            Dim IVAPRD As String = Nothing

            ' Finds out whether the product has a per-line IVA characteristic in
            ' prinovioCaract_valor. Any result other than the text "NULL" skips the whole product
            ' lookup below, including name, unit, price and IVA.
            If sTipoSistema = "AdminPAQ" Then
                IVAPRD = ICLSdevuelveDts.DevuelveValor("Cidmodel01", "prinovioCaract_valor INNER JOIN Mgw10005 ON prinovioCaract_valor.cidmodel01 = mgw10005.Cidprodu01", "WHERE Ccodigop01='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
            Else
                IVAPRD = ICLSdevuelveDts.DevuelveValor("Cidmodel01", "prinovioCaract_valor INNER JOIN admproductos ON prinovioCaract_valor.cidmodel01 = admproductos.Cidproducto", "WHERE Ccodigoproducto='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
            End If

            'NUEVA FUNCIONALIDAD PARA EL CAMBIO DE IVA POR PARTIDA
            If IVAPRD <> "NULL" Then 'NO SE TOMARA IVA DEL PRODUCTO SI ESTE CASO ES CORRECTO 
            Else
                ' Dts columns are read by position later: 1 is the name, 2 the unit name and 4 the
                ' product id. The adm branch aliases its columns to the AdminPAQ names so both
                ' branches give the same layout.
                If sTipoSistema = "AdminPAQ" Then
                    Dts = ICLSdevuelveDts.DevuelveDTS("M5.Ccodigop01,M5.Cnombrep01,M26.Cnombreu01,M5.Cprecio1,M5.Cidprodu01", "mgw10005 as M5 INNER JOIN Mgw10026 as M26 ON M5.Cidunida01=M26.Cidunidad", "WHERE Ccodigop01='" & TextoSQL(DgvCompras.Item(0, DgvCompras.CurrentRow.Index).Value) & "'", 0).Tables(0)
                Else
                    Dts = ICLSdevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO Ccodigop01,M5.CNOMBREPRODUCTO Cnombrep01,M26.CNOMBREUNIDAD Cnombreu01,M5.Cprecio1,M5.CIDPRODUCTO Cidprodu01", "admProductos as M5 INNER JOIN admUnidadesMedidaPeso as M26 ON M5.CIDUNIDADBASE=M26.Cidunidad", "WHERE CCODIGOPRODUCTO='" & TextoSQL(DgvCompras.Item(0, DgvCompras.CurrentRow.Index).Value) & "'", 0).Tables(0)

                End If

                If Dts.Rows.Count > 0 Then
                    Dim Tasifva As Integer = 0
                    ' Reads the IVA formula id from concept 2. Each formula id chooses where the
                    ' rate comes from. An id not matched below leaves iva at whatever value it
                    ' held from an earlier call.
                    If sTipoSistema = "AdminPAQ" Then
                        Tasifva = ICLSdevuelveDts.DevuelveValor("CIDFORMU04", "mgw10006", "WHERE cidconce01=2", "S").Trim
                    Else
                        Tasifva = ICLSdevuelveDts.DevuelveValor("CIDFORMULAPORCIMPUESTO1", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=2", "S").Trim
                    End If

                    ' Formula 0 forces a zero rate, and formula 20 takes the rate from the
                    ' supplier record in TxtCodigo.
                    If Tasifva = "0" Then
                        iva = 0
                    ElseIf Tasifva = "20" Then
                        '***********************Cuando no Aplica Iva***********************
                        If sTipoSistema = "AdminPAQ" Then
                            iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "mgw10002", "WHERE Ccodigoc01='" & TextoSQL(TxtCodigo.Text) & "'", "S")
                        Else
                            iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admClientes", "WHERE CCODIGOCLIENTE='" & TextoSQL(TxtCodigo.Text) & "'", "S")
                        End If
                    ElseIf Tasifva = "21" Then
                        '**********************Desde el Producto***************************
                        If sTipoSistema = "AdminPAQ" Then
                            iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10005", "WHERE Ccodigop01='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
                        Else
                            iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
                        End If

                    ElseIf Tasifva = "22" Then
                        '*********************Desde el Sucursales**************************
                        If sTipoSistema = "AdminPAQ" Then
                            iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
                        Else
                            iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                        End If

                    ElseIf Tasifva = "23" Then
                        '**********************Desde el Producto y sino hay IVA desde el Cliente o provvedor***********************
                        If sTipoSistema = "AdminPAQ" Then
                            iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10005", "WHERE Ccodigop01='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
                        Else
                            iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
                        End If

                        If iva = 0 Then
                            If sTipoSistema = "AdminPAQ" Then
                                iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "mgw10002", "WHERE Ccodigoc01='" & TextoSQL(TxtCodigo.Text) & "'", "S")
                            Else
                                iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admClientes", "WHERE CCODIGOCLIENTE='" & TextoSQL(TxtCodigo.Text) & "'", "S")
                            End If
                            If iva = 0 Then
                                If sTipoSistema = "AdminPAQ" Then
                                    iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
                                Else
                                    iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                                End If
                            End If
                        End If
                    ElseIf Tasifva = "24" Then
                        If sTipoSistema = "AdminPAQ" Then
                            iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "mgw10002", "WHERE Ccodigoc01='" & TextoSQL(TxtCodigo.Text) & "'", "S")
                        Else
                            iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admClientes", "WHERE CCODIGOCLIENTE='" & TextoSQL(TxtCodigo.Text) & "'", "S")
                        End If
                        If iva = 0 Then
                            If sTipoSistema = "AdminPAQ" Then
                                iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10005", "WHERE Ccodigop01='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
                            Else
                                iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admProductos", "WHERE CCODIGOPRODUCTO='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, DgvCompras.CurrentRow.Index).Value) & "'", "S")
                            End If
                            If iva = 0 Then
                                If sTipoSistema = "AdminPAQ" Then
                                    iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
                                Else
                                    iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                                End If
                            End If
                        End If
                    End If
                    ' The rate is shown with no decimals plus a percent sign, so 16 becomes "16%".
                    ' An empty message then clears any earlier error shown in LblInfo.
                    DgvCompras.Item(CporcenIva.Index, filaAct).Value = FormatNumber(iva, 0, TriState.True, TriState.False, TriState.True) & "%"
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", SIMSAC)

                    ' The name is written only while the Cnombre column is visible. The quantity
                    ' always starts at 1, formatted with decCantidad decimals.
                    If Not Cnombre.Visible = False Then DgvCompras.Item(Cnombre.Index, filaAct).Value = Dts(0)(1).ToString.Trim
                    DgvCompras.Item("Ccantidad", filaAct).Value = FormatNumber(1, decCantidad, TriState.True, TriState.True, TriState.True)
                    DgvCompras.Item(Cunidad.Index, filaAct).Value = Dts(0)(2).ToString.Trim
                    idProducto = CInt(Dts(0)(4).ToString.Trim)
                    Dim decSDP As String = Nothing
                    ' Looks up the purchase price agreed for this product with the supplier whose
                    ' code is in TxtCodigo, joining on both the product id and the supplier id.
                    If sTipoSistema = "AdminPAQ" Then
                        decSDP = ICLSdevuelveDts.DevuelveValor("mgw10014.Cprecioc01", "mgw10014 INNER JOIN mgw10005 ON mgw10014.cidprodu01 = mgw10005.cidprodu01 INNER JOIN mgw10002 ON mgw10014.cidprove01 = mgw10002.cidclien01",
                                                 "WHERE mgw10005.ccodigop01 ='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, filaAct).Value) & "' AND Ccodigoc01='" & TextoSQL(TxtCodigo.Text.Trim) & "'", "S").Trim
                    Else
                        decSDP = ICLSdevuelveDts.DevuelveValor("M14.CPRECIOCOMPRA", "admPreciosCompra M14 INNER JOIN admProductos M5 ON M14.CIDPRODUCTO=M5.CIDPRODUCTO INNER JOIN admClientes M2 ON M14.CIDPROVEEDOR=M2.CIDCLIENTEPROVEEDOR",
                                                         "WHERE M5.CCODIGOPRODUCTO ='" & TextoSQL(DgvCompras.Item(Ccodigo.Index, filaAct).Value) & "' AND CCODIGOCLIENTE='" & TextoSQL(TxtCodigo.Text.Trim) & "'", "S").Trim
                    End If

                    ' With no price row for that product and supplier pair, the price cell is set
                    ' to zero at decPrecio decimals instead of being left blank.
                    If decSDP <> "NULL" Then
                        DgvCompras.Item("Cprecio", filaAct).Value = FormatNumber(CDbl(decSDP), decPrecio, TriState.True, TriState.True, TriState.True)
                    Else
                        DgvCompras.Item("Cprecio", filaAct).Value = FormatNumber("0", decPrecio, TriState.True, TriState.True, TriState.True)
                    End If
                    idProducto = CInt(Dts(0)(4).ToString.Trim)
                Else
                    ' Shown when the typed code matches no product. The row's other cells are
                    ' still processed by the discount and warehouse steps below.
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código de producto no existe!!!", SIMSERR)
                    picMensajes.Focus()
                End If
            End If

            ' The discount comes from the supplier record and runs whether or not the product
            ' lookup above was skipped.
            Dim decDesc As String = Nothing
            If sTipoSistema = "AdminPAQ" Then
                decDesc = ICLSdevuelveDts.DevuelveValor("cdescuen02", "mgw10002", "WHERE Ccodigoc01='" & TextoSQL(TxtCodigo.Text.Trim) & "'", "S")
            Else
                decDesc = ICLSdevuelveDts.DevuelveValor("CDESCUENTOMOVTO", "admClientes", "WHERE CCODIGOCLIENTE='" & TextoSQL(TxtCodigo.Text.Trim) & "'", "S")
            End If

            ' A zero discount writes fixed zero text into both discount columns. Otherwise only
            ' the percent column is written, for example 5 at two decimals becomes "5.00%".
            If decDesc = 0 Then
                DgvCompras.Item(Cdescuento1.Index, filaAct).Value = "0.00%"
                DgvCompras.Item(Cdescuento2.Index, filaAct).Value = "0.00"
            Else
                DgvCompras.Item(Cdescuento1.Index, filaAct).Value = FormatNumber(decDesc, iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.True) & ("%")
            End If
            ' Runs after every cell of the row above has been written, so calculo sees the new
            ' quantity, price, IVA and discount before totalProd runs.
            calculo(filaAct)
            totalProd()

            ' The warehouse is the one linked through CIDALMASUM to the concept selected in
            ' cmbConceptoCom. SelectedValue must be set, otherwise ToString throws into the Catch.
            Dim macen As String
            If sTipoSistema = "AdminPAQ" Then
                macen = ICLSdevuelveDts.DevuelveValor("Ccodigoa01", "mgw10006 INNER JOIN mgw10003 ON mgw10006.cidalmasum = mgw10003.cidalmacen", "WHERE ccodigoc01='" & TextoSQL(cmbConceptoCom.SelectedValue.ToString.Trim) & "'", "S").Trim
            Else
                macen = ICLSdevuelveDts.DevuelveValor("CCODIGOALMACEN", "admConceptos INNER JOIN admAlmacenes ON admConceptos.CIDALMASUM=admAlmacenes.cidalmacen", "WHERE CCODIGOCONCEPTO='" & TextoSQL(cmbConceptoCom.SelectedValue.ToString.Trim) & "'", "S").Trim
            End If

            ' A concept with no linked warehouse shows "(Ninguno)" in the warehouse cell.
            If macen = "NULL" Then macen = "(Ninguno)"
            DgvCompras.Item(Calmacen.Index, filaAct).Value = macen
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
