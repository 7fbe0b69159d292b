' Builds a cost-allocation grid for the services ticked in dgvServicios. The click handler loads
' production-plan rows joined to each service's factor, picked by folio range, date range or an
' explicit list of order keys. For each row it sums the matching consumption documents for that
' order key and product. Rows that have units, cost and net amount are added under a yellow header
' row for each service, weighted by units times factor. A second pass over dgvProrrateo turns each
' group's weights into shares of 1 and into amounts of that service's column-5 value, adjusting
' the last rows so the rounded figures still add up. OdbConnection.sTipoSistema picks between two
' SQL dialects and table sets throughout.
Partial Public Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            Dim servicios As String = Nothing
            ' The key read from tblconceptostk is used as the separator inside the folio combo
            ' texts; only the text before its first occurrence is treated as the order number.
            Dim del As String = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim
            Dim foli1 As String = cmbFolioInicio.Text
            Dim foli2 As String = cmbFolioFin.Text
            Dim dtsmovs As DataTable = Nothing

            Dim i As Integer
            Dim x As Integer
            ' Column 2 of dgvServicios works as the selection flag (value 1) and column 3 holds
            ' the service id, so servicios becomes a list such as "4,7,9," for an SQL IN clause.
            For x = 0 To dgvServicios.RowCount - 1
                If CDbl(dgvServicios.Item(2, x).Value) = 1 Then
                    servicios = servicios + dgvServicios.Item(3, x).Value.ToString + ","
                End If
            Next
            ' Drops the trailing comma. With no service ticked, servicios is still Nothing, this
            ' call throws, and the Catch block only shows the message.
            servicios = servicios.Substring(0, servicios.Length - 1)
            If rdbFolio.Checked Then
                ' If the separator is not found, IndexOf returns -1 and Substring throws; the
                ' Catch block then reports it.
                foli1 = foli1.Substring(0, foli1.IndexOf(del))
                foli2 = foli2.Substring(0, foli2.IndexOf(del))
                ' Parsing to Long and formatting back leaves only a plain integer to paste into
                ' the SQL, e.g. " 00125" becomes "125"; any non-numeric text throws
                ' FormatException instead.
                foli1 = Long.Parse(foli1.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                foli2 = Long.Parse(foli2.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                ' Every query selects the same seven columns in the same order, so later code can
                ' read them by position: 1 product code, 3 ident, 5 factor, 6 service id. ordprod
                ' is orden+folio, then "->", then tipodoc, with "_"+seriedoc appended when a
                ' series exists.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Results are ordered by idservicio then orden; the header logic further down
                    ' depends on rows of one service arriving together.
                    dtsmovs = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,PP.idprodu01,factor,idservicio",
                  "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01 inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                  "where BETWEEN(orden," + foli1 + "," + foli2 + ") and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                Else
                    dtsmovs = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,PP.idprodu01,factor,idservicio",
                  "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                  "where orden between " + foli1 + " and " + foli2 + " and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                End If

            ElseIf rdbFecha.Checked Then
                Dim fecha1 As Date = dtpFechaI.Value
                Dim fecha2 As Date = dtpFechaF.Value
                Dim dv As DataTable

                ' Date mode runs two queries per dialect: one from the documents table (seccion 3
                ' to 6, document kind 2, tipodoc 'P') and one from transacciodocto (tipodoc and
                ' concep 'OP').
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The date literals here use the yyyy/MM/dd pattern, while the other dialect
                    ' below uses yyyyMMdd.
                    dtsmovs = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,PP.idprodu01,factor,idservicio",
                 "planea_produccion PP inner join mgw10008 M8 on PP.orden=M8.CFOLIO inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01 inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                 "where seccion between 3 and 6 and M8.cfecha between '" + fecha1.ToString("yyyy/MM/dd") + "' and '" + fecha2.ToString("yyyy/MM/dd") +
                 "' and M8.CIDDOCUM02=2 and PP.tipodoc='P' and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                    dv = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,idprodu01,factor,idservicio",
                  "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join mgw10005 M5 on PP.idprodu01=M5.CIDPRODU01 inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                  "where CONVERT(date,fecha,103) between '" + fecha1.ToString("yyyy/MM/dd") + "' and '" + fecha2.ToString("yyyy/MM/dd") + "' and PP.tipodoc='OP' and concep='OP' and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                Else
                    dtsmovs = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,PP.idprodu01,factor,idservicio",
                 "planea_produccion PP inner join admDocumentos M8 on PP.orden=M8.CFOLIO inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                 "where seccion between 3 and 6 and M8.cfecha between '" + fecha1.ToString("yyyyMMdd") + "' and '" + fecha2.ToString("yyyyMMdd") +
                 "' and M8.CIDDOCUMENTODE=2 and PP.tipodoc='P' and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                    dv = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,PP.idprodu01,factor,idservicio",
                 "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden inner join admproductos M5 on PP.idprodu01=M5.CIDPRODUCTO inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                 "where CONVERT(date,fecha,103) between '" + fecha1.ToString("yyyyMMdd") + "' and '" + fecha2.ToString("yyyyMMdd") + "' and PP.tipodoc='OP' and concep='OP' and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)

                End If
                ' Merge adds dv's rows to dtsmovs without re-sorting, so the service ordering
                ' holds within each of the two result sets rather than across the whole table.
                dtsmovs.Merge(dv)
            ElseIf rdbLibre.Checked Then
                Dim foliosn As String = Nothing
                For i = 0 To dgvDestino.RowCount - 1
                    ' Each order key typed in dgvDestino column 0 is trimmed, has its single
                    ' quotes doubled and is wrapped in quotes, e.g. 12A->OP becomes '12A->OP',.
                    foliosn = foliosn & "'" & dgvDestino(0, i).Value.ToString.Trim.Replace("'", "''") & "',"
                Next
                ' As with servicios, an empty dgvDestino leaves foliosn as Nothing and this call
                ' throws.
                foliosn = foliosn.Substring(0, foliosn.Length - 1)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The WHERE clause rebuilds the ordprod expression so that the typed keys are
                    ' matched against the same text that the SELECT shows.
                    dtsmovs = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) ordprod,ccodigop01,M5.cnombrep01,ident,PP.idprodu01,factor,idservicio",
                 "planea_produccion PP INNER JOIN mgw10005 M5 ON PP.idprodu01=M5.cidprodu01 inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                 "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) in(" + foliosn + ") and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                Else
                    dtsmovs = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END ordprod,CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,ident,PP.idprodu01,factor,idservicio",
                 "planea_produccion PP inner join admProductos M5 on PP.idprodu01=M5.CIDPRODUCTO inner join tblfactorServ FS on PP.idprodu01=FS.idprodu01",
                 "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END in(" + foliosn + ") and FS.idservicio in(" + servicios + ") order by idservicio,orden").Tables(0)
                End If

            End If


            ' Rows in dgvProrrateo come in two kinds: header rows added with only two values, and
            ' detail rows that fill columns 0 to 7. The second pass tells them apart by column 6.
            dgvProrrateo.Rows.Clear()

            Dim iOrden As Integer

            Dim coo As DataTable
            Dim mserv As Double
            ' ordd holds the service id of the last header written. Starting at 0 makes the first
            ' added row produce a header unless its service id is 0.
            Dim ordd As Integer = 0
            Dim cpod As Double
            Dim ctod As Double


            ' For each plan row, coo sums units, captured cost and net amount of kind-32 movements
            ' whose extra text equals ordprod followed by one space and whose product code matches
            ' column 1.
            For i = 0 To dtsmovs.Rows.Count - 1

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    coo = iCLSdevuelveDts.DevuelveDTS("sum(cunidades) consumos ,sum(ccostoca01),sum(cneto)",
                                        "mgw10010 M10 INNER JOIN MGw10005 M5 ON M10.cidprodu01=M5.cidprodu01",
                                        "WHERE ciddocum02=32 AND M10.ctextoex01='" & dtsmovs.Rows(i).Item("ordprod").ToString.Trim.Replace("'", "''") & " ' AND M5.ccodigop01='" &
                                        dtsmovs.Rows(i).Item(1).ToString.Trim.Replace("'", "''") & "'").Tables(0)
                Else

                    coo = iCLSdevuelveDts.DevuelveDTS("sum(cunidades),sum(CCOSTOCAPTURADO),sum(CNETO)",
                                        "admMovimientos M10 inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO",
                                        "where CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1='" & dtsmovs.Rows(i).Item("ordprod").ToString.Trim.Replace("'", "''") &
                                        " ' and M5.CCODIGOPRODUCTO='" & dtsmovs.Rows(i).Item(1).ToString.Trim.Replace("'", "''") & "'").Tables(0)
                End If

                ' A SUM over no matching movements gives NULL, so each DBNull is turned into 0
                ' before the positivity test.
                If coo.Rows.Count > 0 Then
                    If coo.Rows(0).Item(0) Is DBNull.Value Then
                        mserv = 0
                    Else
                        mserv = CDbl(coo.Rows(0).Item(0))
                    End If
                    If coo.Rows(0).Item(1) Is DBNull.Value Then
                        cpod = 0
                    Else
                        cpod = CDbl(coo.Rows(0).Item(1))
                    End If
                    If coo.Rows(0).Item(2) Is DBNull.Value Then
                        ctod = 0
                    Else
                        ctod = CDbl(coo.Rows(0).Item(2))
                    End If

                    ' Rows whose units, captured cost or net total is zero or negative are skipped
                    ' entirely, so they get neither a header nor a detail row.
                    If mserv > 0 And cpod > 0 And ctod > 0 Then

                        ' cpod is replaced by the unit cost net/units, e.g. 100 over 4 units gives
                        ' 25; the summed captured cost is used only as the filter above.
                        cpod = ctod / mserv

                        ' The If expression yields 0 when the service id differs from ordd, so a
                        ' new header row is written at each change of service.
                        If If(ordd = CInt(dtsmovs.Rows(i).Item(6)), 1, 0) = 0 Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The header shows the code and name of the product whose id
                                ' equals the service id.
                                dgvProrrateo.Rows.Add(iCLSdevuelveDts.DevuelveValor("CCODIGOP01", "mgw10005", "where CIDPRODU01=" & dtsmovs.Rows(i).Item(6), "S").Trim,
                                iCLSdevuelveDts.DevuelveValor("CNOMBREP01", "mgw10005", "where CIDPRODU01=" & dtsmovs.Rows(i).Item(6), "S").Trim)
                            Else
                                dgvProrrateo.Rows.Add(iCLSdevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "where CIDPRODUCTO=" & dtsmovs.Rows(i).Item(6), "S").Trim,
                                iCLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "where CIDPRODUCTO=" & dtsmovs.Rows(i).Item(6), "S").Trim)
                            End If

                            ordd = CInt(dtsmovs.Rows(i).Item(6))
                            dgvProrrateo.Rows(dgvProrrateo.RowCount - 1).DefaultCellStyle.BackColor = Color.Yellow
                        End If

                        ' Detail columns: 0 ordprod, 1 product code, 2 ident, 3 unit cost, 4
                        ' units, 5 net, 6 factor, 7 units times factor. Column 7 is the weight
                        ' used for the allocation below.
                        dgvProrrateo.Rows.Add(dtsmovs.Rows(i).Item("ordprod").ToString.Trim, dtsmovs.Rows(i).Item(1).ToString.Trim,
                                       dtsmovs.Rows(i).Item(3).ToString.Trim, FormatNumber(cpod, OdbConnection.iDecimalesUnidades),
                                       FormatNumber(mserv, OdbConnection.iDecimalesUnidades),
                                       FormatNumber(ctod, OdbConnection.iDecimalesUnidades),
                                       FormatNumber(dtsmovs.Rows(i).Item(5).ToString.Trim, OdbConnection.iDecimalesUnidades),
                                       FormatNumber(mserv * dtsmovs.Rows(i).Item(5).ToString.Trim, OdbConnection.iDecimalesUnidades))
                    End If
                End If

            Next
            Dim suma As Double
            Dim suml As Double
            If dgvProrrateo.RowCount > 0 Then
                ' The blank trailing row acts as a closing separator, so the last service group is
                ' totalled the same way as the ones that come before a header.
                dgvProrrateo.Rows.Add("", "")
                dgvProrrateo.Rows(dgvProrrateo.RowCount - 1).DefaultCellStyle.BackColor = Color.Yellow
                Dim vpo As Double = 0
                Dim vpt As Double = 0
                Dim servicios2 As Double = 0

                ' Row 0 is always the first header, so this finds the amount to distribute for the
                ' first service by matching its code against dgvServicios column 0 and reading
                ' column 5.
                For j = 0 To dgvServicios.RowCount - 1
                    If dgvProrrateo.Item(0, 0).Value.ToString.Trim = dgvServicios(0, j).Value.ToString.Trim Then
                        servicios2 = CDbl(dgvServicios.Item(5, j).Value)
                        Exit For
                    End If
                Next
                For i = 0 To dgvProrrateo.RowCount - 1
                    ' Header rows and the trailing blank row have no value in column 6, and VB
                    ' treats Nothing as equal to "", so each of them closes the group of detail
                    ' rows above it.
                    If dgvProrrateo(6, i).Value = "" Then
                        If i > 0 Then
                            ' A group's totals are written on the separator row that follows it,
                            ' which is the next service's header row or, for the last group, the
                            ' trailing blank row.
                            dgvProrrateo.Item(2, i).Value = FormatNumber(suma, OdbConnection.iDecimalesUnidades)
                            dgvProrrateo.Item(7, i).Value = FormatNumber(suml, OdbConnection.iDecimalesUnidades)
                            For k = iOrden To i - 1
                                ' Each detail row's share is its weight over the group total, and
                                ' its amount is that share times servicios2. For example, weights
                                ' 30 and 10 with servicios2 = 1000 give 0.75/750 and 0.25/250.
                                dgvProrrateo.Item(8, k).Value = FormatNumber(CDbl(dgvProrrateo.Item(7, k).Value / suml), OdbConnection.iDecimalesUnidades)
                                dgvProrrateo.Item(9, k).Value = FormatNumber(CDbl(dgvProrrateo.Item(8, k).Value * servicios2), OdbConnection.iDecimalesUnidades)
                                vpo += CDbl(dgvProrrateo.Item(8, k).Value)
                                vpt += CDbl(dgvProrrateo.Item(9, k).Value)
                            Next
                            ' Shares are summed after formatting, so rounding can leave vpo off 1.
                            ' With three rounded shares of 0.33, vpo is 0.99 and the last detail
                            ' row becomes 0.34. An excess is instead taken from the row two above
                            ' the separator.
                            If vpo < 1 Then
                                dgvProrrateo.Item(8, i - 1).Value = FormatNumber((CDbl(dgvProrrateo.Item(8, i - 1).Value) + (1 - vpo)), OdbConnection.iDecimalesUnidades)
                                vpo += (1 - vpo)
                            ElseIf vpo > 1 Then
                                dgvProrrateo.Item(8, i - 2).Value = FormatNumber((CDbl(dgvProrrateo.Item(8, i - 2).Value) - (vpo - 1)), OdbConnection.iDecimalesUnidades)
                                vpo -= (vpo - 1)
                            End If
                            ' The same rounding correction is made for the amounts, always on the
                            ' last detail row, so the column-9 values add up to servicios2.
                            If vpt < servicios2 Then
                                dgvProrrateo.Item(9, i - 1).Value = FormatNumber((CDbl(dgvProrrateo.Item(9, i - 1).Value) + (servicios2 - vpt)), OdbConnection.iDecimalesUnidades)
                            ElseIf vpt > servicios2 Then
                                dgvProrrateo.Item(9, i - 1).Value = FormatNumber((CDbl(dgvProrrateo.Item(9, i - 1).Value) - (vpt - servicios2)), OdbConnection.iDecimalesUnidades)
                            End If
                            ' After the adjustments the separator row shows the share total, which
                            ' is 1 once vpo has been corrected, and the full service amount.
                            dgvProrrateo.Item(8, i).Value = FormatNumber(vpo, OdbConnection.iDecimalesUnidades)
                            If vpt = servicios2 Then
                                dgvProrrateo.Item(9, i).Value = FormatNumber(vpt, OdbConnection.iDecimalesUnidades)
                            Else
                                dgvProrrateo.Item(9, i).Value = FormatNumber(servicios2, OdbConnection.iDecimalesUnidades)
                            End If
                            ' Loads servicios2 for the group that starts at this separator, using
                            ' its header code. The trailing blank row has no code to match, so the
                            ' value is left as it was.
                            For j = 0 To dgvServicios.RowCount - 1
                                If dgvProrrateo.Item(0, i).Value IsNot Nothing Then
                                    If dgvProrrateo.Item(0, i).Value.ToString.Trim = dgvServicios(0, j).Value.ToString.Trim Then
                                        servicios2 = CDbl(dgvServicios.Item(5, j).Value)
                                        Exit For
                                    End If
                                End If

                            Next
                            ' Clearing the accumulators is also what lets the next detail row be
                            ' recognised as the start of a new group.
                            suma = 0
                            suml = 0
                            vpo = 0
                            vpt = 0
                        End If
                    Else
                        ' iOrden marks the first detail row of the current group. A detail row
                        ' with zero weight keeps suml at 0, so it moves that start forward.
                        If suml = 0 Then
                            iOrden = i
                        End If
                        ' Column 2 (ident) and column 7 (weight) are summed per group for the
                        ' totals written on the separator row.
                        suma += CDbl(dgvProrrateo.Item(2, i).Value)
                        suml += CDbl(dgvProrrateo.Item(7, i).Value)
                    End If
                Next

            Else
                ' Reached when no plan row had positive units, cost and net, so nothing was added
                ' to the grid.
                MsgBox("No hay elementos para prorratear", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
            End If
            dgvProrrateo.PerformLayout()

            ' These UI changes come after the whole calculation inside the Try block, so they take
            ' effect only when no exception was raised earlier.
            PnlRango.Visible = False
            pnlMenu.Enabled = 1
            grbDocto.Enabled = 1
            grbProrra.Enabled = 1
        Catch ex As Exception
            ' Any failure, including the Substring, Parse and query errors noted above, ends here
            ' and only shows the exception message.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
