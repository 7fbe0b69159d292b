' Builds the planning grid DgvMapa and the date strip dgvFechas from the number of slots per day
' held in turno, and finds a machine and mould row in DgvMapa. columnas sets form fields that the
' rest of the class shares, such as turno, ren1 and pos. Committing a CmbTurno choice clears the
' DgvMapa rows, rebuilds the columns and then leaves one empty row.
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    Public Function bucarGrid(ByVal maquina As String, ByVal molde As String) As Integer
        Dim fila As Integer
        Dim columna As Integer

        fila = 1

        columna = 0

        For I As Integer = 0 To DgvMapa.RowCount - 1

            ' Rows are compared by trimmed machine and mold.
            If Trim(DgvMapa.Rows(I).Cells(1).Value) = Trim(maquina) And Trim(DgvMapa.Rows(I).Cells(2).Value) = Trim(molde) Then
                ' The result is the row index plus 1, so a match in row 0 returns 1; no match
                ' returns 0.
                columna = fila
                Exit For
            Else
                columna = 0
                fila = fila + 1
            End If
        Next

        Return columna

    End Function

    Private Sub columnas()

        columna1 = 1
        ren1 = 2
        pos = 1
        contador = 1

        multiplo = 0

        If rdbDetalle.Checked = True Then

            If CmbTurno.Items.Count > 0 Then
                ' In detail mode turno comes from the Turnodiari field of the chosen shift in
                ' tblturnos; if the combo is empty, turno keeps its previous value.
                turno = Val(ICLSdevuelveDts.DevuelveValor("Turnodiari", "tblturnos", "WHERE idturno=" & CmbTurno.SelectedValue, "S"))
            End If

        Else
            turno = 22
        End If

        ' Three weeks of turno slots plus the order, machine and mould columns, e.g. turno 3 makes 66 columns.
        Dim numero As Integer = 21 * turno + 3
        Dim Column As New DataGridViewTextBoxColumn
        Dim prodtime As Integer = 0

        ' pos picks the date column made current at the end: 4 for 22 slots, 5 for 33, and 1
        ' otherwise.
        Select Case turno
            Case Is = 22
                pos = 4
            Case Is = 33
                pos = 5

        End Select

        ren1 = pos

        DgvMapa.ColumnCount = numero

        HScrollBar1.SmallChange = turno

        HScrollBar1.Maximum = DgvMapa.ColumnCount

        ' Every column except the last is set up here. Headers count from 0 to turno and then
        ' restart, so turno 3 gives 0,1,2,3,0,...
        For i = 0 To numero - 2

            DgvMapa.Columns.Item(i).Name = "C" & i

            DgvMapa.Columns.Item(i).HeaderText = prodtime
            DgvMapa.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable

            If turno = 10 Then
                DgvMapa.Columns.Item(i).Width = 190
            Else
                DgvMapa.Columns.Item(i).Width = 76
            End If

            If turno > 2 Then
            Else
            End If

            DgvMapa.Columns.Item(i).DefaultCellStyle.SelectionForeColor = Color.Transparent

            prodtime = prodtime + 1

            If prodtime > turno Then

                prodtime = 0

            End If

        Next

        dgvFechas.RowCount = 2

        Dim numero1 As Integer = 7
        dgvFechas.ColumnCount = numero1

        Dim DtStart As Date = dtpMapa.Value

        ' Six day columns start at dtpMapa's date and show the capitalised day abbreviation plus
        ' dd-MM-yyyy; the seventh column is left without a label.
        For i = 0 To numero1 - 2

            dgvFechas.Columns.Item(i).Name = "F" & i

            dgvFechas.Columns.Item(i).HeaderText = UCase(Mid((DtStart.ToString("ddd")), 1, 1)) & Mid((DtStart.ToString("ddd")), 2) & " " & DtStart.ToString("dd-MM-yyyy")
            dgvFechas.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable

            If turno = 0 Then

                dgvFechas.Columns.Item(i).Width = (7 * turno * 1) + 6

            Else

                ' A day spans two 76-pixel slots per turno, so turno 3 gives a width of 456.
                dgvFechas.Columns.Item(i).Width = (2 * 76) * turno

            End If

            DtStart = DtStart.AddDays(1)

        Next

        dgvFechas.Rows.Add()

        If ren1 <> 0 Then
            ' ren1 is 1, 4 or 5 here, so it always falls within the seven date columns.
            dgvFechas.CurrentCell = dgvFechas.Item(ren1, 1)
        End If

    End Sub

    Private Sub CmbTurno_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles CmbTurno.SelectionChangeCommitted
        DgvMapa.Rows.Clear()
        columnas()
        ' Rows.Clear can leave the grid empty, so one row is added back.
        If DgvMapa.RowCount = 0 Then
            DgvMapa.Rows.Add()
        End If
    End Sub

End Class
