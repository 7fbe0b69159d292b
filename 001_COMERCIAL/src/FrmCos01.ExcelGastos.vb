' Writes a cost breakdown into an Excel worksheet, one block for each expense concept. trataCad
' turns the process list into a SQL OR filter. llenaComodin queries the costs for each concept
' with a filter of that kind and fills dgvComodin with one row for each matching process. For each
' block it calls encabezado for the coloured title band and headers, then hands the grid to MpMe.
' The shared row cursor renExcel moves down as blocks are written, and costoProd1 collects a
' column E reference for each block.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a WHERE fragment from the process keys, so keys A and B give "procesos.clave='A' OR
    ''' procesos.clave='B'". Single quotes are doubled so each key stays inside its SQL literal.
    ''' </summary>
    Public Function trataCad() As String
        Dim caden As String = Nothing

        For rc = 0 To IClsFuncionesTK.listaProc.Count - 1
            If caden <> "" Then
                ' Contains returns a Boolean, so comparing it with 0 means the key is not yet in
                ' the text. A key that already appears anywhere in the text is not added again.
                If caden.Contains(IClsFuncionesTK._listaProc(rc).DcveProceso) = 0 Then
                    caden &= "procesos.clave='" & Replace(IClsFuncionesTK._listaProc(rc).DcveProceso, "'", "''") & "' OR "
                End If
            Else
                caden &= "procesos.clave='" & Replace(IClsFuncionesTK._listaProc(rc).DcveProceso, "'", "''") & "' OR "
            End If
        Next

        ' Without processes no key matches; otherwise the trailing " OR " goes.
        If caden = "" Then Return "1=0"
        ' Mid is 1-based, so keeping Length - 4 characters drops exactly the final " OR ".
        Return Mid(caden, 1, caden.Length - 4)

    End Function
    ''' <summary>
    ''' Colours one cell and draws a border round it. With every optional argument left out, the
    ''' fill is RGB(255,255,255), which is white.
    ''' </summary>
    Private Sub pintaCell(ByRef ren1 As Integer, ByRef col1 As Integer, ByRef Hoja As Excel.Worksheet, Optional ByRef azul As Integer = 255, Optional ByRef rojo As Integer = 255, Optional ByRef verde As Integer = 255)
        ' RGB takes red, green, blue in that order (a value above 255 counts as 255), so the first
        ' argument fills the red channel whatever the parameter is called.
        Hoja.range(Hoja.Cells(ren1, col1), Hoja.Cells(ren1, col1)).Interior.Color() = RGB(azul, rojo, verde)
        Hoja.range(Hoja.Cells(ren1, col1), Hoja.Cells(ren1, col1)).BorderAround(, 3, 16, )
    End Sub
    Private Sub llenaComodin(ByRef tipoGasto As Byte, ByRef colExcel As Integer, ByRef Hoja As Excel.Worksheet, ByRef inicioRen As Integer, ByRef cadena As String)
        Dim ds, ds1 As DataSet, dtb, dtb1 As DataTable
        Dim cantidad1 As Double, Tcantidad As Double, leCostoMedida As Double
        Dim renglon As String, n As Integer
        dgvComodin.Rows.Clear()
        ' Reads the active concepts (estado=0) of the requested expense type. DISTINCT keeps each
        ' code and name pair only once.
        ds = Me.ICLSdevuelveDts.DevuelveDTS("DISTINCT Codconcep,Nomconcep", "tblConcepGastosPrinovio", "WHERE estado=0 AND tipogasto=" & tipoGasto & "", 0)
        dtb = ds.Tables(0)

        For h = 0 To dtb.Rows.Count - 1
            renglon = dtb(h)("Codconcep").ToString.Trim & " --> " & dtb(h)("Nomconcep").ToString.Trim
            ' The caller's cadena sits inside parentheses so that its ORs do not bind with the
            ' ANDs that follow.
            ds1 = Me.ICLSdevuelveDts.DevuelveDTS("tblcostosgraltk.Codcosto,tblcostosgraltk.nomcosto,procesos.clave,tbldetalleCostostk.porcentaje,tblcostosgraltk.Montocosto,cantidad,Factor,tblcostosgraltk.idcosto,nombre", "tblcostosgraltk INNER JOIN tbldetalleCostostk ON tblcostosgraltk.idcosto = tbldetalleCostostk.idcosto INNER JOIN procesos ON procesos.id_pross =tbldetalleCostostk.idproceso INNER JOIN tblConcepGastosPrinovio ON tbldetalleCostostk.idconcepto = tblConcepGastosPrinovio.idconcepto", "WHERE (" & cadena & ") AND tblcostosgraltk.estado=0 AND tblConcepGastosPrinovio.Codconcep ='" & Replace(dtb(h)("Codconcep").ToString().Trim, "'", "''") & "'", 0)
            dtb1 = ds1.Tables(0)
            dgvComodin.Rows.Clear()
            n = 0
            ' Grid rows follow the order of the process list, not the order of the query. Because
            ' of Exit For, each process takes only its first matching cost row, and a process with
            ' no match adds no row.
            For i = 0 To IClsFuncionesTK.listaProc.Count - 1
                Tcantidad = 0
                For Hh = 0 To dtb1.Rows.Count - 1
                    If dtb1(Hh)("clave").ToString.Trim = IClsFuncionesTK._listaProc(i).DcveProceso Then
                        ' Divides the typed quantity by the process's production per hour, so 1000
                        ' with Dprod_hr 250 gives 4. CDbl throws on text that is not a number.
                        Tcantidad = (CDbl(txtCantidad.Text) * 1) / IClsFuncionesTK._listaProc(i).Dprod_hr
                        dgvComodin.Rows.Add()
                        dgvComodin.Item(0, n).Value = dtb1(Hh)("Nombre").ToString.Trim
                        dgvComodin.Item(1, n).Value = dtb1(Hh)("Codcosto").ToString.Trim & " <<" & dtb1(Hh)("nomcosto").ToString.Trim & ">>"
                        If dtb1(Hh)("Factor").ToString.Trim = 0 Then
                            cantidad1 = ICLSdevuelveDts.DevuelveValor("cantidadhr", "tblcostunidmtks INNER JOIN tblcostosgraltk ON tblcostunidmtks.idunidad = tblcostosgraltk.idunidad", "WHERE idcosto=" & dtb1(Hh)("idcosto").ToString.Trim & "", "S").Trim()
                            leCostoMedida = dtb1(Hh)("Montocosto")
                            dgvComodin.Item(3, n).Value = FormatNumber((((dtb1(Hh)("Porcentaje").ToString.Trim) / 100) * leCostoMedida) / dtb1(Hh)("cantidad").ToString.Trim / (cantidad1), txtDecimal.Text, , , )
                        Else
                            ' A non-zero Factor is shown as text in column 2.
                            dgvComodin.Item(2, n).Value = dtb1(Hh)("Factor").ToString.Trim
                        End If
                        dgvComodin.Item(3, n).Value = FormatNumber(Tcantidad, txtDecimal.Text, , , )
                        ' Multiplies the formatted column 3 text back by Montocosto. With two
                        ' decimals, "4.00" times 12.5 gives "50.00".
                        dgvComodin.Item(4, n).Value = FormatNumber(dgvComodin.Item(3, n).Value * dtb1(Hh)("Montocosto"), txtDecimal.Text, , , )

                        n = n + 1
                        Exit For
                    End If
                Next
            Next i
            ' encabezado moves colExcel forward by reference, so it is reset after each block
            ' to 1, the column MpMe writes the rows from.
            encabezado(dgvComodin, colExcel, Hoja, renglon, 3)
            renExcel += 1
            inicioRen = renExcel
            ' A concept with no matching process still gets one blank row, so MpMe is given a row
            ' rather than none.
            If dgvComodin.Rows.Count = 0 Then dgvComodin.Rows.Add()
            MpMe(dgvComodin, colExcel, inicioRen, Hoja, 2)
            ' Appends a reference such as "E12+" for the row just passed to MpMe, so the
            ' references build up with a trailing plus.
            costoProd1 &= "E" & renExcel & "+"
            colExcel = 1
            ' Moves the shared cursor two rows down before the next concept's header.
            renExcel = renExcel + 2
        Next h

    End Sub

    ''' <summary>
    ''' Writes the visible header texts across row renExcel starting at colExcel, then paints the
    ''' three rows above as a title band. renExcel must be at least 4, because row renExcel - 3 is
    ''' addressed.
    ''' </summary>
    Private Sub encabezado(ByRef datagrid As DataGridView, ByRef colExcel As Integer, ByRef Hoja As Excel.Worksheet, ByRef titulo As String, Optional ByVal tituloPorcent As Byte = 0)
        Dim colEx As Integer
        ' colEx keeps the starting column, because colExcel is advanced for the caller.
        colEx = colExcel

        For a = 0 To datagrid.ColumnCount - 1
            If datagrid.Columns(a).Visible = True Then
                Hoja.Cells.Item(renExcel, colExcel) = datagrid.Columns(a).HeaderText
                Hoja.range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(240, 240, 240))
                ' Tests the column index, not visibility, so when the last grid column is hidden
                ' no header cell gets the tituloPorcent = 1 border.
                If a = datagrid.ColumnCount - 1 Then
                    If tituloPorcent = 1 Then

                        Hoja.range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).BorderAround(, 3, 11, )
                    End If
                Else
                    ' The border wraps the current cell together with the next one.
                    Hoja.range(Hoja.Cells(renExcel, colExcel + 1), Hoja.Cells(renExcel, colExcel)).BorderAround(, 1, 2, )
                End If

                colExcel = colExcel + 1

            End If

        Next a
        ' After the loop, colExcel is one past the last visible header. In the example of renExcel
        ' 10, colExcel 1 and four visible columns, A10:D10 hold headers and E10 is this extra
        ' cell, labelled and pink in mode 3 and grey otherwise.
        If tituloPorcent = 3 Then
            Hoja.Cells.Item(renExcel, colExcel) = "% Del Costo Total"
            Hoja.range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(216, 160, 183))
        Else
            Hoja.range(Hoja.Cells(renExcel, colExcel), Hoja.Cells(renExcel, colExcel)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(240, 240, 240))
        End If

        If tituloPorcent = 4 Then
            ' Mode 4 borders only the row above the headers and colours only the top band row.
            ' Every other mode colours all three rows, A7:E9 in the example.
            Hoja.range(Hoja.Cells(renExcel - 1, colEx), Hoja.Cells(renExcel - 1, colExcel)).BorderAround(, 3, 52, )
            Hoja.range(Hoja.Cells(renExcel - 3, colEx), Hoja.Cells(renExcel - 3, colExcel)).Interior.Color = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.SteelBlue)

        Else
            Hoja.range(Hoja.Cells(renExcel - 1, colEx), Hoja.Cells(renExcel - 3, colExcel)).Interior.Color = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.SteelBlue)

        End If

        ' The title goes in the first column of the middle band row, A8 in the example. The row
        ' just above the headers gets font colour index 1.
        Hoja.Cells.Item(renExcel - 2, colEx) = titulo
        Hoja.Rows(renExcel - 1).Font.ColorIndex = 1
    End Sub

End Class
