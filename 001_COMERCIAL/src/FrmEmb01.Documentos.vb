' When a row of the document grid is clicked, the form reads a status key for the selected folio.
' If partida is zero and bandera is positive, it also builds a shipping address from dtDirecion.
' It then fills DgvDetalle with each line of the order that still has units left to ship, after
' subtracting the quantities already recorded in Mov_embarque. The lot grid is rebound to a query
' shaped by the system type. Typing in the search box filters dtEmbarque on four columns and
' rebinds the document grid, which drives the next click.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    Private Sub dgvDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDocumento.Click
        Dim folioPedido As String
        Try
            If dgvDocumento.Rows.Count > 0 Then
                ' Clears any previous message first, so only messages raised by this click remain
                ' visible.
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "", 0)
                ' Runs on every click, whatever the values of partida and bandera: column 0 of the
                ' current row is the folio, matched in seguimiento and joined to the concept whose
                ' ctipodoc is 10.
                Label23.Text = IClsDevuelveDts.DevuelveValor("E.Clave", "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado", "WHERE S.Cfolio =" & dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value & " AND E.ctipodoc=10", "S").Trim
                ' The detail grid is rebuilt only while partida is zero; otherwise the user is
                ' told at the Else branch and the grid is left as it is.
                If partida = 0 Then
                    If bandera > 0 Then
                        Dim cliente As String = Trim(dgvDocumento.Item(2, dgvDocumento.CurrentRow.Index).Value)
                        ' Keeps addresses of type 3 or 7 for the client code held in column 2 of
                        ' the selected row.
                        Dim pedidos = From direccion In dtDirecion
                                      Where (direccion.Field(Of Object)("CTIPODIRE") = 3 Or direccion.Field(Of Object)("CTIPODIRE") = 7) And direccion.Field(Of Object)("cCodigoC01") = cliente
                                      Select Cnombrec01 = direccion.Field(Of Object)("Cnombrec01"), Ccolonia = direccion.Field(Of Object)("Ccolonia"), Ccodigop01 = direccion.Field(Of Object)("Ccodigop01"), Ctelefono1 = direccion.Field(Of Object)("Ctelefono1"), Cestado = direccion.Field(Of Object)("Cestado"), cciudad = direccion.Field(Of Object)("cciudad"), Cpais = direccion.Field(Of Object)("Cpais")
                        ' dirEnv is overwritten on each pass, so when several addresses match, the
                        ' last one is kept; its fields are joined by carriage returns.
                        For Each x In pedidos
                            dirEnv = Trim(x.Cnombrec01.ToString) & vbCr & Trim(x.Ccolonia.ToString) &
                                   vbCr & Trim(x.Ccodigop01.ToString) & vbCr & Trim(x.Ctelefono1.ToString) &
                                   vbCr & Trim(x.Cestado.ToString) & vbCr & Trim(x.cciudad.ToString) & vbCr & Trim(x.Cpais.ToString)
                        Next

                        Dim numeropartidas As Integer
                        Dim Pnombre As String

                        Dim Lote As String
                        folioPedido = Trim(dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value)
                        Dim a = dgvDocumento.Item(0, dgvDocumento.CurrentRow.Index).Value.ToString.Trim
                        ' Ordering by cidmovim01 makes the numbering in Pnombre follow the order's
                        ' movement sequence.
                        Dim pedidoAEmbarcar = From pedido In dtDocumento
                                              Join producto In dtProducto On pedido("CIDPRODU01") Equals producto("CIDPRODU01")
                                              Where pedido("cfolio") = a
                                              Order By pedido("cidmovim01")

                        ' aux is the next DgvDetalle row index; it is kept apart from
                        ' numeropartidas because lines that are skipped add no row.
                        Dim aux As Integer = 0
                        Dim cantidad As Double

                        DgvDetalle.Rows.Clear()

                        Dim cns As String

                        ' Both branches select the same columns, and the warehouse name is aliased
                        ' to Cnombrea01, so dgvLote sees one layout under either system type.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then

                            dgvLote.DataSource = IClsDevuelveDts.DevuelveDTS("Cunidades,lote,Disponible,Cnombrea01,Mgw10003.cidalmacen", "acumuladolotestk INNER JOIN Mgw10003 ON acumuladolotestk.cidalmacen = Mgw10003.cidalmacen", "WHERE Cidprodu01=0").Tables(0)

                        Else

                            dgvLote.DataSource = IClsDevuelveDts.DevuelveDTS("Cunidades,lote,Disponible,CNOMBREALMACEN as Cnombrea01,M3.cidalmacen", "acumuladolotestk INNER JOIN admAlmacenes M3 ON acumuladolotestk.cidalmacen = M3.cidalmacen", "WHERE Cidprodu01=0").Tables(0)
                        End If

                        numeropartidas = 1
                        For Each pedidos1 In pedidoAEmbarcar
                            Lote = pedidos1.pedido("Cidmovim01").ToString

                            ' Sums what has already been shipped for this order and movement
                            ' (movorigen).
                            cns = IClsDevuelveDts.DevuelveValor("sum(cantidad) as totalEmb", "Mov_embarque", "WHERE pedido =" & folioPedido &
                                                                " AND movorigen = " & Lote, "S")

                            ' An empty or NULL sum means nothing has shipped yet, so it is treated
                            ' as zero.
                            If cns = "" Or cns = "NULL" Then
                                cns = 0
                            End If
                            cantidad = pedidos1.pedido("Cunidades").ToString
                            ' Remaining equals ordered minus shipped; for example, 10 units
                            ' ordered with 4 shipped gives 6, which is shown in column 5.
                            cns = pedidos1.pedido("Cunidades").ToString - cns
                            If numeropartidas < 10 Then
                                Pnombre = letra & "0" & Trim(Str(numeropartidas))
                            Else
                                Pnombre = letra & Trim(Str(numeropartidas))
                            End If

                            ' Only lines with units still pending get a row, but numeropartidas
                            ' advances for every line, so each shown label keeps its position in
                            ' the order.
                            If cns > 0 Then
                                Pnombre = Pnombre & "->" & pedidos1.pedido("tipodoc").ToString
                                DgvDetalle.Rows.Add()
                                ' A "+" marks lines whose Cimporte02 is "1".
                                If pedidos1.pedido("Cimporte02").ToString = "1" Then
                                    DgvDetalle.Rows(aux).Cells(0).Value = "+"
                                Else
                                    DgvDetalle.Rows(aux).Cells(0).Value = ""
                                End If

                                ' The label is built as folio + Pnombre + "->" + tipodoc, with "_"
                                ' + series appended when the row has a series.
                                If dgvDocumento.Item("cSerie", dgvDocumento.CurrentRow.Index).Value <> "" Then
                                    DgvDetalle.Rows(aux).Cells(1).Value = Trim(pedidos1.pedido("cfolio").ToString) & Pnombre & "_" & dgvDocumento.Item("cSerie", dgvDocumento.CurrentRow.Index).Value
                                Else
                                    DgvDetalle.Rows(aux).Cells(1).Value = Trim(pedidos1.pedido("cfolio").ToString) & Pnombre
                                End If

                                DgvDetalle.Rows(aux).Cells(2).Value = Trim(pedidos1.producto("Ccodigop01").ToString())
                                DgvDetalle.Rows(aux).Cells(3).Value = Trim(pedidos1.producto("Cnombrep01").ToString())
                                ' Column 5 holds the remaining quantity and column 4 the ordered
                                ' quantity, both formatted to iDecimal places.
                                DgvDetalle.Rows(aux).Cells(5).Value = FormatNumber(cns, iDecimal, vbTrue, vbFalse, vbTrue)
                                DgvDetalle.Rows(aux).Cells(4).Value = FormatNumber(Trim(pedidos1.pedido("Cunidades").ToString()), iDecimal, vbFalse, vbFalse, vbFalse)
                                ' Keeps only the first 10 characters of the date text.
                                DgvDetalle.Rows(aux).Cells(6).Value = Mid(Trim(pedidos1.pedido("CFECHAEX01").ToString()), 1, 10)
                                DgvDetalle.Rows(aux).Cells(7).Value = Lote
                                DgvDetalle.Rows(aux).Cells(8).Value = Trim(pedidos1.producto("CidProdu01").ToString())

                                aux = aux + 1
                            End If
                            numeropartidas = numeropartidas + 1
                        Next

                        ' No rows means every line of the order is fully shipped.
                        If DgvDetalle.RowCount = 0 Then
                            IClsLlenaControl.Mensaje(LblInfo, picMsg, "El pedido ya fue totalmente embarcado", 1)
                            picMsg.Focus()
                        End If
                    End If
                Else
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede elegir otra partida debido a que la partida no está en ceros", 3)
                    picMsg.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub dgvDocumento_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvDocumento.SelectionChanged

    End Sub

    Private Sub txtBusca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusca.TextChanged
        Dim strPatBus As String

        ' The asterisks let VB Like match the text anywhere in a field; an empty box gives "**",
        ' which matches any text.
        strPatBus = "*" & txtBusca.Text & "*"

        Try
            Dim resultado = From embarcar In dtEmbarque _
                        Where embarcar.Field(Of Object)("CNOMBREO01") Like strPatBus _
                        Or embarcar.Field(Of Object)("TipoDoc") Like strPatBus _
                        Or embarcar.Field(Of Object)("Cfolio") Like strPatBus _
                        Or embarcar.Field(Of Object)("Ccodigoc01") Like strPatBus

            ' Rebinding to the filtered view replaces the grid contents on every keystroke.
            dgvDocumento.DataSource = resultado.AsDataView()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
