' Builds rows of an Excel report of operator coupon captures through Office interop, using the
' shared sCol string buffer to stage one row at a time. cupImp reads type-2 coupon captures for
' one operator and date range and fills sCol for each capture. It then hands the buffer to
' enviaExcel, which copies it onto the sheet under the visible columns of a grid row, and advances
' the caller's row counter. sumaFac_x_Dia later reads those sheet rows back and totals the seven
' day columns by plain sum, VPM-weighted sum or efficiency against the shift, storing each result
' in sCol and in a summary grid row. Whatever a slot of sCol holds when enviaExcel runs is written
' out, so the buffer must be cleared or refilled before each call.
Imports Microsoft.Office.Interop

Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form

    Private Sub cupImp(ByVal iIdOper As Integer, ByVal dFecha1 As Date, ByVal dFecha2 As Date, ByVal sCodOper As String, ByVal sNomOper As String, ByVal hojaExc As Excel.Worksheet, ByRef iFila As Integer, ByVal rValores As DataGridViewRow, sFormato As String)
        Dim dtCupones As DataTable
        ' Later lines read code, name and date by position (Items 0, 1, 2) and the other fields by
        ' their aliases, so the select list order matters. Dates are sent as quoted yyyy/MM/dd
        ' text and the range is inclusive.
        dtCupones = devuelveDts("ACT.codactiv ,ACT.nomactiv,CA.fechatra,CA.cost_act,CA.minu_act SAM,CU.Min_CI cantidad", "tblCupones CU inner join tblcapturaoper CA on Cu.Id=CA.cupones inner join tblActividades ACT on CA.idactivida=ACT.idactivid", "where idoperador=" & iIdOper & " and fechatra between '" & dFecha1.ToString("yyyy/MM/dd") & "' and '" & dFecha2.ToString("yyyy/MM/dd") & "' and Tipo_cupon=2").Tables(0)
        If dtCupones.Rows.Count > 0 Then
            Dim dia As Integer
            Dim sFechaAnt As String = ""
            Dim nMin As Double = 0
            Dim iRenActual As Integer = dtCupones.Rows.Count - 1
            Dim iPosIniTA As Integer = 7
            For i As Integer = 0 To iRenActual
                ' Weekday counts from Monday, and Sunday is remapped to 0, so dia + 8 runs from 8
                ' (Sunday) to 14 (Saturday). For example, a Wednesday gives 3 and lands in
                ' sCol(11).
                dia = Weekday(dtCupones.Rows(i).Item(2), vbMonday)
                If dia = 7 Then
                    dia = 0
                End If
                ' A row whose date text differs from sFechaAnt rebuilds the whole buffer from that
                ' row. Otherwise only its day slot changes, and the rest of the earlier row's
                ' values are written again.
                If sFechaAnt <> dtCupones.Rows(i).Item(2).ToString.Trim Then
                    limpiaArreglo()
                    ' Defaults for slots 0 to 5 come first, and slots 2 and 5 are replaced just
                    ' below with values from the row.
                    sCol(0) = FormatNumber(0, iDecimalesUnidades, vbUseDefault, vbUseDefault)
                    sCol(1) = FormatNumber(0, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                    sCol(2) = FormatNumber(641, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                    sCol(3) = FormatNumber(0, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                    sCol(4) = FormatNumber(0, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                    sCol(5) = FormatNumber(0, iDecimalesUnidades, vbUseDefault, vbFalse, vbUseDefault)
                    sCol(19) = sCodOper
                    sCol(20) = sNomOper
                    sCol(27) = dtCupones.Rows(i).Item(0).ToString.Trim
                    sCol(28) = dtCupones.Rows(i).Item(1).ToString.Trim
                    sCol(2) = FormatNumber(dtCupones.Rows(i)("cost_act"), iDecimalesUnidades, vbFalse, vbUseDefault)
                    ' nMin keeps a running total of cantidad, and slot 5 shows that running value.
                    nMin += CDbl(dtCupones.Rows(i)("cantidad"))
                    sCol(5) = FormatNumber(nMin, iDecimalesUnidades, vbUseDefault, vbFalse, vbFalse)
                    sCol(6) = FormatNumber(dtCupones.Rows(i)("SAM"), iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                    ' The quantity goes both to slot 7 and to the slot for its weekday.
                    sCol(iPosIniTA) = FormatNumber(dtCupones.Rows(i)("cantidad"), iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                    sCol(dia + 8) = FormatNumber(dtCupones.Rows(i)("cantidad"), iDecimalesUnidades, vbFalse, vbUseDefault, vbUseDefault)
                    ' Slot 8 is cost times quantity, multiplied from the already formatted strings
                    ' through implicit conversion. For example, a cost of 2.50 and a quantity of
                    ' 40 give 100.
                    sCol(iPosIniTA + 1) = FormatNumber(sCol(2) * sCol(iPosIniTA), iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault)
                Else
                    sCol(dia + 8) = FormatNumber(dtCupones.Rows(i)("cantidad"), iDecimalesUnidades, vbUseDefault, vbFalse, vbFalse)
                    nMin += CDbl(dtCupones.Rows(i)("cantidad"))
                    sFechaAnt = dtCupones.Rows(i).Item(2).ToString.Trim
                    nMin = 0
                End If
                ' Detail rows start at sheet column 4. iFila is ByRef, so the caller carries on
                ' below the last row written.
                enviaExcel(hojaExc, 4, iFila, rValores, sFormato)
                iFila += 1
            Next
        End If
    End Sub
    Private Sub limpiaArreglo()
        ' Slots 0 to 28 are the ones cupImp fills.
        For i As Integer = 0 To 28
            sCol(i) = ""
        Next
    End Sub
    Private Sub enviaExcel(ByVal hojaEx As Excel.Worksheet, ByVal iCol As Integer, ByVal iRen As Integer, rValores As DataGridViewRow, sFormato As String)
        ' Grid cell c selects sCol(c), so sCol must have at least as many entries as the grid row
        ' has cells.
        For c As Integer = 0 To rValores.Cells.Count - 1
            Dim sCampo As String = sCol(c)
            ' Hidden grid columns are skipped without advancing iCol, so they take up no sheet
            ' column. Visible ones with empty text leave the cell untouched but still move to the
            ' next column.
            If rValores.Cells(c).Visible = True Then
                If sCampo <> "" Then
                    hojaEx.Cells.Item(iRen, iCol) = sCampo
                    ' A number format is set only for numeric text containing a decimal point, so
                    ' integers and plain text keep Excel's default format.
                    If IsNumeric(sCampo) Then
                        If sCampo.Contains(".") Then
                            If sCampo.Contains("%") = False Then
                                ' Columns from 55 onward get a fixed two-decimal format instead of
                                ' the caller's sFormato.
                                If iCol < 55 Then 'Celda Cantidades
                                    hojaEx.Range(hojaEx.Cells(iRen, iCol), hojaEx.Cells(iRen, iCol)).NumberFormat = sFormato
                                Else
                                    hojaEx.Range(hojaEx.Cells(iRen, iCol), hojaEx.Cells(iRen, iCol)).NumberFormat = "0.00"
                                End If
                            Else
                                hojaEx.Range(hojaEx.Cells(iRen, iCol), hojaEx.Cells(iRen, iCol)).NumberFormat = sFormato & "%"
                            End If
                        End If
                    End If
                End If
                iCol += 1
            End If
        Next
    End Sub
    Private Sub sumaFac_x_Dia(ByVal iPosIni As Integer, ByVal iRenAct1 As Integer, ByVal iTipo As Integer, ByVal iIdOperario As Integer, ByVal hojaEx As Excel.Worksheet, ByVal rFila As DataGridViewRow)
        ' There are seven day slots starting at index 7: the subtotal rows are written from sheet
        ' column 1, so slot 7 lands in sheet column 8, the first day column of the detail rows
        ' (written from sheet column 2). The subtotal's grid row rFila, which the summary grid
        ' shows, takes each slot under its day column, slot 7 in column 6.
        Dim iPosIniFact As Integer = 7
        ' In type 3, dFecha advances one day per slot, so slot 7 is the start date of dtpFechaI,
        ' slot 8 the next day, and so on.
        Dim dFecha As Date = dtpFechaI.Value
        Dim nJornada As Double = 0
        For i As Integer = 0 To 6
            Dim j As Double = 0
            ' Rows iPosIni through iRenAct1 are read inclusively, and the day column for slot s is
            ' sheet column s + 1.
            For k As Integer = iPosIni To iRenAct1
                If iTipo = 1 Then
#Disable Warning BC42016 ' La conversión de "Object" a "Double" podría generar un error en tiempo de ejecución.
                    j += hojaEx.Cells.Item(k, iPosIniFact + 1).Value
#Enable Warning BC42016 ' La conversión de "Object" a "Double" podría generar un error en tiempo de ejecución.
                ElseIf iTipo = 2 Then
#Disable Warning BC42016 ' La conversión de "Object" a "Double" podría generar un error en tiempo de ejecución.
                    ' Adds up the day column weighted by the VPM column (sheet column 17) over the same rows.
                    j += hojaEx.Cells.Item(k, iPosIniFact + 1).Value * hojaEx.Cells.Item(k, 17).Value
#Enable Warning BC42016 ' La conversión de "Object" a "Double" podría generar un error en tiempo de ejecución.
                ElseIf iTipo = 3 Then
                End If
            Next
            ' Types 1 and 2 store the column sum. Type 3 ignores it and builds an efficiency
            ' percentage instead.
            If iTipo = 2 Or iTipo = 1 Then
                If iTipo = 1 Then
                    If iPosIniFact < 55 Then
                        sCol(iPosIniFact) = FormatNumber(j, iDecimalesUnidades, vbFalse, vbUseDefault, vbUseDefault)
                    End If
                Else
                    sCol(iPosIniFact) = FormatNumber(j, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbFalse)
                End If
            Else
                If iPosIniFact < 55 Then
                    If iPosIniFact < 22 Then
                        Dim nJ As Double
                        If sTipoSistema = "AdminPAQ" Then
                            ' In the AdminPAQ branch the date is written as a braced literal
                            ' rather than a quoted string, and the query groups by both columns
                            ' instead of by their difference.
                            nJ = devuelveValor("(CA.jornamin-CA.comidmin) jornada", "tblcapturaoper CA", "where CA.fechatra ={^" & dFecha.ToString("yyyy/MM/dd") & "} and idoperador=" & iIdOperario & " group by CA.jornamin,CA.comidmin", "I")
                        Else
                            nJ = devuelveValor("(CA.jornamin-CA.comidmin) jornada", "tblcapturaoper CA", "where CA.fechatra ='" & dFecha.ToString("yyyy/MM/dd") & "' and idoperador=" & iIdOperario & " group by CA.jornamin-CA.comidmin", "I")
                        End If
                        ' When no positive shift length is found, the slot keeps whatever sCol
                        ' held before, and that value is still copied to the grid below.
                        If nJ > 0 Then
                            ' Efficiency is the day's minutes from the MINUTOS row (one above
                            ' the last) divided by the shift minus the meal break. For example,
                            ' 450 over (510-30) gives 93.75%.
                            sCol(iPosIniFact) = FormatNumber(CDbl(hojaEx.Cells.Item(iRenAct1 - 1, iPosIniFact + 1).Value) / nJ * 100, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault) & "%"
                        End If
                        ' nJornada accumulates the shift minutes of every day looked up so far.
                        nJornada += nJ
                        dFecha = DateAdd(DateInterval.Day, 1, dFecha)
                    Else
                        sCol(iPosIniFact) = FormatNumber(CDbl(hojaEx.Cells.Item(iRenAct1 - 3, iPosIniFact + 11).Value) / nJornada * 100, iDecimalesUnidades, vbUseDefault, vbUseDefault, vbUseDefault) & "%"
                    End If
                End If
            End If
            ' The grid cell index sits one below the slot, so slot 7 goes to cell 6.
            rFila.Cells(iPosIniFact - 1).Value = sCol(iPosIniFact)
            iPosIniFact += 1
        Next
    End Sub
End Class
