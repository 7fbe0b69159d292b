' Handles the credit decision for the loaded order. It first checks that an order and a combo
' value are chosen, then checks the typed password against the user table on a separate
' connection, and then asks whether to authorize. Authorizing either marks the document printed
' and records a credit release per line, or mails the line list and records a materials release
' after fechacli checks arrival dates. Refusing zeroes the document's flags, mails a rejection and
' records the rejection per line. All tracking goes through seguimientos, keyed by the grid rows
' and idDetalle that llenar filled.
Partial Public Class FrmTes01
    Inherits System.Windows.Forms.Form

    Private Sub TstEmbarque_Click(sender As Object, e As EventArgs) Handles TstEmbarque.Click
        Try
            ' An empty folio means llenar never ran, so there is no idDetalle or grid to act on;
            ' only the password box is cleared and nothing is written.
            If (TxtNoPedido.Text = "") Then

                IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "No se puede liberar el pedido, debido a que no se ha cargado ningún documento", 14)
                LblInfo.Focus()
                txtPwd.Text = ""

            Else

                If (CmbTipoDoc.Text = "") Then
                    MsgBox("Debe seleccionar, un motivo de rechazo", MsgBoxStyle.Exclamation)
                    Exit Sub

                End If


                Dim LStrRutaEmpresa As String
                LStrRutaEmpresa = FrmPrincipal.PRutaEmpresa
                Dim sBasetmp As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Mid starts at the 19th character and takes as many characters as the
                    ' zero-based index of the last backslash, so the base name depends on the
                    ' exact shape of the company path.
                    sBasetmp = Mid(LStrRutaEmpresa, 19, LStrRutaEmpresa.LastIndexOf("\"))
                Else
                    sBasetmp = "CompacWAdmin"
                End If

                ' The password table lives in this other base, so the connection is switched here
                ' and must be switched back before any document query.
                OdbConnection.CreaConnection(sBasetmp, OdbConnection.sTipoSistema)
                Dim contraseña As String
                contraseña = IClsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & FrmPrincipal.Usuario, "S")

                ' Switched back before the comparison, so the wrong-password exit and the rest of
                ' the handler both run against the company base.
                OdbConnection.CreaConnection(LStrRutaEmpresa, OdbConnection.sTipoSistema)
                ' Only surrounding spaces of the stored value are trimmed; the typed text is
                ' compared exactly.
                If txtPwd.Text <> contraseña.Trim Then
                    IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "Proporcione la contraseña correcta", 13)
                    txtPwd.Text = ""
                    LblInfo.Focus()
                    Exit Sub
                End If


                Dim resp As Integer
                resp = MsgBox("¿Desea autorizar el crédito?", MsgBoxStyle.YesNo)
                If resp = vbYes Then

                    Dim dblNumLibero As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dblNumLibero = IClsDevuelveDts.DevuelveValor("Cimporte01", "Mgw10008", "WHERE Ciddocum01=" & idDetalle, "S")
                    Else
                        dblNumLibero = IClsDevuelveDts.DevuelveValor("CIMPORTEEXTRA1", "admDocumentos", "WHERE CIDDOCUMENTO=" & idDetalle, "S")
                    End If
                    ' A stored value of exactly 1 takes the direct credit release; any other
                    ' number goes to the materials path.
                    If CDbl(dblNumLibero) = 1 Then

                        For i As Integer = 0 To Me.DgvPedidos.RowCount - 1
                            If DgvPedidos(0, i).Value <> "" Then
                                ' The 1-based row number is the partida key seguimientos writes,
                                ' and "0" goes into its SQL as an unquoted observation.
                                seguimientos("LIBERADO CRÉDITO ", "0", i + 1)
                            End If
                        Next
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1 WHERE Ciddocum01=" & idDetalle)
                        Else
                            IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDDOCUMENTO=" & idDetalle)
                        End If

                        Limpia()
                    Else

                        Dim cResp As Byte = 2
                        Dim fcAsunto As String = "El pedido: " & Me.TxtNoPedido.Text & " Se envió al área de explosión de materiales" & ControlChars.Cr
                        ' Lines are padded and cut to fixed widths, code 25 and description 35
                        ' characters, so a code AB becomes AB plus 23 spaces and the columns line
                        ' up.
                        fcAsunto = fcAsunto & "Código" & Space(19) & "Descripción" & Space(16) & "Cantidad" & ControlChars.Cr
                        For i As Integer = 0 To Me.DgvPedidos.RowCount - 1
                            If DgvPedidos(0, i).Value <> "" Then fcAsunto = fcAsunto & Mid(Trim(DgvPedidos(0, i).Value) & Space(25), 1, 25) & Mid(Trim(DgvPedidos(2, i).Value) & Space(35), 1, 35) & Space(5) & DgvPedidos(3, i).Value & ControlChars.Cr
                        Next i

                        cResp = IClsAutomatizacionOffice.EnvioCorreoElectronico("compras@empresa.example", fcAsunto, TxtNoPedido.Text)

                        ' 0 is success and 2 means no mail client; any other nonzero code is
                        ' reported as a send error, and the tracking below is written either way.
                        If cResp <> 0 Then
                            If cResp <> 2 Then
                                IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "Error al enviar el correo eléctronico", 5)
                            Else
                                IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "La operación solicitada, no se realizará ya que esta computadora no tiene instalado MS Outlook", 10)
                            End If
                        End If

                        ' fechacli returns 10 only when its check is off or no line was flagged;
                        ' on 30 or 50 this path records the release but exits without clearing the
                        ' form or disabling the password box.
                        If (fechacli() <> 10) Then

                            For i As Integer = 0 To Me.DgvPedidos.RowCount - 1
                                If DgvPedidos(4, i).Value <> "" Then
                                    seguimientos("LIBERADO MATERIALES", Str(CmbTipoDoc.SelectedValue), i + 1)
                                End If
                            Next
                            Exit Sub
                        Else

                            For i As Integer = 0 To Me.DgvPedidos.RowCount - 1
                                If DgvPedidos(6, i).Value <> "" Then
                                    seguimientos("LIBERADO MATERIALES", Str(CmbTipoDoc.SelectedValue), i + 1)
                                End If
                            Next
                        End If
                        Call Limpia()
                    End If
                ElseIf resp = vbNo Then

                    Dim fcAsunto As String
                    Dim cResp As Byte = 0
                    fcAsunto = "El pedido: " & Me.TxtNoPedido.Text & " ha sido rechazado "
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Resetting the amount to 0 means a later authorization of this document
                        ' takes the materials path until the amount is 1 again.
                        IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimporte01=0 WHERE Ciddocum01=" & idDetalle)
                        IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=0 WHERE Ciddocum01=" & idDetalle)
                    Else
                        IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPORTEEXTRA1=0 WHERE CIDDOCUMENTO=" & idDetalle)
                        IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=0 WHERE CIDDOCUMENTO=" & idDetalle)
                    End If

                    cResp = IClsAutomatizacionOffice.EnvioCorreoElectronico("creditos@empresa.example", fcAsunto, TxtNoPedido.Text)

                    ' Only codes 1 and 2 show a message here; other nonzero codes show nothing.
                    If cResp = 1 Then

                        IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "Error al enviar el correo eléctronico", 13)
                    ElseIf cResp = 2 Then
                        IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 14)
                    End If


                    For i As Integer = 0 To Me.DgvPedidos.RowCount - 1
                        If DgvPedidos(2, i).Value <> "" Then
                            seguimientos("CRÉDITO RECHAZADO", Str(CmbTipoDoc.SelectedValue), i + 1)
                        End If
                    Next
                    MsgBox("El crédito del pedido: " & Me.TxtNoPedido.Text & " ha sido rechazado", MsgBoxStyle.Information)

                    Limpia()
                End If
            End If

            ' Reached only by paths that did not exit early, so the reason, password and fechacli
            ' exits leave the box as it was.
            txtPwd.Enabled = False
        Catch ex As Exception
            ' A failure stops the handler where it is, so tracking rows and updates written before
            ' it stay.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
