' Builds an order ("Pedido") report from a DataTable in a new Excel workbook through COM interop,
' saves it as .xlsx and as PDF, then leaves Excel open for the user. Header fields come from the
' first row of dtReporte, and one detail line is written for each row of the table. The totals and
' signature area sit below the last detail line, so every position after the loop is relative to
' the running row counter iRenglon. The number format depends on OdbConnection.iDecimalesUnidades,
' and the discount and observations are read from the form's own text boxes.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

#Region "Metodos"

    ''' <summary>
    ''' Writes the header, then the fixed twelve-column detail grid, then totals, observations and
    ''' page setup, in that order. Any exception is caught: Excel is closed without saving and the
    ''' message is shown. An empty dtReporte fails at the first dtReporte(0) read and takes that
    ''' path.
    ''' </summary>
    Private Sub exportarExcelDetalle(ByVal dtReporte As DataTable, ByVal dtOrdProd As DataTable)
        ' Excel and the workbook are created outside the Try, so a failure to start Excel is not
        ' handled here and reaches the caller.
        Dim xapp As New Microsoft.Office.Interop.Excel.Application
        Dim xbooks As Microsoft.Office.Interop.Excel.Workbook = xapp.Workbooks.Add
        Dim xsheet As New Microsoft.Office.Interop.Excel.Worksheet
        Try
            Dim frmt As String = Nothing
            Dim iRenglon, iColum As Integer
            Dim nombreArchivo As String
            ' The format always shows one more decimal than the setting. For example, 2 yields
            ' "#,##0.000", so 1234.5 appears as 1,234.500. A setting outside 0 to 4 leaves frmt as
            ' Nothing.
            Select Case OdbConnection.iDecimalesUnidades
                Case 0
                    frmt = "#,##0.0"
                Case 1
                    frmt = "#,##0.00"
                Case 2
                    frmt = "#,##0.000"
                Case 3
                    frmt = "#,##0.0000"
                Case 4
                    frmt = "#,##0.00000"
            End Select
            ' The sheet added here replaces the one created with New above, and every later cell
            ' write and the page setup act on it.
            xsheet = xbooks.Worksheets.Add
            xsheet.Name = "Pedido"
            xsheet.Activate()
            xapp.ActiveWindow.DisplayGridlines = False
            xsheet.Columns("F:F").ColumnWidth = 18.57
            iColum = 1
            iRenglon = 1
            xsheet.Cells(1, 1) = FrmPrincipal.PNomEmpresa
            With xsheet.Range("A2:C2")
                .MergeCells = True
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 14
                .Font.Bold = True
            End With
            xsheet.Cells(2, 3) = FormatDateTime(Now, DateFormat.GeneralDate)
            xsheet.Cells(3, 1) = "Pedido"
            With xsheet.Range("A5:C5")
                .MergeCells = True
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 12
                .Font.Bold = True
            End With
            ' The row counter jumps from 1 to 8, where the green order-information banner spans A
            ' to C. Its ColumnWidth sets all three columns to 24.14.
            iRenglon = iRenglon + 7
            iColum = 1
            xsheet.Cells(iRenglon, iColum) = "Información del Pedido"
            With xsheet.Range(xsheet.Cells(iRenglon, iColum), xsheet.Cells(iRenglon, iColum + 2))
                .MergeCells = True
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 10
                .Font.Bold = True
                ' ColorIndex 2 is white in Excel's default palette, giving white text on the green
                ' fill.
                .Font.ColorIndex = 2
                .Interior.Color = RGB(20, 130, 63) 'Color Verde
                .ColumnWidth = 24.14
            End With
            ' Labels go in column A and values in column B for rows 9 to 13, all taken from the
            ' first data row.
            iRenglon = iRenglon + 1
            iColum = 1
            xsheet.Cells(iRenglon, iColum) = "Serie"
            xsheet.Cells(iRenglon, iColum + 1) = dtReporte(0).Item("serie")
            xsheet.Cells(iRenglon + 1, iColum) = "Folio"
            xsheet.Cells(iRenglon + 1, iColum + 1) = dtReporte(0).Item("folio")
            xsheet.Cells(iRenglon + 2, iColum) = "Fecha envio"
            xsheet.Cells(iRenglon + 2, iColum + 1) = FormatDateTime(dtReporte(0).Item("fechaHoraCertificacion"), DateFormat.LongDate)
            xsheet.Cells(iRenglon + 3, iColum) = "Fecha entrega"
            xsheet.Cells(iRenglon + 3, iColum + 1) = FormatDateTime(dtReporte(0).Item("fechaVigencia"), DateFormat.ShortDate)
            xsheet.Cells(iRenglon + 4, iColum) = "Dirección"
            xsheet.Cells(iRenglon + 4, iColum + 1) = dtReporte(0).Item("Direccion")
            With xsheet.Range("A8:K12")
                .BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .IndentLevel = 0
                .ShrinkToFit = False
                .ReadingOrder = 1
                .MergeCells = False
            End With
            ' In the second header block, labels sit in column D, rows 8 to 11. The customer code
            ' goes to column F, while the other values go to column E.
            iRenglon = 7
            iColum = 4
            xsheet.Cells(iRenglon + 1, iColum) = "Fecha"
            xsheet.Cells(iRenglon + 1, iColum + 1) = FormatDateTime(dtReporte(0).Item("fechaGeneracion"), DateFormat.ShortDate)
            xsheet.Cells(iRenglon + 2, iColum) = "Código"
            xsheet.Cells(iRenglon + 2, iColum + 2) = dtReporte(0).Item("noCliente")
            xsheet.Cells(iRenglon + 3, iColum) = "Razón social"
            xsheet.Cells(iRenglon + 3, iColum + 1) = dtReporte(0).Item("razonSocial")
            xsheet.Range("D10:F10").MergeCells = True
            xsheet.Cells(iRenglon + 4, iColum) = "RFC"
            xsheet.Cells(iRenglon + 4, iColum + 1) = dtReporte(0).Item("rfc")
            xsheet.Range("D11:F11").MergeCells = False
            ' The third header block is in column G, rows 8 to 11. Currency and agent code land in
            ' column I, and exchange rate and agent name in column H.
            iRenglon = 7
            iColum = 7
            xsheet.Cells(iRenglon + 1, iColum) = "Moneda"
            xsheet.Cells(iRenglon + 1, iColum + 2) = dtReporte(0).Item("moneda")
            xsheet.Cells(iRenglon + 2, iColum) = "Tipo de cambio"
            xsheet.Cells(iRenglon + 2, iColum + 1) = dtReporte(0).Item("tipoCambio")
            xsheet.Cells(iRenglon + 3, iColum) = "Código Agente"
            xsheet.Cells(iRenglon + 3, iColum + 2) = dtReporte(0).Item("cvAgen")
            xsheet.Cells(iRenglon + 4, iColum) = "Agente"
            xsheet.Cells(iRenglon + 4, iColum + 1) = dtReporte(0).Item("Agente")
            With xsheet.Range("E12:F12")
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            End With
            With xsheet.Range("A8:B13")
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
            End With
            iColum = 1
            ' The detail banner is at row 14 and the column headings at row 15. These two rows are
            ' later repeated as print titles.
            iRenglon = 14
            xsheet.Cells(iRenglon, iColum) = "Detalle"
            With xsheet.Range(xsheet.Cells(iRenglon, iColum), xsheet.Cells(iRenglon, iColum + 3))
                .MergeCells = True
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 11
                .Font.Bold = True
                .Font.ColorIndex = 2
                .Interior.Color = RGB(20, 130, 63)
            End With
            iRenglon = iRenglon + 1
            xsheet.Cells(iRenglon, iColum) = "Código"
            xsheet.Cells(iRenglon, iColum + 1) = "Descripción"
            With xsheet.Range(xsheet.Cells(iRenglon, iColum + 1), xsheet.Cells(iRenglon, iColum + 3))
                .ColumnWidth = 45
            End With
            xsheet.Cells(iRenglon, iColum + 4) = "Almacén"
            xsheet.Cells(iRenglon, iColum + 5) = "Cantidad"
            xsheet.Cells(iRenglon, iColum + 6) = "Unidad Med."
            xsheet.Cells(iRenglon, iColum + 7) = "Precio"
            xsheet.Cells(iRenglon, iColum + 8) = "Neto"
            xsheet.Cells(iRenglon, iColum + 9) = "% Descuento"
            xsheet.Cells(iRenglon, iColum + 10) = "Descuento"
            xsheet.Cells(iRenglon, iColum + 11) = "IVA"
            xsheet.Cells(iRenglon, iColum + 12) = "Total"
            ' Detail lines start at row 16. With three rows in dtReporte they fill rows 16 to 18,
            ' and iRenglon ends at 19.
            iRenglon = iRenglon + 1
            ' Each row of dtReporte puts its columns 2 to 13 into sheet columns B to M.
            For i = 0 To dtReporte.Rows.Count - 1 Step +1
                ' The Do loop tests after writing, so exactly twelve cells are written, for fila 2
                ' to 13. A table with fewer than 14 columns makes Item(fila) raise an error and
                ' the Catch runs.
                Dim j As Integer = 1
                Dim fila As Integer = 2
                Do
                    xsheet.Cells(iRenglon, iColum + j) = dtReporte(i).Item(fila)
                    j += 1
                    fila += 1
                Loop While fila < 14
                iRenglon = iRenglon + 1
            Next
            ' One blank row is skipped. In the three-line example iRenglon becomes 20, so the
            ' border covers rows 17 to 19, columns A to O.
            iRenglon = iRenglon + 1
            iColum = 1
            With xsheet.Range(xsheet.Cells(17, 1), xsheet.Cells(iRenglon - 1, 15))
                .BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .IndentLevel = 5
                .ShrinkToFit = False
                .ReadingOrder = -5001
                .MergeCells = False
            End With
            ' These number-format ranges start at fixed rows (21, 21 and 18) and end at iRenglon
            ' minus 2 or 3. Which cells they cover therefore depends on how many detail lines were
            ' written.
            With xsheet.Range(xsheet.Cells(21, 12), xsheet.Cells(iRenglon - 2, 12))
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .NumberFormat = frmt
            End With
            With xsheet.Range(xsheet.Cells(21, 13), xsheet.Cells(iRenglon - 2, 14))
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .NumberFormat = frmt
            End With
            With xsheet.Range(xsheet.Cells(18, 15), xsheet.Cells(iRenglon - 3, 15))
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .NumberFormat = frmt
            End With
            ' With three detail lines iRenglon is 22 here, and the format range spans K22:L27.
            ' Sub-total, IVA and Descuento then land at rows 22, 24 and 26 in columns K and L.
            iRenglon = iRenglon + 2
            With xsheet.Range(xsheet.Cells(iRenglon, 11), xsheet.Cells(iRenglon + 5, 12))
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .NumberFormat = frmt
            End With
            xsheet.Range("D15:D15").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            xsheet.Range("F15:K15").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            xsheet.Cells(iRenglon, 11) = "Sub-total"
            xsheet.Cells(iRenglon, 12) = dtReporte(0).Item("subTotal")
            iRenglon = iRenglon + 2
            xsheet.Cells(iRenglon, 11) = "IVA"
            xsheet.Cells(iRenglon, 12) = dtReporte(0).Item("iva")
            iRenglon = iRenglon + 2
            xsheet.Cells(iRenglon, 11) = "Descuento"
            ' The discount is the text of txtDesc as typed, not a value from the table.
            xsheet.Cells(iRenglon, 12) = txtDesc.Text
            iRenglon = iRenglon + 1
            xsheet.Cells(iRenglon, 9) = "Total"
            xsheet.Cells(iRenglon, 10) = dtReporte(0).Item("total")
            ' After this step iRenglon is two rows past Total. The border therefore spans columns
            ' H to J, from four rows above Total to one row below it (rows 24 to 28 in the
            ' example).
            iRenglon = iRenglon + 2
            With xsheet.Range(xsheet.Cells(iRenglon - 5, 8), xsheet.Cells(iRenglon - 1, 10))
                .BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
            End With
            iColum = 1
            ' The header row is one row below that border. The observations text and the current
            ' user's name go on the row after it.
            iRenglon = iRenglon + 1
            xsheet.Cells(iRenglon, iColum) = "Observaciones"
            xsheet.Cells(iRenglon, iColum + 1) = "Elaboró"
            With xsheet.Range(xsheet.Cells(iRenglon, iColum), xsheet.Cells(iRenglon, iColum + 2))
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
                .Font.Size = 10
                .Font.Bold = True
                .Font.ColorIndex = 2
                .Interior.Color = RGB(20, 130, 63)
            End With
            iRenglon = iRenglon + 1
            xsheet.Cells(iRenglon, 1) = txtobserv.Text
            xsheet.Cells(iRenglon, 2) = FrmPrincipal.SNomusuario

            xsheet.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlPortrait
            'No mezcle la opción Zoom con las opciones Ajustar a alto o ancho/largo. Elija un método u otro.
            xsheet.PageSetup.Zoom = False
            ' The page is one page wide and, with FitToPagesTall False, as many pages tall as the
            ' rows need.
            xsheet.PageSetup.FitToPagesWide = 1
            xsheet.PageSetup.FitToPagesTall = False
            xsheet.PageSetup.PrintTitleRows = "$14:$15"
            xsheet.PageSetup.PrintTitleColumns = ""

            ' Day and month are not zero-padded, so day 5 of month 3 gives "Pedido5-3-" followed
            ' by the year. The name has no time part, so all exports on the same day share it.
            nombreArchivo = "Pedido" & Now.Day & "-" & Now.Month & "-" & Now.Year 'me genera el nombre que va a tener el archivo 
            ' With alerts off, SaveAs overwrites an existing file of that name without prompting.
            ' Alerts are restored right after the PDF export.
            xapp.DisplayAlerts = False
            xbooks.SaveAs("C:\ReportesProduccion\" & nombreArchivo & ".xlsx")
            ' The positional arguments give standard quality, include document properties, ignore
            ' print areas, and do not open the PDF after publishing.
            xbooks.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & nombreArchivo & ".pdf", Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard, True, True, , , False)
            xapp.DisplayAlerts = True

            ' Excel stays running and visible with the saved workbook. The references are dropped
            ' without calling Quit, so the user takes over the instance.
            xapp.Application.Visible = True
            xsheet = Nothing
            xbooks = Nothing
            xapp = Nothing

        Catch ex As Exception
            ' On failure Excel is closed, and the partly filled workbook is not saved.
            xapp.Application.Visible = False
            ' Close(False) discards the partly built workbook without a prompt, and Quit then ends
            ' the Excel instance.
            xbooks.Close(False)
            xapp.Quit()
            xsheet = Nothing
            xbooks = Nothing
            xapp = Nothing
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
