' Builds a production-order follow-up workbook in Excel through COM interop, with one worksheet
' per row of dtOrdProd, then saves it as .xlsx and exports it as a PDF. exportarExcelDetalle reads
' each order code from the first column of dtOrdProd and filters dtReporte by Col1 to get that
' order's rows. It then draws a fixed layout: a title, an order block in A:B, a process block in
' I:J, a structure table from row 14 down, and a footer with Observaciones, Elaboró and Autorizó
' boxes. Quantities use a number format chosen from OdbConnection.iDecimalesUnidades, and the
' product's unit name comes from iCLSdevuelveDts. Excel is left visible with the workbook open.
Imports COMERCIAL.Modelo

Imports System.Data.Odbc
Imports Microsoft
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmRptIng24
    Inherits System.Windows.Forms.Form

#Region "Declaracionmes y Metodos del Reporte en Excel"
    ''' <summary>
    ''' dtOrdProd drives the outer loop, one sheet per row. dtReporte must hold, for every order
    ''' code, rows whose Col1 equals that code, since the first matched row feeds the headers. All
    ''' sheets are built before the single save and PDF export at the end.
    ''' </summary>
    Private Sub exportarExcelDetalle(ByVal dtReporte As DataTable, ByVal dtOrdProd As DataTable)
        ' Excel is started and the workbook created before the Try, so a failure to launch Excel
        ' goes to the caller instead of to the Catch below.
        Dim App As Excel.Application = New Excel.Application
        Dim Libro As Excel.Workbook = App.Workbooks.Add 'Se agrega 
        Dim LibroTrabajo As Excel.Worksheet = New Excel.Worksheet
        Try
            Dim sSerieFolio As String
            Dim sFormato As String = Nothing
            ' Picks the quantity format from the configured decimal count, for example 3 gives
            ' "#,##0.000". Any other value, including 0, leaves sFormato as Nothing.
            Select Case OdbConnection.iDecimalesUnidades
                Case 1 : sFormato = "#,##0.0"
                Case 2 : sFormato = "#,##0.00"
                Case 3 : sFormato = "#,##0.000"
                Case 4 : sFormato = "#,##0.0000"
                Case 5 : sFormato = "#,##0.00000"
            End Select

            For i As Integer = 0 To dtOrdProd.Rows.Count - 1

                ' The trimmed order code is matched against Col1. If no dtReporte row matches,
                ' rowSerie is empty and the first rowSerie(0) below throws, which sends control to
                ' the Catch.
                Dim rowSerie As DataRow() = dtReporte.Select("Col1='" & dtOrdProd(i)(0).ToString().Trim() & "'")

                ' Worksheets.Add with no arguments inserts the new sheet before the active one.
                ' Because each new sheet is then activated, the orders end up in reverse order,
                ' ahead of the workbook's default sheets.
                LibroTrabajo = Libro.Worksheets.Add()
                ' The sheet is named after the order code. Excel rejects duplicate or invalid
                ' sheet names with an exception, so a repeated code in dtOrdProd ends in the
                ' Catch.
                LibroTrabajo.Name = dtOrdProd(i)(0).ToString().Trim()

                ' DisplayGridlines applies to the active window, so the sheet must be activated
                ' before the next line.
                LibroTrabajo.Activate()

                App.ActiveWindow.DisplayGridlines = True
                LibroTrabajo.Columns("D:D").ColumnWidth = 20
                LibroTrabajo.Columns("D:D").NumberFormat = sFormato
                LibroTrabajo.Columns("A:A").NumberFormat = "@"

                Dim iColumna As Integer = 1
                Dim iRenglon As Integer = 1

                'Titulo del reporte 

                LibroTrabajo.Cells(2, 1) = COMERCIAL.FrmPrincipal.PNomEmpresa
                With LibroTrabajo.Range("A2:C2") ' Se combinan 
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 13
                    .Font.Bold = True
                End With

                ' The print date goes in I3, above the process block, in the system's short date
                ' format.
                LibroTrabajo.Cells(3, 9) = FormatDateTime(Now, DateFormat.ShortDate)
                LibroTrabajo.Cells(5, 1) = "Reporte de Órdenes de producción para seguimiento"
                With LibroTrabajo.Range("A5:C5") ' Se combinan 
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 11
                    .Font.Bold = True
                End With

                ' Starts from 1, so the order block header lands on row 7 and its fields on rows 8
                ' to 12.
                iRenglon = iRenglon + 6
                iColumna = 1
                LibroTrabajo.Cells(iRenglon, iColumna) = "Información de la OP"
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna), LibroTrabajo.Cells(iRenglon, iColumna + 2))
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 12
                    .Font.Bold = True
                    .Font.ColorIndex = 1
                    .Interior.Color = RGB(200, 200, 255)
                    ' Sets A, B and C to width 24.14 together, because the range spans all three
                    ' columns.
                    .ColumnWidth = 24.14
                End With


                iRenglon = iRenglon + 1
                iColumna = 1

                LibroTrabajo.Cells(iRenglon, iColumna) = "Serie"
                ' Header values are taken only from the first matched row (Col1 the order, Col2
                ' its date, Col6 and Col7 the product, Col10 its quantity), the same on all rows
                ' of the order.
                LibroTrabajo.Cells(iRenglon, iColumna + 1) = rowSerie(0)(0)


                ' Fecha comes from Col2. Código Rastreo, Tramos MP and Kilos MP are written empty
                ' and left to be filled on paper or in the sheet.
                LibroTrabajo.Cells(iRenglon + 1, iColumna) = "Fecha"
                LibroTrabajo.Cells(iRenglon + 1, iColumna + 1) = rowSerie(0)(1)

                LibroTrabajo.Cells(iRenglon + 2, iColumna) = "Código Rastreo"
                LibroTrabajo.Cells(iRenglon + 2, iColumna + 1) = ""

                LibroTrabajo.Cells(iRenglon + 3, iColumna) = "Tramos MP"
                LibroTrabajo.Cells(iRenglon + 3, iColumna + 1) = ""

                LibroTrabajo.Cells(iRenglon + 4, iColumna) = "Kilos MP"
                LibroTrabajo.Cells(iRenglon + 4, iColumna + 1) = ""

                ' These fixed addresses cover the five label/value rows written from iRenglon 8
                ' above. If the block's start row or field count changes, this range, A8:B13 and
                ' I8:J12 must change with it.
                With LibroTrabajo.Range("A8:B12")
                    .Borders.LineStyle = Excel.Constants.xlContinuous
                    .HorizontalAlignment = Excel.Constants.xlGeneral
                    .VerticalAlignment = Excel.Constants.xlBottom
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 0
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlContext
                    .MergeCells = False
                End With

                iRenglon = 7
                iColumna = 9
                LibroTrabajo.Cells(iRenglon, iColumna) = "Información del proceso"

                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna), LibroTrabajo.Cells(iRenglon, iColumna + 1))
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 12
                    .Font.Bold = True
                    .Font.ColorIndex = 1
                    .Interior.Color = RGB(255, 200, 200)
                    .ColumnWidth = 24.14
                End With

                LibroTrabajo.Cells(iRenglon + 1, iColumna) = "Producto"
                ' Producto is Col6, Descripción is Col7 and Cantidad is Col10 of the first matched
                ' row. Proyecto and Kg MP Pieza are left empty.
                LibroTrabajo.Cells(iRenglon + 1, iColumna + 1) = rowSerie(0)(5)

                LibroTrabajo.Cells(iRenglon + 2, iColumna) = "Descripción"
                LibroTrabajo.Cells(iRenglon + 2, iColumna + 1) = rowSerie(0)(6)

                LibroTrabajo.Cells(iRenglon + 3, iColumna) = "Proyecto"
                LibroTrabajo.Cells(iRenglon + 3, iColumna + 1) = ""

                LibroTrabajo.Cells(iRenglon + 4, iColumna) = "Cantidad"
                LibroTrabajo.Cells(iRenglon + 4, iColumna + 1) = rowSerie(0)(9)

                LibroTrabajo.Cells(iRenglon + 5, iColumna) = "Kg MP Pieza"
                LibroTrabajo.Cells(iRenglon + 5, iColumna + 1) = ""

                With LibroTrabajo.Range("E12:F12")
                    .HorizontalAlignment = Excel.Constants.xlFill
                End With

                With LibroTrabajo.Range("A8:B13")
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                End With

                With LibroTrabajo.Range("I8:J12")
                    .Borders.LineStyle = Excel.Constants.xlContinuous
                    .HorizontalAlignment = Excel.Constants.xlGeneral
                    .VerticalAlignment = Excel.Constants.xlBottom
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 0
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlContext
                    .MergeCells = False
                End With


                ' The structure table title sits in row 14, and its column headers are in row 15.
                ' These are the rows repeated as print titles in the page setup.
                iColumna = 9
                iRenglon = 14
                LibroTrabajo.Cells(iRenglon, iColumna) = "Estructura"
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna), LibroTrabajo.Cells(iRenglon, iColumna + 7))
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignGeneral
                    .Font.Size = 12
                    .Font.Bold = True
                    .Font.ColorIndex = 1
                    .Interior.Color = RGB(230, 230, 230)
                End With

                iRenglon = iRenglon + 1

                LibroTrabajo.Cells(iRenglon, iColumna) = "Código"
                LibroTrabajo.Cells(iRenglon, iColumna + 1) = "Descripción"
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna + 1), LibroTrabajo.Cells(iRenglon, iColumna + 1))
                    ' Column J carries the long descriptions, so it gets width 45, replacing the
                    ' 24.14 set with the process block.
                    .ColumnWidth = 45
                End With

                LibroTrabajo.Cells(iRenglon, iColumna + 2) = "UM"
                LibroTrabajo.Cells(iRenglon, iColumna + 3) = "C. Fabricar"
                LibroTrabajo.Cells(iRenglon, iColumna + 4) = "Fecha inicio"
                LibroTrabajo.Cells(iRenglon, iColumna + 5) = "Fecha fin"
                LibroTrabajo.Cells(iRenglon, iColumna + 6) = "C Fabricada"
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna + 4), LibroTrabajo.Cells(iRenglon, iColumna + 5))
                    .ColumnWidth = 12
                End With
                LibroTrabajo.Cells(iRenglon, iColumna + 7) = "C Rechazada"
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna + 6), LibroTrabajo.Cells(iRenglon, iColumna + 7))
                    .ColumnWidth = 12
                End With
                LibroTrabajo.Cells(iRenglon, iColumna + 8) = "Responsable"
                LibroTrabajo.Cells(iRenglon, iColumna + 9) = "Liberación"


                'ESTRUCTURA-----------------------
                iRenglon = iRenglon + 1
                ' iContador marks the first data row. Only then are the order's code, description,
                ' unit and quantity written once into I:L of row 16, under the structure's
                ' headers, and iRenglon moves on.
                Dim iContador As Integer = 0
                ' Every matched row adds one component line. The first pass also writes the order
                ' itself into row 16, so with three components the order sits on row 16 and the
                ' components on rows 17 to 19.
                For Each row As DataRow In rowSerie

                    If iContador = 0 Then

                        LibroTrabajo.Cells(iRenglon, 9) = rowSerie(0)(5)
                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 1), LibroTrabajo.Cells(iRenglon, 1))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        LibroTrabajo.Cells(iRenglon, 10) = rowSerie(0)(6)
                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 2), LibroTrabajo.Cells(iRenglon, 2))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        ' The unit name is looked up by product code (Col6). The table and
                        ' column names switch between the AdminPAQ schema and the other schema
                        ' according to sTipoSistema.
                        LibroTrabajo.Cells(iRenglon, 11) = iCLSdevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cnombreu01", "cnombreunidad"),
                                                          IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01 = mgw10026.cidunidad", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.CIDUNIDADBASE = admUnidadesMedidaPeso.cidunidad"),
                                                          IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & rowSerie(0)(5) & "'", "S")
                        ' The unit name looked up above goes into K16, under the UM header.
                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 3), LibroTrabajo.Cells(iRenglon, 3))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        ' The ordered quantity goes into L16, which gets sFormato through the L:V
                        ' format applied after the loop.
                        LibroTrabajo.Cells(iRenglon, 12) = rowSerie(0)(9)
                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 4), LibroTrabajo.Cells(iRenglon, 4))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        ' Columns A to H of this row are only bordered and stay empty.
                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 5), LibroTrabajo.Cells(iRenglon, 5))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 6), LibroTrabajo.Cells(iRenglon, 6))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 7), LibroTrabajo.Cells(iRenglon, 7))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 8), LibroTrabajo.Cells(iRenglon, 8))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        ' These two outer borders group A:D and E:H of row 16 over the single-cell
                        ' borders already drawn.
                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 1), LibroTrabajo.Cells(iRenglon, 4))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 5), LibroTrabajo.Cells(iRenglon, 8))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        iRenglon = iRenglon + 1

                    End If

                    ' Each component goes under the headers from column I (9): Código ← Col12,
                    ' Descripción ← Col13, UM ← Col16, C. Fabricar ← Col15; the other headers'
                    ' cells (-1) are bordered and left for the sheet's user.
                    For Each index As Integer In {11, 12, 15, 14, -1, -1, -1, -1, -1, -1}

                        If index >= 0 Then
                            LibroTrabajo.Cells(iRenglon, iColumna) = (row(index))
                        End If

                        With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna), LibroTrabajo.Cells(iRenglon, iColumna))
                            .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                        End With

                        ' Advances through columns 9 to 18. The column is reset to 9 after the
                        ' inner loop so the next component starts again under Código.
                        iColumna = iColumna + 1
                    Next

                    ' Moves to the next component row. After the last one, iRenglon is one past
                    ' the table, which is why the ranges below use iRenglon - 1.
                    iRenglon = iRenglon + 1
                    iColumna = 9
                    iContador = iContador + 1
                Next
                'Fin ESTRUCTURA---------------------------

                With LibroTrabajo.Range(LibroTrabajo.Cells(16, 9), LibroTrabajo.Cells(iRenglon - 1, 22))
                    ' Thick outline around I16 through V of the last data row. With three
                    ' components that is I16:V19, which reaches past column R, the last header.
                    .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic)
                    .HorizontalAlignment = Excel.Constants.xlGeneral
                    .VerticalAlignment = Excel.Constants.xlBottom
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 0
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlContext
                    .MergeCells = False
                End With

                ' Centers J16, the order's description cell.
                With LibroTrabajo.Range(LibroTrabajo.Cells(16, 10), LibroTrabajo.Cells(16, 10))
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .VerticalAlignment = Excel.Constants.xlCenter
                End With

                ' Applies the quantity format and centering to L through V, from the order row to
                ' the last component. This covers C. Fabricar and the columns to its right.
                With LibroTrabajo.Range(LibroTrabajo.Cells(16, 12), LibroTrabajo.Cells(iRenglon - 1, 22))
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .VerticalAlignment = Excel.Constants.xlCenter
                    .NumberFormat = sFormato
                End With

                ' Column D got sFormato at sheet setup; the quantities sit in L:V (above).
                With LibroTrabajo.Columns("D:D")
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End With
                With LibroTrabajo.Columns("F:F")
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                End With


                ' Centers J11 and J12, the Cantidad and Kg MP Pieza values of the process block.
                With LibroTrabajo.Range(LibroTrabajo.Cells(11, 10), LibroTrabajo.Cells(12, 10))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                End With

                ' Leaves one blank row under the table. With three components, the footer labels
                ' go on row 21 and their boxes on rows 22 to 25.
                iRenglon = iRenglon + 1
                iColumna = 1
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 1), LibroTrabajo.Cells(iRenglon, 2))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignGeneral
                    ' Each label spans two merged columns: Observaciones in A:B, Elaboró in C:D
                    ' and Autorizó in E:F.
                    .Merge()
                End With

                LibroTrabajo.Cells(iRenglon, iColumna) = "Observaciones"

                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 3), LibroTrabajo.Cells(iRenglon, 4))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Merge()
                End With

                LibroTrabajo.Cells(iRenglon, iColumna + 2) = "Elaboró"

                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, 5), LibroTrabajo.Cells(iRenglon, 6))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    .Merge()
                End With

                LibroTrabajo.Cells(iRenglon, iColumna + 4) = "Autorizó"

                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon, iColumna), LibroTrabajo.Cells(iRenglon, iColumna + 5))
                    ' Setting Fill alignment on all of A:F comes after the per-pair alignments
                    ' above and replaces them.
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignFill
                    .Font.Size = 11
                    .Font.Bold = True
                    .Font.ColorIndex = 2
                    .Interior.Color = RGB(50, 50, 255)
                End With

                ' Draws three empty boxes, each four rows tall, under the Observaciones, Elaboró
                ' and Autorizó labels.
                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon + 1, 1), LibroTrabajo.Cells(iRenglon + 4, 2))
                    .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    .HorizontalAlignment = Excel.Constants.xlGeneral
                    .VerticalAlignment = Excel.Constants.xlBottom
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 0
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlContext
                    .MergeCells = False
                End With

                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon + 1, 3), LibroTrabajo.Cells(iRenglon + 4, 4))
                    .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    .HorizontalAlignment = Excel.Constants.xlGeneral
                    .VerticalAlignment = Excel.Constants.xlBottom
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 0
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlContext
                    .MergeCells = False
                End With

                With LibroTrabajo.Range(LibroTrabajo.Cells(iRenglon + 1, 5), LibroTrabajo.Cells(iRenglon + 4, 6))
                    .BorderAround(Type.Missing, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    .HorizontalAlignment = Excel.Constants.xlGeneral
                    .VerticalAlignment = Excel.Constants.xlBottom
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 0
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlContext
                    .MergeCells = False
                End With

                iRenglon = iRenglon + 5

                LibroTrabajo.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
                ' Zoom must be False for FitToPagesWide and FitToPagesTall to take effect. The
                ' whole sheet is scaled onto a single landscape page.
                LibroTrabajo.PageSetup.Zoom = False
                LibroTrabajo.PageSetup.FitToPagesWide = 1
                LibroTrabajo.PageSetup.FitToPagesTall = 1
                ' Rows 14 and 15 (the structure title and its headers) are set to repeat as print
                ' titles.
                LibroTrabajo.PageSetup.PrintTitleRows = "$14:$15"
                LibroTrabajo.PageSetup.PrintTitleColumns = ""

            Next

            ' Day and month are not zero-padded, so day 5 of month 3 gives "OrdenSeguimiento5-3-"
            ' followed by the year. Running the report twice on the same day produces the same
            ' file name.
            Dim sSerie() As String = {"OrdenSeguimiento", Now.Day, "-", Now.Month, "-", Now.Year}
            sSerieFolio = String.Concat(sSerie)

            ' Turning alerts off lets SaveAs replace an existing file with the same name without
            ' prompting. The folder C:\ReportesProduccion must already exist, or SaveAs throws
            ' into the Catch.
            App.DisplayAlerts = False
            Libro.SaveAs("C:\ReportesProduccion\" & sSerieFolio & ".xlsx")
            ' Exports every sheet of the workbook to a PDF next to the .xlsx. Because
            ' IgnorePrintAreas is False, each sheet's page setup (landscape, one page) is applied.
            Libro.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & sSerieFolio & ".pdf", Quality:=Excel.XlFixedFormatQuality.xlQualityStandard, IncludeDocProperties:=True, IgnorePrintAreas:=False, OpenAfterPublish:=False)

            App.DisplayAlerts = True
            ' Excel is shown with the saved workbook still open. The local references are cleared
            ' afterwards.
            App.Application.Visible = True
            LibroTrabajo = Nothing
            Libro = Nothing
            App = Nothing

        Catch ex As Exception
            ' On any error, Excel is still made visible so the sheets built so far can be seen.
            ' That workbook has not been saved.
            App.Application.Visible = True
            LibroTrabajo = Nothing
            Libro = Nothing
            App = Nothing
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
