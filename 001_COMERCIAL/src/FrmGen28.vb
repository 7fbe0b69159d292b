''' <summary>
''' Lets the user pick production orders by order range, by date range or from a hand-built list,
''' and shows each matching plan line with its delivery progress. On load, the open top-level orders
''' are read once into dtOrdProd, using query text chosen by sTipoSistema, and numbered 1..n in
''' order sequence in id_auto. TsbBuscar opens the selection panel over that table, the radio
''' buttons decide which inputs are live, and TsbAceptar turns the choice into a comma list of ident
''' values. llenarGridMP then queries the plan lines for those idents and fills DtsReportes. The
''' CellPainting handler of dgvOrdProd draws the avance column of those rows as a colored bar.
''' </summary>
Public Class FrmGen28

    Private Const _ciTarget As Integer = 70
    Private iclsDevuelveDts As New CLSdevuelveDts
    Private IClsConfiguraControl As New CLSConfiguraControl
    Private ICLSLlenacontrol As New CLSLlenaControl
    ''' <summary>
    ''' Order list loaded once on Load and reused by every search; its id_auto column rises with
    ''' orden.
    ''' </summary>
    Private dtOrdProd As New DataTable
    ''' <summary>
    ''' Comma-separated ident values chosen in the selection panel, rebuilt on each accept.
    ''' </summary>
    Private idents As String = ""
    ''' <summary>
    ''' Plan lines returned for the chosen idents; only llenarGridMP fills and reads it.
    ''' </summary>
    Private dtComp As New DataTable
    ''' <summary>
    ''' Column positions of the report grid. CellPainting also uses them as indexes into the bound
    ''' row, so their order must follow the values passed to AddDataRow.
    ''' </summary>
    Private Enum Columns
        ordpro
        codigo
        producto
        proceso
        avance
        cantidad
        entregado
        estatus
    End Enum

    Private Sub FrmGen28_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        IClsConfiguraControl.InicializaForm(Me, "Proceso avance Órdenes de producción")
        ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "")
        tipoMovimiento = "Entrada"

        If sTipoSistema = "AdminPAQ" Then
            Dim DtOrdProd1 As New DataTable
            ' AdminPAQ, first source: still-open orders of type P whose linked document has
            ' CIDDOCUM02 = 2. The folio key is orden plus folio, then '->' and tipodoc, with '_'
            ' and the series only when a series exists; e.g. orden 15 with empty folio and series
            ' and tipodoc P gives 15->P.
            DtOrdProd1 = iclsDevuelveDts.DevuelveDTS("0 as id_auto, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.ident, d.cfecha as cfecha, pp.orden",
                                 "planea_produccion pp left join mgw10008 d on pp.orden = d.CFOLIO and nvl(pp.SERIEDOC, '') = nvl(d.CSERIEDO01, '')",
                                 "where pp.seccion=1 AND pp.padre='0' and pp.ent_prod >= 0 and pp.bcierrecos = .F. and d.CIDDOCUM02 = 2 and pp.tipodoc = 'P'",
                                 0).Tables(0)

            ' Second source: OP orders from transacciodocto. Its text date is cut by position as
            ' day (first two characters), month (characters 4-5) and year (last four), then
            ' rebuilt with DATE() so cfecha compares as a date.
            dtOrdProd = iclsDevuelveDts.DevuelveDTS("0 as id_auto, IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.ident, DATE(VAL(RIGHT(td.fecha,4)),VAL(SUBSTR(td.fecha,4,2)), VAL(LEFT(td.fecha,2))) as cfecha, pp.orden",
                                 "planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and nvl(pp.SERIEDOC, '') = nvl(td.serie, '')",
                                 "WHERE pp.seccion=1 AND pp.padre='0' and pp.ent_prod >= 0  and td.concep = 'OP' and pp.tipodoc = 'OP'",
                                 0).Tables(0)
            ' Both queries emit the same column names, so Merge appends the P rows to the OP rows
            ' column by column.
            dtOrdProd.Merge(DtOrdProd1)
            ' Both queries emit id_auto as 0. The merged rows are sorted by orden and renumbered
            ' 1..n in that order, because the folio range filter in TsbAceptar depends on id_auto
            ' rising with orden.
            dtOrdProd.DefaultView.Sort = "orden ASC"
            dtOrdProd = dtOrdProd.DefaultView.ToTable()
            For i As Integer = 0 To dtOrdProd.Rows.Count - 1
                dtOrdProd.Rows(i).Item("id_auto") = i + 1
            Next
        Else
            ' Other systems do the same in one statement: a UNION of both sources, CONVERT style
            ' 103 to read dd/mm/yyyy dates, and row_number over orden to give the 1..n id_auto.
            ' The UNION also drops rows repeated across both branches.
            dtOrdProd = iclsDevuelveDts.DevuelveDTS("row_number() OVER (ORDER BY orden) as id_auto, folio, ident, cfecha", "(
                                                    SELECT CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident, CONVERT(Date, d.cfecha, 103) as cfecha, pp.orden
                                                    From planea_produccion pp left join admDocumentos d on pp.orden = d.CFOLIO and isnull(pp.SERIEDOC, '') = isnull(d.CSERIEDOCUMENTO, '')
                                                    where pp.seccion=1 AND pp.padre='0' and pp.ent_prod>=0 and pp.bcierrecos=0 and d.CIDDOCUMENTODE = 2 and pp.tipodoc = 'P'
                                                    union
                                                    SELECT CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden,50)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident, CONVERT(Date, td.fecha, 103) as cfecha, pp.orden
                                                    From planea_produccion pp inner join transacciodocto td on pp.orden = td.folio and isnull(pp.SERIEDOC, '') = isnull(td.serie, '')
                                                    WHERE pp.seccion=1 AND pp.padre='0' and pp.ent_prod>=0 and td.concep = 'OP' and pp.tipodoc = 'OP'
                                                    ) op", "order by orden", 1).Tables(0)
        End If


    End Sub

    Private Sub TsbBuscar_Click(sender As Object, e As EventArgs) Handles tsbBuscar.Click
        Try

            ' Shows the selection panel and locks the menu and group box until Aceptar or Cancelar
            ' restores them.
            PnlRango.Location = New Point(7, 93)
            PnlRango.Visible = True
            pnlMenu.Enabled = False
            grbProrra.Enabled = False
            ' Both lists are cleared, so each search starts with all orders back in dgvFuente.
            dgvDestino.Rows.Clear()
            dgvFuente.Rows.Clear()
            If dtOrdProd.Rows.Count > 0 Then
                cmbFolioInicio.DataSource = dtOrdProd
                cmbFolioInicio.DisplayMember = "folio"
                cmbFolioInicio.ValueMember = "id_auto"
                ' The end combo gets its own copy. Two combos bound to the same DataTable share
                ' one CurrencyManager, so choosing a start order would also move the end combo.
                Dim dtOrdProdCopy As New DataTable
                dtOrdProdCopy = dtOrdProd.Copy
                cmbFolioFin.DataSource = dtOrdProdCopy
                cmbFolioFin.DisplayMember = "folio"
                cmbFolioFin.ValueMember = "id_auto"
                For i As Integer = 0 To dtOrdProd.Rows.Count - 1
                    ' Column 0 holds the folio text and column 1 the ident; the move buttons and
                    ' TsbAceptar read the ident from column 1.
                    dgvFuente.Rows.Add({dtOrdProd(i)("folio").ToString.Trim, dtOrdProd(i)("ident").ToString.Trim})
                Next
                dgvFuente.PerformLayout()
            Else
                ' With no orders, the panel closes again at once and the locked controls are
                ' re-enabled.
                ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existen Órdenes de producción con movimientos de entradas", 46)
                PnlRango.Visible = False
                pnlMenu.Enabled = True
                grbProrra.Enabled = True
                LblInfo.Focus()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TsbCancelarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbCancelarMovEnl.Click
        PnlRango.Visible = False
        pnlMenu.Enabled = True
        grbProrra.Enabled = True
    End Sub

    Private Sub TsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            Dim cadena As String = ""
            idents = ""
            If dtOrdProd.Rows.Count > 0 Then

                If rdbFolio.Checked Then
                    ' The order number is the text before the first '-', e.g. 15->OP_B gives 15.
                    Dim folioIni = cmbFolioInicio.Text.Substring(0, cmbFolioInicio.Text.IndexOf("-"))
                    Dim folioFin = cmbFolioFin.Text.Substring(0, cmbFolioFin.Text.IndexOf("-"))

                    ' Any Clave value from tblconceptostk (ident 3, ctipodoc 1000) is removed
                    ' before CInt compares start and end. If text other than digits remains, CInt
                    ' throws and the Catch shows the message.
                    folioIni = folioIni.Replace(iclsDevuelveDts.DevuelveValor("Clave", "tblconceptostk", "Where ident=3 and ctipodoc=1000", "S"), "")
                    folioFin = folioFin.Replace(iclsDevuelveDts.DevuelveValor("Clave", "tblconceptostk", "Where ident=3 and ctipodoc=1000", "S"), "")

                    If CInt(folioIni) > CInt(folioFin) Then
                        MsgBox("La orden de producción de inicio no debe ser mayor a la orden de producción final", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' The range is expressed by id_auto, the row's position in orden order; e.g.
                    ' start id 3 and end id 7 select the five rows numbered 3 to 7.
                    cadena += "id_auto >= " + cmbFolioInicio.SelectedValue.ToString.Trim + " And id_auto <=" + cmbFolioFin.SelectedValue.ToString.Trim

                ElseIf rdbFecha.Checked Then
                    ' Formatting as a short date and assigning back to Date drops the time of day.
                    ' Both bounds become midnight, so an order dated on the end day still matches.
                    Dim fechInit As Date = FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate)
                    Dim fechEnd As Date = FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate)

                    cadena = cadena & "cfecha >= " & fechInit & " And cfecha <= " & fechEnd & "'"

                    ' The date filter runs as LINQ over the in-memory rows. Each matching ident is
                    ' appended with a trailing comma, which is cut off after the loop.
                    For Each ids In dtOrdProd.AsEnumerable().Where(Function(valor) valor("cfecha") >= fechInit And valor("cfecha") <= fechEnd)
                        idents += ids("ident").ToString.Trim + ","
                    Next
                    If idents <> "" Then
                        idents = idents.Substring(0, idents.LastIndexOf(","))
                    End If
                End If

                If rdbFolio.Checked Then
                    If dgvFuente.Rows.Count = 0 Then
                        MsgBox("No existen elementos en la colección", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If

                    ' DataTable.Select evaluates the id_auto expression against the rows of
                    ' dtOrdProd.
                    Dim drDatos = dtOrdProd.Select(cadena)

                    If drDatos.Length > 0 Then
                        For Each drid In drDatos
                            idents += drid("ident").ToString.Trim + ","
                        Next
                        ' The trailing comma is stripped; e.g. 4,9,12, becomes 4,9,12.
                        idents = idents.Substring(0, idents.LastIndexOf(","))
                    End If

                Else
                    ' In date and free modes, the idents of every row in dgvDestino are appended
                    ' after any date matches, with a comma between the two parts when both exist.
                    If dgvDestino.Rows.Count > 0 Then
                        If idents <> "" Then idents += ","
                        For Each id As DataGridViewRow In dgvDestino.Rows
                            idents += id.Cells(1).Value.ToString.Trim + ","
                        Next
                        idents = idents.Substring(0, idents.LastIndexOf(","))
                    End If
                End If
                ' Earlier results are cleared first, so when no idents were chosen the report ends
                ' up empty.
                Me.DtsReportes.Clear()

                If idents <> "" Then
                    llenarGridMP(idents)
                End If
                ' The panel closes only on this path; the early exits above leave it open for a
                ' corrected choice.
                PnlRango.Visible = False
                pnlMenu.Enabled = True
                grbProrra.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Loads every section 1 or 2 plan line of the chosen orders and adds one report row per line
    ''' with its delivery percentage.
    ''' </summary>
    Private Sub llenarGridMP(ByVal idents As String)
        Try
            ' Keeps only non-empty, all-digit tokens before the list goes into the SQL IN clause;
            ' e.g. ' 12, 7,,x3' becomes '12,7'.
            idents = String.Join(",", idents.Split(","c).Select(Function(x) x.Trim).Where(Function(x) x <> "" AndAlso x.All(AddressOf Char.IsDigit)))

            If sTipoSistema = "AdminPAQ" Then
                ' Lines are matched by the composed folio key, not by ident. The subquery maps the
                ' chosen idents to their keys, so every section 1 or 2 row with the same order,
                ' series and type comes back, sorted by orden, folio, tipodoc and sufijo. The
                ' combined open/closed and active/inactive status has no alias and is read later
                ' by position 7.
                dtComp = iclsDevuelveDts.DevuelveDTS("m5.CIDPRODU01 as CIDPRODUCTO, m5.ccodigop01 as CCODIGOPRODUCTO, m5.cnombrep01 as CNOMBREPRODUCTO," &
                                                     "IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) ordprod," &
                                                     "pr.nombre proceso,pp.cantidad cantidad,pp.ent_prod entregas,IIF(bcierrecos=.F.,'ABIERTA','CERRADA') + '/' + IIF(BACTIVA=0,'ACTIVA','DESACTIVADA'),sufijo",
                                                     "planea_produccion pp inner join mgw10005 m5 on pp.idprodu01=m5.cidprodu01 inner join procesos pr on pp.proceso=pr.clave",
                                                     "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) in(select IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) from planea_produccion pp where pp.ident in(" + idents + ")) and pp.seccion between 1 and 2 order by orden,folio,tipodoc,sufijo",
                                                     0).Tables(0)
            Else
                ' Same query for the other system, using CASE instead of IIF and admProductos for
                ' product data.
                dtComp = iclsDevuelveDts.DevuelveDTS("m5.CIDPRODUCTO, m5.CCODIGOPRODUCTO, m5.CNOMBREPRODUCTO," &
                                                     "CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END ordprod," &
                                                     "pr.nombre proceso,pp.cantidad cantidad,pp.ent_prod entregas,CASE WHEN bcierrecos=0 THEN 'ABIERTA' ELSE 'CERRADA' END + '/' + CASE WHEN BACTIVA=0 THEN 'ACTIVA' ELSE 'DESACTIVADA' END,sufijo",
                                                     "planea_produccion pp inner join admProductos m5 on pp.idprodu01=m5.CIDPRODUCTO inner join procesos pr on pp.proceso=pr.clave",
                                                     "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END in(select CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END from planea_produccion pp where pp.ident in(" + idents + ")) and pp.seccion between 1 and 2  order by orden,folio,tipodoc,sufijo",
                                                     0).Tables(0)
            End If

            For i As Integer = 0 To dtComp.Rows.Count - 1
                Dim porcentaje As Double
                ' Entregas and cantidad arrive as text and are converted by late binding; e.g. 45
                ' delivered of 60 gives 45*100/60 = 75. A zero cantidad gives Infinity or NaN,
                ' which makes CInt below throw. The Catch then ends the loop, keeping the rows
                ' added so far.
                porcentaje = Math.Round(dtComp(i)("entregas").ToString.Trim * 100 / dtComp(i)("cantidad").ToString.Trim, 2)
                ' The sixth value passed to AddDataRow, porcentaje, is the number that
                ' CellPainting reads back through Columns.cantidad.
                Dim codprod = dtComp(i)("CCODIGOPRODUCTO").ToString.Trim
                ' The avance text reads like "75% de 60.00" (the company's unit decimals). The last argument reads like "45.000 /
                ' 60.0": the planned quantity has one decimal, no group separator and parentheses
                ' for negatives.
                Me.DtsReportes.Data.AddDataRow(dtComp(i)("ordprod"), codprod, dtComp(i)("CNOMBREPRODUCTO"), dtComp(i)("proceso"), CInt(porcentaje) & "% de " & FormatNumber(dtComp(i)("cantidad"), OdbConnection.iDecimalesUnidades), porcentaje, dtComp(i)("sufijo"), dtComp(i)(7), FormatNumber(dtComp(i)("entregas"), 3) & " / " & FormatNumber(dtComp(i)("cantidad"), 1, TriState.False, TriState.True, TriState.False))
            Next
            ' Makes dgvOrdProd redraw with the rows just added, which runs CellPainting for each
            ' avance cell.
            dgvOrdProd.Refresh()
            dgvOrdProd.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the current source row (folio, ident) to dgvDestino; the RowCount check skips an empty
    ''' list.
    ''' </summary>
    Private Sub BtnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            dgvDestino.Rows.Add({dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value})
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Copies every source row in order, then clears the source in one step.
    ''' </summary>
    Private Sub BtnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        For i As Integer = 0 To dgvFuente.RowCount - 1
            dgvDestino.Rows.Add({dgvFuente.Item(0, i).Value, dgvFuente.Item(1, i).Value})
        Next
        dgvFuente.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Returns the current chosen row to dgvFuente, the reverse of BtnAgregaUno.
    ''' </summary>
    Private Sub BtnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add({dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value})
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    Private Sub BtnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        For i As Integer = 0 To dgvDestino.RowCount - 1
            dgvFuente.Rows.Add({dgvDestino.Item(0, i).Value, dgvDestino.Item(1, i).Value})
        Next
        dgvDestino.Rows.Clear()
    End Sub

    Private Sub dgvOrdProd_Paint(sender As Object, e As PaintEventArgs) Handles dgvOrdProd.Paint
    End Sub

    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub dgvOrdProd_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvOrdProd.CellPainting
        Try
            ' Only data rows are handled, since the header row has index -1; of the remaining
            ' columns, only avance is custom painted.
            If e.RowIndex = -1 OrElse e.ColumnIndex < 3 Then Exit Sub
            If e.ColumnIndex <> Columns.avance Then Exit Sub
            ' Columns.cantidad equals 5, which reads the sixth value passed to AddDataRow: the
            ' rounded percentage, not the planned quantity.
            Dim DtRow As DtsReportes.DataRow = CType(dgvOrdProd.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' Handled = True suppresses the default cell painting, so only the bar drawn by
            ' PintaDegradado shows.
            e.Handled = True
            Dim colorBrush As Color
            ' Color by percentage: below 100 is yellow (e.g. 75), exactly 100 is green, and above
            ' 100 is red, when more was delivered than planned.
            If CInt(DtRow(Columns.cantidad)) < 100 Then
                colorBrush = Color.Yellow
            ElseIf DtRow(Columns.cantidad) = 100 Then
                colorBrush = Color.Green
            Else
                colorBrush = Color.Red
            End If
            clsBar.PintaDegradado(colorBrush, e, CInt(DtRow(Columns.cantidad)), "")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvOrdProd_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvOrdProd.RowPrePaint
    End Sub

    ''' <summary>
    ''' The radio state is set by hand so the three modes stay exclusive; folio mode enables only
    ''' the two folio combos.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click
        rdbFolio.Checked = True
        rdbFecha.Checked = False
        rdbLibre.Checked = False
        cmbFolioInicio.Enabled = True
        cmbFolioFin.Enabled = True
        dtpFechaI.Enabled = False
        dtpFechaF.Enabled = False

        dgvFuente.Enabled = False
        dgvDestino.Enabled = False
        btnAgregaUno.Enabled = False
        btnAgregaTodo.Enabled = False
        btnRegresaUno.Enabled = False
        btnRegresaTodo.Enabled = False
    End Sub

    ''' <summary>
    ''' Date mode enables only the two date pickers.
    ''' </summary>
    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click
        rdbFolio.Checked = False
        rdbFecha.Checked = True
        rdbLibre.Checked = False
        cmbFolioInicio.Enabled = False
        cmbFolioFin.Enabled = False
        dtpFechaI.Enabled = True
        dtpFechaF.Enabled = True

        dgvFuente.Enabled = False
        dgvDestino.Enabled = False
        btnAgregaUno.Enabled = False
        btnAgregaTodo.Enabled = False
        btnRegresaUno.Enabled = False
        btnRegresaTodo.Enabled = False

        ' The end date may not come before the start date. Raising MinDate above the current end
        ' value moves that value up to the start date.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    ''' <summary>
    ''' Free mode enables only the two lists and the move buttons; the contents of dgvDestino become
    ''' the selection.
    ''' </summary>
    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click
        rdbFolio.Checked = False
        rdbFecha.Checked = False
        rdbLibre.Checked = True
        cmbFolioInicio.Enabled = False
        cmbFolioFin.Enabled = False
        dtpFechaI.Enabled = False
        dtpFechaF.Enabled = False

        dgvFuente.Enabled = True
        dgvDestino.Enabled = True
        btnAgregaUno.Enabled = True
        btnAgregaTodo.Enabled = True
        btnRegresaUno.Enabled = True
        btnRegresaTodo.Enabled = True
    End Sub

    ''' <summary>
    ''' Choosing a start order sets the end combo to the same id_auto, so the default range is that
    ''' single order.
    ''' </summary>
    Private Sub cmbFolioInicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedIndexChanged
        If cmbFolioInicio.Items.Count > 0 Then
            Me.cmbFolioFin.SelectedValue = Me.cmbFolioInicio.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Disposes the form when its window handle is destroyed, unless disposal is already under way.
    ''' </summary>
    Private Sub FrmGen28_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged
        ' Keeps the end picker's lower bound equal to the start date whenever the start changes.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    Private Sub rdbFecha_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFecha.CheckedChanged
    End Sub
End Class
