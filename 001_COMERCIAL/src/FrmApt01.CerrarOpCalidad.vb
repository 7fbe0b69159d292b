' Closes production orders and runs the quality authorization that loads stock entries. Without a
' password, the close button builds a request message with the parent order's planned and entered
' totals. With a password authorized for process 1006, it marks the selected product's rows and
' then their sub-components closed, and reloads the order list. In both cases a non-empty message
' is mailed at the end. The quality panel authorizes process 1001 and then calls cargar, which
' runs between iniciaSDK and terminaSDK. Every query is written twice: the AdminPAQ form uses
' ALLTRIM, IIF, .F. and {^yyyy/MM/dd} dates, and the other form uses RTRIM/LTRIM, CASE, 0 and
' yyyyMMdd text.
Imports System.Data.SqlClient
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"


#End Region

    ''' <summary>
    ''' The order combo and product must both have text. msg is filled either by the no-password
    ''' request or by the under-produced notice after an authorized close, and the mail step after
    ''' the branch sends whichever one was set.
    ''' </summary>
    Private Sub tsbCerrarOp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCerrarOp.Click
        Try
            ' strMensajeVentana holds the mail result. 0 shows the Outlook message, 6 shows the
            ' send-error message, and any other non-zero value shows nothing.
            Dim resultado As Integer, strMensajeVentana As Byte
            Dim msg As String
            msg = Nothing
            If CmbOrdPro.Text <> "" And TxtProd.Text <> "" Then
                If txtPwd.Text = "" Then
                    ' The WHERE rebuilds the combo text from order number, folio, "->" and
                    ' document type; order 15, folio "A", type "P" gives "15A->P". Padre='0' picks
                    ' the top-level row, and quotes in the combo text are doubled.
                    Dim planeadoPadre = iclsDevuelveDts.DevuelveValor("producir", "planea_produccion",
                                                                      "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) = '" & CmbOrdPro.Text.Replace("'", "''") & "' AND Padre='0'", "S")

                    Dim entradaPadre = iclsDevuelveDts.DevuelveValor("ent_prod", "planea_produccion",
                                                                      "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) = '" & CmbOrdPro.Text.Replace("'", "''") & "' AND Padre='0'", "S")

                    Dim UsuarioSol = FrmPrincipal.SNomusuario

                    ' This branch only builds the request text that is mailed below; no row is
                    ' closed without a password.
                    msg = "La orden de produccion: " & CmbOrdPro.Text & " del componente " & TxtProd.Text & " se requiere una autorizacion especial para cerrar" & vbCr & "Planeado: " & planeadoPadre & vbCr & "Total Ingresado: " & entradaPadre & vbCr & "Usuario: " & UsuarioSol
                    MsgBox(msg, MsgBoxStyle.Information)
                    PicMsg.Focus()
                Else
                    ' A result of 1 closes the order, 2 reports missing privileges, and any other
                    ' value reports a wrong password.
                    resultado = iclsLlenaControl.AutorizaProceso(txtPwd.Text, 1006)

                    If resultado = 1 Then
                        'Sistema administrativo
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            'Reviso si el Planeado se termino  
                            Dim planea__padre_cerrar = iclsDevuelveDts.DevuelveValor("IIF(ent_prod < producir,1,0) as cerrar", "planea_produccion ", "WHERE ALLTRIM(STR(orden)) + ALLTRIM(folio + '->' + tipodoc) = '" & CmbOrdPro.Text & "' AND idprodu01=" & idprod, "S")

                            ' cerrar is 1 when ent_prod is below producir for this product's row.
                            ' Such a result only builds a notice for the mail step; the close
                            ' still goes ahead.
                            If planea__padre_cerrar = True Then
                                Dim planeadoPadre = iclsDevuelveDts.DevuelveValor("producir", "planea_produccion",
                                                                                  "WHERE ALLTRIM(STR(orden)) + ALLTRIM(folio + '->' + tipodoc) = '" & CmbOrdPro.Text & "' AND Padre='0'", "S")

                                Dim entradaPadre = iclsDevuelveDts.DevuelveValor("ent_prod", "planea_produccion",
                                                                                  "WHERE ALLTRIM(STR(orden)) + ALLTRIM(folio + '->' + tipodoc) = '" & CmbOrdPro.Text & "' AND Padre='0'", "S")
                                Dim UsuarioSol = FrmPrincipal.SNomusuario
                                msg = "La orden de produccion: " & CmbOrdPro.Text & ", el total ingresado es menor a lo planeado " & vbCr & "Planeado: " & planeadoPadre & vbCr & "Total Ingresado: " & entradaPadre & vbCr & "Usuario: " & UsuarioSol
                            End If
                        Else
                            'Reviso si el Planeado se termino
                            Dim planea__padre_cerrar = iclsDevuelveDts.DevuelveValor("case when ent_prod < producir then 1 else 0 end as cerrar", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)+ '->' + tipodoc)='" & CmbOrdPro.Text & "' AND idprodu01=" & idprod, "S")

                            ' Same under-production check in CASE syntax for systems other than
                            ' AdminPAQ.
                            If planea__padre_cerrar = True Then
                                Dim planeadoPadre = iclsDevuelveDts.DevuelveValor("producir", "planea_produccion",
                                                                                  "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) = '" & CmbOrdPro.Text & "' AND Padre='0'", "S")

                                Dim entradaPadre = iclsDevuelveDts.DevuelveValor("ent_prod", "planea_produccion",
                                                                                  "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) = '" & CmbOrdPro.Text & "' AND Padre='0'", "S")

                                Dim UsuarioSol = FrmPrincipal.SNomusuario

                                msg = "La orden de produccion: " & CmbOrdPro.Text & ", el total ingresado es menor a lo planeado " & vbCr & "Planeado: " & planeadoPadre & vbCr & "Total Ingresado: " & entradaPadre & vbCr & "Usuario: " & UsuarioSol
                            End If
                        End If
                        ' Only today's date is kept here; the UPDATEs format it per system.
                        Dim fecha As Date = FormatDateTime(Now, DateFormat.LongDate)
                        ' The rows are restricted to this order, product idprod and the series in
                        ' txtSerie. CInt throws on non-numeric series text before any row is
                        ' updated, and the outer Catch shows the error.
                        Dim planea__produccion_hijo_cerrar = iclsDevuelveDts.DevuelveDTS("ident,seccion,codigo", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc)='" + CmbOrdPro.Text.Replace("'", "''") + "' AND idprodu01=" + idprod + " AND Serie=" + CInt(txtSerie.Text).ToString()).Tables(0)
                        For i = 0 To planea__produccion_hijo_cerrar.Rows.Count - 1
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' AdminPAQ takes a FoxPro date literal such as {^2024/03/05}
                                ' unquoted. The other branch takes quoted yyyyMMdd text.
                                iclsManttoTablas.operacion("UPDATE planea_produccion SET Fcierre=" + fecha.ToString("{^yyyy/MM/dd}") + ",Estado=1 WHERE ident=" & planea__produccion_hijo_cerrar.Rows(i).Item("ident"))
                            Else
                                iclsManttoTablas.operacion("UPDATE planea_produccion SET Fcierre='" + fecha.ToString("yyyyMMdd") + "',Estado=1 WHERE ident=" & planea__produccion_hijo_cerrar.Rows(i).Item("ident"))
                            End If

                            ' The seccion text is converted to a number for the comparison. Rows
                            ' with a value below 2 also have their children, looked up by codigo,
                            ' closed through cerrarHijo.
                            If planea__produccion_hijo_cerrar.Rows(i).Item("seccion").ToString < 2 Then
                                Me.cerrarHijo(planea__produccion_hijo_cerrar.Rows(i).Item("codigo").ToString.Trim)
                            End If
                        Next
                        MsgBox("La orden de producción " & CmbOrdPro.Text & " del componente" & TxtProd.Text & " se cerro de la forma correcta", MsgBoxStyle.Information)
                        PicMsg.Focus()

                        ' Rebuilds the combo list with open parent production orders (estado=0,
                        ' type 'P'), joined to Mgw10008 rows with concept 2, not cancelled and
                        ' units above zero.
                        Dim ordenesProduccion As DataTable
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ordenesProduccion = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) as folio", "Planea_Produccion" + _
                            " INNER JOIN Mgw10008 ON Planea_Produccion.orden =Mgw10008.cfolio", "WHERE padre='0' AND estado=0 and tipodoc='P' AND Cancel_vir=.F. and mgw10008.cidconce01 =2 AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0").Tables(0)
                        Else
                            ordenesProduccion = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) as folio", "Planea_Produccion" + _
                            " INNER JOIN Mgw10008 ON Planea_Produccion.orden =Mgw10008.cfolio", "WHERE padre='0' AND estado=0 and tipodoc='P' AND Cancel_vir=0 and mgw10008.cidconce01 =2 AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0").Tables(0)
                        End If
                        Dim OrdenesOperadas As DataTable

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Operated orders, type 'OP' with afecta=0 and series 1, are read
                            ' separately so they can be appended to the same list.
                            OrdenesOperadas = iclsDevuelveDts.DevuelveDTS("allTRIM(STR(orden)) + allTRIM(folio) + '->' + tipodoc as lote ", "Planea_Produccion" + _
                            " INNER JOIN transacciodocto ON Planea_Produccion.orden=transacciodocto.folio", "WHERE tipodoc='OP' and afecta=0 and padre='0' AND serie=1 AND Cancel_vir=.F. ").Tables(0)
                        Else
                            OrdenesOperadas = iclsDevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden)+folio))+'->'+tipodoc as lote", "Planea_Produccion" + _
                            " INNER JOIN transacciodocto ON Planea_Produccion.orden=transacciodocto.folio", "WHERE tipodoc='OP' and afecta=0  and padre='0' AND serie=1 AND Cancel_vir=0").Tables(0)
                        End If

                        For i = 0 To OrdenesOperadas.Rows.Count - 1
                            ' ItemArray is added by position, so each query must return exactly
                            ' one column even though the aliases differ (folio vs lote).
                            ordenesProduccion.Rows.Add(OrdenesOperadas.Rows(i).ItemArray)
                        Next
                        ' Rebinding the source and then blanking the text leaves no order
                        ' selected, so the next close needs a fresh selection.
                        CmbOrdPro.DataSource = ordenesProduccion
                        CmbOrdPro.Text = ""
                        TxtProd.Text = ""
                        txtDescrip.Text = ""
                        PicMsg.Focus()
                        txtPwd.Text = ""
                        PicMsg.Focus()
                    ElseIf resultado = 2 Then
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación")
                        PicMsg.Focus()
                    Else
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta")
                        PicMsg.Focus()
                    End If
                End If

                ' The notification goes out for both the request and the under-production notice,
                ' with the order text as the third argument.
                If msg <> "" Then
                    strMensajeVentana = Me.IClsAutomatizacionOffice.EnvioCorreoElectronico("Notificaciones Control de Producción", msg, Me.CmbOrdPro.Text)
                    If strMensajeVentana <> 0 Then
                        If strMensajeVentana = 6 Then
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Error al enviar el correo eléctronico")
                            PicMsg.Focus()
                        End If
                    Else
                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook")
                        PicMsg.Focus()
                    End If
                End If
            Else
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Debes de seleccionar una orden de producción y el producto/componente")
                PicMsg.Focus()
            End If
        Catch ex As Exception
            ' Updates that already ran before an exception stay applied; only the message is
            ' shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closes every row of the current order whose padre equals codigo, without filtering by
    ''' product or series. It recurses for rows with seccion below 2, and stops on a level with no
    ''' rows or with every seccion at 2 or more.
    ''' </summary>
    Private Sub cerrarHijo(ByRef codigo As String)
        Dim fecha As Date = FormatDateTime(Now, DateFormat.LongDate)
        ' The order comes from the combo text with quotes doubled, but codigo goes in unescaped.
        Dim planea__produccion_hijo_cerrar = iclsDevuelveDts.DevuelveDTS("ident,seccion,codigo", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc)='" + CmbOrdPro.Text.Replace("'", "''") + "' AND padre='" + codigo + "'").Tables(0)
        For i = 0 To planea__produccion_hijo_cerrar.Rows.Count - 1
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iclsManttoTablas.operacion("UPDATE planea_produccion SET Fcierre=" + fecha.ToString("{^yyyy/MM/dd}") + ",Estado=1 WHERE ident=" & planea__produccion_hijo_cerrar.Rows(i).Item("ident"))
            Else
                iclsManttoTablas.operacion("UPDATE planea_produccion SET Fcierre='" + fecha.ToString("yyyyMMdd") + "',Estado=1 WHERE ident=" & planea__produccion_hijo_cerrar.Rows(i).Item("ident"))
            End If
            If planea__produccion_hijo_cerrar.Rows(i).Item("seccion").ToString < 2 Then
                Me.cerrarHijo(planea__produccion_hijo_cerrar.Rows(i).Item("codigo").ToString.Trim)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides the movement panel, gives control back to the menu, header and detail, and empties the
    ''' extra-movement grid.
    ''' </summary>
    Private Sub tsbCancelarMovEnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        PnlMovAuto.Visible = False
        tstMenu.Enabled = True
        grbEncabezado.Enabled = True
        grbDetalle.Enabled = True
        dgvMovExtra.Rows.Clear()
    End Sub

    ''' <summary>
    ''' The authorization panel and cancel button are enabled only while autorizar runs and are
    ''' disabled again afterwards.
    ''' </summary>
    Private Sub tsbAceptarCalidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAceptarCalidad.Click
        pnlAutoriza.Enabled = True
        btnCancela.Enabled = True
        autorizar()
        pnlAutoriza.Enabled = False
        btnCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Pressing Enter in the password box does the same as the accept button.
    ''' </summary>
    Private Sub txtPassCal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassCal.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            pnlAutoriza.Enabled = True
            btnCancela.Enabled = True
            autorizar()
            pnlAutoriza.Enabled = False
            btnCancela.Enabled = False
        End If
    End Sub


    'Funciones
    Private Sub autorizar()
        Try
            Dim resultado As Integer
            If txtPassCal.Text <> "" Then
                ' Process 1001 is the quality authorization; the result codes mean the same as in
                ' the close handler.
                resultado = iclsLlenaControl.AutorizaProceso(txtPassCal.Text, 1001)

                If resultado = 1 Then
                    ' The SDK is opened just before cargar and closed in Finally, so it is ended
                    ' even when cargar throws; the exception then reaches the outer Catch.
                    iclsFuncionesSDK.iniciaSDK()
                    Try
                        cargar()
                    Finally
                        iclsFuncionesSDK.terminaSDK()
                    End Try

                    ' Admin movements are loaded only when dgvEntradas2 has rows.
                    If dgvEntradas2.RowCount > 0 Then
                        cargaMovAdmin()
                    End If

                    ' On success the panel hides and the form controls are enabled again.
                    pnlAutoriza.Visible = False
                    tstMenu.Enabled = True
                    grbEncabezado.Enabled = True
                    grbDetalle.Enabled = True
                ElseIf resultado = 2 Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación")
                    PicMsg.Focus()
                Else
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta")
                    PicMsg.Focus()
                End If
                ' The password is cleared after every attempt, whatever the result.
                txtPassCal.Text = ""
            Else
                iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Introduzca la contraseña del usuario de Calidad")
                PicMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the entry report as a modal dialog.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        'Imprimir entrada

        FrmRpAlm03.ShowDialog()
    End Sub


    ''' <summary>
    ''' Cancelling leaves the save button, menu, header and detail disabled, so nothing can be
    ''' registered afterwards.
    ''' </summary>
    Private Sub btnCancela_Click(sender As Object, e As EventArgs) Handles btnCancela.Click
        pnlAutoriza.Visible = False
        tsbGuardar.Enabled = False
        tstMenu.Enabled = False
        grbEncabezado.Enabled = False
        grbDetalle.Enabled = False
        txtPassCal.Text = ""
    End Sub


    Private Sub PicMsg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMsg.LostFocus
        ' Clears the message area once PicMsg loses focus. The handlers focus PicMsg after each
        ' Mensaje call, so a message stays until focus moves.
        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "")
    End Sub

    ''' <summary>
    ''' True shows pnlVentana and disables the menu, header and detail; False hides it and
    ''' re-enables them. For tstMenu, 0 converts to False and 1 to True.
    ''' </summary>
    Private Sub ventana(ByRef estado As Boolean, ByRef pnlVentana As Panel)
        tstMenu.Enabled = If(estado, 0, 1)
        grbEncabezado.Enabled = If(estado, False, True)
        grbDetalle.Enabled = If(estado, False, True)
        pnlVentana.Visible = estado
    End Sub
End Class
