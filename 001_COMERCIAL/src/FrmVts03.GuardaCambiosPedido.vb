' Saves the edits made to the current order and its selected line once BackgroundWorker4
' completes. It compares each edit control with the value held in the grids and writes only what
' differs: the order's customer text and observations, the line's observations, and the customer
' and delivery dates, which need an access key. Each write goes through parameterized
' ClsFuncionesTK.ConsultaParametros, or through SQL text via ICLSManttoTablas.operacion when
' sTipoSistema is "AdminPAQ". Each saved value is then copied into the grids and into
' dttTodosDatos, so the screen and the cached table match what was written. The BackgroundWorker5
' DoWork handler does no data work; it only pauses.
Imports System.ComponentModel
Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

#Region "Transacciones"

    Private Sub BackgroundWorker4_RunWorkerCompleted(ByVal sender As Object,
                                                     ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker4.RunWorkerCompleted

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Try
            ' datCargados at 0 keeps the read-only handling in CellEnter off while this runs. It
            ' returns to 1 only on the normal path, so every Exit Sub below and the Catch leave it
            ' at 0.
            datCargados = 0

            ' bSalir becomes 1 when a date change is saved and its own message should stay. When
            ' both flags are still 0 at the end, message type 4 is shown instead.
            Dim bSalir As Byte = 0
            Dim bCambio As Byte = 0

            If dgvPedidos.Rows.Count > 0 Then

                Dim intIndexPedido As Short

                Dim strCPRODUC15 As String
                Dim bCambiaPedido1, bCambiaPedido2 As Boolean

                intIndexPedido = dgvPedidos.CurrentRow.Index

                ' The order's CIDDOCUM01 is the key for the document update. The parameterized
                ' path converts it with CDec, while the AdminPAQ path concatenates it into the SQL
                ' as text.
                strCPRODUC15 = Trim(CStr(dgvPedidos(dgvPedidos.Columns("CIDDOCUM01").Index, intIndexPedido).Value))
                bCambiaPedido1 = txtPPCliente.Text <> Trim(CStr(dgvPedidos(dgvPedidos.Columns("CTEXTOEX01").Index, intIndexPedido).Value))
                bCambiaPedido2 = txtPObserva.Text <> Trim(CStr(dgvPedidos(dgvPedidos.Columns("COBSERVA01").Index, intIndexPedido).Value))

                If bCambiaPedido1 Or bCambiaPedido2 Then

                    If sTipoSistema <> "AdminPAQ" Then
                        ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CTEXTOEXTRA1 = @p0, COBSERVACIONES = @p1 WHERE CIDDOCUMENTO = @p2", txtPPCliente.Text, txtPObserva.Text, CDec(strCPRODUC15))
                    Else
                        ICLSManttoTablas.operacion("UPDATE MGW10008 SET CTEXTOEX01 = " & LiteralCadena(txtPPCliente.Text) & ", COBSERVA01 = " & LiteralCadena(txtPObserva.Text) & " " &
                                                   "WHERE CIDDOCUM01 = " & strCPRODUC15)
                    End If

                    dgvPedidos(dgvPedidos.Columns("CTEXTOEX01").Index, intIndexPedido).Value = txtPPCliente.Text
                    dgvPedidos(dgvPedidos.Columns("COBSERVA01").Index, intIndexPedido).Value = txtPObserva.Text

                    ' The cached row is found by movement id idMovimG, not by the document id. If
                    ' no row matches, indexing element 0 throws and control goes to the Catch.
                    Dim dttFilaEnc1 As DataRow() = dttTodosDatos.Select("CIDMOVIM01 = " & idMovimG)
                    dttFilaEnc1(0)("CTEXTOEX01") = txtPPCliente.Text
                    dttFilaEnc1(0)("COBSERVA01") = txtPObserva.Text
                    bCambio = 1
                End If
            End If

            ' An empty txtDFechaEnt means no line is loaded, so the whole line section is skipped.
            If txtDFechaEnt.Text <> "" Then

                Dim intIndexPedido, intIndexPartida As Short
                Dim strCodigoPedido As String
                Dim datFechaClienteA As Date
                Dim datFechaClienteN As Date
                Dim bCambiaDetalleO As Boolean
                Dim datFechaEntregaA As Date
                Dim datFechaEntregaN As Date
                Dim bCambiaDetalleF1, bCambiaDetalleF2 As Boolean
                Dim bContinua As Byte

                intIndexPartida = dgvDetallesP.CurrentRow.Index
                intIndexPedido = dgvPedidos.CurrentRow.Index

                bCambiaDetalleO = txtDObserva.Text <> Trim(CStr(dgvDetallesP(dgvDetallesP.Columns("OBSERVAPARTIDA").Index, intIndexPartida).Value))
                If bCambiaDetalleO Then
                    If sTipoSistema <> "AdminPAQ" Then
                        ClsFuncionesTK.ConsultaParametros("UPDATE admMovimientos SET COBSERVAMOV = @p0 WHERE CIDMOVIMIENTO = @p1", txtDObserva.Text, CDec(idMovimG))
                    Else
                        ICLSManttoTablas.operacion("UPDATE MGW10010 SET COBSERVA01 = " & LiteralCadena(txtDObserva.Text) & " " &
                                                   "WHERE CIDMOVIM01 = " & idMovimG)
                    End If

                    dgvDetallesP(dgvDetallesP.Columns("OBSERVAPARTIDA").Index, intIndexPartida).Value = txtDObserva.Text

                    Dim dttFilaEnc1 As DataRow() = dttTodosDatos.Select("CIDMOVIM01 = " & idMovimG)
                    dttFilaEnc1(0)("OBSERVAPARTIDA") = txtDObserva.Text
                End If

                Dim strNumeroClient As String = ""
                ' NUMMOVFC is read so that the authorized update can store it plus one, for
                ' example 2 becomes 3.
                strNumeroClient = Trim(ICLSDevuelveDts.DevuelveValor("NUMMOVFC", "FECHA_CLIENTE", "WHERE CIDMOVIM01 = " & idMovimG, "S"))

                datFechaClienteA = CDate(txtDFechaCli.Text)
                datFechaClienteN = CDate(dtpDFechaCliN.Text)

                bCambiaDetalleF1 = datFechaClienteA <> datFechaClienteN
                If bCambiaDetalleF1 Then
                    ' MsgBox returns 6 for Yes. Answering No leaves the customer date unsaved and
                    ' moves on to the delivery date check.
                    Dim vSeñal As Byte = CByte(MsgBox("¿Desea modificar la fecha del cliente?", MsgBoxStyle.YesNo))
                    If vSeñal = 6 Then ' yes
                        If mskAcceso.Text <> "" Then
                            ' modificar fecha de cliente
                            Dim s As Integer = ICLSLlenaControl.AutorizaProceso(mskAcceso.Text, 3)

                            Select Case s
                                Case 0
                                    If sTipoSistema <> "AdminPAQ" Then
                                        ClsFuncionesTK.ConsultaParametros("UPDATE FECHA_CLIENTE SET CFECHAEX01 = @p0, NUMMOVFC = @p1 WHERE CIDMOVIM01 = @p2", datFechaClienteN, CInt(strNumeroClient) + 1, CDec(idMovimG))
                                    Else
                                        ' The AdminPAQ path writes the date as a {^yyyy/MM/dd}
                                        ' literal inside the SQL text.
                                        ICLSManttoTablas.operacion("UPDATE FECHA_CLIENTE SET CFECHAEX01 = {^" & datFechaClienteN.ToString("yyyy/MM/dd") & "}, NUMMOVFC = " & CInt(strNumeroClient) + 1 &
                                                                   " WHERE CIDMOVIM01 = " & idMovimG)
                                    End If

                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se modificó correctamente la fecha del cliente", 1)
                                    bSalir = 1
                                    txtDFechaCli.Text = datFechaClienteN

                                Case 1
                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El usuario no tiene privilegios para realizar esta acción", 3)
                                    ' Each rejection puts the picker back to the stored date
                                    ' before exiting, so the next attempt starts from the saved
                                    ' value.
                                    dtpDFechaCliN.Text = txtDFechaCli.Text
                                    ICLSLlenaControl.BloqueaControl(Me, 0)
                                    mskAcceso.Focus() : Exit Sub

                                Case 2
                                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Contraseña incorrecta", 2)
                                    dtpDFechaCliN.Text = txtDFechaCli.Text
                                    ICLSLlenaControl.BloqueaControl(Me, 1)
                                    mskAcceso.Focus() : Exit Sub
                            End Select

                        Else
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se necesita clave de acceso", 2)
                            dtpDFechaCliN.Text = txtDFechaCli.Text
                            ICLSLlenaControl.BloqueaControl(Me, 1)
                            mskAcceso.Focus() : Exit Sub
                        End If
                    End If
                End If

                datFechaEntregaA = CDate(txtDFechaEnt.Text)
                datFechaEntregaN = CDate(dtpDFechaEN.Text)

                bCambiaDetalleF2 = datFechaEntregaA <> datFechaEntregaN
                If bCambiaDetalleF2 Then
                    Dim vSeñal As Byte = CByte(MsgBox("¿Desea modificar la fecha de entrega nueva?", MsgBoxStyle.YesNo))
                    If vSeñal = 6 Then ' yes
                        ' modificar fecha de entrega
                        If mskAcceso.Text <> "" Then
                            ' The key is checked against clave in tbl00001tk for
                            ' FrmPrincipal.Susuario over the rutatemp connection. Both branches
                            ' switch back to rutactual before doing anything else.
                            CreaConnection(rutatemp, sTipoSistema)

                            If mskAcceso.Text = Trim(ICLSDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & FrmPrincipal.Susuario, "S")) Then
                                CreaConnection(rutactual, sTipoSistema)
                                bContinua = 0
                                ' The notice carries the order folio, product code, description,
                                ' quantity, and the old and new dates. Its subject is the folio in
                                ' brackets.
                                bContinua = IClsAutomatizacionOffice.EnvioCorreoElectronico(25, "Modificación en la Fecha de Entrega:" &
                                                                                            ControlChars.Cr & "Modificación del Pedido: " &
                                                                                            Trim(CStr(dgvPedidos(dgvPedidos.Columns("folioP").Index, intIndexPedido).Value)) &
                                                                                            ControlChars.Cr & "Código:           " & Trim(CStr(dgvDetallesP(dgvDetallesP.Columns("codigoD").Index, intIndexPartida).Value)) &
                                                                                            ControlChars.Cr & "Descripción:      " & Trim(CStr(dgvDetallesP(dgvDetallesP.Columns("nombreD").Index, intIndexPartida).Value)) &
                                                                                            ControlChars.Cr & "Cantidad:         " & Trim(CStr(dgvDetallesP(dgvDetallesP.Columns("unidD").Index, intIndexPartida).Value)) &
                                                                                            ControlChars.Cr & "Fecha anterior: " & txtDFechaEnt.Text &
                                                                                            ControlChars.Cr & "Fecha nueva:    " & CStr(datFechaEntregaN),
                                                                                            "[Folio: " & Trim(CStr(dgvPedidos.CurrentRow.Cells("folioP").Value)) & "]")
                                ' Only results 0 and 2 produce a message here.
                                Select Case bContinua
                                    Case 0
                                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error durante el envío del mensaje, la operación solicitada no se realizará, favor de intentarlo nuevamente", 2)
                                    Case 2
                                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La operación solicitada no se realizará, no tiene instalado MS Outlook", 2)
                                End Select

                                ' The new delivery date is written to both the movement and
                                ' PLANEA_PRODUCCION, and the line observation is rewritten trimmed
                                ' along with it.
                                If sTipoSistema <> "AdminPAQ" Then
                                    ClsFuncionesTK.ConsultaParametros("UPDATE admMovimientos SET CFECHAEXTRA = @p0, COBSERVAMOV = @p1 WHERE CIDMOVIMIENTO = @p2", datFechaEntregaN, Trim$(txtDObserva.Text), CDec(idMovimG))
                                    ClsFuncionesTK.ConsultaParametros("UPDATE PLANEA_PRODUCCION SET CFECHAEX01 = @p0 WHERE CIDMOVIM01 = @p1", datFechaEntregaN, CDec(idMovimG))
                                Else
                                    ICLSManttoTablas.operacion("UPDATE MGW10010 SET CFECHAEX01 = {^" & datFechaEntregaN.ToString("yyyy/MM/dd") & "}, COBSERVA01 = " & LiteralCadena(Trim$(txtDObserva.Text)) & " WHERE CIDMOVIM01 = " & idMovimG)

                                    ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION SET CFECHAEX01 = {^" & datFechaEntregaN.ToString("yyyy/MM/dd") & "} WHERE CIDMOVIM01 = " & idMovimG)
                                End If

                                ' The grid cell, the text box and the cached row all receive the
                                ' new date, so the next comparison against txtDFechaEnt sees no
                                ' difference.
                                dgvDetallesP(dgvDetallesP.Columns("fechaD").Index, dgvDetallesP.CurrentRow.Index).Value = datFechaEntregaN
                                txtDFechaEnt.Text = CStr(datFechaEntregaN)
                                dgvDetallesP(dgvDetallesP.Columns("OBSERVAPARTIDA").Index, dgvDetallesP.CurrentRow.Index).Value = txtDObserva.Text

                                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se modificó correctamente la fecha de entrega de la partida", 1)
                                bSalir = 1

                                Dim dttFilaEnc1 As DataRow() = dttTodosDatos.Select("CIDMOVIM01 = " & idMovimG)
                                ' The cached CFECHAEX01 is stored as the date's string form.
                                dttFilaEnc1(0)("CFECHAEX01") = datFechaEntregaN.ToString
                                dttFilaEnc1(0)("OBSERVAPARTIDA") = txtDObserva.Text
                            Else
                                CreaConnection(rutactual, sTipoSistema)
                                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Contraseña incorrecta", 2)
                                dtpDFechaEN.Text = txtDFechaEnt.Text
                                ICLSLlenaControl.BloqueaControl(Me, 0)
                                mskAcceso.Focus() : Exit Sub
                            End If
                        Else
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se necesita clave de acceso", 2)
                            dtpDFechaEN.Text = txtDFechaEnt.Text
                            ICLSLlenaControl.BloqueaControl(Me, 1)
                            mskAcceso.Focus() : Exit Sub
                        End If
                    End If
                End If

                ' The key is cleared after every pass through the line section, so each authorized
                ' change needs it typed again.
                mskAcceso.Text = ""

                ' bSalir still 0 here means no date change was saved, so the generic completion
                ' message is shown.
                If bSalir = 0 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 0)
                    bCambio = 1
                End If
            End If

            If bCambio = 0 And bSalir = 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 4)
            End If
            ' This unlock is reached only when no branch exited early.
            ICLSLlenaControl.BloqueaControl(Me, 0)
            datCargados = 1

        Catch ex As Exception
            ' On any error the connection is pointed back at rutactual, because the failure may
            ' have happened while rutatemp was active. The controls are not unlocked here, and
            ' datCargados stays 0.
            CreaConnection(rutactual, sTipoSistema)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The worker shows the wait cursor and sleeps 1600 milliseconds. Its completion handler is
    ''' what restores the cursor.
    ''' </summary>
    Private Sub BackgroundWorker5_DoWork(ByVal sender As System.Object,
                                         ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker5.DoWork
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Threading.Thread.Sleep(1600)
    End Sub

#End Region

End Class
