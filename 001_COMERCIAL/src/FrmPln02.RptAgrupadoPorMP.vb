' Builds a production order sheet in Excel through COM interop, then saves it as both .xlsx and
' PDF. The header fields come from a pipe-delimited string, and the material rows come from the
' dgvRpt grid. After saving, Excel is closed and its COM objects are released. If anything fails,
' Excel is left open and visible and the error is shown in a message box.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class FrmPln02

    Inherits System.Windows.Forms.Form

#Region "Reportes Excel"
    ''' <summary>
    ''' sCadena must split into at least eight fields. A shorter string makes an index out of range,
    ''' which lands in the Catch block.
    ''' </summary>
    Private Sub rptAgrupadoPorMP(ByVal sCadena As String)
        Dim xlAplicacion As Excel.Application
        Dim xlLibro As Excel.Workbook
        Dim xlHoja As Excel.Worksheet
        xlAplicacion = New Excel.Application
        xlLibro = xlAplicacion.Workbooks.Add
        xlHoja = New Excel.Worksheet
        Try
            Dim sFormat As String = Nothing
            Dim sDatos As String()
            Dim bandera As Integer
            Dim archivo As String

            Dim iDecUnidades As Integer = OdbConnection.iDecimalesUnidades

            ' Each setting maps to a format with one more decimal place than its value: 2 gives
            ' "#,##0.000". Values outside 0 to 4 leave sFormat as Nothing.
            Select Case iDecUnidades
                Case 0
                    sFormat = "#,##0.0"
                Case 1
                    sFormat = "#,##0.00"
                Case 2
                    sFormat = "#,##0.000"
                Case 3
                    sFormat = "#,##0.0000"
                Case 4
                    sFormat = "#,##0.00000"
            End Select

#Enable Warning BC42016 ' Conversión implícita de "Decimal" a "Double".
            ' The callers join eight header fields with "|": company, lot, product code, product
            ' name, customer, the order's extra text (shown as OC CLIENTE), order date and series.
            sDatos = sCadena.Split("|"c)
            ' Worksheets.Add returns the new sheet. Activating it makes the ActiveWindow gridline
            ' setting below apply to this sheet.
            xlHoja = xlLibro.Worksheets.Add
            xlHoja.Activate()

            xlHoja.Columns("F:F").ColumnWidth = 40
            xlAplicacion.ActiveWindow.DisplayGridlines = False
            ' Format 1 is DateFormat.LongDate, so A1 holds today's date spelled out.
            xlHoja.Cells(1, 1) = FormatDateTime(Now, 1)
            With xlHoja.Range("A2:C2")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 9
                .Font.Bold = True
            End With
            ' The company name goes in J2.
            xlHoja.Cells(2, 10) = sDatos(0)

            xlHoja.Cells(4, 1) = "ORDEN DE PRODUCCIÓN"
            With xlHoja.Range("A5:C5")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 12
                .Font.Bold = True
            End With
            ' The lot number fills the bold 12-point merged block A5:C5, and the series goes in
            ' J5.
            xlHoja.Cells(5, 1) = sDatos(1)
            xlHoja.Cells(5, 7) = "Serie"
            xlHoja.Cells(5, 10) = sDatos(7)

            xlHoja.Cells(7, 1) = "INFORMACIÓN DEL PEDIDO"
            With xlHoja.Range("A7:j7")
                ' Color index 2 is white in the default palette, giving white text on the dark
                ' band.
                .Font.ColorIndex = 2
                .Interior.Color = RGB(125, 32, 53)
            End With

            'PRIMERA FILA
            xlHoja.Cells(8, 1) = "Clave"
            xlHoja.Range("A8:A8").BorderAround2()
            xlHoja.Cells(8, 2) = sDatos(2)
            ' BorderAround2 takes line style, weight and color index in that order; the line style
            ' is omitted here.
            xlHoja.Range("B8:D8").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            xlHoja.Cells(8, 5) = sDatos(3)
            xlHoja.Range("E8:H8").BorderAround2(, Excel.XlBorderWeight.xlThick)
            xlHoja.Cells(8, 9) = "F. Cliente"
            xlHoja.Range("I8:I8").BorderAround2(, Excel.XlBorderWeight.xlThin)
            xlHoja.Cells(8, 10) = sDatos(6)
            xlHoja.Range("J8:J8").BorderAround2(, Excel.XlBorderWeight.xlThin, 41)

            'SEGUNDA FILA
            xlHoja.Cells(9, 1) = "Cliente"
            xlHoja.Range("A9:A9").BorderAround2(, Excel.XlBorderWeight.xlThin)
            xlHoja.Cells(9, 2) = sDatos(4)
            ' This border is drawn before the thick I9 and J9 borders, which then redraw the edges
            ' they share with it.
            xlHoja.Range("B9:J9").BorderAround2()
            xlHoja.Cells(9, 9) = "OC CLIENTE"
            xlHoja.Range("I9:I9").BorderAround2(, Excel.XlBorderWeight.xlThick)
            xlHoja.Cells(9, 10) = sDatos(5)
            xlHoja.Range("J9:J9").BorderAround2(, Excel.XlBorderWeight.xlThick)

            xlHoja.Cells(10, 1) = "OBSERVACIONES DE INGENIERIA"
            xlHoja.Cells(10, 7) = "fIRMAS DE AUTORIZACIÓN"
            With xlHoja.Range("A11:j11")
                ' Color index 1 is black in the default palette.
                .Font.ColorIndex = 1
                .Interior.Color = RGB(205, 192, 176)
            End With
            xlHoja.Range("A11:E15").BorderAround2(, Excel.XlBorderWeight.xlMedium)
            xlHoja.Range("F11:J15").BorderAround2(, Excel.XlBorderWeight.xlThick)

            'TABLA PARA DIAGNOSTICO DEL PRODUCTO (PRIMER CUADRO %)
            xlHoja.Cells(16, 1) = "Lote Producto"
            xlHoja.Range("A16:A16").BorderAround2(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            xlHoja.Range("B16:C16").BorderAround2(, Excel.XlBorderWeight.xlMedium)
            xlHoja.Cells(16, 4) = "Caducidad"
            xlHoja.Range("D16:D16").BorderAround2(, Excel.XlBorderWeight.xlMedium)
            xlHoja.Range("E16:F16").BorderAround2(, Excel.XlBorderWeight.xlThick)
            xlHoja.Cells(16, 7) = "Preparador"
            xlHoja.Range("G16:G16").BorderAround2(, Excel.XlBorderWeight.xlThin)
            xlHoja.Range("H16:J16").BorderAround2(, Excel.XlBorderWeight.xlMedium)
            xlHoja.Cells(17, 1) = "Liberación Agua"
            xlHoja.Range("A17:A17").BorderAround2(, Excel.XlBorderWeight.xlMedium)
            xlHoja.Range("B17:C17").BorderAround2(, Excel.XlBorderWeight.xlMedium)
            xlHoja.Cells(17, 4) = "Liberación Final"
            xlHoja.Range("D17:D17").BorderAround2(, Excel.XlBorderWeight.xlThick)
            xlHoja.Range("E17:J17").BorderAround2(, Excel.XlBorderWeight.xlMedium)

            'TABLA DE ESTRUCTURA

            xlHoja.Cells(18, 1) = "ESTRUCTURA"
            With xlHoja.Range("A18:j18")
                .Font.ColorIndex = 2
                .Interior.Color = RGB(30, 10, 120)
            End With
            xlHoja.Cells(19, 1) = "Código"
            xlHoja.Cells(19, 2) = "Descripción"

            xlHoja.Cells(19, 4) = "Unidad de Medida"
            xlHoja.Cells(19, 6) = "Cant. Requerida"
            xlHoja.Cells(19, 8) = "Lote Interno"
            xlHoja.Cells(19, 9) = "Lote Externo"
            xlHoja.Cells(19, 10) = "Saldo"

            ' Material rows start at row 20, directly under the column titles in row 19.
            bandera = 20
            ' Each grid row takes three sheet rows. Grid columns 2 to 5 become code, description,
            ' unit and required quantity. For example, two records land in rows 20 and 23, and
            ' bandera ends at 26.
            For i = 0 To dgvRpt.Rows.Count - 1 Step 1
                'Se escriben en las filas los registros obtenidos
                xlHoja.Cells(bandera, 1) = dgvRpt.Item(2, i).Value
                xlHoja.Cells(bandera, 2) = dgvRpt.Item(3, i).Value
                xlHoja.Cells(bandera, 4) = dgvRpt.Item(4, i).Value
                xlHoja.Cells(bandera, 6) = dgvRpt.Item(5, i).Value
                bandera += 3
            Next i

            'Le damos diseño a la tabla de requerimientos por MP
            xlHoja.Range("A20:J" & bandera).BorderAround2(, Excel.XlBorderWeight.xlMedium, 44)
            'Movemos nuestro documento de Excel de manera horizontal
            xlHoja.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
            ' Zoom must be False for FitToPagesWide and FitToPagesTall to take effect. The sheet
            ' prints one page wide and at most eight pages tall.
            xlHoja.PageSetup.Zoom = False
            xlHoja.PageSetup.FitToPagesWide = 1
            xlHoja.PageSetup.FitToPagesTall = 8

            ' The name carries day, month and year without zero padding, so a second run on the
            ' same day reuses the name.
            archivo = "PlaneacionPorMP" & DateAndTime.Day(Now) & "-" & Month(Now) & "-" & Year(Now)
            ' Turning alerts off suppresses Excel's overwrite prompt, so a same-day file is
            ' replaced silently.
            xlAplicacion.DisplayAlerts = False
            ' The folder must already exist; otherwise SaveAs throws and the Catch block runs.
            xlLibro.SaveAs("C:\ReportesProduccion\" & archivo & ".xlsx")
            ' The arguments include document properties, respect print areas and open the PDF once
            ' it is published.
            xlLibro.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & archivo & ".pdf", Excel.XlFixedFormatQuality.xlQualityStandard, True, False, , , True)
            xlAplicacion.Application.Visible = False
            ' Close(False) discards any unsaved changes. The references are then released in the
            ' order sheet, workbook, application, so the Excel process can exit.
            xlLibro.Close(False)
            xlAplicacion.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(xlHoja) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlHoja)
            If System.Runtime.InteropServices.Marshal.IsComObject(xlLibro) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlLibro)
            If System.Runtime.InteropServices.Marshal.IsComObject(xlAplicacion) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlAplicacion)
            xlHoja = Nothing
            xlLibro = Nothing
            xlAplicacion = Nothing
        Catch ex As Exception
            ' On failure, Excel is not quit: it is shown with alerts back on so the partly built
            ' workbook stays visible. Only the references are cleared; they are not released.
            xlAplicacion.DisplayAlerts = True
            xlAplicacion.Application.Visible = True
            xlHoja = Nothing
            xlLibro = Nothing
            xlAplicacion = Nothing
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
