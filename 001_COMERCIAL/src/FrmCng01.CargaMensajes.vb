' Loader routines fill form-level DataTables with message types, message texts, users and
' processes, showing any error in a message box. When BackgroundWorker1 completes, its handler
' binds those tables to the grids, hides key columns, loads mail settings from tblconceptostk into
' the checkboxes and unlocks the form. The shared counter datCargados gates the event handlers:
' each acts only when it holds the value that handler expects, so events raised while grids are
' rebound are ignored. Selecting a message type ticks its recipients in dgvUsuarios, and selecting
' a message fills dgvSubopera or the subject, body and signature boxes from dttMensajes.
Imports System.ComponentModel

Partial Public Class FrmCng01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once the worker has finished, so the loader routines must already have set every table
    ''' used here; a table left as Nothing makes its first AcceptChanges call throw.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim dtt, dttSrv, dttAdmin As DataTable

        Me.dgvMensajesEdoPedidos.DataSource = dttMensajesEdoPedidos

        ' Columns are hidden only when TabControl1 reports more than one tab row; otherwise the
        ' recipient, operation and key columns stay visible.
        If Me.TabControl1.RowCount > 1 Then
            Me.dgvMensajesEdoPedidos.Columns("para_to").Visible = False
            Me.dgvMensajesEdoPedidos.Columns("para_cc").Visible = False
            Me.dgvMensajesEdoPedidos.Columns("para_bcc").Visible = False

            Me.dgvMensajesEdoPedidos.Columns("operacion").Visible = False
            Me.dgvMensajesEdoPedidos.Columns("subopera").Visible = False

            Me.dgvMensajesEdoPedidos.Columns("ident").Visible = False
            Me.dgvUsuarios.Columns("iduser").Visible = False
        End If

        ICLSLlenaControl.TrimDataGridView(Me.dgvMensajesEdoPedidos)
        ' Accepting changes right after binding makes the loaded rows the unchanged baseline, so
        ' only later edits count as modifications.
        dttMensajesEdoPedidos.AcceptChanges()
        Me.dgvMensajesEdoPedidos.ClearSelection()

        Me.dgvUsuarios.DataSource = dttUsuarios
        ICLSLlenaControl.TrimDataGridView(Me.dgvUsuarios)
        dttUsuarios.AcceptChanges()
        Me.dgvUsuarios.ClearSelection()
        ' The user grid stays disabled until a row of dgvMensajesEdoPedidos is selected, which
        ' enables it.
        Me.dgvUsuarios.Enabled = False

        ' dgvMensajes gets its own copy, so changes made through it do not reach
        ' dttMensajesEdoPedidos.
        dtt = dttMensajesEdoPedidos.Copy
        Me.dgvMensajes.DataSource = dtt

        If Me.TabControl1.RowCount > 1 Then
            Me.dgvMensajes.Columns("ident").Visible = False

            Me.dgvMensajes.Columns("para_to").Visible = True
            Me.dgvMensajes.Columns("para_cc").Visible = False
            Me.dgvMensajes.Columns("para_bcc").Visible = False

            Me.dgvMensajes.Columns("operacion").Visible = False
            Me.dgvMensajes.Columns("subopera").Visible = False
        End If

        ICLSLlenaControl.TrimDataGridView(Me.dgvMensajes)
        dttMensajes.AcceptChanges()
        Me.dgvMensajes.ClearSelection()

        ' The message panel stays disabled until dgvMensajes_SelectionChanged picks a message.
        Me.pnlMSN.Enabled = False

        Me.txtAsunto.Text = ""
        Me.txtMSN.Text = ""
        Me.txtFirma.Text = ""

        Me.dgvAutorUsuarios.DataSource = dttAutorUsuarios
        Me.dgvAutorUsuarios.Columns("iduser").Visible = False
        Me.dgvAutorUsuarios.Columns("autoproces").Visible = False
        ICLSLlenaControl.TrimDataGridView(Me.dgvAutorUsuarios)
        dttAutorUsuarios.AcceptChanges()
        Me.dgvAutorUsuarios.ClearSelection()

        Me.dgvAutorProcesos.DataSource = dttAutorProcesos
        ICLSLlenaControl.TrimDataGridView(Me.dgvAutorProcesos)
        dttAutorProcesos.AcceptChanges()
        Me.dgvAutorProcesos.ClearSelection()
        Me.dgvAutorProcesos.Enabled = False
        Me.dgvAutorProcesos.Columns("valor").Visible = False

        ' Row 0 supplies both the Outlook flag (valida) and the administrator flag (clave), and
        ' row 2 supplies the SMTP server, so at least three rows must match or Rows(2) throws.
        dttSrv = ICLSDevuelveDts.DevuelveDTS("*", "tblconceptostk", "WHERE ident = 1 AND ctipodoc = 5000", 0).Tables(0)

        If dttSrv.Rows(0)("valida") = 0 Then
            Me.chkSrvOutlook.Checked = False
        Else
            Me.chkSrvOutlook.Checked = True
        End If

        Me.txtSrvSMTP.Text = Trim(dttSrv.Rows(2)("clave"))

        If Trim(dttSrv.Rows(0)("clave")) = "1" Then
            Me.chkEnvioAdministrador.Checked = True
        Else
            Me.chkEnvioAdministrador.Checked = False
        End If

        dttAdmin = ICLSDevuelveDts.DevuelveDTS("*", "tblconceptostk", "WHERE ident = 4 AND ctipodoc = 5003", 0).Tables(0)

        ' The flag is inverted: valida 0 ticks the checkbox and any other value clears it.
        If dttAdmin.Rows(0)("valida") = 0 Then
            Me.chkVisualizaMSN.Checked = True
        Else
            Me.chkVisualizaMSN.Checked = False
        End If

        ICLSLlenaControl.BloqueaControl(Me, False)

        ' Setting None and then Both makes each grid rebuild its scroll bars for the rows just
        ' bound.
        Me.dgvMensajesEdoPedidos.ScrollBars = ScrollBars.None
        Me.dgvMensajesEdoPedidos.ScrollBars = ScrollBars.Both

        Me.dgvUsuarios.ScrollBars = ScrollBars.None
        Me.dgvUsuarios.ScrollBars = ScrollBars.Both

        Me.dgvMensajes.ScrollBars = ScrollBars.None
        Me.dgvMensajes.ScrollBars = ScrollBars.Both

        Me.dgvAutorUsuarios.ScrollBars = ScrollBars.None
        Me.dgvAutorUsuarios.ScrollBars = ScrollBars.Both

        Me.dgvAutorProcesos.ScrollBars = ScrollBars.None
        Me.dgvAutorProcesos.ScrollBars = ScrollBars.Both

        Me.TabControl1.Focus()

        ' An empty mensajeSMTP means no SMTP message is pending, and proceso then selects the
        ' status text; otherwise the stored server is restored, the first tab is shown and the
        ' message is displayed.
        If mensajeSMTP = "" Then
            If proceso = 0 Then
                ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 1)
            Else
                ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso Terminado... Puede continuar", 5)
            End If
        Else
            Me.txtSrvSMTP.Text = servidorSMTP
            ' datCargados is still not 1 here, so the CheckedChanged handler fired by this
            ' assignment skips its status message.
            Me.chkSrvOutlook.Checked = False

            Me.TabControl1.SelectedIndex = 0

            Me.txtSrvSMTP.Focus()
            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, mensajeSMTP, 20)

        End If

        ' Set last so the selection and checkbox handlers stay idle while everything above rebinds
        ' grids and checkboxes.
        datCargados = 1 'quiere decir que termino de cargar todo 

    End Sub

    Private Sub CargarMensajesEdoPedidos()

        Try

            ' Only rows with subopera = 1 are kept, one per main operation.
            dttMensajesEdoPedidos = ICLSDevuelveDts.DevuelveDTS("*", "tbl00002tk", "WHERE subopera = 1", 0).Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub CargarMensajes()

        Try
            ' The left join keeps every row of tbl00002tk; a row with no message in tbl00003tk has
            ' DBNull subject, body and signature.
            dttMensajes = ICLSDevuelveDts.DevuelveDTS("EDOP.descrip, EDOP.operacion, EDOP.subopera, MSN.asunto, MSN.cuerpo, MSN.firma", "tbl00002tk EDOP LEFT JOIN tbl00003tk MSN ON EDOP.operacion = MSN.operacion AND EDOP.subopera = MSN.subopera", "", 5).Tables(0)

            ' Clone copies the schema without rows, giving dttSubopera an empty table to fill
            ' later.
            dttSubopera = dttMensajes.Clone


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub CargarUsuarios()

        Try

            ' Users are read through the rutatemp connection, and the connection is switched back
            ' to rutactual afterwards; the Catch block switches it back as well, so later queries
            ' do not stay on rutatemp.
            OdbConnection.CreaConnection(rutatemp, OdbConnection.sTipoSistema)

            ' AdminPAQ takes xBase-style ALLTRIM; other systems take ISNULL with LTRIM and RTRIM,
            ' so a null name part becomes empty instead of nulling the whole name. Each recipient
            ' flag starts as the text 'false'.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dttUsuarios = ICLSDevuelveDts.DevuelveDTS("iduser,autoproces,ALLTRIM(paterno) +' '+ ALLTRIM(materno) + ' ' + ALLTRIM(nombre) + ' ' as usuario, 'false' as para_to, 'false' as para_cc, 'false' as para_bcc", "tbl00001tk", "", 0).Tables(0)

            Else
                dttUsuarios = ICLSDevuelveDts.DevuelveDTS("iduser, autoproces, RTRIM(LTRIM(ISNULL(paterno, ''))) + ' ' + RTRIM(LTRIM(ISNULL(materno, ''))) + ' ' + RTRIM(LTRIM(ISNULL(nombre, ''))) as usuario, 'false' as para_to, 'false' as para_cc, 'false' as para_bcc", "tbl00001tk", "", 0).Tables(0)
            End If

            OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)

            ' The copy is taken before any column is removed: dttAutorUsuarios keeps autoproces
            ' without the recipient flags, and dttUsuarios keeps the flags without autoproces.
            dttAutorUsuarios = dttUsuarios.Copy
            dttAutorUsuarios.Columns.Remove("para_to")
            dttAutorUsuarios.Columns.Remove("para_cc")
            dttAutorUsuarios.Columns.Remove("para_bcc")
            dttUsuarios.Columns.Remove("autoproces")

        Catch ex As Exception
            OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub CargarProcesos()

        Try
            dttAutorProcesos = ICLSDevuelveDts.DevuelveDTS("valor, descrip, 'false' as autoproces,ident", "tblconfiguraciontk", "WHERE ctipodoc = 110 and ident not in(23,30,32,36)", 0).Tables(0)
            ' La casilla de Autorizado se pinta marcada sólo con valores Boolean (Mono no traduce el texto 'false'/'True').
            dttAutorProcesos.Columns.Remove("autoproces")
            ' The replacement column is appended last, and the rows already loaded receive its
            ' default False.
            dttAutorProcesos.Columns.Add(New DataColumn("autoproces", GetType(Boolean)) With {.DefaultValue = False})

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub chkSrvOutlook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSrvOutlook.CheckedChanged

        ' The status message is shown only after loading has finished.
        If datCargados = 1 Then ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 15)

        ' The server box and both dependent checkboxes are usable only while the Outlook option is
        ' ticked.
        If Me.chkSrvOutlook.Checked = True Then
            Me.chkVisualizaMSN.Enabled = True
            Me.txtSrvSMTP.Enabled = True
            Me.chkEnvioAdministrador.Enabled = True
        Else
            Me.chkVisualizaMSN.Enabled = False
            Me.txtSrvSMTP.Enabled = False
            Me.chkEnvioAdministrador.Enabled = False
        End If
    End Sub

    Private Sub dgvMensajesEdoPedidos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMensajesEdoPedidos.SelectionChanged
        Dim CadenaIN, CadenaCC, CadenaBcc As String

        Try
            If datCargados = 1 Then

                Me.dgvUsuarios.Enabled = True

                ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 30)


                ' A DBNull recipient cell is read as an empty list; only the para_to value is
                ' trimmed.
                If Me.dgvMensajesEdoPedidos.CurrentRow.Cells("para_to").Value IsNot DBNull.Value Then
                    CadenaIN = Trim(Me.dgvMensajesEdoPedidos.CurrentRow.Cells("para_to").Value)
                Else
                    CadenaIN = ""
                End If

                If Me.dgvMensajesEdoPedidos.CurrentRow.Cells("para_cc").Value IsNot DBNull.Value Then
                    CadenaCC = Me.dgvMensajesEdoPedidos.CurrentRow.Cells("para_cc").Value
                Else
                    CadenaCC = ""
                End If

                If Me.dgvMensajesEdoPedidos.CurrentRow.Cells("para_bcc").Value IsNot DBNull.Value Then
                    CadenaBcc = Me.dgvMensajesEdoPedidos.CurrentRow.Cells("para_bcc").Value
                Else
                    CadenaBcc = ""
                End If

                ' Each flag column is cleared first and then re-ticked, so ticks from the
                ' previously selected row do not remain. For example, a para_to of "3" & vbLf &
                ' "7" ticks para_to for the users whose iduser is 3 and 7.
                Me.ActivarCodigos(CadenaIN, Me.dgvUsuarios, "iduser", "para_to", "limpiar")
                If CadenaIN <> "" Then Me.ActivarCodigos(CadenaIN, Me.dgvUsuarios, "iduser", "para_to")

                Me.ActivarCodigos(CadenaCC, Me.dgvUsuarios, "iduser", "para_cc", "limpiar")
                If CadenaCC <> "" Then Me.ActivarCodigos(CadenaCC, Me.dgvUsuarios, "iduser", "para_cc")

                Me.ActivarCodigos(CadenaBcc, Me.dgvUsuarios, "iduser", "para_bcc", "limpiar")
                If CadenaBcc <> "" Then Me.ActivarCodigos(CadenaBcc, Me.dgvUsuarios, "iduser", "para_bcc")

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' With limpiar empty, codigos is split on line feeds and each piece is compared with the ID
    ''' cell of every row, setting the flag to the text "True" on a match; any other limpiar value
    ''' sets the flag to "False" on all rows. The flags are written as text to match the 'false'
    ''' strings loaded by the query.
    ''' </summary>
    Private Sub ActivarCodigos(ByVal codigos As String, ByRef grid As DataGridView, ByVal columnaID As String, ByVal columnaSelec As String, Optional ByVal limpiar As String = "")

        If limpiar = "" Then
            Dim lineas As Array
            Dim j, i As Integer

            lineas = codigos.Split(vbLf)

            For j = 0 To lineas.Length - 1

                For i = 0 To grid.Rows.Count - 1
                    If grid.Item(columnaID, i).Value = lineas(j) Then
                        grid.Rows(i).Cells(columnaSelec).Value = "True"
                    End If
                Next
            Next

        Else
            For i = 0 To grid.Rows.Count - 1
                grid.Rows(i).Cells(columnaSelec).Value = "False"
            Next

        End If

    End Sub

    Private Sub dgvMensajes_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMensajes.SelectionChanged
        Dim dtt As DataTable

        ' Runs only when datCargados is 4 and resets it to 0 at once, so selection events raised
        ' while dgvSubopera is rebound do nothing; it is set to 3 at the end.
        If datCargados = 4 Then
            datCargados = 0

            If dgvMensajes.RowCount > 0 Then
                Me.pnlMSN.Enabled = True

                ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 11)

                Me.txtAsunto.Text = ""
                Me.txtMSN.Text = ""
                Me.txtFirma.Text = ""

                ' An empty clone is bound first so the grid is cleared before the sub-operations
                ' are rebuilt.
                dtt = dttSubopera.Clone
                Me.dgvSubopera.DataSource = dtt

                Me.dgvSubopera.Columns("asunto").Visible = False
                Me.dgvSubopera.Columns("cuerpo").Visible = False
                Me.dgvSubopera.Columns("firma").Visible = False

                Me.dgvSubopera.Columns("operacion").Visible = False
                Me.dgvSubopera.Columns("subopera").Visible = False

                dttSubopera = dttMensajes.Clone

                ' The filter is built by concatenating the operacion value of the current row, so
                ' it must be numeric text.
                Dim dttSub() As DataRow = dttMensajes.Select("operacion = " & Me.dgvMensajes.CurrentRow.Cells("operacion").Value)
                Dim i As Integer
                Dim renglon As DataRow

                For i = 0 To dttSub.Count - 1
                    renglon = dttSub(i)
                    ' Rows whose subopera is not 1 are the sub-operations listed in dgvSubopera;
                    ' the main row itself is left out.
                    If renglon("subopera") <> 1 Then
                        dttSubopera.ImportRow(renglon)
                    End If
                Next

                If dttSubopera.Rows.Count > 0 Then

                    Me.dgvSubopera.Enabled = True

                    Me.dgvSubopera.DataSource = dttSubopera
                    Me.dgvSubopera.Columns("asunto").Visible = False
                    Me.dgvSubopera.Columns("cuerpo").Visible = False
                    Me.dgvSubopera.Columns("firma").Visible = False

                    Me.dgvSubopera.Columns("operacion").Visible = False
                    Me.dgvSubopera.Columns("subopera").Visible = False

                Else

                    If dttSubopera.Rows.Count > 0 Then
                        Me.operacion = dttSub(0)("operacion")
                    Else
                        Me.operacion = Me.dgvMensajes.CurrentRow.Cells("operacion").Value
                    End If

                    ' With no sub-operations, edits target the main message (subopera 1), and its
                    ' texts are loaded straight into the boxes from the first selected row.
                    Me.subopera = 1

                    Me.dgvSubopera.Enabled = False

                    Me.txtAsunto.Text = Trim(dttSub(0)("asunto").ToString)
                    Me.txtMSN.Text = PreparaCadenaMemo(dttSub(0)("cuerpo").ToString, 1)
                    Me.txtFirma.Text = PreparaCadenaMemo(dttSub(0)("firma").ToString, 1)

                End If

                ICLSLlenaControl.TrimDataGridView(Me.dgvSubopera)

                Me.txtAsunto.Enabled = True
                Me.txtMSN.Enabled = True
                Me.txtFirma.Enabled = True

            End If

            datCargados = 3

        End If

    End Sub

    Private Sub txtAsunto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAsunto.TextChanged
        Dim dtt() As DataRow

        ' Acts only when datCargados is 2, then writes the subject back to the dttMensajes row
        ' that matches the current operacion and subopera, and to the current dgvSubopera row if
        ' that grid has rows.
        If datCargados = 2 Then

            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 27)

            ' The Select assumes a row for this operacion and subopera exists; an empty result
            ' makes dtt(0) throw into the caller.
            dtt = dttMensajes.Select("operacion = " & Me.operacion & " AND subopera = " & Me.subopera)

            dtt(0)("asunto") = Me.txtAsunto.Text

            If Me.dgvSubopera.RowCount > 0 Then
                Me.dgvSubopera.CurrentRow.Cells("asunto").Value = Me.txtAsunto.Text
            End If
        End If
    End Sub

    Private Sub txtMSN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSN.TextChanged
        Dim dtt() As DataRow

        ' Same write-back as txtAsunto_TextChanged, applied to the body, but guarded by
        ' datCargados being 30.
        If datCargados = 30 Then

            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 28)

            dtt = dttMensajes.Select("operacion = " & Me.operacion & " AND subopera = " & Me.subopera)

            dtt(0)("cuerpo") = Me.txtMSN.Text

            If Me.dgvSubopera.RowCount > 0 Then
                Me.dgvSubopera.CurrentRow.Cells("cuerpo").Value = Me.txtMSN.Text
            End If
        End If
    End Sub

End Class
