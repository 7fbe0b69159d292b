' Manages an order document on the order form: cancelling it through the SDK, reading its tracking
' status, and sending it to shipping. `cancelar` first confirms in the database that the folio
' exists and checks the password against `claveUser`. It then builds `LlaveDocto`, locates the
' document with the SDK and cancels it. After that it writes a tracking entry for each filled grid
' row and loads the next folio. The shipping handler runs the same password check plus the
' `exisProd` and `factor` checks. It then picks the credit-exceeded path or the normal shipping
' path, records tracking, marks the document printed, and refreshes `LblEdo`.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub cancelar()

        Dim INumError As Int32
        Dim enc As New System.Text.UTF8Encoding()

        Dim sSerie As String
        Dim sTipo As String
        sTipo = "2"
        Dim sSQL1 As String

        ' The table and column names depend on `OdbConnection.sTipoSistema`. `Val` takes the
        ' leading number of the folio text, or 0, and `Str` adds a leading space, so "15abc"
        ' becomes " 15".
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            sSQL1 = IClsDevuelveDts.DevuelveValor("Cfolio", "Mgw10008", "WHERE cidconce01=2 and Cfolio=" + Str(Val(txtFolio.Text)), "S").Trim
        Else
            sSQL1 = IClsDevuelveDts.DevuelveValor("Cfolio", "admDocumentos", "WHERE CIDCONCEPTODOCUMENTO=2 and Cfolio=" + Str(Val(txtFolio.Text)), "S").Trim
        End If
        ' The code treats the string "NULL" from `DevuelveValor` as "no order with this folio".
        If sSQL1 <> "NULL" Then

            If txtPwd.Text = claveUser Then
                If MsgBox("" & ChrW(161) & "Verifique si el motivo de cancelación del pedido es el correcto! " & vbCr & "¿Desea continuar? Si elige Sí, ya no se podrán realizar modificaciones al documento ", vbYesNo + vbDefaultButton2) = vbYes Then

                    sSerie = Txtserie.Text

                    ' `ReDim` to `Length` makes one more element than there are characters. For
                    ' example, "2" gives a 2-byte array whose last byte stays zero after the text
                    ' is encoded into it.
                    ReDim LlaveDocto.aCodConcepto(sTipo.Length)
                    ReDim LlaveDocto.aSerie(sSerie.Length)

                    enc.GetBytes(sTipo, 0, sTipo.Length, LlaveDocto.aCodConcepto, 0)
                    enc.GetBytes(sSerie, 0, sSerie.Length, LlaveDocto.aSerie, 0)

                    LlaveDocto.aFolio = txtFolio.Text

                    ' The search must run first, because `fCancelaDocumento` takes no key and acts
                    ' on the document the search positioned. Any nonzero result stops here.
                    INumError = SDK_ADMW.fBuscaDocumento(LlaveDocto)

                    If INumError = 0 Then

                        INumError = SDK_ADMW.fCancelaDocumento()

                        ' Only a positive code is treated as a failure. Zero or a negative value
                        ' is reported as a successful cancellation.
                        If INumError > 0 Then
                            MensajeError(INumError)
                            Return
                        Else
                            MsgBox("El pedido se canceló correctamente", MsgBoxStyle.Information)
                        End If
                    Else
                        MensajeError(INumError)
                        Return
                    End If

                    ' Rows whose first cell is empty are skipped. The tracking call receives the
                    ' 1-based row number and the reason selected in `CmbMotivo`.
                    For i = 0 To DgvPedidos.RowCount - 1
                        If DgvPedidos.Item(0, i).Value <> "" Then
                            seguimientos(0, CmbMotivo.SelectedValue, i + 1)
                        End If
                    Next

                    ' After clearing the form, the next folio for concept "2" is loaded so the
                    ' form is ready for a new order.
                    limpiar()
                    Dim idFol As Long
                    idFol = iClsFuncionesSDK.obtenFolio("2")
                    txtFolio.Text = idFol
                    txtPwd.Text = ""
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 2)
                txtPwd.Text = ""
                LblInfo.Focus()
            End If

        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido que intenta cancelar no existe", 0)
        End If


    End Sub


    ''' <summary>
    ''' Reads `Estado` from `seguimiento` for this folio and document type 'P'. The string result is
    ''' converted implicitly to `Integer` on return.
    ''' </summary>
    Public Function verificarEstado() As Integer
        Return IClsDevuelveDts.DevuelveValor("Estado", "seguimiento", "WHERE Cfolio=" + Str(Val(txtFolio.Text)) + " and tipodoc='P'", "S")
    End Function

    Private Sub tsbEmbarque_Click(sender As Object, e As EventArgs) Handles tsbEmbarque.Click

        Try

            ' `And` evaluates both operands. The grid must have rows before row 0 is read below.
            If TxtCodigo.Text <> "" And DgvPedidos.RowCount > 0 Then

                ' `RowCount` is at least 1 here, so `Item(0, 0)` exists. A single row with an
                ' empty first cell counts as an empty order.
                If DgvPedidos.RowCount = 1 And DgvPedidos.Item(0, 0).Value = "" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay movimientos para Embarcar", 5)
                    txtPwd.Text = ""
                    picMensajes.Focus()
                    Return
                End If

                ' Shipping proceeds only when `estado` is 0, 1 or 2. Any other value reports that
                ' the order is outside this area.
                If estado = 0 Or estado = 1 Or estado = 2 Then
                    If txtPwd.Text = claveUser Then

                        ' `exisProd` and `factor` both abort with 0. Any message for that case
                        ' comes from inside those checks.
                        If exisProd() = 0 Then
                            Return
                        End If

                        If factor() = 0 Then
                            Return
                        End If

                        Dim sCliente As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sCliente = IClsDevuelveDts.DevuelveValor("CBANEXCE01", "Mgw10002", "WHERE Cidclien01=" + idCliente, "S")
                        Else
                            sCliente = IClsDevuelveDts.DevuelveValor("CBANEXCEDERCREDITO", "admClientes", "WHERE CIDCLIENTEPROVEEDOR=" + idCliente, "S")
                        End If


                        ' `sCliente` is a string compared with 0, so it is converted to a number
                        ' first. The blocked path runs only when `verificaCredito` returns 1 and
                        ' the customer's override flag reads 0.
                        If verificaCredito() = 1 And sCliente = 0 Then
                            Dim rtrn As Byte = 0
                            rtrn = IClsAutomatizacionOffice.EnvioCorreoElectronico(1, "El pedido: " & txtFolio.Text & " no se embarco, debido a que " & vbCr & "el cliente: " & TxtNombre.Text & vbCr & "ha excedido su límite de crédito ", txtFolio.Text)
                            ' A failed email does not stop the flow. A return of 2 gets the
                            ' Outlook message, and any other nonzero value gets the generic error.
                            If rtrn <> 0 Then
                                If rtrn = 2 Then
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 0)
                                Else
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Error al enviar el correo eléctronico", 0)
                                End If
                            End If

                            ' Tracking code 2 is written for the blocked case, and code 1 below
                            ' for a normal shipment. Both are written for each non-empty row.
                            For i = 0 To DgvPedidos.RowCount - 1
                                If DgvPedidos.Item(0, i).Value <> "" Then
                                    seguimientos(2, "0", i + 1)
                                End If
                            Next
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The inner lookup finds the document id using concept 2. The
                                ' normal path below uses `iIdConcep` instead.
                                IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1,Cimporte01=1 WHERE Ciddocum01=" + IClsDevuelveDts.DevuelveValor("Ciddocum01", "MGW10008", "WHERE Cfolio=" + Str(Val(txtFolio.Text)) + " And cidconce01=2", "S"))
                            Else
                                IClsManttoTablas.operacion("UPDATE admDocumentos SET Cimpreso=1,CIMPORTEEXTRA1=1 WHERE CIDDOCUMENTO=" + IClsDevuelveDts.DevuelveValor("ciddocumento", "admDocumentos", "WHERE Cfolio=" + Str(Val(txtFolio.Text)) + " And cidconceptodocumento =2", "S"))
                            End If

                            MsgBox("El cliente ha excedido su límite de crédito", MsgBoxStyle.Information)

                            botones(1, 1, 0, 0, 0, 1, 1, 0)
                        Else
                            Dim rtrn As Byte = 0
                            rtrn = IClsAutomatizacionOffice.EnvioCorreoElectronico(2, "El pedido: " & txtFolio.Text & vbCr & "se encuentra en el área de embarques ", txtFolio.Text)
                            If rtrn <> 0 Then
                                If rtrn = 2 Then
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 0)
                                Else
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Error al enviar el correo eléctronico", 0)
                                End If
                            End If

                            For i = 0 To DgvPedidos.RowCount - 1
                                If DgvPedidos.Item(0, i).Value <> "" Then
                                    seguimientos(1, "0", i + 1)
                                End If
                            Next

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1,Cimporte01=1 WHERE Ciddocum01=" + IClsDevuelveDts.DevuelveValor("Ciddocum01", "MGW10008", "WHERE Cfolio=" + Str(Val(txtFolio.Text)) + " And cidconce01=" & iIdConcep, "S"))
                            Else
                                IClsManttoTablas.operacion("UPDATE admDocumentos SET Cimpreso=1,CIMPORTEEXTRA1=1 WHERE CIDDOCUMENTO=" + IClsDevuelveDts.DevuelveValor("CIDDOCUMENTO", "admDocumentos", "WHERE Cfolio=" + Str(Val(txtFolio.Text)) + " And CIDCONCEPTODOCUMENTO=" & iIdConcep, "S"))
                            End If

                            ' The button state differs from the blocked path, which leaves more
                            ' buttons enabled so the user can act on the order.
                            botones(0, 0, 0, 0, 0, 0, 0, 1)
                        End If


                        Dim dt As DataTable
                        ' The join links `seguimiento.Estado` to `tblconceptostk.Ident`, so the
                        ' first column is the status code for the order's current state.
                        dt = IClsDevuelveDts.DevuelveDTS("E.Clave,S.Estado,S.Etiquetas,S.Agrupa_lot,S.Observacio", "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado ", "WHERE Cfolio=" + Str(Val(txtFolio.Text)) & "AND E.ctipodoc=10 and tipodoc='P'", 0).Tables(0)

                        ' If no row matches, `LblEdo` keeps its previous text.
                        If dt.Rows.Count > 0 Then
                            LblEdo.Text = Trim(dt.Rows(0)(0))
                        End If

                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 2)
                        LblInfo.Focus()
                        txtPwd.Text = ""
                    End If
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no se encuentra en el área de responsabilidad", 0)
                    LblInfo.Focus()
                    txtPwd.Text = ""
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha cargado un pedido", 0)
                LblInfo.Focus()
                txtPwd.Text = ""
            End If
            ' This runs on every path that does not return early, so the password field is cleared
            ' after each attempt.
            txtPwd.Text = ""
        Catch ex As Exception
            ' Any exception from the database, SDK or email steps is shown as a plain message box,
            ' and the remaining steps are skipped.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
