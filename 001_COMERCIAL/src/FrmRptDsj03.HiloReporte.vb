' Builds a daily payroll report of operator work for a date range, filtered by an operator range,
' a process range or both, and writes it to an off-screen DataGridView and to a new, visible Excel
' worksheet. thrReporte picks the query dialect from OdbConnection.sTipoSistema and fetches one
' row per operator and activity, ordered by operator code. It then walks those rows. Each row
' becomes a detail line with minutes, cost per minute, cost per piece, pieces and total amount.
' Each change of operator closes the previous block with three summary lines: minutes, tickets
' with amount, and efficiency. The shared sCol array is refilled for every line before enviaExcel
' writes it, and when detail is off only the summary lines are copied into dgvReporteResumen.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole report in one pass. At least one of the two filter checkboxes must be set, or
    ''' it stops before clearing the grids or opening Excel.
    ''' </summary>
    Private Sub thrReporte()
        Try
            Dim Q1 As Date
            Dim Q2 As Date

            Q1 = dtpFechaI.Value
            Q2 = dtpFechaF.Value
            Dim dt As DataTable = Nothing
            ' dtg is a working grid that is never placed on the form. It mirrors dgvReporte's
            ' columns, named COL1, COL2 and so on, so that detail and summary lines can be built
            ' by column index before they go to Excel and, in summary mode, to dgvReporteResumen.
            Dim dtg As New System.Windows.Forms.DataGridView
            'inicializacion de columnas del reporte
            Dim contColumnas As Integer
            ' ponerEncabezado() runs first, so the loop copies dgvReporte's header text and
            ' visibility as they stand after that call.
            ponerEncabezado()
            For contColumnas = 0 To dgvReporte.ColumnCount - 1
                Dim Columna = New System.Windows.Forms.DataGridViewTextBoxColumn()
                Columna.Name = "COL" & contColumnas + 1
                Columna.HeaderText = dgvReporte.Columns(contColumnas).HeaderText
                Columna.Visible = dgvReporte.Columns(contColumnas).Visible
                dtg.Columns.Add(Columna)
            Next contColumnas
            ' The operator bounds are fields, so the swap persists. Entering 9 and 3 leaves
            ' iIdOper1 = 3 and iIdOper2 = 9, which gives the >= and <= tests below a range that is
            ' not empty.
            If iIdOper1 > iIdOper2 Then

                Dim iIdOper3 As Integer
                iIdOper3 = iIdOper1
                iIdOper1 = iIdOper2
                iIdOper2 = iIdOper3

            End If
            ' The process bounds are ordered the same way for the BETWEEN tests, which would match
            ' nothing with the bounds reversed.
            If iIdProc1 > iIdProc2 Then

                Dim iIdProc3 As Integer
                iIdProc3 = iIdProc1
                iIdProc1 = iIdProc2
                iIdProc2 = iIdProc3

            End If

            ' CheckBox1 adds the operator range and CheckBox2 the process range, and every choice
            ' keeps the date range and uncancelled captures. The AdminPAQ text uses the between()
            ' function, {^yyyy/MM/dd} date literals and .F., and also requires TD.concep='OP'. The
            ' other text uses BETWEEN with quoted dates and cancela=0.
            Dim sWhere As String = Nothing
            If CheckBox1.Checked = True And CheckBox2.Checked = False Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sWhere = "where CA.idoperador>=" & iIdOper1 & " and CA.idoperador<=" & iIdOper2 & " and between(CA.fechatra, {^" & Q1.ToString("yyyy/MM/dd") & "},{^" & Q2.ToString("yyyy/MM/dd") & "}) and CA.cancela=.F. and TD.concep='OP'"
                Else
                    sWhere = "where CA.idoperador>=" & iIdOper1 & " and CA.idoperador<=" & iIdOper2 & " and CA.fechatra between '" & Q1.ToString("yyyy/MM/dd") & "' and '" & Q2.ToString("yyyy/MM/dd") & "' and CA.cancela=0"
                End If
            Else
                If CheckBox1.Checked = False And CheckBox2.Checked = True Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sWhere = "where between(CA.fechatra,{^" & Q1.ToString("yyyy/MM/dd") & "},{^" & Q2.ToString("yyyy/MM/dd") & "}) and CA.cancela=.F. and OP.IDPROCES between " & iIdProc1 & " and " & iIdProc2 & " and TD.concep='OP'"
                    Else
                        sWhere = "where CA.fechatra between '" & Q1.ToString("yyyy/MM/dd") & "' and '" & Q2.ToString("yyyy/MM/dd") & "' and CA.cancela=0 and OP.IDPROCES between " & iIdProc1 & " and " & iIdProc2
                    End If
                Else
                    If CheckBox1.Checked = True And CheckBox2.Checked = True Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sWhere = "where CA.idoperador>=" & iIdOper1 & " and CA.idoperador<=" & iIdOper2 & " and between(CA.fechatra,{^" & Q1.ToString("yyyy/MM/dd") & "},{^" & Q2.ToString("yyyy/MM/dd") & "}) and CA.cancela=.F. and OP.IDPROCES between " & iIdProc1 & " and " & iIdProc2 & " and TD.concep='OP'"
                        Else
                            ' With both boxes set on this dialect, the process bounds are tested
                            ' against id_pross, the procesos column joined in the query below.
                            ' With process-only filtering they are tested against OP.IDPROCES.
                            sWhere = "where CA.idoperador>=" & iIdOper1 & " and CA.idoperador<=" & iIdOper2 & " and CA.fechatra between '" & Q1.ToString("yyyy/MM/dd") & "' and '" & Q2.ToString("yyyy/MM/dd") & "' and CA.cancela=0 and id_pross between " & iIdProc1 & " and " & iIdProc2
                        End If
                    Else
                        ' With no box set, the user is warned and the method leaves before any
                        ' grid is cleared or Excel is opened.
                        If CheckBox1.Checked = False And CheckBox2.Checked = False Then
                            MsgBox("No se ha selecionado ningún filtro")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            dgvReporte.Rows.Clear()
            dgvReporteResumen.Rows.Clear()
            ' iDiasAux turns a percentage setting into a factor: valor 20 gives 20/100 + 1 = 1.2.
            ' The text returned by devuelveValor is trimmed and converted to Double.
            Dim iDiasAux As Double = devuelveValor("(valor/100)+1 muestra", "tblconfiguraciontk", "where ctipodoc=662 and ident=70", "S").Trim
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' dt's column order is fixed and read by index throughout: 0 codoper, 1 nomoper, 2
                ' empty date, 3 codactiv, 4 nomactiv, 5 cost_act, 6 minutes, 7 total, 8 jornada, 9
                ' MUESTRA, 10 idactivid, 11 idoperador, 12 Tipo_cupon. Minutes are 0 for coupon
                ' type 2. Otherwise they are minu_act rounded to the unit decimals, or sum(min_ci)
                ' when minu_act is 0, and that value is multiplied by iDiasAux when MUESTRA is 1.
                ' The block logic below relies on the ordering by operator code.
                dt = devuelveDts("OP.codoper,OP.nomoper,'' fecha,ACT.codactiv,ACT.nomactiv,CA.cost_act,IIF(TD.MUESTRA=1,IIF(CU.Tipo_cupon=2,0,IIF(CA.minu_act=0,sum(CU.min_ci),ROUND(CA.minu_act," & OdbConnection.iDecimalesUnidades & "))*" & iDiasAux & "),IIF(CU.Tipo_cupon=2,0,IIF(CA.minu_act=0,sum(CU.min_ci),ROUND(CA.minu_act," & OdbConnection.iDecimalesUnidades & ")))) MINACTIV,1 total,1 jornada,TD.MUESTRA,ACT.idactivid,CA.idoperador,CU.Tipo_cupon", "tblcapturaoper CA inner join tbloperarios OP on CA.idoperador=OP.idoperario inner join tblCupones CU on CA.cupones=CU.Id inner join tblActividades ACT on CU.Id_act=ACT.idactivid inner join planea_produccion PP on CU.Id_docto=PP.ident inner join transacciodocto TD on PP.orden=TD.folio", sWhere & " group by OP.codoper,OP.nomoper,CA.cost_act,CA.minu_act,CA.idoperador,codactiv,nomactiv,idactivid order by OP.codoper,ACT.idactivid").Tables(0)
            Else
                ' This branch fixes MUESTRA and Tipo_cupon at 0, so the sample and coupon-type
                ' rules below never apply to its rows; its minutes follow the rule above (a
                ' coupon of type 2 gives 0, so its day keeps the raw min_ci).
                dt = devuelveDts("OP.codoper,OP.nomoper,'' fecha,codactiv,nomactiv,CA.cost_act,CASE WHEN CU.Tipo_cupon=2 THEN 0 ELSE CA.minu_act END minu_act,1 total,1 jornada,0 MUESTRA,idactivid,CA.idoperador,0 Tipo_cupon", "tblcapturaoper CA inner join tbloperarios OP on CA.idoperador=OP.idoperario inner join tblCupones CU on CA.cupones=CU.Id inner join tblActividades ACT on CA.idactivida=ACT.idactivid inner join procesos PRO on (ACT.IDPROCE=PRO.id_pross or ACT.IDPROCE=0)", sWhere & " group by OP.codoper,OP.nomoper,CA.cost_act,CASE WHEN CU.Tipo_cupon=2 THEN 0 ELSE CA.minu_act END,CA.idoperador,codactiv,nomactiv,idactivid order by OP.codoper,ACT.idactivid").Tables(0)
            End If


            ' vCodOper holds the operator whose block is open. Because it starts as the first
            ' row's code, the first row never triggers a block trailer, so the trailer's read of
            ' row Fila - 1 always has a previous row to read.
            Dim vCodOper As String = Nothing
            If dt.Rows.Count > 0 Then
                vCodOper = dt.AsEnumerable()(0)(0).ToString.Trim
            End If
            ' iAuxRenP_TKT marks the first sheet row of the current operator's block. Its start
            ' value is replaced by 9, the row just below the header row 8.
            Dim iAuxRenP_TKT As Integer = 20
            Dim iColmUltima As Integer
            Dim sDecUni As String
            ' sDecUni is the Excel number format for iDecimalesUnidades. Values 1 to 4 give that
            ' many decimals (3 gives "0.000"), and any other value, 0 included, gives five
            ' decimals.
            If OdbConnection.iDecimalesUnidades = 1 Then
                sDecUni = "0.0"
            Else
                If OdbConnection.iDecimalesUnidades = 2 Then
                    sDecUni = "0.00"
                Else
                    If OdbConnection.iDecimalesUnidades = 3 Then
                        sDecUni = "0.000"
                    Else
                        If OdbConnection.iDecimalesUnidades = 4 Then
                            sDecUni = "0.0000"
                        Else
                            sDecUni = "0.00000"
                        End If
                    End If
                End If
            End If

            ' A new Excel instance, workbook and sheet are created and shown. The sheet stays open
            ' for the user after the method ends, because only the references are released at the
            ' end.
            Dim xlsAplicacion As New Excel.Application
            Dim xlsLibro As Excel.Workbook = xlsAplicacion.Workbooks.Add
            Dim xlsHoja As Excel.Worksheet = xlsLibro.Worksheets.Add
            ' iAuxRen is the next sheet row to write. Row 8 holds the column headers, and data
            ' starts below it.
            Dim iAuxRen As Integer = 8

            Dim dgvRenxlsOrig As New DataGridViewRow()
            Dim intColNv As Integer
            xlsAplicacion.Application.Visible = True


            xlsHoja.Range("A1").CurrentRegion.Locked = False

            ' Headers start in column B, and only visible dgvReporte columns get one, so
            ' iColActiTkt ends one past the last header column. For example, 6 visible columns
            ' fill B to G and leave it at 8. The title rows below merge across up to that column.
            Dim iColActiTkt As Integer = 2
            For intColNv = 0 To dgvReporte.ColumnCount - 1

                If Me.dgvReporte.Columns(intColNv).Visible = True Then

                    xlsHoja.Cells(iAuxRen, iColActiTkt) = dgvReporte.Columns(intColNv).HeaderText
                    ' Each header cell gets a light green fill and a thin border. The range starts
                    ' and ends on the same cell because iAuxRen is still 8.
                    xlsHoja.Range(xlsHoja.Cells(iAuxRen, iColActiTkt), xlsHoja.Cells(8, iColActiTkt)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(150, 200, 150))
                    xlsHoja.Range(xlsHoja.Cells(iAuxRen, iColActiTkt), xlsHoja.Cells(8, iColActiTkt)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)

                    iColActiTkt += 1
                End If


            Next


            ' Rows 1 to 6 hold the title block, merged across the same width as the headers. The
            ' print date and the selected period go in column A of rows 4 and 5.
            xlsHoja.Range(xlsHoja.Cells(1, 1), xlsHoja.Cells(1, iColActiTkt)).Merge(False)
            xlsHoja.Cells(1, 1) = "Nombre empresa"

            xlsHoja.Rows(1).Font.Bold = True
            xlsHoja.Rows(1).Font.Size = 14
            xlsHoja.Rows(1).HorizontalAlignment = 7

            xlsHoja.Range(xlsHoja.Cells(2, 1), xlsHoja.Cells(2, iColActiTkt)).Merge(True)


            xlsHoja.Cells(2, 1) = "LORLERELi® Producción"
            xlsHoja.Range(xlsHoja.Cells(3, 1), xlsHoja.Cells(6, iColActiTkt)).Merge(True)
            xlsHoja.Cells(3, 1) = "Reporte de Nómina diaria"

            xlsHoja.Rows(4).Font.Bold = True
            xlsHoja.Rows(4).Font.Size = 10
            xlsHoja.Rows(6).Font.Name = "Verdana"
            xlsHoja.Rows(6).Font.ColorIndex = 1

            xlsHoja.Rows(2).HorizontalAlignment = 7

            xlsHoja.Range(xlsHoja.Cells(6, 3), xlsHoja.Cells(6, iColActiTkt)).BorderAround(, Excel.XlBorderWeight.xlThin, 40)
            xlsHoja.Range(xlsHoja.Cells(4, 4), xlsHoja.Cells(4, iColActiTkt)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(0, 244, 0))

            ' ControlChars.Lf puts the date on its own line inside the same cell.
            xlsHoja.Cells(4, 1) = "Fecha de impresión de Reporte:" & New String(ControlChars.Lf, 1) & FormatDateTime(Now, DateFormat.ShortDate)

            ' The period shows the raw picker values, so any time part they carry appears too,
            ' while the queries use only yyyy/MM/dd.
            xlsHoja.Cells(5, 1) = "Periodo del" & New String(ControlChars.Lf, 1) & dtpFechaI.Value & "  al " & New String(ControlChars.Lf, 1) & dtpFechaF.Value
            ' Detail lines start at row 9, and the first operator block opens there.
            iAuxRen = iAuxRen + 1
            iAuxRenP_TKT = iAuxRen

            Dim Fila As Integer


            ' Each dt row becomes one detail line. When the operator code changes, the previous
            ' operator's three summary lines are written first. The last operator's summary is
            ' written after the loop.
            For Fila = 0 To dt.Rows.Count - 1
                Dim sCodigoArt As String = Nothing
                Dim iAux_Num_cupon As Byte = 0

                Dim iImporte As Double

                ' iImporte is the number of pieces, sum(Num_piezas), for this row's activity,
                ' operator and MUESTRA flag within the period and for concept OP. It is read again
                ' for every dt row.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    iImporte = devuelveValor("sum(Num_piezas)", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.Id inner join planea_produccion PP on CU.Id_docto=PP.ident inner join transacciodocto TD on PP.orden=TD.folio", "where CU.Id_act=" & dt.AsEnumerable()(Fila)(10).ToString.Trim & " and between(CA.fechatra,{^" & Q1.ToString("yyyy/MM/dd") & "},{^" & Q2.ToString("yyyy/MM/dd") & "}) and idoperador=" & dt.AsEnumerable()(Fila)(11).ToString.Trim & " and TD.MUESTRA=" & dt.AsEnumerable()(Fila)(9).ToString.Trim & " and TD.concep='OP'", "I")
                Else
                    iImporte = devuelveValor("sum(Num_piezas)", "tblcapturaoper CA inner join tblCupones CU on CA.cupones=CU.Id inner join planea_produccion PP on CU.Id_docto=PP.ident inner join transacciodocto TD on PP.orden=TD.folio", "where CU.Id_act=" & dt.AsEnumerable()(Fila)(10).ToString.Trim & " and CA.fechatra between '" & Q1.ToString("yyyy/MM/dd") & "' and '" & Q2.ToString("yyyy/MM/dd") & "' and idoperador=" & dt.AsEnumerable()(Fila)(11).ToString.Trim & " and TD.MUESTRA=" & dt.AsEnumerable()(Fila)(9).ToString.Trim & " and TD.concep='OP'", "I")
                End If

                ' A different code means the previous operator's block has ended. Its summary
                ' lines cover sheet rows iAuxRenP_TKT to iAuxRen - 1, which are that block's
                ' detail lines.
                If vCodOper <> dt.AsEnumerable()(Fila)(0).ToString.Trim Then


                    ' The index is read before any row is added, the same way iRenctd is for
                    ' detail lines. The three summary rows are then addressed as xiRenglon,
                    ' xiRenglon + 1 and xiRenglon + 2.
                    Dim xiRenglon As Integer = dtg.RowCount - 1
                    dtg.Rows.Add("", "", "", "", "Tickets", "MINUTOS")
                    Dim xiCUP_PRO As Integer
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' xiCUP_PRO counts the captured coupons of the operator just finished,
                        ' since vCodOper still holds the old code, within the period and not
                        ' cancelled. The operator and process ranges are not part of this count.
                        xiCUP_PRO = devuelveValor("count(cupones)", "tblcapturaoper CO inner join tbloperarios OP on CO.idoperador=OP.idoperario", "where OP.codoper='" & vCodOper & "' and between(fechatra,{^" & Q1.ToString("yyyy/MM/dd") & "},{^" & Q2.ToString("yyyy/MM/dd") & "}) and cancela=.F.", "I").Trim
                    Else
                        xiCUP_PRO = devuelveValor("count(cupones)", "tblcapturaoper CO inner join tbloperarios OP on CO.idoperador=OP.idoperario", "where OP.codoper='" & vCodOper & "' and fechatra between '" & Q1.ToString("yyyy/MM/dd") & "' and '" & Q2.ToString("yyyy/MM/dd") & "' and cancela=0", "I").Trim
                    End If

                    limpiaArreglo()
                    sCol(4) = "Tickets"
                    sCol(5) = "MINUTOS"

                    ' Mode 1 is passed for the MINUTOS line, 2 for the IMPORTE line and 3 for the
                    ' % EFIC line, each over the same block range. sCol is filled before
                    ' enviaExcel writes each row.
                    Me.sumaFac_x_Dia(iAuxRenP_TKT, iAuxRen - 1, 1, 0, xlsHoja, dtg.Rows(xiRenglon))
                    dgvRenxlsOrig = dtg.Rows(dtg.RowCount - 1)
                    Me.enviaExcel(xlsHoja, 1, iAuxRen, dgvRenxlsOrig, sDecUni)
                    iAuxRen += 1

                    ' The coupon count is formatted with the unit decimals, so 12 with 2 decimals
                    ' shows 12.00. The IMPORTE line is written with a fixed two-decimal format
                    ' instead of sDecUni.
                    dtg.Rows.Add("", "", "", "", FormatNumber(xiCUP_PRO, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault), "IMPORTE")
                    limpiaArreglo()
                    sCol(4) = FormatNumber(xiCUP_PRO, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                    sCol(5) = "IMPORTE"
                    Me.sumaFac_x_Dia(iAuxRenP_TKT, iAuxRen - 1, 2, 0, xlsHoja, dtg.Rows(xiRenglon + 1))
                    dgvRenxlsOrig = dtg.Rows(dtg.RowCount - 1)
                    Me.enviaExcel(xlsHoja, 1, iAuxRen, dgvRenxlsOrig, "0.00")
                    iAuxRen += 1
                    dtg.Rows.Add("", "", "", "", "", "% EFIC")
                    limpiaArreglo()
                    sCol(5) = "% EFIC"
                    ' The efficiency line takes the operator id from row Fila - 1, the last detail
                    ' row of the finished block. Row 0 never gets here, because vCodOper starts
                    ' equal to its code.
                    Me.sumaFac_x_Dia(iAuxRenP_TKT, iAuxRen - 1, 3, CInt(dt.AsEnumerable()(Fila - 1)(11).ToString.Trim), xlsHoja, dtg.Rows(xiRenglon + 2))
                    dgvRenxlsOrig = dtg.Rows(dtg.RowCount - 1)
                    Me.enviaExcel(xlsHoja, 1, iAuxRen, dgvRenxlsOrig, sDecUni)
                    iAuxRen += 1

                    ' One empty grid row and one empty sheet row separate blocks. iAuxRenP_TKT
                    ' then points at the new block's first row, and vCodOper switches to the new
                    ' operator.
                    dtg.Rows.Add()
                    iAuxRen += 1
                    iAuxRenP_TKT = iAuxRen


                    vCodOper = dt.AsEnumerable()(Fila)(0).ToString.Trim
                End If
                If iAux_Num_cupon = 0 Then


                    ' sExist is the row's minutes from column 6, as computed by the query.
                    Dim sExist As Double = dt.AsEnumerable()(Fila)(6)
                    Dim xsDescrip As String = dt.AsEnumerable()(Fila)(4).ToString.Trim


                    ' Sample rows (MUESTRA 1) get a label in the description and, unless their
                    ' coupon is type 2, have their cost divided by iDiasAux below.
                    If dt.AsEnumerable()(Fila)(9).ToString.Trim = 1 Then
                        xsDescrip = xsDescrip & "  (Muestra)"

                    End If

                    Dim iRenctd As Integer = dtg.RowCount - 1

                    limpiaArreglo()

                    ' The grid row gets operator code, name, the empty date, description and
                    ' minutes. Column 4 is then overwritten with the operator code in the grid
                    ' only, while sCol(4) stays empty for the sheet.
                    dtg.Rows.Add(dt.AsEnumerable()(Fila)(0).ToString.Trim, dt.AsEnumerable()(Fila)(1).ToString.Trim, dt.AsEnumerable()(Fila)(2).ToString.Trim, xsDescrip, "", FormatNumber(sExist, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault))
                    dtg(4, iRenctd).Value = dt.AsEnumerable()(Fila)(0).ToString.Trim
                    sCol(0) = dt.AsEnumerable()(Fila)(0).ToString.Trim
                    sCol(1) = dt.AsEnumerable()(Fila)(1).ToString.Trim
                    sCol(2) = dt.AsEnumerable()(Fila)(2).ToString.Trim
                    sCol(3) = xsDescrip
                    sCol(4) = ""
                    sCol(5) = FormatNumber(sExist, OdbConnection.iDecimalesUnidades)

                    sCol(13) = FormatNumber(0, OdbConnection.iDecimalesUnidades)
                    ' TOTAL (13) starts at 0 for ponerCantidad to add the days to. VPM (16), the
                    ' cost per minute, is cost_act / minutes, for example 120 / 60 = 2. Zero minutes
                    ' (both queries give them to an unproductive coupon, type 2, whose day then keeps
                    ' its raw min_ci) give VPM 0, so the day IMPORTE adds what the row's TOTAL IMP
                    ' says (cost × 0 pieces) instead of infinity or NaN.
                    sCol(16) = FormatNumber(If(sExist = 0, 0, dt.AsEnumerable()(Fila)(5).ToString.Trim / dt.AsEnumerable()(Fila)(6).ToString.Trim), OdbConnection.iDecimalesUnidades)
                    dtg(13, iRenctd).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)
                    dtg(16, iRenctd).Value = sCol(16)
                    ' Column 15 (VPP) cost: a sample row that is not coupon type 2 is divided by
                    ' iDiasAux, for example 120 / 1.2 = 100. All other rows keep cost_act as is.
                    If dt.AsEnumerable()(Fila)(9).ToString.Trim = 1 Then
                        If (CInt(dt.AsEnumerable()(Fila)(12)) = 2) = False Then
                            dtg(15, iRenctd).Value = FormatNumber(dt.AsEnumerable()(Fila)(5).ToString.Trim / iDiasAux, OdbConnection.iDecimalesUnidades)
                            sCol(15) = FormatNumber(dt.AsEnumerable()(Fila)(5).ToString.Trim / iDiasAux, OdbConnection.iDecimalesUnidades)
                        Else
                            dtg(15, iRenctd).Value = FormatNumber(dt.AsEnumerable()(Fila)(5).ToString.Trim, OdbConnection.iDecimalesUnidades)
                            sCol(15) = FormatNumber(dt.AsEnumerable()(Fila)(5).ToString.Trim, OdbConnection.iDecimalesUnidades)
                        End If
                    Else
                        dtg(15, iRenctd).Value = FormatNumber(dt.AsEnumerable()(Fila)(5).ToString.Trim, OdbConnection.iDecimalesUnidades)
                        sCol(15) = FormatNumber(dt.AsEnumerable()(Fila)(5).ToString.Trim, OdbConnection.iDecimalesUnidades)

                    End If

                    ' Fills the day columns 6 to 12 and the TOTAL column 13.
                    Me.ponerCantidad(iRenctd, dt.AsEnumerable()(Fila)(10).ToString.Trim, Q1, dt.AsEnumerable()(Fila)(11).ToString.Trim, dt.AsEnumerable()(Fila)(9).ToString.Trim, dtg)
                    ' Pieces are added to column 14 as ponerCantidad left it. An empty cell counts
                    ' as 0, so a fresh row ends up with iImporte.
                    dtg(14, iRenctd).Value = FormatNumber(CDbl(dtg(14, iRenctd).Value + iImporte), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                    sCol(14) = FormatNumber(iImporte, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                    ' TOTAL IMP (17) = VPP (15) × PIEZAS (14), for example 2.5 × 40 = 100. The grid
                    ' uses the accumulated column 14, while sCol(14) holds only this row's iImporte.
                    dtg(17, iRenctd).Value = FormatNumber(CDbl(dtg(15, iRenctd).Value) * CDbl(dtg(14, iRenctd).Value), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                    sCol(17) = FormatNumber(CDbl(sCol(14)) * CDbl(sCol(15)), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                    ' The finished detail line is written to the sheet in mode 2 at iAuxRen, one
                    ' sheet row per dt row.
                    dgvRenxlsOrig = dtg.Rows(iRenctd)
                    Me.enviaExcel(xlsHoja, 2, iAuxRen, dgvRenxlsOrig, sDecUni)
                    iAuxRen = iAuxRen + 1

                Else
                    Me.ponerCantidad(0, dt.AsEnumerable()(Fila)(6).ToString.Trim, Q1, dt.AsEnumerable()(Fila)(7).ToString.Trim, dt.AsEnumerable()(Fila)(12).ToString.Trim, dtg)
                    dtg(19, 0).Value = FormatNumber(CDbl(dtg(19, 0).Value + iImporte), OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                End If

                sCodigoArt = dt.AsEnumerable()(Fila)(3).ToString.Trim
                iColmUltima = dt.AsEnumerable()(Fila)(12).ToString.Trim


            Next


            ' After the loop the last operator's block is still open. When there are rows, its
            ' trailer is written here the same way as inside the loop.
            If dt.Rows.Count > 0 Then
                Dim xiRenglontkt As Integer = dtg.RowCount - 1
                Dim xiUltimoRen As Integer = iAuxRen
                iAuxRen = xiUltimoRen
                ' iAuxRen moves down one extra row first. This leaves a blank sheet row between
                ' the last detail line and this trailer, and the range given to sumaFac_x_Dia ends
                ' at that blank row.
                iAuxRen = iAuxRen + 1

                Dim xiCUP_PRO As Integer
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    xiCUP_PRO = devuelveValor("count(cupones)", "tblcapturaoper CO inner join tbloperarios OP on CO.idoperador=OP.idoperario", "where OP.codoper='" & vCodOper & "' and between(fechatra,{^" & Q1.ToString("yyyy/MM/dd") & "},{^" & Q2.ToString("yyyy/MM/dd") & "}) and cancela=.F.", "I").Trim
                Else
                    xiCUP_PRO = devuelveValor("count(cupones)", "tblcapturaoper CO inner join tbloperarios OP on CO.idoperador=OP.idoperario", "where OP.codoper='" & vCodOper & "' and fechatra between '" & Q1.ToString("yyyy/MM/dd") & "' and '" & Q2.ToString("yyyy/MM/dd") & "' and cancela=0", "S").Trim

                End If

                dtg.Rows.Add("", "", "", "", "Tickets", "MINUTOS")

                limpiaArreglo()
                sCol(4) = "Tickets"
                sCol(5) = "MINUTOS"
                sumaFac_x_Dia(iAuxRenP_TKT, iAuxRen - 1, 1, 0, xlsHoja, dtg.Rows(xiRenglontkt))
                dgvRenxlsOrig = dtg.Rows(dtg.RowCount - 1)
                enviaExcel(xlsHoja, 1, iAuxRen, dgvRenxlsOrig, sDecUni)
                iAuxRen = iAuxRen + 1
                dtg.Rows.Add("", "", "", "", FormatNumber(xiCUP_PRO, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault), "IMPORTE")
                limpiaArreglo()
                sCol(4) = FormatNumber(xiCUP_PRO, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault)
                sCol(5) = "IMPORTE"
                Me.sumaFac_x_Dia(iAuxRenP_TKT, iAuxRen - 1, 2, 0, xlsHoja, dtg.Rows(xiRenglontkt + 1))
                dgvRenxlsOrig = dtg.Rows(dtg.RowCount - 1)
                Me.enviaExcel(xlsHoja, 1, iAuxRen, dgvRenxlsOrig, "0.00")
                iAuxRen += 1
                dtg.Rows.Add("", "", "", "", "", "% EFIC")
                limpiaArreglo()
                sCol(5) = "% EFIC"
                ' % EFIC for the last operator uses the operator of the final data row.
                Me.sumaFac_x_Dia(iAuxRenP_TKT, iAuxRen - 1, 3, CInt(dt.AsEnumerable()(dt.Rows.Count - 1)(11).ToString.Trim), xlsHoja, dtg.Rows(xiRenglontkt + 2))
                dgvRenxlsOrig = dtg.Rows(dtg.RowCount - 1)
                enviaExcel(xlsHoja, 1, iAuxRen, dgvRenxlsOrig, sDecUni)
                iAuxRen += 1
                ' With detail off, dgvReporteResumen receives only the operator headings and the
                ' summary lines from dtg, and detail lines are skipped.
                If chkDetalle.Checked = False Then
                    If dtg.RowCount > 0 Then
                        For r As Int32 = 0 To dtg.Rows.Count - 1
                            Dim si As String = Convert.ToString(dtg(5, r).Value)
                            ' Convert.ToString gives an empty string for an empty cell, and VB
                            ' compares Nothing with a string as an empty string, so cells with no
                            ' text are passed over.
                            If si <> Nothing Then
                                If dtg(5, r).Value.ToString.Trim = "MINUTOS" Then
                                    ' Each MINUTOS line opens a block in the summary. The row
                                    ' before it is the operator's last detail line, so its columns
                                    ' 0 and 1 supply code and name. r is at least 1 here, because
                                    ' dtg always begins with a detail line.
                                    dgvReporteResumen.Rows.Add(dtg(0, r - 1).Value, dtg(1, r - 1).Value)
                                    dgvReporteResumen.Rows.Add((From c As DataGridViewCell In dtg.Rows(r).Cells Select c.Value).ToArray)
                                Else
                                    If dtg(5, r).Value.ToString.Trim = "IMPORTE" Or dtg(5, r).Value.ToString.Trim = "% EFIC" Then
                                        dgvReporteResumen.Rows.Add((From c As DataGridViewCell In dtg.Rows(r).Cells Select c.Value).ToArray)
                                    End If
                                End If
                            End If
                        Next
                        ' These summary columns are hidden only after the rows are filled.
                        dgvReporteResumen.Columns(2).Visible = False
                        dgvReporteResumen.Columns(4).Visible = False
                        dgvReporteResumen.Columns(15).Visible = False
                        dgvReporteResumen.Columns(20).Visible = False
                    End If
                End If


            End If
            ' The bold font and alignment go to fixed sheet rows 21 and 25, whatever the report's
            ' length.
            xlsHoja.Rows(21).Font.Bold = True

            xlsHoja.Rows(25).HorizontalAlignment = 7

            xlsHoja.Columns.AutoFit()
            ' Only the references are dropped, and Excel stays open showing the finished sheet.
            xlsHoja = Nothing
            xlsLibro = Nothing
            xlsAplicacion = Nothing
            ' With no rows, the sheet still has its header and titles, and the user is told
            ' nothing was found.
            If dt.Rows.Count > 0 Then

            Else
                MsgBox("No hay elemntos que mostrar")
            End If
        Catch ex As Exception
            ' Any failure, whether from a query, a conversion or Excel, ends the report and shows
            ' the exception's message.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
