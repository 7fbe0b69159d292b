' Builds the monthly data behind a chart grid and paints that grid's delivered column as gradient
' bars. The two loaders total units for one document type over the month chosen in cmbMes2 and
' nudAnio2, and replace the caller's table with the result. They pick between two table layouts by
' OdbConnection.sTipoSistema. The consumption and delivery radio buttons set sTipo, which the cell
' painter later reads to choose bar colours, and then call filtro to refresh.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column positions used by the cell painter. Its comparisons depend on this numeric
    ''' order.
    ''' </summary>
    Private Enum Columns
        ordpro = 0
        codigo = 1
        producto = 2
        proceso = 3
        avance = 4
        cantidad = 5
        entregado = 6
        estatus = 7
    End Enum

    ''' <summary>
    ''' Totals units on document type 33 for the selected month, then groups them per product. The
    ''' month total is repeated as a constant column on every row.
    ''' </summary>
    Private Sub consumos(ByRef dtGrafica As DataTable)
        Dim s As String
        ' SelectedIndex is zero-based, so one is added and the result is zero-padded to two
        ' digits. Index 8 gives "09" and index 10 gives "11".
        If cmbMes2.SelectedIndex + 1 < 10 Then
            s = "0" & cmbMes2.SelectedIndex + 1
        Else
            s = cmbMes2.SelectedIndex + 1
        End If

        ' The AdminPAQ branch uses brace-caret date literals and the MGW tables. The other branch
        ' uses quoted yyyymmdd strings and the adm tables.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            'Seleccionamos la entregas del rango
            Dim dblEntregas As Double = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", _
                                                                      "MGW10005", _
                                                                      "where CIDDOCUM02=33 and " _
                                                                        & "CTEXTOEX01<>'' and " _
                                                                      & "CFECHA between {^" & nudAnio2.Value & s & "01} and " _
                                                                      & "{^" & nudAnio2.Value & s & _
                                                                      Date.DaysInMonth(nudAnio2.Value, cmbMes2.SelectedIndex + 1) & "}", _
                                                                      "S")

            ' Here the per-product sum is the cantidad column and the month total fills entregas.
            ' The blank literal columns keep the column order of the other queries.
            dtGrafica = iclsDevuelveDts.DevuelveDTS("'',ccodigop01,CNOMBREP01,'',sum(CUNIDADES) cantidad," & dblEntregas & " entregas,'' orden", _
                                                    "mgw10010 M10 inner join MGW10005 M05 " & _
                                                    "on M10.CIDPRODU01=M05.CIDPRODU01 " & _
                                                    "inner join MGW10026 M26 " & _
                                                    "on M10.CIDUNIDAD=M26.CIDUNIDAD", _
                                                    "where CIDDOCUM02=33 and M10.CTEXTOEX01<>'' and CFECHA between {^" & nudAnio2.Value & s & "01} and " _
                                                                      & "{^" & nudAnio2.Value & s & _
                                                                      Date.DaysInMonth(nudAnio2.Value, cmbMes2.SelectedIndex + 1) & "} group by CNOMBREP01,ccodigop01", _
                                                    0).Tables(0)
        Else
            ' The range runs from day 01 to Date.DaysInMonth, so February of a leap year ends on
            ' 29.
            Dim dblEntregas As Double = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", _
                                                                      "admMovimientos", _
                                                                      "where CIDDOCUMENTODE=33 and CTEXTOEXTRA1<>'' and CFECHA between '" & nudAnio2.Value & s & "01' and " _
                                                                      & "'" & nudAnio2.Value & s & _
                                                                      Date.DaysInMonth(nudAnio2.Value, cmbMes2.SelectedIndex + 1) & "'", _
                                                                      "I")

            ' In this branch the month total goes into cantidad and the per-product sum goes into
            ' entregas.
            dtGrafica = iclsDevuelveDts.DevuelveDTS("'',CCODIGOPRODUCTO,CNOMBREPRODUCTO,''," & dblEntregas & " cantidad,sum(CUNIDADES) entregas,'' orden", _
                                                    "admMovimientos M10 inner join admProductos M05 " & _
                                                    "on M10.CIDPRODUCTO=M05.CIDPRODUCTO " & _
                                                    "inner join admUnidadesMedidaPeso M26 " & _
                                                    "on M10.CIDUNIDAD=M26.CIDUNIDAD", _
                                                    "where CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1<>'' and CFECHA between '" & nudAnio2.Value & s & "01' and " _
                                                                      & "'" & nudAnio2.Value & s & _
                                                                      Date.DaysInMonth(nudAnio2.Value, cmbMes2.SelectedIndex + 1) & "'  group by CNOMBREPRODUCTO,CCODIGOPRODUCTO").Tables(0)
        End If
    End Sub
    ''' <summary>
    ''' Same month range as consumos, but for document type 32. Rows are also grouped by
    ''' CTEXTOEXTRA1, and that value becomes the first column.
    ''' </summary>
    Private Sub entregas(ByRef dtGrafica As DataTable)
        Dim s As String
        If cmbMes2.SelectedIndex + 1 < 10 Then
            s = "0" & cmbMes2.SelectedIndex + 1
        Else
            s = cmbMes2.SelectedIndex + 1
        End If

        If OdbConnection.sTipoSistema = "AdminPAQ" Then

        Else
            Dim dblCantidad As Double = iclsDevuelveDts.DevuelveValor("sum(CUNIDADES)", _
                                                                      "admMovimientos", _
                                                                      "where CIDDOCUMENTODE=32 and CTEXTOEXTRA1<>'' and CFECHA between '" & nudAnio2.Value & s & "01' and " _
                                                                      & "'" & nudAnio2.Value & s & _
                                                                      Date.DaysInMonth(nudAnio2.Value, cmbMes2.SelectedIndex + 1) & "'", _
                                                                      "I")

            ' Each row carries the month-wide total of type 32 units in cantidad, so every product
            ' or CTEXTOEXTRA1 group can be compared against the same figure.
            dtGrafica = iclsDevuelveDts.DevuelveDTS("M10.CTEXTOEXTRA1,CCODIGOPRODUCTO,CNOMBREPRODUCTO,''," & dblCantidad & " cantidad,sum(CUNIDADES) entregas,'' orden", _
                                                    "admMovimientos M10 inner join admProductos M05 " & _
                                                    "on M10.CIDPRODUCTO=M05.CIDPRODUCTO " & _
                                                    "inner join admUnidadesMedidaPeso M26 " & _
                                                    "on M10.CIDUNIDAD=M26.CIDUNIDAD", _
                                                    "where CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1<>'' and CFECHA between '" & nudAnio2.Value & s & "01' and " _
                                                                      & "'" & nudAnio2.Value & s & _
                                                                      Date.DaysInMonth(nudAnio2.Value, cmbMes2.SelectedIndex + 1) & "'  group by CNOMBREPRODUCTO,CCODIGOPRODUCTO,M10.CTEXTOEXTRA1").Tables(0)
        End If
    End Sub

    ''' <summary>
    ''' Both product buttons open the same catalogue routine, and the argument picks which end of
    ''' the range is filled. The process buttons below follow the same pattern.
    ''' </summary>
    Private Sub btnProdIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdIni.Click
        catProd("inicio")
    End Sub
    Private Sub btnProdFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdFin.Click
        catProd("fin")
    End Sub
    Private Sub btnProcIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcIni.Click
        catProceso("inicio")
    End Sub
    Private Sub btnProcFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcFin.Click
        catProceso("fin")
    End Sub
    Private Sub dgvGrafico_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrafico.CellContentClick
    End Sub
    ''' <summary>
    ''' Replaces the default drawing of the entregado cell with a gradient bar. All other cells keep
    ''' the normal painting.
    ''' </summary>
    Private Sub dgvGrafico_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvGrafico.CellPainting
        ' A RowIndex of -1 is the header row. Columns before cantidad are never custom-painted.
        If e.RowIndex = -1 OrElse e.ColumnIndex < Columns.cantidad Then Exit Sub

        If e.ColumnIndex = Columns.entregado Then
            Dim ddlRowsel As DtsReportes.DataRow
            ' The bound DataRowView is unwrapped to the typed row, so the grid must be bound to a
            ' DtsReportes table for this cast to succeed.
            ddlRowsel = CType(CType(dgvGrafico.Rows(e.RowIndex).DataBoundItem, System.Data.DataRowView).Row, [DtsReportes].DataRow)

            ' Setting Handled stops the grid from drawing the cell again over the bar.
            e.Handled = True
            Dim c As Color
            ' Only in Avance mode is the colour tied to the row's process. Other modes pass an
            ' empty process, which takes the fallback branch of obtenColor.
            If sTipo = "Avance" Then
                c = obtenColor(ddlRowsel.proceso)
            Else
                c = obtenColor("")
            End If


            Dim nom As String = ddlRowsel.nombre
            Dim dvalor As String = ddlRowsel.entregas
            ' The percent sign is stripped so that PintaDegradado receives a bare number as text.
            dvalor = dvalor.Replace("%", "")
            clsBar.PintaDegradado(c, e, dvalor, nom)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the colour for a process by its row position in dgvProceso, so arrColor must be at
    ''' least as long as that grid.
    ''' </summary>
    Public Function obtenColor(ByVal sProceso As String) As Color
        If sProceso <> "" Then
            ' The loop does not stop at a match, so the last matching row wins. If nothing
            ' matches, the function returns the default Color value.
            For x = 0 To dgvProceso.Rows.Count - 1
                If dgvProceso.Item(2, x).Value = sProceso Then
                    obtenColor = arrColor(x)
                End If
            Next
        Else
            ' The result of Rnd is converted to Integer. If the index falls past the end of
            ' arrColor, the first colour is used instead.
            Dim iRnd As Integer = Rnd()
            If iRnd < arrColor.Length Then
                obtenColor = arrColor(iRnd)
            Else
                obtenColor = arrColor(0)
            End If
        End If
    End Function

    Private Sub RadioButton1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.Close()
    End Sub
    ''' <summary>
    ''' Disposes the form when its handle is destroyed, unless disposal is already in progress.
    ''' </summary>
    Private Sub FrmGen29_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub rdoConsumos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoConsumos.Click
        ' The chart is hidden before the mode changes, so it stays hidden while filtro rebuilds
        ' the data for the new sTipo.
        ChartEstadisticas.Visible = False
        ' The cell painter reads sTipo, so this value must be set before filtro triggers a
        ' repaint.
        sTipo = "Consumos"
        filtro()

    End Sub
    Private Sub rdoEntregas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoEntregas.Click
        ChartEstadisticas.Visible = False
        ' Same sequence as the consumption button, this time selecting delivery mode.
        sTipo = "Entregas"
        filtro()

    End Sub
End Class
