' Loads the graphic viewer form and, when a month is picked, queries summed units per product for
' that month and draws each product as its own chart series. The load handler fills both month
' lists in calendar order and sets the year to the current one. The month handler depends on that
' order, turning the selected index into a month number. The date format and the table and column
' names follow OdbConnection.sTipoSistema, while sTipo chooses between the two document filters.
' Any error while building the dates, querying or charting is shown in a message box.
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs once when the form opens and must come before any month selection, since the month
    ''' handler reads nudAnio and the list order set here.
    ''' </summary>
    Private Sub FrmGen29_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ICLSConfiguraControl.InicializaForm(Me, "Visualizador gráfico")
        Dim colorFondo As Color = Color.FromKnownColor(KnownColor.PaleTurquoise)
        Me.BackColor = colorFondo

        Me.nudAnio.Value = Now.Year

        ' Index 0 holds January and index 11 December, so SelectedIndex + 1 later gives the month
        ' number; cmbMes2 gets the same list.
        For i As Integer = 1 To 12
            Me.cmbMes.Items.Add(MonthName(i, True).ToString.ToUpper)
            Me.cmbMes2.Items.Add(MonthName(i, True).ToString.ToUpper)
        Next

        Dim toolTip1 As New ToolTip()

        ' Balloon tooltips with a 5000 ms automatic delay and a 2500 ms initial delay describe the
        ' two chart radio buttons and the exit one.
        With toolTip1
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .ToolTipTitle = "LORLEREL i® Producción"
            .AutomaticDelay = 5000
            .InitialDelay = 2500
            .SetToolTip(Me.rdoPorcentaje, "Te muestra graficamente el porcentaje de avance por proceso")
            .SetToolTip(Me.rdoConsumos, "Te muestra graficamente el consumo que has generado en un determinado periodo de mes")
            .SetToolTip(Me.RadioButton1, "Salir")


        End With
        Me.lblTitulo.Text = ""
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Me.cmbMes.Visible = True

    End Sub


    Private Sub cmbMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMes.SelectedIndexChanged

    End Sub

    Private Sub cmbMes_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMes.SelectedValueChanged
        Try

            ' The list has items once Load has run, so this guard only stops a change raised
            ' before it is filled.
            If cmbMes.Items.Count > 0 Then
                Dim FchIni As String = Me.nudAnio.Value
                Dim FchFin As String = Me.nudAnio.Value
                Dim dts As New DataTable
                ' Both dates start as the year text; for 2024 and March (index 2) this branch
                ' builds "2024-03-01" and "2024-03-31", and the other branch builds "20240301" and
                ' "20240331".
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Months below 10 get a leading zero so every date keeps a fixed width;
                    ' December (index 11) yields "2024-12-01" with no padding.
                    If cmbMes.SelectedIndex + 1 < 10 Then
                        FchIni &= "-0" & cmbMes.SelectedIndex + 1 & "-01"
                        ' DaysInMonth accounts for leap years, so February 2024 ends on day 29.
                        FchFin &= "-0" & cmbMes.SelectedIndex + 1 & "-" & Date.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1)
                    Else
                        FchIni &= "-" & cmbMes.SelectedIndex + 1 & "-01"
                        FchFin &= "-" & cmbMes.SelectedIndex + 1 & "-" & Date.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1)
                    End If
                Else
                    If cmbMes.SelectedIndex + 1 < 10 Then
                        FchIni &= "0" & cmbMes.SelectedIndex + 1 & "01"
                        FchFin &= "0" & cmbMes.SelectedIndex + 1 & Date.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1)
                    Else
                        FchIni &= cmbMes.SelectedIndex + 1 & "01"
                        FchFin &= cmbMes.SelectedIndex + 1 & Date.DaysInMonth(nudAnio.Value, cmbMes.SelectedIndex + 1)
                    End If
                End If

                ' Both branches read the same three columns, summed units, product name and unit
                ' abbreviation, from matching tables under different names; sTipo "Consumos"
                ' selects document code 33 and any other value selects 32.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    If sTipo = "Consumos" Then
                        ' The dates go inside {^...} braces in this branch and inside single
                        ' quotes in the other.
                        dts = iclsDevuelveDts.DevuelveDTS("sum(CUNIDADES),CNOMBREP01,CABREVIA01", "mgw10010 M10 inner join MGW10005 M05 on M10.CIDPRODU01=M05.CIDPRODU01 inner join MGW10026 M26 on M10.CIDUNIDAD=M26.CIDUNIDAD", "where " &
                    "CIDDOCUM02=33 and M10.CTEXTOEX01<>'' and CFECHA between {^" & FchIni & "} and {^" & FchFin & "} group by CNOMBREP01,CABREVIA01", 0).Tables(0)
                    Else
                        dts = iclsDevuelveDts.DevuelveDTS("sum(CUNIDADES),CNOMBREP01,CABREVIA01", "mgw10010 M10 inner join MGW10005 M05 on M10.CIDPRODU01=M05.CIDPRODU01 inner join MGW10026 M26 on M10.CIDUNIDAD=M26.CIDUNIDAD", "where " &
                   "CIDDOCUM02=32 and M10.CTEXTOEX01<>'' and CFECHA between {^" & FchIni & "} and {^" & FchFin & "} group by CNOMBREP01,CABREVIA01", 0).Tables(0)
                    End If
                Else
                    If sTipo = "Consumos" Then
                        dts = iclsDevuelveDts.DevuelveDTS("sum(CUNIDADES),CNOMBREPRODUCTO,CABREVIATURA", "admMovimientos M10 inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO inner join admUnidadesMedidaPeso M26 on M10.CIDUNIDAD=M26.CIDUNIDAD", "where " &
              "CIDDOCUMENTODE=33 and M10.CTEXTOEXTRA1<>'' and CFECHA between '" & FchIni & "' and '" & FchFin & "'  group by CNOMBREPRODUCTO,CABREVIATURA", 0).Tables(0)
                    Else
                        dts = iclsDevuelveDts.DevuelveDTS("sum(CUNIDADES),CNOMBREPRODUCTO,CABREVIATURA", "admMovimientos M10 inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO inner join admUnidadesMedidaPeso M26 on M10.CIDUNIDAD=M26.CIDUNIDAD", "where " &
              "CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1<>'' and CFECHA between '" & FchIni & "' and '" & FchFin & "'  group by CNOMBREPRODUCTO,CABREVIATURA", 0).Tables(0)
                    End If
                End If
                ' Clearing first keeps results from an earlier month off the chart.
                ChartEstadisticas.Series.Clear()
                ChartEstadisticas.Titles.Clear()
                ChartEstadisticas.Titles.Add("")
                ' Each grouped row becomes one series named after the product, labelled with the
                ' name plus the abbreviation, and holding a single point with the summed units; an
                ' empty result leaves the chart blank.
                For i As Integer = 0 To dts.Rows.Count - 1
                    Dim serieTemp As New Series
                    serieTemp = Me.ChartEstadisticas.Series.Add(dts(i)(1))
                    serieTemp.Label = dts(i)(1).ToString & " " & dts(i)(2).ToString
                    serieTemp.Points.Add(dts(i)(0))
                Next
            End If
        Catch ex As Exception
            ' Query or chart errors are not rethrown; the user only sees the message, and the
            ' chart keeps whatever state it had reached.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmbMes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMes.Click

    End Sub

    Private Sub rdoEstatus_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoEstatus.CheckedChanged

    End Sub

End Class
