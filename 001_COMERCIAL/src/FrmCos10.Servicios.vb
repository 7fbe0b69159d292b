' Lets the user pick which factor-assigned services will have their cost distributed, then opens a
' range panel listing open production orders to receive it. On load the service grid is filled
' from the product catalogue of whichever system OdbConnection.sTipoSistema names, with every row
' starting selected and a zero amount, and the next folio is proposed. Clicks and the Enter key on
' the image column toggle a row through the shared cSelecion flag, which the toolbar button later
' sums and checks. The toolbar button refuses to continue while any selected row has a zero
' amount. Only when open orders exist does it lock the menu and groups and show PnlRango.
Partial Public Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private Sub FrmCos10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call iclsConfiguraControl.InicializaForm(Me, "Distribución de gastos por factor")
            Me.BackColor = SystemColors.Control
            Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            Call llenarServicio()
            ' The proposed folio is one above the highest stored in tbldistribucion; any failure
            ' in the lookup or the conversion falls to the catch and is shown as a message.
            Me.txtFolio.Text = CInt(iCLSdevuelveDts.DevuelveValor("max(folio)", "tbldistribucion", "", "I").Trim) + 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub llenarServicio()
        Dim dts As DataTable
        ' Both branches run the same join, but each uses its own back end's table and column names
        ' and a different database; grouping collapses a service with several factor rows into one
        ' grid row.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dts = iCLSdevuelveDts.DevuelveDTS("CCODIGOP01,CNOMBREP01,CIDPRODU01", "tblfactorServ PS inner join mgw10005 M05 on PS.idservicio=M05.CIDPRODU01", "group by CCODIGOP01,CNOMBREP01,CIDPRODU01", BASEMPA).Tables(0)
        Else
            dts = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,CIDPRODUCTO", "tblfactorServ PS inner join admProductos M05 on PS.idservicio=M05.CIDPRODUCTO", "group by CCODIGOPRODUCTO,CNOMBREPRODUCTO,CIDPRODUCTO", BASEMSQL).Tables(0)
        End If
        Me.dgvServicios.Rows.Clear()

        If dts.Rows.Count > 0 Then
            For i As Integer = 0 To dts.Rows.Count - 1
                ' Columns are filled by position: code, name, tick image, product id, selection
                ' flag "1" and a zero amount formatted with the configured unit decimals, so every
                ' service starts selected.
                Me.dgvServicios.Rows.Add(dts(i).Item(0).ToString, dts(i).Item(1), My.Resources.tick, dts(i).Item(2), "1", FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False))
            Next
            Me.dgvServicios.CurrentCell = Me.dgvServicios.Rows(0).Cells(0)
        Else
            MsgBox("Debes de asignar factor a los servicios")
        End If
    End Sub

    Private Sub dgvServicios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvServicios.CellClick
        ' RowIndex is -1 for a header click, which has no row to toggle.
        If e.RowIndex >= 0 Then
            Call seleccionCelda(e.ColumnIndex)
        End If
    End Sub

    Private Sub dgvServicios_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvServicios.CellEnter

    End Sub

    ''' <summary>
    ''' Only column 2, where llenarServicio puts the tick image, toggles, and the row acted on is
    ''' CurrentRow. Unselecting also zeroes CImporte, so a row that is selected again must be given
    ''' its amount again before the toolbar check passes.
    ''' </summary>
    Private Sub seleccionCelda(iCol As Integer)
        If iCol = 2 Then
            If dgvServicios.Item("cSelecion", dgvServicios.CurrentRow.Index).Value = "1" Then
                dgvServicios.Item("cExist", dgvServicios.CurrentRow.Index).Value = My.Resources.nada
                dgvServicios.Item("cSelecion", dgvServicios.CurrentRow.Index).Value = "0"
                dgvServicios.Item("CImporte", dgvServicios.CurrentRow.Index).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
            Else
                dgvServicios.Item("cExist", dgvServicios.CurrentRow.Index).Value = My.Resources.tick
                dgvServicios.Item("cSelecion", dgvServicios.CurrentRow.Index).Value = "1"
            End If
        End If
    End Sub

    Private Sub dgvServicios_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvServicios.KeyDown
        ' Enter gives the keyboard the same toggle as a click, for whichever column the current
        ' cell is in.
        If e.KeyCode = Keys.Enter AndAlso dgvServicios.CurrentCell IsNot Nothing Then
            Call seleccionCelda(dgvServicios.CurrentCell.ColumnIndex)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim dts As DataTable
        Try
            Dim iNumRegistrosOrigen As Integer = 0
            Dim bFlagDestino As Byte = 0
            Dim bFlagOrigen As Boolean
            For i As Integer = 0 To Me.dgvServicios.RowCount - 1
                ' cSelecion holds "1" or "0", so summing it counts the selected rows; flags 1, 0,
                ' 1 give a count of 2.
                iNumRegistrosOrigen += CInt(Me.dgvServicios("cSelecion", i).Value)
                ' A row blocks the action only when it is selected and its amount converts to
                ' zero; the first such row stops everything and names its product code.
                bFlagOrigen = CBool(Me.dgvServicios.Item("cSelecion", i).Value = "1" And CDbl(Me.dgvServicios.Item("CImporte", i).Value) = 0)
                If bFlagOrigen Then
                    MsgBox("No se ha asignado importe al servicio: " & Me.dgvServicios.Item("cCodigoProducto", i).Value)
                    Exit Sub
                End If
            Next
            If iNumRegistrosOrigen > 0 Then
                ' Lists orders with seccion 1, padre '0', ent_prod above zero and bcierrecos 0,
                ' labelled as order number plus folio, an arrow, the document type and, when a
                ' series exists, an underscore and the series; orden 3, folio A12, tipodoc OP,
                ' series B gives 3A12->OP_B. The other branch also treats a NULL series as empty.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dts = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden").Tables(0)
                Else
                    dts = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio,ident", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden").Tables(0)
                End If

                dgvDestino.Rows.Clear()

                dgvFuente.Rows.Clear()
                Me.cmbFolioInicio.Items.Clear()
                If dts.Rows.Count > 0 Then
                    For i As Integer = 0 To dts.Rows.Count - 1
                        Me.cmbFolioInicio.Items.Add(dts(i).Item(0).ToString.Trim)
                        ' The combo gets only the label, while dgvFuente also keeps ident beside
                        ' it.
                        Me.dgvFuente.Rows.Add(dts(i).Item(0).ToString.Trim, dts(i).Item(1).ToString.Trim)
                    Next
                    dgvFuente.PerformLayout()
                    ' The range start defaults to the first order by orden; the end combo is bound
                    ' to a fresh run of the same query without ident.
                    Me.cmbFolioInicio.Text = dts(0).Item(0).ToString.Trim
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Me.cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden").Tables(0)
                    Else
                        Me.cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND padre='0' and ent_prod>0 and bcierrecos=0 order by orden").Tables(0)
                    End If

                    ' Showing the range panel while disabling the menu and both group boxes keeps
                    ' the user inside the range choice.
                    Me.PnlRango.Location = New Point(6, 45)
                    Me.PnlRango.Visible = True
                    Me.pnlMenu.Enabled = False
                    Me.grbDocto.Enabled = False
                    Me.grbProrra.Enabled = False
                Else
                    ' With no open orders the panel stays hidden and the menu stays usable, so the
                    ' user can go back to the service grid.
                    Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No existen Órdenes de producciones abiertas", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                    Me.LblInfo.Focus()
                    Me.PnlRango.Visible = False
                    Me.pnlMenu.Enabled = True
                    Me.grbDocto.Enabled = False
                    Me.grbProrra.Enabled = False
                    Me.LblInfo.Focus()
                End If
            Else

                Call iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "No ha seleccionado ningún servicio para su distribución", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                Me.LblInfo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
