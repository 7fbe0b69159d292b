' Lets the user choose production orders from dtOrdProd and then lists the raw materials those
' orders consumed. tsbBuscar_Click binds the orders to the folio-range combos and the source grid.
' The radio buttons pick one of three selection modes: folio range, date range, or a free list
' built by moving rows between dgvFuente and dgvDestino. tsbAnalizar_Click turns the chosen mode
' into a comma-separated list in the form-level idents field and passes it to llenarGridMP, which
' queries consumption per product and fills dgvMateriaPrima. tsbBuscar_Click must run before folio
' or free mode can give results, because it fills the combos and the source grid.
Imports System.Data.SqlClient
Imports Core.Valida.Elemento

Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets both order grids and rebuilds the pickers from dtOrdProd. If dtOrdProd is empty, it
    ''' shows a message and hides the range panel instead.
    ''' </summary>
    Private Sub tsbBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBuscar.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        Try
            PnlRango.Visible = 1
            pnlMenu.Enabled = 1
            grbDocto.Enabled = 1
            grbProrra.Enabled = 0
            ' The shared OdbConnection.lstCapas list is cleared here only when the distribution
            ' grid has rows.
            If dgvDistribucion.Rows.Count > 0 Then
                OdbConnection.lstCapas.Clear()
            End If
            dgvDestino.Rows.Clear()
            dgvFuente.Rows.Clear()

            If dtOrdProd.Rows.Count > 0 Then
                cmbFolioInicio.DataSource = dtOrdProd
                cmbFolioInicio.DisplayMember = "folio"
                cmbFolioInicio.ValueMember = "id_auto"

                Dim dtdto As New DataTable
                ' The end combo is bound to its own copy of the table. If both combos used the
                ' same DataTable, they would share one CurrencyManager, and choosing a start folio
                ' would move the end folio too.
                dtdto = dtOrdProd.Copy
                cmbFolioFin.DataSource = dtdto
                cmbFolioFin.DisplayMember = "folio"
                cmbFolioFin.ValueMember = "id_auto"
                ' Column 0 gets the folio the user sees and column 1 gets the ident. Free mode in
                ' tsbAnalizar_Click reads cells(1), so this column order must not change.
                For i = 0 To dtOrdProd.Rows.Count - 1 Step 1
                    dgvFuente.Rows.Add(dtOrdProd(i)("folio").ToString().Trim, dtOrdProd(i)("ident").ToString().Trim)
                Next
                dgvFuente.PerformLayout()
            Else
                ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existen Órdenes de producción con movimientos de entradas")
                PnlRango.Visible = 0
                pnlMenu.Enabled = 0
                grbDocto.Enabled = 1
                grbProrra.Enabled = 0
                LblInfo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the material results and re-enables every panel, including grbProrra, which
    ''' tsbBuscar_Click disables.
    ''' </summary>
    Private Sub tsbCancelarMovEnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        dgvMateriaPrima.Rows.Clear()
        PnlRango.Visible = 1
        pnlMenu.Enabled = 1
        grbDocto.Enabled = 1
        grbProrra.Enabled = 1
    End Sub
    ''' <summary>
    ''' One handler serves all three mode radio buttons and branches on the sender's Name. The
    ''' clicked mode's group box is enabled, the other two are unchecked and disabled, and old
    ''' results are cleared because they may belong to a different selection.
    ''' </summary>
    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click, rdbFecha.Click, rdbFolio.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        dgvMateriaPrima.Rows.Clear()

        If rb.Name = "rdbFolio" Then
            grb01.Enabled = True
            rdbFecha.Checked = 0
            grb02.Enabled = 0
            rdbLibre.Checked = 0
            grb03.Enabled = 0
        ElseIf rb.Name = "rdbFecha" Then
            grb02.Enabled = True
            rdbFolio.Checked = 0
            grb01.Enabled = 0
            rdbLibre.Checked = 0
            grb03.Enabled = 0
        ElseIf rb.Name = "rdbLibre" Then
            grb03.Enabled = True
            rdbFolio.Checked = 0
            grb01.Enabled = 0
            rdbFecha.Checked = 0
            grb02.Enabled = 0
        End If
    End Sub

    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        If dgvFuente.RowCount > 0 Then
            ' Moves the focused row: copies its folio and ident into the destination grid, then
            ' removes it from the source, so an order sits in only one of the two grids.
            dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value)
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        ' Appends every source row after any rows already in the destination, keeping their order,
        ' then empties the source.
        For i = 0 To dgvFuente.RowCount - 1 Step 1
            dgvDestino.Rows.Add(dgvFuente.Item(0, i).Value, dgvFuente.Item(1, i).Value)
        Next
        dgvFuente.Rows.Clear()
    End Sub
    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value)
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        For i = 0 To dgvDestino.RowCount - 1 Step 1
            dgvFuente.Rows.Add(dgvDestino.Item(0, i).Value, dgvDestino.Item(1, i).Value)
        Next
        dgvDestino.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Builds idents from the active mode. Folio and date modes filter dtOrdProd with
    ''' DataTable.Select. Free mode reads the idents from the destination grid. The grid is filled
    ''' only if at least one ident was gathered.
    ''' </summary>
    Private Sub tsbAnalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAnalizar.Click
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        Try
            Dim _Filtro = ""
            idents = ""
            dgvMateriaPrima.Rows.Clear()
            If dtOrdProd.Rows.Count > 0 Then
                If rdbFolio.Checked Then
                    ' The range runs on id_auto, the combos' ValueMember, and both ends are
                    ' included. For example, values 5 and 9 give "id_auto >= 5 And id_auto <=9".
                    ' If the start value is greater than the end value, no rows match.
                    _Filtro += "id_auto >= " & cmbFolioInicio.SelectedValue.ToString().Trim & " And id_auto <=" & cmbFolioFin.SelectedValue.ToString().Trim()
                ElseIf rdbFecha.Checked Then
                    ' Both dates are written into the filter as quoted dd/MM/yyyy text.
                    _Filtro += "cfecha >= '" & dtpFechaI.Value.ToString("dd/MM/yyyy") & "' And cfecha <= '" & dtpFechaF.Value.ToString("dd/MM/yyyy") & "'"
                End If

                If rdbFolio.Checked Or rdbFecha.Checked Then
                    Dim drProducidos As DataRow() = dtOrdProd.Select(_Filtro)
                    If drProducidos.Length > 0 Then
                        For Each Doc As DataRow In drProducidos
                            idents += Doc("ident").ToString().Trim & ","
                        Next
                        ' Drops the trailing comma, so "12,15," becomes "12,15".
                        idents = idents.Substring(0, idents.LastIndexOf(","))
                    End If
                Else
                    If dgvDestino.Rows.Count > 0 Then
                        For Each row As DataGridViewRow In dgvDestino.Rows
                            ' Cell 1 holds the ident that tsbBuscar_Click and the move buttons
                            ' carry along with each folio.
                            idents += row.Cells(1).Value.ToString().Trim & ","
                        Next
                        idents = idents.Substring(0, idents.LastIndexOf(","))
                    End If
                End If
                ' An empty idents leaves dgvMateriaPrima cleared, as it was at the start of the
                ' method.
                If idents <> "" Then
                    llenarGridMP(idents)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Expects idents as a comma-separated list, which is placed directly inside an SQL IN (...)
    ''' clause. Each result row is one product with its summed salida_act.
    ''' </summary>
    Private Sub llenarGridMP(idents As String)
        Trace.TraceInformation($"{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Namespace}.{System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name}.{System.Reflection.MethodBase.GetCurrentMethod.Name}|")
        Try
            Dim dtDatos As New DataTable
            dgvMateriaPrima.Rows.Clear()
            OdbConnection.lstCapas.Clear()

            ' Two SQL dialects are used. Both build a document key of orden+folio, "->", tipodoc,
            ' and "_seriedoc" when a series exists. They then keep every planea_produccion row
            ' whose key matches a document of any given ident, so rows sharing those documents are
            ' counted as well. Only seccion 3 to 6 is included. The AdminPAQ branch aliases its
            ' short column names to the names the loop below reads.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtDatos = (iclsDevuelveDts.DevuelveDTS("m5.CIDPRODU01 as CIDPRODUCTO, m5.ccodigop01 as CCODIGOPRODUCTO, m5.cnombrep01 as CNOMBREPRODUCTO,sum(salida_act) consumos", "planea_produccion pp inner join mgw10005 m5 on pp.idprodu01=m5.cidprodu01", "where IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) in(select IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) from planea_produccion pp where pp.ident in(" & idents & ")) and pp.seccion between 3 and 6 group by m5.CIDPRODU01, m5.ccodigop01, m5.cnombrep01", 0)).Tables(0)
            Else
                ' Uses CASE instead of IIF and treats a NULL seriedoc like an empty one. Unlike
                ' the AdminPAQ branch, it also keeps only products whose CCONTROLEXISTENCIA is in
                ' the listed set.
                dtDatos = (iclsDevuelveDts.DevuelveDTS("m5.CIDPRODUCTO, m5.CCODIGOPRODUCTO, m5.CNOMBREPRODUCTO,sum(salida_act) consumos", "planea_produccion pp inner join admProductos m5 on pp.idprodu01=m5.CIDPRODUCTO", "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END in(select CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END from planea_produccion pp where pp.ident in(" & idents & ")) and pp.seccion between 3 and 6 and M5.CCONTROLEXISTENCIA in (1,9, 17,3,25) group by m5.CIDPRODUCTO, m5.CCODIGOPRODUCTO, m5.CNOMBREPRODUCTO")).Tables(0)
            End If
            For p = 0 To dtDatos.Rows.Count - 1 Step 1
                ' Column 0 is the product id. Products that appear as idprodp in sustitucionmulti
                ' are left out; only a count of 0 adds the row.
                If iclsDevuelveDts.DevuelveValor("count(idprodp)", "sustitucionmulti", "where idprodp=" & dtDatos(p)(0), "I") = 0 Then
                    ' Each row takes the warehouse code from the first row of dtAlm. The quantity
                    ' starts at zero, formatted with OdbConnection.iDecimalesUnidades decimals, so
                    ' 2 gives "0.00". The summed consumption goes in the last column.
                    dgvMateriaPrima.Rows.Add(dtDatos(p)("CIDPRODUCTO").ToString().Trim,
                                         dtDatos(p)("CCODIGOPRODUCTO").ToString().Trim,
                                         dtDatos(p)("CNOMBREPRODUCTO").ToString().Trim,
                                         dtAlm(0)("CCODIGOALMACEN").ToString().Trim,
                                         FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, 0, 0),
                                         dtDatos(p)("consumos").ToString().Trim)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
