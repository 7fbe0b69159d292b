' Lets the user change the end date and end cycle of a planned production component, and
' optionally shift the components listed above it in the grid. ToolStripButton1 opens the
' pnlAsigFech editor, fills it from the main date and cycle controls, and saves the old final
' cycle in iTurnoAnt. ToolStripButton5 closes the editor and ToolStripButton4 applies the change.
' Applying depends on the editor having been opened first, because iTurnoAnt, the current grid row
' and the order text in cboOrdenP drive every query and cycle shift. While the editor is open the
' main tab and toolbar stay disabled, and both successful endings re-enable them and reload the
' data.
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If grdPartidas.RowCount > 0 Then
            If grdPartidas.SelectedRows.Count > 0 Then
                ' The editor opens only when the current row's ASIGNA_T cell is true; otherwise
                ' the click does nothing and shows no message.
                If grdPartidas.CurrentRow.Cells("ASIGNA_T").Value Then
                    pnlAsigFech.Visible = True
                    tabprincipal.Enabled = False
                    ToolStrip1.Enabled = False
                    dtpFechI2.Value = dtpFechaI.Value
                    dtpFechF2.Value = dtpFechaF.Value
                    txtTurnI2.Text = txtTurnoI.Text
                    txtTurnF2.Text = txtTurnoF.Text
                    ' The saved old final cycle is the baseline for the must-change check and for
                    ' the cycle delta that ToolStripButton4_Click applies to earlier components.
                    iTurnoAnt = CInt(txtTurnoF.Text)
                End If
            Else
                ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Seleccione un componente")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Cancels the editor without writing anything and undoes the locking done by ToolStripButton1.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        pnlAsigFech.Visible = False
        tabprincipal.Enabled = True
        ToolStrip1.Enabled = True
    End Sub


    ''' <summary>
    ''' Any exception, such as CInt on a blank cycle box, is caught and shown as a message, and
    ''' database writes already made by then stay in place.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim dtDatos As DataTable
        Dim iRow As Integer
        Try
            Dim sufijo As String
            ' The selected record's sufijo bounds the later query, so it fetches only that record
            ' and rows with a smaller sufijo.
            sufijo = ICLSDevuelveDts.DevuelveValor("sufijo", "planea_produccion", "where ident=" & grdPartidas.CurrentRow.Cells("IDENT").Value, "S").Trim

            Dim sPassword As String = Trim(mskAcceso.Text)
            Dim s As Byte = ValidaUsuario(sPassword)

            ' Nothing happens unless ValidaUsuario returns 1 for the typed access code; any other
            ' value ends without a message.
            If s = 1 Then
                If MsgBox("Realmente deseas cambiar la fecha", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' An unchanged final cycle would make the cycle delta used below zero, so it is
                ' refused.
                If iTurnoAnt = CInt(txtTurnF2.Text) Then
                    MsgBox("Debes de cambiar el Turno para que tenga efecto el cambio de fechas")
                    Exit Sub
                End If

                ' Accepts a later final cycle on the same day, or any cycles when the two dates
                ' differ. For example, start 3 and end 2 on one date is rejected with the message
                ' in the outer Else.
                If CInt(txtTurnI2.Text) < CInt(txtTurnF2.Text) Or dtpFechI2.Value <> dtpFechF2.Value Then

                    ' txtturnos holds the upper limit for the final cycle.
                    If CInt(txtTurnF2.Text) <= CInt(txtturnos.Text) Then

                        ' Both branches select the same rows. The AdminPAQ branch builds the order
                        ' key with IIF and the other branch with CASE, and each matches it against
                        ' cboOrdenP with quotes doubled. Descending sufijo puts the selected
                        ' record at row 0 and earlier components after it.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            dtDatos = ICLSDevuelveDts.DevuelveDTS("finicial,ffinal,idprodu01,maquina,molde,tinicial,tfinal,pxhora,sufijo,ident", "planea_produccion ", "where IIF(seriedoc='', LTRIM(RTRIM(str(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)), LTRIM(RTRIM(str(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)))='" & cboOrdenP.Text.Replace("'", "''") & "' and sufijo<=" & sufijo & " and seccion<3 order by sufijo desc", 0).Tables(0)
                        Else
                            dtDatos = ICLSDevuelveDts.DevuelveDTS("finicial,ffinal,idprodu01,maquina,molde,tinicial,tfinal,pxhora,sufijo,ident", "planea_produccion", "where CASE WHEN (seriedoc IS NULL or SERIEDOC='')  THEN LTRIM(RTRIM(str(orden)+folio+'->'+tipodoc)) ELSE LTRIM(RTRIM(str(orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END ='" & cboOrdenP.Text.Replace("'", "''") & "' and sufijo<=" & sufijo & " and seccion<3 order by sufijo desc").Tables(0)

                        End If
                        Dim st As Byte
                        ' st is 1 when the final cycle moved later and 2 when it moved earlier,
                        ' since equal was refused above; every reprograma call receives it.
                        If iTurnoAnt < CDbl(txtTurnF2.Text) Then
                            st = 1
                        Else
                            st = 2
                        End If


                        For i As Integer = 0 To dtDatos.Rows.Count - 1
                            ' Pass 0 rewrites the selected record itself; each later pass handles
                            ' the grid row just above the previous one.
                            If i = 0 Then
                                Dim dtFechaInicio As Date = dtDatos.Rows(0).Item("finicial")
                                'Asigna nueva fecha final a la partida padre.
                                Dim dtFechaFinal As Date = dtpFechF2.Value
                                Dim sFechaInicial, sFechaFinal As String
                                ' The AdminPAQ branch writes dates as {^yyyy/MM/dd} literals, the
                                ' other as quoted strings.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    sFechaInicial = "{^" & dtFechaInicio.ToString("yyyy/MM/dd") & "}"
                                    sFechaFinal = "{^" & dtFechaFinal.ToString("yyyy/MM/dd") & "}"
                                Else
                                    sFechaInicial = "'" & dtFechaInicio.ToString("yyyy/MM/dd") & "'"
                                    sFechaFinal = "'" & dtFechaFinal.ToString("yyyy/MM/dd") & "'"
                                End If

                                ' Only ffinal and tfinal are rewritten, so finicial keeps its
                                ' stored value.
                                Call IClsManttoTablas.operacion("UPDATE planea_produccion set ffinal=" & sFechaFinal & ",tfinal=" & CInt(txtTurnF2.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " WHERE ident=" & dtDatos.Rows(i).Item("ident").ToString)

                                Call IClsFuncionesTK.reprograma(dtDatos.Rows(0).Item("finicial"), dtDatos.Rows(0).Item("idprodu01"), dtDatos.Rows(0).Item("maquina"), dtDatos.Rows(0).Item("molde"), CInt(txtturnos.Text), CInt(txtTurnF2.Text), dtpFechF2.Value, 0, st)

                                ' The selected grid index is the anchor, and each later pass steps
                                ' it down by one to the row above.
                                iRow = grdPartidas.CurrentRow.Index
                                'reprograma los componentes inferior inmediato.
                                If dtDatos.Rows.Count > 0 Then
                                    ' No finishes here, after only the selected component has
                                    ' been moved. Yes falls through to the loop's later passes.
                                    If MsgBox("Deseas reprogramar los componentes superiores al componente seleccionado", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                        ' Choosing No ends the same way as the normal finish
                                        ' below, after only the selected record was changed.
                                        MsgBox("El proceso terminó de forma satisfactoria!!!")
                                        pnlAsigFech.Visible = False
                                        tabprincipal.Enabled = True
                                        ToolStrip1.Enabled = True
                                        cargarDatos()
                                        SeleccionaOrden()
                                        dtpFechaI.Value = dtpFechI2.Value
                                        dtpFechaF.Value = dtpFechF2.Value
                                        txtTurnoI.Text = txtTurnI2.Text
                                        txtTurnoF.Text = txtTurnF2.Text
                                        Exit Sub
                                    End If

                                End If
                            Else
                                'obtiene las partidas inferiores.
                                iRow = iRow - 1
                                ' The grid rows above the selected one must line up one-for-one,
                                ' in order, with dtDatos rows 1 onward. If they run out, Rows(-1)
                                ' throws and the catch shows the error.
                                grdPartidas.Rows(iRow).Selected = True
                                grdPartidas.CurrentCell = grdPartidas.Rows(iRow).Cells(0)
                                ' The earlier component's new start date is its currently stored
                                ' end date.
                                Dim dtfechaaffin As Date = ICLSDevuelveDts.DevuelveValor("ffinal", "planea_produccion", "WHERE ident=" & grdPartidas.Item("IDENT", iRow).Value, "S")
                                Dim itInicial As Integer = ICLSDevuelveDts.DevuelveValor("tinicial", "planea_produccion", "WHERE ident=" & grdPartidas.Item("IDENT", iRow).Value, "S")

                                ' Shifts the start cycle by the same amount the final cycle moved.
                                ' Old 2 and new 4 turn a start of 1 into 3; old 4 and new 3 turn 5
                                ' into 4.
                                If iTurnoAnt < CDbl(txtTurnF2.Text) Then
                                    itInicial = itInicial + (CInt(txtTurnF2.Text) - iTurnoAnt)
                                Else
                                    itInicial = itInicial - (iTurnoAnt - CInt(txtTurnF2.Text))
                                End If
                                Dim iIdent As String

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    iIdent = ICLSDevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE finicial={^" & dtfechaaffin.ToString("yyyy/MM/dd") & "} and tinicial=" & itInicial, "S").Trim
                                Else
                                    iIdent = ICLSDevuelveDts.DevuelveValor("ident", "planea_produccion", "WHERE finicial='" & dtfechaaffin.ToString("yyyy/MM/dd") & "' and tinicial=" & itInicial, "S").Trim

                                End If
                                ' Any record already starting on that date and cycle stops the
                                ' run, because DevuelveValor yields the text NULL when none
                                ' exists. Records rewritten in earlier passes keep their changes,
                                ' and the editor stays open.
                                If iIdent <> "NULL" Then
                                    MsgBox("Existe una orden programada en en esta fecha y en esté ciclo. Programe de forma manual", MsgBoxStyle.Critical)
                                    Exit Sub
                                End If

                                ' The main controls take this row's values here, and take the
                                ' editor's values again once the loop completes.
                                dtpFechaI.Value = dtfechaaffin.ToString("dd/MM/yyyy")
                                txtTurnoI.Text = itInicial

                                ' Mixes sources: ffinal, maquina and molde come from dtDatos row
                                ' i, while the product comes from grid row iRow, together with the
                                ' shifted start cycle and dtfechaaffin.
                                Call IClsFuncionesTK.reprograma(dtDatos.Rows(i).Item("ffinal"), grdPartidas.Item("IDPRODU01", iRow).Value, dtDatos.Rows(i).Item("maquina"), dtDatos.Rows(i).Item("molde"), CInt(txtturnos.Text), itInicial, dtfechaaffin, 0, st)
                            End If
                        Next

                        ' Normal finish after every fetched row is processed: closes the editor,
                        ' reloads, then copies the editor values back so the main controls show
                        ' the new range.
                        MsgBox("El proceso terminó de forma satisfactoria!!!")
                        pnlAsigFech.Visible = False
                        tabprincipal.Enabled = True
                        ToolStrip1.Enabled = True
                        cargarDatos()
                        SeleccionaOrden()
                        dtpFechaI.Value = dtpFechI2.Value
                        dtpFechaF.Value = dtpFechF2.Value
                        txtTurnoI.Text = txtTurnI2.Text
                        txtTurnoF.Text = txtTurnF2.Text
                    Else
                        MsgBox("El ciclo final no debe ser mayor a: " & txtturnos.Text)
                    End If
                Else
                    MsgBox("El ciclo final no puede ser menor al ciclo inicial")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtTurnF2_TextChanged(sender As Object, e As EventArgs) Handles txtTurnF2.TextChanged

    End Sub

    Private Sub txtTurnF2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTurnF2.KeyPress
        ' Keys typed here go through ICLSLlenaControl.numeros, with the same arguments as
        ' txtTurnI2, because both boxes are later read with CInt.
        Call ICLSLlenaControl.numeros(e, txtTurnF2, False, 1)
    End Sub

    Private Sub txtTurnI2_TextChanged(sender As Object, e As EventArgs) Handles txtTurnI2.TextChanged

    End Sub

    Private Sub txtTurnI2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTurnI2.KeyPress
        Call ICLSLlenaControl.numeros(e, txtTurnI2, False, 1)
    End Sub

    Private Sub lblEstado_Click(sender As Object, e As EventArgs) Handles lblEstado.Click

    End Sub
End Class
