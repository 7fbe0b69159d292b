' Handles the range-search part of the form, with lookups for a concept and a warehouse and the
' loading of production orders for a folio range. Each lookup handler first sets the shared
' OdbConnection fields (two columns, a table, a third column and a WHERE prefix). The field values
' depend on whether sTipoSistema is "AdminPAQ" or not. It then calls BuscaF3 and copies
' FrmGen002_Busquedas.GCodigo and GDescripcion into the form's text boxes. The add handler shows
' and enables the range panels. It fills the start-folio combo and the source grid from
' planea_produccion, and binds the end-folio combo to a second query with the same filter. The
' cancel handler hides the range panel again.
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ValidaSesion()
        Try
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                OdbConnection.GCampo1 = "Ccodigoc01"
                OdbConnection.GCampo2 = "Cnombrec01"
                OdbConnection.Gtabla = "Mgw10006"
                OdbConnection.GCampo3 = "CIDALMASUM"
                ' The condition ends in "AND " so that more criteria can follow it, unlike the
                ' warehouse lookup's bare "WHERE ".
                OdbConnection.GCondicion = "WHERE Ciddocum01 = 33 AND "
            Else
                OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
                OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                OdbConnection.GCampo3 = "CIDALMASUM"
                OdbConnection.Gtabla = "admConceptos"
                OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 33 AND "
            End If
            iclsConfiguraControl.BuscaF3(txtCodConcep, 1, 1, Nothing)
            ' The selection is read back from FrmGen002_Busquedas only after BuscaF3 returns, so
            ' these lines depend on that call finishing first.
            txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
            txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ValidaSesion()
        Try
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                OdbConnection.GCampo1 = "ccodigoa01"
                OdbConnection.GCampo2 = "cnombrea01"
                OdbConnection.Gtabla = "mgw10003 "
                OdbConnection.GCampo3 = "cidalmacen"
            Else
                OdbConnection.GCampo1 = "CCODIGOALMACEN"
                OdbConnection.GCampo2 = "CNOMBREALMACEN"
                OdbConnection.Gtabla = "admAlmacenes"
                OdbConnection.GCampo3 = "CIDALMACEN"
            End If
            ' Both system branches share this prefix, so it is set once after the If.
            OdbConnection.GCondicion = "WHERE "
            iclsConfiguraControl.BuscaF3(txtCodConcep, 1, 1, Nothing)
            txtCodAlm.Text = FrmGen002_Busquedas.GCodigo
            txtDesAlm.Text = FrmGen002_Busquedas.GDescripcion
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAgregar.Click
        ValidaSesion()
        Try
            PnlRango.Visible = True
            pnlMenu.Enabled = True
            grbDocto.Enabled = True
            grbProrra.Enabled = True

            Dim dts As DataTable
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                ' The folio label joins orden and folio, then "->" and tipodoc, then "_" and
                ' seriedoc only when the series is not blank. For example, orden 5, folio 12,
                ' tipodoc OP and seriedoc A give "512->OP_A", and a blank series gives "512->OP".
                dts = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0", 1).Tables(0)
            Else
                ' This branch builds the same label with CASE, which also treats a NULL seriedoc
                ' as blank.
                dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0", 1).Tables(0)
            End If

            ' The grids and the start combo are cleared first, so that repeated clicks do not pile
            ' up duplicate rows.
            dgvDestino.Rows.Clear()
            dgvFuente.Rows.Clear()
            cmbFolioInicio.Items.Clear()

            If (dts.Rows.Count > 0) Then
                For cont = 0 To dts.Rows.Count - 1
                    cmbFolioInicio.Items.Add(dts(cont).Item(0).ToString.Trim())
                    ' The grid keeps ident beside each label, while the combo only shows the label
                    ' text.
                    dgvFuente.Rows.Add(dts(cont).Item(0).ToString.Trim(), dts(cont).Item(1).ToString.Trim())
                Next
                dgvFuente.PerformLayout()
                ' The start folio defaults to the first row returned.
                cmbFolioInicio.Text = dts(0).Item(0).ToString.Trim()
                If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                    ' The end combo is bound to its own query with the same WHERE clause, which
                    ' returns only the folio column.
                    cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0", 1).Tables(0)
                Else
                    cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0", 1).Tables(0)
                End If
            Else
                ' When no order matches, the panels opened at the top of this method are hidden
                ' and disabled again, and focus moves to the message label.
                iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No existen Órdenes de producción con movimientos de entradas", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
                PnlRango.Visible = False
                pnlMenu.Enabled = False
                grbDocto.Enabled = False
                grbProrra.Enabled = False
                LblInfo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbCancelarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbCancelarMovEnl.Click
        AnalticsStartSession()
        ' Cancelling only hides the range panel and leaves the menu and group boxes enabled.
        PnlRango.Visible = False
        pnlMenu.Enabled = True
        grbDocto.Enabled = True
        grbProrra.Enabled = True
    End Sub
End Class
