' Deletes the production order (type OP) shown on the form after the user confirms, and adds
' helpers that center a panel and enable or disable the form's main groups. The delete reads the
' order's status from seguimiento, removes its characteristic, movement and document rows, then
' its tracking and formula rows, and finally clears the form through nuevo().
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            ' Only Yes continues; No and Cancel both just return focus to picMensajes.
            Dim Resp As Boolean = MsgBox("¿Deseas eliminar la orden de producción seleccionada?", vbYesNoCancel) = vbYes
            If Resp = True Then
                ' Val turns non-numeric text into 0 and CLng rounds it, so "12.7" becomes "13" and
                ' the folio is always a whole number.
                Dim vstrFolio As String = CLng(Val(txtFolio.Text)).ToString()
                ' Doubling single quotes keeps the serie inside its quoted SQL literal.
                Dim vstrSerie As String = Replace(Txtserie.Text, "'", "''")
                'Necesitamos ir por el id del documento, para eliminar de la tabla de caracteristicas, el id de la orden de producción

                'REVISAMOS QUE ESTADO TIENE LA ORDEN
                Dim vstrEstado As String = ""
                vstrEstado = iClsDevuelveDts.DevuelveValor("estado", "seguimiento", "WHERE cfolio=" + vstrFolio + " and tipodoc='OP' and serie='" + vstrSerie + "'", "S").Trim

                ' If the lookup returns the text "NULL", nothing is deleted and the form is reset
                ' as if it had succeeded.
                If vstrEstado <> "NULL" Then
                    ' Only statuses below 4 may be deleted; a non-numeric status throws and lands
                    ' in the Catch.
                    If CInt(vstrEstado) < 4 Then
                        Dim vstrIdDocto As String = iClsDevuelveDts.DevuelveValor("iddocto", "transacciodocto", "WHERE concep='OP' and folio=" + vstrFolio + " and serie='" + vstrSerie + "'", "S").Trim
                        ' Characteristics must go first, because they are found through the
                        ' transacciomovi rows deleted next; the join casts idmovi to text
                        ' differently for AdminPAQ.
                        iClsManttoTablas.operacion("delete EC from transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto inner join tblEstrucCaracteristicas EC on " & IIf(sTipoSistema = "AdminPAQ", "str(TM.idmovi,30)", "convert(char,TM.idmovi)") & "=EC.idcodpad where folio=" & vstrFolio & " and concep='OP' and TD.serie='" & vstrSerie & "'")
                        'Ahora si procedemos a eliminar el documento y todo lo relacionado a este
                        iClsManttoTablas.operacion("DELETE FROM transacciomovi WHERE iddocto=" + vstrIdDocto)
                        iClsManttoTablas.operacion("DELETE FROM transacciodocto WHERE iddocto=" + vstrIdDocto)
                        'Ya eliminado el documento mantenemos todo ordenado
                        'eliminar de la tabla seguimiento
                        iClsManttoTablas.operacion("DELETE FROM seguimiento WHERE cfolio=" + vstrFolio + " AND tipodoc='OP' and serie='" + vstrSerie + "'")
                        iClsManttoTablas.operacion("DELETE FROM tblFormulaDocto WHERE folio=" + vstrFolio + " AND tipo='OP' and serie='" + vstrSerie + "'")
                        MsgBox("Transacción realizada con éxito")

                        txtFolio.Text = ""
                        nuevo()
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Lo sentimos no se puede eliminar este documento... Ya entro a la fase de producción!!!", 3)
                        picMensajes.Focus()
                    End If
                Else
                    MsgBox("Transacción realizada con éxito")
                    txtFolio.Text = ""
                    nuevo()
                End If

            Else
                picMensajes.Focus()
            End If
        Catch ex As Exception
            ' Deletes already run before an error are not undone.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Centers the panel in the form, e.g. form width 800 and panel width 300 give X = 250.
    ''' </summary>
    Private Sub ubicaPanel(ByRef pnlDatos As Panel)
        Dim X As Double
        Dim y As Double
        X = Me.Width - pnlDatos.Width
        X = X / 2
        y = Me.Height - pnlDatos.Height
        y = y / 2
        pnlDatos.Location = New Point(X, y)
    End Sub
    ''' <summary>
    ''' Switches the five containers together, so the form is locked or unlocked as one.
    ''' </summary>
    Private Sub EstadoGrp(ByVal estado As Boolean)
        Me.pnlOpciones.Enabled = estado
        Me.pnlMsg.Enabled = estado
        Me.grbEncabezado.Enabled = estado
        Me.grbDetalle.Enabled = estado
        Me.pnlTotales.Enabled = estado
    End Sub

End Class
