' Lets an authorised user reopen production records that were closed by week, either for a whole
' calendar week or for one folio. The first toolbar handler fills the week list with the current
' year's weeks and shows the reopen panel while locking the header and menu. The second handler
' checks the password, applies the reopen updates and, when done, hides the panel and unlocks the
' form. Changing the production date warns when that date falls in a week whose calendar state is
' 'F'.
Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        Dim iint As Integer
        ' In week mode the panel always closes after a successful authorisation; in folio mode it
        ' closes only after an update or a "No" answer.
        Dim cierraPanel As Boolean = rdbSemana.Checked

        If Len(txtPwd.Text) > 0 Then
            ' A result of 0 proceeds, 1 means the user lacks privileges, and any other value is
            ' treated as a wrong password.
            iint = iCLSLlenaControl.AutorizaProceso(txtPwd.Text, PROCESO_CIERRE)

            If iint = 0 Then
                If rdbSemana.Checked Then
                    ' Both week bounds come from the selected calendar row and are formatted
                    ' yyyy/MM/dd for the BETWEEN filter on capture dates.
                    Dim fechaActual As Date = CDate(iCLSdevuelveDts.DevuelveValor("diaini", "tblcalendario", "where id=" & cmbSemanas.SelectedValue, "S").Trim)
                    Dim fechaActual1 As Date = CDate(iCLSdevuelveDts.DevuelveValor("diafin", "tblcalendario", "where id=" & cmbSemanas.SelectedValue, "S").Trim)

                    iClsManttoTablas.operacion("update tblcapturaoper set idmolde=1 where fechatra between '" & fechaActual.ToString("yyyy/MM/dd") & "' and '" & fechaActual1.ToString("yyyy/MM/dd") & "'")
                    ' The week is marked 'T' only after its captures are reset, so the 'F' check
                    ' on the date picker no longer blocks its dates.
                    iClsManttoTablas.operacion("update tblcalendario set estado='T' where id=" & cmbSemanas.SelectedValue)
                Else
                    If Len(txtFolCerr.Text) > 0 Then
                        If MsgBox("Realmente deseas abrir el folio seleccionado", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Dim folio As Long
                            ' A non-numeric folio changes nothing, and the panel stays open
                            ' below.
                            If Long.TryParse(txtFolCerr.Text, folio) Then
                                iClsManttoTablas.operacion("update tblcapturaoper set idmolde=1 where folio=" & folio)
                                cierraPanel = True
                            End If
                        Else
                            cierraPanel = True
                        End If
                    Else
                        ' With no folio entered, the panel stays open for another try.
                        MsgBox("Introduce el folio", MsgBoxStyle.OkCancel)
                    End If
                End If

                If cierraPanel Then
                    pnlCerrar.Visible = False
                    grbEncabezado.Enabled = True
                    tstMenu.Enabled = True
                End If
            ElseIf iint = 1 Then
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación", vbMsgBoxHelp)
                PicMsg.Focus()
            Else
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta", 12)
                PicMsg.Focus()
            End If

            ' The password is cleared after every authorisation attempt, whatever the outcome.
            txtPwd.Text = ""
        Else
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Introduzca la contraseña", 12)
            PicMsg.Focus()
        End If
    End Sub

    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        ' Only the current year's weeks are listed, each row carrying a "Semana n" caption and its
        ' calendar id.
        cmbSemanas.DataSource = iCLSdevuelveDts.DevuelveDTS("'Semana ' + Ltrim(str(numsemana)) semana,id", "tblcalendario", "where anio=" & Now.Year, 5).Tables(0)
        pnlCerrar.Visible = True
        grbEncabezado.Enabled = False
        tstMenu.Enabled = False
    End Sub

    Private Sub dtpFechaProd_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaProd.ValueChanged
        Dim dia As Integer = dtpFechaProd.Value.DayOfWeek

        ' Both sides use SQL Server style 103 (dd/MM/yyyy), so the picked date is compared against
        ' each week's diaini..diafin range as dates, not text.
        If iCLSdevuelveDts.DevuelveValor("estado", "tblcalendario", "where CONVERT(date,diafin,103)>=CONVERT (date, '" & dtpFechaProd.Value.ToString("dd/MM/yyyy") & "',103) and convert(date,diaini,103) <= CONVERT(date,'" & dtpFechaProd.Value.ToString("dd/MM/yyyy") & "',103)", "S").Trim() = "F" Then
            MsgBox("Esta fecha se encuentra en periodo de semana cerrada, Favor de abrir la semana para poder utilizar esta fecha")
            ' Writes sFechaLab back into the grid's current cell, not into the picker. Skipped when
            ' no current cell exists.
            If dgvAsignacion.CurrentCell IsNot Nothing Then dgvAsignacion.Item(dgvAsignacion.CurrentCell.ColumnIndex, dgvAsignacion.CurrentCell.RowIndex).Value = sFechaLab
        End If
    End Sub
End Class
