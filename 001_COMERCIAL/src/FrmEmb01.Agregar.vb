' Handles the shipment form's add button by checking the typed quantity and appending one line to
' dgvEmbarques. The form-level banderaAgregar picks the source. At zero, the line is built from
' the selected order (DgvDocumento), its detail line (DgvDetalle) and the chosen lot (dgvLote),
' and that lot's stock cell is then reduced in the grid. Otherwise, the line is built from the
' manual client, product and quantity fields and dgvLote2, and those inputs are cleared
' afterwards. Every rejection shows a message and returns before any row is added, so the grid and
' the lot cells stay as they were.
#Region "Librerias"
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports LORLEREL_i_Producción.JSon_Facturar_SDK
Imports LORLEREL_i_Producción.jsonNotacredito
Imports iTextSharp.text.pdf
Imports CL_generico
Imports System.Net.Http
#End Region

Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

#Region "Eventos"
#End Region

    ''' <summary>
    ''' Text boxes are compared and added to numbers directly, which relies on Visual Basic's
    ''' implicit string-to-number conversion. Text that can't be converted raises an exception that
    ''' ends in the Catch block.
    ''' </summary>
    Private Sub tstAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstAgregar.Click
        Dim pedido As Boolean
        ' Holds the packing remainder for the current path. A row is only added when it ends up as
        ' 0.
        Dim cantidadAux As Double
        Dim fila As Integer
        Try

            ' Only one of the two quantity boxes has to hold text here. Each path later checks its
            ' own box.
            If txtCantidad.Text = "" And txtCantidad2.Text = "" Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Se debe de introducir alguna cantidad")
                picMsg.Focus()
                Exit Sub
            End If
            ' The order path needs both a detail line and a lot row selected. The manual path
            ' skips this check.
            If (DgvDetalle.RowCount = 0 Or Me.dgvLote.RowCount = 0) And banderaAgregar = 0 Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No hay partidas por agregar")
                picMsg.Focus()
                Exit Sub
            End If

            If txtCantidad.Text <> "" Then
                Dim cantidadAcumulada As Double
                ' buscaCodigo's result is the base that the typed amount is added to before it is
                ' compared with pending units.
                cantidadAcumulada = buscaCodigo()
                ' The value from buscaCodigo plus the new amount is compared with the pending units
                ' (column 5) of the selected detail line. Only when they are exceeded are the rows of
                ' the same product (column 2) checked against their pending units.
                If cantidadAcumulada + txtCantidad.Text > DgvDetalle(5, DgvDetalle.CurrentRow.Index).Value Then
                    ' The loop stops at RowCount - 2, so the last grid row is never compared.
                    For i As Integer = 0 To DgvDetalle.RowCount - 2
                        If DgvDetalle(2, i).Value = DgvDetalle(2, DgvDetalle.CurrentRow.Index).Value Then
                            ' Any same-product row whose pending units are still above the total
                            ' blocks the add. For example, with selected pending 10, accumulated 8
                            ' and typed 5, the total is 13. A row with 20 pending rejects it, but
                            ' if every such row has 13 or fewer pending, the add goes ahead.
                            If cantidadAcumulada + txtCantidad.Text < DgvDetalle(5, i).Value Then
                                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede agregar mas partidas de este producto ya que tiene el tope de unidades pendientes")
                                picMsg.Focus()
                                Exit Sub
                            End If
                        End If
                    Next

                End If
            End If

            If banderaAgregar = 0 Then
                If dgvLote.Item(0, dgvLote.CurrentRow.Index).Value = 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede agregar existencias en cero")
                    picMsg.Focus()
                    Exit Sub
                End If
                ' A lot not named after the detail line (column 1) needs a nonzero Disponible
                ' flag (column 2). A lot that matches skips this check.
                If dgvLote.Item(1, dgvLote.CurrentRow.Index).Value <> DgvDetalle(1, DgvDetalle.CurrentRow.Index).Value Then
                    If dgvLote.Item(2, dgvLote.CurrentRow.Index).Value = 0 Then
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "El lote seleccionado no está disponible")
                        picMsg.Focus()
                        Exit Sub
                    End If
                End If
                ' Status 1 requires a stored user key that AutorizaProceso does not refuse for
                ' process 12 (the process txtPwd_KeyPress checks) before a line from the order can
                ' be added. Label22 is shown as the prompt.
                If txtEstatus.Text = "1" Then
                    If IClsLlenaControl.AutorizaProceso(txtPwd.Text, 12) = 2 Or txtPwd.Text = "" Then
                        MsgBox("Proporcione la contraseña correcta", MsgBoxStyle.Critical)
                        Label22.Visible = True
                        Exit Sub
                    End If
                End If

            End If

            ' The checkbox is read before the branches. Only the manual path uses it, to mark the
            ' line as maquila.
            pedido = chkMaquila.Checked ' determina si es pedido
            'Este es el modo normal sin movimientos al control de lote i4 factura
            If banderaAgregar = 0 Then
                If txtCantidad.Text <> "" And txtCantidad.Text > 0 Then
                    ' The check runs against the grid's remaining stock, so earlier adds from the
                    ' same lot in this session count against it.
                    If CDbl(dgvLote.Item(0, dgvLote.CurrentRow.Index).Value) < CDbl(txtCantidad.Text) Then
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "La cantidad es mayor a las existencias")
                        picMsg.Focus()
                        Exit Sub
                    End If
                    'Determinamos si tiene pieza de empaque
                    Dim cantidadDivision As Double
                    Dim cantidadEntero, cantidadResiduo As Double
                    Dim cantidadTotal As Double
                    ' FormatNumber rounds the quotient to iDecimal places before CInt takes the
                    ' nearest whole number, which rounds halves to even. With iDecimal 2 and 10
                    ' pieces per box, 20 gives 2 with residue 0. 25 gives 2.5, then 2, residue
                    ' 0.5. 35 gives 3.5, then 4, residue -0.5. Only the zero case later passes the
                    ' box check.
                    If txtPiezaEmp.Text > 0 Then
                        cantidadDivision = FormatNumber(txtCantidad.Text / txtPiezaEmp.Text, iDecimal)
                        cantidadEntero = CInt(cantidadDivision)
                        cantidadResiduo = cantidadDivision - cantidadEntero
                        If cantidadEntero = 0 Then cantidadEntero = 1
                        cantidadAux = cantidadResiduo
                        cantidadTotal = txtCantidad.Text
                        ' The typed amount is moved into cantidadTotal and the box is zeroed, so
                        ' the next entry starts empty.
                        txtCantidad.Text = "0"
                    Else
                        ' With no pieces per box, cantidadAux keeps its initial 0 and the line is
                        ' never refused for box fit.
                        cantidadTotal = txtCantidad.Text
                        txtCantidad.Text = FormatNumber(0, iDecimal)
                    End If
                    Dim valor As String
                    ' The validar setting of tblconfiguraciontk row ident=15 turns the box-fit
                    ' rule on or off.
                    valor = Me.IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", " WHERE ident=15", "S").Trim()
                    ' The string is converted to Boolean. A value that converts to False drops the
                    ' residue, so any quantity is accepted as fitting whole boxes.
                    If valor Then
                    Else
                        cantidadAux = 0
                    End If
                    ' A residue other than 0 means the quantity is not a whole number of boxes, so
                    ' nothing is added.
                    If cantidadAux = 0 Then
                        dgvEmbarques.Rows.Add()
                        fila = dgvEmbarques.RowCount - 1
                        dgvEmbarques.Rows(fila).Cells("folio_nombre").Value = Me.txtFolio.Text
                        ' DgvDocumento's current row provides the order-level cells: column 1 for
                        ' Clote, 4 for cliente, 3 for pedidoCli and 0 for pedido.
                        dgvEmbarques.Rows(fila).Cells("Clote").Value = DgvDocumento.Item(1, DgvDocumento.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells("lote").Value = dgvLote.Item(1, dgvLote.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells("cliente").Value = Trim(DgvDocumento.Item(4, DgvDocumento.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells("pedidoCli").Value = DgvDocumento.Item(3, DgvDocumento.CurrentRow.Index).Value
                        ' DgvDetalle's current row provides the product and line cells: column 2
                        ' for Cproducto, 1 for Partida, 7 for Movorigen, 3 for Producto, 8 for
                        ' cidproducto and 6 for FechaEmb.
                        dgvEmbarques.Rows(fila).Cells("Cproducto").Value = Me.DgvDetalle.Item(2, Me.DgvDetalle.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells("Partida").Value = Me.DgvDetalle.Item(1, Me.DgvDetalle.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells("Formaemp").Value = Trim(txtFormaEmp.Text)
                        dgvEmbarques.Rows(fila).Cells("PiezasEmp").Value = Trim(txtPiezaEmp.Text)
                        dgvEmbarques.Rows(fila).Cells("ccantidad").Value = FormatNumber(cantidadTotal, iDecimal)
                        dgvEmbarques.Rows(fila).Cells("cmaquila").Value = "S/M"
                        ' ControlChars.Cr separates the typed observation from the delivery address in one
                        ' cell.
                        dgvEmbarques.Rows(fila).Cells("cobservaciones").Value = txtObserv.Text & ControlChars.Cr & dirEnv
                        dgvEmbarques.Rows(fila).Cells("pedido").Value = Trim(DgvDocumento.Item(0, DgvDocumento.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells("Movorigen").Value = Trim(Me.DgvDetalle.Item(7, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells("Producto").Value = Trim(Me.DgvDetalle.Item(3, Me.DgvDetalle.CurrentRow.Index).Value)
                        ' Order-path lines get fixed zero values for cidPartida, maquila, cIdMov,
                        ' Backorder and TipoEmb.
                        dgvEmbarques.Rows(fila).Cells("cidPartida").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("cidproducto").Value = Trim(Me.DgvDetalle.Item(8, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells("maquila").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("FechaEmb").Value = Trim(Me.DgvDetalle.Item(6, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells("cIdMov").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("Backorder").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("TipoEmb").Value = 0
                        ' Column 4 of the selected lot row supplies the warehouse id.
                        dgvEmbarques.Rows(fila).Cells("cidalmacen").Value = Trim(dgvLote.Item(4, dgvLote.CurrentRow.Index).Value)

                        ' Lowering the grid's stock, not the database, keeps later adds in this
                        ' session from exceeding the lot's quantity.
                        Me.dgvLote.Item(0, dgvLote.CurrentRow.Index).Value = Me.dgvLote.Item(0, dgvLote.CurrentRow.Index).Value - dgvEmbarques.Rows(fila).Cells("ccantidad").Value

                        If Me.txtCantidad.Text = 0 Then
                            partida = 0
                        Else
                            partida = 2
                        End If
                        ' Only the observation is cleared. The order, detail and lot selections
                        ' stay, so more lines can be added from them.
                        txtObserv.Text = ""
                    Else
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "La cantidad no cuadra a caja")
                        picMsg.Focus()

                    End If
                Else
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "Debes de asignar cantidad o la cantidad debe de ser mayor a 0")

                    picMsg.Focus()

                End If
            Else 'FIN banderaAgregar 0
                ' The manual path needs a client, product and quantity typed in, and an existing
                ' lot row, before any number check.
                If txtCliente.Text = "" Then
                    MsgBox("No se ha ingresado el cliente", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                If txtProducto.Text = "" Then
                    MsgBox("No se ha introducido el producto", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If txtCantidad2.Text = "" Then
                    MsgBox("Introduzca cantidad", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If dgvLote2.RowCount > 0 Then
                    ' The amount is compared with column 0 of the selected dgvLote2 row, which is
                    ' that lot's stock.
                    If txtCantidad2.Text > dgvLote2.Item(0, dgvLote2.CurrentRow.Index).Value Then
                        MsgBox("La cantidad es mayor a la existencia", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                Else
                    MsgBox("El producto seleccionado no tiene existencia con lote", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' This is a text comparison, so it matches the "0.00" that the box is reset to
                ' after each manual add.
                If txtCantidad2.Text = "0.00" Then
                    MsgBox("La cantidad debe de ser mayor a 0", MsgBoxStyle.Information)
                    Exit Sub
                End If

                ' Column 2 of dgvLote2 is the availability flag. Manual lines require it to be
                ' nonzero whatever the lot's name.
                If dgvLote2.Item(2, dgvLote2.CurrentRow.Index).Value = 0 Then
                    MsgBox("El lote seleccionado no esta disponible", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If txtCantidad2.Text <> "" Then
                    'Determinamos si tiene pieza de empaque
                    cantidadAux = (txtCantidad2.Text * 1000) Mod Me.txtPzaEmp2.Text
                    If cantidadAux = 0 Then
                        dgvEmbarques.Rows.Add()
                        fila = dgvEmbarques.RowCount - 1
                        dgvEmbarques.Rows(fila).Cells("folio_nombre").Value = Me.txtFolio.Text
                        dgvEmbarques.Rows(fila).Cells("pedido").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("lote").Value = dgvLote2.Item(1, dgvLote2.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells("pedidoCli").Value = "S/PC"
                        ' Manual lines have no order, so Clote holds the client description,
                        ' pedido is "0" and pedidoCli is "S/PC".
                        dgvEmbarques.Rows(fila).Cells("Clote").Value = Trim(Me.txtDesCli.Text)
                        dgvEmbarques.Rows(fila).Cells("Cproducto").Value = Trim(Me.txtProducto.Text)
                        dgvEmbarques.Rows(fila).Cells("Producto").Value = Trim(Me.txtDesProd.Text)
                        dgvEmbarques.Rows(fila).Cells("Formaemp").Value = Trim(Me.txtFormEmp2.Text)
                        dgvEmbarques.Rows(fila).Cells("PiezasEmp").Value = Trim(Me.txtPzaEmp2.Text)
                        dgvEmbarques.Rows(fila).Cells("ccantidad").Value = Me.txtCantidad2.Text
                        ' The checkbox marks the manual line as maquila (C/M, Smaquila 1) or not.
                        If pedido Then
                            dgvEmbarques.Rows(fila).Cells("cmaquila").Value = "C/M"
                            dgvEmbarques.Rows(fila).Cells("maquila").Value = "1"
                        Else
                            dgvEmbarques.Rows(fila).Cells("cmaquila").Value = "S/M"
                            dgvEmbarques.Rows(fila).Cells("maquila").Value = "0"
                        End If
                        dgvEmbarques.Rows(fila).Cells("cobservaciones").Value = txtObserv2.Text
                        ' idCliente and idProducto are form-level values filled when the client
                        ' and product were chosen, not read from any grid.
                        dgvEmbarques.Rows(fila).Cells("cliente").Value = idCliente
                        dgvEmbarques.Rows(fila).Cells("cidproducto").Value = idProducto
                        dgvEmbarques.Rows(fila).Cells("cidPartida").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("TipoEmb").Value = "0"
                        ' FechaEmb and Partida are left empty for manual lines. Both paths still
                        ' fill the same set of named cells, so code reading dgvEmbarques finds
                        ' every column set.
                        dgvEmbarques.Rows(fila).Cells("FechaEmb").Value = ""
                        dgvEmbarques.Rows(fila).Cells("Movorigen").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("Partida").Value = ""
                        dgvEmbarques.Rows(fila).Cells("cIdMov").Value = "0"
                        dgvEmbarques.Rows(fila).Cells("cidalmacen").Value = dgvLote2.Item(4, dgvLote2.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells("Backorder").Value = "0"
                        ' Unlike the order path, the lot's stock is not reduced. Instead, the
                        ' inputs, the maquila checkbox and the dgvLote2 grid (through LimpiaGrid
                        ' with dtLote2) are cleared, ready for a new manual line.
                        txtCantidad2.Text = "0.00"
                        txtCliente.Text = ""
                        txtDesCli.Text = ""
                        txtProducto.Text = ""
                        txtDesProd.Text = ""
                        txtFormEmp2.Text = ""
                        txtPzaEmp2.Text = ""
                        chkMaquila.Checked = False
                        txtObserv2.Text = ""

                        IClsLlenaControl.LimpiaGrid(dgvLote2, dtLote2)
                    Else
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "La cantidad no cuadra a caja")

                        picMsg.Focus()
                    End If
                Else
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "Debes asignar cantidad")

                    picMsg.Focus()
                End If

            End If

        Catch ex As Exception
            ' Conversion failures from text boxes or grid cells and missing current rows all end
            ' here as a plain message box.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
