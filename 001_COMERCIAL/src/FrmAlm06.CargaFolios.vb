' Form logic for distributing inventory outflows against open production orders, switching table
' and column names on OdbConnection.sTipoSistema. Button1_Click builds a filter in the shared
' OdbConnection fields, opens the concept lookup, and copies the picked code, description and
' warehouse id back into the form. FrmAlm06_Load fills the warehouse combo, and
' ToolStripButton1_Click loads open orders into cmbFolioInicio, dgvFuente and cmbFolioFin.
' Choosing a start folio then narrows cmbFolioFin to orders at or after it. The lookup depends on
' GCampo1-3, Gtabla and GCondicion being set before it is called.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Cursor = Cursors.WaitCursor

        Dim sValor As String = Nothing
        ' The lookup reads these shared fields, so each branch must point them at that system's
        ' concept table before BuscaF3 runs.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            OdbConnection.GCampo1 = "Ccodigoc01"
            OdbConnection.GCampo2 = "Cnombrec01"
            OdbConnection.Gtabla = "Mgw10006"
            OdbConnection.GCampo3 = "CIDALMASUM"
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
            OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
            OdbConnection.Gtabla = "admConceptos"
            OdbConnection.GCampo3 = "CIDALMASUM"
        Else
            OdbConnection.GCampo1 = "ID"
            OdbConnection.GCampo2 = "Value"
            OdbConnection.Gtabla = "vwcboDocumentType"
            OdbConnection.GCampo3 = "0"
        End If

        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            ' When configuration row ident=68 is enabled, the user's allowed concept codes come
            ' from a comma-separated list in tblconceptostk; otherwise ElaboraFiltro builds the
            ' filter.
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I") Then
                sValor = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1003", "S").Trim
                If sValor = "NULL" Then
                    sValor = "0"
                Else
                    ' Each comma becomes a closing quote, comma and opening quote, so "A,B"
                    ' becomes "Ccodigoc01 in ('A','B')".
                    sValor = sValor.Replace(",", "','")
                    sValor = "Ccodigoc01 in ('" & sValor & "')"
                End If
            Else
                sValor = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "Ccodigoc01", "'", "")
                If sValor = "NULL" Then
                    sValor = "0"
                End If
            End If

        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I") Then
                sValor = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1003", "S").Trim
                ' This branch also treats an empty list as no filter, which the previous branch
                ' does not.
                If sValor = "NULL" Or sValor = "" Then
                    sValor = "0"
                Else
                    sValor = sValor.Replace(",", "','")
                    sValor = "CCODIGOCONCEPTO in ('" & sValor & "')"
                End If

            Else
                sValor = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "CCODIGOCONCEPTO", "'", "")
                If sValor = "NULL" Then
                    sValor = "0"
                End If
            End If
        Else

            ' No per-user filter applies here; the filter is built from "ID" alone.
            sValor = ICLSLlenacontrol.ElaboraFiltro("ID", "ID", "'", "")

        End If

        ' "0" marks "no usable filter"; the else branch then restricts to document type 0 (or ID
        ' 17) instead of document type 33.
        If sValor <> "0" Then

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The condition is left ending in an open AND, so it is only a complete clause
                ' once more text is appended to GCondicion.
                OdbConnection.GCondicion = "WHERE " & sValor & " AND Ciddocum01 = 33 AND "
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCondicion = "WHERE " & sValor & " AND CIDDOCUMENTODE = 33 AND "
            Else
                OdbConnection.GCondicion = "WHERE " & sValor & " AND "
            End If

        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 AND "
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 AND "
            Else
                OdbConnection.GCondicion = "WHERE ID = 17 AND "
            End If
        End If

        ' BuscaF3 must finish before the next lines run, because they read the selection from
        ' FrmGen002_Busquedas's shared fields.
        IClsConfiguraControl.BuscaF3(txtCodConcep, 33, 3, Nothing)

        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        ' sIdAlmacen is a form-level field, so the warehouse chosen here stays available to the
        ' form's other handlers.
        sIdAlmacen = FrmGen002_Busquedas.Gidentificador

        ' With configuration ident=66 set, a concept with no warehouse ("0" or empty) is rejected
        ' and nothing further happens; otherwise warehouse "1" is used as the default.
        If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=102 and ident=66", "S").Trim Then
            If sIdAlmacen = "0" Or sIdAlmacen = "" Then
                MsgBox("Es forzoso que al concepto seleccionado, se le configure el almacén en el sistema Administrativo...", MsgBoxStyle.Exclamation)
                Cursor = Cursors.Arrow
                Exit Sub
            End If
        Else
            If sIdAlmacen = "0" Or sIdAlmacen = "" Then
                sIdAlmacen = "1"
            End If
        End If

        Cursor = Cursors.Arrow
    End Sub
    Private Sub FrmAlm06_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor = Cursors.WaitCursor

        ' Both groups start disabled.
        grb01.Enabled = False
        grb02.Enabled = False

        IClsConfiguraControl.InicializaForm(Me, "Distribución de Inventario ->>Salidas")
        OdbConnection.tipoMovimiento = "Salida"
        ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "", 4)
        BackColor = System.Drawing.SystemColors.Control

        cAlmacen.DisplayMember = "cnombrec01"
        cAlmacen.ValueMember = "ccodigoa01"
        rdbConsumo.Checked = False

        Dim oDts As DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            oDts = iclsDevuelveDts.DevuelveDTS("ccodigoa01", "mgw10003", "where CIDALMACEN>0", 1).Tables(0)
        Else
            ' The alias keeps the column name the same as the other system's, so the code reading
            ' column 0 works for both.
            oDts = iclsDevuelveDts.DevuelveDTS("CCODIGOALMACEN ccodigoa01", "admAlmacenes", "where CIDALMACEN>0", 2).Tables(0)
        End If

        ' Only the trimmed code is added as a plain string item.
        For i = 0 To oDts.Rows.Count - 1
            cAlmacen.Items.Add(oDts(i)(0).ToString.Trim)
        Next
        Cursor = Cursors.Arrow
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim iDts As DataTable

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Each folio reads order number + folio, "->", document type, plus "_" and series
                ' when a series exists. STR right-pads the number, so orden 12, folio "A", tipodoc
                ' "OP", series "B" trims to "12A->OP_B", and an empty series gives "12A->OP".
                iDts = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden", 4).Tables(0)
            Else
                ' Here a NULL series is treated the same as an empty one.
                iDts = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden", 0).Tables(0)
            End If

            ' The layers list is emptied only when the distribution grid already holds rows.
            If dgvDistribucion.Rows.Count > 0 Then OdbConnection.lstCapas.Clear()
            dgvDestino.Rows.Clear()
            dgvFuente.Rows.Clear()
            cmbFolioInicio.Items.Clear()

            If iDts.Rows.Count > 0 Then
                For i = 0 To iDts.Rows.Count - 1
                    cmbFolioInicio.Items.Add(iDts(i)(0).ToString.Trim)
                    ' dgvFuente gets the order ident in its first column and the display folio in
                    ' its second.
                    dgvFuente.Rows.Add(iDts(i)(1).ToString.Trim, iDts(i)(0).ToString.Trim)
                Next
                dgvFuente.PerformLayout()

                ' Because the query is ordered by orden, the default start is the lowest open
                ' order.
                cmbFolioInicio.Text = iDts(0)(0).ToString.Trim

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Before any start is picked, the end list holds every open order, with no
                    ' ordering in the query.
                    cmbFolioFin.DataSource = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0", 1).Tables(0)
                Else
                    cmbFolioFin.DataSource = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0", 4).Tables(0)
                End If

                ' The range panel is brought to the front at a fixed position so the user picks a
                ' start and end folio before moving on.
                PnlRango.Location = New System.Drawing.Point(180, 120)
                PnlRango.BringToFront()
                PnlRango.Visible = True
                pnlMenu.Enabled = True
                grbDocto.Enabled = False
                grbProrra.Enabled = False
            Else
                ' With no open orders, the range panel is hidden and the menu and groups are
                ' disabled.
                ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existen órdenes de producción abiertas", 5)
                LblInfo.Focus()
                PnlRango.Visible = False
                pnlMenu.Enabled = False
                grbDocto.Enabled = False
                grbProrra.Enabled = False
                LblInfo.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Cursor = Cursors.Arrow
    End Sub
    Private Sub cmbFolioInicio_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedValueChanged
        Cursor = Cursors.WaitCursor
        Try

            Dim sFolioI As String = cmbFolioInicio.Text
            ' The order number is the leading digits of the folio text (orden + folio + '->' + tipodoc).
            sFolioI = Val(ClsFuncionesTK.NumeroDeOrden(sFolioI)).ToString
            Dim dFolioI As Decimal
            ' Reparsing with the invariant culture makes the number go into the SQL with a dot
            ' decimal separator whatever the machine culture is.
            If Not Decimal.TryParse(sFolioI, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, dFolioI) Then
                Throw New FormatException("El folio inicial no es válido")
            End If
            sFolioI = dFolioI.ToString(System.Globalization.CultureInfo.InvariantCulture)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The end list is re-queried with orden >= start, so the end folio cannot come
                ' before the start folio.
                cmbFolioFin.DataSource = iclsDevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND orden>=" & sFolioI & " AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden", 2).Tables(0)
            Else
                cmbFolioFin.DataSource = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND orden>=" & sFolioI & " AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden", 1).Tables(0)
            End If

        Catch ex As Exception
            ' A failed parse or query only shows its message, and the end list keeps its previous
            ' contents.
            MessageBox.Show(ex.Message)
        End Try
        Cursor = Cursors.Arrow
    End Sub
End Class
