' Gives the form friendlier names for some of its grid columns, runs the monthly cost calculation
' on a background worker, and handles the grid toggles, the capture and Excel import of starting
' costs, and the display of a saved distribution. ToolStripButton1 stores iNumMes and iAnio,
' disables the menu and starts bgwProgress. DoWork passes each ticked classification value to
' calculo and reports progress, which ProgressChanged shows on one of two bars. RunWorkerCompleted
' turns the menu back on. Column 4 of dgvValorClasif, where 2 means ticked, is shared with the
' load code. In dgvMp, rows whose first cell is empty are group headers and are skipped.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmCos12

    ' Columnas que el código nombra de otro modo (por encabezado).
    Private ReadOnly Property IDPRODSERVICIO As DataGridViewColumn
        Get
            Return DataGridViewTextBoxColumn12
        End Get
    End Property
    Private ReadOnly Property NOMBRESERVICIO As DataGridViewColumn
        Get
            Return DataGridViewTextBoxColumn11
        End Get
    End Property
    ''' <summary>
    ''' PRECIOPRODSERV and TCAPROSRV both return CImporte, so a write through either name changes
    ''' the same cell.
    ''' </summary>
    Private ReadOnly Property PRECIOPRODSERV As DataGridViewColumn
        Get
            Return CImporte
        End Get
    End Property
    ''' <summary>Cantidad a prorratear del servicio: el importe capturado.</summary>
    Private ReadOnly Property TCAPROSRV As DataGridViewColumn
        Get
            Return CImporte
        End Get
    End Property
    Private ReadOnly Property chkTodoList As DataGridViewColumn
        Get
            Return cSelecion
        End Get
    End Property
    Private ReadOnly Property FACTORRELATIVO As DataGridViewColumn
        Get
            Return cMP06
        End Get
    End Property
    ''' <summary>Costo total del grupo de un servicio, en su renglón separador ("Costo orden").</summary>
    Private ReadOnly Property IDPESOSERVICIO As DataGridViewColumn
        Get
            Return cMP05
        End Get
    End Property

    ''' <summary>Enero calcula sobre el año anterior: si ese año no tiene renglones de costo, se copian los productos del año elegido.</summary>
    Private Sub generaPeriodo()
        ' Parameters bind by position. For example, with iAnio 2023 and nudAnio 2024, the 2024
        ' rows are copied and tagged 2023. Only the three key columns are copied, not any costoper
        ' values.
        If CInt(ClsFuncionesTK.ConsultaParametros("SELECT count(*) FROM tblcostoclasif WHERE anioperiod = @p0", iAnio).Rows(0)(0)) = 0 Then
            ClsFuncionesTK.ConsultaParametros("INSERT INTO tblcostoclasif (idproducto, idvalorcla, anioperiod) SELECT idproducto, idvalorcla, @p0 FROM tblcostoclasif WHERE anioperiod = @p1", iAnio, CInt(nudAnio.Value))
        End If
    End Sub

    ''' <summary>Mientras el panel de distribución está abierto la ventana no se cierra con su botón: Salir cierra primero el panel.</summary>
    Private Sub imposiblecerrar()
        ' tsbSalir_Click sets ControlBox back to True when it closes the panel.
        Me.ControlBox = False
    End Sub

    ''' <summary>Deja la distribución en blanco antes de cargar los servicios.</summary>
    Private Sub inicializa()
        dgvServicios.Rows.Clear()
        dgvProrrateo.Rows.Clear()
        chkLisClasif.Visible = False
        lblClasif.Visible = False
        ' With no month selected, SelectedIndex is -1, so iNumMes becomes 0.
        iNumMes = cmbMes.SelectedIndex + 1
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        ' The first Salir only closes an open distribution panel. The form closes only when no
        ' panel is showing.
        If pnlDistri.Visible Then
            pnlDistri.Visible = False
            tsMenu.Enabled = True
            Me.ControlBox = True
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>Cálculo del costo del mes para los valores de clasificación seleccionados.</summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Starting the worker while it is busy would throw, so a second click is ignored. No month
        ' selected means nothing runs.
        If cmbMes.SelectedIndex < 0 Or bgwProgress.IsBusy Then Exit Sub
        iNumMes = cmbMes.SelectedIndex + 1
        iAnio = nudAnio.Value
        prbProceso.Value = 0
        prbDetalle.Value = 0
        ' RunWorkerCompleted turns the menu back on whether or not the run failed.
        tsMenu.Enabled = False
        bgwProgress.RunWorkerAsync()
    End Sub

    Private Sub bgwProgress_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwProgress.DoWork
        Dim seleccion As New List(Of Integer)
        For i As Integer = 0 To dgvValorClasif.RowCount - 1
            ' Only ticked rows, where node is 2, are costed. Rows showing a cross are skipped.
            If dgvValorClasif.Item(4, i).Value = 2 Then seleccion.Add(i)
        Next
        ' La "Sec." de cada valor (columna 0) es su nivel: los comprados (1) se costean antes que lo fabricado con ellos.
        seleccion = seleccion.OrderBy(Function(f) CInt(dgvValorClasif.Item(0, f).Value)).ToList()
        For n As Integer = 0 To seleccion.Count - 1
            Dim r As Integer = seleccion(n)
            ' Arguments are the month, the value id (column 5), the level (column 0) and the code
            ' (column 1).
            calculo(iNumMes, CInt(dgvValorClasif.Item(5, r).Value), CInt(dgvValorClasif.Item(0, r).Value), Convert.ToString(dgvValorClasif.Item(1, r).Value))
            ' The percentage counts finished values. With three values it reports 33, 67 and 100.
            ' No UserState is passed, so it moves prbProceso.
            bgwProgress.ReportProgress(CInt((n + 1) * 100 / seleccion.Count))
        Next
    End Sub

    Private Sub bgwProgress_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwProgress.ProgressChanged
        If Convert.ToString(e.UserState) = "Detalle" Then
            ' Reports tagged "Detalle" drive the detail bar. Math.Min keeps the value within
            ' Maximum, since a larger value would throw.
            prbDetalle.Value = Math.Min(e.ProgressPercentage, prbDetalle.Maximum)
        Else
            prbProceso.Value = Math.Min(e.ProgressPercentage, prbProceso.Maximum)
        End If
    End Sub

    Private Sub bgwProgress_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwProgress.RunWorkerCompleted
        ' e.Error holds any exception thrown inside DoWork, including one from calculo.
        If e.Error Is Nothing Then
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El cálculo del costo del mes terminó", 0)
        Else
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, e.Error.Message, CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
        End If
        tsMenu.Enabled = True
        ' Both bars are cleared so the next run starts from zero.
        prbProceso.Value = 0
        prbDetalle.Value = 0
    End Sub

    ''' <summary>Nada activa Timer1; si se activa, se detiene en su primer tic.</summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
    End Sub

    Private Sub cmbMes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMes.SelectedIndexChanged
        ' Keeps iNumMes in step with the combo, because inicializa and the calculation read it.
        iNumMes = cmbMes.SelectedIndex + 1
    End Sub

    Private Sub dgvValorClasif_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvValorClasif.CellClick
        ' Only clicks on the image column (3) toggle. Header clicks have RowIndex -1.
        If e.RowIndex < 0 Or e.ColumnIndex <> 3 Then Exit Sub
        ' Column 4 alternates between 2 and 1. A row loaded with a cross and node 3 becomes 2 on
        ' the first click and 1 on the second.
        If dgvValorClasif.Item(4, e.RowIndex).Value = 2 Then
            dgvValorClasif.Item(4, e.RowIndex).Value = 1
            dgvValorClasif.Item(3, e.RowIndex).Value = My.Resources.cross
        Else
            dgvValorClasif.Item(4, e.RowIndex).Value = 2
            dgvValorClasif.Item(3, e.RowIndex).Value = My.Resources.tick
        End If
    End Sub

    Private Sub dgvServicios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvServicios.CellClick
        ' cSelecion holds the string "1" or "0", the same form llenarServicio writes, and cExist
        ' shows the matching image.
        If e.RowIndex < 0 Or e.ColumnIndex <> cExist.Index Then Exit Sub
        If Convert.ToString(dgvServicios.Item(cSelecion.Index, e.RowIndex).Value) = "1" Then
            dgvServicios.Item(cSelecion.Index, e.RowIndex).Value = "0"
            dgvServicios.Item(cExist.Index, e.RowIndex).Value = My.Resources.cross
        Else
            dgvServicios.Item(cSelecion.Index, e.RowIndex).Value = "1"
            dgvServicios.Item(cExist.Index, e.RowIndex).Value = My.Resources.tick
        End If
    End Sub

    Private Sub dgvMp_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvMp.EditingControlShowing
        ' Removing first stops a reused editing control from getting Valid twice. RemoveHandler
        ' does nothing if the handler was not attached.
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    ''' <summary>El costo inicial sólo admite dígitos y un punto decimal.</summary>
    Private Sub Valid(sender As Object, e As KeyPressEventArgs)
        Dim txt As TextBox = TryCast(sender, TextBox)
        ' Control keys such as Backspace pass, so editing still works.
        If Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A dot is accepted only while the text has none. Typing "." into "12.5" is rejected.
        If e.KeyChar = "."c AndAlso txt IsNot Nothing AndAlso Not txt.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub dgvMp_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMp.CellEndEdit
        ' Only the cost column of product rows is normalised. Header rows have an empty column 0.
        If e.ColumnIndex <> 2 Or Convert.ToString(dgvMp.Item(0, e.RowIndex).Value) = "" Then Exit Sub
        Dim valor As Object = dgvMp.Item(2, e.RowIndex).Value
        ' Input that is not numeric becomes 0, formatted with iDecimalesUnidades decimals like the
        ' starting values.
        dgvMp.Item(2, e.RowIndex).Value = FormatNumber(If(IsNumeric(valor), CDbl(valor), 0), OdbConnection.iDecimalesUnidades)
    End Sub

    ''' <summary>
    ''' Guarda los costos iniciales capturados en tblcostoclasif (costoper del mes elegido) para los
    ''' productos de cada valor de clasificación; los renglones ">> valor" son encabezados.
    ''' </summary>
    Private Sub tsbAceptarSerieDev_Click(sender As Object, e As EventArgs) Handles tsbAceptarSerieDev.Click
        Try
            ' Falls back to the current month when none is chosen. Month 3 writes to column
            ' costoper3.
            Dim iMes As Integer = If(cmbMes.SelectedIndex >= 0, cmbMes.SelectedIndex + 1, Now.Month)
            For i As Integer = 0 To dgvMp.RowCount - 1
                Dim sId As String = Convert.ToString(dgvMp.Item(0, i).Value)
                ' Header rows and costs that are not numeric are not saved.
                If sId = "" Or Not IsNumeric(dgvMp.Item(2, i).Value) Then Continue For
                ClsFuncionesTK.ConsultaParametros("INSERT INTO tblcostoclasif (idproducto, idvalorcla, anioperiod, costoper" & iMes & ") VALUES (@p0, @p1, @p2, @p3)",
                                                   CLng(sId), CLng(dgvMp.Item(4, i).Value), CInt(nudAnio.Value), CDbl(dgvMp.Item(2, i).Value))
            Next
            ' The panel closes only if every insert succeeded. An exception shows its message and
            ' leaves the panel open.
            pnlMP.Visible = False
            tsMenu.Enabled = True
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "Costos iniciales guardados", 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>Importa los costos iniciales de un libro: columna A el código, columna B el costo, desde el renglón 2.</summary>
    Private Sub tsbCancelarSerieDev_Click(sender As Object, e As EventArgs) Handles tsbCancelarSerieDev.Click
        Using dlg As New OpenFileDialog With {.Filter = "Libros de Excel|*.xlsx"}
            If dlg.ShowDialog() = DialogResult.OK Then ImportaCostos(dlg.FileName)
        End Using
    End Sub

    Friend Sub ImportaCostos(ByVal sArchivo As String)
        Dim oApp As New Excel.Application
        ' The first worksheet of the chosen workbook is read.
        Dim libro As Excel.Workbook = oApp.Workbooks.Open(sArchivo)
        Dim hoja As Excel.Worksheet = libro.Worksheets(1)
        Dim costos As New Dictionary(Of String, Double)
        Dim ren As Integer = 2
        ' Reading stops at the first empty cell in column A, so a blank row ends the import.
        Do While Convert.ToString(hoja.Cells(ren, 1).Value) <> ""
            ' A non-numeric cost is ignored. When a code repeats, the later row wins. Codes are
            ' trimmed here and in the grid so they match.
            If IsNumeric(hoja.Cells(ren, 2).Value) Then costos(Convert.ToString(hoja.Cells(ren, 1).Value).Trim) = CDbl(hoja.Cells(ren, 2).Value)
            ren += 1
        Loop
        ' Excel is closed before the grid is updated.
        oApp.Quit()
        For i As Integer = 0 To dgvMp.RowCount - 1
            Dim sCodigo As String = Convert.ToString(dgvMp.Item(1, i).Value).Trim
            ' Header rows and codes not found in the workbook keep their current value.
            If Convert.ToString(dgvMp.Item(0, i).Value) <> "" AndAlso costos.ContainsKey(sCodigo) Then
                dgvMp.Item(2, i).Value = FormatNumber(costos(sCodigo), OdbConnection.iDecimalesUnidades)
            End If
        Next
    End Sub

    ''' <summary>Consulta la distribución guardada (folio 0) del mes elegido.</summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If cmbMes.SelectedIndex < 0 Then Exit Sub
        ' The range runs from the first to the last day of the chosen month. April gives the 1st
        ' through the 30th.
        Dim dDel As New Date(CInt(nudAnio.Value), cmbMes.SelectedIndex + 1, 1)
        Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT Ordenpro, idprodu01, idservic, costoord, costouni, distribu, cantidad, factor, resultad, composic FROM tblDistribucion WHERE folio = 0 AND fecha BETWEEN @p0 AND @p1 ORDER BY idservic", dDel, dDel.AddMonths(1).AddDays(-1))
        dgvProrrateo.Rows.Clear()
        For Each r As DataRow In dt.Rows
            ' Values are added by position, so the SELECT column order must match dgvProrrateo's
            ' column order.
            dgvProrrateo.Rows.Add(r.ItemArray)
        Next
        If dt.Rows.Count = 0 Then iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No hay distribución guardada para el mes", 0)
    End Sub

    Private Sub pnlMP_Paint(sender As Object, e As PaintEventArgs) Handles pnlMP.Paint
    End Sub

End Class
