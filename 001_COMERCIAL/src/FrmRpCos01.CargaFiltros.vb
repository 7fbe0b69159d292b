' Sets up the filters of a report form: it loads a default document concept, fills a source grid
' and a start-folio combo with top-level production plan rows, and switches which controls are
' enabled among three modes (folio combos, date pickers, grid picking). Load stores the concept id
' in sIdConcep, which llenarFiltros and the start-combo handler then use to restrict the 'P' rows.
' llenarFiltros leaves dtOrdProd as the grid's table, dtDestino as an empty copy of its schema,
' and a two-column copy bound to cmbFolioInicio. Picking a start folio refills cmbFolioFin, and
' the add buttons move rows from dtOrdProd into dtDestino.
Partial Public Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    Private Sub FrmRpCos01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ICLSConfiguraControl.InicializaForm(Me, "Reportes")
            PnlRango.Visible = 1 = 1
            ' Keeps the end date from being set before the start date as it stands at load time.
            dtpFechaF.MinDate = dtpFechaI.Value
            Dim dt As DataTable
            ' Only for the cost-elements summary title, group grb03 is disabled and the
            ' movement-cost option is forced on.
            If lblTitulo.Text = "Resumen elementos de costos" Then
                grb03.Enabled = 1 = 0
                rdbCostoMovimiento.Checked = 1 = 1
            End If
            ' Both branches read the same three values (concept code, name and id) from the
            ' concept table of the configured system, limited to concept document id 2.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dt = iCLSdevuelveDts.DevuelveDTS("ccodigoc01, cnombrec01, cidconce01", "mgw10006", "WHERE cidconce01=2", 0).Tables(0)
            Else
                dt = iCLSdevuelveDts.DevuelveDTS("CCODIGOCONCEPTO, CNOMBRECONCEPTO, CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", 0).Tables(0)
            End If
            ' Only the first returned row is used; if the query returns no rows, dt(0) throws, the
            ' catch shows the message and llenarFiltros is never reached, so the grids and combos
            ' are not filled.
            txtCodConcep.Text = dt(0)(0).ToString.Trim()
            txtDesConcep.Text = dt(0)(1).ToString.Trim()
            ' sIdConcep is a form field read later by every query that joins 'P' rows to their
            ' documents.
            sIdConcep = CInt(dt(0)(2).ToString.Trim())
            ' Unchecked, so the first fill lists only rows with bactiva = 1.
            chkInactivas.Checked = (1 = 0)
            llenarFiltros()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the source grid, the start-folio combo and an empty destination table from the
    ''' database, then resets the mode to Folio. Any rows already moved to dtDestino are discarded
    ''' because dtDestino is replaced by a fresh clone.
    ''' </summary>
    Private Sub llenarFiltros()
        Dim dtOrdProdN1 As New DataTable()
        Dim dtOrdProdN2 As New DataTable()
        Try
            Dim dtClonado As DataTable
            Dim sCondicion As String
            ' The checkbox switches between inactive rows (bactiva = 0) and active rows (bactiva =
            ' 1); the two sets are never listed together.
            If chkInactivas.Checked = True Then
                sCondicion = "bactiva=0"
            Else
                sCondicion = "bactiva=1"
            End If
            ' Both queries return folio, orden, tipodoc and ident for top-level (padre '0') rows
            ' of section 1: the 'P' set only where the row's movement belongs to a document of
            ' concept sIdConcep, the 'OP' set without that join. The folio text is orden and folio
            ' trimmed together, then '->' and the type, plus '_' and the series when one exists;
            ' for example orden 12, folio 'A', type 'P' and no series give '12A->P', and series
            ' 'S1' gives '12A->P_S1'.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtOrdProdN2 = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.orden,p.tipodoc,p.ident ident", "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " and " & sCondicion & " ORDER BY p.ident", 0).Tables(0)
                dtOrdProdN1 = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' and " & sCondicion & " ORDER BY p.ident", 0).Tables(0)
            Else
                ' Same columns as the AdminPAQ branch, but a NULL series also takes the no-series
                ' form, and each set is ordered by orden rather than ident.
                dtOrdProdN2 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident ident", "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " and " & sCondicion & " ORDER BY p.orden", 0).Tables(0)
                dtOrdProdN1 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' and " & sCondicion & " ORDER BY p.orden", 0).Tables(0)
            End If

            ' Appends the 'P' rows to the 'OP' rows, with columns lined up by name. Each set
            ' arrived ordered on its own, so the merged table is two runs, which the sort below
            ' turns into one sequence by orden.
            dtOrdProdN1.Merge(dtOrdProdN2)
            Dim dtOrdProdD As DataView
            dtOrdProdD = New DataView(dtOrdProdN1)
            dtOrdProdD.Sort = " orden ASC"
            ' dtOrdProd is the form-level table behind the source grid and the add-all button.
            dtOrdProd = dtOrdProdD.ToTable

            ' A separate copy for the start combo, so removing its columns below leaves dtOrdProd
            ' and the grid untouched.
            dtClonado = dtOrdProdD.ToTable
            ' Clone copies only the schema, so dtDestino starts empty with columns folio, orden,
            ' tipodoc, ident in that order; btnAgregaUno relies on this order when it adds values
            ' by position.
            dtDestino = dtOrdProd.Clone
            dgvDestino.Refresh()
            dgvFuente.Refresh()
            cmbFolioInicio.Refresh()
            cmbFolioFin.Refresh()

            cmbFolioInicio.ResetText()
            cmbFolioFin.ResetText()

            ' If Folio was already checked, its CheckedChanged does not fire, which is why the
            ' control state is also applied explicitly below.
            rdbFolio.Checked = 1 = 1
            rdbFecha.Checked = 1 = 0
            rdbLibre.Checked = 1 = 0

            ' This runs after the radio buttons are set and leaves Folio mode's state: only the two
            ' folio combos are enabled.
            estadoControl((1).Equals(1), (1).Equals(1), (1).Equals(0), (2).Equals(0), (3).Equals(0), (4).Equals(0), (5).Equals(0), (6).Equals(0), (7).Equals(0), (8).Equals(0))

            dgvFuente.DataSource = dtOrdProd
            ' Column 2 (tipodoc) is removed before column 1 (orden) so the second index still
            ' points at orden; the combo copy keeps only folio and ident.
            dtClonado.Columns.RemoveAt(2)
            dtClonado.Columns.RemoveAt(1)
            ' Display and value members are set before the data source, so when binding raises
            ' SelectedValueChanged, SelectedValue is already the ident number that the handler
            ' converts with CInt.
            cmbFolioInicio.ValueMember = "ident"
            cmbFolioInicio.DisplayMember = "folio"
            ' Binding selects the first row, which raises SelectedValueChanged and so fills
            ' cmbFolioFin for that start folio.
            cmbFolioInicio.DataSource = dtClonado


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables ten controls in fixed order: the two folio combos, the two date pickers,
    ''' the source and destination grids, then add-one, add-all, return-one and return-all. Each
    ''' caller passes ten Boolean expressions that evaluate to constants.
    ''' </summary>
    Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean, ByRef opc9 As Boolean, ByRef opc10 As Boolean)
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
    End Sub
    Private Sub rdbFolio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFolio.CheckedChanged
        If rdbFolio.Checked = True Then
            ' Evaluates to True for the two folio combos only; dates, grids and move buttons are
            ' disabled.
            estadoControl((1).Equals(1), (1).Equals(1), (3).Equals(0), (5).Equals(0), (6).Equals(0), (7).Equals(0), (8).Equals(0), (9).Equals(0), (10).Equals(1), (11).Equals(0))
        End If
    End Sub

    Private Sub rdbFecha_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFecha.CheckedChanged
        If rdbFecha.Checked = True Then
            ' Evaluates to True for the two date pickers only.
            estadoControl((3).Equals(1), (1).Equals(0), (1).Equals(1), (1).Equals(1), (6).Equals(1), (7).Equals(1), (8).Equals(1), (6).Equals(1), (11).Equals(0), (7).Equals(1))
        End If
    End Sub

    Private Sub rdbLibre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbLibre.CheckedChanged
        If rdbLibre.Checked = True Then
            ' Evaluates to False for the combos and date pickers and True for both grids and all
            ' four move buttons.
            estadoControl((11).Equals(0), (1).Equals(0), (2).Equals(1), (5).Equals(0), (1).Equals(1), (1).Equals(1), (1).Equals(1), (1).Equals(1), (1).Equals(1), (1).Equals(1))
        End If
    End Sub

    ''' <summary>
    ''' Each Click handler sets all three options itself, clearing the other two and checking the
    ''' clicked one, so one mode stays checked and its CheckedChanged handler applies the control
    ''' state.
    ''' </summary>
    Private Sub rdbLibre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbLibre.Click
        rdbFolio.Checked = (0).Equals(1)
        rdbFecha.Checked = (1).Equals(0)
        rdbLibre.Checked = (1).Equals(1)
    End Sub

    Private Sub rdbFecha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFecha.Click
        rdbFolio.Checked = (2).Equals(1)
        rdbLibre.Checked = (4).Equals(1)
        rdbFecha.Checked = (1).Equals(1)
    End Sub

    Private Sub rdbFolio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFolio.Click
        rdbFecha.Checked = (7).Equals(1)
        rdbLibre.Checked = (8).Equals(1)
        rdbFolio.Checked = (1).Equals(1)
    End Sub

    ''' <summary>
    ''' Refills cmbFolioFin with the folios whose ident is at or after the chosen start ident, under
    ''' the same 'P'/'OP' and concept rules as llenarFiltros; nothing happens while the start combo
    ''' has no items.
    ''' </summary>
    Private Sub cmbFolioInicio_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFolioInicio.SelectedValueChanged
        Try
            If cmbFolioInicio.Items.Count > 0 Then
                Dim dtN As New DataTable()
                Dim dtOrdProdN1 As New DataTable()
                Dim dtOrdProdN2 As New DataTable()
                Dim dtOrdProdD As DataView
                ' With no selection SelectedValue is Nothing and CInt gives 0, so the filter
                ' becomes ident >= 0.
                Dim iIdProducto As Integer = CInt(cmbFolioInicio.SelectedValue)
                ' Reads the checkbox directly instead of llenarFiltros's condition string; this
                ' branch fixes bactiva = 0 and the other bactiva = 1.
                If chkInactivas.Checked = True Then


                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtOrdProdN2 = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and p.ident>=" & iIdProducto & " and d.CIDCONCE01 = " & sIdConcep & " and bactiva = 0 ORDER BY p.ident", 0).Tables(0)
                        dtOrdProdN1 = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' and p.ident>=" & CStr(iIdProducto) & "and bactiva = 0  ORDER BY p.ident", 0).Tables(0)
                    Else
                        dtOrdProdN2 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and p.ident>=" & iIdProducto & " and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " and bactiva = 0 ORDER BY p.ident", 0).Tables(0)
                        dtOrdProdN1 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' and p.ident>=" & iIdProducto & " and bactiva = 0 ORDER BY p.ident", 0).Tables(0)
                    End If
                    ' In this branch the merged view is not sorted, so the end combo lists the
                    ' 'OP' rows by ident followed by the 'P' rows by ident.
                    dtOrdProdN1.Merge(dtOrdProdN2)
                    dtOrdProdD = New DataView(dtOrdProdN1)
                    dtN = dtOrdProdD.ToTable
                    cmbFolioFin.ValueMember = "ident"
                    cmbFolioFin.DisplayMember = "folio"
                    cmbFolioFin.DataSource = dtN
                Else

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Both AdminPAQ queries in this branch return folio, ident and orden
                        ' without tipodoc, which still covers the folio and ident the end combo
                        ' uses.
                        dtOrdProdN2 = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.ident,p.orden", "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and p.ident>=" & iIdProducto & " and d.CIDCONCE01 = " & sIdConcep & " and bactiva = 1 ORDER BY p.orden", 0).Tables(0)
                        dtOrdProdN1 = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.ident,p.orden", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' and p.ident>=" & CStr(iIdProducto) & " and " & "bactiva = 1 ORDER BY p.ident", 0).Tables(0)
                    Else
                        dtOrdProdN2 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and p.ident>=" & iIdProducto & " and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " and bactiva = 1 ORDER BY p.orden", 0).Tables(0)
                        dtOrdProdN1 = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' and p.ident>=" & iIdProducto & " and bactiva = 1 ORDER BY p.orden", 0).Tables(0)
                    End If
                    dtOrdProdN1.Merge(dtOrdProdN2)
                    dtOrdProdD = New DataView(dtOrdProdN1)
                    ' Unlike the inactive branch, the merged rows are ordered by orden, matching
                    ' the source grid.
                    dtOrdProdD.Sort = " orden ASC"
                    dtN = dtOrdProdD.ToTable
                    cmbFolioFin.ValueMember = "ident"
                    cmbFolioFin.DisplayMember = "folio"
                    cmbFolioFin.DataSource = dtN
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the grid's current row into dtDestino by column position (folio, orden, tipodoc,
    ''' ident), then deletes it from the source.
    ''' </summary>
    Private Sub btnAgregaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            dtDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(2, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(3, dgvFuente.CurrentRow.Index).Value)
            dgvDestino.DataSource = dtDestino
            ' Deleting through the bound DataRowView removes the row from dtOrdProd itself, the
            ' grid's data source, so the same row is not offered again.
            CType(dgvFuente.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
            dgvFuente.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Moves every remaining source row to the destination; dtDestino was cloned from dtOrdProd, so
    ''' the columns match and Merge can copy the rows straight in.
    ''' </summary>
    Private Sub btnAgregaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaTodo.Click
        Try
            dtDestino.Merge(dtOrdProd)
            dgvDestino.DataSource = dtDestino
            ' Clearing after the merge empties the source grid while it stays bound to the same
            ' table; only llenarFiltros refills it.
            dtOrdProd.Rows.Clear()
            dgvFuente.Refresh()
            dgvDestino.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
