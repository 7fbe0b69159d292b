' Loads one shipment into the editing grid and works out its totals, and handles clicks on the
' pending-invoices grid. mover reads the header from row indice - 1 of dtTotal, so indice is
' 1-based. It then queries the mov_embarque lines for that folio and customer with smaquila = 0
' and fills dgvDocumento with each line's product code, quantity, origin movement, price and
' amount. The cant and idemb cells filled here are what TsbGuardar_Click later reads to create the
' document and link each line back to its shipment.
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Runtime.Serialization.Json
Imports Newtonsoft.Json.Linq

Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Private Sub mover(ByVal indice As Integer)
        Try
            txtCli.Text = dtTotal(indice - 1)(1)
            txtrfc.Text = dtTotal(indice - 1)(4)
            txtDir.Text = Trim(dtTotal(indice - 1)(5).ToString) & " " & Trim(dtTotal(indice - 1)(6).ToString)
            txtCodCli.Text = Trim(dtTotal(indice - 1)(7))
            idDirec = Trim(dtTotal(indice - 1)(10).ToString)
            Dim dtNuevo As DataTable
            ' The two systems read the folio and customer id from different dtTotal columns: 12
            ' and 0 on AdminPAQ, 11 and 3 otherwise.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtNuevo = IClsDevuelveDts.DevuelveDTS("Cnombrep01,cantidad,pedido,Movorigen,Cidprodu01,Ccodigoa01,Folio,idmov", "mov_embarque INNER JOIN mgw10003 ON mov_embarque.Cidalmacen=mgw10003.Cidalmacen", "WHERE folio=" & dtTotal(indice - 1)(12) & " AND idclien01=" & dtTotal(indice - 1)(0) & "AND smaquila=0", 0).Tables(1)
            Else
                dtNuevo = IClsDevuelveDts.DevuelveDTS("Cnombrep01,cantidad,pedido,Movorigen,Cidprodu01,CCODIGOALMACEN,Folio,idemb", "mov_embarque INNER JOIN admAlmacenes M3 ON mov_embarque.Cidalmacen=m3.Cidalmacen", "WHERE folio=" & dtTotal(indice - 1)(11) & " AND idclien01=" & dtTotal(indice - 1)(3) & " AND smaquila=0", 0).Tables(0)
            End If
            dgvDocumento.Rows.Clear()
            Dim subtotal As Double = 0
            ' Each shipment line becomes one grid row numbered from 1. The product code goes to
            ' column 2 on AdminPAQ and to column 1 otherwise.
            For index = 0 To dtNuevo.Rows.Count - 1
                dgvDocumento.Rows.Add()
                dgvDocumento.Item(0, index).Value = index + 1
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dgvDocumento.Item(2, index).Value = Trim(IClsDevuelveDts.DevuelveValor("Ccodigop01", "Mgw10005", "WHERE Cidprodu01=" & dtNuevo(index)(4).ToString, "S"))
                Else
                    dgvDocumento.Item(1, index).Value = Trim(IClsDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & dtNuevo(index)(4).ToString, "S"))
                End If
                dgvDocumento.Item("idemb", index).Value = dtNuevo(index)(7).ToString
                dgvDocumento.Item("cant", index).Value = dtNuevo(index)(1).ToString
                dgvDocumento.Item(6, index).Value = dtNuevo(index)(3).ToString '' movorigen
                ' mov holds the product id from column 4, which is also written to grid column 7.
                Dim mov As String = Trim(dtNuevo(index)(4).ToString)
                dgvDocumento.Item(7, index).Value = mov
                ' The price comes from dtDocumento rows that match both this product id and the
                ' line's origin movement. If several match, the last one's price stays; if none
                ' match, the cell stays empty and is set to a formatted zero below.
                Dim query = From row In dtDocumento Where row("Cidprodu01").ToString = mov And row("Cidmovim01").ToString = dtNuevo(index)(3).ToString
                For Each rows In query
                    dgvDocumento.Item("precio", index).Value = FormatNumber(rows("Cprecio"), decPrecio, TriState.False, TriState.False, TriState.False)
                Next
                If dgvDocumento.Item("precio", index).Value = "" Then
                    dgvDocumento.Item("precio", index).Value = FormatNumber(0, decPrecio, TriState.False, TriState.UseDefault, TriState.True)
                End If
                '' se calcula el total y acumulamos en sub total
                dgvDocumento.Item("importe", index).Value = FormatNumber(dgvDocumento.Item(3, index).Value * dgvDocumento.Item("precio", index).Value, decPrecio, TriState.False, TriState.True, TriState.True)
                subtotal = subtotal + dgvDocumento.Item("importe", index).Value
                dgvDocumento.Item("descrip", index).Value = dtNuevo(index)(0).ToString
                dgvDocumento.Item("folio", index).Value = dtNuevo(index)(2).ToString '' pedido
                dgvDocumento.Item("almacen", index).Value = dtNuevo(index)(5).ToString

            Next

            ' The first row's idmov cell is used as a movement id to find the agent code of the
            ' document that holds that movement. With no rows, indexing row 0 throws and the Catch
            ' shows the message.
            txtIdAg.Text = dgvDocumento.Item("idmov", 0).Value
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                txtIdAg.Text = Trim(IClsDevuelveDts.DevuelveValor("Mgw10001.ccodigoa01", "mgw10008 INNER JOIN mgw10001 ON Mgw10008.cidagente = Mgw10001.cidagente INNER JOIN Mgw10010 ON Mgw10008.ciddocum01=Mgw10010.ciddocum01", "WHERE cidmovim01=" & txtIdAg.Text, "S"))
            Else
                txtIdAg.Text = Trim(IClsDevuelveDts.DevuelveValor("M1.CCODIGOAGENTE", "admDocumentos M8 INNER JOIN admAgentes M1 ON M8.cidagente = M1.cidagente INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO", "WHERE CIDMOVIMIENTO=" & txtIdAg.Text, "S"))
            End If
            cmbAgente.SelectedValue = txtIdAg.Text
            txtSub.Text = FormatNumber(subtotal, decPrecio, TriState.False, TriState.UseDefault, TriState.True)
            ' Tax is subtotal × 0.16 rounded to 2 decimals, and the total parses both texts back
            ' with CDbl. A subtotal of 1000 gives 160.00 and a total of 1160.
            txtIva.Text = FormatNumber(subtotal * 0.16, 2, TriState.False, TriState.False, TriState.False)
            txtTotal.Text = FormatNumber(CDbl(txtSub.Text) + CDbl(txtIva.Text), decPrecio, TriState.True, TriState.False, TriState.False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub dgvFacturasP_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturasP.CellContentClick
        ' Only clicks in column 0 act. When cell 1 is true, cell 2 is cleared; otherwise cell 11
        ' is set for "pedido" and cell 12 for any other tipoFactura.
        If e.ColumnIndex = 0 Then
            Dim aa = Convert.ToBoolean(dgvFacturasP.Rows(e.RowIndex).Cells(1).Value)
            If aa = True Then
                dgvFacturasP.Rows(e.RowIndex).Cells(2).Value = False
            Else
                If tipoFactura = "pedido" Then
                    dgvFacturasP.Rows(e.RowIndex).Cells(11).Value = True
                Else
                    dgvFacturasP.Rows(e.RowIndex).Cells(12).Value = True
                End If
            End If
        End If
    End Sub

    Private Sub dgvFacturasP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvFacturasP.Click
        ' Any click on the grid clears the status message.
        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "")
    End Sub

End Class
