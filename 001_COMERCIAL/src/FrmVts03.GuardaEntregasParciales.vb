' Saves the partial deliveries edited in dgvEntregasP into LOG_ENTREGAS_PARCIALES once
' BackgroundWorker5 finishes. When the grid is empty, the deleted rows that have a nonzero ident
' are listed in an e-mail and removed from the log by ident, and the movement's flag field is
' reset to 0. Otherwise the quantities are checked against the pending amount plus or minus
' porcentaje and a listing is e-mailed. Then deleted, added and unshipped rows are deleted,
' inserted or updated, each write taking a parameterized or an inline form chosen by sTipoSistema.
' Finally CargarEntregasP reloads the table and datCargados is set back to 1.
Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

#Region "Variables"
    '*** Controles ***

    '*** Clases ***

#End Region

    ''' <summary>
    ''' Runs as the worker's completion handler on the form's thread, so it reads the current rows
    ''' of dgvDetallesP and dgvPedidos directly; they supply the item code, description and folio
    ''' used in every message.
    ''' </summary>
    Private Sub BackgroundWorker5_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker5.RunWorkerCompleted
        Try
            ' An empty grid means every partial delivery of the detail was removed, so this branch
            ' only processes deletions.
            If dgvEntregasP.Rows.Count = 0 Then
                Dim strMensajeEliminados As String = ""
                Dim strIdentEliminado As String = ""
                For Each _fila As DataRow In dttDatosEntregasP.Rows
                    If _fila.RowState = DataRowState.Deleted Then
                        ' Fields of a Deleted row cannot be read, so the deletion is undone to
                        ' reach the original values and redone by the Delete call below; the row
                        ' ends the loop still marked Deleted.
                        _fila.RejectChanges()

                        ' Rows with ident 0 are neither mentioned in the mail nor deleted from the
                        ' log.
                        If _fila.Item("ident") <> 0 Then
                            strMensajeEliminados = strMensajeEliminados & vbCr & "Se eliminó la Entrega Parcial: " & vbCr & _
                                "Código:           " & Trim(dgvDetallesP.CurrentRow.Cells("codigoD").Value) & vbCr & _
                                "Descripción:      " & Trim(dgvDetallesP.CurrentRow.Cells("nombreD").Value) & vbCr & _
                                "Cantidad:         " & _fila.Item("CANTIDAD") & ControlChars.Lf & _
                                "Fecha de Entrega: " & _fila.Item("FECHANUE") & ControlChars.Cr

                            ' Each ident is followed by a comma, so two rows build "12,15,".
                            strIdentEliminado = strIdentEliminado & _fila.Item("ident") & ","
                        End If
                        _fila.Delete()
                    End If
                Next
                ' Splitting "12,15," gives {"12","15",""}; the DELETE loop stops at Length - 2, so
                ' the trailing empty element is never used.
                Dim strElimArray() = strIdentEliminado.Split(",")

                If strMensajeEliminados <> "" Then
                    '*** Envíar correo electrónico 
                    Dim varEEC As Byte = 0
                    '*** EnvioCorreoElectronico
                    varEEC = IClsAutomatizacionOffice.EnvioCorreoElectronico(0, strMensajeEliminados, "[Folio: " & Trim(dgvPedidos.CurrentRow.Cells("folioP").Value) & "]")
                    ' Code 0 shows nothing; codes 1 and 2 only show a message.
                    Select Case varEEC
                        Case 0
                        Case 1
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error durante el envío del mensaje, la operación solicitada no se realizará, favor de intentarlo nuevamente", 10)
                        Case 2
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La operación solicitada no se realizará ya que no tiene instalado MS Outlook", 3)
                    End Select
                    '/*** EnvioCorreoElectronico

                    '*** Elimina las entregas parciales que se modificaron o eliminaron antes de salir
                    For indS = 0 To strElimArray.Length - 2
                        ICLSManttoTablas.operacion("DELETE FROM LOG_ENTREGAS_PARCIALES WHERE ident = " & strElimArray(indS))
                    Next
                End If

                ' With no partial deliveries left, movement idMovimG gets its flag field set to 0,
                ' the opposite of the 1 written when a delivery is inserted; sTipoSistema decides
                ' the table and column.
                If sTipoSistema <> "AdminPAQ" Then
                    ClsFuncionesTK.ConsultaParametros("UPDATE admMovimientos SET CIMPORTEEXTRA2 = 0 WHERE CIDMOVIMIENTO = @p0", CDec(idMovimG))
                Else
                    ICLSManttoTablas.operacion("UPDATE MGW10010 SET cimporte02 = 0 WHERE CIDMOVIM01 = " & idMovimG)
                End If
            Else
                ' Every row is checked first, so nothing is mailed or written unless each
                ' remaining quantity is positive and the total falls inside the allowed range.
                Dim totalC As Decimal = 0

                Dim contSiguiente As Integer = 2000
                For Each _fila As DataRow In dttDatosEntregasP.Rows
                    If _fila.RowState <> DataRowState.Deleted Then
                        ' A zero or negative quantity stops the whole save before anything is sent
                        ' or written.
                        If CDec(_fila.Item("cantidad").ToString) > 0 Then
                            totalC += _fila.Item("cantidad")
                        Else
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La cantidad parcial no puede ser cero", 11)
                            ICLSLlenaControl.BloqueaControl(Me, False)
                            dgvEntregasP.Focus()
                            ' datCargados stays 0, so the selection handlers of both grids ignore
                            ' changes until it is set to 1 again; Exit Sub also skips the unlock
                            ' after End Try, which is why BloqueaControl is called here.
                            datCargados = 0
                            Exit Sub
                        End If

                        '*** Fecha consecutiva
                        contSiguiente += 100
                    End If
                Next

                ' txtDCantSur holds the pending quantity from VerificarPSurtir, and porcentaje is
                ' a fraction set by MostrarDatosDetalle: with 100 pending and porcentaje 0.05,
                ' totals from 95 to 105 pass, while 94 or 106 is rejected.
                Dim decTCli As Decimal = txtDCantSur.Text
                Dim decMin As Decimal = decTCli - (decTCli * porcentaje)
                Dim decMax As Decimal = decTCli + (decTCli * porcentaje)

                If totalC < decMin Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El total de unidades parciales no puede ser menor que lo solicitado por el cliente", 9)
                    ICLSLlenaControl.BloqueaControl(Me, False)
                    ' Unlike the zero-quantity exit, these exits set datCargados back to 1 so
                    ' editing can continue.
                    datCargados = 1
                    Exit Sub
                End If

                If totalC > decMax Then
                    ' The percentage is shown as a whole number: porcentaje 0.05 appears as 5%.
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El total de unidades parciales no puede ser mayor que lo solicitado por el cliente más el " & Convert.ToInt32((porcentaje * 100)) & "%", 15)
                    ICLSLlenaControl.BloqueaControl(Me, False)
                    datCargados = 1
                    Exit Sub
                End If

                ' Server time is read once, so every row inserted in this pass gets the same
                ' LOGACT.
                Dim fechaServer As DateTime = ICLSLlenaControl.FechaServer

                '****** AQUI GUARDO TODO PARA EL LOG *******
                Dim strIdDoc As String = ""
                ' These hold the values of the row being processed so that the insert and update
                ' forms all use the same fields; only rows that are not deleted fill them.
                Dim strIdMov As String = ""
                Dim strFPedido As String = ""
                Dim strCodigoC As String = ""
                Dim strNombreC As String = ""
                Dim dttFAnt As Date
                Dim dttFNvo As Date
                Dim strCantidad As String = ""
                Dim strPAnt As String = ""
                Dim strPNvo As String = ""
                Dim strObserva As String = ""
                Dim dttFDef As Date
                Dim strCantR As String = ""

                '*** Envíar correo electrónico 
                Dim varEEC As Byte = 0
                ' Added rows and rows whose embarque is 0 are appended, each with the code and
                ' description of the current detail row.
                Dim strMsj As String = "Listado de Entregas Parciales:"
                For Each _fila As DataRow In dttDatosEntregasP.Rows
                    If _fila.RowState = DataRowState.Added Then
                        strMsj = strMsj & vbCr & "Código:           " & Trim(dgvDetallesP.CurrentRow.Cells("codigoD").Value) & vbCr & _
                            "Descripción:      " & Trim(dgvDetallesP.CurrentRow.Cells("nombreD").Value) & vbCr & _
                            "Cantidad:         " & _fila.Item("CANTIDAD") & ControlChars.Lf & _
                            "Fecha de Entrega: " & _fila.Item("FECHANUE") & ControlChars.Cr
                    End If
                    If _fila.RowState <> DataRowState.Deleted Then
                        If _fila.Item("embarque") = 0 Then
                            strMsj = strMsj & vbCr & "Código:           " & Trim(dgvDetallesP.CurrentRow.Cells("codigoD").Value) & vbCr & _
                                "Descripción:      " & Trim(dgvDetallesP.CurrentRow.Cells("nombreD").Value) & vbCr & _
                                "Cantidad:         " & _fila.Item("CANTIDAD") & ControlChars.Lf & _
                                "Fecha de Entrega: " & _fila.Item("FECHANUE") & ControlChars.Cr
                        End If
                    End If
                Next

                If strMsj <> "" Then
                    ' The folio of the current order row goes in the subject, inside brackets.
                    varEEC = CByte(IClsAutomatizacionOffice.EnvioCorreoElectronico(0, strMsj, "[Folio: " & Trim(dgvPedidos.CurrentRow.Cells("folioP").Value) & "]"))
                    Select Case varEEC
                        Case 0
                        Case 1
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error durante el envío del mensaje, la operación solicitada no se realizará, favor de intentarlo nuevamente", 10)
                        Case 2
                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La operación solicitada no se realizará, no tiene instalado MS Outlook", 3)
                    End Select

                    ' For each row the order is: deleted rows leave the log, added rows are
                    ' inserted, then rows with embarque 0 are updated.
                    For Each _fila As DataRow In dttDatosEntregasP.Rows
                        If _fila.RowState = DataRowState.Deleted Then
                            ' Undone only to read ident, then deleted again.
                            _fila.RejectChanges()

                            If _fila.Item("ident") <> 0 Then
                                ICLSManttoTablas.operacion("DELETE FROM LOG_ENTREGAS_PARCIALES WHERE ident = " & Trim(_fila.Item("ident")))
                            End If
                            _fila.Delete()
                        Else
                            ' Values are copied as strings and converted back with CDec for the
                            ' parameterized statements; a DBNull in any of these fields makes the
                            ' assignment throw, and the Catch then shows the message.
                            strIdDoc = _fila.Item("IDDOC")
                            strIdMov = _fila.Item("IDMOV")
                            strFPedido = _fila.Item("FPEDIDO")
                            strCodigoC = _fila.Item("CODIGOC")
                            strNombreC = _fila.Item("NOMBREC")
                            dttFAnt = _fila.Item("FECHAANT")
                            dttFNvo = _fila.Item("FECHANUE")
                            strCantidad = _fila.Item("CANTIDAD")
                            strPAnt = _fila.Item("PRECIOANT")
                            strPNvo = _fila.Item("PRECIONVO")
                            strObserva = _fila.Item("OBSERVA")
                            dttFDef = _fila.Item("FECHAR")
                            strCantR = _fila.Item("CANTIDADR")
                        End If

                        '*** Inserta en el log de entregas parciales
                        If _fila.RowState = DataRowState.Added AndAlso sTipoSistema <> "AdminPAQ" Then
                            ClsFuncionesTK.ConsultaParametros("INSERT INTO LOG_ENTREGAS_PARCIALES (IDDOC, IDMOV, FPEDIDO, CODIGOC, NOMBREC, FECHAANT, FECHANUE, CANTIDAD, LOGACT, PRECIOANT, PRECIONVO, OBSERVA, embarque, cantidadr, fechar) " & _
                                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, 0, @p12, @p13)", CDec(strIdDoc), CDec(strIdMov), CDec(strFPedido), strCodigoC, strNombreC, dttFAnt, dttFNvo, CDec(strCantidad), fechaServer, CDec(strPAnt), CDec(strPNvo), strObserva, CDec(strCantR), dttFDef)
                            ICLSManttoTablas.mtoSeguimientoLog(strFPedido, 7, 3, 0, "", ".F.", ".F.", "", "", 0)
                            ClsFuncionesTK.ConsultaParametros("UPDATE admMovimientos SET CIMPORTEEXTRA2 = 1 WHERE CIDMOVIMIENTO = @p0", CDec(idMovimG))
                        ElseIf _fila.RowState = DataRowState.Added Then
                            ' Inline path: text passes through LiteralCadena, dates are written as
                            ' {^yyyy/MM/dd} literals (LOGACT with time), and numbers are inserted
                            ' as the strings copied above.
                            ICLSManttoTablas.operacion("INSERT INTO LOG_ENTREGAS_PARCIALES " & _
                                "(IDDOC, IDMOV, FPEDIDO, CODIGOC, NOMBREC, FECHAANT, FECHANUE, CANTIDAD, LOGACT, " & _
                                "PRECIOANT, PRECIONVO, OBSERVA, embarque, cantidadr, fechar) " & _
                                "value(" & _
                                "" & strIdDoc & "," & _
                                "" & strIdMov & "," & _
                                "" & strFPedido & "," & _
                                "" & LiteralCadena(strCodigoC) & "," & _
                                "" & LiteralCadena(strNombreC) & ",{^" & _
                                "" & dttFAnt.ToString("yyyy/MM/dd") & "},{^" & _
                                "" & dttFNvo.ToString("yyyy/MM/dd") & "}," & _
                                "" & strCantidad & ",{^" & _
                                "" & fechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}," & _
                                "" & strPAnt & _
                                "," & strPNvo & ", " & _
                                "" & LiteralCadena(strObserva) & ", 0," & _
                                "" & strCantR & ",{^" & _
                                "" & dttFDef.ToString("yyyy/MM/dd") & "})")

                            ICLSManttoTablas.mtoSeguimientoLog(strFPedido, 7, 3, 0, "", ".F.", ".F.", "", "", "Entregas parciales")
                            ' Same flag as the other path, stored in MGW10010.cimporte02.
                            ICLSManttoTablas.operacion("UPDATE MGW10010 SET cimporte02 = 1 WHERE CIDMOVIM01 = " & idMovimG)
                        End If

                        '*** UPDATE
                        If _fila.RowState <> DataRowState.Deleted Then
                            '*** Modifica fechas en el log de entregas parciales
                            If _fila.Item("embarque") = 0 AndAlso sTipoSistema <> "AdminPAQ" Then
                                ClsFuncionesTK.ConsultaParametros("UPDATE LOG_ENTREGAS_PARCIALES SET FECHANUE = @p0, CANTIDAD = @p1, OBSERVA = @p2, cantidadr = @p3, fechar = @p4 WHERE ident = @p5", dttFNvo, CDec(strCantidad), strObserva, CDec(strCantR), dttFDef, CInt(_fila.Item("ident")))
                            ElseIf _fila.Item("embarque") = 0 Then
                                ICLSManttoTablas.operacion("UPDATE LOG_ENTREGAS_PARCIALES SET FECHANUE = {^" & dttFNvo.ToString("yyyy/MM/dd") & "}, " & _
                                    "CANTIDAD = " & strCantidad & ", " & _
                                    "OBSERVA = " & LiteralCadena(strObserva) & ", " & _
                                    "cantidadr = " & strCantR & ", " & _
                                    "fechar = {^" & dttFDef.ToString("yyyy/MM/dd") & "} WHERE ident = " & Trim(_fila.Item("ident")))
                            End If

                        End If
                    Next
                End If
                '/*** Envíar correo electrónico 
            End If

            ' Reloading from the log discards the row states left in the table, including the
            ' Deleted rows.
            CargarEntregasP()
            dgvEntregasP.DataSource = dttDatosEntregasP
            datCargados = 1
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 5)
        Catch ex As Exception
            ' After an exception the two lines below still unlock the form and set datCargados to
            ' 1, whereas the early Exit Sub paths skip them.
            MessageBox.Show(ex.Message)
        End Try
        ICLSLlenaControl.BloqueaControl(Me, False)
        datCargados = 1
    End Sub

    ''' <summary>
    ''' Builds a quoted text literal for the inline SQL: Nothing gives '' and each apostrophe is
    ''' split out as CHR(39), so it's becomes 'it'+CHR(39)+'s'.
    ''' </summary>
    Private Function LiteralCadena(ByVal valor As String) As String
        If valor Is Nothing Then Return "''"
        Return "'" & valor.Replace("'", "'+CHR(39)+'") & "'"
    End Function

End Class
