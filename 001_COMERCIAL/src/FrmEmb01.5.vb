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

    Private Sub tstAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstAgregar.Click
        Dim pedido As Boolean
        Dim cantidadAux As Double
        Dim fila As Integer
        Try

            If txtCantidad.Text = "" And txtCantidad2.Text = "" Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Se debe de introducir alguna cantidad")
                picMsg.Focus()
                Exit Sub
            End If
            ' In manual mode (banderaAgregar <> 0) the detail and lot grids are not needed, so
            ' this check is skipped.
            If (DgvDetalle.RowCount = 0 Or Me.dgvLote.RowCount = 0) And banderaAgregar = 0 Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No hay partidas por agregar")
                picMsg.Focus()
                Exit Sub
            End If

            If txtCantidad.Text <> "" Then
                Dim cantidadAcumulada As Double
                cantidadAcumulada = buscaCodigo()
                ' The value from buscaCodigo plus the new amount is compared with column 6 of the
                ' selected detail line. Only when column 6 is exceeded are matching product rows
                ' checked against column 7.
                If cantidadAcumulada + txtCantidad.Text > DgvDetalle(6, DgvDetalle.CurrentRow.Index).Value Then
                    ' The last grid row is not examined.
                    For i As Integer = 0 To DgvDetalle.RowCount - 2
                        If DgvDetalle(0, i).Value = DgvDetalle(0, DgvDetalle.CurrentRow.Index).Value Then
                            If cantidadAcumulada + txtCantidad.Text < DgvDetalle(7, i).Value Then
                                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede agregar mas partidas de este producto ya que tiene el tope de unidades pendientes")
                                picMsg.Focus()
                                Exit Sub
                            End If
                        End If
                    Next

                End If
            End If

            If banderaAgregar = 0 Then
                If dgvLote.Item(2, dgvLote.CurrentRow.Index).Value = 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede agregar existencias en cero")
                    picMsg.Focus()
                    Exit Sub
                End If
                ' A lot whose column 1 differs from the detail line's column 2 needs a nonzero
                ' flag in column 4. A lot that matches skips this check.
                If dgvLote.Item(1, dgvLote.CurrentRow.Index).Value <> DgvDetalle(2, DgvDetalle.CurrentRow.Index).Value Then
                    If dgvLote.Item(4, dgvLote.CurrentRow.Index).Value = 0 Then
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "El lote seleccionado no está disponible")
                        picMsg.Focus()
                        Exit Sub
                    End If
                End If
                ' Status 1 requires the password before a line from the order can be added.
                ' Label22 is shown as the prompt.
                If txtEstatus.Text = "1" Then
                    If txtPwd.Text <> "admin" Or txtPwd.Text = "" Then
                        MsgBox("Proporcione la contraseña correcta", MsgBoxStyle.Critical)
                        Label22.Visible = True
                        Exit Sub
                    End If
                End If

            End If

            pedido = chkMaquila.Checked ' determina si es pedido
            'Este es el modo normal sin movimientos al control de lote i4 factura
            If banderaAgregar = 0 Then
                If txtCantidad.Text <> "" And txtCantidad.Text > 0 Then
                    If CDbl(dgvLote.Item(2, dgvLote.CurrentRow.Index).Value) < CDbl(txtCantidad.Text) Then
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "La cantidad es mayor a las existencias")
                        picMsg.Focus()
                        Exit Sub
                    End If
                    'Determinamos si tiene pieza de empaque
                    Dim cantidadDivision As Double
                    Dim cantidadEntero, cantidadResiduo As Double
                    Dim cantidadTotal As Double
                    If txtPiezaEmp.Text > 0 Then
                        ' The quantity is divided by the packing unit and rounded to iDecimal
                        ' places. CInt then rounds half to even, so the residue is the distance to
                        ' the nearest whole box and can be negative. Example: 30/10 gives residue
                        ' 0. 27/10 = 2.7 becomes 3, leaving -0.3. 25/10 = 2.5 becomes 2, leaving
                        ' 0.5.
                        cantidadDivision = FormatNumber(txtCantidad.Text / txtPiezaEmp.Text, iDecimal)
                        cantidadEntero = CInt(cantidadDivision)
                        cantidadResiduo = cantidadDivision - cantidadEntero
                        If cantidadEntero = 0 Then cantidadEntero = 1
                        cantidadAux = cantidadResiduo
                        cantidadTotal = txtCantidad.Text
                        ' The quantity is kept in cantidadTotal before the box is cleared for the
                        ' next entry.
                        txtCantidad.Text = "0"
                    Else
                        cantidadTotal = txtCantidad.Text
                        txtCantidad.Text = FormatNumber(0, iDecimal)
                    End If
                    Dim valor As String
                    ' Setting 15 in tblconfiguraciontk turns the box check on or off. The text is
                    ' converted to Boolean by VB, so anything other than True/False or numeric
                    ' text throws and ends up in the Catch.
                    valor = Me.IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", " WHERE ident=15", "S").Trim()
                    If valor Then
                    Else
                        ' When the check is off, cantidadAux is forced to 0, so any quantity is
                        ' accepted as whole boxes.
                        cantidadAux = 0
                    End If
                    If cantidadAux = 0 Then
                        dgvEmbarques.Rows.Add()
                        fila = dgvEmbarques.RowCount - 1
                        dgvEmbarques.Rows(fila).Cells(18).Value = Me.txtFolio.Text
                        dgvEmbarques.Rows(fila).Cells(4).Value = DgvDocumento.Item(1, DgvDocumento.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(9).Value = dgvLote.Item(3, dgvLote.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(8).Value = Trim(DgvDocumento.Item(4, DgvDocumento.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells(19).Value = DgvDocumento.Item(11, DgvDocumento.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(1).Value = Me.DgvDetalle.Item(3, Me.DgvDetalle.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(6).Value = Me.DgvDetalle.Item(4, Me.DgvDetalle.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(10).Value = Trim(txtFormaEmp.Text)
                        dgvEmbarques.Rows(fila).Cells(11).Value = Trim(txtPiezaEmp.Text)
                        dgvEmbarques.Rows(fila).Cells(12).Value = FormatNumber(cantidadTotal, iDecimal)
                        dgvEmbarques.Rows(fila).Cells(16).Value = "S/M"
                        ' Chr(13) separates the typed observation from the delivery address in one
                        ' cell.
                        dgvEmbarques.Rows(fila).Cells(17).Value = txtObserv.Text & Chr(13) & dirEnv
                        dgvEmbarques.Rows(fila).Cells(20).Value = Trim(DgvDocumento.Item(16, DgvDocumento.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells(21).Value = Trim(Me.DgvDetalle.Item(15, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells(22).Value = Trim(Me.DgvDetalle.Item(4, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells(26).Value = "0"
                        dgvEmbarques.Rows(fila).Cells(5).Value = Trim(Me.DgvDetalle.Item(18, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells(24).Value = "0"
                        dgvEmbarques.Rows(fila).Cells(2).Value = Trim(Me.DgvDetalle.Item(19, Me.DgvDetalle.CurrentRow.Index).Value)
                        dgvEmbarques.Rows(fila).Cells(25).Value = "0"
                        dgvEmbarques.Rows(fila).Cells(14).Value = Trim(Me.DgvDetalle.Item(22, Me.DgvDetalle.CurrentRow.Index).Value)
                        ' Column 15 takes the value from detail column 5 only when detail column
                        ' 16 is not blank. Otherwise it gets 0.
                        If Trim(Me.DgvDetalle.Item(16, Me.DgvDetalle.CurrentRow.Index).Value) <> "" Then
                            dgvEmbarques.Rows(fila).Cells(15).Value = Trim(Me.DgvDetalle.Item(5, Me.DgvDetalle.CurrentRow.Index).Value)
                        Else
                            dgvEmbarques.Rows(fila).Cells(15).Value = 0
                        End If
                        dgvEmbarques.Rows(fila).Cells(23).Value = Trim(dgvLote.Item(0, dgvLote.CurrentRow.Index).Value)

                        ' This changes only the stock shown in the lot grid, so later additions in
                        ' this session are checked against the reduced figure.
                        Me.dgvLote.Item(2, dgvLote.CurrentRow.Index).Value = Me.dgvLote.Item(2, dgvLote.CurrentRow.Index).Value - dgvEmbarques.Rows(fila).Cells(11).Value

                        ' A lot flagged 1 in column 7 has column 8 reset to 0 once it is used.
                        If dgvLote.Item(7, dgvLote.CurrentRow.Index).Value = 1 Then
                            dgvLote.Item(8, dgvLote.CurrentRow.Index).Value = 0
                        End If
                        ' txtCantidad was set to zero above, so partida is 0 on this path.
                        If Me.txtCantidad.Text = 0 Then
                            partida = 0
                        Else
                            partida = 2
                        End If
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
                    ' The check only runs when a lot row exists. An empty lot grid is reported
                    ' below as a product without lot stock.
                    If txtCantidad2.Text > dgvLote2.Item(2, dgvLote2.CurrentRow.Index).Value Then
                        MsgBox("La cantidad es mayor a la existencia", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                Else
                    MsgBox("El producto seleccionado no tiene existencia con lote", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' This is a text comparison that matches the format written back after a line is
                ' added.
                If txtCantidad2.Text = "0.00" Then
                    MsgBox("La cantidad debe de ser mayor a 0", MsgBoxStyle.Information)
                    Exit Sub
                End If

                ' Column 10 of the lot is the availability flag for manual lines, not column 4 as
                ' in order mode.
                If dgvLote2.Item(10, dgvLote2.CurrentRow.Index).Value = 0 Then
                    MsgBox("El lote seleccionado no esta disponible", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If txtCantidad2.Text <> "" Then
                    'Determinamos si tiene pieza de empaque
                    cantidadAux = (txtCantidad2.Text * 1000) Mod Me.txtPzaEmp2.Text
                    If cantidadAux = 0 Then
                        dgvEmbarques.Rows.Add()
                        fila = dgvEmbarques.RowCount - 1
                        dgvEmbarques.Rows(fila).Cells(2).Value = Me.txtFolio.Text
                        dgvEmbarques.Rows(fila).Cells(18).Value = "0"
                        dgvEmbarques.Rows(fila).Cells(3).Value = dgvLote2.Item(1, dgvLote2.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(4).Value = "S/PC"
                        dgvEmbarques.Rows(fila).Cells(8).Value = Trim(Me.txtDesCli.Text)
                        dgvEmbarques.Rows(fila).Cells(9).Value = Trim(Me.txtProducto.Text)
                        dgvEmbarques.Rows(fila).Cells(10).Value = Trim(Me.txtDesProd.Text)
                        dgvEmbarques.Rows(fila).Cells(11).Value = Trim(Me.txtFormEmp2.Text)
                        dgvEmbarques.Rows(fila).Cells(12).Value = Trim(Me.txtPzaEmp2.Text)
                        dgvEmbarques.Rows(fila).Cells(13).Value = Me.txtCantidad2.Text
                        ' Cells 15 and 16 are filled depending on the checkbox. A manual line
                        ' carries only one of the two marks.
                        If pedido Then
                            dgvEmbarques.Rows(fila).Cells(16).Value = "C/M"
                        Else
                            dgvEmbarques.Rows(fila).Cells(15).Value = "S/M"
                        End If
                        dgvEmbarques.Rows(fila).Cells(17).Value = txtObserv2.Text
                        dgvEmbarques.Rows(fila).Cells(20).Value = idCliente
                        ' Cells 3, 12 and 13 are written more than once. The last writes leave
                        ' cell 3 as "1", cell 12 as "0" and cell 13 empty.
                        dgvEmbarques.Rows(fila).Cells(12).Value = idProducto
                        dgvEmbarques.Rows(fila).Cells(28).Value = "0"
                        dgvEmbarques.Rows(fila).Cells(3).Value = "1"
                        dgvEmbarques.Rows(fila).Cells(0).Value = ""
                        If pedido Then
                            dgvEmbarques.Rows(fila).Cells(7).Value = Chr(13)
                        Else
                            dgvEmbarques.Rows(fila).Cells(6).Value = "S/M"
                        End If
                        dgvEmbarques.Rows(fila).Cells(13).Value = ""
                        dgvEmbarques.Rows(fila).Cells(12).Value = "0"
                        dgvEmbarques.Rows(fila).Cells(1).Value = dgvLote2.Item(12, dgvLote2.CurrentRow.Index).Value
                        dgvEmbarques.Rows(fila).Cells(25).Value = "0"
                        ' All manual inputs are reset, and the lot grid is cleared through
                        ' dtLote2, so the next line must pick a client, product and lot again.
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
            ' Any failure, including text that cannot be converted to a number, ends here. A row
            ' added before the failure stays in dgvEmbarques.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
