' Builds shipment-order reports from the doc_embarque and mov_embarque tables. On load it fills
' the folio and transport drop-downs, and the user then filters by either a date range or a folio
' range plus a transport. Clicking TstEmbarque builds a column list, a join expression and a WHERE
' clause for one of two schemas, chosen by OdbConnection.sTipoSistema. It runs them through
' ICLSdevuelveDts, copies each row as formatted text into a DtsReportes table and sums the
' quantity column. exportarExcelDetalle then lays out each record as a block in a new Excel
' workbook, writes the total after the last block, and saves the workbook as .xlsx and .pdf.
Imports Microsoft.Office.Interop
Public Class FrmConfiguraRpt

    ''' <summary>
    ''' Every drop-down fill and the report query go through this helper's DevuelveDTS, and each
    ''' caller reads only the first table of the returned DataSet.
    ''' </summary>
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl

    Private Sub FrmConfiguraRpt_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' The Disposing guard keeps a handle destroyed during disposal from starting a second
        ' Dispose call.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FrmConfiguraRpt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dtsFolios As DataTable
        ' An empty clause is passed, so every folio in doc_embarque is offered as a start folio.
        dtsFolios = ICLSdevuelveDts.DevuelveDTS("folio", "doc_embarque", "", 0).Tables(0)

        Dim dtsTransportes As DataTable
        dtsTransportes = ICLSdevuelveDts.DevuelveDTS("Nombre", "cat_unidades", "", 0).Tables(0)

        ' InicializaForm runs before the BackColor line, so SystemColors.Control overrides any
        ' background it set.
        ICLSConfiguraControl.InicializaForm(Me, "Reportes")
        Me.BackColor = SystemColors.Control

        For x = 0 To dtsFolios.Rows.Count - 1

            cmbFolio.Items.Add(dtsFolios(x)(0).ToString)

        Next

        cmbTransporte.Items.Add("TODOS")

        For x = 0 To dtsTransportes.Rows.Count - 1

            cmbTransporte.Items.Add(dtsTransportes(x)(0).ToString)

        Next

        cmbTransporte.Text = "TODOS"

    End Sub

    Private Sub cmbFolio_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFolio.SelectedValueChanged

        Dim dtsFolio2 As DataTable
        ' The end-folio list is refilled with folios at or above the chosen start, so choosing 120
        ' offers 120, 121 and up. The selected text is appended unquoted, so it is compared as a
        ' number.
        dtsFolio2 = ICLSdevuelveDts.DevuelveDTS("folio", "doc_embarque", "WHERE folio>=" & cmbFolio.Text, 0).Tables(0)

        ' Cleared first so the folios loaded for an earlier start do not pile up.
        cmbFolio2.Items.Clear()

        For x = 0 To dtsFolio2.Rows.Count - 1

            cmbFolio2.Items.Add(dtsFolio2(x)(0).ToString)

        Next

    End Sub

    Private Sub dtpFechaIni_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaIni.ValueChanged

        ' Makes the start date the lower bound of the end picker, so the end date cannot be chosen
        ' before the start.
        dtpFechaFin.MinDate = dtpFechaIni.Value

    End Sub
    Private Sub TstEmbarque_Click(sender As Object, e As EventArgs) Handles TstEmbarque.Click

        Try
            Dim valorFechaMin As Date
            valorFechaMin = dtpFechaIni.Value
            Dim valorFechaMax As Date
            valorFechaMax = dtpFechaFin.Value

            Dim sMinDate As String
            Dim sMaxDate As String

            ' For the system type tested here, dates become brace-caret literals such as
            ' {^yyyy/MM/dd}; otherwise they become quoted eight-digit year-month-day strings. In a
            ' .NET custom format the "/" is output as the current culture's date separator.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sMinDate = valorFechaMin.ToString("{^yyyy/MM/dd}")
                sMaxDate = valorFechaMax.ToString("{^yyyy/MM/dd}")
            Else
                sMinDate = "'" & valorFechaMin.ToString("yyyyMMdd") & "'"
                sMaxDate = "'" & valorFechaMax.ToString("yyyyMMdd") & "'"

            End If

            'CREACION DE REPORTES
            ' FECHA A FECHA
            Dim cadena As String
            Dim columna As String
            Dim Tabla As String

            ' Stays empty when no branch below matches, for example when neither radio button is
            ' checked; the query then runs with no WHERE clause.
            cadena = ""

            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' Both branches return the same result column names. The second one aliases
                ' admProductos and admClientes as mgw10005 and Mgw10002 and renames their code
                ' columns to Ccodigop01 and ccodigoc01, so the row-copy loop reads a single set of
                ' names for either schema.
                columna = "doc_embarque.folio,doc_embarque.fecha,doc_embarque.unidad,doc_embarque.elaboro,mov_embarque.idclien01,mov_embarque.pedidocli,mov_embarque.formaemp ,mov_embarque.crazonso01,Mgw10005.Ccodigop01,mov_embarque.cnombrep01,mov_embarque.cantidad,cat_unidades.nombre,mov_embarque.lote,mov_embarque.observacio,doc_embarque.instruccio,mgw10002.ccodigoc01,mov_embarque.Piezasemp"
                Tabla = "(doc_embarque INNER JOIN mov_embarque ON doc_embarque.folio=mov_embarque.folio) INNER JOIN cat_unidades ON doc_embarque.unidad=cat_unidades.unidad INNER JOIN mgw10005 ON mov_embarque.cidprodu01 = mgw10005.Cidprodu01 INNER JOIN Mgw10002 ON mov_embarque.idclien01=Mgw10002.cidclien01"
            Else
                columna = "doc_embarque.folio,doc_embarque.fecha,doc_embarque.unidad,doc_embarque.elaboro,mov_embarque.idclien01,mov_embarque.pedidocli,mov_embarque.formaemp ,mov_embarque.crazonso01,Mgw10005.CCODIGOPRODUCTO Ccodigop01,mov_embarque.cnombrep01,mov_embarque.cantidad,cat_unidades.nombre,mov_embarque.lote,mov_embarque.observacio,doc_embarque.instruccio,mgw10002.CCODIGOCLIENTE ccodigoc01,mov_embarque.Piezasemp"
                Tabla = "(doc_embarque INNER JOIN mov_embarque ON doc_embarque.folio=mov_embarque.folio) INNER JOIN cat_unidades ON doc_embarque.unidad=cat_unidades.unidad INNER JOIN admProductos mgw10005 ON mov_embarque.cidprodu01 = mgw10005.CIDPRODUCTO INNER JOIN admClientes Mgw10002 ON mov_embarque.idclien01=Mgw10002.CIDCLIENTEPROVEEDOR"
            End If

            'CONDICION PARA TRAER TODOS LOS TRANSPORTES EN FECHAS
            If rdbFecha.Checked = True And cmbTransporte.Text = "TODOS" Then

                cadena = "where doc_embarque.fecha >=" & sMinDate & " and doc_embarque.fecha<=" & sMaxDate & " ORDER BY doc_embarque.folio"

                'CONDICION PARA TRAER POR FECHAS Y EL TRANSPORTE SELECCIONADO
            ElseIf rdbFolio.Checked = True And cmbTransporte.Text = "TODO" Then

                cadena = "where doc_embarque.folio >=" & cmbFolio.Text & " and doc_embarque.fecha<=" & cmbFolio2.Text & " ORDER BY doc_embarque.folio"

            ElseIf rdbFecha.Checked = True And cmbTransporte.Text <> "TODOS" Then

                ' Doubling any apostrophe in the unit name keeps the quoted literal closed, so
                ' "O'Brien" is sent as 'O''Brien'.
                cadena = "where doc_embarque.fecha >=" & sMinDate & " and doc_embarque.fecha<=" & sMaxDate & " AND cat_unidades.nombre='" & cmbTransporte.Text.Replace("'", "''") & "' ORDER BY doc_embarque.folio"

            ElseIf rdbFolio.Checked = True And cmbTransporte.Text <> "TODO" Then

                cadena = "where doc_embarque.folio >=" & cmbFolio.Text & " and doc_embarque.folio<=" & cmbFolio2.Text & " ORDER BY doc_embarque.folio"

            End If

            Dim dtsCompras As DataTable
            ' DevuelveDTS receives the column list, the join expression and the clause built
            ' above.
            dtsCompras = ICLSdevuelveDts.DevuelveDTS(columna, Tabla, cadena, 0).Tables(0)

            Dim dstReportes As New DtsReportes

            Dim suma As Double
            ' With zero rows the user gets a message and no workbook is created.
            If dtsCompras.Rows.Count > 0 Then

                For x As Integer = 0 To dtsCompras.Rows.Count - 1

                    ' NewdttReportesRow creates a detached typed row. It only becomes part of the
                    ' table once AdddttReportesRow is called, and every field is stored as text.
                    Dim drReporte As DtsReportes.dttReportesRow = dstReportes.dttReportes.NewdttReportesRow()

                    drReporte.Col1 = Convert.ToString(dtsCompras(x)("Folio").ToString)
                    drReporte.Col2 = Convert.ToString(dtsCompras(x)("Fecha").ToString)
                    drReporte.Col3 = Convert.ToString(dtsCompras(x)("Elaboro").ToString)
                    drReporte.Col4 = Convert.ToString(dtsCompras(x)("nombre").ToString)
                    drReporte.Col5 = Convert.ToString(dtsCompras(x)("crazonso01").ToString)
                    drReporte.Col7 = Convert.ToString(dtsCompras(x)("cnombrep01").ToString)
                    drReporte.Col6 = Convert.ToString(dtsCompras(x)("Ccodigop01").ToString)
                    ' Quantities are formatted to iDecimalesUnidades decimals with digit grouping
                    ' and without a leading zero. With 2 decimals, 0.5 becomes ".50" and 1234.5
                    ' becomes "1,234.50" under a culture that groups with commas.
                    drReporte.Col8 = Convert.ToString(FormatNumber(dtsCompras(x)("Cantidad").ToString, OdbConnection.iDecimalesUnidades, TriState.False, TriState.UseDefault, TriState.True))
                    drReporte.Col9 = Convert.ToString(dtsCompras(x)("pedidocli").ToString)
                    drReporte.Col10 = Convert.ToString(dtsCompras(x)("Formaemp").ToString)
                    drReporte.Col11 = Convert.ToString(dtsCompras(x)("Lote").ToString)
                    drReporte.Col12 = Convert.ToString(dtsCompras(x)("Observacio").ToString)
                    drReporte.Col13 = Convert.ToString(dtsCompras(x)("instruccio").ToString)
                    drReporte.Col14 = Convert.ToString(dtsCompras(x)("ccodigoc01").ToString)
                    ' Pieces per package use the same number of decimals, with no leading zero, no
                    ' parentheses for negatives and the default grouping.
                    drReporte.Col15 = Convert.ToString(FormatNumber(dtsCompras(x)("Piezasemp").ToString, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.UseDefault))
                    dstReportes.dttReportes.AdddttReportesRow(drReporte)

                Next

                'AGRUPACION DE SALDOS

                Dim mtDtsAux As DataTable = dstReportes.Tables(0)

                ' Ordinal 7 is the value the sheet later writes under "Cantidad a Embarcar". CDbl
                ' reads the grouped text back using the current culture, so rows of "2.00" and
                ' "3.50" add up to 5.5.
                For x = 0 To mtDtsAux.Rows.Count - 1
                    suma += CDbl(mtDtsAux(x)(7))
                Next

                ' TERMINA AGRUPACION

                exportarExcelDetalle(mtDtsAux, suma)
            Else

                MsgBox("No hay información que mostrar", MsgBoxStyle.OkOnly)

            End If

        Catch ex As Exception
            ' Any failure, including a failing query or a failing export, ends here as a message
            ' box.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one 15-row block for each record and then a single total. The position of the total
    ''' depends on the Fila and Columna values left by the last pass of the loop.
    ''' </summary>
    Private Sub exportarExcelDetalle(dtReporte As DataTable, ByVal suma As Double)

        'declaraciones
        Dim xlAplicacion As Excel.Application = New Excel.Application()
        Dim xlLibro As Excel.Workbook = xlAplicacion.Workbooks.Add
        Dim xlHoja As Excel.Worksheet = New Excel.Worksheet
        Dim xRow As Integer

        Try
            'ASIGNAR PROPIEDADES
            xlHoja = xlLibro.Worksheets.Add
            'NOMBRE AL LIBRO
            xlHoja.Name = "Hoja de Embarque"

            'ACTIVAR HOJA  
            xlHoja.Activate()
            ' Fila and Columna are the running cursor for every write below. Each block moves them
            ' forward relative to where the previous block stopped.
            Dim Fila As Integer = 1
            Dim Columna As Integer = 3

            'QUTAR EL CUADRICULADO
            xlAplicacion.ActiveWindow.DisplayGridlines = False

            'Empezar a escribir la informacion.

            'Titulo
            xlHoja.Cells(1, 1) = FrmPrincipal.PNomEmpresa
            ' Merges and styles A2:C2, while the company name itself goes into A1.
            With xlHoja.Range("A2:C2")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 12
                .Font.Bold = True
            End With

            'Fecha 
            xlHoja.Cells(1, 12) = FormatDateTime(Now, 2)
            'entrada
            xlHoja.Cells(2, 12) = "Orden de embarque"

            With xlHoja.Range("A5:C5")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                .Font.Size = 11
                .Font.Bold = True
            End With


            'Utilizaremos una sola variable fila y columna
            Fila = Fila + 4
            Columna = 3

            ' First record: the header is in row 5, the folio row is 6, "Elaboró" is 9, the "Hoja
            ' de Embarque" banner is 11, the column headers are 13, the values are 14 and the
            ' observation is 15. Fila then ends at 19, so the next block starts at row 20.
            For x = 0 To dtReporte.Rows.Count - 1 'ir siempre una fila abajo

                If x > 0 Then
                    ' xRow holds where the previous block ended, so every block after the first
                    ' starts one row below it.
                    Fila = xRow + 1
                End If

                'La primera columna será la combinada
                xlHoja.Cells(Fila, Columna) = "Hoja de Instrucciones"

                'Dar formato a las celdas
                With xlHoja.Range(xlHoja.Cells(Fila, Columna), xlHoja.Cells(Fila, Columna + 2))
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 10
                    .Font.Bold = True
                    .Font.ColorIndex = 2
                    .Interior.Color = RGB(0, 51, 153)
                    .ColumnWidth = 24.14
                End With

                'Actualizar la fila en mas uno
                Fila = Fila + 1

                ' The detail rows inside a block are positioned from column A.
                Columna = 1

                xlHoja.Cells(Fila, Columna) = "Folio"
                xlHoja.Cells(Fila, Columna + 1) = dtReporte(x)(0)

                ''Formato
                With xlHoja.Range(xlHoja.Cells(Fila, Columna + 1), xlHoja.Cells(Fila, Columna + 2))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                End With


                xlHoja.Cells(Fila, Columna + 4) = "Fecha de impresión"

                'Formato
                With xlHoja.Range(xlHoja.Cells(Fila, Columna + 4), xlHoja.Cells(Fila, Columna + 5))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                End With

                xlHoja.Cells(Fila, Columna + 6) = Now()

                'Formato
                With xlHoja.Range(xlHoja.Cells(Fila, Columna + 6), xlHoja.Cells(Fila, Columna + 7))
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                End With

                ' Encabezados 1
                xlHoja.Cells(Fila, Columna + 9) = "Unidad"
                ' BorderAround uses its default line style with a thin, automatically coloured
                ' border. The value written one row below gets a two-row bordered box.
                xlHoja.Range(xlHoja.Cells(Fila, Columna + 9), xlHoja.Cells(Fila, Columna + 12)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, )


                xlHoja.Cells(Fila + 1, Columna + 9) = dtReporte(x)(3)
                xlHoja.Range(xlHoja.Cells(Fila + 1, Columna + 9), xlHoja.Cells(Fila + 2, Columna + 12)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, )


                ' Encabezados 2
                xlHoja.Cells(Fila, Columna + 14) = "Fecha"
                xlHoja.Range(xlHoja.Cells(Fila, Columna + 14), xlHoja.Cells(Fila, Columna + 16)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, )


                ' FormatDateTime with 2 (short date) turns the stored date text back into a date
                ' display for the Fecha box.
                xlHoja.Cells(Fila + 1, Columna + 14) = FormatDateTime(dtReporte(x)(1), 2)
                xlHoja.Range(xlHoja.Cells(Fila + 1, Columna + 14), xlHoja.Cells(Fila + 1, Columna + 17)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, )


                xlHoja.Cells(Fila + 3, Columna) = "Elaboró"
                xlHoja.Cells(Fila + 4, Columna + 1) = dtReporte(x)(2)

                Columna = 1
                'Empieza siguiente hoja
                Fila = Fila + 5

                xlHoja.Cells(Fila, Columna) = "Hoja de Embarque"
                'Dar formato a las celdas
                With xlHoja.Range(xlHoja.Cells(Fila, Columna), xlHoja.Cells(Fila, Columna + 11))
                    .MergeCells = True
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    .Font.Size = 9
                    .Font.Bold = True
                    .Font.ColorIndex = 2
                    .Interior.Color = RGB(0, 51, 153)
                End With

                ' Encabezados
                ' lote
                Fila = Fila + 2
                xlHoja.Cells(Fila, Columna) = "Lote"
                xlHoja.Cells(Fila, Columna + 1) = "Pedido Cliente"
                xlHoja.Cells(Fila, Columna + 2) = "Código Cliente"
                xlHoja.Cells(Fila, Columna + 3) = "Cliente"
                xlHoja.Cells(Fila, Columna + 4) = "Clave"
                xlHoja.Cells(Fila, Columna + 5) = "Producto"
                xlHoja.Cells(Fila, Columna + 6) = "Forma Empaque"
                xlHoja.Cells(Fila, Columna + 7) = "Pieza Empaque"
                xlHoja.Cells(Fila, Columna + 8) = "Cantidad a Embarcar"
                ' FORMATO DE ENCABEZADOS -----------------------------------------
                With xlHoja.Range(xlHoja.Cells(Fila, Columna), xlHoja.Cells(Fila + 1, Columna + 12))
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .VerticalAlignment = Excel.Constants.xlCenter
                    .WrapText = True
                    .Orientation = 0
                    .AddIndent = False
                    .IndentLevel = 2
                    .ShrinkToFit = False
                    .ReadingOrder = Excel.Constants.xlLTR
                    .MergeCells = False
                End With
                '-----------------------

                'Contenido
                With xlHoja.Range(xlHoja.Cells(Fila, 1), xlHoja.Cells(Fila + 2, 15))
                    .HorizontalAlignment = Excel.Constants.xlLeft
                    .VerticalAlignment = Excel.Constants.xlTop
                End With

                Fila = Fila + 1

                ' The values are written in header order: lote, customer order, customer code,
                ' customer name, product key, product, packing form, pieces per package and
                ' quantity to ship.
                xlHoja.Cells(Fila, Columna) = dtReporte(x)(10)
                xlHoja.Cells(Fila, Columna + 1) = dtReporte(x)(8)
                xlHoja.Cells(Fila, Columna + 2) = dtReporte(x)(13)
                xlHoja.Cells(Fila, Columna + 3) = dtReporte(x)(4)
                xlHoja.Cells(Fila, Columna + 4) = dtReporte(x)(5)
                xlHoja.Cells(Fila, Columna + 5) = dtReporte(x)(6)
                xlHoja.Cells(Fila, Columna + 6) = dtReporte(x)(9)
                xlHoja.Cells(Fila, Columna + 7) = dtReporte(x)(14)
                xlHoja.Cells(Fila, Columna + 8) = dtReporte(x)(7)

                'Lote
                With xlHoja.Range(xlHoja.Cells(Fila + 1, 1), xlHoja.Cells(Fila + 1, 1))
                    .HorizontalAlignment = Excel.Constants.xlLeft
                End With

                ' Observaciones
                Fila = Fila + 1
                ' Columna stays at 2 after this point. That value carries into the next iteration
                ' and into the placement of the total.
                Columna = 2
                xlHoja.Cells(Fila, Columna) = "Observación"
                xlHoja.Cells(Fila, Columna + 2) = dtReporte(x)(11)

                With xlHoja.Range(xlHoja.Cells(Fila, Columna + 2), xlHoja.Cells(Fila + 1, Columna + 7))
                    .BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                End With

                Fila = Fila + 4
                ' Remembers where this block ended, so the next block can start one row below it.
                xRow = Fila
            Next

            ' After the last block, Fila is its final row and Columna is 2, so "Total" goes in
            ' column K and the sum goes in column N of that row.
            xlHoja.Cells(Fila, Columna + 9) = "Total"

            'FORMATO AL TOTAL
            With xlHoja.Range(xlHoja.Cells(Fila, Columna + 11), xlHoja.Cells(Fila, Columna + 9))
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                .Font.Bold = True
            End With


            xlHoja.Cells(Fila, Columna + 12) = suma

            'FORMATO AL TOTAL
            With xlHoja.Range(xlHoja.Cells(Fila, Columna + 13), xlHoja.Cells(Fila, Columna + 13))
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                .Font.Bold = True
            End With

            ' Portrait orientation. Setting Zoom to False lets the fit settings apply: one page
            ' wide and at most 12 pages tall.
            xlHoja.PageSetup.Orientation = 1
            xlHoja.PageSetup.Zoom = False
            xlHoja.PageSetup.FitToPagesWide = 1
            xlHoja.PageSetup.FitToPagesTall = 12

            'Variables de rutas de Archivos
            Dim NAox As String

            ' Day and month are not zero-padded, so day 5 of month 3 gives "HojaEmbarque5-3-"
            ' followed by the year. Runs on the same day produce the same name.
            NAox = "HojaEmbarque" & Now.Day & "-" & Now.Month & "-" & Now.Year

            'Guardar el libro
            xlAplicacion.DisplayAlerts = False
            xlLibro.SaveAs("C:\ReportesProduccion\" & NAox & ".xlsx")
            ' The PDF includes document properties, respects print areas and is not opened after
            ' publishing.
            xlLibro.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, "C:\ReportesProduccion\" & NAox & ".pdf", Excel.XlFixedFormatQuality.xlQualityStandard, True, False, , , False)
            xlAplicacion.DisplayAlerts = True

            ' Excel is left visible with the workbook open. Clearing the variables below only
            ' drops these references and does not close Excel.
            xlAplicacion.Application.Visible = True

            xlHoja = Nothing
            xlLibro = Nothing
            xlAplicacion = Nothing

        Catch ex As Exception
            ' On failure Excel is still made visible, so the partly built workbook can be seen and
            ' closed by the user.
            xlAplicacion.Application.Visible = True
            xlHoja = Nothing
            xlLibro = Nothing
            xlAplicacion = Nothing
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub rdbFolio_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolio.CheckedChanged

    End Sub

    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click

        ' Unchecks the date option by hand and enables only the folio combos, which makes the
        ' folio branches of the report's WHERE logic apply.
        rdbFecha.Checked = False

        dtpFechaIni.Enabled = False
        dtpFechaFin.Enabled = False

        cmbFolio.Enabled = True
        cmbFolio2.Enabled = True

    End Sub

    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click

        ' The mirror of rdbFolio_Click: it enables only the date pickers so that the date branches
        ' apply.
        rdbFolio.Checked = False

        cmbFolio.Enabled = False
        cmbFolio2.Enabled = False

        dtpFechaIni.Enabled = True
        dtpFechaFin.Enabled = True

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Closing and then disposing releases the form as soon as the toolbar button is used.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
