' Fills a new worksheet in the given workbook with a product cost report taken from the form: a
' title, then the components, raw-material and packaging grids, then the extra blocks written by
' llenaComodin. The final summary cells are Costo Directo, Costo de Producción and Gasto de
' Operación. The form fields renExcel, costoDirec and costoProd1 carry the current row and partial
' formula text between this method and the helpers encabezado, MpMe and llenaComodin, so the calls
' must run in the order shown. Any exception is shown in a message box, and the sheet is left
' partly filled.
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    Private Sub exportarExcel(ByRef libro As Workbook, ByRef Hoja As Worksheet, ByRef sNomHoja As String)
        Dim i, j As Integer
        Dim Formato As String
        Dim NumInicio, renfin As Integer
        Dim iniMatPri, moProd, otrosgastos As String
        Dim NumAux As Double
        Dim ftMp, ftMo, ftOtr As Range
        Try
            ' Hoja is ByRef, so the caller gets back the sheet added here.
            Hoja = libro.Worksheets.Add
            ' An empty name keeps the default name Excel gives the new sheet.
            If sNomHoja <> "" Then
                Hoja.Name = sNomHoja
            End If
            Formato = vbNullString
            j = 1
            ' The data blocks start at row 5, below the title rows.
            renExcel = 5
            Hoja.Cells(1, 1) = "Costos Estimado por producto"
            costoProd1 = ""
            costoDirec = ""
            ' The number of zeros is txtDecimal, so "2" gives "0.00", and non-numeric text makes
            ' CInt throw.
            For i = 1 To CInt(txtDecimal.Text)
                Formato = Formato & "0"
            Next
            ' With zero decimals the loop does not run, so the format becomes "0.".
            Formato = "0." & Formato
            With Hoja.Range("A" & 2 & ":J" & 2)
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                .Font.Size = 12
                .Font.Bold = True
                .Font.ColorIndex = 35
                .Interior.Color = RGB(255, 207, 51)
            End With
            Hoja.Cells(1, 4) = String.Concat(txtCodigoP.Text, " --> ", txtNombreP.Text)
            With Hoja.Range("A" & 3 & ":J" & 3)
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                .Font.Size = 9
                .Font.Bold = True
                .Font.ColorIndex = 2
                .Interior.Color = RGB(43, 131, 186)
            End With
            encabezado(DgvComponentes, j, Hoja, lblComponentes.Text, 0)
            renExcel += 1
            NumInicio = renExcel
            For i = 0 To DgvComponentes.RowCount - 1
                j = 1
                For c As Integer = 0 To DgvComponentes.ColumnCount - 1
                    ' Hidden grid columns are skipped, so Excel columns are packed left to right
                    ' and column C holds the third visible grid column.
                    If Not DgvComponentes.Columns(c).Visible Then Continue For
                    Hoja.Range(Hoja.Cells(renExcel, j), Hoja.Cells(renExcel, j)).BorderAround(, 3, 5)
                    ' The number format is applied to the whole sheet column, not only to this
                    ' cell.
                    Hoja.Range(Hoja.Cells(renExcel, j), Hoja.Cells(renExcel, j)).EntireColumn.NumberFormat = Formato
                    Hoja.Cells(renExcel, j) = DgvComponentes.Item(c, i).Value
                    j = j + 1
                Next
                renExcel += 1
            Next
            ' The totals row is the row right after the data. For example, with NumInicio 7 and
            ' three grid rows, renExcel is 10 and C10 gets "=SUM(C7:C9)".
            Hoja.Cells(renExcel, 3) = String.Concat("=SUM(C", NumInicio, ":C", renExcel - 1, ")")
            pintaCell(renExcel, 7, Hoja, 31, 3, 51200)
            Hoja.Cells(renExcel, "E") = String.Concat("=SUM(E", NumInicio, ":E", renExcel - 1, ")")
            pintaCell(renExcel, 5, Hoja, 31, 3, 51200)
            Hoja.Cells(renExcel, "F") = String.Concat("=SUM(F", NumInicio, ":F", renExcel - 1, ")")
            pintaCell(renExcel, 8, Hoja, 31, 3, 51200)
            Hoja.Cells(renExcel, "G") = String.Concat("=SUM(G", NumInicio, ":G", renExcel - 1, ")")
            pintaCell(renExcel, 9, Hoja, 31, 3, 51200)
            Hoja.Cells(renExcel, "H") = String.Concat("=SUM(H", NumInicio, ":H", renExcel - 1, ")")
            pintaCell(renExcel, 10, Hoja, 31, 3, 51200)
            Hoja.Cells(renExcel, "J") = String.Concat("=SUM(J", NumInicio, ":J", renExcel - 1, ")")
            pintaCell(renExcel, 11, Hoja, 31, 3, 51200)
            j = 1
            renExcel += 2
            encabezado(dgvMateriaPrima, j, Hoja, lblMatPri.Text, 1)
            renExcel += 1
            NumInicio = renExcel
            MpMe(dgvMateriaPrima, j, NumInicio, Hoja, 28, 1)
            ' This uses the F cell on whatever row renExcel points to when MpMe returns. For
            ' example, row 20 gives "=F20+".
            costoDirec = costoDirec & "=F" & renExcel & "+"
            j = 1
            renExcel += 2
            encabezado(dgvEmpaque, j, Hoja, lblMatEmp.Text, 2)
            renExcel += 1
            NumInicio = renExcel
            MpMe(dgvEmpaque, j, NumInicio, Hoja, 0, 1)
            ' This completes the direct-cost formula, so "=F20+" and row 25 give "=F20+F25".
            costoDirec = String.Concat(costoDirec, "F", renExcel)
            j = 1
            renExcel += 2
            ' The same iniMatPri value is passed to both llenaComodin passes.
            iniMatPri = trataCad()
            llenaComodin(0, j, Hoja, NumInicio, iniMatPri)
            otrosgastos = vbNullString
            ' When costoProd1 is empty, otrosgastos stays Nothing and the production-cost cell is
            ' left without a formula.
            If costoProd1 <> "" Then
                ' Mid drops the trailing "+" of costoProd1 before it is joined to the
                ' direct-cost formula with "+".
                otrosgastos = String.Concat(costoDirec, "+", Mid(costoProd1, 1, costoProd1.Length - 1))
            End If
            ' costoProd1 is cleared here so that the second llenaComodin pass, which starts at j =
            ' 34 with offset 32, builds its own text. That text is read into moProd afterwards.
            costoProd1 = ""
            j = 34
            NumInicio = renExcel
            llenaComodin(32, j, Hoja, NumInicio, iniMatPri)
            moProd = String.Concat("=", costoProd1)
            'Recuadros
            Hoja.Range(Hoja.Cells(renExcel, 1), Hoja.Cells(renExcel, 15)).BorderAround(, 4, 35)
            Hoja.Range(Hoja.Cells(renExcel, 2), Hoja.Cells(renExcel, 7)).Interior.Color = System.Drawing.ColorTranslator.ToWin32(Color.SteelBlue)
            Hoja.Range(Hoja.Cells(renExcel, 1), Hoja.Cells(renExcel, 16)).Font.Size = 10
            Hoja.Range(Hoja.Cells(renExcel, 5), Hoja.Cells(renExcel, 16)).Font.Bold = True
            Hoja.Cells.Item(renExcel, 2) = "Costo Directo"
            Hoja.Rows(renExcel).Font.ColorIndex = 2
            ' costoDirec already begins with "=", so Excel stores it as a formula.
            Hoja.Cells(renExcel, "F") = costoDirec
            Hoja.Range(Hoja.Cells(renExcel + 1, 15), Hoja.Cells(renExcel + 2, 15)).BorderAround(, 4, 48)
            Hoja.Range(Hoja.Cells(renExcel + 3, 2), Hoja.Cells(renExcel + 3, 15)).Interior.Color = System.Drawing.ColorTranslator.ToWin32(Color.SteelBlue)
            Hoja.Range(Hoja.Cells(renExcel + 4, 5), Hoja.Cells(renExcel + 5, 16)).Font.Size = 12
            Hoja.Range(Hoja.Cells(renExcel + 6, 4), Hoja.Cells(renExcel + 6, 17)).Font.Bold = True
            Hoja.Cells.Item(renExcel + 4, 7) = "Costo de Producción"
            Hoja.Rows(renExcel + 4).Font.ColorIndex = 2
            ' The production-cost cell sits four rows below the direct-cost row.
            Hoja.Cells(renExcel + 4, "F") = otrosgastos
            Hoja.Range(Hoja.Cells(renExcel + 6, 15), Hoja.Cells(renExcel + 7, 15)).BorderAround(, 4, 1)
            Hoja.Range(Hoja.Cells(renExcel + 8, 2), Hoja.Cells(renExcel + 8, 15)).Interior.Color = System.Drawing.ColorTranslator.ToWin32(Color.SteelBlue)
            Hoja.Range(Hoja.Cells(renExcel + 10, 5), Hoja.Cells(renExcel + 4, 16)).Font.Size = 14
            Hoja.Range(Hoja.Cells(renExcel + 8, 1), Hoja.Cells(renExcel + 8, 17)).Font.Bold = True
            Hoja.Cells.Item(renExcel + 8, 7) = "Gasto de Operación"
            Hoja.Rows(renExcel + 8).Font.ColorIndex = 1
            ' The last character of moProd is dropped. If costoProd1 was empty, moProd is just
            ' "=", and the cell gets an empty string.
            Hoja.Cells(renExcel + 8, "F") = Mid(moProd, 1, moProd.Length - 1)
            'Subrayados
            Hoja.Rows(11).Font.Bold = True
            Hoja.Rows(51).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
            ' AutoFit runs last so that column widths match all the values and formulas written
            ' above.
            Hoja.Columns.AutoFit()
        Catch ex As Exception
            ' This also catches a non-numeric txtDecimal. The sheet stays in the workbook with
            ' whatever was written before the error.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
