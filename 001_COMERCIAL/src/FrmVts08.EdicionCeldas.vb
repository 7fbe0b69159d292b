' Reacts to the end of a cell edit in the order grid and chooses what to do from the column index
' held in columna. The first column loads product data. A price edit is passed through
' listaRenvoro or held up to a cost floor. A quantity edit is adjusted by factor and spread to
' related products. Warehouse codes are checked against the database, and the IVA, discount and
' IVA-percent cells are recalculated or reformatted. Lookups pick their table and column names
' from OdbConnection.sTipoSistema, and each code is quoted after its single quotes are doubled.
' The price, quantity, discount and IVA-percent branches end with calculo on the row, and the
' quantity branch also calls totalProd.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception is caught and shown in a message box. The row can then be left partly updated,
    ''' and textGrid is not cleared.
    ''' </summary>
    Private Sub DgvPedidos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellEndEdit
        Try

            ' The branch is chosen from the field columna, not from e.ColumnIndex, although most
            ' branches write to e.ColumnIndex.
            If columna = 0 Then
                obtenerPrd()
            ElseIf columna = Cprecio.Index Then

                ' An empty quantity becomes zero, formatted with decCantidad decimals, and the
                ' discount becomes "0%", so calculo has values to work with.
                If DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
                    DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber("0", decCantidad)
                    DgvPedidos.Item(Cdescuento1.Index, DgvPedidos.CurrentRow.Index).Value = "0%"
                End If

                ' listaPre holds a Boolean as text. "False" sends the price through listaRenvoro;
                ' any other value goes through the cost check.
                If listaPre = "False" Then

                    Dim costoT As Double
                    Dim uti As Double

                    ' The edited price is read from the cell that fired the event.
                    uti = DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value

                    ' The result of listaRenvoro is rounded to decPrecio decimals with digit
                    ' grouping off.
                    costoT = FormatNumber(listaRenvoro(uti), decPrecio, , , False)

                    ' The cell is overwritten only when that result is zero. Any other result
                    ' leaves the typed price in place.
                    If costoT = 0 Then
                        DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(costoT, decPrecio, , , False)
                    End If

                    DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' The price is reformatted with decPrecio decimals and digit grouping on, for
                    ' example 1234.5 with decPrecio 2 becomes 1,234.50.
                    DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(DgvPedidos.Item(Cprecio.Index, DgvPedidos.CurrentRow.Index).Value, decPrecio, , , True)

                    calculo(DgvPedidos.CurrentRow.Index)

                    btnGrid.Visible = True

                Else

                    Dim aux As String
                    ' A parameter flag decides whether the cost floor applies. When it reads "1",
                    ' the price may not be lower than the product cost. The third system type sets
                    ' no flag, so the floor is skipped.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        aux = IClsDevuelveDts.DevuelveValor("CBANMARG01", "mgw10000", "", "S")
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        aux = IClsDevuelveDts.DevuelveValor("CBANMARGENUTILIDAD", "admParametros", "", "S")
                    Else
                        aux = 0
                    End If

                    If aux = "1" Then
                        Dim miClase = New ClsFuncionesAdminPAQ
                        Dim costoP As Double
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The product id is found from the row's code and passed to
                            ' CalculaCosto to get the cost.
                            costoP = miClase.CalculaCosto(IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & Replace(DgvPedidos(Ccodigo.Index, e.RowIndex).Value & "", "'", "''") & "'", "S"))
                        Else
                            costoP = miClase.CalculaCosto(IClsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & Replace(DgvPedidos(Ccodigo.Index, e.RowIndex).Value & "", "'", "''") & "'", "S"))
                        End If

                        If costoP > 0 Then
                            ' A price below a positive cost is raised to the cost. For example,
                            ' typed 80 against a cost of 95.5 becomes 95.50 when decPrecio is 2.
                            If DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value < costoP Then
                                DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(costoP, decPrecio)
                            End If
                        End If
                    End If
                    calculo(DgvPedidos.CurrentRow.Index)
                End If

                ' An empty cell is set to "0" before the final FormatNumber call.
                If DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = Nothing Then
                    DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = "0"
                End If

                DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value, decPrecio, , False)

            ElseIf columna = Ccantidad.Index Then
                'para cantidad
                Dim dtsMulti As DataTable
                ' A zero quantity shows an error, selects the cell and resets it to zero.
                ' Processing then goes on with that zero.
                If DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = 0 Then
                    MsgBox("La cantidad no debe ser cero", MsgBoxStyle.Critical)
                    DgvPedidos.Rows(e.RowIndex).Cells(Ccantidad.Index).Selected = True
                    DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(0, decPrecio)
                End If


                'para multipacks
                Dim dec As Double = 0
                Dim res As Byte

                If DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = "" Then
                    DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber("0", decCantidad)
                End If

                ' When factor returns 1, the quantity is replaced by the value left in dec.
                ' Otherwise the typed quantity is only reformatted with decCantidad decimals.
                res = factor(DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value, DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value,
                         DgvPedidos.Item(Cnombre.Index, DgvPedidos.CurrentRow.Index).Value, dec)

                If res = 1 Then
                    DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(dec, decCantidad, , False, True)
                Else
                    DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value = FormatNumber(DgvPedidos.Item(Ccantidad.Index, DgvPedidos.CurrentRow.Index).Value, decCantidad, , , True)
                End If

                'agregando campos de multipacks
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Loads the products that moldeintegrador links to the id_molde reached from
                    ' the current code through moldes_maquina and an integrador mold.
                    dtsMulti = IClsDevuelveDts.DevuelveDTS("Ccodigop01,Cnombrep01,Cnombreu01,Cprecio1,Cidprodu01", "mgw10005 P inner join moldeintegrador MI on (P.CIDPRODU01=MI.idprodu01) inner join mgw10026 UM on P.CIDUNIDA01=UM.CIDUNIDAD", "where id_molde=(select id_molde from mgw10005 P inner join moldes_maquina MM on P.CIDPRODU01=MM.idprodu01 inner join moldes M on MM.cve_molde=M.id_molde where M.integrador=1 and P.CCODIGOP01='" & Replace(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "')", 1).Tables(0)
                Else
                    dtsMulti = IClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,CNOMBREUNIDAD,CPRECIO1,CIDPRODUCTO", "admProductos P inner join moldeintegrador MI on (P.CIDPRODUCTO=MI.idprodu01) inner join admUnidadesMedidaPeso UM on P.CIDUNIDADBASE=UM.CIDUNIDAD", "where id_molde=(select id_molde from admProductos P inner join moldes_maquina MM on P.CIDPRODUCTO=MM.idprodu01 inner join moldes M on MM.cve_molde=M.id_molde where M.integrador=1 and P.CCODIGOPRODUCTO='" & Replace(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "')", 0).Tables(0)
                End If



                If dtsMulti.Rows.Count > 0 Then
                    Dim esta As Byte = 0
                    Dim fila As Integer = 0
                    Dim j As Integer = DgvPedidos.CurrentRow.Index
                    Dim almacen As String = DgvPedidos.Item(Calmacen.Index, j).Value
                    Dim cantidad As String = DgvPedidos.Item(Ccantidad.Index, j).Value

                    ' For each related product, the grid is searched for its code. A match gets
                    ' the edited quantity. Otherwise a row is added with code, first price,
                    ' warehouse and quantity, and row j + 1 is filled in.
                    For K = 0 To dtsMulti.Rows.Count - 1
                        esta = 0
                        For i = 0 To DgvPedidos.RowCount - 1
                            If dtsMulti.Rows(K).Item(0) = DgvPedidos.Item(Ccodigo.Index, i).Value Then
                                esta = 1
                                fila = i
                                Exit For
                            End If
                        Next

                        If esta = 1 Then
                            'si ya existe el codigo en el grid
                            DgvPedidos.Item(Ccantidad.Index, fila).Value = cantidad
                        Else
                            'si el codigo en passopo no esta repetido
                            DgvPedidos.Rows.Add(dtsMulti.Rows(K).Item(0), dtsMulti.Rows(K).Item("Cprecio1"), almacen, cantidad)

                            obtenDatosRestantes(dtsMulti, j + 1, "0")

                            DgvPedidos.Item(Calmacen.Index, j + 1).Value = almacen
                            DgvPedidos.Item(Ccantidad.Index, j + 1).Value = cantidad
                        End If
                        ' j moves forward for every related product, whether or not a row was
                        ' added.
                        j = j + 1
                    Next

                    ' esta reflects only the last related product. A blank row is added when that
                    ' product was not already in the grid.
                    If esta = 0 Then
                        DgvPedidos.Rows.Add()
                    End If
                End If

                calculo(DgvPedidos.CurrentRow.Index)
                totalProd()
            ElseIf columna = Calmacen.Index Then
                'para codigo de almacen
                Dim cod As String
                ' The warehouse code is checked by selecting it back from the warehouse table. The
                ' third system type also filters on the company id in iIdEmpresa.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cod = IClsDevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Ccodigoa01='" & Replace(DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "S")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    cod = IClsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & Replace(DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "S")
                Else
                    cod = IClsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and DepotID='" & Replace(DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "S")
                End If

                ' The text "NULL" from the lookup counts as not found, so a message is shown and
                ' the cell is cleared.
                If cod = "NULL" Then
                    Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "¡El código de almacén no existe!", 2)
                    DgvPedidos.Item(Calmacen.Index, DgvPedidos.CurrentRow.Index).Value = ""
                End If
            ElseIf columna = CIva.Index Then
                'iva
                Dim index As Integer = DgvPedidos.CurrentRow.Index

                ' Net is quantity times price, and total is net plus IVA. For example, 3 × 10.50
                ' gives 31.50, and with IVA 5.04 the total is 36.54.
                DgvPedidos.Item(Cneto.Index, index).Value = FormatNumber(DgvPedidos.Item("Ccantidad", index).Value * DgvPedidos.Item("Cprecio", index).Value, decPrecio)
                DgvPedidos.Item(CIva.Index, index).Value = FormatNumber(DgvPedidos.Item("Civa", index).Value, decPrecio, TriState.True, TriState.True, TriState.True)
                DgvPedidos.Item(Ctotal.Index, index).Value = FormatNumber(CDbl(DgvPedidos.Item("Cneto", index).Value) + CDbl(DgvPedidos.Item("Civa", index).Value), decPrecio, , , True)

                ' The subtotal and IVA boxes are reset and then summed over every grid row.
                txtSub.Text = 0
                txtIva.Text = 0

                For i = 0 To DgvPedidos.RowCount - 1
                    txtSub.Text = FormatNumber(CDbl(txtSub.Text) + CDbl(DgvPedidos.Item(Cneto.Index, i).Value), decPrecio)
                    txtIva.Text = FormatNumber(CDbl(txtIva.Text) + CDbl(DgvPedidos.Item(CIva.Index, i).Value), decPrecio)
                Next
                ' The grand total always uses two decimals, whatever decPrecio is.
                txtTotal.Text = FormatNumber(CDbl(txtSub.Text) + CDbl(txtIva.Text), 2, , True)

            ElseIf columna = Cdescuento1.Index Then
                'descuento
                Dim porcent As String = DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value
                ' A trailing percent sign is removed so the number can be formatted. For example,
                ' "15%" has IndexOf 2, and Mid keeps "15".
                Dim con As Boolean = porcent.Contains("%")
                If con = True Then
                    porcent = Mid(porcent, 1, porcent.IndexOf("%"))
                    DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = porcent
                End If

                ' The discount is stored with decPrecio decimals and a "%" added, so "15" becomes
                ' "15.00%" when decPrecio is 2.
                DgvPedidos.Item(columna, e.RowIndex).Value = FormatNumber(DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value, decPrecio, , , False) & "%"
                calculo(e.RowIndex)
            ElseIf columna = CporcenIva.Index Then

                ' An empty IVA percent is treated as zero before it is formatted.
                If DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = "" Then
                    DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value = "0"
                End If

                DgvPedidos.Item(columna, e.RowIndex).Value = FormatNumber(DgvPedidos.Item(e.ColumnIndex, e.RowIndex).Value, decPrecio, , True, True) & "%"
                calculo(e.RowIndex)

            End If
            ' textGrid is cleared only after a branch finishes without an exception.
            textGrid = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
