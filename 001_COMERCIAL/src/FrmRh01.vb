' Maintains the table of non-working days, where each record marks a date and cycle number as not
' worked, either for one machine or for every cycle of every shift group. Load opens the database
' connection and starts BackgroundWorker1. The worker reads the existing records into dtDiasNoLab,
' and its completion handler binds them to dgvDiasNoLab and unlocks the form. The concept combo
' picks the capture mode: a per-machine entry (machine code, name and cycle combo) or a grid of
' all shift-group cycles for the chosen date. Saving and deleting write SQL in the date syntax of
' the active system type, then restart the worker so the list reloads.
Imports System.ComponentModel
Public Class FrmRh01
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Chooses what tstEliminar acts on. The cmbConcepto handler sets it to foco_die_Y_Ocho or
    ''' foco_ter, and the two grids' GotFocus handlers overwrite it.
    ''' </summary>
    Dim focoGrid As Short = CLSFocoGrid.foco_ter
    ''' <summary>
    ''' Shift group id (grupos.idturno) of the machine last loaded by CargarTurnos, or CNT_CERO when
    ''' that machine has none. A per-machine save stores it as idtblturno.
    ''' </summary>
    Dim idTurnoMaq As Short = 0
    ''' <summary>
    ''' Set by txtCodigoM_KeyDown. txtCodigoM_LostFocus validates the typed code only while this
    ''' still equals BANDERA_DOWN.
    ''' </summary>
    Dim BbanderaF3 As Byte = BANDERA_DOWN
    ''' <summary>
    ''' Gate for cmbConcepto_SelectedIndexChanged. It stays CNT_CERO while data loads and the combo
    ''' is refilled, and becomes CNT_DOS once RunWorkerCompleted finishes, so selection changes made
    ''' during filling are ignored.
    ''' </summary>
    Dim datCargados As Byte = 0
    Dim rutactual As String
    Dim rutatemp As String
    ''' <summary>
    ''' Filled on the worker thread by CargarDiasNoLab and bound to the grid only in
    ''' RunWorkerCompleted, which runs back on the UI thread.
    ''' </summary>
    Private WithEvents dtDiasNoLab As DataTable


    ''' <summary>
    ''' Disposes the worker when the window handle goes away, and disposes the form too unless a
    ''' dispose is already in progress.
    ''' </summary>
    Private Sub FRMRH01_HandleDestroyed(sender As Object, e As System.EventArgs) Handles MyBase.HandleDestroyed
        BackgroundWorker1.Dispose()
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub FrmRh01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For AdminPAQ, rutatemp keeps the company path up to, but not including, its last
        ' backslash.
        rutactual = FrmPrincipal.PRutaEmpresa
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        Else
            rutatemp = "CompacAdmin"
        End If
        ' The connection must exist before the worker's first query, so it is created ahead of
        ' RunWorkerAsync.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)

        datCargados = CNT_CERO
        Me.ICLSConfiguraControl.InicializaForm(Me, "Días no laborales")

        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo")
        ' The form stays locked until BackgroundWorker1_RunWorkerCompleted unlocks it.
        Call Me.ICLSLlenaControl.BloqueaControl(Me, True)

        Me.BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It touches only dtDiasNoLab and no controls.
    ''' </summary>
    Private Sub CargarDiasNoLab()
        Try
            datCargados = CNT_CERO
            Dim DtsDiasNoLab As New DataSet
            ' LEFT JOINs keep records whose machine or concept has no match. The INNER JOIN on
            ' tblturnos drops records whose idtblturno matches no shift group.
            DtsDiasNoLab = ICLSDevuelveDts.DevuelveDTS("DN.fecha, DN.turno, DN.maquina, M.nombre, CTK.descrip as concepto, DN.idtblconce, DN.idtblturno",
                                                       "dias_no_laborales DN LEFT JOIN Maquinas M ON DN.maquina = M.clave LEFT JOIN tblconceptostk CTK ON CTK.ident = DN.idtblconce AND CTK.ctipodoc = 80 INNER JOIN tblturnos turnos ON DN.idtblturno=turnos.idturno", "ORDER BY DN.fecha", CNT_CERO)
            dtDiasNoLab = DtsDiasNoLab.Tables(CNT_CERO)
            Dim dtsTurnos As New DataSet
            dtsTurnos = ICLSDevuelveDts.DevuelveDTS("idturno, nombregrup", "tblturnos", "", CNT_DIEZ_Y_SEIS)
            ' Records with idtblconce "1" have no machine. Their "nombre" column is filled with
            ' the shift group name looked up by idtblturno. If no group matches, drct(CNT_CERO)
            ' raises an error that the Catch reports.
            For Each dr As DataRow In dtDiasNoLab.Rows
                If dr("idtblconce") = "1" Then
                    Dim drct() As DataRow = dtsTurnos.Tables(CNT_CERO).Select("idturno = " & dr("idtblturno"))
                    dr("nombre") = Trim(drct(CNT_CERO)("nombregrup"))
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the F3 search for active machines, then copies the picked code and name into the form
    ''' and reloads the cycle combo.
    ''' </summary>
    Private Sub ConsultaMaquina()
        ' A message that is still showing means the previous code was not accepted, so the code
        ' box is cleared before searching.
        If lblMensajes.Text <> "" Then
            txtCodigoM.Text = ""
        End If

        Try
            ' The search settings go into shared OdbConnection fields and must be set before
            ' BuscaF3 is called.
            OdbConnection.GCampo1 = "clave"
            OdbConnection.GCampo2 = "nombre"
            OdbConnection.GCampo3 = "estado"
            OdbConnection.Gtabla = "maquinas"
            OdbConnection.GCondicion = "WHERE estado=0 and"
            ICLSConfiguraControl.BuscaF3(txtCodigoM, CNT_UNO, CNT_TRES, Nothing)
            ' Setting txtCodigoM.Text fires txtCodigoM_TextChanged, which blanks txtNombreM and
            ' empties cmbTurnos. That is why the name is assigned after the code and the combo is
            ' filled last.
            txtCodigoM.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNombreM.Text = Trim(FrmGen002_Busquedas.GDescripcion)
            LimpiarComboBox(cmbTurnos)

            If Trim(txtNombreM.Text) <> "" Then
                Call CargarTurnos()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdF3_Click(sender As Object, e As EventArgs) Handles cmdF3.Click
        Call ConsultaMaquina()
    End Sub

    Private Sub txtCodigoM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoM.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' The TAB sent below moves focus away and fires LostFocus. With the flag set to
            ' BANDERA_FINGRID, LostFocus does not look up the code a second time.
            BbanderaF3 = BANDERA_FINGRID
            Call ConsultaMaquina()
            SendKeys.Send("{TAB}")
        Else
            BbanderaF3 = BANDERA_UP
        End If
    End Sub

    Private Sub txtCodigoM_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoM.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbTurnos with one "CICLO n" item for each n from CNT_UNO to the machine group's
    ''' turnodiari, then selects the first item. Callers empty the combo beforehand, because this
    ''' method only adds items.
    ''' </summary>
    Private Sub CargarTurnos()
        Try
            Dim CmaquinaT As String = ""
            CmaquinaT = ICLSDevuelveDts.DevuelveValorParametros("SELECT idturno FROM grupos WHERE maquina = @p0", "S", Trim(txtCodigoM.Text))

            ' The lookup reports a missing group as "NULL" or as an empty string, and both show
            ' the warning.
            If CmaquinaT = "NULL" Or CmaquinaT = "" Then
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este Centro de Tabajo no tiene Ciclos de Producción asignados", CNT_TRES)
                idTurnoMaq = CNT_CERO
            Else
                ' The returned text is converted to Short. A non-numeric value raises an error,
                ' which the Catch reports.
                idTurnoMaq = CmaquinaT
                Dim dtsTurno As New DataSet
                dtsTurno = ICLSDevuelveDts.DevuelveDTS("nombregrup, turnodiari", "tblturnos",
                                                          " WHERE idturno = " & idTurnoMaq, CNT_CERO)
                If dtsTurno.Tables(CNT_CERO).Rows.Count > CNT_CERO Then
                    Dim maxTurnos As Short = dtsTurno.Tables(CNT_CERO).Rows(CNT_CERO)("turnodiari")
                    For index As Short = CNT_UNO To maxTurnos
                        cmbTurnos.Items.Add("CICLO " & index)
                    Next
                    cmbTurnos.SelectedIndex = CNT_CERO
                End If


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates a code typed by hand. An inactive or unknown machine shows "Registro no
    ''' encontrado" and leaves the name empty. A valid one fills the name and loads its cycles.
    ''' </summary>
    Private Sub txtCodigoM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoM.LostFocus
        Try
            If BbanderaF3 = BANDERA_DOWN Then
                If txtCodigoM.Text <> "" Then
                    Dim CmaquinaT As String = ""
                    CmaquinaT = ICLSDevuelveDts.DevuelveValorParametros("SELECT nombre FROM maquinas WHERE clave=@p0 AND estado=0", "S", txtCodigoM.Text)

                    If CmaquinaT = "NULL" Or CmaquinaT = "" Then
                        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Registro no encontrado", CNT_CINCO_Y_MEDIO)
                        txtNombreM.Text = ""
                    Else
                        txtNombreM.Text = Trim(CmaquinaT)
                        Call CargarTurnos()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any edit to the code discards the name and cycles found for the previous code, so a stale
    ''' machine can't be saved with a new code.
    ''' </summary>
    Private Sub txtCodigoM_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoM.TextChanged
        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CNT_CIENTO)
        txtNombreM.Text = ""
        LimpiarComboBox(cmbTurnos)
    End Sub

    Private Sub cmbConcepto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbConcepto.SelectedIndexChanged
        ' The concept whose SelectedValue is 1 captures whole cycles for all shift groups. It
        ' disables the machine panel and fills the cycle grid. Any other concept re-enables the
        ' machine panel and empties the grid.
        If datCargados = CNT_DOS Then
            If cmbConcepto.SelectedValue = 1 Then
                focoGrid = CLSFocoGrid.foco_die_Y_Ocho
                pnlMaquinas.Enabled = False
                txtCodigoM.Text = ""
                txtNombreM.Text = ""
                LimpiarComboBox(cmbTurnos)
                dgvTurnosNoLab.Enabled = True
                CargarTurnosNoLab()
            Else
                focoGrid = CLSFocoGrid.foco_ter
                pnlMaquinas.Enabled = True
                dgvTurnosNoLab.Rows.Clear()
                dgvTurnosNoLab.Enabled = False
            End If
            Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 0)
        End If
    End Sub

    ''' <summary>
    ''' Builds one grid row per cycle of every shift group. For example, a group whose turnodiari is
    ''' 3 adds rows with turno CNT_UNO through 3, each carrying that group's name and idturno. indx
    ''' tracks the next row index, because Rows.Add always appends at the end.
    ''' </summary>
    Private Sub CargarTurnosNoLab()
        Try
            dgvTurnosNoLab.Rows.Clear()
            Dim dtsTurnos As New DataSet
            dtsTurnos = ICLSDevuelveDts.DevuelveDTS("idturno, nombregrup, turnodiari", "tblturnos", "", CNT_DIEZ_Y_OCHO)
            Dim indx As Integer = 0
            For Each dr As DataRow In dtsTurnos.Tables(0).Rows
                Dim maxCiclos As Short = Trim(dr("turnodiari"))
                For i As Short = CNT_UNO To maxCiclos
                    dgvTurnosNoLab.Rows.Add()
                    ' The row date copies the picker text. dtpDiaNoLaboral_ValueChanged rewrites
                    ' it whenever the picker changes.
                    dgvTurnosNoLab.Item("fecha", indx).Value = dtpDiaNoLaboral.Text
                    dgvTurnosNoLab.Item("turno", indx).Value = i
                    dgvTurnosNoLab.Item("nombre", indx).Value = Trim(dr("nombregrup"))
                    dgvTurnosNoLab.Item("idturno", indx).Value = Trim(dr("idturno"))
                    indx += 1
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tstNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstNuevo.Click
        Call limpiaDatos()
        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 0)
    End Sub

    Private Sub limpiaDatos()
        Me.ICLSLlenaControl.limpiarControl(Me, False)
        ' Resets the date to the server's current date. Setting the concept index afterwards fires
        ' cmbConcepto_SelectedIndexChanged once data is loaded.
        dtpDiaNoLaboral.Text = ICLSLlenaControl.FechaServer.Date
        txtNombreM.Enabled = False
        cmbConcepto.SelectedIndex = CNT_UNO
    End Sub

    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves either every cycle listed in the grid (concept CNT_UNO) or one machine cycle. Each
    ''' path skips records that already exist and reloads the list through the worker on success.
    ''' </summary>
    Private Sub tstGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstGuardar.Click
        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo",
                                         5)
        Call Me.ICLSLlenaControl.BloqueaControl(Me, True)

        Dim idtblConcepto As Short = cmbConcepto.SelectedValue
        Dim fecha As Date = dtpDiaNoLaboral.Text
        Dim concepto As String = Trim(cmbConcepto.GetItemText(cmbConcepto.SelectedItem))

        Try
            If idtblConcepto = CNT_UNO Then
                If dgvTurnosNoLab.Rows.Count > CNT_CERO Then
                    ' Each grid row is checked for an existing whole-cycle record with the same
                    ' date, cycle and group. Only rows whose check does not return CNT_UNO are
                    ' inserted, so saving twice adds nothing new.
                    For index As Short = CNT_CERO To dgvTurnosNoLab.Rows.Count - CNT_UNO
                        fecha = dgvTurnosNoLab.Item("fecha", index).Value
                        Dim bandfecha As String
                        ' AdminPAQ expects a date literal of the form {^yyyy/MM/dd}. The other
                        ' system type receives a 'yyyyMMdd' string. The same split appears in
                        ' every statement below.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            bandfecha = ICLSDevuelveDts.DevuelveBand("turno", "dias_no_laborales", "WHERE fecha = {^" & fecha.ToString("yyyy/MM/dd") & "} AND turno = " & dgvTurnosNoLab.Item("turno", index).Value & " AND idtblconce = 1" & " AND idtblturno = " & dgvTurnosNoLab.Item("idturno", index).Value)
                        Else
                            bandfecha = ICLSDevuelveDts.DevuelveBand("turno", "dias_no_laborales", "WHERE fecha = '" & fecha.ToString("yyyyMMdd") & "' AND turno = " & dgvTurnosNoLab.Item("turno", index).Value & " AND idtblconce = 1" & " AND idtblturno = " & dgvTurnosNoLab.Item("idturno", index).Value)
                        End If
                        If bandfecha <> CNT_UNO Then
                            ' The date passed is the picker text. It matches the row dates because
                            ' the picker's change handler keeps the grid in step.
                            Call GuardarDatos(concepto, dgvTurnosNoLab.Item("turno", index).Value, dtpDiaNoLaboral.Text, "N/A", cmbConcepto.SelectedValue, dgvTurnosNoLab.Item("idturno", index).Value)
                        End If
                    Next
                    dgvTurnosNoLab.Rows.Clear()
                    limpiaDatos()
                    Me.BackgroundWorker1.RunWorkerAsync()
                Else
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "No existen Ciclos de Poducción capturados, favor de verificarlo.", CNT_TRES)
                    Call Me.ICLSLlenaControl.BloqueaControl(Me, False)
                    cmbTurnos.Focus()
                End If
            Else
                ' The per-machine path requires a validated machine name and a selected cycle
                ' before it queries for duplicates.
                If txtNombreM.Text = "" Then
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "No se puede guardar por falta de registros", CNT_DOS)
                    Call Me.ICLSLlenaControl.BloqueaControl(Me, False)
                    txtCodigoM.Focus()
                ElseIf cmbTurnos.SelectedIndex = -1 Then
                    Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Este Centro de Tabajo no tiene Ciclos de Producción asignados", CNT_OCHO)
                    Call Me.ICLSLlenaControl.BloqueaControl(Me, False)
                    cmbTurnos.Focus()
                Else
                    Dim BanDia As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The cycle number is the combo index plus CNT_UNO, because items were
                        ' added from CNT_UNO upward. Selecting the third item (index 2), for
                        ' example, stores 2 + CNT_UNO. BanDia takes VERDADERO when a record with
                        ' the same date, cycle and machine already exists.
                        BanDia = If(ClsFuncionesTK.ConsultaParametros("SELECT * FROM dias_no_laborales WHERE fecha = {^" & fecha.ToString("yyyy/MM/dd") & "} AND turno = " & (cmbTurnos.SelectedIndex + CNT_UNO) & " AND maquina = @p0", txtCodigoM.Text).Rows.Count > 0, VERDADERO, FALSO)
                    Else
                        BanDia = If(ClsFuncionesTK.ConsultaParametros("SELECT * FROM dias_no_laborales WHERE fecha = '" & fecha.ToString("yyyyMMdd") & "' AND turno = " & (cmbTurnos.SelectedIndex + CNT_UNO) & " AND maquina = @p0", txtCodigoM.Text).Rows.Count > 0, VERDADERO, FALSO)
                    End If

                    If BanDia = CNT_UNO Then
                        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "El registro ya existe", CNT_SEIS)
                        Call Me.ICLSLlenaControl.BloqueaControl(Me, False)
                        cmbConcepto.Focus()
                    Else
                        ' A machine record stores idTurnoMaq, the group found when the machine was
                        ' loaded, as its idtblturno.
                        Call GuardarDatos(concepto, (cmbTurnos.SelectedIndex + CNT_UNO), dtpDiaNoLaboral.Text, txtCodigoM.Text, cmbConcepto.SelectedValue, idTurnoMaq)
                        limpiaDatos()
                        Me.BackgroundWorker1.RunWorkerAsync()
                        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", CNT_SIETE)
                    End If
                End If
            End If
            ' When no reload was started (the validation branches), the form is cleared here. When
            ' the worker is running, clearing is left out.
            If Not Me.BackgroundWorker1.IsBusy Then limpiaDatos()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub GuardarDatos(ByVal concepto As String, ByVal turno As Short, ByVal fecha As Date, ByVal clvMaquina As String, ByVal idtblConcepto As Short, ByVal idtblTurno As Short)
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ClsFuncionesTK.ConsultaParametros("INSERT INTO dias_no_laborales VALUES ({^" & fecha.ToString("yyyy/MM/dd") & "}, " & turno & ", @p0, @p1, " & idtblConcepto & ", " & idtblTurno & ")", concepto, clvMaquina)
            Else
                ClsFuncionesTK.ConsultaParametros("INSERT INTO dias_no_laborales VALUES ('" & fecha.ToString("yyyyMMdd") & "', " & turno & ", @p0, @p1, " & idtblConcepto & ", " & idtblTurno & ")", concepto, clvMaquina)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the combo with no items. The add-then-clear step does not leave the dummy item
    ''' behind.
    ''' </summary>
    Private Sub LimpiarComboBox(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("Aaa")
        combo.Items.Clear()
    End Sub

    Private Sub tstEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstEliminar.Click
        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 15)
        Try
            ' Only foco_die_Y_Ocho removes the current row of the unsaved cycle grid. Any other
            ' value, including those set by the grids' GotFocus handlers, leads to the database
            ' delete of dgvDiasNoLab's current record after confirmation.
            If focoGrid = CLSFocoGrid.foco_die_Y_Ocho Then
                'Eliminar los renglones del grid
                If dgvTurnosNoLab.Rows.Count > CNT_CERO Then
                    dgvTurnosNoLab.Rows.RemoveAt(dgvTurnosNoLab.CurrentRow.Index)
                End If
            Else
                If dgvDiasNoLab.Rows.Count > CNT_CERO Then
                    Dim answer As Integer = MessageBox.Show("¿Desea eliminar este día no laboral?", "Atención", MessageBoxButtons.YesNo)
                    If answer = DialogResult.Yes Then
                        ' Blanking the code first means FormClosing finds no pending machine
                        ' entry.
                        txtCodigoM.Text = ""
                        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", CNT_DOS)
                        Call Me.ICLSLlenaControl.BloqueaControl(Me, True)

                        Dim nfec As Date = Trim(dgvDiasNoLab.CurrentRow.Cells("nfecha").Value)
                        Dim nturn As Short = Trim(dgvDiasNoLab.CurrentRow.Cells("nturno").Value)
                        Dim nmaq As String = Trim(dgvDiasNoLab.CurrentRow.Cells("nmaquina").Value)
                        Dim idtblconce As Short = Trim(dgvDiasNoLab.CurrentRow.Cells("nidtblconce").Value)
                        ' Whole-cycle records are matched by date, cycle and group id. Machine
                        ' records are matched by date, cycle and machine code.
                        If idtblconce = CNT_UNO Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ICLSManttoTablas.operacion("DELETE FROM dias_no_laborales WHERE fecha = {^" & nfec.ToString("yyyy/MM/dd") & "} AND turno = " & nturn & " AND idtblconce = 1 AND idtblturno = " & Trim(dgvDiasNoLab.CurrentRow.Cells("nidtblturno").Value))
                            Else
                                ICLSManttoTablas.operacion("DELETE FROM dias_no_laborales WHERE fecha = '" & nfec.ToString("yyyyMMdd") & "' AND turno = " & nturn & " AND idtblconce = 1 AND idtblturno = " & Trim(dgvDiasNoLab.CurrentRow.Cells("nidtblturno").Value))
                            End If

                        Else
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ClsFuncionesTK.ConsultaParametros("DELETE FROM dias_no_laborales WHERE fecha = {^" & nfec.ToString("yyyy/MM/dd") & "} AND turno = " & nturn & " AND maquina = @p0", nmaq)
                            Else
                                ClsFuncionesTK.ConsultaParametros("DELETE FROM dias_no_laborales WHERE fecha = '" & nfec.ToString("yyyyMMdd") & "' AND turno = " & nturn & " AND maquina = @p0", nmaq)
                            End If
                        End If
                        ' Reloading through the worker unlocks the form in RunWorkerCompleted. If
                        ' the user answers No, the form was never locked.
                        Me.BackgroundWorker1.RunWorkerAsync()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmbTurnos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTurnos.SelectedIndexChanged
        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "")
    End Sub

    ''' <summary>
    ''' Keeps every unsaved cycle row's date equal to the picker, since saving uses the picker
    ''' value.
    ''' </summary>
    Private Sub dtpDiaNoLaboral_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDiaNoLaboral.ValueChanged
        Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 3)
        If dgvTurnosNoLab.Rows.Count > CNT_CERO Then
            For index As Short = CNT_CERO To dgvTurnosNoLab.Rows.Count - CNT_UNO
                dgvTurnosNoLab.Item("fecha", index).Value = dtpDiaNoLaboral.Text
            Next
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Call CargarDiasNoLab()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after CargarDiasNoLab. It refills the concept combo and bars past
    ''' dates by taking the picker minimum from the server date. Then it binds and trims the list.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ICLSLlenaControl.llenaCombo(cmbConcepto, "ident, descrip", "tblconceptostk", "WHERE ident > 0 AND ctipodoc = 80")

            dtpDiaNoLaboral.MinDate = ICLSLlenaControl.FechaServer.Date
            Me.dgvDiasNoLab.DataSource = Me.dtDiasNoLab
            Me.ICLSLlenaControl.TrimDataGridView(Me.dgvDiasNoLab)

            Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "")
            Me.ICLSLlenaControl.BloqueaControl(Me, False)
            pnlMaquinas.Enabled = True
            ' The gate opens before SelectedIndex is set, so this selection applies the panel and
            ' grid state for the first concept.
            datCargados = CNT_DOS
            cmbConcepto.SelectedIndex = CNT_CERO
            cmbConcepto.Focus()
            Call Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvTurnosNoLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTurnosNoLab.GotFocus
        focoGrid = CLSFocoGrid.foco_dos
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when a machine code is still typed, and answering No cancels the
    ''' close. Errors here are swallowed so the form can still close.
    ''' </summary>
    Private Sub FrmRh01_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If txtCodigoM.Text <> "" Then
                If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvDiasNoLab_GotFocus(sender As Object, e As EventArgs) Handles dgvDiasNoLab.GotFocus
        focoGrid = CLSFocoGrid.foco_diez_Y_Seis
    End Sub

End Class
