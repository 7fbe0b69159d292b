' Lets the user pick the final folio of a report range. The click handler loads root
' planning-production records of section 1 from two queries: 'P' orders whose document concept
' equals sIdConcep, and 'OP' orders. It merges the two results, sorts them by identifier and shows
' them in a search grid. The chosen code and identifier fill the final-folio boxes, and when a
' start folio exists the identifiers are compared and incidencia records whether the range is
' valid.
Option Strict Off

Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form


    Private Sub btnFolioFin_Click(sender As Object, e As EventArgs) Handles btnFolioFin.Click
        Dim folio As String = Nothing
        Dim Identificador As String = Nothing

        Dim dsDatosOT As New System.Data.DataTable
        Dim dsDatosOT2 As New System.Data.DataTable
        Dim dsDatosOT_Orden As New System.Data.DataTable
        Dim ordenOT As System.Data.DataView


        ' AdminPAQ uses the MGW tables and IIF, while the other branch uses the adm tables and
        ' CASE, which also treats a NULL series as empty. Both build Codigo as orden plus folio,
        ' then '->' and tipodoc, then '_' and the series only when a series is present.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dsDatosOT = iCLSdevuelveDts.DevuelveDTS("distinct IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador", "planea_produccion p inner join MGW10010 m on p.cidmovim01 = m.CIDMOVIM01 inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCE01 = " & sIdConcep & " ORDER BY p.ident").Tables(0)
            dsDatosOT2 = iCLSdevuelveDts.DevuelveDTS("distinct IIF(p.seriedoc='',RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)),RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc))) as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident").Tables(0)
        Else
            dsDatosOT = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador", "planea_produccion p inner join admMovimientos m on p.cidmovim01 = m.CIDMOVIMIENTO inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'P' and d.CIDCONCEPTODOCUMENTO = " & sIdConcep & " ORDER BY p.ident").Tables(0)
            dsDatosOT2 = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (p.seriedoc='' or p.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc)) ELSE RTRIM(LTRIM(STR(p.orden)+p.folio))+'->'+RTRIM(LTRIM(p.tipodoc))+'_'+RTRIM(LTRIM(p.seriedoc)) END as Codigo,p.cnombrep01 as Descripcion,p.ident as Identificador", "planea_produccion p", "WHERE p.seccion=1 AND p.padre='0' and p.tipodoc = 'OP' ORDER BY p.ident").Tables(0)
        End If

        ' Adds the 'P' rows to the 'OP' rows so a single list can be sorted and shown.
        dsDatosOT2.Merge(dsDatosOT)

        ordenOT = New System.Data.DataView(dsDatosOT2)
        ordenOT.Sort = " Identificador ASC"
        dsDatosOT_Orden = ordenOT.ToTable


        ICLSConfiguraControl.BuscaF3(txtFolioFin, cFND_grdMas, cFND_muestraMiDT, dsDatosOT_Orden)


        ' The search form's shared fields hold the selection; an empty code leaves both boxes
        ' unchanged.
        folio = Trim(FrmGen002_Busquedas.GCodigo)

        Identificador = Trim(FrmGen002_Busquedas.Gidentificador)

        If folio <> "" Then
            txtFolioFin.Text = folio
            txtFolioFinId.Text = Identificador

            If txtFolioIni.Text <> "" Then

                Dim Folios As Integer
                Dim FoliosIni As Integer
                ' Option Strict Off lets the identifier text convert to Integer, and an empty box
                ' counts as 0. For example, a start of 120 and an end of 95 trigger the warning.
                Folios = IIf(txtFolioFinId.Text <> "", txtFolioFinId.Text, 0)
                FoliosIni = IIf(txtFolioIniId.Text <> "", txtFolioIniId.Text, 0)

                If Folios < FoliosIni Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El folio final no puede ser menor al inicial", 3)
                    ' incidencia holds 1 while the range is invalid; the else branch clears the
                    ' message and resets it to 0.
                    incidencia = 1

                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 0)
                    incidencia = 0
                End If
            End If

        End If

    End Sub


End Class
