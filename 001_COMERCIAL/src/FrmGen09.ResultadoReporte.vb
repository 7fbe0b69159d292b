' Shows a production report in the dgvReporteProd grid and reloads it when the user changes the
' report mode, the process filter or the order. When BackgroundWorker2 finishes, the filtered
' table dttDatosFiltrados is bound to the grid. Columns are then shown, hidden and reordered
' according to which of the four rdoProd options is checked, and the form is unlocked. The shared
' flag datCargados gates most handlers, so searches run only while it equals 1.
' tstActualizar_Click sets it to 0, locks the form, refills cmbProcesos and starts
' BackgroundWorker1, and the locked form is released later in
' BackgroundWorker2_RunWorkerCompleted.
Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on the UI thread after the background query finishes, so it may touch controls. If
    ''' any named column is missing, the Catch shows the message and unlocks the form, and the later
    ''' steps do not run.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try
            ' Binding replaces the grid's rows and columns with those of dttDatosFiltrados, so
            ' every column name looked up below must exist in that table.
            dgvReporteProd.DataSource = dttDatosFiltrados

            ' Every column is made visible before the mode-specific hiding, otherwise columns
            ' hidden by a previous mode would stay hidden. The bound stops at Count - 3, so the
            ' last two columns keep their current visibility: with 30 columns, indices 0 to 27 are
            ' shown and 28 and 29 are untouched. With fewer than three columns the loop does not
            ' run.
            For indice = 0 To dgvReporteProd.Columns.Count - 3
                dgvReporteProd.Columns(indice).Visible = True
            Next

            ' The four mode blocks are separate If statements, not ElseIf, so each checked option
            ' applies its settings in turn; if none is checked, every column the loop showed stays
            ' visible.
            If rdoProdMaq.Checked Then
                dgvReporteProd.Columns("cancel_vir").Visible = False
                dgvReporteProd.Columns("intercalado").Visible = False
                dgvReporteProd.Columns("ident").Visible = False
                dgvReporteProd.Columns("seccion").Visible = False
                dgvReporteProd.Columns("mpreserva").Visible = True
                dgvReporteProd.Columns("statord").Visible = False
                dgvReporteProd.Columns("padrepp").Visible = False
                dgvReporteProd.Columns("codigopp").Visible = False
                dgvReporteProd.Columns("ordenpp").Visible = True
                dgvReporteProd.Columns("foliopp").Visible = False
                dgvReporteProd.Columns("totalprodpp").Visible = False
                dgvReporteProd.Columns("proceso").Visible = True
                dgvReporteProd.Columns("salida_act").Visible = True
                dgvReporteProd.Columns("Observaciones").Visible = False
                ' DisplayIndex changes only the on-screen position, not the index in Columns, and
                ' the other columns shift to make room. Here machine comes first, then mold, then
                ' mold name.
                dgvReporteProd.Columns("maquina").DisplayIndex = 0
                dgvReporteProd.Columns("molde").DisplayIndex = 1
                dgvReporteProd.Columns("nombreMolde").DisplayIndex = 2
            End If

            If rdoProdMol.Checked Then
                dgvReporteProd.Columns("cancel_vir").Visible = False
                dgvReporteProd.Columns("intercalado").Visible = False
                dgvReporteProd.Columns("ident").Visible = False
                dgvReporteProd.Columns("seccion").Visible = True
                dgvReporteProd.Columns("mpreserva").Visible = False
                dgvReporteProd.Columns("statord").Visible = False
                dgvReporteProd.Columns("padrepp").Visible = False
                dgvReporteProd.Columns("codigopp").Visible = False
                dgvReporteProd.Columns("ordenpp").Visible = False
                dgvReporteProd.Columns("foliopp").Visible = True
                dgvReporteProd.Columns("totalprodpp").Visible = False
                dgvReporteProd.Columns("proceso").Visible = False
                dgvReporteProd.Columns("salida_act").Visible = False
                ' In the mold view the order is mold, mold name, then machine.
                dgvReporteProd.Columns("molde").DisplayIndex = 0
                dgvReporteProd.Columns("nombreMolde").DisplayIndex = 1
                dgvReporteProd.Columns("maquina").DisplayIndex = 2
            End If

            If rdoProdMaMd.Checked Then
                dgvReporteProd.Columns("cancel_vir").Visible = False
                dgvReporteProd.Columns("intercalado").Visible = True
                dgvReporteProd.Columns("ident").Visible = False
                dgvReporteProd.Columns("seccion").Visible = True
                dgvReporteProd.Columns("mpreserva").Visible = False
                dgvReporteProd.Columns("statord").Visible = True
                dgvReporteProd.Columns("padrepp").Visible = False
                dgvReporteProd.Columns("codigopp").Visible = False
                dgvReporteProd.Columns("ordenpp").Visible = False
                dgvReporteProd.Columns("foliopp").Visible = True
                dgvReporteProd.Columns("totalprodpp").Visible = False
                dgvReporteProd.Columns("proceso").Visible = False
                dgvReporteProd.Columns("salida_act").Visible = False
                ' Only the machine column is moved in this mode; the rest keep their bound order.
                dgvReporteProd.Columns("maquina").DisplayIndex = 0
            End If

            ' This mode hides far more columns than the others, including machine and mold, and
            ' reveals the padrePP and codigoPP columns.
            If rdoProdMP.Checked Then
                dgvReporteProd.Columns("cliente").Visible = False
                dgvReporteProd.Columns("fecha_manto").Visible = False
                dgvReporteProd.Columns("turno_manto").Visible = False
                dgvReporteProd.Columns("fecha_cli").Visible = False
                dgvReporteProd.Columns("fecha_ent").Visible = False
                dgvReporteProd.Columns("ordenPP").Visible = False
                dgvReporteProd.Columns("folioPP").Visible = False
                dgvReporteProd.Columns("padrePP").Visible = True
                dgvReporteProd.Columns("codigoPP").Visible = True
                dgvReporteProd.Columns("total_prod").Visible = False
                dgvReporteProd.Columns("horas").Visible = True
                dgvReporteProd.Columns("t_ini").Visible = False
                dgvReporteProd.Columns("t_fin").Visible = False
                dgvReporteProd.Columns("maquina").Visible = False
                dgvReporteProd.Columns("molde").Visible = False
                dgvReporteProd.Columns("nombreMolde").Visible = False
                dgvReporteProd.Columns("rh").Visible = False
                dgvReporteProd.Columns("observa").Visible = False
                dgvReporteProd.Columns("cancel_vir").Visible = True
                dgvReporteProd.Columns("intercalado").Visible = False
                dgvReporteProd.Columns("ident").Visible = False
                dgvReporteProd.Columns("seccion").Visible = True
                dgvReporteProd.Columns("mpreserva").Visible = True
                dgvReporteProd.Columns("statord").Visible = False
                ' The codigo column is placed first in this view.
                dgvReporteProd.Columns("codigo").DisplayIndex = 0
            End If

            'BORRA FILAS VACIAS
            ICLSLlenaControl.TrimDataGridView(dgvReporteProd)

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 144)

            ' The form was locked by tstActualizar_Click, so this unlock must happen on success
            ' and again in the Catch, or the form would stay disabled.
            ICLSLlenaControl.BloqueaControl(Me, False)

            TabControl1.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ICLSLlenaControl.BloqueaControl(Me, False)
        End Try
    End Sub

    Private Sub rdoProdMaq_Click(sender As Object, e As EventArgs) Handles rdoProdMaq.Click
        ' Clicks made while datCargados is not 1, such as during a reload, do nothing; otherwise a
        ' status message is posted and BuscarXBitacora reruns the search for the newly chosen
        ' mode.
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 123)
            BuscarXBitacora()
        End If
    End Sub

    ''' <summary>
    ''' Same gate as the other mode options; only the message code differs.
    ''' </summary>
    Private Sub rdoProdMol_Click(sender As Object, e As EventArgs) Handles rdoProdMol.Click
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 4)
            BuscarXBitacora()
        End If
    End Sub

    Private Sub rdoProdMaMd_Click(sender As Object, e As EventArgs) Handles rdoProdMaMd.Click
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 117)
            BuscarXBitacora()
        End If
    End Sub

    Private Sub rdoProdMP_Click(sender As Object, e As EventArgs) Handles rdoProdMP.Click
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 5)
            BuscarXBitacora()
        End If
    End Sub

    ''' <summary>
    ''' The status message is posted on every key release, but the search runs only for Enter and
    ''' only once data has loaded.
    ''' </summary>
    Private Sub cmbàrdenesProd_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbàrdenesProd.KeyUp
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 125)

        'SI PRESIONA ENTER BUSCA
        If e.KeyCode = Keys.Enter Then
            If datCargados = 1 Then
                ObtenerReporteSegPlan()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the combo also searches, so pressing Enter and then tabbing away runs
    ''' ObtenerReporteSegPlan twice.
    ''' </summary>
    Private Sub cmbàrdenesProd_Leave(sender As Object, e As EventArgs) Handles cmbàrdenesProd.Leave
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 111)
            ObtenerReporteSegPlan()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Enter and Leave handlers, this one searches without checking datCargados.
    ''' </summary>
    Private Sub cmbàrdenesProd_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbàrdenesProd.SelectionChangeCommitted
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 119)
        ObtenerReporteSegPlan()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 1 Then
        End If
    End Sub

    Private Sub BackgroundWorker3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork

    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Toggling the all-processes option reruns BuscarXBitacora, but only after the initial load.
    ''' </summary>
    Private Sub chkTodosProcesos_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodosProcesos.CheckedChanged
        If datCargados = 1 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 138)
            BuscarXBitacora()
        End If
    End Sub

    Private Sub tstActualizar_Click(sender As Object, e As EventArgs) Handles tstActualizar.Click
        Try
            ' Clearing the flag first makes the gated handlers ignore events raised while the
            ' controls are being refilled.
            datCargados = 0

            ' DateAdd with "M" adds one calendar month to the server date and clamps to the last
            ' valid day, so 31 January becomes 28 or 29 February. The resulting Date is converted
            ' to text for the picker.
            dtpFechaFinProd.Text = DateAdd("M", 1, ICLSLlenaControl.FechaServer.Date)

            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 9)
            ' The lock set here is released in BackgroundWorker2_RunWorkerCompleted.
            ICLSLlenaControl.BloqueaControl(Me, True)


            ' The process list (clave, nombre from procesos, sorted by nombre) is filled on the UI
            ' thread before the background work starts.
            ICLSLlenaControl.llenaCombo(cmbProcesos, "clave, nombre", "procesos", "ORDER BY nombre")

            'se manda llamar las consultas por separadas
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
