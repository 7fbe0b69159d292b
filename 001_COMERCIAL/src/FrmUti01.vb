''' <summary>
''' Recomputes the stored production-order figures in planea_produccion from the movements actually
''' posted in the accounting tables, and removes rows that no posted movement backs. The user picks
''' orders by a label range, by a date range, or by moving rows from dgvFuente to dgvDestino.
''' tsbNuevo_Click turns that choice into a table of orders and, for each order, rewrites ent_prod
''' and salida_act, the child quantities, the tblmovcostos costing rows and the MA-3 rows, then
''' clears tblcapamov. Every query branches on OdbConnection.sTipoSistema: "AdminPAQ" uses IIF, STR
''' and FoxPro date syntax over the mgw tables, and the other path uses CASE, CONVERT and the adm
''' tables. catOrden fills the two label boxes through a shared lookup form, and both grids keep the
''' label in column 0 and the planea_produccion ident in column 1.
''' </summary>
Public Class FrmUti01
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSConfiguraControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Private iClsManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' Order numbers chosen in the lookup. Once txtOrdInicio holds text, iOrdInicio limits both the
    ''' start and the end lookups to orders at or above it.
    ''' </summary>
    Dim iOrdInicio, iOrdFinal As Integer

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a single-quoted SQL literal; "D'ORO"
    ''' becomes "D''ORO". A DBNull or Nothing value converts to an empty string, so the literal
    ''' becomes ''.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Lists the open top-level orders (seccion=1, padre='0', bcierrecos=0) in dgvFuente and
    ''' presets the range boxes; any failure is shown and the form stays open.
    ''' </summary>
    Private Sub FrmUti01_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Validación de movimientos")
            Me.BackColor = SystemColors.Control

            Dim dtPlanea As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' The label joins the order number and folio, then adds '->' and the document
                ' type, plus '_' and the series when there is one: order 7802, folio X01, type OP
                ' and no series give 7802X01->OP. STR(orden,50) pads to 50 characters, and the
                ' outer LTRIM/RTRIM strip that padding.
                dtPlanea = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=0 order by orden", 0).Tables(0)

            Else
                ' The non-AdminPAQ form also treats a NULL series as empty; otherwise the
                ' concatenation with NULL would yield a NULL label.
                dtPlanea = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=0 order by orden", 0).Tables(0)
            End If

            For ipos As Integer = 0 To dtPlanea.Rows.Count - 1
                ' Column 0 takes the label and column 1 the ident; tsbNuevo_Click later reads
                ' column 1 of dgvDestino to build its ident list.
                dgvFuente.Rows.Add(dtPlanea(ipos).Item(0), dtPlanea(ipos).Item(1))
            Next
            ' The boxes start at the first and last label in order-number order, so running the
            ' folio mode without edits covers every listed order.
            If dtPlanea.Rows.Count > 0 Then
                txtOrdInicio.Text = dtPlanea(0).Item(0)
                txtOrdFin.Text = dtPlanea(dtPlanea.Rows.Count - 1).Item(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Runs in three stages. It selects orders by the checked mode. For each order it reconciles
    ''' the product rows (seccion&lt;=2), then the material rows (seccion&gt;=3), then the MA-3
    ''' rows, and finally clears tblcapamov. Each write goes through iClsManttoTablas.operacion as
    ''' its own statement, so an exception partway leaves the orders already processed updated.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Dim iEntProd, iCxP As Double
        ' Holds the index of the order being processed so the catch can append it to the error
        ' message.
        Dim iMaximo As Integer
        Try
            Dim dtPlanea As DataTable
            Dim dtPlaneaOrd As DataTable
            Dim iPos, iCantidad As Integer

            ' Exactly one of the three radio buttons is checked, because each click handler clears
            ' the other two; the final Else covers the free-selection mode.
            If rdbFolio.Checked = True Then
                If txtOrdInicio.Text = "" Or txtOrdFin.Text = "" Then
                    MsgBox("Debes de introducir la información del filtro", vbOKOnly)
                    Exit Sub
                End If

                ' The label ("7802X01->OP") starts with the order number, its leading digits. A
                ' label that does not start with digits leaves CInt an empty text, which throws,
                ' and the catch below reports it.
                Dim sOrdIni As String = ClsFuncionesTK.NumeroDeOrden(txtOrdInicio.Text)
                Dim sOrdFin As String = ClsFuncionesTK.NumeroDeOrden(txtOrdFin.Text)

                If CInt(sOrdIni) > CInt(sOrdFin) Then
                    MsgBox("La orden de producción inicial es mayor a la final", vbOKOnly)
                    Exit Sub
                End If

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The range is applied to the same label expression that the lookups show, so
                    ' the bounds are the texts in the two boxes, compared as text by the database.
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,folio,SERIEDOC", "planea_produccion", "WHERE padre='0' and bcierrecos=0 and IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) between '" + txtOrdInicio.Text.Replace("'", "''") + "' and '" + txtOrdFin.Text.Replace("'", "''") + "'", 0).Tables(0)
                Else
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,folio,SERIEDOC", "planea_produccion", "WHERE padre='0' and bcierrecos=0 and CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END between '" + txtOrdInicio.Text.Replace("'", "''") + "' and '" + txtOrdFin.Text.Replace("'", "''") + "'", 0).Tables(0)
                End If
            ElseIf rdbFecha.Checked = True Then
                Dim fecha_i As Date = dtpFechaI.Value
                Dim fecha_f As Date = dtpFechaF.Value

                ' Two sources are merged: orders with a transacciodocto record of concept OP dated
                ' in the range, and orders whose document of type 2 in mgw10008 or admDocumentos
                ' falls in the range.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' fecha is stored as text; the SUBSTR calls swap its first two fields before
                    ' CTOD parses it, and {^yyyy/MM/dd} is the FoxPro strict date literal for each
                    ' bound.
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,PP.folio,SERIEDOC", "transacciodocto TD INNER JOIN planea_produccion PP ON TD.folio=PP.orden and TD.concep=PP.tipodoc", "padre='0' and bcierrecos=0 and concep='OP' AND CTOD(SUBSTR(TD.fecha,4,2)+'/'+SUBSTR(TD.fecha,1,2)+'/'+SUBSTR(TD.fecha,7,4)) between {^" & fecha_i.ToString("yyyy/MM/dd") & "} and {^" & fecha_f.ToString("yyyy/MM/dd") & "}", 0).Tables(0)
                    Dim dtPlan As DataTable = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,PP.folio,SERIEDOC", "mgw10008 M8 INNER JOIN planea_produccion PP ON M8.cfolio=PP.orden", "WHERE padre='0' and bcierrecos=0 and bactiva=0 AND ciddocum02=2 AND  cfecha between {^" & fecha_i.ToString("yyyy/MM/dd") & "} and {^" & fecha_f.ToString("yyyy/MM/dd") & "}", 0).Tables(0)
                    dtPlanea.Merge(dtPlan)
                Else
                    ' CONVERT style 103 reads fecha as dd/mm/yyyy text. In the second query cfecha
                    ' is compared against the bounds written as yyyyMMdd text.
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,PP.folio,SERIEDOC", "transacciodocto TD inner join planea_produccion PP on TD.folio=PP.orden and TD.concep=PP.tipodoc", "where padre='0' and bcierrecos=0 and concep='OP' and CONVERT(date, fecha,103) between '" + fecha_i.ToString("yyyy/MM/dd") + "' and '" + fecha_f.ToString("yyyy/MM/dd") + "'", 0).Tables(0)
                    Dim dtPlan As DataTable = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,PP.folio,SERIEDOC", "admDocumentos M08 inner join planea_produccion PP on (M08.CFOLIO=PP.orden)", "WHERE padre='0' and bcierrecos=0 and bactiva=0 and tipodoc='P' AND CIDDOCUMENTODE=2 AND  cfecha between '" + fecha_i.ToString("yyyyMMdd") + "' and '" + fecha_f.ToString("yyyyMMdd") + "'", 0).Tables(0)
                    dtPlanea.Merge(dtPlan)
                End If

            Else
                ' Free mode works only from the rows the user moved to dgvDestino.
                If dgvDestino.Rows.Count = 0 Then
                    MsgBox("No existen datos para seleccionar", vbOKOnly)
                    Exit Sub
                End If

                Dim sValFiltro As String = Nothing
                For iCont As Integer = 0 To dgvDestino.Rows.Count - 1
                    sValFiltro = sValFiltro & dgvDestino.Item(1, iCont).Value & ","
                Next
                sValFiltro = sValFiltro.Substring(0, sValFiltro.Length - 1)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,folio,SERIEDOC", "planea_produccion", "WHERE padre='0' and ident in(" & sValFiltro & ")", 0).Tables(0)
                Else
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("orden,tipodoc,folio,SERIEDOC", "planea_produccion", "WHERE padre='0' and ident in(" & sValFiltro & ")", 0).Tables(0)
                End If
            End If

            If dtPlanea.Rows.Count > 0 Then
                ' The bar ranges from 0 to one less than the number of orders; with no orders the
                ' Maximum is left unchanged.
                pgbProceso.Maximum = dtPlanea.Rows.Count - 1

            End If
            Dim sFolioRef, sCant As String
            ' Columns of dtPlanea: 0 orden, 1 tipodoc, 2 folio, 3 SERIEDOC. All per-order queries
            ' below match on all four.
            For iPosOrd As Integer = 0 To dtPlanea.Rows.Count - 1  'Por cada orden de produccion
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Product rows of the order: column 0 is the label (the lot text), 1
                    ' idprodu01, 2 ent_prod, 3 ident, 4 codigo, 5 salida_act.
                    dtPlaneaOrd = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))),idprodu01,ent_prod,ident,codigo,salida_act", "planea_produccion", "WHERE orden=" & dtPlanea(iPosOrd).Item(0) & " and folio='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and SERIEDOC='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' AND tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "' AND seccion<=2", 0).Tables(0)
                Else
                    dtPlaneaOrd = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END,idprodu01,ent_prod,ident,codigo,salida_act", "planea_produccion", "WHERE orden=" & dtPlanea(iPosOrd).Item(0) & " and folio='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and SERIEDOC='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' and tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "' AND seccion<=2", 0).Tables(0)
                End If
                For iPos = 0 To dtPlaneaOrd.Rows.Count - 1  'A c/u de productos de la orden de producción.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' AdminPAQ matches movements by the lot text in ctextoex01 and by product;
                        ' the other path matches through tblplaneamov, which links each movement
                        ' to this planea_produccion ident. Document type 32 feeds ent_prod and
                        ' type 33 feeds salida_act.
                        sFolioRef = iCLSdevuelveDts.DevuelveValor("sum(cunidades)as total", "mgw10010", "WHERE ctextoex01='" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "' AND cidprodu01=" & dtPlaneaOrd(iPos).Item(1) & " AND ciddocum02=32", "S").Trim
                        iCxP = CDbl(iCLSdevuelveDts.DevuelveValor("sum(cunidades)as total", "mgw10010", "WHERE ctextoex01='" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "' AND cidprodu01=" & dtPlaneaOrd(iPos).Item(1) & " AND ciddocum02=33", "I").Trim)
                    Else
                        sFolioRef = iCLSdevuelveDts.DevuelveValor("sum(M10.CUNIDADES)as total", "admMovimientos M10 inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "WHERE PM.idplanea=" & dtPlaneaOrd(iPos).Item(3).ToString.Trim & " AND M10.CIDDOCUMENTODE=32", "S").Trim
                        iCxP = CDbl(iCLSdevuelveDts.DevuelveValor("sum(M10.CUNIDADES)as total", "admMovimientos M10 inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "WHERE PM.idplanea=" & dtPlaneaOrd(iPos).Item(3).ToString.Trim & " AND M10.CIDDOCUMENTODE=33", "I").Trim)
                    End If
                    ' The "S" query can come back as the text NULL or as empty when no movement
                    ' matched. Turning either into "0" keeps the CDbl calls below and the numbers
                    ' written into SQL valid.
                    If sFolioRef = "NULL" Or sFolioRef = "" Then
                        sFolioRef = "0"
                    End If
                    ' Only a differing value is written, so an order that already matches causes
                    ' no update.
                    If iCxP <> dtPlaneaOrd(iPos).Item(5) Then
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET salida_act=" & iCxP & " WHERE ident=" & dtPlaneaOrd(iPos).Item(3))
                    End If
                    If CDbl(dtPlaneaOrd(iPos).Item(2)) <> CDbl(sFolioRef) Then
                        ' When ent_prod changes, the lot total in acumuladolotestk is set to the
                        ' same figure, and the child rows under this product's codigo are
                        ' rescaled.
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET ent_prod=" & sFolioRef & " WHERE ident=" & dtPlaneaOrd(iPos).Item(3))

                        iClsManttoTablas.operacion("Update acumuladolotestk set cunidades = " & sFolioRef & " where lote = '" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "'")
                        'Actualiza los productos a fabricar
                        Dim dtProdFab As DataTable = iCLSdevuelveDts.DevuelveDTS("ent_prod,cantidad_u,ident", "planea_produccion", "where padre='" & TextoSql(dtPlaneaOrd(iPos).Item(4)) & "' and proceso<>'MA-3' and orden=" & dtPlanea(iPosOrd).Item(0) & " and folio='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and SERIEDOC='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' AND tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "'", 0).Tables(0)
                        Dim dEntProdFab As Double = 0
                        ' Each child gets cantidad_u times the new quantity: 2.5 per unit with 40
                        ' posted gives 100. When the quantity is 0, dEntProdFab stays at its
                        ' initial 0, so every child is reset to 0.
                        For iPosHijo = 0 To dtProdFab.Rows.Count - 1
                            If CDbl(sFolioRef) > 0 Then
                                dEntProdFab = dtProdFab(iPosHijo).Item(1) * CDbl(sFolioRef)
                            End If
                            iClsManttoTablas.operacion("UPDATE planea_produccion SET ent_prod=" & dEntProdFab & " WHERE ident=" & dtProdFab(iPosHijo).Item(2))
                        Next

                    End If
                    '*******************Buscamos el consumo de materia prima
                    sCant = iCLSdevuelveDts.DevuelveValor("cantidad", "tblmovcostos", "WHERE ordprod='" & TextoSql(dtPlaneaOrd(iPos).Item(4).ToString.Trim) & "' AND idprodu01=" & dtPlaneaOrd(iPos).Item(1), "S").Trim  'Salida
                    ' The costing quantity is aligned only when a costing row exists and the
                    ' product has a nonzero posted quantity.
                    If sCant <> "NULL" And sFolioRef <> "0" Then
                        If CDbl(sCant) <> CDbl(sFolioRef) Then
                            iClsManttoTablas.operacion("UPDATE  MC set MC.cantidad=" & sFolioRef & " from tblmovcostos MC inner join tblplaneamov PM on MC.idmovim=PM.idmovim where ordprod='" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "' and PM.idplanea=" & dtPlaneaOrd(iPos).Item(3))  'Salida
                        End If
                    End If
                    ' Each costing row of this lot that points to a product is checked against the
                    ' movements table through its idmovim.
                    Dim dtMovCostoEliminar As DataTable = iCLSdevuelveDts.DevuelveDTS("idprodu01, iddocto, idmovim", "tblmovcostos", "WHERE ordprod = '" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "' and idprodu01<>0", 0).Tables(0)
                    For imov As Integer = 0 To dtMovCostoEliminar.Rows.Count - 1
                        Dim idMov As Integer
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            idMov = iCLSdevuelveDts.DevuelveValor("cidmovim01", "mgw10010", "where cidmovim01=" & dtMovCostoEliminar(imov).Item(2), "I")
                        Else
                            idMov = iCLSdevuelveDts.DevuelveValor("cidmovimiento", "admMovimientos", "where cidmovimiento=" & dtMovCostoEliminar(imov).Item(2), "I")
                        End If

                        ' A lookup result of 0 is taken to mean the movement no longer exists. The
                        ' costing row and its tblMovExt row are then deleted. Otherwise the row's
                        ' costo is refreshed from the movement's captured cost, limited to types
                        ' MP and MN.
                        If idMov = 0 Then
                            iClsManttoTablas.operacion("DELETE from tblmovcostos where idmovim=" & dtMovCostoEliminar(imov).Item(2))
                            iClsManttoTablas.operacion("DELETE from tblMovExt where loteop ='" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "' and ciddocumen = " & iCantidad & "and cidmovimie = " & idMov)
                        Else
                            iClsManttoTablas.operacion("UPDATE  tblmovcostos set costo=" & iCLSdevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccostoca01", "CCOSTOCAPTURADO"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10010", "admmovimientos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "WHERE cidmovim01=", "where CIDMOVIMIENTO=") & dtMovCostoEliminar(imov).Item(2), "S") & "where ordprod='" & TextoSql(dtPlaneaOrd(iPos).Item(0).ToString.Trim) & "' and tipo in ('MP','MN') and idmovim=" & dtMovCostoEliminar(imov).Item(2))
                        End If

                    Next
                Next

                'Actualiza a los productos a fabricar
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Second pass over the same order: the material rows (seccion>=3), with 0 as
                    ' the label, 1 idprodu01, 2 salida_act and 3 ident.
                    dtPlaneaOrd = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))),idprodu01,salida_act,ident", "planea_produccion", "WHERE orden=" & dtPlanea(iPosOrd).Item(0) & " and folio='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and SERIEDOC='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' AND tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "' AND seccion>=3", 0).Tables(0)
                Else
                    dtPlaneaOrd = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END,idprodu01,salida_act,ident", "planea_produccion", "WHERE orden=" & dtPlanea(iPosOrd).Item(0) & " and folio='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and SERIEDOC='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' AND tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "' AND seccion>=3", 0).Tables(0)
                End If

                Dim bContinua As Byte = 0
                Dim iFactorConversion As Double
                Dim iRestaCantidadUnidad As Double
                For iPos2 = 0 To dtPlaneaOrd.Rows.Count - 1  'A c/u de la ORD.PROD

                    iFactorConversion = CDbl(iCLSdevuelveDts.DevuelveValor("factconv", "unidad_conversion", "where cidprodu01=" & dtPlaneaOrd(iPos2).Item(1), "I"))
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        iRestaCantidadUnidad = CDbl(iCLSdevuelveDts.DevuelveValor("sum(cunidades)as total", "mgw10010", "WHERE ctextoex01='" & TextoSql(dtPlaneaOrd(iPos2).Item(0).ToString.Trim) & "' AND cidprodu01=" & dtPlaneaOrd(iPos2).Item(1) & " AND ciddocum02=33", "I").Trim)
                        ' When the product has substitutes in sustitucionmulti, the posted type-33
                        ' units of each substitute (idprodh) under the same lot are added to its
                        ' own total.
                        If CDbl(iCLSdevuelveDts.DevuelveValor("COUNT(idprodp)", "sustitucionmulti", "WHERE idprodp=" & dtPlaneaOrd(iPos2).Item(1), "S").Trim) > 0 Then
                            Dim dCantSustituto As Double = CDbl(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "sustitucionmulti SM inner join MGW10010 M10 on SM.idprodh=M10.CIDPRODU01", "where CTEXTOEX01='" & TextoSql(dtPlaneaOrd(iPos2).Item(0).ToString.Trim) & "' and CIDDOCUM02=33 and SM.idprodp=" & dtPlaneaOrd(iPos2).Item(1), "I").Trim)
                            iRestaCantidadUnidad += dCantSustituto
                        End If
                    Else
                        iRestaCantidadUnidad = CDbl(iCLSdevuelveDts.DevuelveValor("sum(M10.CUNIDADES)as total", "admMovimientos M10 inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "WHERE PM.idplanea=" & dtPlaneaOrd(iPos2).Item(3).ToString.Trim & " AND M10.CIDDOCUMENTODE=33", "I").Trim)
                        If CDbl(iCLSdevuelveDts.DevuelveValor("COUNT(idprodp)", "sustitucionmulti", "WHERE idprodp=" & dtPlaneaOrd(iPos2).Item(1), "S").Trim) > 0 Then
                            Dim dCantSustituto As Double = CDbl(iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "sustitucionmulti SM inner join admMovimientos M10 on SM.idprodh=M10.CIDPRODUCTO", "where CTEXTOEXTRA1='" & TextoSql(dtPlaneaOrd(iPos2).Item(0).ToString.Trim) & "' and CIDDOCUMENTODE=33 and SM.idprodp=" & dtPlaneaOrd(iPos2).Item(1), "I").Trim)
                            iRestaCantidadUnidad += dCantSustituto
                        End If
                    End If

                    ' The posted units are turned into the planned unit: 120 own units plus 30
                    ' substitute units with factconv 12 give 150 / 12 = 12.5.
                    If iFactorConversion > 0 Then
                        iRestaCantidadUnidad = iRestaCantidadUnidad / iFactorConversion
                    End If

                    ' Both sides are rounded to OdbConnection.iDecimalesUnidades before comparing,
                    ' so differences below that precision cause no write.
                    If Math.Round(CDbl(dtPlaneaOrd(iPos2).Item(2)), OdbConnection.iDecimalesUnidades) <> Math.Round(iRestaCantidadUnidad, OdbConnection.iDecimalesUnidades) Then
                        iClsManttoTablas.operacion("UPDATE planea_produccion SET salida_act=" & iRestaCantidadUnidad & " WHERE ident=" & dtPlaneaOrd(iPos2).Item(3))
                        bContinua = 1
                    End If

                Next

                'Calculo del porcentaje avanzado
                Dim iOrden As Integer = dtPlanea.Rows.Count - 1
                ' With a single order, count minus one is 0; forcing 1 avoids dividing by zero.
                If iOrden = 0 Then
                    iOrden = 1
                End If
                Dim iPorcentaje As Long = CLng(((iPosOrd + 1) * 100) / iOrden)
                If iPorcentaje < pgbProceso.Maximum Then
                    pgbProceso.Value = iPorcentaje
                End If

                ' Recorded before the remaining queries so an error message reports which order
                ' index failed.
                iMaximo = iPosOrd
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Rebuilds in code the same label the SQL builds (7802X01->OP, or with
                    ' _series), trimming the order number, and sums the type-33 units posted under
                    ' it for the whole order.
                    iEntProd = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "mgw10010", "where CTEXTOEX01='" & TextoSql(dtPlanea(iPosOrd).Item(0).ToString.Trim & dtPlanea(iPosOrd).Item(2) & "->" & dtPlanea(iPosOrd).Item(1) & IIf(dtPlanea(iPosOrd).Item(3) Is DBNull.Value Or dtPlanea(iPosOrd).Item(3).ToString.Trim = "", "", "_" & dtPlanea(iPosOrd).Item(3).ToString.Trim)) & "' and CIDDOCUM02=33", "I")  'Entrada
                Else
                    iEntProd = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos", "where CTEXTOEXTRA1='" & TextoSql(dtPlanea(iPosOrd).Item(0).ToString.Trim & dtPlanea(iPosOrd).Item(2) & "->" & dtPlanea(iPosOrd).Item(1) & IIf(dtPlanea(iPosOrd).Item(3) Is DBNull.Value Or dtPlanea(iPosOrd).Item(3).ToString.Trim = "", "", "_" & dtPlanea(iPosOrd).Item(3).ToString.Trim)) & "' and CIDDOCUMENTODE=33", "I")  'Entrada
                End If
                ' With nothing posted for the order, all of its MA-3 rows are deleted. Otherwise
                ' each MA-3 row is checked against its own postings.
                If iEntProd = 0 Then
                    'Eliminamos la orden de produccion
                    iClsManttoTablas.operacion("delete from planea_produccion where orden=" & dtPlanea(iPosOrd).Item(0) & " And tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "' And folio ='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and seriedoc='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' and proceso='MA-3'")
                Else
                    'Eliminamos la etapa de costear
                    Dim dtOrdProd As DataTable = iCLSdevuelveDts.DevuelveDTS("PP1.ident,PP1.idprodu01 hijo,PP2.idprodu01 padre,PP1.salida_act", "planea_produccion PP1 inner join planea_produccion PP2 on PP1.padre=PP2.codigo", "where PP1.proceso='MA-3' and PP1.orden=" & dtPlanea(iPosOrd).Item(0) & " And PP1.tipodoc='" & TextoSql(dtPlanea(iPosOrd).Item(1)) & "' And PP1.folio ='" & TextoSql(dtPlanea(iPosOrd).Item(2)) & "' and PP1.seriedoc='" & TextoSql(dtPlanea(iPosOrd).Item(3)) & "' and PP2.orden=" & dtPlanea(iPosOrd).Item(0) & "and PP2.seccion<3", 0).Tables(0)
                    ' dtOrdProd columns: 0 ident of the MA-3 row, 1 its product, 2 the product of
                    ' the parent row it hangs from (seccion<3), 3 salida_act.
                    For iPosOrdProd As Integer = 0 To dtOrdProd.Rows.Count - 1
                        Dim dEntProdOrd As Double
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' AdminPAQ sums the order's type-33 units for the row's product whose
                            ' cimporte04 equals the parent's product; the other path sums through
                            ' tblplaneamov for this row's ident.
                            dEntProdOrd = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "mgw10010", "where CTEXTOEX01='" & TextoSql(dtPlanea(iPosOrd).Item(0).ToString.Trim & dtPlanea(iPosOrd).Item(2) & "->" & dtPlanea(iPosOrd).Item(1) & IIf(dtPlanea(iPosOrd).Item(3) Is DBNull.Value Or dtPlanea(iPosOrd).Item(3).ToString.Trim = "", "", "_" & dtPlanea(iPosOrd).Item(3).ToString.Trim)) & "' and CIDDOCUM02=33 and cidprodu01=" & dtOrdProd(iPosOrdProd).Item(1) & " and cimporte04=" & dtOrdProd(iPosOrdProd).Item(2), "I")  'Entrada
                        Else
                            dEntProdOrd = iCLSdevuelveDts.DevuelveValor("sum(CUNIDADES)", "admMovimientos M10 inner join tblplaneamov PM on M10.CIDMOVIMIENTO=PM.idmovim", "where PM.idplanea=" & dtOrdProd(iPosOrdProd).Item(0) & " and M10.CIDDOCUMENTODE=33", "I")  'Entrada
                        End If

                        ' An MA-3 row with no posted entries is removed. Otherwise both salida_act
                        ' and ent_prod take the posted sum.
                        If dEntProdOrd = 0 Then
                            'eliminar el registro
                            iClsManttoTablas.operacion("delete from planea_produccion where ident=" & dtOrdProd(iPosOrdProd).Item(0))
                        Else
                            If iEntProd <> CDbl(dtOrdProd(iPosOrdProd).Item(1)) Then

                                iClsManttoTablas.operacion("update planea_produccion set salida_act=" & dEntProdOrd & ",ent_prod=" & dEntProdOrd & " where ident=" & dtOrdProd(iPosOrdProd).Item(0))
                            End If
                        End If
                    Next
                End If


                'Eliminamos los consumos de insumos virtuales
                iClsManttoTablas.operacion("delete from tblcapamov where ordprod='" & TextoSql(dtPlanea(iPosOrd).Item(0).ToString.Trim & dtPlanea(iPosOrd).Item(2) & "->" & dtPlanea(iPosOrd).Item(1) & IIf(dtPlanea(iPosOrd).Item(3) Is DBNull.Value Or dtPlanea(iPosOrd).Item(3).ToString.Trim = "", "", "_" & dtPlanea(iPosOrd).Item(3).ToString.Trim)) & "'")
            Next
            ' Fills the bar for the completion message, then resets it for the next run.
            pgbProceso.Value = pgbProceso.Maximum
            MsgBox("El proceso terminó de forma satisfactoria", vbInformation + vbOKOnly)
            pgbProceso.Value = 0

            ' The reload leaves out orders closed by recosting, as the one at load does.
            If rdbLibre.Checked = True Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=0 order by orden", 0).Tables(0)
                Else
                    dtPlanea = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and bcierrecos=0 order by orden", 0).Tables(0)
                End If

                ' Both grids are cleared before refilling, so orders moved to dgvDestino return to
                ' the list and closed orders drop out.
                dgvFuente.Rows.Clear()
                dgvDestino.Rows.Clear()
                For iCont1 As Integer = 0 To dtPlanea.Rows.Count - 1
                    dgvFuente.Rows.Add(dtPlanea(iCont1).Item(0), dtPlanea(iCont1).Item(1))
                Next
            End If

        Catch ex As Exception
            ' The appended number is the index in dtPlanea of the order being processed when the
            ' error occurred.
            MessageBox.Show(ex.Message & iMaximo)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form and releases it right away; FrmUti01_HandleDestroyed performs the same
    ''' release when the form is closed another way.
    ''' </summary>
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        catOrden("inicio")
    End Sub
    ''' <summary>
    ''' Opens the shared lookup for the start or the end label; tipo "inicio" targets txtOrdInicio
    ''' and any other value targets txtOrdFin. The two known systems list open, active top-level
    ''' orders with the order number as code, the label as description and the ident as identifier.
    ''' </summary>
    Private Sub catOrden(ByVal tipo As String)
        Try
            Dim dtConsulta As DataTable = Nothing
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If txtOrdInicio.Text = "" Then
                    dtConsulta = iCLSdevuelveDts.DevuelveDTS("orden codigo,IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) descripcion,ident identificador", "planea_produccion", "where padre='0' and bcierrecos=0 and bactiva=0 order by orden,folio", 0).Tables(0)
                Else
                    ' Once a start order is set, the list starts at iOrdInicio, so the end lookup
                    ' cannot offer an earlier order number.
                    dtConsulta = iCLSdevuelveDts.DevuelveDTS("orden codigo,IIF(seriedoc='',RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) descripcion,ident identificador", "planea_produccion", "where padre='0' and bcierrecos=0 and bactiva=0 and orden >=" & iOrdInicio & " order by orden,folio", 0).Tables(0)
                End If

            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                If txtOrdInicio.Text = "" Then
                    dtConsulta = iCLSdevuelveDts.DevuelveDTS("orden codigo,CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END descripcion,ident identificador", "planea_produccion", "where padre='0' and bcierrecos=0 and bactiva=0 order by orden,folio", 0).Tables(0)
                Else
                    dtConsulta = iCLSdevuelveDts.DevuelveDTS("orden codigo,CASE WHEN (seriedoc='' or seriedoc is NULL) THEN RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden,50)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END descripcion,ident identificador", "planea_produccion", "where padre='0' and bcierrecos=0 and bactiva=0 and orden >=" & iOrdInicio & " order by orden,folio", 0).Tables(0)
                End If
            Else
                ' Any other system leaves dtConsulta as Nothing and instead sets the shared
                ' OdbConnection lookup fields to orgProduct. The condition ends in "and " for the
                ' lookup to complete.
                OdbConnection.GCampo1 = "ProductKey"
                OdbConnection.GCampo2 = "ProductName"
                OdbConnection.GCampo3 = "ProductID"
                OdbConnection.Gtabla = "orgProduct"
                OdbConnection.GCondicion = "Where (DiscontinuedOn IS NULL or DiscontinuedOn >= GETDATE()) and ProductTypeID = 2 and "
            End If

            ' The current box text is passed to the lookup through OdbConnection.sTextoF3 and
            ' cleared after BuscaF3 returns, so it cannot leak into a later lookup.
            If tipo = "inicio" Then
                OdbConnection.sTextoF3 = txtOrdInicio.Text
            Else
                OdbConnection.sTextoF3 = txtOrdFin.Text
            End If

            If tipo = "inicio" Then
                iclsConfiguraControl.BuscaF3(txtOrdInicio, 0, 0, dtConsulta)
                OdbConnection.sTextoF3 = ""
                ' The lookup returns its choice through the shared FrmGen002_Busquedas.GCodigo and
                ' GDescripcion. An empty code means nothing was chosen, and the box and the stored
                ' order number stay as they were.
                If FrmGen002_Busquedas.GCodigo <> "" Then
                    txtOrdInicio.Text = FrmGen002_Busquedas.GDescripcion
                    ' GCodigo holds the order number, which is converted into the integer kept for
                    ' the next lookup.
                    iOrdInicio = FrmGen002_Busquedas.GCodigo
                End If
            Else
                iclsConfiguraControl.BuscaF3(txtOrdFin, 0, 1, dtConsulta)
                OdbConnection.sTextoF3 = ""
                If FrmGen002_Busquedas.GCodigo <> "" Then
                    txtOrdFin.Text = FrmGen002_Busquedas.GDescripcion
                    iOrdFinal = FrmGen002_Busquedas.GCodigo
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' F3 in the start box opens the same lookup as btnInicio.
    ''' </summary>
    Private Sub txtOrdInicio_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOrdInicio.KeyUp
        If e.KeyCode = Keys.F3 Or (e.KeyValue < 64) = False And (e.KeyValue > 47) = False Then
            catOrden("inicio")
        End If
    End Sub

    Private Sub btnFin_Click(sender As Object, e As EventArgs) Handles btnFin.Click
        catOrden("fin")
    End Sub
    ''' <summary>
    ''' F3 in the end box opens the same lookup as btnFin.
    ''' </summary>
    Private Sub txtOrdFin_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOrdFin.KeyUp
        If e.KeyCode = Keys.F3 Or (e.KeyValue < 39) = False And (e.KeyValue > 27) = False Then
            catOrden("fin")
        End If
    End Sub

    ''' <summary>
    ''' Releases the form when its window handle goes away outside an ongoing dispose, which covers
    ''' closing without tsbSalir.
    ''' </summary>
    Private Sub FrmUti01_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Folio mode: only the range boxes and their lookup buttons stay usable; the dates and both
    ''' grids with their move buttons are disabled.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click
        rdbFecha.Checked = False
        rdbLibre.Checked = False
        rdbFolio.Checked = True
        dtpFechaI.Enabled = False
        dtpFechaF.Enabled = False
        txtOrdInicio.Enabled = True
        txtOrdFin.Enabled = True
        btnInicio.Enabled = True
        btnFin.Enabled = True
        dgvFuente.Enabled = False
        dgvDestino.Enabled = False
        btnAgregaUno.Enabled = False
        btnAgregaTodo.Enabled = False
        btnRegresaUno.Enabled = False
        btnRegresaTodo.Enabled = False
    End Sub
    ''' <summary>
    ''' Date mode: only the two date pickers stay usable.
    ''' </summary>
    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click
        rdbFolio.Checked = False
        rdbLibre.Checked = False
        rdbFecha.Checked = True
        dtpFechaI.Enabled = True
        dtpFechaF.Enabled = True
        txtOrdInicio.Enabled = False
        txtOrdFin.Enabled = False
        btnInicio.Enabled = False
        btnFin.Enabled = False
        dgvFuente.Enabled = False
        dgvDestino.Enabled = False
        btnAgregaUno.Enabled = False
        btnAgregaTodo.Enabled = False
        btnRegresaUno.Enabled = False
        btnRegresaTodo.Enabled = False
        ' Keeps the end date from being earlier than the start date; dtpFechaI_ValueChanged
        ' repeats this whenever the start changes.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub
    ''' <summary>
    ''' Free mode: the grids and the four move buttons are enabled, and focus goes to dgvFuente so
    ''' its current row can be moved at once.
    ''' </summary>
    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click
        rdbFolio.Checked = False
        rdbFecha.Checked = False
        rdbLibre.Checked = True
        dtpFechaI.Enabled = False
        dtpFechaF.Enabled = True
        txtOrdInicio.Enabled = False
        txtOrdFin.Enabled = False
        btnInicio.Enabled = False
        btnFin.Enabled = False
        dgvFuente.Enabled = True
        dgvDestino.Enabled = True
        btnAgregaUno.Enabled = True
        btnAgregaTodo.Enabled = True
        btnRegresaUno.Enabled = True
        btnRegresaTodo.Enabled = True
        dgvFuente.Select()
    End Sub

    ''' <summary>
    ''' Moves the current source row, both label and ident, to dgvDestino. An empty grid does
    ''' nothing, and a missing current row raises an exception that is shown in the message.
    ''' </summary>
    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        Try
            If dgvFuente.Rows.Count > 0 Then
                dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value)
                dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies every source row to dgvDestino first and clears dgvFuente only afterwards, so
    ''' removing rows never shifts the loop index.
    ''' </summary>
    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        Try
            For i As Integer = 0 To dgvFuente.Rows.Count - 1
                dgvDestino.Rows.Add(dgvFuente.Item(0, i).Value, dgvFuente.Item(1, i).Value)
            Next
            dgvFuente.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnAgregaUno_Click: returns the current dgvDestino row to dgvFuente.
    ''' </summary>
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        Try
            If dgvDestino.Rows.Count > 0 Then
                dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value)
                dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnAgregaTodo_Click: copies every row back to dgvFuente, then clears dgvDestino.
    ''' </summary>
    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        Try
            For i As Integer = 0 To dgvDestino.Rows.Count - 1
                dgvFuente.Rows.Add(dgvDestino.Item(0, i).Value, dgvDestino.Item(1, i).Value)
            Next
            dgvDestino.Rows.Clear()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Raising the start date past the current end date moves the end date up to the new minimum,
    ''' since the picker clamps its value to MinDate.
    ''' </summary>
    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    Private Sub rdbFecha_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFecha.CheckedChanged

    End Sub

    Private Sub rdbLibre_CheckedChanged(sender As Object, e As EventArgs) Handles rdbLibre.CheckedChanged

    End Sub

End Class
