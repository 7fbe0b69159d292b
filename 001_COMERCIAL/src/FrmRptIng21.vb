' Builds a report of production orders and their label ranges (tblMarbetes) and opens it in a new
' Excel workbook. Orders are chosen by folio range, date range or free selection. On load the form
' reads a concept, keeps its id in sIdConcep, and calls llenarFiltros, which queries the P rows
' tied to that concept and the OP rows, merges and sorts them, and fills both the start-folio
' combo and the source grid. Picking a start folio fills the end-folio combo, and the three radio
' buttons call estadoControl so only the chosen mode's controls are enabled. tsbNuevo turns the
' mode into a WHERE condition, binds the detail and consolidated grids, and then calls
' exportarExcel, which reads those bound grids. Every query branches on OdbConnection.sTipoSistema
' between the AdminPAQ tables and the adm tables.
Imports System.Windows.Forms.DataVisualization.Charting.Chart
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Uri
Imports System.Type
Imports System.Threading.SynchronizationLockException
Imports System.Net.NetworkInformation.NetworkInterface
Imports System.Threading.ThreadPool
Imports System.Math
Imports System.Data.SqlClient
Imports System.IO.StreamWriter

Imports Excel = Microsoft.Office.Interop.Excel

Public Class FrmRptIng21
    Inherits System.Windows.Forms.Form
    'Clases para la configuración del grid y los combos
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iclsFuncionesTk As New ClsFuncionesTK
    ''' <summary>
    ''' Id of the selected concept, spliced into the P-row queries of llenarFiltros and
    ''' cmbFolioInicio_SelectedIndexChanged; it is set on load and by btnConcep_Click, and becomes 0
    ''' when the lookup returns an empty identifier.
    ''' </summary>
    Dim sIdConcep As Integer
    ''' <summary>
    ''' Takes the first concept row whose id is 2 and shows its code and name; if the query returns
    ''' no rows, dtCon(0) throws, the message box shows, and the filters are never filled.
    ''' </summary>
    Private Sub FrmRptIng21_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Reportes")
            Me.BackColor = Color.FromKnownColor(KnownColor.Control)
            Dim dtCon As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Both branches select code, name and id in the same order, so Item(0), Item(1)
                ' and Item(2) below mean the same thing in either system.
                dtCon = iCLSdevuelveDts.DevuelveDTS("ccodigoc01, cnombrec01, cidconce01", "mgw10006", "WHERE cidconce01=2", 0).Tables(0)
            Else
                dtCon = iCLSdevuelveDts.DevuelveDTS("CCODIGOCONCEPTO, CNOMBRECONCEPTO, CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", 0).Tables(0)
            End If

            txtCodConcep.Text = dtCon(0).Item(0).ToString.Trim
            txtDesConcep.Text = dtCon(0).Item(1).ToString.Trim
            ' The trimmed text is converted implicitly into the Integer field, so a non-numeric id
            ' would throw here and jump to the Catch.
            sIdConcep = dtCon(0).Item(2).ToString.Trim

            ' Must run after sIdConcep is set, because its P-row query filters on that id.
            llenarFiltros()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole selection state: it loads the candidate documents, empties both grids and
    ''' both combos, unchecks every mode and disables all mode controls, then refills the start
    ''' combo and the source grid.
    ''' </summary>
    Private Sub llenarFiltros()
        Dim dtDestino As New DataTable
        Dim dtDestinoOP As New DataTable
        Dim dtDestinoTotal As New DataTable

        Dim sActiva As String
        ' Checked keeps only rows with bactiva=0; unchecked accepts 0 or 1. The same rule is
        ' repeated in cmbFolioInicio_SelectedIndexChanged and tsbNuevo_Click.
        If chkActiva.Checked = True Then
            sActiva = "bactiva=0"
        Else
            sActiva = "(BACTIVA = 0 or BACTIVA=1)"
        End If

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' The display folio is the order number followed by pp.folio, then "->" and the
            ' tipodoc, plus "_" and the series when seriedoc is not empty. For example, orden 120,
            ' folio "B02", tipodoc P and series "A" give "120B02->P_A". P rows must also link
            ' through a movement and a document to concept sIdConcep, and both queries require
            ' seccion=1, padre='0' and estado >= 22.
            dtDestinoOP = iCLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio,pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident inner join MGW10010 m on pp.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE pp.seccion=1 AND pp.padre='0' AND " & sActiva & " AND pp.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " AND s.estado >= 22 ORDER BY orden,folio,pp.tipodoc", 0).Tables(0)
            ' The OP rows use the same joins without the movement and document tables, so they are
            ' not filtered by concept.
            dtDestino = iCLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio,pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'OP' AND s.estado >= 22 ORDER BY orden,pp.folio,pp.tipodoc", 0).Tables(0)
        Else
            ' The non-AdminPAQ branch uses CASE and also treats a NULL seriedoc like an empty one,
            ' whereas the IIF above tests only ''.
            dtDestinoOP = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident inner join admMovimientos m on pp.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " AND s.estado >= 22 ORDER BY orden,pp.folio,pp.tipodoc", 0).Tables(0)
            dtDestino = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'OP' AND s.estado >= 22 ORDER BY orden,pp.folio,pp.tipodoc", 0).Tables(0)
        End If
        ' dtDestinoOP holds the P rows and dtDestino the OP rows; Merge appends the P rows by
        ' matching column names. Each query was ordered separately, so the combined table must be
        ' sorted again.
        dtDestino.Merge(dtDestinoOP)

        Dim dv As New DataView(dtDestino)
        ' Sorting by orden first keeps the P and OP rows of one order next to each other in the
        ' combo and the grid.
        dv.Sort = "orden, folio, tipodoc ASC"
        dtDestinoTotal = dv.ToTable()

        ' Clearing both grids drops any earlier free selection, so changing the concept or the
        ' active filter always restarts the selection.
        dgvDestino.Rows.Clear()
        dgvFuente.Rows.Clear()
        cmbFolioInicio.Items.Clear()
        cmbFolioFin.Items.Clear()
        cmbFolioInicio.ResetText()
        cmbFolioFin.ResetText()

        rdbFolio.Checked = False
        rdbFecha.Checked = False
        rdbLibre.Checked = False
        ' All ten controls are disabled until the user clicks a mode.
        estadoControl(False, False, False, False, False, False, False, False, False, False)

        ' When the query returns nothing, both combos and the source grid stay empty; a folio
        ' report then stops at the empty-text check in tsbNuevo_Click.
        If dtDestinoTotal.Rows.Count > 0 Then
            cmbFolioInicio.DisplayMember = "Text"
            cmbFolioFin.DisplayMember = "Text"
            For i As Integer = 0 To dtDestinoTotal.Rows.Count - 1
                ' Each item is an anonymous object: Text is displayed and Value holds pp.ident.
                ' Code elsewhere reads SelectedItem.Value through late binding, because
                ' SelectedItem is typed Object.
                cmbFolioInicio.Items.Add(New With {.Text = dtDestinoTotal(i)(0).ToString.Trim, .Value = dtDestinoTotal(i)(1)})
                ' The grid keeps the same pair, and column 1 (the ident) is what the
                ' free-selection mode later puts into its IN list.
                dgvFuente.Rows.Add(dtDestinoTotal(i)(0).ToString.Trim, dtDestinoTotal(i)(1))
            Next
            dgvFuente.PerformLayout()
            dgvFuente.Refresh()
            ' Setting the index raises cmbFolioInicio_SelectedIndexChanged, which fills
            ' cmbFolioFin; this is how the end combo first gets its items.
            cmbFolioInicio.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Refills the end-folio combo with the same document set as llenarFiltros, limited to pp.ident
    ''' &gt;= the chosen start ident. The limit is on the ident, not on the item's position in the
    ''' sorted list.
    ''' </summary>
    Private Sub cmbFolioInicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedIndexChanged
        Try
            Dim dtDestinoMenor As New DataTable
            Dim dtDestinoMenorOP As New DataTable
            Dim dtDestinoMenorTotal As New DataTable

            ' If SelectedItem is Nothing, this throws and the Catch shows the message.
            Dim iInicio As Integer = cmbFolioInicio.SelectedItem.Value
            Dim sActiva As String
            If chkActiva.Checked = True Then
                sActiva = "bactiva=0"
            Else
                sActiva = "(BACTIVA = 0 or BACTIVA=1)"
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' These are the llenarFiltros queries with the added clause pp.ident >= iInicio.
                dtDestinoMenorOP = iCLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio,pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident inner join MGW10010 m on pp.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " AND s.estado >= 22 and pp.ident >= " & iInicio & " order by orden,pp.folio,pp.tipodoc", 0).Tables(0)
                dtDestinoMenor = iCLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio,pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'OP' AND s.estado >= 22 and pp.ident >= " & iInicio & " order by orden,pp.folio,pp.tipodoc", 0).Tables(0)
            Else
                dtDestinoMenorOP = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident inner join admMovimientos m on pp.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " AND s.estado >= 22 and pp.ident >= " & iInicio & " order by orden,pp.folio,pp.tipodoc", 0).Tables(0)
                dtDestinoMenor = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident,orden,pp.folio,pp.tipodoc", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident", "WHERE pp.seccion=1 AND pp.padre='0'  AND " & sActiva & " AND  pp.tipodoc = 'OP' AND s.estado >= 22 and pp.ident >= " & iInicio & " order by orden,pp.folio,pp.tipodoc", 0).Tables(0)
            End If

            ' The results are merged and re-sorted exactly as in llenarFiltros, so both combos
            ' show the same text format and order.
            dtDestinoMenor.Merge(dtDestinoMenorOP)

            Dim dv As New DataView(dtDestinoMenor)
            dv.Sort = "orden, folio, tipodoc ASC"
            dtDestinoMenorTotal = dv.ToTable()

            cmbFolioFin.Items.Clear()

            For i As Integer = 0 To dtDestinoMenorTotal.Rows.Count - 1
                cmbFolioFin.Items.Add(New With {.Text = dtDestinoMenorTotal(i)(0).ToString.Trim, .Value = dtDestinoMenorTotal(i)(1)})
            Next
            ' The chosen start row satisfies its own ident bound, so the list has at least one
            ' item unless the data changed between the two queries; an empty list would make this
            ' line throw into the Catch.
            cmbFolioFin.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        ' Disposes the form before closing it, which releases the form and its controls.
        MyBase.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the current source row into the destination grid. The row count guard avoids reading a
    ''' CurrentRow when the grid is empty.
    ''' </summary>
    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value)
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' The last index is taken before the loop, and the source is cleared only after every row has
    ''' been copied, so no index shifts during the copy.
    ''' </summary>
    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        Dim iRango As Integer = dgvFuente.RowCount - 1
        For i As Integer = 0 To iRango
            dgvDestino.Rows.Add(dgvFuente.Item(0, i).Value, dgvFuente.Item(1, i).Value)
        Next
        dgvFuente.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Mirror of btnAgregaUno_Click: moves the current destination row back to the source grid.
    ''' </summary>
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value)
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnAgregaTodo_Click: copies every destination row back, then clears the
    ''' destination grid.
    ''' </summary>
    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        Dim iRango As Integer = dgvDestino.RowCount - 1
        For i As Integer = 0 To iRango
            dgvFuente.Rows.Add(dgvDestino.Item(0, i).Value, dgvDestino.Item(1, i).Value)
        Next
        dgvDestino.Rows.Clear()
    End Sub

    ''' <summary>
    ''' The three radio click handlers share one body. Each picks the mode from the sender's
    ''' caption, so the captions must match these literals exactly, and the clicked button's own
    ''' Checked state comes from the click itself.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click
        Try
            Dim cbos As RadioButton = CType(sender, RadioButton)

            If cbos.Text = "Rango de folios" Then
                ' Folio mode enables only the start and end combos.
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = False
                rdbLibre.Checked = False

            ElseIf cbos.Text = "Rango por Fecha" Then
                ' Date mode enables only the two date pickers.
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = False
                rdbLibre.Checked = False

            ElseIf cbos.Text = "Selección libre" Then
                ' Free mode enables both grids and the four move buttons, leaving the combos and
                ' pickers disabled.
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = False
                rdbFolio.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same body as rdbFolio_Click; the branch depends on the sender's caption, not on which
    ''' handler runs.
    ''' </summary>
    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click
        Try
            Dim cbos As RadioButton = CType(sender, RadioButton)

            If cbos.Text = "Rango de folios" Then
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = False
                rdbLibre.Checked = False

            ElseIf cbos.Text = "Rango por Fecha" Then
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = False
                rdbLibre.Checked = False

            ElseIf cbos.Text = "Selección libre" Then
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = False
                rdbFolio.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same body as rdbFolio_Click, for the free-selection button.
    ''' </summary>
    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click
        Try
            Dim cbos As RadioButton = CType(sender, RadioButton)
            If cbos.Text = "Rango de folios" Then
                estadoControl(True, True, False, False, False, False, False, False, False, False)
                rdbFecha.Checked = False
                rdbLibre.Checked = False

            ElseIf cbos.Text = "Rango por Fecha" Then
                estadoControl(False, False, True, True, False, False, False, False, False, False)
                rdbFolio.Checked = False
                rdbLibre.Checked = False
            ElseIf cbos.Text = "Selección libre" Then
                estadoControl(False, False, False, False, True, True, True, True, True, True)
                rdbFecha.Checked = False
                rdbFolio.Checked = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Flags apply in a fixed order: start combo, end combo, start date, end date, source grid,
    ''' destination grid, add-one, add-all, return-one, return-all.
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
    ''' Builds sCondicion from the checked mode, runs the detail and consolidated queries with it,
    ''' binds both grids, and exports them to Excel. If no mode is checked, sCondicion stays
    ''' Nothing, and the text passed as the condition is only the order by or group by clause.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Try
            Dim sCondicion As String = Nothing
            Dim dtMarbetes As DataTable
            Dim dtProc As DataTable
            Dim sActiva As String
            If chkActiva.Checked = True Then
                sActiva = "bactiva=0"
            Else
                sActiva = "(BACTIVA = 0 or BACTIVA=1)"
            End If
            If rdbFolio.Checked Then
                ' An empty text in either combo stops the report before any query runs.
                If cmbFolioInicio.Text = "" Or cmbFolioFin.Text = "" Then
                    MsgBox("No existen rango de folios")
                    Exit Sub
                End If

                Dim sFolIni As String = cmbFolioInicio.Text
                Dim sFolFin As String = cmbFolioFin.Text

                ' The folio text ("6601R01->OP") starts with the order number, its leading digits.
                sFolIni = ClsFuncionesTK.NumeroDeOrden(sFolIni)

                sFolFin = ClsFuncionesTK.NumeroDeOrden(sFolFin)

                ' When start and end are the same item, the filter uses that single ident.
                ' Otherwise it takes every document whose pp.orden lies between the two order
                ' numbers, both P and OP.
                If cmbFolioInicio.SelectedItem.Value = cmbFolioFin.SelectedItem.Value Then
                    sCondicion = "WHERE " & sActiva & " and ident=" & cmbFolioInicio.SelectedItem.Value
                Else
                    ' Compares the order numbers, so a folio with letters such as
                    ' 8832Q02-000000002->OP falls in the range by its number 8832.
                    sCondicion = "WHERE " & sActiva & " AND (pp.orden>=" & sFolIni & " and pp.orden<=" & sFolFin & ")"
                End If

            ElseIf rdbFecha.Checked Then
                ' FormatDateTime returns short-date text, and assigning it back to Date drops the
                ' time of day. For example, a picker at 14:30 becomes that date at midnight.
                Dim Fecha01 As Date = FormatDateTime(dtpFechaI.Value, DateFormat.ShortDate)
                Dim Fecha02 As Date = FormatDateTime(dtpFechaF.Value, DateFormat.ShortDate)

                Dim dtDestinoMenor As New DataTable
                Dim dtDestinoMayor As New DataTable
                Dim dtDestinoMenorTotal As New DataTable

                ' Both bounds start at "0", and "0" for both means no match.
                Dim sMenor As String = "0"
                Dim sMayor As String = "0"

                'Selecciono el menor folio entre las fechas
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Finds the smallest and largest document ident in the date window. The
                    ' AdminPAQ branch passes the dates as dd/MM/yyyy text, while the other branch
                    ' converts td.fecha with style 103 and compares it against yyyyMMdd literals.
                    dtDestinoMenor = iCLSdevuelveDts.DevuelveDTS("min(pp.ident) as folmin, max(pp.ident) as folmax", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident inner join transacciodocto td ON td.folio = pp.orden", "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 and td.fecha between '" & Fecha01.ToString("dd/MM/yyyy") & "' and '" & Fecha02.ToString("dd/MM/yyyy") & "'", 0).Tables(0)
                Else
                    dtDestinoMenor = iCLSdevuelveDts.DevuelveDTS("min(pp.ident) as folmin, max(pp.ident) as folmax", "planea_produccion pp inner join seguimiento s on pp.orden = s.cfolio and pp.SERIEDOC = s.SERIE INNER JOIN tblconceptostk ON s.estado = tblconceptostk.ident inner join transacciodocto td ON td.folio = pp.orden", "WHERE pp.seccion=1 AND pp.padre='0' AND s.estado >= 22 and CONVERT(date,td.fecha,103) between '" & Fecha01.ToString("yyyyMMdd") & "' and '" & Fecha02.ToString("yyyyMMdd") & "'", 0).Tables(0)
                End If

                ' MIN and MAX return one row even when nothing matches; their NULLs are mapped to
                ' 0 here.
                If dtDestinoMenor.Rows.Count > 0 Then
                    If dtDestinoMenor(0)(0) Is DBNull.Value Then
                        sMenor = 0
                    Else
                        sMenor = dtDestinoMenor(0)(0)
                    End If

                    If dtDestinoMenor(0)(1) Is DBNull.Value Then
                        sMayor = 0
                    Else
                        sMayor = dtDestinoMenor(0)(1)
                    End If
                End If

                ' The condition covers every ident from the minimum to the maximum. For example,
                ' if the window yields 120 and 150, the filter becomes pp.ident >= 120 and
                ' pp.ident <= 150. The active filter is applied only at this step, not in the date
                ' query.
                If CInt(sMenor) = 0 And CInt(sMayor) = 0 Then
                    MsgBox("No existe información con este rango de fecha intentelo nuevamente cambiando el rango de fechas", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
                    Exit Sub
                Else
                    sCondicion = "WHERE " & sActiva & " and  pp.ident >= " & sMenor & " and pp.ident <= " & sMayor
                End If

            ElseIf rdbLibre.Checked Then
                ' Joins the idents from column 1 of the destination grid. For example, 15 and 22
                ' give "15,22,", and the trailing comma is cut to build pp.ident in (15,22).
                If dgvDestino.RowCount > 0 Then
                    Dim sFolios As String = ""
                    For frases As Integer = 0 To dgvDestino.RowCount - 1
                        sFolios &= dgvDestino.Item(1, frases).Value.ToString() & ","
                    Next
                    sFolios = sFolios.Substring(0, sFolios.LastIndexOf(","))
                    sCondicion = "WHERE " & sActiva & " and pp.ident in (" & sFolios & ")"
                Else
                    MsgBox("No existe ningún elemento seleccionado")
                    Exit Sub
                End If
            End If

            ' The detail query returns one row per label record, joined to its document and
            ' product. The total to produce is pp.producir, or pp.cantidad when producir is 0.
            ' Ordering by ident and then label id keeps each document's rows together, which
            ' exportarExcel needs in order to open one block per document.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtMarbetes = iCLSdevuelveDts.DevuelveDTS("m.id as Id_marbete, pp.ident as ciddocumento, IIF(pp.seriedoc='', RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)), RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as ccodigodocumento, p.ccodigop01 as ccodigoproducto, p.cnombrep01 as cnombreproducto, IIF(pp.producir = 0, pp.cantidad, pp.producir) as ctotalproducir, m.marb_ini as cmarbeteinicio, m.marb_fin as cmarbetefin, m.marb_total as ctotalmarbete, m.observac as cobservaciones", "planea_produccion pp inner join MGW10005 p on pp.idprodu01 = p.cidprodu01 inner join tblMarbetes m on pp.ident = m.Id_docto", sCondicion & " order by pp.ident, m.id", 0).Tables(0)
                dtProc = iCLSdevuelveDts.DevuelveDTS("p.ccodigop01 as ccodigoproducto, p.cnombrep01 as cnombreproducto, IIF(pp.producir = 0, pp.cantidad, pp.producir) as ctotalproducir, sum(m.marb_total) as ctotalmarbete", "planea_produccion pp inner join MGW10005 p on pp.idprodu01 = p.cidprodu01 inner join tblMarbetes m on pp.ident = m.Id_docto", sCondicion & " group by p.ccodigop01, p.cnombrep01 order by p.ccodigop01", 0).Tables(0)
            Else
                dtMarbetes = iCLSdevuelveDts.DevuelveDTS("m.id as Id_marbete, pp.ident as ciddocumento, CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as ccodigodocumento, p.CCODIGOPRODUCTO as ccodigoproducto, p.CNOMBREPRODUCTO as cnombreproducto, case when pp.producir = 0 then pp.cantidad else pp.producir end as ctotalproducir, m.marb_ini as cmarbeteinicio, m.marb_fin as cmarbetefin, m.marb_total as ctotalmarbete, m.observac as cobservaciones", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO inner join tblMarbetes m on pp.ident = m.Id_docto", sCondicion & " order by pp.ident, m.id", 0).Tables(0)
                ' Labels are summed per document in the subquery before the join. Joining the raw
                ' tblMarbetes instead would repeat a document's production total once for each of
                ' its label rows, and the sum per product would grow with every label.
                dtProc = iCLSdevuelveDts.DevuelveDTS("p.CCODIGOPRODUCTO as ccodigoproducto, p.CNOMBREPRODUCTO as cnombreproducto, sum(case when pp.producir = 0 then pp.cantidad else pp.producir end) as ctotalproducir, sum(m.marb_total) as ctotalmarbete", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO inner join (select Id_docto, sum(marb_total) as marb_total from tblMarbetes group by Id_docto) m on pp.ident = m.Id_docto", sCondicion & " group by p.CCODIGOPRODUCTO, p.CNOMBREPRODUCTO order by p.CCODIGOPRODUCTO", 0).Tables(0)
            End If

            'Llenar el data
            If dtMarbetes.Rows.Count > 0 Then
                ' The header indexes below depend on the SELECT order. Columns 0 and 1 (Id_marbete
                ' and ciddocumento) keep their raw names, and the export skips them.
                DgvReporte.DataSource = dtMarbetes
                dgvConsolidado.DataSource = dtProc
                DgvReporte.Columns(2).HeaderText = "Orden de Producción"
                DgvReporte.Columns(3).HeaderText = "Código del Producto"
                DgvReporte.Columns(4).HeaderText = "Descripción del Producto"
                DgvReporte.Columns(5).HeaderText = "Total Producir"
                DgvReporte.Columns(6).HeaderText = "Marbete desde"
                DgvReporte.Columns(7).HeaderText = "Marbete hasta"
                DgvReporte.Columns(8).HeaderText = "Total Marbetes"
                DgvReporte.Columns(9).HeaderText = "Observaciones"

                dgvConsolidado.Columns(0).HeaderText = "Código del Producto"
                dgvConsolidado.Columns(1).HeaderText = "Descripción del Producto"
                dgvConsolidado.Columns(2).HeaderText = "Total Producir"
                dgvConsolidado.Columns(3).HeaderText = "Total Marbetes"

                ''Para exportar a Excel
                Dim _Excel_ As New Excel.Application
                ' The new Worksheet here is replaced inside exportarExcel through the ByRef
                ' parameter by a sheet added to this workbook.
                Dim libro As Excel.Workbook = _Excel_.Workbooks.Add
                Dim Hoja As Excel.Worksheet = New Excel.Worksheet
                Dim sNomHoja As String = ""

                ' sNomHoja is empty, so the added sheet keeps the name Excel gives it.
                exportarExcel(libro, Hoja, sNomHoja)
                ' Excel is shown only after the sheet is filled. Setting the variables to Nothing
                ' drops the .NET references and leaves the workbook open for the user.
                _Excel_.Application.Visible = True
                Hoja = Nothing
                libro = Nothing
                _Excel_ = Nothing
            Else
                MsgBox("No hay información que mostrar")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads DgvReporte and dgvConsolidado, so it must run after both are bound. It writes a title,
    ''' then one block per document (a shaded code row, a heading row and the label rows), then a
    ''' Consolidado section with the per-product totals.
    ''' </summary>
    Private Sub exportarExcel(ByRef libro As Excel.Workbook, ByRef Hoja As Excel.Worksheet, ByRef sNomHoja As String)
        Try
            ' Adds a fresh sheet to the workbook and hands it back to the caller through ByRef.
            Hoja = libro.Worksheets.Add
            If sNomHoja <> "" Then Hoja.Name = sNomHoja

            Dim col As Integer = 1
            Dim row As Integer = 2

            'Creando título
            Hoja.Cells(1, 1) = "Reporte explosión de Órdenes de producción y marbetes"
            ' Merges row 2 from A to J and styles it as a band, so the document blocks begin at
            ' row 3.
            With Hoja.Range("A2:J2")
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 9
                .Font.Bold = True
                .Font.ColorIndex = 15
                .Interior.Color = RGB(141, 165, 61)
            End With
            'fin titulo

            col = 1
            row = 3
            ' cont holds the ident of the current block. Starting at 0, the first row always opens
            ' a block unless its ident is 0. For example, idents 7, 7, 9 open a block at 7 and
            ' another at 9.
            Dim cont As Double = 0.0

            For i As Integer = 0 To DgvReporte.RowCount - 1
                col = 1
                If cont <> DgvReporte(1, i).Value Then
                    Hoja.Cells(row, col) = DgvReporte(2, i).Value
                    With Hoja
                        ' With the 10 detail columns, the shading runs from column 1 to 1+7 (A to
                        ' H), and the thin border runs to 1+9 (A to J).
                        .Range(.Cells(row, col), .Cells(row, col + (DgvReporte.ColumnCount - 3))).Interior.Color = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.SteelBlue)
                        .Range(.Cells(row, col), .Cells(row, col + (DgvReporte.ColumnCount - 1))).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    End With

                    row += 1

                    ' Grid columns 2 to ColumnCount-1 go to sheet columns 1 to ColumnCount-2, so
                    ' the two id columns are skipped. With 10 columns, this writes 8 headings in A
                    ' to H.
                    For c As Integer = 1 To DgvReporte.ColumnCount - 2
                        Hoja.Cells(row, c) = DgvReporte.Columns(c + 1).HeaderText
                    Next

                    cont = DgvReporte(1, i).Value
                    row += 1
                End If

                ' Uses the same mapping as the headings: sheet column col holds grid column
                ' col_2+1, and each cell gets a hairline border.
                For col_2 As Integer = 1 To DgvReporte.ColumnCount - 2
                    With Hoja
                        .Range(.Cells(row, col), .Cells(row, col)).BorderAround(, Excel.XlBorderWeight.xlHairline, Excel.XlColorIndex.xlColorIndexAutomatic)
                    End With
                    Hoja.Cells(row, col) = DgvReporte(col_2 + 1, i).Value
                    col = col + 1
                Next
                row = row + 1
            Next

            ' Leaves two empty rows between the last block and the consolidated section.
            row = row + 2
            col = 1
            Hoja.Cells(row, col) = "Consolidado"
            ' The banner spans as many columns as the consolidated grid has: A to D for its 4
            ' columns.
            With Hoja.Range(Hoja.Cells(row, col), Hoja.Cells(row, col + (dgvConsolidado.ColumnCount - 1)))
                .MergeCells = True
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Font.Size = 11
                .Font.Bold = True
                .Font.ColorIndex = 2
                .Interior.Color = RGB(93, 114, 183)
            End With

            row = row + 1
            ' Unlike the detail blocks, the consolidated section writes every grid column,
            ' starting at sheet column 1.
            For c As Integer = 0 To dgvConsolidado.ColumnCount - 1
                Hoja.Cells(row, c + 1) = dgvConsolidado.Columns(c).HeaderText
            Next
            row = row + 1

            For f As Integer = 0 To dgvConsolidado.RowCount - 1
                col = 1
                For c As Integer = 0 To dgvConsolidado.ColumnCount - 1
                    With Hoja
                        ' Each consolidated cell gets a thin border in color index 43.
                        .Range(.Cells(row, col), .Cells(row, col)).BorderAround(, Excel.XlBorderWeight.xlThin, 43)
                    End With
                    Hoja.Cells(row, col) = dgvConsolidado.Item(c, f).Value
                    col = col + 1
                Next
                row = row + 1
            Next

            'Autofit a la hoja para que ajuste el tamaño alto
            Hoja.Range("A1:X1000").EntireColumn.AutoFit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared lookup fields (columns, table and condition) before calling BuscaF3, then
    ''' reads the picked code, description and identifier back from FrmGen002_Busquedas.
    ''' </summary>
    Private Sub btnConcep_Click(sender As Object, e As EventArgs) Handles btnConcep.Click
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            OdbConnection.GCampo1 = "ccodigoc01"
            OdbConnection.GCampo2 = "cnombrec01"
            OdbConnection.GCampo3 = "cidconce01"
            OdbConnection.Gtabla = "mgw10006"
            OdbConnection.GCondicion = "WHERE ciddocum01=2 and "
        Else
            OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
            OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
            OdbConnection.GCampo3 = "CIDCONCEPTODOCUMENTO"
            OdbConnection.Gtabla = "admConceptos"
            OdbConnection.GCondicion = "where CIDDOCUMENTODE=2 and "
        End If
        iclsConfiguraControl.BuscaF3(txtCodConcep, 0, 0, Nothing)
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        ' An empty identifier becomes 0, so the P-row queries then match a concept id of 0.
        sIdConcep = IIf(FrmGen002_Busquedas.Gidentificador = "", 0, FrmGen002_Busquedas.Gidentificador)
        ' Reloads the filters for the new concept, which also clears any selection and mode.
        llenarFiltros()
    End Sub

    ''' <summary>
    ''' Empty handler; the refresh is done in chkActiva_Click instead.
    ''' </summary>
    Private Sub chkActiva_CheckedChanged(sender As Object, e As EventArgs) Handles chkActiva.CheckedChanged
    End Sub


    ''' <summary>
    ''' Reloads the candidate documents with the new active filter, resetting the grids, combos and
    ''' mode.
    ''' </summary>
    Private Sub chkActiva_Click(sender As Object, e As EventArgs) Handles chkActiva.Click
        llenarFiltros()
    End Sub

    ''' <summary>
    ''' Empty handler; the end folio is read from the combo only when the report runs.
    ''' </summary>
    Private Sub cmbFolioFin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFolioFin.SelectedIndexChanged

    End Sub
End Class
