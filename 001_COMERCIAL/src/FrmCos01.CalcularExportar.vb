' Calculates a product's costs on the form and exports cost breakdowns to Excel, either for one
' product code, one production order or a range of orders. The click handlers call calcular, which
' fills the grids through llenarGrids and then computes the totals. In the range case, each
' queried order is loaded in turn and written through exportarExcel into one shared workbook. MpMe
' writes one grid block and its totals into a worksheet, starting at the form-level row counter
' renExcel, which it shares with its callers. It leaves renExcel pointing at the totals row it
' wrote.
Imports Microsoft.Office.Interop

Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each grid row goes to one Excel row. Grid columns 0 to ColumnCount-iCol-1 are copied as
    ''' values, and column ColumnCount-iCol becomes a computed cell. With 6 columns and iCol=2, grid
    ''' columns 0–3 fill Excel A–D and grid column 4 fills E. Callers must pass inicioRen equal to
    ''' renExcel before the call, because the SUM formulas start there. On return, colExcel is one
    ''' past the last written column.
    ''' </summary>
    Private Sub MpMe(ByRef dgvGrid As DataGridView, ByRef colExcel As Integer, ByRef inicioRen As Integer, ByRef Hoja As Excel.Worksheet, Optional colunid As Byte = 0, Optional iCol As Integer = 2)
        Dim sCadena As String = Nothing
        ' Starting value is read from the product's top-level structure row (padre='0',
        ' N_optimo=1) for idProd. CDbl throws if the returned text is not numeric.
        Dim dComponente As Double = CDbl(ICLSdevuelveDts.DevuelveValor("rh", "estruc_producto", " WHERE idprodu01=" & idProd & " AND padre='0' AND N_optimo=1", "S").Trim)
        For renglon As Integer = 0 To dgvGrid.RowCount - 1
            ' Reset for each row so every row starts in column A.
            colExcel = 1

            For columnmp As Integer = 0 To dgvGrid.ColumnCount - iCol

                If columnmp < dgvGrid.ColumnCount - iCol Then
                    Hoja.Cells(renExcel, colExcel) = dgvGrid.Item(columnmp, renglon).Value
                    Hoja.Range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    ' Only for colunid 3 and Excel column 4. A cell such as "Base <<P12>" has "<<"
                    ' at index 5, so Mid starts at position 8 and gives "P12>". Dropping the last
                    ' character leaves "P12", which is matched against DgvComponentes.proceso to
                    ' take its ccosto10.
                    If colExcel = 4 And colunid = 3 Then
                        If dgvGrid.Item(columnmp, renglon).Value <> Nothing Then
                            If dgvGrid.Item(columnmp, renglon).Value.ToString.Contains("<<") Then
                                Dim sProducto = Mid(dgvGrid.Item(columnmp, renglon).Value, dgvGrid.Item(columnmp, renglon).Value.ToString.IndexOf("<<") + 3)
                                sProducto = Mid(sProducto, 1, sProducto.Length - 1)
                                For renCostos As Integer = 0 To DgvComponentes.RowCount - 1
                                    Dim sProcesoComp As String = CStr(DgvComponentes.Item("proceso", renCostos).Value)
                                    If sProducto = sProcesoComp Then
                                        dComponente = CDbl(DgvComponentes.Item("ccosto10", renCostos).Value)
                                        Exit For
                                    End If
                                Next

                            End If
                        End If
                    End If
                Else
                    ' With colunid 2 the computed cell takes the grid's own value, and DBNull
                    ' becomes "0". Otherwise it becomes a formula, such as "=C12*E12" for row 12.
                    If colunid = 2 Then
                        If dgvGrid.Item(columnmp, renglon).Value Is DBNull.Value = False Then
                            sCadena = dgvGrid.Item(columnmp, renglon).Value
                        Else
                            sCadena = "0"
                        End If
                    Else
                        ' The formula, factor (C) by cost (E), is written only when the row's
                        ' own amount is not empty.
                        If dgvGrid.Item(columnmp, renglon).Value <> "" Then
                            ' Uses renExcel so the formula always points at the row being written.
                            sCadena = "=C" & renExcel _
                                    & "*E" & renExcel
                        End If
                    End If
                    Hoja.Cells(renExcel, colExcel) = sCadena
                    Hoja.Range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    ' The light cyan fill marks the computed column apart from the copied values.
                    Hoja.Range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).Interior.Color = ColorTranslator.ToWin32(Color.LightCyan)
                End If

                colExcel = colExcel + 1
            Next
            ' colExcel is already one past the last written column here, so the thick yellow cell
            ' closes the row on its right.
            Hoja.Range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).BorderAround(, Excel.XlBorderWeight.xlThick)
            Hoja.Range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).Interior.Color = ColorTranslator.ToWin32(Color.LightYellow)

            renExcel += 1
        Next
        ' A block with a single data row gets an extra row with 0.00 in D and E. renExcel moves
        ' past it, so the totals row comes after the filler.
        If dgvGrid.RowCount = 1 Then
            Hoja.Cells(renExcel, 4) = "0.00"
            Hoja.Cells(renExcel, 5) = "0.00"
            Hoja.Range(Hoja.Cells(renExcel, 1), Hoja.Cells(renExcel, colExcel)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
            renExcel += 1
        End If
        ' With inicioRen 10 and data in rows 10–12, renExcel is 13, so C13 gets "=SUM(C10:C12)".
        ' renExcel is not advanced past the totals row; the caller must move on.
        sCadena = "=SUM(C" & inicioRen & ":C" & renExcel - 1 & ")"
        Hoja.Cells(renExcel, "C") = sCadena
        pintaCell(renExcel, 3, Hoja, RGB(+3.38901308E+07 / (&HFEFF), +1.91396889E+08 / (&HFEFF), +2.40220690E+08 / (&HFEFF)), RGB(+1.91905172E+08 / (&HFEFF), +4.39250862E+08 / (&HFEFF), +5.12003448E+08 / (&HFEFF)))

        ' colunid 2 (the indirect blocks) totals column E, and any other value totals column F.
        If colunid <> 2 Then
            sCadena = "=SUM(F" & inicioRen & ":F" & renExcel - 1 & ")"
            Hoja.Cells(renExcel, "F") = sCadena
            pintaCell(renExcel, 6, Hoja)
        Else
            sCadena = "=SUM(E" & inicioRen & ":E" & renExcel - 1 & ")"
            Hoja.Cells(renExcel, "E") = sCadena
            pintaCell(renExcel, 5, Hoja, RGB(+1.91905172E+08 / (&HFEFF), +4.39250862E+08 / (&HFEFF), +5.12003448E+08 / (&HFEFF)), RGB(+4.03190805E+08 / (&HFEFF), +5.21853448E+08 / (&HFEFF), +5.52346551E+08 / (&HFEFF)))
        End If
    End Sub

    ''' <summary>
    ''' Works only when components are loaded. It opens a new Excel instance and workbook, and
    ''' exportarExcel fills it with an empty order label. The local references are released only
    ''' after Excel is shown.
    ''' </summary>
    Private Sub tsbExporta_Click(sender As Object, e As EventArgs) Handles tsbExporta.Click
        If DgvComponentes.RowCount > 0 Then

            Dim oApp As Excel.Application
            Dim Libro As Excel.Workbook
            Dim Hoja As Excel.Worksheet
            oApp = New Excel.Application
            Libro = oApp.Workbooks.Add
            Hoja = New Excel.Worksheet
            exportarExcel(Libro, Hoja, "")

            ' Excel is made visible only after the export, so the user sees the finished workbook.
            oApp.Application.Visible = True
            Hoja = Nothing
            Libro = Nothing
            oApp = Nothing
        Else
            MsgBox("No se ha cargado ningún producto para calcular")
        End If
    End Sub

    ''' <summary>
    ''' nuevo runs before calcular on every click.
    ''' </summary>
    Private Sub TsbCalcular_Click(sender As Object, e As EventArgs) Handles TsbCalcular.Click
        nuevo()
        calcular()
    End Sub

    ''' <summary>
    ''' Three paths: by product code on tab 0, by a single production order, or by a range of orders
    ''' exported to Excel. In the range path, an order is exported only while iCalcular equals
    ''' MeCosto.Completo. A failed llenarGrids sets it to MeCosto.SinEpaque, and it is reset to
    ''' eCosto.Componente after each order.
    ''' </summary>
    Private Sub calcular()
        Dim iCalcular As Byte = CByte(eCosto.Producto)


        Try

            If TabCostos.SelectedIndex = 0 Then
                ' An empty quantity is replaced by "0" before the grids are loaded.
                If txtCantidad.Text = "" Then txtCantidad.Text = "0"
                If txtCodigoP.Text <> "" Then
                    Me.sFechaCorte = ""
                    ' A nonzero result from llenarGrids means loading failed, so the inputs are
                    ' cleared and costing is skipped.
                    If llenarGrids() <> 0 Then
                        txtCodigoP.Text = ""
                        txtNombreP.Text = ""
                        txtCantidad.Text = "0"
                        Exit Sub
                    End If


                    ' Product cost and operating expense both come from costoProd, with different
                    ' eCosto kinds. Direct cost is the sum of the raw-material and packaging
                    ' grids. Every value is rounded to the number of digits in txtDecimal.Text.
                    txtCostoProd.Text = FormatNumber(costoProd(trataCad, CByte(eCosto.Producto)), txtDecimal.Text, TriState.True, TriState.False, TriState.True)
                    Dim dCostmp As Double = sumaGrid(dgvMateriaPrima)
                    Dim dCostEmapque As Double = sumaGrid(dgvEmpaque)
                    txtCostoDir.Text = FormatNumber(dCostmp + dCostEmapque, txtDecimal.Text, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    txtGastoOp.Text = FormatNumber(costoProd(trataCad, CByte(eCosto.Gasto)), txtDecimal.Text, TriState.True, TriState.True, TriState.UseDefault)
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe el código del producto")
                    picMensajes.Focus()
                End If
            Else
                If ChkRango.Checked = False Then
                    If CmbOrdPro.Text <> "" Then
                        ' sOrdProdG must be set before obtenProducto and llenarGrids, which run
                        ' for that order.
                        sOrdProdG = CmbOrdPro.Text.Trim
                        obtenProducto()
                        ' Unlike the product path, the order path costs up to the date picker's
                        ' cut-off date.
                        Me.sFechaCorte = CStr(dtpFechaCorte.Value)
                        If llenarGrids() <> 0 Then
                            txtCodigoP.Text = ""
                            txtNombreP.Text = ""
                            txtCantidad.Text = "0"
                            Exit Sub
                        End If
                        ' The order-based paths refresh raw-material costs with actCostoRealMp
                        ' before costing; the product path does not.
                        actCostoRealMp()
                        txtCostoProd.Text = FormatNumber(costoProd(trataCad, CByte(eCosto.Producto)), txtDecimal.Text, TriState.True, TriState.False, TriState.True)
                        Dim dCostmp As Double = sumaGrid(dgvMateriaPrima)
                        Dim dCostEmapque As Double = sumaGrid(dgvEmpaque)
                        txtCostoDir.Text = FormatNumber(dCostmp + dCostEmapque, txtDecimal.Text, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        txtGastoOp.Text = FormatNumber(costoProd(trataCad, CByte(eCosto.Gasto)), txtDecimal.Text, TriState.True, TriState.True, TriState.UseDefault)
                    End If
                Else
                    Dim sOrdP As String
                    Dim sOrdP2 As String
                    sOrdP = CmbOrdPro.Text.Trim
                    sOrdP2 = CmbOrd2.Text.Trim
                    ' The order number is the text's leading digits ("6302E01" gives 6302).
                    sOrdP = ClsFuncionesTK.NumeroDeOrden(sOrdP)
                    sOrdP2 = ClsFuncionesTK.NumeroDeOrden(sOrdP2)
                    ' Val and CStr keep the digits as a plain number, so "0063" becomes "63" and
                    ' empty text becomes "0". The result is placed directly into the query.
                    sOrdP = CStr(Val(sOrdP))
                    sOrdP2 = CStr(Val(sOrdP2))

                    Dim dt As DataTable
                    ' Both queries return lote (order number joined with folio) and ffinal. They
                    ' keep only top-level rows that are not cancelled, belong to documents of type
                    ' 2 with pending units, and have an order number inside the range.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dt = ICLSdevuelveDts.DevuelveDTS("allTRIM(STR(orden)) + allTRIM(folio) as lote,ffinal", "Planea_Produccion INNER JOIN Mgw10008 ON Planea_Produccion.orden =Mgw10008.cfolio", "WHERE padre='0' AND Cancel_vir=.F. and mgw10008.ciddocum02 =2 AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0 and (orden >= " & sOrdP & " AND orden <=" & sOrdP2 & " )", 3).Tables(0)
                    Else
                        dt = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)) as lote,ffinal", "Planea_Produccion INNER JOIN  admDocumentos M8 ON Planea_Produccion.orden =M8.cfolio", "WHERE padre='0' AND Cancel_vir=0 and M8.CIDDOCUMENTODE =2 AND M8.ccancelado =0 AND M8.CUNIDADESPENDIENTES > 0 and (orden >= " & sOrdP & " AND orden <=" & sOrdP2 & " )", 0).Tables(0)
                    End If

                    ' One workbook receives every order in the range.
                    Dim oApp = New Excel.Application
                    Dim Libro = oApp.Workbooks.Add
                    Dim Hoja = New Excel.Worksheet

                    For index As Integer = 0 To dt.Rows.Count - 1
                        ' Each order's ffinal becomes the cut-off date and its lote becomes the
                        ' current order.
                        Me.sFechaCorte = dt.AsEnumerable(index).Item(1).ToString.Trim
                        sOrdProdG = dt.AsEnumerable(index).Item(0).ToString.Trim
                        obtenProducto()

                        If llenarGrids() <> 0 Then
                            iCalcular = CByte(MeCosto.SinEpaque)
                        End If
                        If iCalcular = MeCosto.Completo Then
                            actCostoRealMp()
                            txtCostoProd.Text = FormatNumber(costoProd(trataCad, CByte(eCosto.Producto)), txtDecimal.Text, TriState.False, TriState.True, TriState.False)
                            Dim dCostmp As Double = sumaGrid(dgvMateriaPrima)
                            Dim dCostEmapque As Double = sumaGrid(dgvEmpaque)
                            txtCostoDir.Text = FormatNumber(dCostmp + dCostEmapque, txtDecimal.Text, TriState.True, TriState.False, TriState.UseDefault)
                            txtGastoOp.Text = FormatNumber(costoProd(trataCad, CByte(eCosto.Gasto)), txtDecimal.Text, TriState.True, TriState.True, TriState.False)
                            exportarExcel(Libro, Hoja, sOrdProdG)
                        End If

                        ' The tables and the helper grid are emptied so the next order starts
                        ' without data from the previous one.
                        dtcomponet = New DataTable
                        dtMatPrim = New DataTable
                        dtEmpaque = New DataTable
                        dgvComodin.Rows.Clear()
                        iCalcular = CByte(eCosto.Componente)
                    Next
                    ' The new workbook's default sheet is dropped. At least one order must have
                    ' been exported, because a workbook must keep one sheet.
                    Hoja = Libro.Worksheets.Item("Hoja1")
                    Hoja.Delete()

                    oApp.Application.Visible = True
                    Hoja = Nothing
                    Libro = Nothing
                    oApp = Nothing
                End If

            End If
        Catch ex As Exception
            ' Any error, including query and Excel failures, ends here as a message. An Excel
            ' instance already created stays hidden, because it is made visible only after the
            ' loop.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
