' Fills the report form's production-order filters. On load the form is set up and llenarFiltros
' is called; it queries order folios and loads them into the start combo and the source grid, and
' choosing a start entry reloads the end combo with entries from that point on. Each query has two
' SQL forms chosen by OdbConnection.sTipoSistema: an IIF form run with ModoConexion.Visual for
' "AdminPAQ", and a CASE WHEN form otherwise. lblTitulo.Text picks the data: "General" reads
' transacciodocto rows below status 21, and any other title reads planea_produccion rows at status
' 21 or above. Every combo entry carries a Value string "orden,tipodoc" that the start handler
' parses back.
Imports ObviLio
Imports System.Data.Sql

Partial Class FrmRptIng24
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. Any exception from setup or from the filter load is caught
    ''' and shown only as its message, so the form still opens, possibly with empty filters.
    ''' </summary>
    Private Sub FrmRptIng24_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ICLSConfiguraControl.InicializaForm(Me, "Reportes")

            ' VB converts the Integer result to Boolean, so any nonzero iHis_CIERRE shows the
            ' range panel and zero hides it.
            PnlRango.Visible = If(clsVariablesGlobales.iHis_CIERRE <> 0, 1, 0)
            ' Keeps the end date from being set before the start date's value at load time; it is
            ' not updated here when the start date later changes.
            dtpFechaF.MinDate = dtpFechaI.Value

            ' Runs last so the filter controls are reset after InicializaForm has configured the
            ' form.
            llenarFiltros()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the folio lists for both filter modes: dtsFolioO holds the main query and dtsFolioP
    ''' an extra set that is merged into it, and the sorted result then fills cmbFolioInicio and
    ''' dgvFuente.
    ''' </summary>
    Private Sub llenarFiltros()
        ' All three start as empty tables, so in the "General" path dtsFolioP stays empty and the
        ' later Merge adds no rows.
        Dim dtsFolioO, dtsFolioP, dtsOrdenado As New DataTable
        Dim sSql As String = ""
        Try

            ' The "General" title lists OP documents from transacciodocto whose tracking status is
            ' below 21; every other title lists planea_produccion orders whose status is 21 or
            ' above.
            If lblTitulo.Text = "General" Then
                ' The display folio is the trimmed folio number, "->", and the concept, with "_"
                ' and the series added only when a series exists: folio 15, concep OP and serie A
                ' give "15->OP_A", and an empty serie gives "15->OP". The relleno columns are
                ' blank placeholders.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS("" &
                             "DISTINCT IIF (transacciodocto.serie='', RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep)), " &
                             "RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep))+'_'+RTRIM(LTRIM(transacciodocto.serie))) as folio, " &
                             "transacciodocto.iddocto as ident, " &
                             "transacciodocto.folio, '' as relleno1, '' as relleno2",
                                                     "transacciodocto INNER JOIN seguimiento " &
                                                    "ON transacciodocto.folio = seguimiento.cfolio and seguimiento.tipodoc = 'OP' " &
                                                    "INNER JOIN tblconceptostk " &
                                                    "ON seguimiento.estado = tblconceptostk.ident",
                                                     "WHERE transacciodocto.concep='OP' and seguimiento.estado < 21 " &
                                                     "order by transacciodocto.iddocto",
                                                     ModoConexion.Visual).Tables(0)
                Else
                    ' Same query in CASE WHEN form, which also treats a NULL serie as empty so no
                    ' "_" suffix is appended.
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS("" &
                             "DISTINCT CASE WHEN (transacciodocto.serie='' or transacciodocto.serie IS NULL) THEN RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep)) " &
                             "ELSE RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep))+'_'+RTRIM(LTRIM(transacciodocto.serie)) END as folio, " &
                             "transacciodocto.iddocto as ident, " &
                             "transacciodocto.folio, '' as relleno1,'' as relleno2",
                                                     "transacciodocto INNER JOIN seguimiento " &
                                                    "ON transacciodocto.folio = seguimiento.cfolio and seguimiento.tipodoc = 'OP' " &
                                                    "INNER JOIN tblconceptostk " &
                                                    "ON seguimiento.estado = tblconceptostk.ident",
                                                     "WHERE transacciodocto.concep='OP' and seguimiento.estado < 21 " &
                                                     "order by transacciodocto.iddocto",
                                                     ModoConexion.Servidor).Tables(0)
                End If
            Else

                ' Two sets are read here: dtsFolioP holds type P rows whose movement belongs to a
                ' document with concept sIdConcep, and dtsFolioO holds type OP rows. Both keep
                ' only top-level rows (padre '0') of seccion 1.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Uses the MGW10010 and MGW10008 tables for movements and documents; the inner
                    ' joins drop any P row whose movement or document is not found.
                    dtsFolioP = iCLSdevuelveDts.DevuelveDTS("" &
                              "DISTINCT IIF (p.seriedoc='', RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)), " &
                              "RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio, p.ident, p.orden, p.tipodoc,p.cidmovim01",
                                                      "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                      " ON s.estado = c.ident inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01",
                                                     "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'P' AND d.CIDCONCE01 = " & sIdConcep & " AND s.estado >= 21 ORDER BY p.ident",
                                                      ModoConexion.Visual).Tables(0)
                    ' OP rows need no movement join; BACTIVA = 0 is an extra filter on this set.
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS("" &
                             "DISTINCT IIF (p.seriedoc='', RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)), " &
                             "RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio, p.ident, p.orden, p.tipodoc,p.cidmovim01",
                                                     "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                     " ON s.estado = c.ident",
                                                     "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'OP' AND s.estado >= 21 and BACTIVA = 0 ORDER BY p.ident",
                                                     ModoConexion.Visual).Tables(0)
                Else
                    ' Same P query on the admMovimientos and admDocumentos tables, also requiring
                    ' p.BACTIVA = 0 and ordering by orden.
                    dtsFolioP = iCLSdevuelveDts.DevuelveDTS("" &
                               "DISTINCT CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) " &
                               "ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio, p.ident, p.orden, p.tipodoc, p.cidmovim01",
                                                      "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                      " ON s.estado = c.ident inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO",
                                                      "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'P' AND d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " AND s.estado >= 21 AND p.BACTIVA = 0 ORDER BY p.orden",
                                                      ModoConexion.Servidor).Tables(0)
                    ' The OP list is still read with ModoConexion.Visual, unlike the P list just
                    ' above it.
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS("" &
                              "DISTINCT CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) " &
                              "ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) " &
                              "END as folio, p.ident, p.orden, p.tipodoc,p.cidmovim01",
                                                   "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                      " ON s.estado = c.ident",
                                                   "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'OP' AND s.estado >= 21 AND p.BACTIVA = 0" &
                                                   " ORDER BY p.orden", ModoConexion.Visual).Tables(0)
                End If


            End If
            ' Appends the P rows to the OP rows, matching columns by name, so one table feeds both
            ' the combo and the grid.
            dtsFolioO.Merge(dtsFolioP)

            Dim dv As New DataView(dtsFolioO) ''Asignando el DataTable al DataView

            If lblTitulo.Text = "General" Then
                ' The "General" rows are ordered by their document id.
                dv.Sort = " ident ASC"

            Else
                ' Orders the merged P and OP rows by order number, since each set was ordered on
                ' its own before the merge.
                dv.Sort = " orden ASC"
            End If

            ' ToTable copies the rows in the view's sort order, so the indexed loop below reads
            ' them already sorted.
            dtsOrdenado = dv.ToTable()

            ' Clears all earlier entries before refilling, so calling llenarFiltros again does not
            ' duplicate folios.
            dgvDestino.Rows.Clear()
            dgvFuente.Rows.Clear()
            cmbFolioInicio.Items.Clear()
            cmbFolioFin.Items.Clear()
            cmbFolioInicio.ResetText()
            cmbFolioFin.ResetText()
            ' The Integer literals convert to Boolean: 0 unchecks folio and 1 checks date and
            ' libre.
            rdbFolio.Checked = 0
            rdbFecha.Checked = 1
            rdbLibre.Checked = 1
            ' Enables all ten filter controls; the argument order must follow estadoControl's
            ' parameter list.
            estadoControl(1, 1, 1, 1, 1, 1, 1, 1, 1, 1)

            If dtsOrdenado.Rows.Count > 0 Then
                ' Items are anonymous objects, so DisplayMember "Text" makes the combos show the
                ' trimmed order number rather than the object's ToString form.
                cmbFolioInicio.DisplayMember = "Text"
                cmbFolioFin.DisplayMember = "Text"
                For index As Integer = 0 To dtsOrdenado.Rows.Count - 1
                    ' Value joins orden and tipodoc with a comma, for example 120 and P give
                    ' "120,P"; cmbFolioInicio_SelectedValueChanged splits on that comma to read
                    ' the order number.
                    cmbFolioInicio.Items.Add(New With {.Text = dtsOrdenado(index)("orden").ToString.Trim, .Value = (dtsOrdenado(index)("orden") & ",") & dtsOrdenado(index)("tipodoc")})
                    ' The grid gets three cells per row in this order: order number, ident, and
                    ' type.
                    dgvFuente.Rows.Add(dtsOrdenado(index)("orden").ToString.Trim, dtsOrdenado(index)("ident"), dtsOrdenado(index)("tipodoc"))
                Next
                dgvFuente.PerformLayout()
                dgvFuente.Refresh()
                ' Selecting the first entry lets the handler for cmbFolioInicio build the end list
                ' from that folio onward.
                cmbFolioInicio.SelectedIndex = 0
            Else
                ' With no rows the start combo stays empty and no selection is made, so the end
                ' list is not rebuilt.
                MsgBox("No existen Órdenes de producción", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the enabled state of the two folio combos, the two date pickers, both grids and the
    ''' four move buttons, in that parameter order. The ByRef parameters are only read.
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
    ''' <summary>
    ''' Rebuilds cmbFolioFin so it offers only entries whose order or document id is at or after the
    ''' chosen start, then selects its first entry.
    ''' </summary>
    Private Sub cmbFolioInicio_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedValueChanged
        Try
            ' dtsFolioP stays empty in the "General" path, as it does in llenarFiltros.
            Dim dtsFolioO, dtsFolioP, dtsOrdenado As New DataTable

            Dim Texto As String
            Dim coma As Integer
            Dim StrIdPrimero As String

            ' Value is read by late binding on the anonymous item. If nothing is selected, the
            ' member access fails and the Catch shows the message.
            Texto = cmbFolioInicio.SelectedItem.Value
            ' With no comma, IndexOf returns -1 and Substring throws, which is reported through
            ' the Catch below.
            coma = Texto.IndexOf(",")
            ' Keeps only the part before the comma and sends it through CLng, so "120,P" yields
            ' "120". Text that is not numeric throws before any query runs.
            StrIdPrimero = CLng(Texto.Substring(0, coma)).ToString()

            ' These are the same queries as in llenarFiltros, with one extra filter: orden or
            ' iddocto must be >= StrIdPrimero. This keeps the end list from offering entries below
            ' the chosen start.
            If lblTitulo.Text = "General" Then

                ' Unlike llenarFiltros, the series here is appended inside the trim of
                ' concep+'_'+serie.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS(
                                "" &
                                 "DISTINCT IIF (transacciodocto.serie='', RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep)), " &
                                 "RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep+'_'+transacciodocto.serie))) as folio, " &
                                 "transacciodocto.iddocto as ident, " &
                                 "transacciodocto.folio, '' as relleno1, '' as relleno2",
                                                                       "transacciodocto INNER JOIN seguimiento " &
                                                                       "ON transacciodocto.folio = seguimiento.cfolio and seguimiento.tipodoc = 'OP' " &
                                                                       "INNER JOIN tblconceptostk " &
                                                                       "ON seguimiento.estado = tblconceptostk.ident",
                                                                        "WHERE transacciodocto.concep='OP' and seguimiento.estado < 21 and transacciodocto.iddocto >= " & StrIdPrimero & " order by transacciodocto.iddocto",
                                                                        ModoConexion.Visual).Tables(0)
                Else
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS(
                                "" &
                                 "DISTINCT CASE WHEN (transacciodocto.serie='' or transacciodocto.serie IS NULL) THEN RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep)) " &
                                 "ELSE RTRIM(LTRIM(STR(transacciodocto.folio))) + '->' + RTRIM(LTRIM(transacciodocto.concep+'_'+transacciodocto.serie)) END as folio, " &
                                 "transacciodocto.iddocto as ident, " &
                                 "transacciodocto.folio, '' as relleno1,'' as relleno2 ",
                                                                      "transacciodocto INNER JOIN seguimiento " &
                                                                      "ON transacciodocto.folio = seguimiento.cfolio and seguimiento.tipodoc = 'OP' " &
                                                                      "INNER JOIN tblconceptostk " &
                                                                      "ON seguimiento.estado = tblconceptostk.ident",
                                                                       "WHERE transacciodocto.concep='OP' and seguimiento.estado < 21 and transacciodocto.iddocto >= " & StrIdPrimero & " order by transacciodocto.iddocto",
                                                                       ModoConexion.Servidor).Tables(0)
                End If


            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Unlike the matching load query, none of the planea_produccion queries in
                    ' this handler filter on BACTIVA.
                    dtsFolioP = iCLSdevuelveDts.DevuelveDTS("" &
                            "DISTINCT IIF (p.seriedoc='', RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)), " &
                            "RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio, p.ident, p.orden, p.tipodoc, p.cidmovim01",
                                                       "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                      " ON s.estado = c.ident inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01",
                                                       "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'P' AND p.orden >= " & StrIdPrimero & " AND d.CIDCONCE01 = " & sIdConcep & " AND s.estado >= 21 ORDER BY p.ident",
                                                        ModoConexion.Visual).Tables(0)
                    ' The OP set uses the same lower bound on p.orden as the P set, so both parts
                    ' start at the chosen folio.
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS("" &
                               "DISTINCT IIF (p.seriedoc='', RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)), " &
                               "RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio, p.ident, p.orden, p.tipodoc, p.cidmovim01",
                                                     "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                     " ON s.estado = c.ident",
                                                     "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'OP' AND p.orden >= " & StrIdPrimero & " AND s.estado >= 21 ORDER BY p.ident",
                                                     ModoConexion.Visual).Tables(0)
                Else
                    ' This query is ordered by p.ident, while the matching load query orders by
                    ' p.orden; the final order comes from the view sort below.
                    dtsFolioP = iCLSdevuelveDts.DevuelveDTS("" &
                        "DISTINCT CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) " &
                        "ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio, p.ident, p.orden, p.tipodoc, p.cidmovim01",
                                                     "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                     " ON s.estado = c.ident inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO",
                                                     "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'P' AND p.orden >= " & StrIdPrimero & " AND d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " AND s.estado >= 21 ORDER BY p.ident",
                                                     ModoConexion.Servidor).Tables(0)
                    dtsFolioO = iCLSdevuelveDts.DevuelveDTS("" &
                        "DISTINCT CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) " &
                        "ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio, p.ident, p.orden, p.tipodoc, p.cidmovim01",
                                                      "planea_produccion p inner join seguimiento s on p.orden = s.cfolio INNER JOIN tblconceptostk c" &
                                                      " ON s.estado = c.ident",
                                                      "WHERE p.seccion=1 AND p.padre='0' AND p.tipodoc = 'OP' AND p.orden >= " & StrIdPrimero & " AND s.estado >= 21  ORDER BY p.ident",
                                                      ModoConexion.Visual).Tables(0)
                End If

            End If

            ' Appends the P rows to the OP rows by column name, as in llenarFiltros.
            dtsFolioO.Merge(dtsFolioP)

            Dim dv As New DataView(dtsFolioO) ''Asignando el DataTable al DataView
            ' The end list is always sorted by ident, whatever the title, while the start list is
            ' sorted by orden for titles other than "General".
            dv.Sort = " ident ASC"
            dtsOrdenado = dv.ToTable()

            ' Only the end combo is rebuilt; the start combo and the grids keep their contents.
            cmbFolioFin.Items.Clear()
            For index As Integer = 0 To dtsOrdenado.Rows.Count - 1
                ' Builds items in the same "orden,tipodoc" Value format as the start list, so both
                ' combos carry the same kind of item.
                cmbFolioFin.Items.Add(New With {.Text = dtsOrdenado(index)("orden").ToString.Trim, .Value = (dtsOrdenado(index)("orden") & ",") & dtsOrdenado(index)("tipodoc")})
            Next
            ' Picks the first entry, the lowest id at or after the start. If the queries returned
            ' no rows, this throws and the Catch shows the message.
            cmbFolioFin.SelectedIndex = 0
        Catch ex As Exception
            ' Errors from parsing the selection, the queries or the selection are all shown only
            ' as their message, and cmbFolioFin may be left cleared.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
