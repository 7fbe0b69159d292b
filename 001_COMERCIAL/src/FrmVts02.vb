''' <summary>
''' Lists open orders that can be closed and closes the selected one after a confirmation and an
''' access-key check. On load, BackgroundWorker1 runs LlenarMiGrid off the UI thread to fill
''' bsDatos, and its completion handler binds the grid and unlocks the form. Closing runs
''' BackgroundWorker2 to load the order's plan rows into the shared dtPartidas. Its completion then
''' calls CerrarPedido, which reads dtPartidas, so the two must run in that order. CerrarPedido
''' updates planea_produccion, writes a log entry and starts BackgroundWorker1 again so the closed
''' order disappears from the list.
''' </summary>
Public Class FrmVts02
    Private WithEvents bsDatos As New BindingSource
    Private WithEvents bsDatosTMP As New BindingSource
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSManttoTablas As New ClsManttoTablas
    Dim IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    ''' <summary>
    ''' Set to 1 only after a load returns rows and never set back to 0; until then, selection
    ''' changes fired during binding leave the status message alone.
    ''' </summary>
    Dim datCargados As Byte = 0
    ''' <summary>
    ''' Filled by BackgroundWorker2 for the selected order and read by CerrarPedido; it holds the
    ''' rows from the most recent close attempt.
    ''' </summary>
    Dim dtPartidas As DataTable
    Dim rutactual As String

    Private Sub FRMVTS02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim PRutaEmpresa As String = FrmPrincipal.PRutaEmpresa
        ' The connection must exist before any worker queries; sTipoSistema also chooses which SQL
        ' dialect every query in this form uses.
        OdbConnection.CreaConnection(PRutaEmpresa, OdbConnection.sTipoSistema)

        ICLSConfiguraControl.InicializaForm(Me, "Cerrar Pedidos")
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)
        ' The form stays locked until BackgroundWorker1's completion handler unlocks it, on
        ' success or on error.
        ICLSLlenaControl.BloqueaControl(Me, True)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub FRMVTS02_HandleDestroyed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        ' Disposing is checked so that a handle destroyed during disposal does not call Dispose
        ' again.
        If Not Disposing Then Me.Dispose()
    End Sub
    Private Sub tstSalir_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub LlenarMiGrid()
        Dim dtsEncabezado As New DataSet
        ' sTipoSistema selects between two schemas with the same result columns; the other branch
        ' aliases its long column names to ciddocum01, crazonso01, ctotalun01 and cunidade01. This
        ' lets the grid and CerrarPedido read the same cell names under both schemas.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' cfolioProd joins the trimmed order number, folio, "->" and tipodoc, and adds "_" and
            ' seriedoc only when seriedoc is set. For example, orden 15, folio A, tipodoc PED and
            ' seriedoc X give 15A->PED_X. Only orders with concept 2 are listed, and each must be
            ' uncancelled, have pending units above 0, have a seguimiento estado other than 5, and
            ' have plan rows not marked cancel_vir.
            dtsEncabezado = ICLSDevuelveDts.DevuelveDTS("distinct ciddocum01, M8.cfolio, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as cfolioProd, crazonso01, ctotalun01, cunidade01, Seg.tipodoc, Seg.serie",
                                                        "mgw10008 M8 INNER JOIN seguimiento Seg ON M8.cfolio = Seg.cfolio and M8.CSERIEDO01 = Seg.SERIE inner join planea_produccion pp on Seg.cfolio = pp.orden and Seg.SERIE = pp.SERIEDOC and Seg.tipodoc = pp.tipodoc",
                                                         "WHERE M8.cidconce01 = 2 AND M8.ccancelado = 0 AND M8.cunidade01 > 0 AND Seg.estado != 5 and pp.cancel_vir = .F.", 0)

        Else
            dtsEncabezado = ICLSDevuelveDts.DevuelveDTS("distinct CIDDOCUMENTO as ciddocum01, M8.cfolio, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END cfolioProd,CRAZONSOCIAL as crazonso01,CTOTALUNIDADES as ctotalun01,CUNIDADESPENDIENTES as cunidade01, Seg.tipodoc, Seg.serie",
                                                        "admDocumentos M8 INNER JOIN seguimiento Seg ON M8.cfolio = Seg.cfolio and M8.CSERIEDOCUMENTO = Seg.SERIE inner join planea_produccion pp on Seg.cfolio = pp.orden and Seg.SERIE = pp.SERIEDOC and Seg.tipodoc = pp.tipodoc",
                                                         "WHERE M8.CIDCONCEPTODOCUMENTO = 2 AND M8.ccancelado = 0 AND M8.CUNIDADESPENDIENTES > 0 AND Seg.estado != 5 and pp.cancel_vir = 0", 0)
        End If
        ' Only the data source is set here because this runs on the worker thread; the grid is
        ' bound later in the completion handler.
        bsDatos.DataSource = dtsEncabezado.Tables(0)
    End Sub

    Private Sub CerrarPedido()
        Try
            Dim dtsEncabezado As New DataSet
            ' Folio, tipodoc and serie come from hidden columns of the current row and together
            ' identify the order's plan rows in the final cancel_vir update.
            Dim p_folio As Integer = CType(dgvCerrarPedido.CurrentRow.Cells("cfolio").Value, Integer)
            Dim p_tipodoc As String = dgvCerrarPedido.CurrentRow.Cells("tipodoc").Value.ToString
            Dim p_serie As String = dgvCerrarPedido.CurrentRow.Cells("serie").Value.ToString
            Dim ejecutar As Short = 0
            Dim fechaAct As New Date
            fechaAct = ICLSLlenaControl.FechaServer.Date
            ' The configuration row with ident 44 and ctipodoc 102 decides whether pending
            ' production end dates block the close.
            Dim ValidarFechas As Boolean = ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 44 and ctipodoc = 102", "S")


            If ValidarFechas = True Then
                For Each drTotales As DataRow In dtPartidas.Rows
                    ' Only plan rows not already cancel_vir are checked, and rows whose ffinal
                    ' text equals the fixed string below are skipped.
                    If drTotales("cancel_vir") = False Then
                        If CDate(drTotales("ffinal")).ToString <> "30/12/1899 12:00:00 a.m." Then
                            ' A row whose ffinal is later than today's server date blocks the
                            ' close. The loop stops at the first such row, and ejecutar = 1 skips
                            ' every update.
                            If fechaAct < CDate(drTotales("ffinal")) Then
                                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El folio no se puede cerrar, tiene fechas de producción pendientes", 1)
                                ejecutar = 1
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If


            If ejecutar = 0 Then

                'CASO 7861
                Dim bCorreo As Byte = 0
                Dim sMotivo As String
                sMotivo = Trim(cmbMotivoC.GetItemText(cmbMotivoC.SelectedItem))
                'Envio de Correo
                bCorreo = IClsAutomatizacionOffice.EnvioCorreoElectronico(1,
                                                                          vbCr & "Folio:   " & Trim(dgvCerrarPedido.CurrentRow.Cells("cfolioProd").Value) & vbCr & "Cliente: " & Trim(dgvCerrarPedido.CurrentRow.Cells("crazonso01").Value) & vbCr & "Motivo:  " & sMotivo,
                                                                          "[Folio: " & Trim(dgvCerrarPedido.CurrentRow.Cells("cfolioProd").Value) & "]")


                ' Codes 2 and 3 only show a message; the close goes on whatever value the mail
                ' call returns.
                If bCorreo = 2 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error durante el envío del mensaje... favor de intentarlo nuevamente", 2)
                ElseIf bCorreo = 3 Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "La operación solicitada no se realizará, no tiene instalado MS Outlook", 3)
                End If

                For Each drTotales As DataRow In dtPartidas.Rows
                    ' Reserved quantity is capped at the quantity already issued. For example,
                    ' reservado 10 with salida_act 6 stores reservado 6, while reservado 4 with
                    ' salida_act 6 changes only estado.
                    If drTotales("reservado") > drTotales("salida_act") Then
                        ICLSManttoTablas.operacion("UPDATE planea_produccion SET estado=1, reservado=" & drTotales("salida_act") & " WHERE ident=" & drTotales("ident"))
                    Else
                        ICLSManttoTablas.operacion("UPDATE planea_produccion SET estado=1 WHERE ident=" & drTotales("ident"))
                    End If
                Next
                ' The log takes the motive chosen in cmbMotivoC, and the 5 passed here equals the
                ' seguimiento estado that the list query excludes.
                ICLSManttoTablas.mtoSeguimientoLog(p_folio, 5, 1, cmbMotivoC.SelectedValue, "", ".F.", ".F.", "P", "", 0)

                'EJECUTAR PROCESO EN ADMPAQ
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Single quotes in serie and tipodoc are doubled so that each value stays
                    ' inside its SQL string literal. The two branches differ only in the boolean
                    ' literal each schema uses.
                    ICLSManttoTablas.operacion("UPDATE planea_produccion SET cancel_vir=.T. WHERE orden=" & CStr(p_folio) & " and seriedoc = '" & Replace(p_serie, "'", "''") & "' and tipodoc = '" & Replace(p_tipodoc, "'", "''") & "'")
                Else
                    ICLSManttoTablas.operacion("UPDATE planea_produccion SET cancel_vir=1 WHERE orden=" & CStr(p_folio) & " and seriedoc = '" & Replace(p_serie, "'", "''") & "' and tipodoc = '" & Replace(p_tipodoc, "'", "''") & "'")
                End If

                ' The list is read again as on opening (unbound while the worker fills it): the closed
                ' order, every row of it, drops out, as its plan rows are now cancel_vir.
                dgvCerrarPedido.DataSource = Nothing
                BackgroundWorker1.RunWorkerAsync()
                ' This message is shown while the reload is still running, and the reload's
                ' completion handler sets it again.
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 2)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvCerrarPedido_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCerrarPedido.SelectionChanged
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
        End If
    End Sub

    Private Sub tstCerrarPedido_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstCerrarPedido.Click
        Dim sMotivo As String
        ' Nothing happens when the grid is empty, since every later step reads CurrentRow.
        If dgvCerrarPedido.Rows.Count > 0 Then

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)
            sMotivo = Trim(cmbMotivoC.GetItemText(cmbMotivoC.SelectedItem))
            If MsgBox("Desea cerrar el folio " & dgvCerrarPedido.CurrentRow.Cells("cfolioProd").Value & " por el motivo: '" & sMotivo & "'", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                If mskAcceso.Text <> "" Then
                    ' The messages show the result codes: 0 authorizes the close, 1 means the user
                    ' lacks the privilege, and 2 means a wrong password. Both failures clear the
                    ' key and return focus to it.
                    Select Case ICLSLlenaControl.AutorizaProceso(mskAcceso.Text, 1)
                        'Validamos si el usuario tiene privilegios para realizar esta operacion
                        Case 0
                            ICLSLlenaControl.BloqueaControl(Me, True)
                            ' The form stays locked until BackgroundWorker2's completion handler,
                            ' which calls CerrarPedido and then unlocks it.
                            BackgroundWorker2.RunWorkerAsync()

                        Case 1

                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El usuario no tiene privilegios para realizar esta acción", 3)
                            ICLSLlenaControl.BloqueaControl(Me, False)
                            mskAcceso.Text = ""
                            mskAcceso.Focus()


                        Case 2

                            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Contraseña incorrecta", 2)
                            ICLSLlenaControl.BloqueaControl(Me, False)
                            mskAcceso.Text = ""
                            mskAcceso.Focus()
                    End Select
                Else

                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Se necesita la clave de acceso", 2)
                    ICLSLlenaControl.BloqueaControl(Me, False)
                    mskAcceso.Focus()
                End If
            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso cancelado", 2)
                mskAcceso.Text = ""
            End If
        End If

    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        LlenarMiGrid()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                ICLSLlenaControl.BloqueaControl(Me, False)
                Return
            End If
            dgvCerrarPedido.DataSource = bsDatos
            ' These columns are hidden but still read by cell name in CerrarPedido and
            ' BackgroundWorker2, so they must stay in the query.
            dgvCerrarPedido.Columns("ciddocum01").Visible = False
            dgvCerrarPedido.Columns("cfolio").Visible = False
            dgvCerrarPedido.Columns("tipodoc").Visible = False
            dgvCerrarPedido.Columns("serie").Visible = False
            ICLSLlenaControl.TrimDataGridView(dgvCerrarPedido)

            If dgvCerrarPedido.Rows.Count > 0 Then
                datCargados = 1
            End If
            ' The motive list, concepts with ctipodoc 41, is refilled on every load, including the
            ' reload after a close.
            ICLSLlenaControl.llenaCombo(cmbMotivoC, "ident, descrip", "tblconceptostk", "WHERE ctipodoc=41")
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 2)

            ICLSLlenaControl.BloqueaControl(Me, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Only plan rows of the selected document with seccion 2 or lower are loaded; these
            ' are the rows CerrarPedido checks for dates and then updates.
            dtPartidas = ICLSDevuelveDts.DevuelveDTS("ident, orden, folio, ffinal, cancel_vir, salida_act, reservado",
                                                 "planea_produccion PP INNER JOIN mgw10010 M10 ON PP.cidmovim01 = M10.cidmovim01",
                                                 "WHERE M10.ciddocum01 = " & dgvCerrarPedido.CurrentRow.Cells("ciddocum01").Value &
                                                 " AND PP.orden = " & dgvCerrarPedido.CurrentRow.Cells("cfolio").Value & " AND PP.seccion <= 2",
                                                 0).Tables(0)
        Else
            dtPartidas = ICLSDevuelveDts.DevuelveDTS("ident,orden,folio,ffinal,cancel_vir,salida_act,reservado",
                                                 "planea_produccion PP INNER JOIN admMovimientos M10 ON PP.cidmovim01 = M10.CIDMOVIMIENTO",
                                                 "WHERE M10.CIDDOCUMENTO = " & dgvCerrarPedido.CurrentRow.Cells("ciddocum01").Value &
                                                 " AND PP.orden = " & dgvCerrarPedido.CurrentRow.Cells("cfolio").Value & " AND PP.seccion <= 2",
                                                 0).Tables(0)
        End If


    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' A query error stops the close; CerrarPedido runs only when dtPartidas loaded without
        ' error.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        Else
            CerrarPedido()
        End If
        ' The access key is cleared and the form unlocked whatever the outcome, so each close
        ' needs the key entered again.
        mskAcceso.Text = ""
        ICLSLlenaControl.BloqueaControl(Me, False)
    End Sub

End Class
