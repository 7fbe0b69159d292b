''' <summary>
''' Builds a production-order explosion report and exports it to a new Excel workbook. The user
''' picks orders in one of three ways: a start and end folio, a date range, or free selection by
''' moving rows between a source grid and a destination grid. A checkbox switches the order queries
''' between bactiva=0 and bactiva=1 rows. On load the filters are filled, and picking a start folio
''' reloads the end-folio list. Generating the report turns the selection into a WHERE clause,
''' resolves it to order labels, loads a detail table and a per-product consolidated table with
''' stock figures into two grids, and exportarExcel writes both grids to a visible workbook; nearly
''' every query has an AdminPAQ form and a second form chosen by OdbConnection.sTipoSistema.
''' </summary>
Public Class FrmRptPnl01
    ''' <summary>
    ''' Helper instances shared by every handler: control setup, message display, DataTable and
    ''' single-value queries, and stock lookups.
    ''' </summary>
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iclsFuncionesTk As New ClsFuncionesTK
    ''' <summary>
    ''' Sets up the form and clears the status message, then fills the folio filters so both combos
    ''' and the source grid hold data before any button is used.
    ''' </summary>
    Private Sub FrmRptPnl01_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Reportes")
            Me.BackColor = SystemColors.Control
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 0)
            ' llenarFiltros assigns the start combo's DataSource, which raises
            ' cmbFolioInicio_SelectedIndexChanged, so the end combo is filled as part of this
            ' call.
            llenarFiltros()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the start-folio combo and the free-selection source grid from one query of top-level
    ''' orders (seccion=1, padre='0') whose tracking state is 21 or higher. Both grids are emptied
    ''' first, so rows already moved to the destination are dropped. When the query returns no rows
    ''' the grids stay empty and the combo keeps its previous list.
    ''' </summary>
    Private Sub llenarFiltros()
        Try

            Dim dtsFolio As DataTable
            Dim sVigentes As String
            ' Checked selects bactiva=0 rows and unchecked selects bactiva=1 rows; the same
            ' mapping is used when the report is generated.
            If chkActiva.Checked = True Then
                sVigentes = "bactiva=0"
                ' The AdminPAQ form builds the label with IIF, and the other form uses CASE, which
                ' also treats a NULL seriedoc as empty. Worked label: orden 12, folio "A", tipodoc
                ' "OP", seriedoc "X" gives STR(12)+"A" trimmed to "12A", then "12A->OP_X"; with an
                ' empty seriedoc it is "12A->OP".
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsFolio = iCLSdevuelveDts.DevuelveDTS(" IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio1,ident,orden,folio,planea_produccion.tipodoc", "planea_produccion INNER JOIN seguimiento ON (planea_produccion.orden=seguimiento.cfolio AND planea_produccion.tipodoc=seguimiento.tipodoc)", "WHERE seccion=1 AND padre='0' AND seguimiento.estado>=21 and " & sVigentes & " order by orden,folio,planea_produccion.tipodoc", 0).Tables(0)
                Else
                    dtsFolio = iCLSdevuelveDts.DevuelveDTS(" CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio1,ident,orden,folio,planea_produccion.tipodoc", "planea_produccion INNER JOIN seguimiento ON (planea_produccion.orden=seguimiento.cfolio AND planea_produccion.tipodoc=seguimiento.tipodoc)", "WHERE seccion=1 AND padre='0' AND seguimiento.estado>=21 and " & sVigentes & " order by orden,folio,planea_produccion.tipodoc", 0).Tables(0)
                End If
            Else
                sVigentes = "bactiva=1"
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsFolio = iCLSdevuelveDts.DevuelveDTS(" IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio1,ident,orden,folio,planea_produccion.tipodoc", "planea_produccion INNER JOIN seguimiento ON (planea_produccion.orden=seguimiento.cfolio AND planea_produccion.tipodoc=seguimiento.tipodoc)", "WHERE seccion=1 AND padre='0' AND seguimiento.estado>=21 and " & sVigentes & " order by orden,folio,planea_produccion.tipodoc", 0).Tables(0)
                Else
                    dtsFolio = iCLSdevuelveDts.DevuelveDTS(" CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio1,ident,orden,folio,planea_produccion.tipodoc", "planea_produccion INNER JOIN seguimiento ON (planea_produccion.orden=seguimiento.cfolio AND planea_produccion.tipodoc=seguimiento.tipodoc)", "WHERE seccion=1 AND padre='0' AND seguimiento.estado>=21 and " & sVigentes & " order by orden,folio,planea_produccion.tipodoc", 0).Tables(0)
                End If

            End If
            ' Both grids are cleared before the new rows are added, so an earlier free selection
            ' does not survive a change of the checkbox.
            dgvDestino.Rows.Clear()
            dgvFuente.Rows.Clear()
            If dtsFolio.Rows.Count > 0 Then
                ' Binding the table here also raises SelectedIndexChanged, which refills the end
                ' combo.
                cmbFolioInicio.DataSource = dtsFolio
                For i = 0 To dtsFolio.Rows.Count - 1 Step 1
                    ' Each source row holds the trimmed label (column 0) and the ident (column 1);
                    ' the report reads column 1 of the destination grid to build its ident list.
                    dgvFuente.Rows.Add({dtsFolio(i)(0).ToString.Trim, dtsFolio(i)(1)})
                Next
                dgvFuente.PerformLayout()
                dgvFuente.Refresh()
                ' Selecting the first entry makes sure the end combo is filled from the first
                ' order even when the binding left the index unchanged.
                cmbFolioInicio.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the current source row (label and ident) to the end of the destination grid. The guard
    ''' only checks that the source has rows, so it relies on the grid having a current row.
    ''' </summary>
    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            ' The row is added to the destination before being removed from the source, so the
            ' CurrentRow index used for both reads stays valid.
            dgvDestino.Rows.Add({dgvFuente(0, dgvFuente.CurrentRow.Index).Value, dgvFuente(1, dgvFuente.CurrentRow.Index).Value})
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Copies every source row to the destination in order, then clears the source in one step
    ''' instead of removing rows inside the loop, which would shift the indexes.
    ''' </summary>
    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        For i = 0 To dgvFuente.RowCount - 1 Step 1
            dgvDestino.Rows.Add({dgvFuente(0, i).Value, dgvFuente(1, i).Value})
        Next
        dgvFuente.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Reverse of btnAgregaUno: moves the current destination row back to the source grid.
    ''' </summary>
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add({dgvDestino(0, dgvDestino.CurrentRow.Index).Value, dgvDestino(1, dgvDestino.CurrentRow.Index).Value})
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Copies all destination rows back to the source, then clears the destination.
    ''' </summary>
    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        For i = 0 To dgvDestino.RowCount - 1 Step 1
            dgvFuente.Rows.Add({dgvDestino(0, i).Value, dgvDestino(1, i).Value})
        Next
        dgvDestino.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Refills the end-folio combo each time the start folio changes. The checkbox maps checked to
    ''' bactiva=0 and unchecked to either value, which is wider than the bactiva=1 used by
    ''' llenarFiltros and the report.
    ''' </summary>
    Private Sub cmbFolioInicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedIndexChanged
        Try

            Dim dtsFolio As DataTable
            If cmbFolioInicio.Items.Count > 0 Then
                ' The combo's displayed label is the input; only its order-number prefix is kept
                ' for the range filter.
                Dim sFolio As String = cmbFolioInicio.Text
                ' The label ("6601R01->OP") starts with the order number, its leading digits.
                sFolio = ClsFuncionesTK.NumeroDeOrden(sFolio)
                Dim sVigentes As String
                If chkActiva.Checked = True Then
                    sVigentes = "bactiva=0"
                Else
                    sVigentes = "(bactiva=1 or bactiva=0)"
                End If
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsFolio = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio,ident", "planea_produccion INNER JOIN seguimiento ON (planea_produccion.orden=seguimiento.cfolio AND planea_produccion.tipodoc=seguimiento.tipodoc)", "WHERE seccion=1 AND padre='0' AND seguimiento.estado>=21 and " & sVigentes & " ORDER BY orden,folio,planea_produccion.tipodoc", 0).Tables(0)
                Else
                    ' Only this branch limits the end list to orders at or above the start order;
                    ' the AdminPAQ branch lists every order.
                    dtsFolio = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ident", "planea_produccion INNER JOIN seguimiento ON (planea_produccion.orden=seguimiento.cfolio AND planea_produccion.tipodoc=seguimiento.tipodoc)", "WHERE seccion=1 AND padre='0' AND seguimiento.estado>=21 and " & sVigentes & " and orden>=" & FolioNumerico(sFolio) & " ORDER BY orden,folio,planea_produccion.tipodoc", 0).Tables(0)
                End If
                ' Binding and selecting the first entry makes the end folio default to the first
                ' order the query returned.
                cmbFolioFin.DataSource = dtsFolio
                cmbFolioFin.SelectedIndex = 0
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form from the toolbar's exit button.
    ''' </summary>
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Generates the report in three phases. It first builds an sCadena WHERE clause from the
    ''' chosen mode, then resolves that clause to the distinct order labels, and then queries the
    ''' detail and consolidated rows by those labels, fills the stock columns and exports to Excel.
    ''' Any exception in these phases ends up in the Catch and is shown as a message.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Try

            Dim sCadena As String = Nothing, sVigente As String
            ' Checked means bactiva=0 and unchecked means bactiva=1, matching llenarFiltros.
            If chkActiva.Checked = True Then
                sVigente = "bactiva=0"
            Else
                sVigente = "bactiva=1"
            End If
            ' In folio mode, a blank start or end combo stops generation with a message.
            If rdbFolio.Checked = True Then
                If cmbFolioInicio.Text = "" Or cmbFolioFin.Text = "" Then
                    MsgBox("No existen rango de folios")
                    Exit Sub
                Else
                    Dim sFolioIni, sFolioFin As String
                    sFolioIni = ClsFuncionesTK.NumeroDeOrden(cmbFolioInicio.Text)
                    sFolioFin = ClsFuncionesTK.NumeroDeOrden(cmbFolioFin.Text)
                    ' When start and end show the same label, the order is selected by the start
                    ' combo's SelectedValue alone, with no bactiva filter. Otherwise the range is
                    ' built on orden.
                    If cmbFolioInicio.Text = cmbFolioFin.Text Then
                        sCadena = "WHERE seccion<=2 AND ident=" & cmbFolioInicio.SelectedValue
                    Else
                        ' FolioNumerico throws FormatException unless the prefix is made only of
                        ' digits, so only a plain number reaches the SQL text; the Catch shows
                        ' that error.
                        sFolioIni = FolioNumerico(sFolioIni)
                        sFolioFin = FolioNumerico(sFolioFin)
                        ' Range by order number, for example orden 6601 to 6610 gives "orden>=6601
                        ' and orden<=6610", covering sections 1 and 2 of every order in between.
                        sCadena = "WHERE seccion<=2 and " & sVigente & " AND (orden>=" & sFolioIni & " and orden<=" & sFolioFin & ")"
                    End If
                End If
            Else
                ' In date mode, two ident ranges are found: one for 'OP' documents by transaction
                ' date and one for 'P' documents by document date. bmax flags that the OP range
                ' was found and bmin flags the P range; the combination decides the final filter.
                If rdbFecha.Checked = True Then
                    ' FormatDateTime returns short-date text, and assigning it back to a Date
                    ' drops the time of day from each picker value.
                    Dim dtpFechaIni As Date = FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate)
                    Dim dtpFechaFin As Date = FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate)
                    Dim sFolioMinOP As String = "0", sFolioMenosMinOP As String = "0", sFolioMaxRep As String = "0", sFolioMaxReporte As String = "0", bmin As Byte = 0, bmax As Byte = 0
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' In AdminPAQ, the OP rows are loaded unfiltered by date and filtered in
                        ' memory, comparing each fecha with the bounds rebuilt from dd/MM/yyyy
                        ' text.
                        Dim dtsMin As DataTable = iCLSdevuelveDts.DevuelveDTS("pp.ident, td.fecha", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep", "where td.concep = 'OP' and pp.seccion=1 AND pp.padre='0' and " & sVigente, 5).Tables(0)
                        ' The query has no ORDER BY, so first and last here follow the order in
                        ' which rows come back, not the lowest and highest ident.
                        Dim lstFolioOP = dtsMin.AsEnumerable.Where(Function(lFoliOP) CDate(lFoliOP("fecha")) >= CDate(dtpFechaIni.ToString("dd/MM/yyyy")) And CDate(lFoliOP("fecha")) <= CDate(dtpFechaFin.ToString("dd/MM/yyyy"))).Select(Function(lFoliOP) New With {.ident = lFoliOP.Field(Of Object)("ident")})
                        Dim contPr = lstFolioOP.Count
                        Dim cont As Integer = 1
                        If contPr > 0 Then
                            ' The first matching ident becomes the lower bound, and the ident at
                            ' position contPr becomes the upper bound.
                            For Each dato In lstFolioOP
                                If cont = 1 Then
                                    sFolioMinOP = dato.ident
                                ElseIf cont = contPr Then
                                    sFolioMenosMinOP = dato.ident
                                End If
                                cont += 1
                            Next
                            bmax = 1
                        End If
                        ' The P range in AdminPAQ comes from min and max ident over documents
                        ' joined on CIDDOCUM01, with the dates passed as date(year, month, day).
                        dtsMin = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join mgw10008 td on pp.orden = td.CIDDOCUM01", "where pp.tipodoc = 'P' and pp.seccion=1 AND pp.padre='0' and td.cfecha between date(" & dtpFechaIni.Year & ", " & dtpFechaIni.Month & ", " & dtpFechaIni.Day & ") and date(" & dtpFechaFin.Year & ", " & dtpFechaFin.Month & ", " & dtpFechaFin.Day & ") and " & sVigente, 0).Tables(0)
                        If dtsMin.Rows.Count > 0 Then
                            sFolioMaxRep = dtsMin(0)(0)
                            sFolioMaxReporte = dtsMin(0)(1)
                            bmin = 1
                        End If
                    Else
                        ' Outside AdminPAQ, min and max ident are computed in SQL. The transaction
                        ' date is converted with style 103 (dd/mm/yyyy) and compared with yyyyMMdd
                        ' literals.
                        Dim dtsMin As DataTable = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and pp.tipodoc = td.concep", "where td.concep = 'OP' and pp.seccion=1 AND pp.padre='0' and CONVERT(date,td.fecha,103) between '" & dtpFechaIni.ToString("yyyyMMdd") & "' and '" & dtpFechaFin.ToString("yyyyMMdd") & "' and " & sVigente, 0).Tables(0)
                        If dtsMin.Rows.Count > 0 Then
                            ' MIN and MAX return NULL when no row matches, so each bound falls
                            ' back to 0. bmax is set only when both bounds are positive.
                            If (dtsMin(0)(0) Is DBNull.Value) = False Then
                                sFolioMinOP = dtsMin(0)(0)
                            Else
                                sFolioMinOP = 0
                            End If
                            If (dtsMin(0)(1) Is DBNull.Value) = False Then
                                sFolioMenosMinOP = dtsMin(0)(1)
                            Else
                                sFolioMenosMinOP = 0
                            End If
                            ' Both OP bounds must be positive for the OP range to count.
                            If CInt(sFolioMinOP) > 0 And CInt(sFolioMenosMinOP) > 0 Then
                                bmax = 1
                            End If
                        End If
                        ' P documents are matched through admdocumentos by CIDDOCUMENTO, and their
                        ' cfecha is compared with yyyyMMdd literals.
                        dtsMin = iCLSdevuelveDts.DevuelveDTS("min(pp.ident)folmin,max(pp.ident)folmax", "planea_produccion pp inner join admdocumentos td on pp.orden = td.CIDDOCUMENTO", "where pp.tipodoc = 'P' and pp.seccion=1 AND pp.padre='0' and td.cfecha between '" & dtpFechaIni.ToString("yyyyMMdd") & "' and '" & dtpFechaFin.ToString("yyyyMMdd") & "' and " & sVigente, 0).Tables(0)
                        If (dtsMin(0)(0) Is DBNull.Value) = False Then
                            sFolioMaxRep = dtsMin(0)(0)
                        Else
                            sFolioMaxRep = 0
                        End If
                        If (dtsMin(0)(1) Is DBNull.Value) = False Then
                            sFolioMaxReporte = dtsMin(0)(1)
                        Else
                            sFolioMaxReporte = 0
                        End If
                        If CInt(sFolioMaxRep) > 0 And CInt(sFolioMaxReporte) > 0 Then
                            bmin = 1
                        End If
                    End If
                    ' If all four bounds are 0, neither document type had data in the dates, so
                    ' generation stops with a message.
                    If CInt(sFolioMinOP) = 0 And CInt(sFolioMenosMinOP) = 0 And (CInt(sFolioMaxRep) = 0 And CInt(sFolioMaxReporte) = 0) Then 'no se tiene información en este rango de fechas
                        MsgBox("No existe información con este rango de fecha intentelo nuevamente cambiando el rango de fechas", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                        Exit Sub
                    End If
                    ' When only one type has data, the filter uses that type's tipodoc and ident
                    ' range and does not add the bactiva filter.
                    If bmax = 1 And bmin = 0 Then
                        sCadena = "WHERE tipodoc='OP' AND (ident>=" & sFolioMinOP & " and ident<=" & sFolioMenosMinOP & ")"
                    ElseIf bmax = 0 And bmin = 1 Then
                        sCadena = "WHERE tipodoc='P' AND (ident>=" & sFolioMaxRep & " and ident<=" & sFolioMaxReporte & ")"
                    ElseIf bmax = 1 And bmin = 1 Then 'caso mixto
                        ' When both types have data, the OP and P ranges are merged into their
                        ' union. Example: OP 120–180 and P 100–150 give a start of 100 (smaller
                        ' and nonzero) and an end of 180 (larger), so the range is ident 100 to
                        ' 180 over sections up to 2.
                        If CInt(sFolioMinOP) > CInt(sFolioMaxRep) Then
                            If CInt(sFolioMaxRep) <> 0 Then
                                sFolioMinOP = sFolioMaxRep
                            End If
                        ElseIf CInt(sFolioMinOP) = 0 Then
                            sFolioMinOP = sFolioMaxRep
                        End If
                        If CInt(sFolioMenosMinOP) < CInt(sFolioMaxReporte) Then
                            sFolioMenosMinOP = sFolioMaxReporte
                        End If
                        ' The merged range is not limited by tipodoc, so any document whose ident
                        ' falls between the bounds is included.
                        sCadena = "WHERE seccion<=2 and " & sVigente & " AND ident>=" & sFolioMinOP & " and ident<=" & sFolioMenosMinOP
                    End If
                Else
                    ' In free selection, the destination grid's idents are joined into an IN list;
                    ' an empty destination stops generation with a message.
                    If rdbLibre.Checked = True Then
                        If dgvDestino.RowCount > 0 Then
                            Dim sFolioses As String = ""
                            For i = 0 To dgvDestino.RowCount - 1 Step 1
                                ' Example: idents 4 and 9 build "4,9,", and the trailing comma is
                                ' cut at its last index to give "4,9".
                                sFolioses += dgvDestino(1, i).Value.ToString & ","
                            Next
                            sFolioses = sFolioses.Substring(0, sFolioses.LastIndexOf(","))
                            sCadena = "WHERE seccion<=2 and " & sVigente & " AND ident in (" & sFolioses & ")"
                        Else
                            MsgBox("No existe ningún elemento seleccionado", vbExclamation)
                            Exit Sub
                        End If
                    End If
                End If

            End If
            ' Phase two turns the WHERE clause into the distinct order labels that phase three
            ' matches against.
            Dim dtsFolio As DataTable
            Dim keys As String = ""
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The select text begins with "distinc" in this form, where the other form has no
                ' DISTINCT.
                dtsFolio = iCLSdevuelveDts.DevuelveDTS("distinc IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio", "planea_produccion", sCadena & " ORDER BY orden,folio,planea_produccion.tipodoc", 0).Tables(0)
            Else
                dtsFolio = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio", "planea_produccion", sCadena & " ORDER BY orden,folio,planea_produccion.tipodoc", 0).Tables(0)
            End If
            ' Each label is quoted by TextoSql and appended with a comma. If no label is found,
            ' keys stays empty, LastIndexOf returns -1, and Substring throws; the Catch shows that
            ' error.
            For i = 0 To dtsFolio.Rows.Count - 1 Step 1
                keys += TextoSql(dtsFolio(i)(0).ToString.Trim) & ","
            Next
            keys = keys.Substring(0, keys.LastIndexOf(","))
            sCadena = ""
            Dim dtsDatos, dtsConsolidado As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Phase three matches rows on the same label expression rather than on the first
                ' clause, so it picks up every section of each selected order up to seccion 6, not
                ' only sections 1 and 2.
                sCadena = "WHERE IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) in (" & keys & ")"
                dtsDatos = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio,proceso,ccodigop01 Código,mgw10005.cnombrep01 Producto,cnombreu01 Unidad,cantidad Cantidad,reservado Reservado, salida_act as Consumido, cantidad-salida_act as Saldo", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01=mgw10005.cidprodu01 INNER JOIN mgw10026 ON planea_produccion.unidad=mgw10026.cidunidad", sCadena & " AND seccion<7 ORDER BY orden,ident", 0).Tables(0)
                ' The AdminPAQ consolidated query computes neto_req as quantity minus reserved
                ' minus ent_prod. Existence, Available, Max, Min and suggested purchase come back
                ' as zero placeholders that are filled per row below. The last column is the
                ' product id.
                dtsConsolidado = iCLSdevuelveDts.DevuelveDTS("ccodigop01 Código,mgw10005.cnombrep01 Producto,cnombreu01 Unidad,sum(cantidad) Cantidad, (sum(cantidad) - sum(reservado) - sum(ent_prod)) as neto_req, sum(reservado) Reservado,0 existencia,0 Disponible,0 Máximo,0 Minimo, 0 as compra_sugerida, cidprodu01", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01=mgw10005.cidprodu01 INNER JOIN mgw10026 ON planea_produccion.unidad=mgw10026.cidunidad", sCadena & " AND seccion<7 GROUP BY ccodigop01,mgw10005.cnombrep01,cnombreu01,Disponible,existencia,Máximo,Minimo,cidprodu01", 0).Tables(0)
            Else
                sCadena = "WHERE CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END in (" & keys & ")"
                dtsDatos = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,proceso,admProductos.CCODIGOPRODUCTO Código,admProductos.CNOMBREPRODUCTO Producto,CNOMBREUNIDAD Unidad,cantidad Cantidad,reservado Reservado, salida_act as Consumido, cantidad-salida_act as Saldo", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01=admProductos.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso ON planea_produccion.unidad=admUnidadesMedidaPeso.cidunidad", sCadena & " AND seccion<7 ORDER BY orden,ident", 0).Tables(0)
                ' This consolidated form computes neto_req as quantity minus salida_act, and uses
                ' 0.0 placeholders so the columns are typed as decimals.
                dtsConsolidado = iCLSdevuelveDts.DevuelveDTS("admProductos.CCODIGOPRODUCTO Código,admProductos.CNOMBREPRODUCTO Producto,CNOMBREUNIDAD Unidad,sum(cantidad) Cantidad, (sum(cantidad) - sum(salida_act)) as neto_req, sum(reservado) Reservado,0.0 existencia,0.0 Disponible,0.0 Máximo,0.0 Minimo, 0.0 as compra_sugerida, cidproducto", "planea_produccion INNER JOIN admProductos ON planea_produccion.idprodu01=admProductos.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso ON planea_produccion.unidad=admUnidadesMedidaPeso.cidunidad", sCadena & " AND seccion<7 GROUP BY admProductos.CCODIGOPRODUCTO,admProductos.CNOMBREPRODUCTO,CNOMBREUNIDAD,cidproducto", 0).Tables(0)
            End If
            ' Nothing is shown or exported when the detail query is empty.
            If dtsDatos.Rows.Count > 0 Then
                DgvReporte.DataSource = dtsDatos
                dgvConsolidado.DataSource = dtsConsolidado
                Dim existencia As Double, sCadenaAlma As String = Nothing, sCodProd, sMin, sMax As String
                Dim dtsalmacen As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Every warehouse id above 0 is listed, so stock is summed across all
                    ' warehouses.
                    dtsalmacen = iCLSdevuelveDts.DevuelveDTS("cidalmacen", "mgw10003", "WHERE cidalmacen>0", 0).Tables(0) 'se obtiene todos los almacenes
                Else
                    dtsalmacen = iCLSdevuelveDts.DevuelveDTS("cidalmacen", "admalmacenes", "WHERE cidalmacen>0", 0).Tables(0) 'se obtiene todos los almacenes
                End If
                For i = 0 To dtsalmacen.Rows.Count - 1 Step 1
                    sCadenaAlma += dtsalmacen(i)(0).ToString.Trim & ","
                Next
                sCadenaAlma = sCadenaAlma.Substring(0, sCadenaAlma.LastIndexOf(","))
                ' Example: warehouses 1, 2 and 5 produce "cidalmacen in(1,2,5)", which is passed
                ' as a filter text to ExistenciasAdmin.
                sCadenaAlma = "cidalmacen in(" & sCadenaAlma & ")"
                ' Column indexes in the consolidated table: 0 code, 4 neto_req, 5 reserved, 6
                ' existence, 7 available, 8 max, 9 min, 10 suggested purchase, 11 product id.
                For i = 0 To dgvConsolidado.RowCount - 1 Step 1
                    ' Stock and min/max are looked up by the product id, while the conversion
                    ' factor is looked up by the product code.
                    sCodProd = dtsConsolidado(i)(11).ToString.Trim
                    ' FormatNumber rounds to the configured unit decimals without group
                    ' separators, so the text converts back to a Double.
                    existencia = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(sCodProd, sCadenaAlma), OdbConnection.iDecimalesUnidades, TriState.True, vbFalse, vbFalse)
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sMin = iCLSdevuelveDts.DevuelveValor("cexisten01", "mgw10016", "WHERE cidprodu01=" & sCodProd, "S").Trim
                        sMax = iCLSdevuelveDts.DevuelveValor("cexisten02", "mgw10016", "WHERE cidprodu01=" & sCodProd, "S").Trim
                    Else
                        sMin = iCLSdevuelveDts.DevuelveValor("CEXISTENCIAMINBASE", "admMaximosMinimos", "WHERE cidproducto=" & sCodProd, "S").Trim
                        sMax = iCLSdevuelveDts.DevuelveValor("CEXISTENCIAMAXBASE", "admMaximosMinimos", "WHERE cidproducto=" & sCodProd, "S").Trim
                    End If
                    ' A value of "NULL" from DevuelveValor becomes "0.00" so the min and max
                    ' columns hold numbers.
                    If sMax = "NULL" Then
                        sMax = "0.00"
                    End If
                    If sMin = "NULL" Then
                        sMin = "0.00"
                    End If
                    ' A positive conversion factor divides stock into the report's unit, for
                    ' example 120 pieces / 12 = 10; a factor of 0 or less leaves the stock as is.
                    Dim factconv As Double = iCLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "where codigop=" & TextoSql(dtsConsolidado(i)(0).ToString), "I")
                    If factconv > 0 Then
                        dtsConsolidado(i)(6) = (existencia / factconv)
                    Else
                        dtsConsolidado(i)(6) = existencia
                    End If
                    ' Available = existence − reserved − neto_req. Example: 50 − 10 − 30 = 10.
                    dtsConsolidado(i)(7) = CDbl(dtsConsolidado(i)(6)) - CDbl(dtsConsolidado(i)(5)) - CDbl(dtsConsolidado(i)(4))
                    dtsConsolidado(i)(8) = sMax
                    dtsConsolidado(i)(9) = sMin
                    ' The suggested purchase comes from the query as 0, and these two checks only
                    ' ever set it to 0.
                    If dtsConsolidado(i)(9) = 0 And dtsConsolidado(i)(7) > 0 Then
                        dtsConsolidado(i)(10) = 0
                    End If
                    If dtsConsolidado(i)(9) > 0 And dtsConsolidado(i)(7) > dtsConsolidado(i)(9) Then 'solo se muestra diferente si min es > que cero
                        dtsConsolidado(i)(10) = 0
                    End If
                    ' With the suggestion still 0 and Available negative, the suggestion becomes
                    ' Min − Available. Example: Min 5 and Available −12 give 17.
                    If dtsConsolidado(i)(10) = 0 And dtsConsolidado(i)(7) < 0 Then
                        dtsConsolidado(i)(10) = CDbl(dtsConsolidado(i)(9)) - CDbl(dtsConsolidado(i)(7))
                    End If
                Next
                ' A new Excel instance and workbook are created. The worksheet object is replaced
                ' inside exportarExcel through its ByRef parameter.
                Dim excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
                Dim libro As Microsoft.Office.Interop.Excel.Workbook = excel.Workbooks.Add()
                Dim Hoja As Microsoft.Office.Interop.Excel.Worksheet = New Microsoft.Office.Interop.Excel.Worksheet
                Dim sNomHoja As String = ""
                ' An empty sheet name keeps the name Excel gives the new sheet.
                exportarExcel(libro, Hoja, sNomHoja)
                ' Excel is made visible only after both sections are written. The local references
                ' are then dropped, and the workbook stays open for the user.
                excel.Application.Visible = True
                Hoja = Nothing
                libro = Nothing
                excel = Nothing
            Else
                MsgBox("No hay información que mostrar")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the report to a new sheet added to the workbook. A title is written in row 2 and the
    ''' print date in row 3. From row 5 the detail grid is grouped by folio: each folio gets a
    ''' colored label row and a header row before its data rows. The consolidated grid follows two
    ''' rows below with its own title and header row. Errors are shown as a message and do not
    ''' propagate.
    ''' </summary>
    Private Sub exportarExcel(ByRef libro As Microsoft.Office.Interop.Excel.Workbook, ByRef Hoja As Microsoft.Office.Interop.Excel.Worksheet, ByRef sNomHoja As String)
        Try
            Dim col, columna As Integer
            ' The added sheet is returned through Hoja so the caller holds the sheet that was
            ' written.
            Hoja = libro.Worksheets.Add
            If sNomHoja <> "" Then Hoja.Name = sNomHoja
            col = 1
            Dim dec As String
            If OdbConnection.iDecimalesUnidades = 1 Then
                dec = "0.0"
            ElseIf OdbConnection.iDecimalesUnidades = 2 Then
                dec = "0.00"
            ElseIf OdbConnection.iDecimalesUnidades = 3 Then
                dec = "0.000"
            ElseIf OdbConnection.iDecimalesUnidades = 4 Then
                dec = "0.0000"
            Else
                dec = "0.00000"
            End If
            Dim renglon As Integer = 6
            ' The title is merged and centered across columns A to K.
            Hoja.Cells(2, 1) = "Reporte explosión de Órdenes de producción masiva      "
            With Hoja.Range("A2:K2")
                .MergeCells = True
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 10
                .Font.Bold = True
                .Font.ColorIndex = 0
                .Interior.Color = RGB(240, 150, 150)
            End With
            Hoja.Cells(3, 2) = "Fecha de impresión de Reporte:" & New String(ChrW(160), 1) & FormatDateTime(Now, DateFormat.ShortDate)
            ' Detail output starts at row 5.
            columna = 4 : renglon = 5
            Dim sKey As String = ""
            For i = 0 To DgvReporte.RowCount - 1 Step 1
                col = 1
                ' A new group starts whenever the folio in column 0 differs from the previous
                ' row's, so grouping relies on the ORDER BY keeping each folio's rows together.
                If sKey <> DgvReporte(0, i).Value Then
                    Hoja.Cells(renglon, col) = DgvReporte(0, i).Value
                    ' The label row is filled from column 1 to ColumnCount−1. Example: 9 detail
                    ' columns fill cells 1–8, matching the 8 data columns written below.
                    Hoja.Range(Hoja.Cells(renglon, col + (DgvReporte.ColumnCount - 2)), Hoja.Cells(renglon, col)).Interior.Color = ColorTranslator.ToWin32(Color.SteelBlue)
                    Hoja.Range(Hoja.Cells(renglon, col + (DgvReporte.ColumnCount - 4)), Hoja.Cells(renglon, col)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                    renglon += 1
                    ' The header row skips grid column 0 because the folio already appears in the
                    ' group's label row.
                    For ci As Integer = 1 To DgvReporte.ColumnCount - 1 Step 1
                        Hoja.Cells(renglon, ci) = DgvReporte.Columns(ci).HeaderText
                    Next
                    sKey = DgvReporte(0, i).Value
                    renglon = renglon + 1
                End If
                ' Grid columns 1 onward are written to sheet columns 1 onward, so each data row is
                ' shifted one column left of the grid.
                For cj As Integer = 0 To DgvReporte.ColumnCount - 2 Step 1
                    Hoja.Range(Hoja.Cells(renglon, col), Hoja.Cells(renglon, col)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, 46)
                    Hoja.Cells(renglon, col) = DgvReporte(cj + 1, i).Value
                    col = col + 1
                Next
                renglon = renglon + 1
            Next
            ' Two blank rows separate the detail from the consolidated section.
            renglon = renglon + 2
            col = 2
            Hoja.Cells(renglon, col) = "Consolidado"
            ' The consolidated title starts in column 2 and is merged across one cell per exported
            ' column.
            With Hoja.Range(Hoja.Cells(renglon, col + (dgvConsolidado.ColumnCount - 2)), Hoja.Cells(renglon, col))
                .MergeCells = True
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenterAcrossSelection
                .Font.Size = 12
                .Font.Bold = True
                .Font.ColorIndex = 2
                .Interior.Color = RGB(183, 82, 109)
            End With
            renglon = renglon + 1
            ' Headers and values stop at ColumnCount−2, which leaves out the last column, the
            ' product id.
            For ci As Integer = 0 To dgvConsolidado.ColumnCount - 2 Step 1
                Hoja.Cells(renglon, ci + 1) = dgvConsolidado.Columns(ci).HeaderText
            Next
            renglon = renglon + 1
            For f As Integer = 0 To dgvConsolidado.RowCount - 1 Step 1
                col = 1
                ' Each consolidated value is written with a thin border, one sheet column per grid
                ' column starting at column 1.
                For c As Integer = 0 To dgvConsolidado.ColumnCount - 2 Step 1
                    Hoja.Range(Hoja.Cells(renglon, col), Hoja.Cells(renglon, col)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, 16)
                    Hoja.Cells(renglon, col) = dgvConsolidado(c, f).Value
                    col = col + 1
                Next
                renglon = renglon + 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Wraps a value as an SQL string literal and doubles embedded quotes, so A'B becomes 'A''B'.
    ''' </summary>
    Private Function TextoSql(ByVal sValor As String) As String
        Return "'" & sValor.Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Accepts only a non-empty run of ASCII digits after trimming. For example, " 6601 " returns
    ''' "6601", while "66A1" or "" throw FormatException.
    ''' </summary>
    Private Function FolioNumerico(ByVal sFolio As String) As String
        Dim sValor As String = sFolio.Trim
        ' The digit check is what allows the value to be concatenated into an orden comparison
        ' without quotes.
        If sValor.Length = 0 OrElse Not sValor.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
            Throw New FormatException("Folio no válido: " & sFolio)
        End If
        Return sValor
    End Function
    ''' <summary>
    ''' Fills one cell with a color and draws a thin border around it. The three values are passed
    ''' to Color.FromArgb as red, green and blue in that order.
    ''' </summary>
    Private Sub pintaCell(ByRef ren1 As Integer, ByRef col1 As Integer, ByRef Hoja As Microsoft.Office.Interop.Excel.Worksheet, ByRef azul As Integer, ByRef rojo As Integer, ByRef verde As Integer)
        Hoja.Range(Hoja.Cells(ren1, col1), Hoja.Cells(ren1, col1)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(azul, rojo, verde))
        Hoja.Range(Hoja.Cells(ren1, col1), Hoja.Cells(ren1, col1)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, 15)
    End Sub

    ''' <summary>
    ''' Switches the filter mode based on the clicked button's Text: each mode enables only its own
    ''' controls and unchecks the other two buttons. The three Click handlers share the same text
    ''' dispatch.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click
        Try
            Dim rd As RadioButton = DirectCast(sender, RadioButton)
            ' The comparisons use the exact button captions, so changing a caption in the designer
            ' stops its mode from switching.
            If rd.Text = "Rango de folios" Then
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = False
                rdbLibre.Checked = False
            ElseIf rd.Text = "Rango por Fecha" Then
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = False
                rdbLibre.Checked = False
                dtpFechaF.MinDate = dtpFechaI.Value
            ElseIf rd.Text = "Selección libre" Then
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = False
                rdbFolio.Checked = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The ten flags map in order to the start combo, end combo, start date, end date, source grid,
    ''' destination grid, and the add-one, add-all, return-one and return-all buttons.
    ''' </summary>
    Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean, ByRef opc9 As Boolean, ByRef opc10 As Boolean)
        Try
            cmbFolioInicio.Enabled = opc1
            cmbFolioFin.Enabled = opc2
            dtpFechaI.Enabled = opc3
            dtpFechaF.Enabled = opc4
            dgvFuente.Enabled = opc5
            dgvDestino.Enabled = opc6
            btnAgregaUno.Enabled = opc7
            btnAgregaTodo.Enabled = opc8
            btnRegresaUno.Enabled = opc9
            btnRegresaTodo.Enabled = opc10
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mode switch as rdbFolio_Click, run when the date button is clicked.
    ''' </summary>
    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click
        Try
            Dim rd As RadioButton = DirectCast(sender, RadioButton)
            If rd.Text = "Rango de folios" Then
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = False
                rdbLibre.Checked = False
            ElseIf rd.Text = "Rango por Fecha" Then
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = False
                rdbLibre.Checked = False
            ElseIf rd.Text = "Selección libre" Then
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = False
                rdbFolio.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mode switch as rdbFolio_Click, run when the free-selection button is clicked.
    ''' </summary>
    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click
        Try
            Dim rd As RadioButton = DirectCast(sender, RadioButton)
            If rd.Text = "Rango de folios" Then
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = False
                rdbLibre.Checked = False
            ElseIf rd.Text = "Rango por Fecha" Then
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = False
                rdbLibre.Checked = False
            ElseIf rd.Text = "Selección libre" Then
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = False
                rdbFolio.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdbFolio_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolio.CheckedChanged
    End Sub

    Private Sub rdbFecha_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFecha.CheckedChanged
    End Sub

    Private Sub chkActiva_CheckedChanged(sender As Object, e As EventArgs) Handles chkActiva.CheckedChanged

    End Sub

    ''' <summary>
    ''' Switching between bactiva=0 and bactiva=1 reloads both filters and empties the
    ''' free-selection grids.
    ''' </summary>
    Private Sub chkActiva_Click(sender As Object, e As EventArgs) Handles chkActiva.Click
        llenarFiltros()
    End Sub

    ''' <summary>
    ''' Keeps the end date from being set before the start date.
    ''' </summary>
    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub
End Class
