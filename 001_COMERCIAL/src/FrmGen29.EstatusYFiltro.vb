' Builds the production-order status chart for the year in nudAnio and opens the filter panel for
' the percentage report. rdoEstatus_Click reads per-status, per-month counts from two document
' sources. It merges them in code or in one SQL union, depending on OdbConnection.sTipoSistema,
' then draws one chart series per status with a point per month. rdoPorcentaje_Click sets sTipo
' and calls filtro, which disables pnlMenu and shows pnlFiltro. tsbCancela_Click hides that panel
' and enables the menu again.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    Private Sub rdoEstatus_Click(sender As Object, e As EventArgs) Handles rdoEstatus.Click
        Dim dtavanze As DataTable
        Dim dtestatus As DataTable
        Dim i, j, k, l As Integer
        Dim idPtoAnterior As Integer
        Try
            Dim font As New Font("Arial", 14, FontStyle.Bold)
            cmbMes.Visible = True
            pnlGrafico.Visible = True
            lblTitulo.Text = ""
            lblTitulo.Text = "Estatus de la orden de producción"
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' Both queries group by the full document date, not the month, so one status can
                ' come back as several rows for the same month. The year is concatenated from
                ' nudAnio into the where clause.
                dtavanze = iclsDevuelveDts.DevuelveDTS("clave as nombre ,count(ident) as total ,MONTH( M08.CFECHA) as mes",
                                                   "tblconceptostk CO inner join seguimiento SE on CO.ident=SE.estado inner join mgw10008 M08 on (SE.cfolio=M08.CFOLIO and SE.tipodoc='P')",
                                                   "where ctipodoc=10 and YEAR(M08.CFECHA)=" & nudAnio.Value & " group by clave,M08.CFECHA", 0).Tables(0)
                dtestatus = iclsDevuelveDts.DevuelveDTS("clave nombre,count(ident) Total,MONTH(CTOD(TD.FECHA)) Mes",
                                                   "tblconceptostk CO inner join seguimiento SE on CO.ident=SE.estado inner join transacciodocto TD on (SE.cfolio=TD.FOLIO and SE.tipodoc='OP')",
                                                   "where TD.concep='OP' and YEAR(CTOD(TD.fecha))=" & nudAnio.Value & " group by clave,TD.FECHA", 0).Tables(0)
                ' A row from dtavanze whose nombre and mes both equal an existing dtestatus row
                ' is added into that row's total. Any other row is appended with its own nombre,
                ' total and mes.
                For j = 0 To dtavanze.Rows.Count - 1
                    idPtoAnterior = j

                    For l = 0 To dtestatus.Rows.Count - 1
                        ' The month is compared as trimmed text against the Mes value, relying on
                        ' loose conversion. Only the first matching row receives the total. The
                        ' inner loop restarts for every j over the current row count, so rows
                        ' appended for earlier j can also absorb later totals.
                        If dtavanze(j).Item("nombre").ToString.Trim = dtestatus(l).Item("nombre") And dtavanze(j).Item("mes").ToString.Trim = dtestatus(l).Item("Mes") Then
                            dtestatus(l).Item("total") = dtestatus(l).Item("Total") + dtavanze(j).Item("total")
                            idPtoAnterior = -1
                            Exit For

                        Else
                            idPtoAnterior = j
                        End If
                    Next
                    If idPtoAnterior <> -1 Then

                        ' Values are given by position, so they must stay in the column order of
                        ' dtestatus: nombre, Total, Mes.
                        dtestatus.Rows.Add(dtavanze(idPtoAnterior).Item("nombre"), dtavanze(idPtoAnterior).Item("total"), dtavanze(idPtoAnterior).Item("mes"))
                    End If

                Next
                ' ToTable after each sort copies the rows in view order. The table finally handed
                ' to the chart is ordered by nombre.
                dtestatus.DefaultView.Sort = "mes asc"
                dtestatus = dtestatus.DefaultView.ToTable
                dtestatus.DefaultView.Sort = "nombre asc"
                dtestatus = dtestatus.DefaultView.ToTable
            Else
                ' Here the merge happens in SQL: each source is grouped by status and month, and
                ' the outer query sums the two counts. For example, 3 from documents plus 2 from
                ' transactions gives total 5 for that status and month. Results come back ordered
                ' by month, then name.
                dtestatus = iclsDevuelveDts.DevuelveDTS("nombre,sum (Total) total, Mes",
                                                        "( 
                            select clave nombre,count(ident) Total,MONTH( M08.CFECHA) Mes 
                            from tblconceptostk CO inner join seguimiento SE on CO.ident=SE.estado inner join admDocumentos M08 on (SE.cfolio=M08.CFOLIO and SE.tipodoc='P') 
                            where ctipodoc=10 and YEAR(M08.CFECHA)=" & nudAnio.Value & " group by clave,MONTH( M08.CFECHA)
                            union  
                            select clave nombre,count(ident) Total,MONTH( TD.FECHA) Mes 
                            from tblconceptostk CO inner join seguimiento SE on CO.ident=SE.estado inner join transacciodocto TD on (SE.cfolio=TD.FOLIO and SE.tipodoc='OP') 
                            where TD.concep='OP' and YEAR(TD.fecha)=" & nudAnio.Value & " group by clave,MONTH( TD.FECHA)) T1",
                                                        "group by nombre,Mes order by mes,nombre", 0).Tables(0)
            End If

            ChartEstadisticas.Series.Clear()
            ChartEstadisticas.Titles.Clear()

            ' An empty result only warns. Execution continues and the chart is shown with no
            ' series.
            If dtestatus.Rows.Count = 0 Then
                MsgBox("No hay elementos que desplegar elija el año correcto", 0 + 0, "LORLEREL i Producción") '+16 ventana critica
            End If

            For i = 0 To dtestatus.Rows.Count - 1
                ' Creates one series per distinct status name, in the row order of dtestatus,
                ' which also sets the legend order.
                If ChartEstadisticas.Series.IsUniqueName(dtestatus(i).Item(0).ToString.Trim) Then
                    ChartEstadisticas.Series.Add(dtestatus(i).Item("nombre").ToString.Trim)
                End If
            Next

            For k = 1 To 12
                ' X values are uppercase month names from the current culture, so the chart axis
                ' is categorical.
                Dim sNombreMes As String = MonthName(k).ToString.ToUpper()
                Dim row() As DataRow = dtestatus.Select("Mes=" & k)
                ' Only months with rows get points. Other months are left out of the chart
                ' entirely.
                If row.Count > 0 Then

                    ' Every series gets a point for each month that has data, using 0 where that
                    ' status has no row, so all series share the same month categories. Example:
                    ' if March holds only a row for status A with total 5, and series A and B
                    ' exist, A gets 5 and B gets 0 for March.
                    For p As Integer = 0 To ChartEstadisticas.Series.Count - 1
                        Dim sNombreSerie As String = ChartEstadisticas.Series.Item(p).Name
                        Dim bExiste As Boolean
                        Dim iTmp As Integer
                        For r As Integer = 0 To row.Count - 1
                            If sNombreSerie = row(r).Item("nombre").ToString.Trim Then
                                bExiste = True
                                iTmp = row(r).Item("total")
                                Exit For
                            Else
                                bExiste = False
                            End If
                        Next

                        If bExiste Then
                            ChartEstadisticas.Series.Item(sNombreSerie).Points.AddXY(sNombreMes, iTmp)
                        Else
                            ChartEstadisticas.Series.Item(sNombreSerie).Points.AddXY(sNombreMes, 0)
                        End If

                    Next
                End If
            Next
            ChartEstadisticas.Visible = True
        Catch ex As Exception
            ' Any query or chart error is shown as its message only, and ChartEstadisticas.Visible
            ' is left as it was.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdoConsumos_CheckedChanged(sender As Object, e As EventArgs) Handles rdoConsumos.CheckedChanged
    End Sub


    Private Sub rdoEntregas_CheckedChanged(sender As Object, e As EventArgs) Handles rdoEntregas.CheckedChanged
    End Sub

    ''' <summary>
    ''' Undoes filtro: hides the filter panel, re-enables the menu and returns the radio buttons to
    ''' Consumos as the default.
    ''' </summary>
    Private Sub tsbCancela_Click(sender As Object, e As EventArgs) Handles tsbCancela.Click
        lblTitulo.Text = ""
        pnlFiltro.Visible = False
        pnlMenu.Enabled = True
        rdoConsumos.Checked = True
        rdoEntregas.Checked = False
        rdoEstatus.Checked = False
        rdoPorcentaje.Checked = False
        rdoPorcentaje.Enabled = True
    End Sub

    Private Sub rdoPorcentaje_CheckedChanged(sender As Object, e As EventArgs) Handles rdoPorcentaje.CheckedChanged

    End Sub

    Private Sub rdoPorcentaje_Click(sender As Object, e As EventArgs) Handles rdoPorcentaje.Click
        ChartEstadisticas.Visible = False
        ' sTipo is set before filtro runs; filtro itself does not read it.
        sTipo = "Avance"
        filtro()
    End Sub
#Region "pnlFiltro"

    Private Sub filtro()
        ' The month combo is indexed by Month(Now) - 1, so its items must be the twelve months in
        ' calendar order from index 0.
        cmbMes2.Text = cmbMes2.Items(Month(Now) - 1)
        nudAnio2.Value = Now.Year
        ' The menu stays disabled until tsbCancela_Click enables it.
        pnlMenu.Enabled = False
        pnlFiltro.Visible = True
        cmbMes.Visible = False
        txtOrdIni.Clear()
        txtOrdFin.Clear()
        txtProdIni.Clear()
        txtProdFin.Clear()
        txtProcIni.Clear()
        txtProcFin.Clear()

        DtsReportes.Clear()
        pnlGrafico.Visible = False
        ChartEstadisticas.Series.Clear()
        ' Each process row gets a color swatch in column 0 from arrColor at the same index, so the
        ' j-th process always gets the j-th color. arrColor must hold at least as many entries as
        ' there are processes.
        Dim dt As DataTable = iclsDevuelveDts.DevuelveDTS("nombre", "procesos", "", 0).Tables(0)
        dgvProceso.Rows.Clear()
        For j As Integer = 0 To dt.Rows.Count - 1
            dgvProceso.Rows.Add("", dt(j).Item(0))
            dgvProceso.Item(0, dgvProceso.Rows.Count - 1).Style.BackColor = arrColor(j)

        Next
        If dgvProceso.Rows.Count > 0 Then
            ' Selects the name cell of the first row rather than the swatch cell. This is skipped
            ' when the process table is empty.
            dgvProceso.CurrentCell = dgvProceso.Rows(0).Cells(1)
        End If

    End Sub


#End Region


End Class
