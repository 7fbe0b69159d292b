' Prepares the electronic board form for use. Load blocks the controls behind a wait message, sets
' the refresh timer, binds the shift and process combos, preselects saved values and fills the
' folio range, then starts BackgroundWorker1, whose DoWork runs LlenarTablas off the UI thread.
' RunWorkerCompleted lifts the block and, when shifts exist, builds the grid columns and calls
' iniciaProceso, so the grid is only set up after the worker finishes. When the handle is
' destroyed the worker is disposed.
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    'llena objetos
    'Configura Controles

    Private Sub FrmPln03_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        'se usa para dispose del background worker
        BackgroundWorker1.Dispose()
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub FrmPln03_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim IdTurno As String
        Dim dtProceso As DataTable
        Dim row As DataRow
        Try
            scroll1 = 0
            ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 1)
            ICLSConfiguraControl.InicializaForm(Me, "Pizarrón electrónico")
            ' The wait message and the block stay on until RunWorkerCompleted or the Catch below
            ' clears them.
            ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... Proceso activo", 0)
            ICLSLlenaControl.BloqueaControl(Me)

            'el reloj se mueve con base en la frecuenta del componente numupdown por la cte
            Timer1.Interval = Convert.ToInt32(NumUpDownFrec.Value) * 60 * 1000

            'Carga DataSource del CmbTurno.
            IdTurno = ICLSdevuelveDts.DevuelveValor("idTurno", "tblturnos", "", "S").Trim
            If IdTurno <> "NULL" Or IdTurno <> "" Then
                ' Binding happens before SidTurno is applied so the saved shift can be matched
                ' against the loaded rows.
                CmbTurno.DataSource = ICLSdevuelveDts.DevuelveDTS("idTurno,Nombregrup", "tblturnos", "", 4).Tables(0)
            End If
            If SidTurno <> "" Then
                CmbTurno.SelectedValue = SidTurno
            End If

            dtProceso = ICLSdevuelveDts.DevuelveDTS("Clave,Nombre", "procesos", "", 1).Tables(0)
            row = dtProceso.NewRow()
            row("Clave") = "TODOS"
            row("Nombre") = "TODOS"
            dtProceso.Rows.Add(row)
            dtProceso.DefaultView.Sort = "Clave DESC"
            cmbProceso.DataSource = dtProceso

            If ScodPro = "" Then
                cmbProceso.SelectedText = "TODOS"
            Else
                cmbProceso.SelectedValue = ScodPro
            End If

            ' Runs before the worker starts; its own Catch reports query errors without stopping
            ' the load.
            llenaFiltroOP()
            Me.BackColor = System.Drawing.SystemColors.Control
            ' Started last; the controls stay blocked until its RunWorkerCompleted handler runs.
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            ' An exception in any earlier step skips the rest of the load, including starting the
            ' worker, so the unblock in RunWorkerCompleted does not run and is done here instead.
            ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 1)
            ICLSLlenaControl.BloqueaControl(Me, False)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills txtFolioIni and txtFolioFin with the first and last planning row by pp.ident that is
    ''' section 1, state 21 or higher, with quantity to produce, not cancelled and not closed. Each
    ''' folio joins orden and folio, '-&gt;', tipodoc and, when present, '_' plus seriedoc; orden
    ''' 12, folio A, tipodoc OP, seriedoc X gives 12A-&gt;OP_X.
    ''' </summary>
    Private Sub llenaFiltroOP()
        Try
            ' AdminPAQ gets an IIF form of the same query that tests only for an empty seriedoc;
            ' the other branch uses CASE and also treats a NULL seriedoc as empty.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Ascending order gives the start folio; the next line uses descending order for
                ' the end folio.
                txtFolioIni.Text = ICLSdevuelveDts.DevuelveValor("top 1 IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident", "WHERE pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=0 and pp.bcierrecos=0 order by pp.ident asc", "S")
                txtFolioFin.Text = ICLSdevuelveDts.DevuelveValor("top 1 IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident", "WHERE pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=0 and pp.bcierrecos=0 order by pp.ident desc", "S")
            Else
                txtFolioIni.Text = ICLSdevuelveDts.DevuelveValor("top 1 CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident", "WHERE pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=0 and pp.bcierrecos=0 order by pp.ident asc", "S")
                txtFolioFin.Text = ICLSdevuelveDts.DevuelveValor("top 1 CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.tipodoc = s.tipodoc and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk c ON s.estado = c.ident", "WHERE pp.seccion=1 and s.estado >= 21 and pp.producir > 0 and pp.cancel_vir=0 and pp.bcierrecos=0 order by pp.ident desc", "S")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' hilo que llena el grid y el combo si es necesario recargarlo
        LlenarTablas()
    End Sub

    ''' <summary>
    ''' Raised on the UI thread once LlenarTablas returns, so controls can be touched here.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim turnos As Integer
        Try
            ICLSLlenaControl.Mensaje(LblInfo, PictureBox2, "", 1)
            ICLSLlenaControl.BloqueaControl(Me, False)

            turnos = CmbTurno.Items.Count

            ' With no shifts loaded the grid is left unconfigured and iniciaProceso is not called.
            If turnos > 0 Then
                'configurando columnas
                columnas()

                ' An empty grid gets one blank row before iniciaProceso runs; a grid that already
                ' has rows is left as is.
                If DgvMapa.RowCount = 0 Then
                    DgvMapa.Rows.Add()
                End If

                iniciaProceso()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
