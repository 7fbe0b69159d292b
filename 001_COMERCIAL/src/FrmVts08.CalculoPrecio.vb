' Works out discount, tax and totals for the order lines in the DgvPedidos grid. listaRenvoro
' looks up a per-client, per-product discount percentage in lista_v2 and turns it into an amount
' off a given price. calculo recomputes one row's net, discount, tax and total, then re-adds every
' row into the footer text boxes. Both round to decPrecio places.
Imports System.Data.Odbc
Imports Newtonsoft.Json

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form


#Region "Funcion para calcular lista de precio casa renvoro"
    ''' <summary>
    ''' Does nothing unless varClienteStock is 1, and then returns the Double default of 0. The
    ''' precio argument is read but not changed.
    ''' </summary>
    Public Function listaRenvoro(ByRef precio As Double) As Double
        If varClienteStock = 1 Then
            Dim consultaDesc As String
            Dim lvdesc As Double = 0

            ' idProducto is looked up only while empty, so a value already set is reused. The
            ' product code comes from the grid's current row, with a table chosen by sTipoSistema.
            If idProducto = "" Then
                If Not (sTipoSistema = "AdminPAQ") = True Then
                    idProducto = IClsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & Replace(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "S")
                Else
                    idProducto = IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & Replace(DgvPedidos.Item(Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value & "", "'", "''") & "'", "S")
                End If

            End If

            consultaDesc = IClsDevuelveDts.DevuelveValor("Descuento", "lista_v2", "WHERE cidclien01" & "=" & idCliente & " AND cidprodu01" & "=" & idProducto, "S")


            ' A lookup that finds no discount gives "NULL", which yields 0.
            If consultaDesc <> "NULL" Then

                ' With Descuento 15 and precio 200, the rate is 0.15 and the result is 30.
                consultaDesc = consultaDesc / 100

                lvdesc = FormatNumber((precio * consultaDesc), decPrecio, TriState.True, TriState.True, TriState.False)

                listaRenvoro = lvdesc

            Else

                listaRenvoro = 0

            End If

        End If
    End Function

#End Region


#Region "Procedimiento para calculos"

    ''' <summary>
    ''' Expects the row's Ccantidad, Cprecio and CporcenIva cells to hold numbers, with the
    ''' percentage cells ending in one trailing character.
    ''' </summary>
    Private Sub calculo(r As Integer)

        Dim precioTexto As String = DgvPedidos.Item("Cprecio", r).Value
        If precioTexto IsNot Nothing Then
            DgvPedidos.Item(Cneto.Index, r).Value = FormatNumber((DgvPedidos.Item("Ccantidad", r).Value * DgvPedidos.Item("Cprecio", r).Value), decPrecio, TriState.True, TriState.True, TriState.False)


            Dim civ As String

            Dim descuento, desc1 As Double
            ' An empty first discount is treated as 0% so the parse below has a value.
            If DgvPedidos.Item(Cdescuento1.Index, r).Value = "" Then
                DgvPedidos.Item(Cdescuento1.Index, r).Value = "0%"
            End If
            civ = DgvPedidos.Item(CporcenIva.Index, r).Value
            ' Drops the trailing "%" from the tax text before converting.
            descuento = CDbl(Mid(DgvPedidos.Item(CporcenIva.Index, r).Value, 1, Len(DgvPedidos.Item(CporcenIva.Index, r).Value) - 1)) 'iva
            desc1 = CDbl(Mid(DgvPedidos.Item(Cdescuento1.Index, r).Value, 1, Len(DgvPedidos.Item(Cdescuento1.Index, r).Value) - 1)) 'aqui tomo el digito solo para el descuento
            ' The discount is applied before tax. Quantity 2 at 50 gives a net of 100. A 10%
            ' discount gives 10. With 16% IVA the tax is 90 × 0.16 = 14.4, and the total is 104.4.
            DgvPedidos.Item(Cdescuento2.Index, r).Value = FormatNumber(((desc1 / 100) * CDbl(DgvPedidos.Item("Cneto", r).Value)), decPrecio, TriState.True, TriState.True, TriState.False)
            DgvPedidos.Item(CIva.Index, r).Value = FormatNumber(((CDbl(DgvPedidos.Item("Cneto", r).Value) - CDbl(DgvPedidos.Item(Cdescuento2.Index, r).Value)) * (descuento / 100)), decPrecio, TriState.True, TriState.False, TriState.True)
            DgvPedidos.Item(Ctotal.Index, r).Value = FormatNumber((CDbl(DgvPedidos.Item("Cneto", r).Value) - CDbl(DgvPedidos.Item(Cdescuento2.Index, r).Value) + CDbl(DgvPedidos.Item("Civa", r).Value)), decPrecio, TriState.True, TriState.True, TriState.False)
            ' The totals are rebuilt from every row. Any row whose Cneto, Civa or Cdescuento2 cell
            ' cannot be read as a number makes CDbl throw.
            txtSub.Text = 0
            txtIva.Text = 0
            txtDesc.Text = 0
            For s As Integer = 0 To DgvPedidos.RowCount - 1
                txtSub.Text = FormatNumber(CDbl(txtSub.Text) + CDbl(DgvPedidos.Item(Cneto.Index, s).Value), decPrecio, TriState.True, TriState.False, TriState.True)
                txtIva.Text = FormatNumber(CDbl(txtIva.Text) + CDbl(DgvPedidos.Item(CIva.Index, s).Value), decPrecio, TriState.True, TriState.False, TriState.True)
                txtDesc.Text = FormatNumber(CDbl(txtDesc.Text) + CDbl(DgvPedidos.Item(Cdescuento2.Index, s).Value), decPrecio, TriState.True, TriState.True, TriState.False)
            Next
            txtTotal.Text = FormatNumber(CDbl(txtSub.Text) - CDbl(txtDesc.Text) + CDbl(txtIva.Text), decPrecio, TriState.True, TriState.True, TriState.False)
        End If
    End Sub

#End Region

End Class
