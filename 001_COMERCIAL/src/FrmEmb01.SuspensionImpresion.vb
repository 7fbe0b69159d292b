' Covers the shipment sheet's other actions: pruning unticked lines, preparing a new folio,
' starting the background refresh, choosing a lot, suspending an order, confirming the close and
' filtering numeric keys. The shared field operacion tells the save path whether it is inserting
' or updating. nuevoFolio remembers the last folio handed out, and renAnt keeps the detail row
' that was current on focus. A suspension needs an order in state 10, the user's key and a reason.
' If the order already has shipment lines, their quantities go back to lot stock before the lines
' are deleted and the order is logged.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drops every line not ticked in dActivo.
    ''' </summary>
    Private Sub seleccionar()
        Try
            Dim tot, ren As Integer
            tot = dgvEmbarques.Rows.Count - 1
            ren = 0

            While tot >= 1

                If dgvEmbarques.Rows.Item(ren).Cells("dActivo").Value <> True Then   ' only the lines ticked in Mover stay
                    dgvEmbarques.Rows.RemoveAt(ren)
                    ' RemoveAt shifts the rows below up, so the scan starts again at row 0. For
                    ' example, after removing row 2 of 5, the old row 3 becomes row 2.
                    ren = 0
                Else
                    ren = ren + 1
                End If


                ' tot is read again after each pass, and the loop ends once ren passes the last
                ' row.
                tot = dgvEmbarques.Rows.Count - 1
                If ren > tot Then
                    Exit While
                End If

            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Starts a new shipment. The stored folio counter (ident 19, ctipodoc 1000) is read. If it
    ''' still equals the folio this form last handed out, it is set back by one before damefolio
    ''' runs. For example, a counter of 57 with nuevoFolio 57 is stored as 56.
    ''' </summary>
    Private Sub nuevo()
        Try
            operacion = "nuevo"

            ' The row must exist, which sp_GeneraFolio ensures. A non-numeric value makes CInt
            ' throw, and the error is shown below.
            Dim folio As Double = CInt(IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident =19 AND ctipodoc =1000", "S"))

            If folio = nuevoFolio Then
                IClsManttoTablas.operacion("UPDATE tblconfiguraciontk SET Valor =" & nuevoFolio - 1 & " WHERE ident =19 AND ctipodoc =1000")
            End If

            damefolio()
            ' The folio damefolio placed in txtFolio becomes the reference for the next call.
            nuevoFolio = txtFolio.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub tstActualizar_Click(sender As System.Object, e As System.EventArgs) Handles tstActualizar.Click
        Try
            ' The refresh runs only with an empty shipment grid.
            If dgvEmbarques.Rows.Count() = 0 Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Espere un momento… proceso activo", 5)
                picMsg.Focus()
                operacion = "actualizar"
                ' RunWorkerAsync returns at once and throws if the worker is still busy, and that
                ' error is shown by the Catch.
                BackgroundWorker1.RunWorkerAsync()
                operacion = "nuevo"
            Else
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No debe de existir ningún  documento cargado", 7)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub dgvLote_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLote.CellClick

    End Sub

    Private Sub dgvLote2_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLote2.CellClick
        Try

            If dgvLote2.RowCount > 0 Then

                IClsLlenaControl.Mensaje(LblInfo, picMsg, "", 6)

                ' A lot whose Folio or Clote is 0 cannot be chosen, and its quantity shows as
                ' 0.00. Otherwise the lot's cantidad is copied into txtCantidad2.
                If dgvLote2.Item("Folio", dgvLote2.CurrentRow.Index).Value = 0 Or dgvLote2.Item("Clote", dgvLote2.CurrentRow.Index).Value = 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "Esté lote no está disponible", 3)
                    picMsg.Focus()
                    txtCantidad2.Text = "0.00"
                    picMsg.Focus()
                    Exit Sub
                End If


                txtCantidad2.Text = dgvLote2.Item("cantidad", dgvLote2.CurrentRow.Index).Value

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tstSuspencion_Click(sender As System.Object, e As System.EventArgs) Handles tstSuspencion.Click
        Try
            If dgvDocumento.RowCount > 0 Then

                Dim estado As String = IClsDevuelveDts.DevuelveValor("estado", "Seguimiento", "WHERE Cfolio =" & dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value, "S")

                ' Suspension applies only to orders whose Seguimiento estado is 10.
                If estado = "10" Then
                    Dim miRutaLogica As String = FrmPrincipal.PRutaEmpresa
                    ' The user's key is read through a connection to another database. On AdminPAQ
                    ' that is built from the company path with Mid, otherwise it is CompacWAdmin.
                    ' The connection is then pointed back at the company path before any other
                    ' query.
                    Dim nombreEmp As String = If(OdbConnection.sTipoSistema = "AdminPAQ", Mid(miRutaLogica, 3, miRutaLogica.LastIndexOf("\")), "CompacWAdmin")
                    OdbConnection.CreaConnection(nombreEmp, OdbConnection.sTipoSistema)
                    Dim PasDev As String = IClsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & FrmPrincipal.Usuario, "S")

                    OdbConnection.CreaConnection(miRutaLogica, OdbConnection.sTipoSistema)
                    ' The stored key is trimmed but the typed one is not, so trailing spaces in
                    ' txtPwd make the match fail.
                    If txtPwd.Text = PasDev.Trim Then
                        If CmbMotivo.Text <> "" Then

                            Dim ped As String = IClsDevuelveDts.DevuelveValor("pedido", "mov_embarque", "WHERE pedido=" & dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value, "S")

                            ' "NULL" means the order has no mov_embarque rows, so it is only
                            ' logged with state 53 and the chosen reason.
                            If ped = "NULL" Then

                                IClsManttoTablas.mtoSeguimientoLog(dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value, 53, 0, CmbMotivo.SelectedValue, "", ".F.", ".F.", "P", "", 0)
                                ' Label23 shows the clave of the concept (ctipodoc 10) that
                                ' matches the order's new state.
                                Label23.Text = IClsDevuelveDts.DevuelveValor("E.Clave", "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado", "WHERE S.Cfolio =" & dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value & " AND E.ctipodoc=10", "S").Trim
                            Else

                                ' 36 is Yes/No buttons plus the question icon.
                                If MsgBox("El pedido ya ha sido embarcado,Desea eliminar el (los) embraque(s)", 36) = MsgBoxResult.Yes Then
                                    Dim resp As DataTable = IClsDevuelveDts.DevuelveDTS("Cidprodu01,cantidad,lote,Cidalmacen", "mov_embarque", "WHERE pedido=" & dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value, 1).Tables(0)

                                    Dim acumLote As String
                                    Dim totAcum As Double
                                    ' Each shipped line's quantity goes back to its lot. A missing
                                    ' stock reading counts as 0, so 70 on hand plus 30 returned
                                    ' writes 100.
                                    For tot As Integer = resp.Rows.Count - 1 To 0 Step -1
                                        acumLote = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" + resp(tot)("Cidprodu01").ToString + " AND Lote='" + resp(tot)("lote").ToString.Replace("'", "''") + "' AND Cidalmacen=" + resp(tot)("Cidalmacen").ToString, "S")
                                        If acumLote <> "NULL" Then
                                            totAcum = acumLote
                                        Else
                                            totAcum = 0
                                        End If
                                        totAcum = totAcum + resp(tot)("Cantidad").ToString

                                        IClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades = " & totAcum & " WHERE Cidprodu01=" & resp(tot)("Cidprodu01").ToString & " AND Lote='" & resp(tot)("lote").ToString.Replace("'", "''") & "' AND Cidalmacen=" & resp(tot)("Cidalmacen").ToString)
                                    Next

                                    ' The rows are deleted only after the loop above has read
                                    ' them, and the order is then logged with state 4.
                                    IClsManttoTablas.operacion("DELETE FROM mov_embarque WHERE pedido =" & dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value)
                                    IClsManttoTablas.mtoSeguimientoLog(dgvDocumento.Item("cfolio", dgvDocumento.CurrentRow.Index).Value, 4, 0, CmbMotivo.SelectedValue, "", ".F.", ".F.", "P", "", 0)

                                End If

                            End If

                        Else
                            IClsLlenaControl.Mensaje(LblInfo, picMsg, "Se debe de elegir un motivo de suspensión", 4)
                            picMsg.Focus()
                        End If

                    Else
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "Debe de asignar la clave correcta", 6)
                        picMsg.Focus()
                    End If

                Else
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "El pedido no se encuentra en el área de responsabilidad", 5)
                    picMsg.Focus()
                End If

            Else
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Debe de seleccionar un pedido en el apartado de pedidos pendientes", 6)
                picMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        FrmConfiguraRpt.ShowDialog()
    End Sub

    Private Sub DgvDetalle_GotFocus(sender As System.Object, e As System.EventArgs) Handles DgvDetalle.GotFocus
        Try
            If DgvDetalle.RowCount > 0 Then
                ' Remembers the detail row that was current when the grid took focus.
                renAnt = DgvDetalle.CurrentRow.Index
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvDocumento_CellContentClick_1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocumento.CellContentClick

    End Sub

    Private Sub FrmEmb01_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' If any field or grid holds data, the user must confirm. Answering No cancels the
            ' close and returns before Dispose.
            If TxtCodUni.Text <> "" Or TxtElabora.Text <> "" Or txtCantidad.Text <> "" Or DgvDetalle.Rows.Count > 0 Or dgvLote.Rows.Count > 0 Or txtCantidad2.Text <> "" Or txtCliente.Text <> "" Or txtProducto.Text <> "" Or dgvLote2.Rows.Count > 0 Then

                If MsgBox("Deseas salir del módulo sin guardar cambios", 36) = MsgBoxResult.Yes Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Dispose()
    End Sub

    Private Sub txtPwd_GotFocus(sender As Object, e As System.EventArgs) Handles txtPwd.GotFocus

    End Sub

    Private Sub txtPwd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPwd.KeyPress

        If e.KeyChar = ControlChars.Cr Then

            If txtEstatus.Text <> "" Then

                ' With a shipment status loaded, AutorizaProceso with 12 decides: 1 unlocks grb06,
                ' 2 means the user lacks the privilege, and anything else is a wrong password.
                Select Case IClsLlenaControl.AutorizaProceso(txtPwd.Text, 12)

                    Case 1
                        grb06.Enabled = True
                        dgvEmbarques.Focus()
                        Label22.Visible = False

                    Case 2
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "El usuario no tiene privilegios para realizar esta operación", 4)
                        picMsg.Focus()

                    Case Else
                        IClsLlenaControl.Mensaje(LblInfo, picMsg, "Contraseña incorrecta", 7)
                        picMsg.Focus()

                End Select
            End If

            ' Enter always sends focus to the toolbar, whatever the outcome.
            ToolStrip1.Focus()
        End If
    End Sub


    Private Sub picMsg_LostFocus(sender As Object, e As System.EventArgs) Handles picMsg.LostFocus
        ' Messages are shown by giving picMsg focus, and losing it calls Mensaje with empty text
        ' and mode 9.
        IClsLlenaControl.Mensaje(LblInfo, picMsg, "", 9)
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress

        IClsLlenaControl.numeros(e, txtCantidad, 10, 3)

    End Sub

    Private Sub txtCantidad2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad2.KeyPress
        ' Same key filter as txtCantidad, but with 4 as the last argument instead of 3.
        IClsLlenaControl.numeros(e, txtCantidad2, 10, 4)
    End Sub

    Private Sub ImprimirTodoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirTodoToolStripMenuItem.Click

    End Sub

End Class
