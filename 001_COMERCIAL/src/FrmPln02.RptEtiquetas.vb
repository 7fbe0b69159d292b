Imports COSS.Utilidad
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Web
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Data.SqlClient

Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads fields 0, 1, 3, 5, 8, 10 and 12 of sCadena, so the string needs at least 13
    ''' pipe-separated parts. With fewer, the index error is handled by the Catch block.
    ''' </summary>
    Private Sub rptEtiqueta3(ByVal sCadena As String)
        Dim Num As String
        Dim iDecimales As Integer

        Dim ProductoInformacion() As String

        Dim aplicacionExcel As New Microsoft.Office.Interop.Excel.Application
        Dim libroExcel As Microsoft.Office.Interop.Excel.Workbook
        Dim hojaExcel As Microsoft.Office.Interop.Excel.Worksheet

        libroExcel = aplicacionExcel.Workbooks.Add()
        hojaExcel = New Microsoft.Office.Interop.Excel.Worksheet

        Try
            Dim sMascara As String = Nothing
            ' Maps the configured unit decimals (1 to 5) to an Excel number mask. For example, 3
            ' gives "#,##0.000". Any other value leaves sMascara as Nothing.
            iDecimales = OdbConnection.iDecimalesUnidades
            Select Case iDecimales

                Case 1
                    sMascara = "#,##0.0"
                Case 2
                    sMascara = "#,##0.00"
                Case 3
                    sMascara = "#,##0.000"
                Case 4
                    sMascara = "#,##0.0000"
                Case 5
                    sMascara = "#,##0.00000"
            End Select

            ProductoInformacion = sCadena.Split(CChar("|"))

            ' Passing Missing.Value for every argument adds the sheet at Excel's default position.
            ' The new sheet is activated so that the ActiveWindow gridline setting applies to it.
            hojaExcel = CType(libroExcel.Worksheets.Add(System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value), Microsoft.Office.Interop.Excel.Worksheet)
            hojaExcel.Activate()
            aplicacionExcel.ActiveWindow.DisplayGridlines = False

            ' Formats the current date with the machine's short date pattern.
            hojaExcel.Cells.Item(1, "B") = FormatDateTime(Now, vbShortDate)
            ' Font and alignment are set for the whole block of rows 6 to 9, before and
            ' independently of the values written into them.
            With hojaExcel.Range("A6:F9")
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 19
                .Font.Bold = True
            End With
            hojaExcel.Cells.Item(7, "A") = ProductoInformacion(0)
            hojaExcel.Cells.Item(8, "A") = ProductoInformacion(1)
            hojaExcel.Cells.Item(9, "A") = "CANTIDAD"
            hojaExcel.Cells.Item(9, "B") = ProductoInformacion(3)
            hojaExcel.Cells.Item(9, "C") = "O.F. / LOTE"
            hojaExcel.Cells.Item(9, "D") = ProductoInformacion(5)
            With hojaExcel.Range("A10:F12")
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 20
                .Font.Bold = True
            End With
            hojaExcel.Cells.Item(10, "A") = "OC:"
            hojaExcel.Cells.Item(10, "B") = ProductoInformacion(8)
            hojaExcel.Cells.Item(10, "E") = "CODE:"
            hojaExcel.Cells.Item(10, "F") = ProductoInformacion(10)

            hojaExcel.Cells.Item(11, "B") = ProductoInformacion(12)

            ' Draws a single outline around A1:F14, which frames the label area.
            hojaExcel.Range("A1:F14").BorderAround2()

            hojaExcel.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            ' Zoom must be False for FitToPagesWide and FitToPagesTall to take effect, so the
            ' label prints scaled onto exactly one landscape page.
            hojaExcel.PageSetup.Zoom = False
            hojaExcel.PageSetup.FitToPagesWide = 1
            hojaExcel.PageSetup.FitToPagesTall = 1

            ' The label digit is joined directly to the day without a separator. Two runs of the
            ' same label on the same day produce the same name.
            Num = ("etiquetaProducto" & "1" & CStr(DateAndTime.Now.Day) & "-" & CStr(DateAndTime.Now.Month) & "-" & CStr(DateAndTime.Now.Year))
            ' Turning alerts off lets SaveAs overwrite an existing file from an earlier run
            ' without a prompt. Alerts are turned back on afterwards.
            aplicacionExcel.DisplayAlerts = False
            libroExcel.SaveAs("C:\ReportesProduccion\" & Num & ".xlsx")
            ' Exports at standard quality without document properties, ignores print areas and
            ' does not open the PDF after publishing.
            libroExcel.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & Num & ".pdf", Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard, False, True, , , False)
            aplicacionExcel.DisplayAlerts = True

            ' Excel is shown and only the references are released, without Quit, so the user can
            ' keep working with the generated workbook.
            aplicacionExcel.Application.Visible = True
            hojaExcel = Nothing
            libroExcel = Nothing
            aplicacionExcel = Nothing

        Catch ex As Exception
            ' Hides Excel, discards the unsaved workbook and quits the instance before reporting
            ' the error, so no invisible Excel process stays running.
            aplicacionExcel.Application.Visible = False
            libroExcel.Close(False)
            aplicacionExcel.Quit()
            hojaExcel = Nothing
            libroExcel = Nothing
            aplicacionExcel = Nothing
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Reads fields 9, 10, 13, 14, 15 and 16 of sCadena, so at least 17 pipe-separated parts are
    ''' needed. It uses the same workflow as rptEtiqueta3 with a different layout.
    ''' </summary>
    Private Sub rptEtiqueta4(ByVal sCadena As String)
        Dim Num As String
        Dim iDecimales As Integer

        Dim ProductoInformacion() As String

        Dim aplicacionExcel As New Microsoft.Office.Interop.Excel.Application
        Dim libroExcel As Microsoft.Office.Interop.Excel.Workbook
        Dim hojaExcel As Microsoft.Office.Interop.Excel.Worksheet

        libroExcel = aplicacionExcel.Workbooks.Add()
        hojaExcel = New Microsoft.Office.Interop.Excel.Worksheet

        Try
            Dim sMascara As String = Nothing
            iDecimales = OdbConnection.iDecimalesUnidades
            Select Case iDecimales

                Case 1
                    sMascara = "#,##0.0"
                Case 2
                    sMascara = "#,##0.00"
                Case 3
                    sMascara = "#,##0.000"
                Case 4
                    sMascara = "#,##0.0000"
                Case 5
                    sMascara = "#,##0.00000"
            End Select

            ProductoInformacion = sCadena.Split(CChar("|"))
            hojaExcel = CType(libroExcel.Worksheets.Add(System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value), Microsoft.Office.Interop.Excel.Worksheet)
            hojaExcel.Activate()
            aplicacionExcel.ActiveWindow.DisplayGridlines = False

            ' The date goes in column F here, not column B as in the first label.
            hojaExcel.Cells.Item(1, "F") = FormatDateTime(Now, vbShortDate)
            With hojaExcel.Range("A6:F9")
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 20
                .Font.Bold = True
            End With
            hojaExcel.Cells.Item(7, "A") = "O.F / LOTE"
            ' Field 13 is written twice, at F7 and again at B9 as the quantity.
            hojaExcel.Cells.Item(7, "D") = ProductoInformacion(15)
            hojaExcel.Cells.Item(7, "F") = ProductoInformacion(13)

            hojaExcel.Cells.Item(8, "A") = ProductoInformacion(14)

            hojaExcel.Cells.Item(9, "A") = "CANTIDAD:"
            hojaExcel.Cells.Item(9, "B") = ProductoInformacion(13)

            hojaExcel.Cells.Item(10, "A") = "OC:"
            hojaExcel.Cells.Item(10, "B") = ProductoInformacion(10)
            hojaExcel.Cells.Item(10, "E") = "CODE:"
            hojaExcel.Cells.Item(10, "F") = ProductoInformacion(9)
            ' This block is formatted at size 23, after rows 10 has already been filled.
            ' Formatting applies regardless of that order.
            With hojaExcel.Range("A10:F12")
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 23
                .Font.Bold = True
            End With
            hojaExcel.Cells.Item(11, "A") = ProductoInformacion(16)

            hojaExcel.Range("A1:F14").BorderAround2()

            hojaExcel.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            hojaExcel.PageSetup.Zoom = False
            hojaExcel.PageSetup.FitToPagesWide = 1
            hojaExcel.PageSetup.FitToPagesTall = 1

            ' Digit "2" keeps this label's files apart from those of rptEtiqueta3 on the same day.
            Num = ("etiquetaProducto" & "2" & CStr(DateAndTime.Now.Day) & "-" & CStr(DateAndTime.Now.Month) & "-" & CStr(DateAndTime.Now.Year))
            aplicacionExcel.DisplayAlerts = False
            libroExcel.SaveAs("C:\ReportesProduccion\" & Num & ".xlsx")
            ' Unlike the first label, print areas are respected here (IgnorePrintAreas is False).
            libroExcel.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & Num & ".pdf", Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard, False, False, , , False)
            aplicacionExcel.DisplayAlerts = True

            aplicacionExcel.Application.Visible = True
            hojaExcel = Nothing
            libroExcel = Nothing
            aplicacionExcel = Nothing

        Catch ex As Exception
            ' Applies the same cleanup as rptEtiqueta3: hide Excel, close without saving, quit and
            ' show the message.
            aplicacionExcel.Application.Visible = False
            libroExcel.Close(False)
            aplicacionExcel.Quit()
            hojaExcel = Nothing
            libroExcel = Nothing
            aplicacionExcel = Nothing
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
