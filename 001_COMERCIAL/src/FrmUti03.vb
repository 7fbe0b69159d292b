''' <summary>
''' Lists pending orders and lets the user validate them by folio range, by document date range or
''' by hand-picked rows; validating sets CIMPORTEEXTRA1 to 0 on the orders' movements. On load,
''' cargarDatos reads order movements from the backend named by OdbConnection.sTipoSistema,
''' collapses them to one row per document, sorts them by folio and feeds the two folio combos and
''' the source grid. The move buttons shuttle rows between dgvFuente and dgvDestino. The three radio
''' buttons decide which inputs are enabled, and tsbAceptar reads only the inputs of the checked
''' mode to collect the movement ids it updates.
''' </summary>
Public Class FrmUti03
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim IClsManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' Raw order rows, one per document movement, as returned by the backend-specific query in
    ''' cargarDatos.
    ''' </summary>
    Dim dttPedidos As DataTable
    Dim dttProductos As DataTable
    ''' <summary>
    ''' One row per order after grouping. Columns are added only the first time cargarDatos builds
    ''' it; on later calls only its rows are cleared.
    ''' </summary>
    Dim dtConsolidada As New DataTable

    Dim dttMgw26 As DataTable
    ''' <summary>
    ''' Document concept id read on load; it filters the AdminPAQ and Comercial order queries by
    ''' CIDCONCE01 / CIDCONCEPTODOCUMENTO.
    ''' </summary>
    Dim sIdConcep As String
    ''' <summary>
    ''' Server date minus one day, passed through FormatDateTime as a short date and converted back
    ''' to Date, so the time part is dropped. A server time of 10:30 gives the previous day at
    ''' 00:00.
    ''' </summary>
    Dim FECHA_LIMITE As Date = FormatDateTime(ICLSLlenaControl.FechaServer().AddDays(-1), DateFormat.ShortDate)

    ''' <summary>
    ''' Sets the form title, resolves sIdConcep from the concept table of the active backend and
    ''' then loads the orders. The concept id must be read before cargarDatos, because the order
    ''' queries concatenate it.
    ''' </summary>
    Private Sub FrmUti03_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ICLSConfiguraControl.InicializaForm(Me, "Validación de pedidos")


        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            sIdConcep = ICLSDevuelveDts.DevuelveValor("cidconce01", "mgw10006", "WHERE cidconce01=2", "S").Trim
        Else
            sIdConcep = ICLSDevuelveDts.DevuelveValor("CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim
        End If

        cargarDatos()

    End Sub

    ''' <summary>
    ''' Builds the order list. It queries movements, products and units for the active backend, then
    ''' groups, sorts and numbers the orders and fills both combos and dgvFuente. Any exception is
    ''' only shown in a message box, so the form can open with partial or empty lists.
    ''' </summary>
    Private Sub cargarDatos()
        Try
            Dim iIdCli, iNumClie As Integer

            iIdCli = ICLSDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "Where ctipodoc=101 and ident=25", "I")
            iNumClie = 5

            Dim sEstatusI As String = Nothing
            sEstatusI = "(ESTADO>=19 and ESTADO<=20 )"
            ' Each backend branch aliases its columns to the same names (CFOLIO, CRAZONSO01,
            ' CUNIDADE01, …), so the grouping below works unchanged whichever system is active.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' AdminPAQ: keeps movements with CIMPORTE01=1 whose SEGUIMIENTO state is 19–20
                ' with explo=0. Client 5 must also have an extra date on or after FECHA_LIMITE,
                ' written as a Fox date literal. Movement numbers are matched as partida*100, so
                ' partida 3 matches movement 300.
                dttPedidos = ICLSDevuelveDts.DevuelveDTS("M8.CFOLIO, alltrim(M8.CRAZONSO01) as CRAZONSO01, alltrim(M8.CTEXTOEX01) as CTEXTOEX01, M8.CUNIDADE01, M10.CIDMOVIM01, M10.CUNIDADE03, M10.CFECHAEX01, M10.CIDPRODU01, M2.CCODIGOC01, M10.CIMPORTE01 AS EXPLOSION, M8.CIDDOCUM01, M10.COBSERVA01,cseriedo01,partida,M8.CFOLIO orden",
                                                         " MGW10002 M2 RIGHT JOIN MGW10008 M8 ON M2.CIDCLIEN01=M8.CIDCLIEN01 LEFT JOIN MGW10010 M10 ON M8.CIDDOCUM01=M10.CIDDOCUM01 inner join SEGUIMIENTO on (M8.CFOLIO=SEGUIMIENTO.cfolio and M8.cseriedo01=SEGUIMIENTO.serie)",
                                                         " WHERE M10.CIMPORTE01=1 and (M10.CFECHAEX01>=" & FECHA_LIMITE.ToString("{^yyyy/MM/dd}") & " OR M8.CidClien01!=" & iNumClie & ") AND (M8.CUNIDADE01>.001 OR M8.CIMPORTE02=1) AND M8.CIDCONCE01=" & sIdConcep & " AND M8.CCANCELADO=0 and (" & sEstatusI & " and explo=0) and tipodoc='P' and M10.cnumerom01=(seguimiento.partida*100)  ORDER BY M8.CFOLIO,cnumerom01 ASC",
                                                          0).Tables(0)

                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.CIDPRODU01, M5.Ccodigop01, M5.Cnombrep01, M5.Cimporte02, M5.CIDUNIDA01", "MGW10005 M5", " Where CSTATUSP01=1", 0).Tables(0)
                dttMgw26 = ICLSDevuelveDts.DevuelveDTS("CIDUNIDAD, Cabrevia01", "MGW10026", "", 0).Tables(0)
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' Comercial: the same filter on the renamed tables, but the date is compared as a
                ' yyyyMMdd string and the movement number equals partida directly.
                dttPedidos = ICLSDevuelveDts.DevuelveDTS("M8.CFOLIO,M8.CRAZONSOCIAL as CRAZONSO01,M8.CTEXTOEXTRA1 as CTEXTOEX01,M8.CTOTALUNIDADES as CUNIDADE01,M10.CIDMOVIMIENTO as CIDMOVIM01,M10.CUNIDADESPENDIENTES as CUNIDADE03, M10.CFECHAEXTRA as CFECHAEX01, M10.CIDPRODUCTO as CIDPRODU01, M2.CCODIGOCLIENTE as CCODIGOC01 , M10.CIMPORTEEXTRA1 AS EXPLOSION, M8.CIDDOCUMENTO as CIDDOCUM01 , M10.COBSERVAMOV as COBSERVA01,cseriedocumento cseriedo01,partida,M8.CFOLIO orden",
                                                         " admClientes M2 RIGHT JOIN admDocumentos M8 ON M2.CIDCLIENTEPROVEEDOR=M8.CIDCLIENTEPROVEEDOR LEFT JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join SEGUIMIENTO on (M8.CFOLIO=SEGUIMIENTO.cfolio and M8.cseriedocumento=SEGUIMIENTO.serie)",
                                                         " WHERE M10.CIMPORTEEXTRA1=1 and (M10.CFECHAEXTRA>='" & FECHA_LIMITE.ToString("yyyyMMdd") & "' OR M8.CIDCLIENTEPROVEEDOR!=" & iNumClie & ") AND (M8.CTOTALUNIDADES>.001 OR M8.CIMPORTEEXTRA2=1) AND M8.CIDCONCEPTODOCUMENTO=" & sIdConcep & " AND M8.CCANCELADO=0 AND (" & sEstatusI & " and explo=0) and tipodoc='P' and M10.CNUMEROMOVIMIENTO=seguimiento.PARTIDA  ORDER BY M8.CFOLIO,CNUMEROMOVIMIENTO ASC",
                                                          0).Tables(0)

                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.CIDPRODUCTO as CIDPRODU01, M5.CCODIGOPRODUCTO as Ccodigop01, M5.CNOMBREPRODUCTO as Cnombrep01, M5.CIMPORTEEXTRA2 as Cimporte02, M5.CIDUNIDADBASE as CIDUNIDA01", "admProductos M5", " Where CSTATUSPRODUCTO=1", 0).Tables(0)
                dttMgw26 = ICLSDevuelveDts.DevuelveDTS("CIDUNIDAD, CABREVIATURA as Cabrevia01", "admUnidadesMedidaPeso", "", 0).Tables(0)
            Else
                ' Remaining backend: sale documents of the current company whose folio is in
                ' SEGUIMIENTO with ESTADO=20 and tipodoc 'P'. EXPLOSION is fixed at 0 and
                ' CTEXTOEX01 is empty.
                dttPedidos = ICLSDevuelveDts.DevuelveDTS("M8.Folio as CFOLIO,M2.OfficialName as CRAZONSO01,'' as CTEXTOEX01,(select sum (Quantity),cfolio orden from docDocumentItem where docDocumentItem.DocumentID = M8.DocumentID) as CUNIDADE01,M10.DocumentItemID as CIDMOVIM01,M10.Quantity as CUNIDADE03,M8.DateDocument as CFECHAEX01,M10.ProductID as CIDPRODU01,M2.BusinessEntityKey as CCODIGOC01 , 0 AS EXPLOSION, M8.DocumentID as CIDDOCUM01 , M10.Comments as COBSERVA01,partida",
                                                         "orgBusinessEntity M2 RIGHT JOIN docDocument M8 ON M2.BusinessEntityID=M8.BusinessEntityID LEFT JOIN docDocumentItem M10 ON M8.DocumentID=M10.DocumentID",
                                                         "where IsOwned=0 and DocumentTypeID=40 and ModuleID=967 and OwnedBusinessEntityID=" & OdbConnection.iIdEmpresa & " AND M8.Folio IN (SELECT CFOLIO FROM SEGUIMIENTO WHERE ESTADO=20 and tipodoc='P') ORDER BY M8.Folio ASC",
                                                          0).Tables(0)
                dttProductos = ICLSDevuelveDts.DevuelveDTS("M5.ProductID as CIDPRODU01, M5.ProductKey as Ccodigop01, M5.ProductName as Cnombrep01, 0 as Cimporte02, ComboID as CIDUNIDA01",
                                                           "orgProduct M5 inner join engRefCombo on M5.Unit=engRefCombo.ItemValue",
                                                           "where ProductTypeID<>4 and CboGroupName='ProductUnits'",
                                                            4).Tables(0)
                dttMgw26 = ICLSDevuelveDts.DevuelveDTS("ComboID as CIDUNIDAD, ItemValue as Cabrevia01", "engRefCombo", "WHERE CboGroupName='ProductUnits'", 0).Tables(0)
            End If

            sEstatusI = "(ESTADO>=19 and ESTADO<=20 )"

            ' Groups the movement rows by every document header column, so a document with several
            ' movements gives one entry. A document with 4 movements yields one group whose header
            ' values are shared by all 4.
            Dim query2 = From Pedidos In dttPedidos
                                    Group Pedidos By Cfolio = Pedidos("CFOLIO"),
                                                    CRAZONSO01P = Pedidos("CRAZONSO01"),
                                                    CTEXTOEX01P = Pedidos("CTEXTOEX01"),
                                                    CUNIDADE01P = Pedidos("CUNIDADE01"),
                                                    CCODIGOC01P = Pedidos("CCODIGOC01"),
                                                    CIDDOCUM01P = Pedidos("CIDDOCUM01"),
                                                    CSERIEDO01P = Pedidos("CSERIEDO01"),
                                                    orden = Pedidos("orden") Into gCfolio = Group
                                    Select Cfolio,
                                           CRAZONSO01 = CRAZONSO01P,
                                           CTEXTOEX01 = CTEXTOEX01P,
                                           CUNIDADE01 = CUNIDADE01P,
                                           CCODIGOC01 = CCODIGOC01P,
                                           CIDDOCUM01 = CIDDOCUM01P,
                                           CSERIEDO01 = CSERIEDO01P,
                                           orden

            ' The last two columns are the sort key and the row position. orden is typed Long, so
            ' the folio is stored as a number for the numeric sort below.
            If dtConsolidada.Columns.Count = 0 Then
                dtConsolidada.Columns.Add(New DataColumn("Cfolio", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("CRAZONSO01", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("CTEXTOEX01", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("CUNIDADE01", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("CCODIGOC01", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("CIDDOCUM01", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("CSERIEDO01", GetType(String)))
                dtConsolidada.Columns.Add(New DataColumn("orden", GetType(Long)))
                dtConsolidada.Columns.Add(New DataColumn("posic", GetType(Integer)))
            Else
                dtConsolidada.Rows.Clear()
            End If

            ' Because the rows were just cleared, the index of each newly added row equals iPosic,
            ' which lets the cells be set by position.
            Dim iPosic As Integer = 0

            For Each Grupo In query2
                ' Adding an empty object array creates a row with default values, which is then
                ' filled column by column.
                dtConsolidada.Rows.Add(New [Object]() {})
                ' The "->P" suffix marks an order. tsbAceptar cuts the text at the first "-" to
                ' recover the folio, so "125" becomes "125->P" here and "125" again there.
                dtConsolidada(iPosic).Item(0) = Grupo.Cfolio.ToString.Trim & "->P"
                dtConsolidada(iPosic).Item(1) = Grupo.CRAZONSO01
                dtConsolidada(iPosic).Item(2) = Grupo.CTEXTOEX01
                dtConsolidada(iPosic).Item(3) = Grupo.CUNIDADE01
                dtConsolidada(iPosic).Item(4) = Grupo.CCODIGOC01
                dtConsolidada(iPosic).Item(5) = Grupo.CIDDOCUM01
                dtConsolidada(iPosic).Item(6) = Grupo.CSERIEDO01
                dtConsolidada(iPosic).Item(7) = Grupo.orden
                dtConsolidada(iPosic).Item(8) = iPosic
                iPosic = iPosic + 1
            Next

            Dim dtdest As DataTable = Nothing
            ' Clone copies only the schema, giving an empty table with the same nine columns to
            ' receive the sorted rows.
            dtdest = dtConsolidada.Clone()

            ' Sorts by the numeric orden, so folio 9 comes before folio 10 rather than after it as
            ' a string sort would place it.
            Dim qOrdPro = From ordPro In dtConsolidada Order By ordPro.Field(Of Long)("orden")
                            Select CFOLIO = ordPro.Field(Of Object)("CFOLIO"),
                                   CRAZONSO01 = ordPro.Field(Of Object)("CRAZONSO01"),
                                   CTEXTOEX01 = ordPro.Field(Of Object)("CTEXTOEX01"),
                                   CUNIDADE01 = ordPro.Field(Of Object)("CUNIDADE01"),
                                   CCODIGOC01 = ordPro.Field(Of Object)("CCODIGOC01"),
                                   CIDDOCUM01 = ordPro.Field(Of Object)("CIDDOCUM01"),
                                   CSERIEDO01 = ordPro.Field(Of Object)("CSERIEDO01"),
                                   orden = ordPro.Field(Of Object)("orden"),
                                   posic = ordPro.Field(Of Object)("posic")

            iPosic = 0

            ' Copies the sorted rows into dtdest. CFOLIO is trimmed but keeps its "->P" suffix.
            For Each cDat In qOrdPro
                dtdest.Rows.Add(New [Object]() {})
                dtdest(iPosic).Item(0) = cDat.CFOLIO.ToString.Trim
                dtdest(iPosic).Item(1) = cDat.CRAZONSO01
                dtdest(iPosic).Item(2) = cDat.CTEXTOEX01
                dtdest(iPosic).Item(3) = cDat.CUNIDADE01
                dtdest(iPosic).Item(4) = cDat.CCODIGOC01
                dtdest(iPosic).Item(5) = cDat.CIDDOCUM01
                dtdest(iPosic).Item(6) = cDat.CSERIEDO01
                dtdest(iPosic).Item(7) = cDat.orden
                dtdest(iPosic).Item(8) = CInt(cDat.posic)
                iPosic = iPosic + 1
            Next

            dtConsolidada.Rows.Clear()

            ' Renumbers posic to the sorted position, replacing the grouping-order index copied
            ' from dtConsolidada.
            For I = 0 To dtdest.Rows.Count - 1
                dtdest(I).Item(8) = I
            Next

            ' Each combo gets its own table. Two combos bound to the same DataTable share one
            ' binding position, so choosing a start folio would also move the end folio.
            dtConsolidada = dtdest.Copy
            cmbFolioInicio.DataSource = dtdest
            cmbFolioFinal.DataSource = dtConsolidada

            ' The grid shows only folio, name, extra text and units; the other columns stay in the
            ' tables.
            For y = 0 To dtConsolidada.Rows.Count - 1
                dgvFuente.Rows.Add(dtConsolidada(y).Item(0).ToString.Trim, dtConsolidada(y).Item(1).ToString.Trim, dtConsolidada(y).Item(2).ToString.Trim, dtConsolidada(y).Item(3).ToString.Trim)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the four cells of the current source row to the destination grid, then removes that
    ''' row from the source, so each order sits in only one grid.
    ''' </summary>
    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(2, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(3, dgvFuente.CurrentRow.Index).Value)
            dgvFuente.Refresh()
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Copies every source row to the destination, then empties the source in one step. Clearing
    ''' only after the loop keeps the row indexes stable while copying.
    ''' </summary>
    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        Try
            For f As Integer = 0 To dgvFuente.RowCount - 1
                dgvDestino.Rows.Add(dgvFuente.Item(0, f).Value, dgvFuente.Item(1, f).Value, dgvFuente.Item(2, f).Value, dgvFuente.Item(3, f).Value)
            Next

            dgvFuente.Refresh()
            dgvDestino.Refresh()
            dgvFuente.Rows.Clear()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of btnAgregaUno: moves the current destination row back to the source grid.
    ''' </summary>
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(2, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(3, dgvDestino.CurrentRow.Index).Value)
            dgvFuente.Refresh()
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    ''' <summary>
    ''' Moves all destination rows back to the source, then clears the destination.
    ''' </summary>
    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        For f As Integer = 0 To dgvDestino.RowCount - 1
            dgvFuente.Rows.Add(dgvDestino.Item(0, f).Value, dgvDestino.Item(1, f).Value, dgvDestino.Item(2, f).Value, dgvDestino.Item(3, f).Value)
        Next

        dgvDestino.Refresh()
        dgvFuente.Refresh()
        dgvDestino.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Folio mode: enables only the two range combos and unchecks the other modes, so tsbAceptar
    ''' reads only the folio range.
    ''' </summary>
    Private Sub rdbFolios_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolios.CheckedChanged
        If rdbFolios.Checked = True Then
            cmbFolioInicio.Enabled = True
            cmbFolioFinal.Enabled = True
            rdbFecha.Checked = False
            dtpFechaIni.Enabled = False
            dtpFechaFin.Enabled = False
            rdbSeleccion.Checked = False
            dgvFuente.Enabled = False
            dgvDestino.Enabled = False
            grbBotones.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Date mode: enables only the two date pickers and unchecks the other modes.
    ''' </summary>
    Private Sub rdbFecha_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFecha.CheckedChanged
        If rdbFecha.Checked = True Then
            cmbFolioInicio.Enabled = False
            cmbFolioFinal.Enabled = False
            rdbFolios.Checked = False
            dtpFechaIni.Enabled = True
            dtpFechaFin.Enabled = True
            rdbSeleccion.Checked = False
            dgvFuente.Enabled = False
            dgvDestino.Enabled = False
            grbBotones.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selection mode: enables the grids and the move buttons and disables the range inputs;
    ''' tsbAceptar then reads dgvDestino.
    ''' </summary>
    Private Sub rdbSeleccion_CheckedChanged(sender As Object, e As EventArgs) Handles rdbSeleccion.CheckedChanged
        If rdbSeleccion.Checked = True Then
            rdbFolios.Checked = False
            cmbFolioInicio.Enabled = False
            cmbFolioFinal.Enabled = False
            rdbFecha.Checked = False
            dtpFechaIni.Enabled = False
            dtpFechaFin.Enabled = False
            dgvFuente.Enabled = True
            dgvDestino.Enabled = True
            grbBotones.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Collects CIDMOVIMIENTO values for the chosen mode and sets CIMPORTEEXTRA1 to 0 on each. The
    ''' Comercial load query requires CIMPORTEEXTRA1=1, so validated orders drop out of that list
    ''' the next time it loads. If no mode is checked, dtTabla stays empty and the "no records"
    ''' message is shown.
    ''' </summary>
    Private Sub tsbAceptar_Click(sender As Object, e As EventArgs) Handles tsbAceptar.Click
        Dim dtTabla As New DataTable
        If rdbFolios.Checked = True Then
            Dim Inicio As String = cmbFolioInicio.Text
            Dim Final As String = cmbFolioFinal.Text

            ' An empty start combo means there were no orders to list, so the range cannot be
            ' parsed.
            If CBool(cmbFolioInicio.Text = "") = True Then
                MsgBox("No existen elementos para realizar el proceso")
                Exit Sub
            End If

            ' Strips the "->P" suffix: "120->P" becomes "120".
            Inicio = Inicio.Substring(0, Inicio.IndexOf("-"))
            Final = Final.Substring(0, Final.IndexOf("-"))

            ' Compares the folios as numbers. For a range 120 to 98 the message is shown and
            ' dtTabla stays empty, so the "no records" message follows as well.
            If CInt(Inicio) > CInt(Final) Then
                MsgBox("El folio inicial debe ser menor al folio final")
            Else
                ' Takes every movement of documents with CIDDOCUMENTODE=2 whose folio lies in the
                ' inclusive range.
                dtTabla = ICLSDevuelveDts.DevuelveDTS("m10.CIDMOVIMIENTO", "admDocumentos M8 inner join admMovimientos M10 on M8.CIDDOCUMENTO=m10.CIDDOCUMENTO",
                                     "where cfolio>=" & CInt(Inicio).ToString(Globalization.CultureInfo.InvariantCulture) & " and cfolio<=" & CInt(Final).ToString(Globalization.CultureInfo.InvariantCulture) & " and m8.CIDDOCUMENTODE=2", 0).Tables(0)
            End If

        ElseIf rdbFecha.Checked = True Then

            Dim fechaIni, fechaFin As Date
            fechaIni = dtpFechaIni.Value
            fechaFin = dtpFechaFin.Value

            ' Date mode also requires SEGUIMIENTO state 22 and compares CFECHA with yyyyMMdd
            ' strings, both limits included.
            dtTabla = ICLSDevuelveDts.DevuelveDTS("M10.CIDMOVIMIENTO", "admDocumentos M08 inner join admMovimientos M10 on M08.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join seguimiento SE on M08.CFOLIO=SE.cfolio",
                                     "where M08.CIDDOCUMENTODE=2 and SE.tipodoc='P' and estado=22 and M08.CFECHA>= '" & fechaIni.ToString("yyyyMMdd") & "' and M08.CFECHA<='" & fechaFin.ToString("yyyyMMdd") & "'", 0).Tables(0)

        ElseIf rdbSeleccion.Checked = True Then
            Dim cadFolios As String = Nothing

            ' Builds a comma-separated folio list from the destination grid: rows "12->P" and
            ' "15->P" give "12,15,".
            For f = 0 To dgvDestino.Rows.Count - 1
                Dim Folio As String = dgvDestino.Item(0, f).Value
                Folio = Folio.Substring(0, Folio.IndexOf("-"))
                cadFolios = cadFolios & CLng(Folio).ToString(Globalization.CultureInfo.InvariantCulture) & ","
            Next

            ' Comparing with Nothing treats it as an empty string, so this holds once at least one
            ' folio was added. The trailing comma is then removed, giving "12,15".
            If cadFolios > Nothing Then
                cadFolios = cadFolios.Substring(0, cadFolios.Length - 1)
                dtTabla = ICLSDevuelveDts.DevuelveDTS("m10.CIDMOVIMIENTO", "admDocumentos M8 inner join admMovimientos M10 on M8.CIDDOCUMENTO=m10.CIDDOCUMENTO", "where CFOLIO in (" & cadFolios & ") and m8.CIDDOCUMENTODE=2", 0).Tables(0)
            End If

        End If

        If dtTabla.Rows.Count > 0 Then
            For i = 0 To dtTabla.Rows.Count - 1
                ' Runs one UPDATE per movement id, with the id concatenated into the statement.
                IClsManttoTablas.operacion("update admMovimientos set CIMPORTEEXTRA1=0 where CIDMOVIMIENTO=" & dtTabla(i).Item(0))
            Next
            MsgBox("El proceso terminó de forma satisfactoria")
        Else
            MsgBox("No existen registros para validar")
        End If
    End Sub

    Private Sub tsbConsolidaCancelar_Click(sender As Object, e As EventArgs) Handles tsbConsolidaCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the window handle is destroyed, disposes the form unless it is already disposing.
    ''' </summary>
    Private Sub FrmUti03_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Me.Disposing Then MyBase.Dispose()
    End Sub
End Class
