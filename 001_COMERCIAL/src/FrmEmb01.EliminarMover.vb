' Deletes shipment lines and moves them between units and folios, writing each change straight to
' the database through IClsManttoTablas.operacion and reading values back through IClsDevuelveDts.
' Deleting a line first returns its quantity to log_entregas_parciales and to the lot stock in
' acumuladolotestk, then removes the Mov_embarque row and rebuilds dgvEmbarques with despliega.
' Moving relies on ContMov, the count of lines ticked in the grid. It also relies on txtFolio,
' which every query reads, so the folio text must be set before the updates run. A status text of
' 1 in txtEstatus blocks both deletes and unit moves.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The confirmation comes first. With column 20 equal to "S", every path deletes and exits. So
    ''' the code from the DU check onward runs only for authorized, uninvoiced lines whose column 20
    ''' is not "S".
    ''' </summary>
    Private Sub elimina()
        Try

            If MsgBox("Realmente deseas Borrar la partida", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' Status 1 leaves without deleting and without any message.
                If txtEstatus.Text = "1" Then
                    Exit Sub
                Else
                    ' An empty password, or one for which AutorizaProceso returns 2, goes to the
                    ' "La clave no es correcta" message.
                    If txtPwd.Text <> "" And IClsLlenaControl.AutorizaProceso(txtPwd.Text, 12) <> 2 Then
                        ' A Movfinal of 0 for the line's Idmov (column 16) is treated as invoiced.
                        ' The line is kept and the password field is emptied for the next try.
                        If IClsDevuelveDts.DevuelveValor("Movfinal", "mov_embarque", "WHERE Idmov=" & Me.dgvEmbarques.CurrentRow.Cells(16).Value, "S") = 0 Then
                            ' eliminando un registro de la hoja de embarque
                            MsgBox("La partida selecionada ya fué facturada, no se puede eliminar")
                            Me.txtPwd.Text = ""
                            Exit Sub
                        Else
                            'regresando el acumulado
                            Dim contador(Me.dgvEmbarques.RowCount - 2) As Integer
                            If Me.dgvEmbarques.CurrentRow.Cells(20).Value = "S" Then
                                ' la palomita indica si esa partida va afectar los lotes 
                                ' por lo tanto no son regresais 
                                If Me.dgvEmbarques.CurrentRow.Cells(24).Value <> 10 Then
                                    'entra y regresa la existencia
                                    For i = 0 To Me.dgvEmbarques.RowCount - 1
                                        ' Every grid row whose column 9 matches column 5 of the
                                        ' selected row is processed, not only the selected one.
                                        ' For each, column 12 is added back to Cantidadr of the
                                        ' entrega in column 23.
                                        If Me.dgvEmbarques.CurrentRow.Cells(5).Value = Me.dgvEmbarques.Item(9, i).Value Then
                                            Dim cantidadr As Double = IClsDevuelveDts.DevuelveValor("Cantidadr", "log_entregas_parciales", "WHERE ident=" & Me.dgvEmbarques.Item(23, i).Value, "S")
                                            Dim nuevacantidad As Double = cantidadr + Me.dgvEmbarques.Item(12, i).Value
                                            IClsManttoTablas.operacion("UPDATE log_entregas_parciales set Cantidadr =" & nuevacantidad & "WHERE ident=" & Me.dgvEmbarques.Item(23, i).Value)
                                            'regresando el acumulado con lote 
                                            Dim UltimaExistencia As Double
                                            Dim UnidadesExist = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" + Trim(CStr(Me.dgvEmbarques.Rows(i).Cells(3).Value)) + "AND Lote='" + Trim(CStr(Me.dgvEmbarques.Rows(i).Cells(6).Value)).Replace("'", "''") + "' AND Cidalmacen=" + Trim(CStr(Me.dgvEmbarques.Rows(i).Cells(2).Value)), "S")
                                            ' DevuelveValor gives the text "NULL" when the lot has
                                            ' no stock row, and that counts as 0.
                                            If UnidadesExist <> "NULL" Then
                                                UltimaExistencia = UnidadesExist
                                            Else
                                                UltimaExistencia = 0.00
                                            End If
                                            Dim Cantidad As Double = Me.dgvEmbarques.Rows(i).Cells(15).Value
                                            ' Example: 40 units in stock and 5 in column 15 store
                                            ' 45. The lot is matched on product (column 3), lot
                                            ' text with quotes doubled (column 6) and warehouse
                                            ' (column 2).
                                            UltimaExistencia = UltimaExistencia + Cantidad
                                            'guardamos la existencia actualizada
                                            IClsManttoTablas.operacion("UPDATE acumuladolotestk SET " + "Cunidades = " & UltimaExistencia & " WHERE Cidprodu01=" + Trim(CStr(Me.dgvEmbarques.Rows(i).Cells(3).Value)) + "AND Lote='" + Trim(CStr(Me.dgvEmbarques.Rows(i).Cells(6).Value)).Replace("'", "''") + "' AND Cidalmacen=" + Trim(CStr(Me.dgvEmbarques.Rows(i).Cells(2).Value)))
                                            ' Marks row i so that the count reported below
                                            ' includes it.
                                            contador(i) = 1
                                        End If
                                    Next
                                    'eliminando 
                                    'eliminamos el movimiento
                                    IClsManttoTablas.operacion("DELETE FROM Mov_embarque WHERE Identpar =" & Me.dgvEmbarques.CurrentRow.Cells(14).Value)
                                    'cargamos el Grid
                                    Dim filas = UBound(contador)
                                    Dim contadorcorrecto = 0
                                    ' Counts the rows marked in the loop above, and that count is
                                    ' what the message reports.
                                    For i = 0 To filas
                                        If contador(i) <> 0 Then
                                            contadorcorrecto += 1
                                        End If
                                    Next
                                    MsgBox("Se eliminaron " & contadorcorrecto & " partidas")
                                    ' The grid is rebuilt from the database, so the deleted lines
                                    ' no longer appear.
                                    Me.dgvEmbarques.Rows.Clear()
                                    despliega()
                                    Me.txtPwd.Text = ""
                                    Exit Sub

                                Else
                                    'no entra ya que es cerrado manualmente
                                    'solo se elimina sin hacer nada
                                    IClsManttoTablas.operacion("DELETE FROM Mov_embarque WHERE Identpar =" & Me.dgvEmbarques.CurrentRow.Cells(14).Value)
                                    'refresamos el grid
                                    'cargamos el Grid
                                    Me.dgvEmbarques.Rows.Clear()
                                    despliega()
                                    Me.txtPwd.Text = ""
                                    Exit Sub

                                End If
                            End If
                        End If
                    Else
                        MsgBox("La clave no es correcta")
                        Exit Sub
                    End If

                    'eliminar una partida 
                    If Me.dgvEmbarques.CurrentRow.Cells(13).Value = "DU" Then
                        Dim contador(Me.dgvEmbarques.RowCount - 6) As Integer
                        'de aqui sale el valor
                        Dim existencia = IClsDevuelveDts.DevuelveValor("Cantidadr", "log_entregas_parciales", "WHERE ident=" & Me.dgvEmbarques.Item(21, Me.dgvEmbarques.CurrentRow.Index).Value, "S")
                        ' A missing entrega reads as "NULL" and counts as 0 before column 10 is
                        ' added. In this path the entrega id comes from column 21, not column 23
                        ' as in the loop above.
                        If existencia = "NULL" Then
                            existencia = 0.00
                        End If
                        Dim nuevacantidad As Double = existencia + Me.dgvEmbarques.Item(10, Me.dgvEmbarques.CurrentRow.Index).Value
                        IClsManttoTablas.operacion("UPDATE log_entregas_parciales set Cantidadr =" & nuevacantidad & " WHERE ident=" & Me.dgvEmbarques.Item(21, Me.dgvEmbarques.CurrentRow.Index).Value)
                        'regresando el acumulado

                        Dim UltimaExistencia As Double
                        'manda llamar la funcion
                        Dim UnidadesExist = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" + Trim(CStr(Me.dgvEmbarques.CurrentRow.Cells(1).Value)) + "AND Lote='" + Trim(CStr(Me.dgvEmbarques.CurrentRow.Cells(17).Value)).Replace("'", "''") + "' AND Cidalmacen=" + Trim(CStr(Me.dgvEmbarques.CurrentRow.Cells(14).Value)), "S")
                        If UnidadesExist <> "NULL" Then
                            UltimaExistencia = UnidadesExist
                        Else
                            UltimaExistencia = 0.00
                        End If
                        'de aqui saldra el valor;
                        Dim Cantidad As Double = Me.dgvEmbarques.CurrentRow.Cells(18).Value
                        ' Example: 12 units in stock plus 3 in column 18 store 15. This path
                        ' matches the lot on columns 1, 17 and 14 and deletes by the Idmov in
                        ' column 27.
                        UltimaExistencia = UltimaExistencia + Cantidad
                        'guardamos la existencia actualizada
                        IClsManttoTablas.operacion("UPDATE acumuladolotestk SET " + "Cunidades = " & UltimaExistencia & " WHERE Cidprodu01=" + Trim(CStr(Me.dgvEmbarques.CurrentRow.Cells(1).Value)) + "AND Lote='" + Trim(CStr(Me.dgvEmbarques.CurrentRow.Cells(17).Value)).Replace("'", "''") + "' AND Cidalmacen=" + Trim(CStr(Me.dgvEmbarques.CurrentRow.Cells(14).Value)))

                        ' termina
                        'eliminamos el movimiento
                        IClsManttoTablas.operacion("DELETE FROM Mov_embarque WHERE Idmov =" & Me.dgvEmbarques.CurrentRow.Cells(27).Value)
                        'cargamos el Grid
                        Me.dgvEmbarques.Rows.Clear()
                        despliega()

                    Else
                        ' Lines that are not DU are only taken off the screen, and no database row
                        ' is deleted here. On tabs 3 and 4 their quantity is first given back to
                        ' the lot grid.
                        If Me.TbCEmb.SelectedIndex = 4 Then
                            ' se cancela todo el folio
                            regresaexistencias()
                        ElseIf Me.TbCEmb.SelectedIndex = 3 Then
                            regresaexistencias()
                        End If
                        Me.dgvEmbarques.Rows.RemoveAt(Me.dgvEmbarques.CurrentRow.Index)

                        ' After the quantity is reset to 0.00, partida becomes 10 on tab 0 only if
                        ' the detail row's column 5 also equals "0.00".
                        txtCantidad.Text = "0.00"
                        If Me.TbCEmb.SelectedIndex = 0 Then
                            If txtCantidad.Text = Me.DgvDetalle.CurrentRow.Cells(5).Value Then
                                partida = 10
                            End If
                        End If

                        'el resto tipo sene
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any failure, such as a missing current row, shows the exception text and stops the
            ' delete partway. Statements already sent stay in the database.
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Works on the screen only. It adds the selected line's quantity (column 12) to column 10 of
    ''' each dgvLote row whose columns 4 and 2 match the line's columns 4 and 3. For example, 8 on
    ''' the lot row and 2 on the line give 10. Callers use it for this side effect and ignore the
    ''' returned value.
    ''' </summary>
    Function regresaexistencias() As Double
        Try
            For i = 0 To Me.dgvLote.RowCount - 1
                If Me.dgvEmbarques.Item(4, Me.dgvEmbarques.CurrentRow.Index).Value = Me.dgvLote.Item(4, i).Value And Me.dgvEmbarques.Item(3, Me.dgvEmbarques.CurrentRow.Index).Value = Me.dgvLote.Item(2, i).Value Then
                    Me.dgvLote.Item(10, i).Value = CDbl(Me.dgvLote.Item(10, i).Value) + CDbl(Me.dgvEmbarques.Item(12, Me.dgvEmbarques.CurrentRow.Index).Value)
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Function

    Private Sub tstLiberar_Click(sender As Object, e As EventArgs) Handles tstLiberar.Click
        Try
            ' A DevuelveBand result of 0 means no doc_embarque row has this folio, so nothing is
            ' released.
            If IClsDevuelveDts.DevuelveBand("folio", "Doc_embarque", "WHERE Folio = " & Val(txtFolio.Text)) <> 0 Then
                If MsgBox("¿Deseas liberar el embarque? Una vez realizada esta operación no podrás hacer cambios a la hoja de embarques", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Status 1 marks the folio released. The form is then cleared and damefolio
                    ' takes the next folio, so the released shipment leaves the screen.
                    IClsManttoTablas.operacion("UPDATE doc_embarque SET estatus=1 WHERE Folio=" & Val(txtFolio.Text))
                    limpia()
                    cancelaFolio()
                    damefolio()
                    ' Leaves only Agregar and Aceptar enabled.
                    ActivarDesactivar(True, True, False, False, False, False, False)
                End If
            Else
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No existe hoja de embarque con este folio", 5)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub dtpEmbarques_GotFocus(sender As Object, e As EventArgs) Handles dtpEmbarques.GotFocus

    End Sub
    Private Sub dtpEmbarques_ValueChanged(sender As Object, e As EventArgs) Handles dtpEmbarques.ValueChanged

    End Sub

    Private Sub moverUnidad_Click(sender As Object, e As EventArgs) Handles moverUnidad.Click
        Try
            'verificando que el estatus no este cerrado manualmente
            If txtEstatus.Text = "1" Then
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "No se puede realizar cambios al movimiento", 2)
                picMsg.Focus()
                Exit Sub
            End If

            If dgvEmbarques.Rows.Count > 0 Then
                ' ContMov counts the lines ticked in the Mover column, and the unit changes only
                ' when all of them are ticked. For example, 4 lines with 3 ticked show the message
                ' instead.
                If ContMov = Me.dgvEmbarques.Rows.Count Then

                    ' buscaUnidad runs before the update so TxtCodUni holds the chosen unit, and
                    ' Val turns that text into the number stored in Doc_embarque.
                    buscaUnidad()
                    IClsManttoTablas.operacion("UPDATE Doc_embarque SET Unidad=" & Val(TxtCodUni.Text) & " WHERE Folio =" & Val(txtFolio.Text))
                    ' Resetting the count means the lines must be ticked again before another
                    ' move.
                    ContMov = 0
                Else
                    ' se debe de regresar el resto de los registros
                    IClsLlenaControl.Mensaje(LblInfo, picMsg, "Para hacer un cambio de unidad debe de seleccionar todas las partidas", 1)
                    picMsg.Focus()
                End If
            Else
                IClsLlenaControl.Mensaje(LblInfo, picMsg, "Debes seleccionar un folio existente", 3)
                picMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub moverFolioExistente_Click(sender As Object, e As EventArgs) Handles moverFolioExistente.Click
        Try
            seleccionar()
            Me.cmbFolio.Visible = True
            Me.cmbFolio.Items.Clear()
            'vamos a cargar los folios abiertos
            Dim Consulta As DataTable = IClsDevuelveDts.DevuelveDTS("folio", "Doc_embarque", "WHERE Estatus = 0").Tables(0)
            For i As Integer = 0 To Consulta.Rows.Count - 1
                Me.cmbFolio.Items.Add(Consulta(i)("folio").ToString)
            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub cmbFolio_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmbFolio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolio.SelectedIndexChanged
        Try

            ' txtFolio is set first because the updates, the header query and despliega all read
            ' it.
            txtFolio.Text = Me.cmbFolio.Text
            Me.cmbFolio.Visible = False
            'hay que hacer un update de los demas folios. 
            For i As Integer = 0 To Me.dgvEmbarques.Rows.Count - 1

                ' Each grid line's Mov_embarque row, found by the idemb in the cIdMov cell, is
                ' given the chosen folio.
                IClsManttoTablas.operacion("UPDATE Mov_embarque SET Folio =" & Val(txtFolio.Text) & "WHERE idemb =" & Me.dgvEmbarques.Rows(i).Cells("cIdMov").Value)

            Next
            ' The grid is cleared before despliega so that only the chosen folio's lines are
            ' shown.
            Me.dgvEmbarques.Rows.Clear()

            'mandamos a llamar los datos del nuevo folio
            Dim DTCabEmb As DataTable
            DTCabEmb = IClsDevuelveDts.DevuelveDTS("E.folio,E.Fecha,E.Unidad,U.Nombre,E.elaboro,E.Instruccio", "doc_embarque as E INNER JOIN Cat_Unidades as U ON E.unidad =U.unidad", "WHERE E.folio= " & Val(txtFolio.Text), 3).Tables(0)
            ' The header is read from row 0. If a folio has no matching unit in Cat_Unidades, no
            ' row comes back, and the exception is shown before despliega runs.
            dtpEmbarques.Value = CDate(DTCabEmb(0)("fecha").ToString)
            TxtCodUni.Text = DTCabEmb(0)("unidad").ToString
            txtNomUni.Text = DTCabEmb(0)("Nombre").ToString
            TxtElabora.Text = DTCabEmb(0)("elaboro").ToString
            txtInstruccion.Text = DTCabEmb(0)("Instruccio").ToString
            despliega()


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub moverFolioNuevo_Click(sender As Object, e As EventArgs) Handles moverFolioNuevo.Click
        seleccionar()
        nuevo()
        'eliminando las partidas que se traen anteriormente y poniendo el folio a las partidas que ha seleccionado
        For i As Integer = 0 To Me.dgvEmbarques.Rows.Count - 7
            IClsManttoTablas.operacion("DELETE FROM Mov_embarque WHERE Idmov =" & Me.dgvEmbarques.Rows(i).Cells(0).Value)
            Me.dgvEmbarques.Rows(i).Cells(19).Value = txtFolio.Text
        Next
        ' The unit and author fields are emptied for the new folio.
        TxtCodUni.Text = ""
        txtNomUni.Text = ""
        TxtElabora.Text = ""
    End Sub


End Class
