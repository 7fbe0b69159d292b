' Drives the filter and editing part of the form. Three radio buttons pick folio range, date range
' or free selection, and each one enables the matching controls through estadoControl. Choosing a
' start folio reloads the end-folio list with orders at or after it. The services grid accepts
' only numeric keys in column 4, and finishing an edit in column 10 recalculates and flags the
' row.
Imports System.Data.Odbc

Partial Public Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private Sub LblInfo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblInfo.LostFocus
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg)
    End Sub
    ''' <summary>
    ''' The ten flags map in order to start/end folio, start/end date, source/destination grids and
    ''' the four move buttons. The arguments are only read, so ByRef changes nothing for callers.
    ''' </summary>
    Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean, ByRef opc9 As Boolean, ByRef opc10 As Boolean)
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
    End Sub

    Private Sub rdbFolio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFolio.CheckedChanged
        If rdbFolio.Checked = True Then
            ' Clearing the other radios fires their handlers, but those do nothing because their
            ' Checked is False.
            estadoControl(True, True, False, False, False, False, False, False, False, False)
            rdbFecha.Checked = False

            rdbLibre.Checked = False
        End If
    End Sub
    Private Sub rdbFecha_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFecha.CheckedChanged
        If rdbFecha.Checked = True Then
            estadoControl(False, False, True, True, False, False, False, False, False, False)
            rdbFolio.Checked = False

            rdbLibre.Checked = False
        End If
    End Sub

    Private Sub rdbLibre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbLibre.CheckedChanged
        If rdbLibre.Checked = True Then
            ' Free mode enables only btnRegresaUno (the ninth flag); both grids stay disabled.
            estadoControl(False, False, False, False, False, False, False, False, True, False)
            dgvFuente.Refresh()
            rdbFecha.Checked = False
            rdbFolio.Checked = False
        End If
    End Sub

    Private Sub tsbCancelarMovEnl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        ' Cancelling closes the range panel and hands control back to the menu, locking the
        ' document and prorrateo groups.
        PnlRango.Visible = False
        pnlMenu.Enabled = True
        grbDocto.Enabled = False
        grbProrra.Enabled = False
    End Sub
    Private Sub cmbFolioInicio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFolioInicio.SelectedIndexChanged

    End Sub
    Private Sub cmbFolioInicio_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFolioInicio.SelectedValueChanged
        Try
            ' The concept key marks where the numeric order ends in the combo text. For example,
            ' "0012" followed by the key gives "0012", and CLng turns it into "12". If the key is
            ' absent, IndexOf returns -1 and Substring throws, which the Catch shows as a message.
            Dim sTipoDoc As String = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim

            Dim Hint As String = cmbFolioInicio.Text
            Hint = Hint.Substring(0, Hint.IndexOf(sTipoDoc))
            Hint = CLng(Hint).ToString()

            ' Both branches build "orden+folio->tipodoc" and add "_seriedoc" when a series exists.
            ' The AdminPAQ query uses IIF, while the other uses CASE and also treats a NULL series
            ' as empty. The orden >= filter keeps the end folio from preceding the start.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND orden>=" & Hint & " AND padre='0' and ent_prod>0 order by orden").Tables(0)
            Else
                cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND orden>=" & Hint & " AND padre='0' and ent_prod>0 order by orden").Tables(0)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Valid(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim validar As Char = e.KeyChar
        'Para saber en que columna se esta haciendo la validación

        If dgvServicios.CurrentCell.ColumnIndex = 4 Then
            ' Only column 4 is filtered, allowing digits, backspace and period. Repeated periods
            ' are not blocked.
            If Char.IsDigit(validar) Or validar = ControlChars.Back Or validar = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub dgvServicios_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvServicios.EditingControlShowing
        ' The editing control can be reused between cells, so removing the handler first keeps
        ' Valid attached once.
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    Private Sub dgvServicios_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvServicios.CellEndEdit
        ' An empty column 2 puts a zero in column 3 with digit grouping. Otherwise column 4's
        ' value goes to column 3 ungrouped, with negatives in parentheses. A positive column 7
        ' then sets the column 12 flag to "1" and shows the tick image in column 0.
        If e.ColumnIndex = 10 Then
            If dgvServicios.Item(2, e.RowIndex).Value = "" Then
                dgvServicios.Item(3, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True)
            Else
                dgvServicios.Item(3, e.RowIndex).Value = FormatNumber(dgvServicios.Item(4, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                If CDbl(dgvServicios.Item(7, e.RowIndex).Value) > 0 Then
                    dgvServicios.Item(12, e.RowIndex).Value = "1"
                    dgvServicios.Item(0, e.RowIndex).Value = My.Resources.tick
                End If
            End If
        End If
    End Sub


    Private Sub dgvProrrateo_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProrrateo.CellContentClick

    End Sub


End Class
