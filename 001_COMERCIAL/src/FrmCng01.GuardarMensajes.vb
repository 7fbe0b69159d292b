' Saves the form's edits: recipient lists per order status, message templates, per-user process
' masks and the general mail settings. Checkbox clicks in dgvUsuarios keep each user's three
' recipient flags exclusive, and AgregarCodigos folds the flags into comma-separated iduser lists
' on the current dttMensajesEdoPedidos row. tstGuardar_Click locks the form and starts
' BackgroundWorker2, which runs the four Guardar routines in order, each writing only rows whose
' RowState is Modified. On completion BackgroundWorker1 reloads every table, and its AcceptChanges
' calls clear the pending state. The handlers share datCargados as a gate that decides which of
' them may act.
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Threading
Imports System.ComponentModel
Imports Newtonsoft.Json

Partial Public Class FrmCng01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the signature into the dttMensajes row for the current operacion/subopera pair, and
    ''' only while datCargados is 1. The Select must match a row, or fila(0) throws.
    ''' </summary>
    Private Sub txtFirma_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirma.TextChanged
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")

            Dim fila() As DataRow = dttMensajes.Select("operacion = " & operacion & " AND subopera = " & subopera)
            fila(0).Item("firma") = txtFirma.Text

            ' The current sub-status row is mirrored only when dgvSubopera holds more than one
            ' row.
            If dgvSubopera.RowCount > 1 Then
                dgvSubopera.CurrentRow.Cells("firma").Value = txtFirma.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' GetEditedFormattedValue reads the pending checkbox value, so the test sees the state after
    ''' the click. datCargados is 3 during the moves so that dgvUsuarios_SelectionChanged, gated on
    ''' 1, does not rebuild the lists halfway through.
    ''' </summary>
    Private Sub dgvUsuarios_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvUsuarios.CellContentClick
        If e.ColumnIndex = dgvUsuarios.Columns("para_to").Index Or e.ColumnIndex = dgvUsuarios.Columns("para_cc").Index Or e.ColumnIndex = dgvUsuarios.Columns("para_bcc").Index Then
            If CBool(CStr(dgvUsuarios.CurrentCell.GetEditedFormattedValue(dgvUsuarios.CurrentRow.Index, DataGridViewDataErrorContexts.Commit))) Then
                datCargados = 3
                ' Short indexes overflow on a grid past 32767 rows or columns.
                Dim i, j As Short
                i = e.ColumnIndex
                j = e.RowIndex
                DesactivarCheckUsuarios(e.ColumnIndex)
                ' Moving to row 0 and back ends the edit, so the cell shows the value
                ' DesactivarCheckUsuarios wrote.
                dgvUsuarios.CurrentCell = dgvUsuarios("usuario", 0)
                dgvUsuarios.CurrentCell = dgvUsuarios.Item(i, j)
                datCargados = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the click handler, but it tests the committed CurrentCell.Value
    ''' instead of the edited value.
    ''' </summary>
    Private Sub dgvUsuarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvUsuarios.KeyPress
        If dgvUsuarios.CurrentCell.ColumnIndex = dgvUsuarios.Columns("para_to").Index Or dgvUsuarios.CurrentCell.ColumnIndex = dgvUsuarios.Columns("para_cc").Index Or dgvUsuarios.CurrentCell.ColumnIndex = dgvUsuarios.Columns("para_bcc").Index Then
            If CBool(CStr(dgvUsuarios.CurrentCell.Value)) Then
                datCargados = 3
                Dim i, j As Short
                i = dgvUsuarios.CurrentCell.ColumnIndex
                j = dgvUsuarios.CurrentCell.RowIndex
                DesactivarCheckUsuarios(dgvUsuarios.CurrentCell.ColumnIndex)
                dgvUsuarios.CurrentCell = dgvUsuarios("usuario", 0)
                dgvUsuarios.CurrentCell = dgvUsuarios.Item(i, j)
                datCargados = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the three flags exclusive for the current user. The chosen column becomes True and the
    ''' other two become False, both in dttUsuarios (as strings) and in the grid cells (as
    ''' Booleans). For example, choosing para_cc gives to False, cc True and bcc False. The grid row
    ''' index is used as the table row index. Sleep blocks the UI thread for 100 ms.
    ''' </summary>
    Private Sub DesactivarCheckUsuarios(ByVal colIndex As Integer)
        Thread.Sleep(100)
        If dgvUsuarios.Columns("para_to").Index = colIndex Then
            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_to") = "True"
            dgvUsuarios.CurrentRow.Cells("para_to").Value = True

            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_cc") = "False"
            dgvUsuarios.CurrentRow.Cells("para_cc").Value = False

            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_bcc") = "False"
            dgvUsuarios.CurrentRow.Cells("para_bcc").Value = False
        End If
        If dgvUsuarios.Columns("para_cc").Index = colIndex Then
            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_to") = "False"
            dgvUsuarios.CurrentRow.Cells("para_to").Value = False

            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_cc") = "True"
            dgvUsuarios.CurrentRow.Cells("para_cc").Value = True

            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_bcc") = "False"
            dgvUsuarios.CurrentRow.Cells("para_bcc").Value = False
        End If
        If dgvUsuarios.Columns("para_bcc").Index = colIndex Then
            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_to") = "False"
            dgvUsuarios.CurrentRow.Cells("para_to").Value = False

            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_cc") = "False"
            dgvUsuarios.CurrentRow.Cells("para_cc").Value = False

            dttUsuarios.Rows(dgvUsuarios.CurrentRow.Index)("para_bcc") = "True"
            dgvUsuarios.CurrentRow.Cells("para_bcc").Value = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only while datCargados is 4. Moving the current cell ends a pending checkbox edit
    ''' before the lists are rebuilt.
    ''' </summary>
    Private Sub dgvUsuarios_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUsuarios.LostFocus
        If datCargados = 4 Then
            If dgvUsuarios.RowCount > 0 Then
                dgvUsuarios.CurrentCell = dgvUsuarios("usuario", 0)
                AgregarCodigos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each selection change rebuilds the lists while datCargados is 1.
    ''' </summary>
    Private Sub dgvUsuarios_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUsuarios.SelectionChanged
        If datCargados = 1 Then
            If dgvUsuarios.RowCount > 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
                AgregarCodigos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans every user row and, for each of the three columns, joins the trimmed iduser of rows
    ''' whose flag text is "True" with commas, in table order. For example, users 5 and 7 flagged
    ''' para_to give "5,7", and no flags give "". dgvMensajesEdoPedidos needs a current row.
    ''' </summary>
    Private Sub AgregarCodigos()
        Dim txtPara_to, txtPara_cc, txtPara_bcc, cadena As String
        txtPara_to = ""
        txtPara_cc = ""
        txtPara_bcc = ""

        For i As Integer = 0 To dttUsuarios.Rows.Count - 1 Step 1
            cadena = ""
            cadena = dttUsuarios.Rows(i)("para_to").ToString
            If cadena = "True" Then
                If txtPara_to = "" Then
                    txtPara_to = Trim(dttUsuarios.Rows(i)("iduser").ToString)
                Else
                    txtPara_to = txtPara_to & "," & Trim(dttUsuarios.Rows(i)("iduser").ToString)
                End If
            End If

            cadena = dttUsuarios.Rows(i)("para_cc").ToString
            If cadena = "True" Then
                If txtPara_cc = "" Then
                    txtPara_cc = Trim(dttUsuarios.Rows(i)("iduser").ToString)
                Else
                    txtPara_cc = txtPara_cc & "," & Trim(dttUsuarios.Rows(i)("iduser").ToString)
                End If
            End If

            cadena = dttUsuarios.Rows(i)("para_bcc").ToString
            If cadena = "True" Then
                If txtPara_bcc = "" Then
                    txtPara_bcc = Trim(dttUsuarios.Rows(i)("iduser").ToString)
                Else
                    txtPara_bcc = txtPara_bcc & "," & Trim(dttUsuarios.Rows(i)("iduser").ToString)
                End If
            End If
        Next

        ' Writing the lists marks the status row Modified, so GuardarMensajesEdoPedidos picks it
        ' up.
        dttMensajesEdoPedidos.Rows(dgvMensajesEdoPedidos.CurrentRow.Index)("para_to") = txtPara_to
        dttMensajesEdoPedidos.Rows(dgvMensajesEdoPedidos.CurrentRow.Index)("para_cc") = txtPara_cc
        dttMensajesEdoPedidos.Rows(dgvMensajesEdoPedidos.CurrentRow.Index)("para_bcc") = txtPara_bcc
    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws if BackgroundWorker2 is still busy. Controls stay locked until the
    ''' reload started on completion unlocks them.
    ''' </summary>
    Private Sub tstGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstGuardar.Click
        tstMenu.Focus()
        proceso = 1
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)
        datCargados = 2
        ICLSLlenaControl.BloqueaControl(Me, True)
        Me.BackgroundWorker2.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The order matters because GuardarAutorProcesUsuarios switches the
    ''' connection and restores rutactual before GuardarGenerales writes.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        GuardarMensajesEdoPedidos()
        GuardarMensajes()
        GuardarAutorProcesUsuarios()
        GuardarGenerales()
    End Sub

    ''' <summary>
    ''' Restarting BackgroundWorker1 reloads and rebinds all grids. Its completion handler shows the
    ''' finished message because proceso is 1.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If dgvSubopera.RowCount > 1 Then
            Dim duplic As DataTable = dttSubopera.Clone
            dgvSubopera.DataSource = duplic
            dgvSubopera.Columns("asunto").Visible = True
            dgvSubopera.Columns("cuerpo").Visible = True
            dgvSubopera.Columns("firma").Visible = True
            dgvSubopera.Columns("operacion").Visible = True
            dgvSubopera.Columns("subopera").Visible = True
        End If

        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Sends one UPDATE per modified status row, keyed only by operacion, and writes all three
    ''' lists even if only one changed.
    ''' </summary>
    Private Sub GuardarMensajesEdoPedidos()
        Try
            For Each dr As DataRow In dttMensajesEdoPedidos.Rows
                If dr.RowState = DataRowState.Modified Then
                    ICLSManttoTablas.operacion("UPDATE tbl00002tk SET para_to = '" & dr("para_to") & "'" & ", para_cc = '" & dr("para_cc") & "', para_bcc = '" & dr("para_bcc") & "'" & " WHERE operacion = " & dr("operacion"))
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub GuardarMensajes()
        Try
            Dim cadacue, cadafirma As String

            For Each dr As DataRow In dttMensajes.Rows
                If dr.RowState = DataRowState.Modified Then
                    cadacue = PreparaCadenaMemo(dr("cuerpo").ToString, 1)
                    cadafirma = dr("firma").ToString

                    If ICLSDevuelveDts.DevuelveBand("operacion", "tbl00003tk", "WHERE operacion = " & dr("operacion") & " AND subopera = " & dr("subopera")) > 0 Then
                        ClsFuncionesTK.ConsultaParametros("UPDATE tbl00003tk SET asunto = @p0, cuerpo = @p1, firma = @p2 WHERE operacion = " & dr("operacion") & " AND subopera = " & dr("subopera"), dr("asunto").ToString, cadacue, cadafirma)
                    Else
                        ClsFuncionesTK.ConsultaParametros("INSERT INTO tbl00003tk VALUES (" & dr("operacion") & ", " & dr("subopera") & ", @p0, @p1, @p2)", dr("asunto").ToString, cadacue, cadafirma)
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 2 returns the characters unchanged. Any other mode adds a line feed after each carriage
    ''' return. For example, "a" &amp; vbCr &amp; "b" becomes "a" &amp; vbCrLf &amp; "b", and an
    ''' existing CRLF becomes CR LF LF. Mid is 1-based, hence j runs from 1 to Length. Empty input
    ''' returns "".
    ''' </summary>
    Private Function PreparaCadenaMemo(ByVal cadena As String, ByVal preparar As Byte) As String
        Dim cadenamemo As String
        Dim val As Integer
        cadenamemo = ""
        If preparar = 2 Then
            For j As Integer = 1 To cadena.Length Step 1
                val = 0
                val = Asc(Mid(cadena, j, 1))
                cadenamemo = cadenamemo & Mid(cadena, j, 1)

            Next
        Else
            For j As Integer = 1 To cadena.Length Step 1
                val = 0
                val = Asc(Mid(cadena, j, 1))

                If val = 13 Then
                    cadenamemo = cadenamemo & Mid(cadena, j, 1) & vbLf
                Else
                    cadenamemo = cadenamemo & Mid(cadena, j, 1)
                End If

            Next
        End If

        Return cadenamemo
    End Function

    ''' <summary>
    ''' Writes each modified user's mask through the rutatemp connection and then returns to
    ''' rutactual. After that it recomputes every process's validar flag from all users' masks.
    ''' </summary>
    Private Sub GuardarAutorProcesUsuarios()
        Try
            For Each dr As DataRow In dttAutorUsuarios.Rows
                If dr.RowState = DataRowState.Modified Then
                    CreaConnection(rutatemp, sTipoSistema)
                    ICLSManttoTablas.operacion("UPDATE tbl00001tk SET autoproces = " & dr("autoproces") & _
                                               " WHERE iduser = " & dr("iduser"))
                End If
            Next
            ' Restores rutactual even when no user row was modified. The Catch restores it as
            ' well.
            CreaConnection(rutactual, sTipoSistema)
            Dim j As Integer
            j = dgvAutorProcesos.RowCount - 1
            Dim validatabla As Boolean
            For i As Integer = 0 To j Step 1
                validatabla = CBool(ICLSDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc = 110 and ident=" & dgvAutorProcesos("cIdent", i).Value, "S"))
                Dim cidcampo As String = dgvAutorProcesos.Item(cIdent.Index, i).Value
                ' El proceso queda controlado (validar) mientras algún usuario lo tenga autorizado en su suma, no según el usuario a la vista.
                Dim valor As Integer = CInt(dgvAutorProcesos("valor", i).Value)
                ' A process counts as authorized when any user's mask has its bit. For example,
                ' valor 4 with masks 13 and 2 gives 13 Mod 8 = 5, which is at least 4, so it is
                ' authorized. Val turns blank text into 0, which sets no bits.
                Dim autorizado As Boolean = dttAutorUsuarios.Rows.Cast(Of DataRow).Any(Function(u) Val(u("autoproces").ToString) Mod (valor * 2) >= valor)
                ' The UPDATE is sent only when the stored flag differs from the computed one.
                ' AdminPAQ takes .F./.T. literals, and the other systems take 0/1.
                If validatabla And Not autorizado Then
                    Dim sval As String
                    If sTipoSistema = "AdminPAQ" Then
                        sval = ".F."
                        ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & sval & " WHERE ctipodoc = 110 and ident=" & dgvAutorProcesos("cIdent", i).Value)
                    Else
                        sval = "0"
                        ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & sval & " WHERE ctipodoc = 110 and ident=" & dgvAutorProcesos("cIdent", i).Value)
                    End If
                Else
                    If autorizado And validatabla = False Then
                        Dim sval As String
                        If sTipoSistema = "AdminPAQ" Then
                            sval = ".T."
                        Else
                            sval = "1"
                        End If
                        ICLSManttoTablas.operacion("UPDATE tblconfiguraciontk SET validar=" & sval & " WHERE ctipodoc = 110 and ident=" & dgvAutorProcesos("cIdent", i).Value)
                    End If
                End If

            Next
        Catch ex As Exception
            CreaConnection(rutactual, sTipoSistema)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the mail settings to two tblconceptostk rows, (ident 1, ctipodoc 5000) and (ident 4,
    ''' ctipodoc 5003), choosing the statements from the three checkboxes.
    ''' </summary>
    Private Sub GuardarGenerales()
        Try
            If chkSrvOutlook.Checked Then
                If chkEnvioAdministrador.Checked = True Then
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET valida = 0, clave = '1' WHERE ident = 1 AND ctipodoc = 5000")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET valida = 0, clave = '0' WHERE ident = 1 AND ctipodoc = 5000")
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET valida = 0, clave = '0' WHERE ident = 4 AND ctipodoc = 5003")
                    chkVisualizaMSN.Checked = False
                End If
            Else
                ICLSManttoTablas.operacion("UPDATE tblconceptostk SET valida = 1 WHERE ident = 1 AND ctipodoc = 5000")
                If chkVisualizaMSN.Checked = True Then
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET valida = 0 WHERE ident = 4 AND ctipodoc = 5003")
                Else
                    ICLSManttoTablas.operacion("UPDATE tblconceptostk SET valida = 1 WHERE ident = 4 AND ctipodoc = 5003")
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tries a TCP connection to port 25 of the host in txtSrvSMTP, which blocks until it connects
    ''' or fails. Any exception, such as an unknown host or a refused connection, sets mensajeSMTP
    ''' and keeps the host in servidorSMTP. BackgroundWorker1's completion handler then shows the
    ''' message and puts that host back into txtSrvSMTP. Success leaves mensajeSMTP empty.
    ''' </summary>
    Private Sub ValidarSMTP()
        Try
            mensajeSMTP = ""
            Dim smtpClient As New System.Net.Sockets.TcpClient(Trim(txtSrvSMTP.Text), 25)
            If smtpClient.Connected Then
                smtpClient.Close()
            End If
        Catch ex As Exception
            mensajeSMTP = "Error en el Servidor SMTP especificado"
            servidorSMTP = Trim(txtSrvSMTP.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Shows message 6 only while datCargados is 2.
    ''' </summary>
    Private Sub txtSrvSMTP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvSMTP.TextChanged
        If datCargados = 2 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 6)
        End If
    End Sub

    ''' <summary>
    ''' Every tab switch resets the status message to code 4.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 4)
    End Sub

End Class
