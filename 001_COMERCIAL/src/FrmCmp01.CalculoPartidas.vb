' Keeps a purchase grid's rows and footer totals in step with what the user types.
' EditingControlShowing hooks Valid to each cell editor, so keystrokes are filtered by the column
' held in columna and by the textGrid buffer. When an edit ends, CellEndEdit stores the column in
' columna and branches on it. It formats the entry, checks warehouse codes, may raise a price to
' the product's cost, and usually ends in calculo, which rewrites the row and re-adds all rows
' into the footer. textGrid is cleared after every ended edit.
Imports Newtonsoft.Json.Linq
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes one row's net, discount, tax and total, then re-adds every row into the footer
    ''' boxes. With quantity 2, price 50, discount "10%" and the row's "% IVA" "16%": net 100, discount
    ''' 10, tax (100 - 10) * 0.16 = 14.4, total 104.4.
    ''' </summary>
    Private Sub calculo(ByVal r1 As Integer)
        Dim sPrecioDisctr As String
        sPrecioDisctr = DgvCompras.Item("Cprecio", r1).Value
        ' Passing vbFalse for the last three FormatNumber arguments turns off digit grouping, so
        ' the text written back can be read again by CDbl in the steps and loops below.
        DgvCompras.Item(Cneto.Index, r1).Value = FormatNumber(DgvCompras.Item("Ccantidad", r1).Value * DgvCompras.Item("Cprecio", r1).Value, OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        Dim descuento As Double
        ' The discount cell must end in one suffix character, the "%" that CellEndEdit appends.
        ' That character is dropped before converting, so "10.00%" gives 10.
        descuento = Mid(DgvCompras.Item(Cdescuento1.Index, r1).Value, 1, Len(DgvCompras.Item(Cdescuento1.Index, r1).Value) - 1)
        DgvCompras.Item(Cdescuento2.Index, r1).Value = FormatNumber((descuento / 100) * CDbl(DgvCompras.Item("Cneto", r1).Value), OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        ' Val reads only the leading number, so "16%" and "16" both give 16 and an empty rate
        ' gives 0. CDbl would fail on the "%".
        DgvCompras.Item(CIva.Index, r1).Value = FormatNumber(((CDbl(DgvCompras.Item("Cneto", r1).Value) - CDbl(DgvCompras.Item(Cdescuento2.Index, r1).Value)) * (Val(DgvCompras.Item(CporcenIva.Index, r1).Value) / 100)), OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        DgvCompras.Item(Ctotal.Index, r1).Value = FormatNumber((CDbl(DgvCompras.Item("Cneto", r1).Value) - CDbl(DgvCompras.Item(Cdescuento2.Index, r1).Value)) + CDbl(DgvCompras.Item("CIva", r1).Value), OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        ' The footers are zeroed before the loop, so repeated calls recompute the totals instead
        ' of adding to the previous ones.
        txtSub.Text = FormatNumber(0, OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        txtIva.Text = FormatNumber(0, OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        txtDesc.Text = FormatNumber(0, OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        ' Every row's Cneto, CIva and Cdescuento2 must hold numeric text, because CDbl is applied
        ' to each of them.
        For recorrer As Integer = 0 To DgvCompras.RowCount - 1
            txtSub.Text = FormatNumber(CDbl(txtSub.Text) + CDbl(DgvCompras.Item(Cneto.Index, recorrer).Value), OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
            txtIva.Text = FormatNumber(CDbl(txtIva.Text) + CDbl(DgvCompras.Item(CIva.Index, recorrer).Value), OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
            txtDesc.Text = FormatNumber(CDbl(txtDesc.Text) + CDbl(DgvCompras.Item(Cdescuento2.Index, recorrer).Value), OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
        Next
        ' The text boxes are converted implicitly. The footer total is subtotal minus discounts
        ' plus tax, the same rule used for each row.
        txtTotal.Text = FormatNumber((txtSub.Text) - (txtDesc.Text) + txtIva.Text, OdbConnection.iDecimalesPrecioVenta, vbFalse, vbFalse, vbFalse)
    End Sub

    Private Sub DgvCompras_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvCompras.CellEndEdit
        Try
            ' The branches follow the cell whose edit ends (after Tab, columna still named the cell left).
            columna = e.ColumnIndex
            If columna = Ccodigo.Index Then
                obtenerPrd()
            ElseIf columna = Cprecio.Index Then
                ' When listaPre is 0, the typed price is only formatted and recalculated.
                ' Otherwise, the product's cost may set a minimum price first.
                If listaPre = 0 Then
                    If DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value = 0 Then
                        DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(CDbl(DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value), decPrecio, vbFalse, vbFalse, vbFalse)
                    End If
                    DgvCompras.Item(Cprecio.Index, DgvCompras.CurrentRow.Index).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DgvCompras.Item(Cprecio.Index, DgvCompras.CurrentRow.Index).Value = FormatNumber(DgvCompras.Item(Cprecio.Index, DgvCompras.CurrentRow.Index).Value, decPrecio, vbFalse, vbFalse, vbFalse)
                    calculo(DgvCompras.CurrentRow.Index)
                    btnGrid.Visible = False
                Else
                    'FUNCION PARA COSTO MARGEN DE UTILIDAD
                    Dim sMargenDeUtilidad As String
                    sMargenDeUtilidad = Nothing
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The margin flag is read from the parameters table of whichever database
                        ' sTipoSistema selects. Only the value "1" enables the cost check.
                        sMargenDeUtilidad = ICLSdevuelveDts.DevuelveValor("CBANMARG01", "mgw10000", "", "S")
                    Else
                        sMargenDeUtilidad = ICLSdevuelveDts.DevuelveValor("CBANMARGENUTILIDAD", "admParametros", "", "S")
                    End If

                    If sMargenDeUtilidad = "1" Then
                        Dim claseCalculaCosto As ClsFuncionesAdminPAQ
                        claseCalculaCosto = New ClsFuncionesAdminPAQ
                        Dim CalculoCosto As Double
                        CalculoCosto = 0

                        Dim sIdProducto As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Single quotes in the product code are doubled before it goes into
                            ' the WHERE text. A result of "NULL" means no product matched, and
                            ' then the cost stays 0.
                            sIdProducto = ICLSdevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & Replace(CStr(DgvCompras.Item(Ccodigo.Index, e.RowIndex).Value), "'", "''") & "'", "S")
                        Else
                            sIdProducto = ICLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & Replace(CStr(DgvCompras.Item(Ccodigo.Index, e.RowIndex).Value), "'", "''") & "'", "S")
                        End If
                        If sIdProducto <> "NULL" Then
                            CalculoCosto = claseCalculaCosto.CalculaCosto(CInt(sIdProducto))
                        End If

                        ' A cost of 0 skips the check. With a cost of 80 and a typed price of 75,
                        ' the price becomes 80 formatted to decPrecio decimals. A typed price of
                        ' 90 is kept.
                        If CalculoCosto > 0 Then
                            If DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value < CalculoCosto Then
                                DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(CalculoCosto, decPrecio, vbFalse, vbFalse, vbFalse)
                            End If
                        End If


                    End If

                    calculo(DgvCompras.CurrentRow.Index)
                End If

                ' This runs after both branches. An empty price becomes 0 so that it can be
                ' formatted.
                If DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value = Nothing Then
                    DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value = 0
                End If
                DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value, decPrecio, vbFalse, vbFalse, vbFalse)
            ElseIf columna = Ccantidad.Index Then
                Dim cant As Double
                cant = 0
                ' Quantities are formatted with iDecimalesUnidades. Valid uses decCantidad when
                ' limiting keystrokes in this column.
                DgvCompras.Item(Ccantidad.Index, DgvCompras.CurrentRow.Index).Value = FormatNumber(DgvCompras.Item(Ccantidad.Index, DgvCompras.CurrentRow.Index).Value, OdbConnection.iDecimalesUnidades, vbFalse, vbFalse, vbFalse)
                calculo(DgvCompras.CurrentRow.Index)
                totalProd()
            ElseIf columna = Calmacen.Index Then
                Dim calm As String
                calm = Nothing
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    calm = ICLSdevuelveDts.DevuelveValor("Ccodigoa01", "Mgw10003", "WHERE Ccodigoa01='" & Replace(CStr(DgvCompras.Item(Calmacen.Index, DgvCompras.CurrentRow.Index).Value), "'", "''") & "'", "S")
                Else
                    calm = ICLSdevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & Replace(CStr(DgvCompras.Item(Calmacen.Index, DgvCompras.CurrentRow.Index).Value), "'", "''") & "'", "S")
                End If
                ' The code is only looked up for existence. An unknown code shows an error and the
                ' cell is cleared.
                If calm = "NULL" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código de almacén no existe!!!", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                    DgvCompras.Item(Calmacen.Index, DgvCompras.CurrentRow.Index).Value = ""
                End If
            ElseIf columna = CIva.Index Then
                With DgvCompras
                    Dim fila As Integer
                    fila = .CurrentRow.Index
                    ' This branch does not call calculo. The IVA amount is kept as typed, and the
                    ' row total is net plus that IVA with no discount subtracted.
                    .Item(Cneto.Index, fila).Value = FormatNumber(.Item("Ccantidad", fila).Value * .Item("Cprecio", fila).Value, decPrecio, vbFalse, vbFalse, vbFalse)
                    .Item(CIva.Index, fila).Value = FormatNumber(.Item("CIva", fila).Value, decPrecio, vbFalse, vbFalse, vbFalse)
                    .Item(Ctotal.Index, fila).Value = FormatNumber((CDbl(.Item("Cneto", fila).Value) + CDbl(.Item("CIva", fila).Value)), decPrecio, vbFalse, vbFalse, vbFalse)
                    ' Only the subtotal and IVA are re-added here. txtDesc keeps its previous
                    ' value and is left out of this footer total.
                    txtSub.Text = 0
                    txtIva.Text = 0
                    ' Sums every row of the grid.
                    For recorrer As Integer = 0 To .RowCount - 1
                        txtSub.Text = FormatNumber(CDbl(txtSub.Text) + CDbl(.Item(Cneto.Index, recorrer).Value), decPrecio, vbFalse, vbFalse, vbFalse)
                        txtIva.Text = FormatNumber(CDbl(txtIva.Text) + CDbl(.Item(CIva.Index, recorrer).Value), decPrecio, vbFalse, vbFalse, vbFalse)
                    Next
                    txtTotal.Text = FormatNumber((CDbl(txtSub.Text) + CDbl(txtIva.Text)), decPrecio, vbFalse, vbFalse, vbFalse)
                End With

            ElseIf columna = Cdescuento1.Index Then
                ' Any "%" typed is removed, the number is formatted, and one "%" is appended. With
                ' decPrecio 2, "10" becomes "10.00%", which calculo then reads as 10.
                DgvCompras.Item(columna, e.RowIndex).Value = FormatNumber(Replace(CStr(DgvCompras.Item(e.ColumnIndex, e.RowIndex).Value), "%", ""), decPrecio, vbFalse, vbFalse, vbFalse) & "%"
                calculo(e.RowIndex)
            End If
            ' Clearing textGrid here means each new edit starts Valid's buffer from empty.
            textGrid = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvCompras_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvCompras.EditingControlShowing
        'SOLO PERMITE DIGITOS Y PUNTO
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim ca As Char = e.KeyChar
            Dim bandera As Integer = 2
            Dim cad As Integer
            ' cad is the number of decimals allowed for the column. Columns other than quantity,
            ' price and discount leave it at 0.
            If Ccantidad.Index = columna Then
                cad = decCantidad
            ElseIf columna = Cprecio.Index Or columna = Cdescuento1.Index Then
                cad = decPrecio
            End If
            If columna = Ccantidad.Index Or columna = Cprecio.Index Or columna = Cdescuento1.Index Then
                ' Only the quantity, price and discount columns are restricted. Keys in any other
                ' column pass untouched.
                If Char.IsDigit(ca) Or ca = ControlChars.Back Or ca = "." Then
                    If ca = "." Then
                        ' A point is refused when the text it does not replace already holds one.
                        Dim txt As TextBox = CType(sender, TextBox)
                        ' Text columns edit through a TextBox subclass, so this cast works there.
                        ' Selected text is ignored, so typing "." over a selected "." in "12.5" is
                        ' allowed.
                        If txt.Text.Remove(txt.SelectionStart, txt.SelectionLength).Contains(".") Then
                            e.Handled = True
                        Else
                            ' The limit is bandera + cad - 1. With cad 2, a point is accepted
                            ' while textGrid holds at most 3 characters, and each accepted point
                            ' is appended to it.
                            If (textGrid.Length > bandera + cad - 2 + 1) = False Then
                                textGrid = textGrid & ca
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        End If
                    Else
                        ' Digits and backspace are always accepted. They only shorten textGrid by
                        ' one character when it is longer than bandera.
                        If textGrid.Length > bandera Then
                            textGrid = textGrid.Substring(0, textGrid.Length - 1)
                        End If
                    End If
                Else
                    e.Handled = True
                End If
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
