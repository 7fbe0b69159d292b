' Presets the report form's range filters with default start and end values taken from the data.
' Each fill routine runs two single-row queries over the same rows, one ascending and one
' descending. It writes the shown value and its id into a pair of text boxes for each end of the
' range. The order and product routines pick their SQL text from OdbConnection.sTipoSistema, while
' the lot routines use one query either way. The routines share only the form's text boxes, so
' they may run in any order, and each reports its own errors in a message box.
Partial Public Class FrmRptIng22
    Inherits System.Windows.Forms.Form

    Private Sub llenaFiltroOP()
        Try
            Dim dtFolioInicial As New DataTable
            Dim dtFolioFinal As New DataTable
            ' The folio label is orden, folio, '->' and tipodoc, plus '_' and seriedoc when a
            ' series is set. With orden 5, folio 'A12', tipodoc 'OP' and series 'B', STR gives a
            ' left-padded '5', the trims strip the padding, and the label becomes '5A12->OP_B'.
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                ' Only top-level rows of section 1 (padre = '0') are read; ascending ident yields
                ' the first order, and the descending query on the next line yields the last.
                dtFolioInicial = iCLSdevuelveDts.DevuelveDTS("top 1 IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.ident", "planea_produccion pp", "WHERE pp.seccion=1 AND pp.padre='0' order by pp.ident asc", 1).Tables(0)
                dtFolioFinal = iCLSdevuelveDts.DevuelveDTS("top 1 IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as folio, pp.ident", "planea_produccion pp", "WHERE pp.seccion=1 AND pp.padre='0' order by pp.ident desc", 1).Tables(0)
            Else
                ' Builds the same label through CASE, which also treats a NULL seriedoc as having
                ' no series.
                dtFolioInicial = iCLSdevuelveDts.DevuelveDTS("top 1 CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident", "planea_produccion pp", "WHERE pp.seccion=1 AND pp.padre='0' order by pp.ident asc", 1).Tables(0)
                dtFolioFinal = iCLSdevuelveDts.DevuelveDTS("top 1 CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as folio, pp.ident", "planea_produccion pp", "WHERE pp.seccion=1 AND pp.padre='0' order by pp.ident desc", 1).Tables(0)
            End If
            ' Both ends are written only when both queries found a row; with no matching rows the
            ' boxes keep whatever they already held.
            If dtFolioInicial.Rows.Count > 0 And dtFolioFinal.Rows.Count > 0 Then
                ' Column 0 is the label for display and column 1 the ident stored in the matching
                ' Id box.
                txtFolioIni.Text = dtFolioInicial.Rows(0).Item(0).ToString
                txtFolioIniId.Text = dtFolioInicial.Rows(0).Item(1).ToString

                txtFolioFin.Text = dtFolioFinal.Rows(0).Item(0).ToString
                txtFolioFinId.Text = dtFolioFinal.Rows(0).Item(1).ToString
            End If
        Catch ex As Exception
            ' All assignments follow both queries, so a failing query leaves every box of this
            ' filter unchanged.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenaFiltroProdPadre()
        Try
            Dim dtProdIni As New DataTable
            Dim dtProdFin As New DataTable
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                ' The ends are the products with the lowest and highest internal id among parent
                ' rows, not the lowest and highest code, so the start code may sort after the end
                ' code.
                dtProdIni = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOP01, p.CIDPRODU01", "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01", "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODU01 asc", 5).Tables(0)
                dtProdFin = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOP01, p.CIDPRODU01", "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01", "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODU01 desc", 4).Tables(0)
            Else
                ' Same query against the other schema's product table and column names.
                dtProdIni = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOPRODUCTO, p.CIDPRODUCTO", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO", "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODUCTO asc", 20).Tables(0)
                dtProdFin = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOPRODUCTO, p.CIDPRODUCTO", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO", "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODUCTO desc", 19).Tables(0)
            End If
            If dtProdIni.Rows.Count > 0 And dtProdFin.Rows.Count > 0 Then
                txtProdPadreIni.Text = dtProdIni.Rows(0).Item(0).ToString
                txtProdPadreIniId.Text = dtProdIni.Rows(0).Item(1).ToString

                txtProdPadreFin.Text = dtProdFin.Rows(0).Item(0).ToString
                txtProdPadreFinId.Text = dtProdFin.Rows(0).Item(1).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenaFiltroMp()
        Try
            Dim dtProdIni As New DataTable
            Dim dtProdFin As New DataTable
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                ' Unlike the parent filter, this reads section 3 child rows, those whose padre is
                ' not '0'.
                dtProdIni = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOP01, p.CIDPRODU01", "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01", "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODU01 asc", 6).Tables(0)
                dtProdFin = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOP01, p.CIDPRODU01", "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01", "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODU01 desc", 5).Tables(0)
            Else
                dtProdIni = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOPRODUCTO, p.CIDPRODUCTO", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO", "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODUCTO asc", 20).Tables(0)
                dtProdFin = iCLSdevuelveDts.DevuelveDTS("top 1 p.CCODIGOPRODUCTO, p.CIDPRODUCTO", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO", "where pp.seccion = 3 and pp.padre<>'0' order by p.CIDPRODUCTO desc", 19).Tables(0)
            End If
            If dtProdIni.Rows.Count > 0 And dtProdFin.Rows.Count > 0 Then
                txtMPIni.Text = dtProdIni.Rows(0).Item(0).ToString
                txtMPIniId.Text = dtProdIni.Rows(0).Item(1).ToString

                txtMPFin.Text = dtProdFin.Rows(0).Item(0).ToString
                txtMPFinId.Text = dtProdFin.Rows(0).Item(1).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenaFiltroLoteProd()
        Try
            Dim dtLoteIni As New DataTable
            Dim dtLoteFin As New DataTable
            ' Grouping by loteprod gives one row per lot; the first lot in sort order is taken
            ' together with the smallest id among its movements.
            dtLoteIni = iCLSdevuelveDts.DevuelveDTS("top 1 loteprod, min(id) as ident", "tblMovExt", "where loteprod is not null group by loteprod order by loteprod asc", 35).Tables(0)
            ' The last lot in sort order is paired with the largest id among its own movements, so
            ' each id belongs to its lot, not to the table as a whole.
            dtLoteFin = iCLSdevuelveDts.DevuelveDTS("top 1 loteprod, max(id) as ident", "tblMovExt", "where loteprod is not null group by loteprod order by loteprod desc", 0).Tables(0)
            If dtLoteIni.Rows.Count > 0 And dtLoteFin.Rows.Count > 0 Then
                txtLoteProdIni.Text = dtLoteIni.Rows(0).Item(0).ToString
                txtLoteProdIniId.Text = dtLoteIni.Rows(0).Item(1).ToString
                txtLoteProdFin.Text = dtLoteFin.Rows(0).Item(0).ToString
                txtLoteProdFinId.Text = dtLoteFin.Rows(0).Item(1).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub llenaFiltroLoteCom()
        Try
            Dim dtLoteIni As New DataTable
            Dim dtLoteFin As New DataTable
            ' Same scheme as the production lot filter, applied to lotecom.
            dtLoteIni = iCLSdevuelveDts.DevuelveDTS("top 1 lotecom, min(id) as ident", "tblMovExt", "where lotecom is not null group by lotecom order by lotecom asc", 0).Tables(0)
            dtLoteFin = iCLSdevuelveDts.DevuelveDTS("top 1 lotecom, max(id) as ident", "tblMovExt", "where lotecom is not null group by lotecom order by lotecom desc", 3).Tables(0)
            If dtLoteIni.Rows.Count > 0 And dtLoteFin.Rows.Count > 0 Then
                txtLoteComIni.Text = dtLoteIni.Rows(0).Item(0).ToString
                txtLoteComIniId.Text = dtLoteIni.Rows(0).Item(1).ToString
                txtLoteComFin.Text = dtLoteFin.Rows(0).Item(0).ToString
                txtLoteComFinId.Text = dtLoteFin.Rows(0).Item(1).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
