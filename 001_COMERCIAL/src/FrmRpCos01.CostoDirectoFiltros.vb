' Works out a product's direct unit cost from the accounting database and drives the screen where
' production orders are filtered. dCostoDir reads a per-product control value. That value picks
' one of three routes: average layer cost for one order, latest historical cost, or a lookup by
' costing method. The result is rounded to four decimals. Every query has two spellings chosen by
' OdbConnection.sTipoSistema: the literal "AdminPAQ" selects the mgw tables and any other value
' selects the adm tables. Concept search writes shared OdbConnection fields before BuscaF3 and
' reads FrmGen002_Busquedas afterwards. validarOrdenes merges two order lists into dtOrdProdTodo
' and resets the filter controls.
Partial Public Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ByRef arguments are only read here, never assigned. sOrdProd matters only in the
    ''' by-order branch; with its empty default it matches movements whose extra text is empty. Any
    ''' path that finds no method leaves sCostoH at "0", so the result is 0.
    ''' </summary>
    Public Function dCostoDir(ByRef sCodProd As String, ByRef sIdProd As String, Optional ByRef sOrdProd As String = "") As Double

        Dim m_move14 As String
        Dim dCosto As Double
        Dim sCostoH As String = "0"
        Dim dtFechaCosto As Date = Now
        Dim RedDecCos As Integer = 4
        Dim sm_move14 As String
        ' The control-of-stock value read here decides the branch. "17" or "9" averages by order,
        ' "4" takes the latest cost, and any other value falls through to the product's costing
        ' method.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            sm_move14 = iCLSdevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where Cidprodu01=" & sIdProd, "S").Trim
        Else
            sm_move14 = iCLSdevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CIDPRODUCTO=" & sIdProd, "S").Trim
        End If

        ' Averages ccosto over every cost layer joined to movements of this product whose extra
        ' text equals the order. Single quotes in sOrdProd are doubled so the literal stays
        ' closed.
        If sm_move14 = "17" Or sm_move14 = "9" Then 'Calula por tela
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                sCostoH = iCLSdevuelveDts.DevuelveValor("avg(ccosto) as costo", "mgw10010 INNER JOIN mgw10028 ON mgw10010.cidmovim01=mgw10028.cidmovim01 INNER JOIN mgw10025 ON mgw10028.cidcapa=mgw10025.cidcapa", "WHERE ctextoex01='" & Replace(sOrdProd, "'", "''") & "' AND mgw10010.cidprodu01=" & sIdProd, "S").Trim
            Else
                sCostoH = iCLSdevuelveDts.DevuelveValor("avg(ccosto) as costo", "admmovimientos INNER JOIN admMovimientosCapas ON admmovimientos.CIDMOVIMIENTO=admMovimientosCapas.CIDMOVIMIENTO INNER JOIN admCapasProducto ON admMovimientosCapas.cidcapa=admCapasProducto.cidcapa", "WHERE CTEXTOEXTRA1='" & Replace(sOrdProd, "'", "''") & "' AND admMovimientos.CIDPRODUCTO=" & sIdProd, "S").Trim
            End If

        ElseIf sm_move14 = "4" Then 'Calula por Cm2
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Only rows for warehouse 0 dated on or before today are read, sorted newest
                ' first. The date is written as {^yyyy/MM/dd} for the mgw branch and as a quoted
                ' yyyyMMdd string for the adm branch.
                sCostoH = iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dtFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
            Else
                sCostoH = iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dtFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
            End If
        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                m_move14 = iCLSdevuelveDts.DevuelveValor("Cmetodoc01", "Mgw10005", "WHERE Cidprodu01=" & sIdProd, "S").Trim
            Else
                m_move14 = iCLSdevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CIDPRODUCTO=" & sIdProd, "S").Trim
            End If

            ' The text read for the method is compared against numeric cases. Methods not listed
            ' here, such as 4 or 5, leave the cost at "0".
            Select Case m_move14

                Case 1 'Costo promedio
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoH = iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dtFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                    Else
                        sCostoH = iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dtFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                    End If

                Case 2 'Costo promedio ALMACEN
                    ' The warehouse for per-warehouse averaging comes from configuration row ident
                    ' 48, ctipodoc 102, converted with CInt.
                    Dim sCostoHA As Integer = CInt(iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=48 AND ctipodoc=102", "S"))
                    ' A zero warehouse stops the calculation with a message, and 0 is returned
                    ' without querying costs.
                    If sCostoHA = 0 Then 'Ver si tiene almacen configurado
                        MsgBox("Debes de configurar el almacén para obtener el costo promedio por almacén")
                        Return 0
                    End If
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoH = iCLSdevuelveDts.DevuelveValor("Ccostoh", "Mgw10017", "WHERE cidprodu01=" & sIdProd & " AND cidalmacen=" & sCostoHA & " AND Cfechaco01<=" & dtFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S")
                    Else
                        sCostoH = iCLSdevuelveDts.DevuelveValor("CCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=" & sCostoHA & " AND CFECHACOSTOH<='" & dtFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                    End If


                Case 3 'Último costoH
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoH = iCLSdevuelveDts.DevuelveValor("Cultimoc01", "Mgw10017", "WHERE Cidprodu01=" & sIdProd & " AND cidalmacen=0 AND Cfechaco01<=" & dtFechaCosto.ToString("{^yyyy/MM/dd}") & "order BY Cfechaco01 desc", "S").Trim
                    Else
                        sCostoH = iCLSdevuelveDts.DevuelveValor("CULTIMOCOSTOH", "admCostosHistoricos", "WHERE CIDPRODUCTO=" & sIdProd & " AND CIDALMACEN=0 AND CFECHACOSTOH<='" & dtFechaCosto.ToString("yyyyMMdd") & "' order BY CFECHACOSTOH desc", "S").Trim
                    End If


                ' Methods 6 and 7 both use the standard cost stored on the product row itself,
                ' with no date or warehouse filter.
                Case 6, 7 'Costo estandar
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCostoH = iCLSdevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Cidprodu01=" & sIdProd, "S").Trim
                    Else
                        sCostoH = iCLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE CIDPRODUCTO=" & sIdProd, "S").Trim
                    End If

            End Select
        End If
        ' The text "NULL" is treated as no cost. FormatNumber returns a string rounded to
        ' RedDecCos places, which is converted back to Double on assignment. For example,
        ' "12.345678" becomes "12.3457" and then 12.3457.
        If sCostoH <> "NULL" Then
            dCosto = FormatNumber(CDbl(sCostoH), RedDecCos)
        Else
            dCosto = FormatNumber(0, RedDecCos)
        End If
        Return dCosto
    End Function
    ''' <summary>
    ''' Close runs the form's closing events before Dispose frees its handle.
    ''' </summary>
    Private Sub tsbCancelarMovEnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' These shared fields are the parameters the generic F3 search reads. Both conditions restrict
    ''' concepts to document type 2 and end in "and " so the search can append its own clause.
    ''' </summary>
    Private Sub btnConcep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConcep.Click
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

        ' BuscaF3 is called first, and only afterwards are its results read from
        ' FrmGen002_Busquedas.
        ICLSConfiguraControl.BuscaF3(txtCodConcep, sTipoFocus.Alfabetico, 0, Nothing)

        Me.txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        Me.txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        ' An empty identifier from a cancelled search is stored as 0.
        Me.sIdConcep = IIf(FrmGen002_Busquedas.Gidentificador = "", 0, FrmGen002_Busquedas.Gidentificador)

        llenarFiltros()
    End Sub

    Private Sub chkInactivas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInactivas.CheckedChanged
        llenarFiltros()
        ' After the filters are rebuilt, the destination grid is rebound to a planea_produccion
        ' query with ident<0. This gives the grid its folio, orden, tipodoc and ident columns but
        ' normally no rows.
        dgvDestino.DataSource = iCLSdevuelveDts.DevuelveDTS("folio,orden,tipodoc,ident", "planea_produccion", "where ident<0", 0).Tables(0)
    End Sub

    Private Sub FrmRpCos01_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' The Disposing checks keep Close and Dispose from running again when the handle is
        ' destroyed during disposal itself.
        If Not Disposing Then Me.Close()
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub cmbFolioFin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFolioFin.SelectedIndexChanged

    End Sub

    Private Sub chkDetallado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDetallado.CheckedChanged

    End Sub

    Private Sub cmbFolioInicio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFolioInicio.SelectedIndexChanged

    End Sub

    Private Sub dtpFechaI_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaI.ValueChanged
        ' The end date cannot precede the start date. The DateTimePicker raises dtpFechaF's value
        ' when the new minimum exceeds it.
        dtpFechaF.MinDate = dtpFechaI.Value
    End Sub

    ''' <summary>
    ''' Rebuilds the list of parent orders (section 1, padre '0'), which both the source grid and
    ''' the start-folio combo use.
    ''' </summary>
    Private Sub validarOrdenes()

        Dim dtOrdenesOP As New DataTable
        Dim dtord As New DataTable

        Try
            dtOrdProd.Rows.Clear()

            Dim dtFolOP As DataTable

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Type 'P' orders are limited to documents whose concept is sIdConcep. The folio
                ' text is built as orden plus folio, trimmed, then "->" and tipodoc, plus "_" and
                ' the series if one exists. For example, orden 15, folio "A", tipodoc "P" and no
                ' series give "15A->P"; with series "X" the result is "15A->P_X".
                dtord = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.orden,p.tipodoc,p.ident ident", "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " ORDER BY p.ident", 0).Tables(0)
                ' Type 'OP' orders are not filtered by concept.
                dtOrdenesOP = iCLSdevuelveDts.DevuelveDTS("IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident", 0).Tables(0)
            Else
                ' This spelling also treats a NULL series as empty.
                dtord = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident ident", "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " ORDER BY p.orden", 0).Tables(0)
                dtOrdenesOP = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as folio,p.orden,p.tipodoc,p.ident", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.orden", 0).Tables(0)
            End If


            ' Merge appends the 'P' rows to the 'OP' table. Columns match by name, including the
            ' ident alias.
            dtOrdenesOP.Merge(dtord)
            Dim dvFolOP As New DataView(dtOrdenesOP)

            ' Sorting by orden interleaves both kinds of order in order-number sequence.
            dvFolOP.Sort = " orden ASC"

            dtOrdProdTodo = dvFolOP.ToTable

            ' A second ToTable gives the combo its own copy, separate from the grid's table.
            dtFolOP = dvFolOP.ToTable

            If dtOrdProdTodo.Rows.Count > 0 Then

                ' When inactive orders are requested, llenarFiltros rebuilds the controls instead
                ' of the reset below.
                If chkInactivas.Checked = True Then
                    llenarFiltros()
                Else

                    ' Clone copies only the columns, so the destination list starts empty.
                    dtDestino = dtOrdProdTodo.Clone()

                    dgvDestino.Refresh()
                    dgvFuente.Refresh()
                    cmbFolioInicio.Refresh()
                    cmbFolioFin.Refresh()


                    cmbFolioInicio.ResetText()
                    cmbFolioFin.ResetText()


                    rdbFolio.Checked = False
                    rdbFecha.Checked = False
                    rdbLibre.Checked = False

                    estadoControl(False, True, False, True, False, False, False, True, True, True)

                    dgvFuente.DataSource = dtOrdProdTodo

                    cmbFolioInicio.ValueMember = "ident"
                    cmbFolioInicio.DisplayMember = "folio"

                    ' ValueMember and DisplayMember are set before DataSource so the combo binds
                    ' straight to ident and folio.
                    cmbFolioInicio.DataSource = dtFolOP

                End If
            Else
                ' Unchecking raises CheckedChanged only if the box was checked. That handler then
                ' refills the filters and empties dgvDestino.
                MsgBox("No se encontrarón Órdenes inactivas", vbInformation)
                chkInactivas.Checked = False
            End If
        Catch ex As Exception
            ' Any failure ends with just a message, and dtOrdProd stays cleared.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
