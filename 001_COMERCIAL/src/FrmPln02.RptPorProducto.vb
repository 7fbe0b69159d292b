' Builds a production-order report in a new Excel workbook from one pipe-separated record and the
' rows of the dgvRpt grid. The record fills a header block of labelled, outlined cells, then a
' band of empty boxed fields and an engineering notes box, and the grid rows are listed under a
' structure heading from row 22 down. Excel is started and kept until the end, so every write goes
' to that one live sheet. After layout, the sheet is sized for printing, saved as .xlsx, exported
' to .pdf in the same folder, and Excel is made visible.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading.Thread

Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one order sheet from sCadena, a "|"-separated record read by index from 0 to 21, plus
    ''' the rows of dgvRpt. It then saves the workbook and a PDF under C:\ReportesProduccion, and
    ''' shows both to the user.
    ''' </summary>
    Private Sub rptPorProducto(ByVal sCadena As String)

        ' Excel is started and the workbook added before the Try, so a failure here reaches the
        ' caller instead of the handler below, which expects both objects to exist.
        Dim ObjApp As New Excel.Application
        Dim objLibro As Excel.Workbook = ObjApp.Workbooks.Add
        Dim objHoja As New Excel.Worksheet

        Try

            Dim sMask As String
            Dim nNumDecimales As Integer
            nNumDecimales = iDecimalesUnidades

            ' Each case from 1 to 5 gives a mask with that many zeros after the decimal point; for
            ' example, 3 gives "#,##0.000". Any other value, including 0, matches no case and
            ' leaves sMask unassigned.
            Select Case nNumDecimales
                Case 1
                    sMask = "#,##0.0"
                Case 2
                    sMask = "#,##0.00"
                Case 3
                    sMask = "#,##0.000"
                Case 4
                    sMask = "#,##0.0000"
                Case 5
                    sMask = "#,##0.00000"
            End Select

            ' The record must hold at least 22 fields, because indexes 0 to 21 are read below. A
            ' shorter record throws IndexOutOfRangeException on the first missing index, which the
            ' Catch turns into a message box. The String argument is converted to the single
            ' character "|".
            Dim vDat() = sCadena.Split("|")

            objHoja = objLibro.Worksheets.Add
            ' The sheet is activated before the gridline setting, because DisplayGridlines acts on
            ' whichever sheet the active window shows.
            objHoja.Activate()

            objHoja.Columns("F:F").ColumnWidth = 20

            ObjApp.ActiveWindow.DisplayGridlines = False

            ' Format 2 is DateFormat.ShortDate, so J1 gets the current date in the machine's short
            ' date format with no time part.
            objHoja.Cells(1, 10) = FormatDateTime(Now, 2)

            With objHoja.Range("A2:C2")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 12
                .Font.Bold = True
            End With

            ' vDat(0) appears twice on the sheet: here in D2, and again as the "OC Cliente" value
            ' in B11.
            objHoja.Cells(2, 4) = vDat(0)
            objHoja.Cells(3, 4) = "ORDEN DE PRODUCCIÓN"

            With objHoja.Range("A5:C5")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 11
                .Font.Bold = True
            End With
            objHoja.Cells(5, 1) = vDat(6)
            objHoja.Cells(4, 9) = "Serie"
            objHoja.Cells(5, 9) = vDat(12)
            objHoja.Cells(6, 5) = "INFORMACIÓN DEL PEDIDO"
            objHoja.Cells(6, 10) = "INFORMACIÓN DEL PROCESO"

            ' Row 7 is a coloured title band over all ten columns. Font ColorIndex 2 is white in
            ' Excel's default palette.
            With objHoja.Range("A7:j7")
                .Font.ColorIndex = 2
                .Interior.Color = RGB(31, 73, 125)
            End With

            ' Rows 8 to 12 pair a label with the value after it. Each label cell and each value
            ' range gets its own thin outline. A value that needs more room gets a multi-cell
            ' range such as B9:D9 or F11:H11, so the outline covers the whole span even though
            ' only the first cell holds text.
            objHoja.Cells(7, 1) = "Clave"
            objHoja.Range("A8:A8").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(8, 1) = vDat(1)
            objHoja.Range("B8:D8").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(8, 5) = vDat(4)
            objHoja.Range("E8:H8").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(8, 9) = "Proceso"
            objHoja.Range("I8:I8").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(8, 10) = vDat(10)
            objHoja.Range("J8:J8").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            objHoja.Cells(9, 1) = "Cliente"
            objHoja.Range("A9:A9").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(9, 2) = vDat(2)
            objHoja.Range("B9:D9").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(9, 5) = "Empaque"
            objHoja.Range("E9:E9").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(9, 6) = vDat(3)
            objHoja.Range("F9:H9").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(9, 9) = "Personas"
            objHoja.Range("I9:I9").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(9, 10) = vDat(11)
            objHoja.Range("J9:J9").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            objHoja.Cells(10, 1) = "Cantidad"
            objHoja.Range("A10:A10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 2) = vDat(7)
            objHoja.Range("B10:B10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 3) = "Cant Emp"
            objHoja.Range("C10:C10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 4) = vDat(5)
            objHoja.Range("D10:D10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 5) = "Piezas"
            objHoja.Range("E10:E10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 6) = vDat(15)
            objHoja.Range("F10:F10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 7) = "P Unit(Gr)"
            objHoja.Range("G10:G10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 8) = vDat(20)
            objHoja.Range("H10:H10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 9) = "PU Colada"
            objHoja.Range("I10:I10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(10, 10) = vDat(8)
            objHoja.Range("J10:J10").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 1) = "OC Cliente"
            objHoja.Range("A11:A11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 2) = vDat(0)
            objHoja.Range("B11:B11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 3) = "F Cliente"
            objHoja.Range("C11:C11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 4) = vDat(14)
            objHoja.Range("D11:D11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 5) = "Máquina"
            objHoja.Range("E11:E11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 6) = vDat(16)
            objHoja.Range("F11:H11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 9) = "Ciclo Seg"
            objHoja.Range("I11:I11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(11, 10) = vDat(9)
            objHoja.Range("j11:J11").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 1) = "Inicia"
            objHoja.Range("A12:A12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 2) = vDat(17)
            objHoja.Range("B12:B12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 3) = "Termina"
            objHoja.Range("C12:C12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 4) = vDat(18)
            objHoja.Range("D12:D12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 5) = "Operación"
            objHoja.Range("E12:E12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 6) = vDat(19)
            objHoja.Range("F12:f12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 7) = "U Prod"
            objHoja.Range("G12:G12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 8) = vDat(13)
            objHoja.Range("H12:H12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 9) = "Horas"
            objHoja.Range("I12:I12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(12, 10) = vDat(21)
            objHoja.Range("j12:j12").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(13, 9) = "Arranque de operación "
            With objHoja.Range("A13:j13")
                .Font.ColorIndex = 2
                .Interior.Color = RGB(128, 100, 162)
            End With
            ' Rows 14 and 15 hold labels next to outlined cells that receive no value. B15:I15 and
            ' D15:J15 overlap the single-cell outlines drawn after them.
            objHoja.Cells(14, 1) = "Fecha"
            objHoja.Range("A14:A14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Range("B14:B14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(14, 3) = "Turno"
            objHoja.Range("C14:C14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Range("D14:D14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(14, 5) = "Confirmación"
            objHoja.Range("E14:E14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Range("F14:F14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(14, 8) = "MP Sobrante"
            objHoja.Range("H14:H14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Range("i14:j14").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            objHoja.Cells(15, 1) = "Etiquetas"
            objHoja.Range("A15:A15").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Range("B15:I15").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(15, 3) = "Firma"
            objHoja.Range("C15:C15").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Range("D15:J15").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            objHoja.Cells(16, 6) = "OBSERVACIONES DE INGENIERIA"
            With objHoja.Range("A16:j16")
                .Font.ColorIndex = 11
                .Interior.Color = RGB(192, 0, 0)
            End With

            ' A17:J20 is outlined as one block, and the four labels in row 17 head its columns A,
            ' D, G and J.
            objHoja.Range("A17:j20").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            objHoja.Cells(17, 1) = "Ingenieria"
            objHoja.Cells(17, 4) = "Calidad"
            objHoja.Cells(17, 7) = "Planeación"
            objHoja.Cells(17, 10) = "Supervisor"

            objHoja.Cells(22, 5) = "ESTRUCTURA"
            With objHoja.Range("A21:j21")
                .Font.ColorIndex = 2
                .Interior.Color = RGB(79, 129, 189)
            End With
            objHoja.Cells(21, 1) = "Código"
            objHoja.Cells(21, 2) = "Descripción"
            objHoja.Cells(21, 6) = "Unidad de Medida"
            objHoja.Cells(21, 9) = "Cant. Requerida"
            ' Data rows start at 22, directly under the header in row 21. Each row's position is
            ' taken from this counter, not from nR.
            Dim nRenglonD As Integer = 22
            ' dgvRpt(column, row) is read for grid columns 0 to 3 into sheet columns A, F, G and
            ' I. Example: 6 grid rows write rows 0 to 5 into sheet rows 22 to 27, which leaves
            ' nRenglonD at 28.
            For nR = 0 To dgvRpt.Rows.Count - 1
                objHoja.Cells(nRenglonD, 1) = dgvRpt(0, nR).Value
                objHoja.Cells(nRenglonD, 6) = dgvRpt(1, nR).Value
                objHoja.Cells(nRenglonD, 7) = dgvRpt(2, nR).Value
                objHoja.Cells(nRenglonD, 9) = dgvRpt(3, nR).Value
                nRenglonD += 1
            Next

            ' nRenglonD points one past the last written row. With the example above, this
            ' outlines A22:J27.
            objHoja.Range("A22:J" & (nRenglonD - 1)).BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

            ' Orientation 1 is portrait. Zoom must be False for the FitToPages settings to apply.
            ' The sheet is then scaled to one page wide and at most three pages tall.
            objHoja.PageSetup.Orientation = 1
            objHoja.PageSetup.Zoom = False
            objHoja.PageSetup.FitToPagesWide = 1
            objHoja.PageSetup.FitToPagesTall = 3

            Dim sNombreDir As String

            ' The date parts are not zero-padded. For example, day 5 and month 3 give
            ' "PlaneacionPorProducto5-3-" followed by the year. Every run on the same day produces
            ' the same name.
            sNombreDir = "PlaneacionPorProducto" & Now.Day & "-" & Now.Month & "-" & Now.Year

            ' Alerts are turned off so that SaveAs replaces a same-day file without a confirmation
            ' prompt, and turned back on right after the export. The folder C:\ReportesProduccion
            ' must already exist; otherwise SaveAs throws and control passes to the Catch.
            ObjApp.DisplayAlerts = False
            objLibro.SaveAs("C:\ReportesProduccion\" & sNombreDir & ".xlsx")
            ' The PDF is exported from the whole workbook and written beside the .xlsx with the
            ' same base name. OpenAfterPublish opens it in the system's PDF viewer once it is
            ' written.
            objLibro.ExportAsFixedFormat(Type:=Excel.XlFixedFormatType.xlTypePDF, Filename:="C:\ReportesProduccion\" & sNombreDir & ".pdf", Quality:=Excel.XlFixedFormatQuality.xlQualityStandard, IncludeDocProperties:=True, IgnorePrintAreas:=False, OpenAfterPublish:=True)
            ObjApp.DisplayAlerts = True

            ' Excel is left running and visible with the workbook open. Setting the variables to
            ' Nothing below only drops this method's references; it does not close the workbook or
            ' quit Excel.
            ObjApp.Application.Visible = True

            objHoja = Nothing
            objLibro = Nothing
            ObjApp = Nothing

        Catch ex As Exception
            ' Any failure after Excel starts hides it, closes the workbook without saving, quits
            ' Excel, shows only the message and is not rethrown. Files already written stay on disk.
            ObjApp.Application.Visible = False
            objLibro.Close(SaveChanges:=False)
            ObjApp.Quit()
            objHoja = Nothing
            objLibro = Nothing
            ObjApp = Nothing
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
