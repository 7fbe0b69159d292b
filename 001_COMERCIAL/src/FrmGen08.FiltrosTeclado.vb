' Filters keystrokes, guards a company identifier and toggles a few controls on this form. The
' day-by-day workday and meal boxes, plus the expiry-day box, send every key press to
' ICLSLlenaControl.numeros with a limit of 6 and the unit-decimals setting from OdbConnection. The
' identifier box relies on call order: GotFocus stores its current text in sLetraIdent, and
' LostFocus uses that stored value to undo a change. Pressing the mouse on btnConcep shows a copy
' of txtClave in txtClave2, and releasing it hides the copy again.
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    Private Sub txtJornadaLun_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJornadaLun.KeyPress, txtJornadaMar.KeyPress, txtJornadaMir.KeyPress, txtJornadaJue.KeyPress, txtJornadaVir.KeyPress, txtJornadaSab.KeyPress, txtJornadaDom.KeyPress, txtComidaLun.KeyPress, txtComidaMar.KeyPress, txtComidaMir.KeyPress, txtComidaJue.KeyPress, txtComidaVir.KeyPress, txtComidaSab.KeyPress, txtComidaDom.KeyPress
        Dim ltxt As TextBox = DirectCast(sender, TextBox)
        ' The Select dispatches on the sender's Name, so a new box needs both a Handles entry and
        ' a matching Case, or its keys pass through unfiltered.
        Select Case ltxt.Name
            Case "txtJornadaLun" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaLun, 6, OdbConnection.iDecimalesUnidades)
            Case "txtJornadaMar" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaMar, 6, OdbConnection.iDecimalesUnidades)
            Case "txtJornadaMir" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaMir, 6, OdbConnection.iDecimalesUnidades)
            Case "txtJornadaJue" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaJue, 6, OdbConnection.iDecimalesUnidades)
            Case "txtJornadaVir" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaVir, 6, OdbConnection.iDecimalesUnidades)
            Case "txtJornadaSab" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaSab, 6, OdbConnection.iDecimalesUnidades)
            Case "txtJornadaDom" : Call ICLSLlenaControl.numeros(e, Me.txtJornadaDom, 6, OdbConnection.iDecimalesUnidades)

            Case "txtComidaLun" : Call ICLSLlenaControl.numeros(e, Me.txtComidaLun, 6, OdbConnection.iDecimalesUnidades)
            Case "txtComidaMar" : Call ICLSLlenaControl.numeros(e, Me.txtComidaMar, 6, OdbConnection.iDecimalesUnidades)
            Case "txtComidaMir" : Call ICLSLlenaControl.numeros(e, Me.txtComidaMir, 6, OdbConnection.iDecimalesUnidades)
            Case "txtComidaJue" : Call ICLSLlenaControl.numeros(e, Me.txtComidaJue, 6, OdbConnection.iDecimalesUnidades)
            Case "txtComidaVir" : Call ICLSLlenaControl.numeros(e, Me.txtComidaVir, 6, OdbConnection.iDecimalesUnidades)
            Case "txtComidaSab" : Call ICLSLlenaControl.numeros(e, Me.txtComidaSab, 6, OdbConnection.iDecimalesUnidades)
            Case "txtComidaDom" : Call ICLSLlenaControl.numeros(e, Me.txtComidaDom, 6, OdbConnection.iDecimalesUnidades)
        End Select

    End Sub

    Private Sub txtDiaExpira_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiaExpira.KeyPress
        ' Uses the same length and decimals arguments as the workday and meal boxes.
        Call ICLSLlenaControl.numeros(e, Me.txtDiaExpira, 6, OdbConnection.iDecimalesUnidades)
    End Sub

    Private Sub txtIdEmpresa_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles txtIdEmpresa.GiveFeedback

    End Sub
    Private Sub txtIdEmpresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdEmpresa.LostFocus
        ' Or evaluates both comparisons, so either "z" or "Z" is rejected.
        Dim x = txtIdEmpresa.Text = "z" Or txtIdEmpresa.Text = "Z"
        If x = True Then
            Call MessageBox.Show("Este identificador se encuentra asignado a los lotes administrativos. ", "Identificar inválido")
            ' Clearing the text and exiting skips the order check below, so a rejected letter is
            ' never compared with sLetraIdent.
            txtIdEmpresa.Text = ""
            Exit Sub
        End If


        ' "x" and "X" get the same treatment as the z case, with a different message.
        Dim w = txtIdEmpresa.Text = "x" Or txtIdEmpresa.Text = "X"
        If w = True Then
            Call MessageBox.Show("Este identificador se encuentra asignado  a los lotes de producción agrupadoras. ", "Identificar inválido")
            txtIdEmpresa.Text = ""
            Exit Sub
        End If

        ' This depends on GotFocus having run first; otherwise sLetraIdent may hold a value from
        ' an earlier focus.
        If txtIdEmpresa.Text <> sLetraIdent Then
            ' CDbl converts the count that DevuelveValor returns as text; any value above zero
            ' blocks the change.
            If CDbl(Me.ICLSDevuelveDts.DevuelveValor("count(ident)", "planea_produccion", "", "I")) > 0 Then
                Call MsgBox("No se puede cambiar el identificador, ya existen órdenes de producción con este identificador", vbCritical)
                ' Puts back the text that was captured on focus, so the old identifier stays in
                ' place.
                Me.txtIdEmpresa.Text = sLetraIdent
            End If
        End If
    End Sub

    Private Sub txtIdEmpresa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdEmpresa.GotFocus
        sLetraIdent = txtIdEmpresa.Text
    End Sub

    Private Sub dgvUsuarios_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUsuarios.CellContentClick
        ' Column 2 decides the outcome: "0" shows the tick image (column 1) and stores "1" in
        ' column 2, and any other value shows the blank image and stores "0".
        If dgvUsuarios.CurrentRow.Cells(2).Value = "0" Then
            dgvUsuarios.CurrentRow.Cells(1).Value = My.Resources.tick
            dgvUsuarios.CurrentRow.Cells(2).Value = "1"
        Else
            dgvUsuarios.CurrentRow.Cells(1).Value = My.Resources.nada
            dgvUsuarios.CurrentRow.Cells(2).Value = "0"
        End If
    End Sub

    Private Sub btnConcep_MouseUp(sender As Object, e As MouseEventArgs) Handles btnConcep.MouseUp
        txtClave2.Visible = False
    End Sub

    Private Sub btnConcep_MouseDown(sender As Object, e As MouseEventArgs) Handles btnConcep.MouseDown
        ' The copy is taken on every press, so txtClave2 always shows the text txtClave holds at
        ' that moment.
        txtClave2.Visible = True
        txtClave2.Text = txtClave.Text
    End Sub


End Class
