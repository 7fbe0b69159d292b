' Draws a two-week planning board in DgvMapa from the rows of dtPlanea: one grid row per order or
' per machine and mold pair, with shift cells coloured over each order's span. Rows are filtered
' by the chosen process, ordered by machine, mold, start date and start shift, and placed by date
' arithmetic against the date picker. Shift-group and per-machine non-working days are then laid
' over the orders, and maintenance entries are stored in infoMantto. The alternating Panel6 and
' Panel11 colours are what DgvMapa_MouseDown checks before opening the context menu. iniciaProceso
' calls this after columns().
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns 0 to 2 hold order, machine and mold. In the detail view each day from column 3 takes
    ''' turno columns, so day offset d and shift s land on column d * turno + 3 + s - 1. Any
    ''' exception, such as a cell index past the grid, ends the drawing where it stands and is shown
    ''' in a message box.
    ''' </summary>
    Private Sub llenarMapa()
        Dim itm As Integer
        Try
            Dim dtMapa As IEnumerable
            Dim dtDiasNoLaborales As DataTable
            Dim _FechaFinal As DateTime
            Dim _FechaIni As DateTime
            Dim _MaquinaActual As Integer
            Dim _MaquinaAnterior As Integer
            Dim _DiasCalendario As Integer
            Dim _ColumnaIni As Integer
            Dim _ColumnaFin As Integer
            Dim _DiaInicial As Integer
            Dim _DiaFinal As Integer
            Dim _ColFin As Integer
            Dim _estado As Byte
            Dim bLabora_Do As Boolean
            Dim bLabora_Sa As Boolean

            ' The picked date is cut to midnight through its short date text. The window runs from
            ' that date to 13 days later, and the BETWEEN queries include both ends.
            _FechaIni = dtpMapa.Value.ToShortDateString
            _FechaFinal = _FechaIni.AddDays(13)

            Dim _Proceso As String = cmbProceso.SelectedValue.ToString.Trim
            Dim _Turno As Integer = CmbTurno.SelectedValue.ToString.Trim
            Dim _RowIni As Integer
            _estado = 0
            bLabora_Do = False
            bLabora_Sa = False
            Dim _FolioPlaneacionini As Integer = Val(txtFolioIniId.Text.Trim)
            Dim _FolioPlaneacionFin As Integer = Val(txtFolioFinId.Text.Trim)

            ' lOrdProd is rebuilt on each draw and filled only in the general view.
            lOrdProd.Clear()
            If _Proceso <> "TODOS" Then
                Dim rows0 = From mapa In dtPlanea
                            Where mapa.Field(Of String)("proceso") = _Proceso And mapa.Field(Of String)("proceso") = _Proceso Select mapa _
                            Order By mapa("Maquina"), mapa("Molde"), mapa("Finicial"), mapa("Tinicial")
                dtMapa = rows0
            Else
                Dim rows0 = From mapa In dtPlanea
                            Where mapa.Field(Of String)("proceso") <> _Proceso Select mapa _
                            Order By mapa("Maquina"), mapa("Molde"), mapa("Finicial"), mapa("Tinicial")
                dtMapa = rows0

            End If

            _MaquinaActual = 0
            DgvMapa.Rows.Clear()
            _ColFin = 0

            ' Monday becomes 7 and every other day one less than its Monday-based weekday, so
            ' Tuesday is 1 and Sunday 6.
            _DiaInicial = Weekday(_FechaIni, FirstDayOfWeek.Monday)
            If _DiaInicial = 1 Then
                _DiaInicial = 7
            Else
                _DiaInicial = _DiaInicial - 1
            End If

            _DiaFinal = Weekday(_FechaIni, FirstDayOfWeek.Monday)
            If _DiaFinal = 1 Then
                _DiaFinal = 7
            Else
                _DiaFinal = _DiaFinal - 1
            End If

            ' The result is the first column of day offset 14 - x. For a Wednesday start, x is 2,
            ' and with turno 3 this gives (14 - 2) * 3 + 3 = 39.
            _DiaInicial = 14 - _DiaInicial
            _DiaInicial = (_DiaInicial * turno) + 3

            Dim _color As Color = Panel6.BackColor


            'LIMPIAR MAQUINAS INICIALES
            Dim _TipoMapa As Integer = 1
            Dim _COlIniFijo As Integer = 0
            Dim _DiaIniFijo As Integer = 7

            ' A group with 5 full days and an additional day sets bLabora_Sa. One with 7 full days
            ' sets bLabora_Do, which later decides whether order colour covers the fixed blocks.
            Dim _DiaCOmpleto As Integer = Val(ICLSdevuelveDts.DevuelveValor("diacomplet", "tblturnos", "WHERE nombregrup='" & CmbTurno.Text.Trim & "'", "S").Trim)
            Dim _DiaAdicional As Integer = Val(ICLSdevuelveDts.DevuelveValor("diaadi", "tblturnos", "WHERE nombregrup='" & CmbTurno.Text & "'", "S").Trim)
            If _DiaCOmpleto = 5 And _DiaAdicional = 1 Then
                bLabora_Sa = True
            ElseIf _DiaCOmpleto = 7 Then
                bLabora_Do = True
            End If

            For Each mapa In dtMapa
                Dim op As String = mapa.Item("op").ToString
                _TipoMapa = _TipoMapa + 1
                ' Assembly rows always get a new grid row. Other rows reuse the row bucarGrid
                ' returns for the same machine and mold, and a non-zero result is taken as that
                ' row's index plus one.
                If mapa.item("L_ensamble") = vbTrue Then
                    _RowIni = 0
                Else
                    _RowIni = bucarGrid(mapa.Item("maquina").ToString, mapa.Item("molde").ToString)
                End If

                If _RowIni = 0 Then
                    DgvMapa.Rows.Add()
                    _estado = 0
                Else
                    ' _MaquinaActual normally holds the index of the next row to add, since rows
                    ' are only appended after the Clear above. For a reused row it points at the
                    ' found row for this order and is restored afterwards.
                    _MaquinaAnterior = _MaquinaActual
                    _MaquinaActual = _RowIni - 1
                    _estado = 1
                End If
                'Limpiar maquinas eventos inicio
                If _estado = 0 Then

                    ' Each new row gets turno cells in the Panel3 colour at _DiaInicial, and the
                    ' same shifts again 7 * turno columns later. These two blocks are the ranges
                    ' tested before painting order colour.
                    Dim icol As Integer = _DiaInicial
                    _COlIniFijo = _DiaInicial
                    _DiaIniFijo = _DiaInicial + (turno * 6 + turno)
                    For i2 As Integer = 1 To turno
                        DgvMapa.Rows(_MaquinaActual).Cells(icol).Style.BackColor = Panel3.BackColor
                        DgvMapa.Rows(_MaquinaActual).Cells(icol + (turno * 6 + turno)).Style.BackColor = Panel3.BackColor
                        icol = icol + 1
                    Next
                End If

                'Limpiar maquinas eventos Fin
                bBanDiaNoLaboral = mapa.Item("BNOLABORAL").ToString
                ' A reused row's first three cells are overwritten by the latest order placed on
                ' it.
                DgvMapa.Item(0, _MaquinaActual).Value = mapa.Item("op").ToString
                Dim Mquina = mapa.Item("maquina").ToString
                DgvMapa.Item(1, _MaquinaActual).Value = mapa.Item("maquina").ToString
                DgvMapa.Item(2, _MaquinaActual).Value = mapa.Item("molde").ToString
                Dim _FechaIniOP As Date = mapa.Item("Finicial").ToString
                Dim _FechaFinalOP As Date = mapa.Item("Ffinal").ToString
                ' _TurnoIniOP counts the shifts unused before the start on the first day, and
                ' _TurnoFinOP the shifts unused after the end on the last day.
                Dim _TurnoIniOP As Integer = CInt(mapa.Item("Tinicial").ToString) - 1
                Dim _TurnoFinOP As Integer = turno - CInt(mapa.Item("Tfinal").ToString)
                Dim _turnoIniExtra As Integer = CInt(mapa.Item("Turno_ex").ToString)
                ' In the detail view, an order that began before the window is drawn from column 3
                ' and counted from the window start.
                If _FechaIniOP < _FechaIni Then
                    If rdbDetalle.Checked = True Then
                        _TurnoIniOP = 0
                        _DiasCalendario = (DateDiff("d", _FechaIni, _FechaFinalOP, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1) * turno - (_TurnoFinOP + _TurnoIniOP)
                        ' A zero count falls back to the shifts used on the end day.
                        If _DiasCalendario = 0 Then
                            _DiasCalendario = turno - _TurnoFinOP
                        End If
                        _ColumnaIni = turno + _TurnoIniOP
                        _ColumnaIni = 3
                    Else
                        _DiasCalendario = 1
                    End If
                Else

                    If rdbDetalle.Checked Then
                        _DiasCalendario = DateDiff("d", _FechaIniOP, _FechaFinalOP, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                        ' The span counts shift cells: whole days times turno, minus the unused
                        ' edge shifts. With turno 3, a start on shift 2 and an end on shift 1 of
                        ' the next day give 2 * 3 - (1 + 2) = 3 cells.
                        _DiasCalendario = (((DateDiff("d", _FechaIniOP, _FechaFinalOP, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1) * turno) - (_TurnoFinOP + _TurnoIniOP))
                    Else
                        ' In the general view one cell stands for each calendar day, both ends
                        ' included.
                        _DiasCalendario = (DateDiff("d", _FechaIniOP, _FechaFinalOP, FirstDayOfWeek.Sunday, FirstWeekOfYear.FirstFullWeek) + 1)
                    End If

                    Dim _diaInicial2 As Integer = Weekday(_FechaIniOP, FirstDayOfWeek.Sunday)
                    If _diaInicial2 = 1 Then
                        _diaInicial2 = 7
                    Else
                        _diaInicial2 = _diaInicial2 - 1
                    End If

                    If rdbGeneral.Checked Then _TurnoIniOP = 0

                    ' This is the start column, copied into _ColumnaIni below. It is the day
                    ' offset times turno, plus the 3 leading columns and the unused first shifts;
                    ' the general view drops those shifts.
                    _ColumnaFin = (DateDiff("d", _FechaIni, _FechaIniOP, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) * turno) + 3 + _TurnoIniOP

                    _ColumnaIni = ((_diaInicial2 - _DiaFinal) * turno) + 14

                    _ColumnaIni = _ColumnaFin

                End If

                ' The first skipped column is _ColFin + turno, which equals _DiaInicial +
                ' _turnoIniExtra, inside the first Panel3 block. If the order starts past it, the
                ' mark moves 14 * turno columns on, since subtracting and adding _turnoIniExtra
                ' cancel out.
                _ColFin = _DiaInicial - turno + _turnoIniExtra
                If _ColumnaIni > _ColFin Then
                    _ColFin = _ColFin - _turnoIniExtra

                    _ColFin = _ColFin + ((turno * 13) + turno + _turnoIniExtra)
                End If
                Dim _Reconstrutor As Integer = 1

                ' Skipped columns still use up iterations, so a span crossing the mark draws fewer
                ' cells than its count. Drawing stops at the last grid column.
                For i As Integer = 1 To _DiasCalendario
                    If _ColumnaIni < DgvMapa.Columns.Count Then
                        If _ColumnaIni <> _ColFin + turno Then
                            If mapa.Item("L_ensamble") = vbTrue Then
                                ' Assembly orders use the Panel10 colour and always carry their
                                ' order text.
                                DgvMapa.Item(_ColumnaIni, _MaquinaActual).Style.BackColor = Panel10.BackColor
                                DgvMapa.Item(_ColumnaIni, _MaquinaActual).Style.ForeColor = Color.Transparent
                                DgvMapa.Item(_ColumnaIni, _MaquinaActual).Value = mapa.Item("op").ToString
                            Else
                                ' Inside the two fixed blocks, order colour replaces the Panel3
                                ' colour only when the group works 7 full days. Elsewhere it is
                                ' always applied.
                                If (_ColumnaIni >= _COlIniFijo And _ColumnaIni <= _COlIniFijo + (turno - 1)) = True Or (_ColumnaIni >= _DiaIniFijo And _ColumnaIni <= _DiaIniFijo + (turno - 1)) = True Then
                                    If bLabora_Do = True Then DgvMapa.Item(_ColumnaIni, _MaquinaActual).Style.BackColor = _color
                                Else
                                    DgvMapa.Item(_ColumnaIni, _MaquinaActual).Style.BackColor = _color
                                End If

                                ' The transparent fore colour hides the text in the detail view.
                                ' The value stays in the cell, and DgvMapa_MouseDown reads it into
                                ' sOrden on a right-click.
                                If rdbDetalle.Checked Then DgvMapa.Item(_ColumnaIni, _MaquinaActual).Style.ForeColor = Color.Transparent

                                If rdbGeneral.Checked Then
                                    Dim _identrada As String = mapa.Item("op").ToString.Trim
                                    ' Mid is one-based, so for op "12-345" and Serie "A" the id is
                                    ' "345" and the cell gets "12-A " appended. Several orders in
                                    ' one day cell build a space-separated list, and lOrdProd
                                    ' keeps row, column, code and id for each.
                                    Dim _identradaID As String = Mid(_identrada, _identrada.IndexOf("-") + 2)
                                    Dim _identrada2 As String = Mid(_identrada, 1, _identrada.IndexOf("-") + 1)
                                    _identrada = _identrada2 & mapa.Item("Serie").ToString.Trim & " "
                                    DgvMapa.Item(_ColumnaIni, _MaquinaActual).Value = DgvMapa.Item(_ColumnaIni, _MaquinaActual).Value & _identrada
                                    lOrdProd.Add(_MaquinaActual & "," & _ColumnaIni & "," & _identrada.Trim & "," & _identradaID.Trim)
                                Else
                                    DgvMapa.Item(_ColumnaIni, _MaquinaActual).Value = mapa.Item("op").ToString
                                End If


                                Dim _opCelda As String = mapa.Item("op").ToString
                                DgvMapa.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            End If

                        ElseIf _turnoIniExtra = 0 Then

                            ' With no extra shift, each hit moves the mark one column, so with
                            ' turno 3 and mark F the columns F + 3 to F + 5 are skipped. The mark
                            ' then jumps 15 * turno columns on.
                            If _Reconstrutor < turno Then
                                _ColFin = _ColFin + 1
                                _Reconstrutor = _Reconstrutor + 1
                            Else
                                _ColFin = _ColFin - _turnoIniExtra
                                _ColFin = _ColFin + (turno * 14) + turno + _turnoIniExtra
                            End If
                        Else
                            ' With an extra shift, only one column is skipped and the mark moves
                            ' 14 * turno columns on.
                            _ColFin = _ColFin - _turnoIniExtra
                            _ColFin = _ColFin + (turno * 13) + turno + _turnoIniExtra
                        End If

                        _ColumnaIni = _ColumnaIni + 1
                    Else
                        Exit For
                    End If
                Next
                'cambiar cada que pase una orden de produccio diferente
                If _color = Panel6.BackColor Then _color = Panel11.BackColor Else _color = Panel6.BackColor
                ' Only a newly added row advances the next-row index; a reused row returns to the
                ' saved one.
                If _RowIni = 0 Then
                    _MaquinaActual = _MaquinaActual + 1
                Else
                    _MaquinaActual = _MaquinaAnterior
                End If
            Next

            '21/05/2023
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Shift-group non-working days are filtered by the group id _Turno, not by the
                ' shift count turno. The window dates are written as date literals in one branch
                ' and as yyyyMMdd text in the other.
                dtDiasNoLaborales = ICLSdevuelveDts.DevuelveDTS("fecha,turno", "dias_no_laborales", "WHERE fecha BETWEEN" _
                & _FechaIni.ToString("{^yyyy/MM/dd}") & " and " & _FechaFinal.ToString("{^yyyy/MM/dd}") & " and idtblconce=1 " _
                & "and idtblturno =" & _Turno _
                & " ORDER BY fecha,turno" _
                , 2).Tables(0)
            Else
                dtDiasNoLaborales = ICLSdevuelveDts.DevuelveDTS("fecha,turno", "dias_no_laborales", "WHERE fecha BETWEEN " _
                & "'" & _FechaIni.ToString("yyyyMMdd") & "'" & " and " & "'" & _FechaFinal.ToString("yyyyMMdd") & "'" & " and idtblconce=1 " _
                & "and idtblturno =" & _Turno _
                & " ORDER BY fecha,turno" _
                , 0).Tables(0)
            End If
            '21/05/2023

            If bBanDiaNoLaboral = vbFalse Then
                ' These days are painted only when the BNOLABORAL value of the last order in the
                ' loop is false. Each date and shift is then painted Panel4 on every row.
                If dtDiasNoLaborales.Rows.Count > 0 Then
                    For i As Integer = 0 To DgvMapa.RowCount - 1
                        For k As Integer = 0 To dtDiasNoLaborales.Rows.Count - 1
                            Dim dato As Date = dtDiasNoLaborales.Rows(k)(0)
                            Dim dato2 As Integer = dtDiasNoLaborales.Rows(k)(1)
                            _ColFin = DateDiff("d", _FechaIni, dato, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                            ' For a date 2 days after the start, on shift 2 with turno 3, this
                            ' gives 2 * 3 + 3 - 1 + 2 = 10.
                            _ColFin = _ColFin * turno + 3 - 1 + dato2
                            DgvMapa.Rows(i).Cells(_ColFin).Style.BackColor = Panel4.BackColor
                        Next
                    Next
                End If
            End If
            '21/05/2023
            For i As Integer = 0 To DgvMapa.RowCount - 1
                ' Each row's own machine, read from column 1, is queried for its non-working days.
                ' These are painted Panel5 over anything drawn before.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtDiasNoLaborales = ICLSdevuelveDts.DevuelveDTS("*", "dias_no_laborales", "WHERE fecha BETWEEN" & _FechaIni.ToString("{^yyyy/MM/dd}") & " and " & _FechaFinal.ToString("{^yyyy/MM/dd}") & " and maquina='" & Trim(DgvMapa.Item(1, i).Value) & "' " & "ORDER BY fecha,turno", 0).Tables(0)
                Else
                    dtDiasNoLaborales = ICLSdevuelveDts.DevuelveDTS("*", "dias_no_laborales", "WHERE fecha BETWEEN " _
                        & "'" & _FechaIni.ToString("yyyyMMdd") & "'" & " and " & "'" & _FechaFinal.ToString("yyyyMMdd") & "'" & " and maquina='" & Trim(DgvMapa.Item(1, i).Value) & "' " _
                        & "ORDER BY fecha,turno", 30).Tables(0)
                End If
                If dtDiasNoLaborales.Rows.Count > 0 Then
                    Dim dtdatesLaborales As Date
                    Dim dtturnos As Integer
                    Dim _ColIni As Integer
                    Dim _Serie As String = Nothing

                    For j As Integer = 0 To dtDiasNoLaborales.Rows.Count - 1

                        dtdatesLaborales = dtDiasNoLaborales.Rows(j)(0)
                        dtturnos = dtDiasNoLaborales.Rows(j)(1)
                        _ColIni = 0
                        If rdbDetalle.Checked Then
                            _ColIni = DateDiff("d", _FechaIni, dtdatesLaborales, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                            _ColIni = _ColIni * turno + 3 - 1 + dtturnos
                            DgvMapa.Rows(i).Cells(_ColIni).Style.BackColor = Panel5.BackColor
                        Else
                            ' The general view paints one day column, at offset + 1. It paints
                            ' only when the third result column changes from the previous entry,
                            ' so consecutive entries that share it paint once.
                            If _Serie <> dtDiasNoLaborales.Rows(j)(2).ToString.Trim Then
                                _ColIni = DateDiff("d", _FechaIni, dtdatesLaborales, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                _ColIni = _ColIni + 1
                                _Serie = dtDiasNoLaborales.Rows(j)(2).ToString.Trim
                                DgvMapa.Rows(i).Cells(_ColIni).Style.BackColor = Panel5.BackColor
                            End If
                        End If
                        ' infoMantto gets one entry per returned row, for every machine, with itm
                        ' running across all grid rows. In the general view, a repeated entry is
                        ' stored with column 0.
                        infoMantto(itm).fecha = dtdatesLaborales
                        infoMantto(itm).columna = _ColIni
                        infoMantto(itm).turno = dtturnos
                        itm = itm + 1
                    Next
                End If
            Next

            ' In the general view rows grow to fit their lists of order codes. A blank row is then
            ' appended when there is more than one row.
            If rdbGeneral.Checked Then
                If DgvMapa.RowCount > 1 Then
                    DgvMapa.AutoResizeRows(System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells)
                    DgvMapa.Rows.Add()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
