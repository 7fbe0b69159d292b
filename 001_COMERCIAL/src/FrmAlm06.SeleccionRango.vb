' Handles the mode-selection and grid events of FrmAlm06. Three radio buttons choose a folio, date
' or free mode, and each mode enables its own group box. Four buttons move rows between dgvFuente
' and dgvDestino. Editing a materials row works in one of two ways, depending on sTipoSistema. It
' either fetches on-hand stock for the row's product and warehouse, or checks the requested
' quantity against the stock already shown.
Imports System.Data.Odbc
Imports System.Drawing.Color
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Private Sub cmbFolioFin_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFolioFin.SelectedValueChanged

    End Sub

    Private Sub dtpFechaF_RegionChanged(sender As Object, e As EventArgs) Handles dtpFechaF.RegionChanged
        MsgBox(dtpFechaF.Value)
    End Sub

    ''' <summary>
    ''' One handler serves all three radios, and the sender's Name picks the group box to enable.
    ''' The other two radios are unchecked and their boxes disabled, so one group box stays enabled.
    ''' Clearing dgvMateriaPrima and chb01 first stops rows loaded under an earlier mode from
    ''' carrying over.
    ''' </summary>
    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click, rdbFecha.Click, rdbFolio.Click
        chb01.Checked = False
        Dim iRadioButton As RadioButton = CType(sender, RadioButton)
        dgvMateriaPrima.Rows.Clear()
        Select Case iRadioButton.Name
            Case "rdbFolio"
                grb01.Enabled = True
                rdbFecha.Checked = False
                grb02.Enabled = False
                rdbLibre.Checked = False
                grb03.Enabled = False
            Case "rdbFecha"
                grb02.Enabled = True
                rdbFolio.Checked = False
                grb01.Enabled = False
                rdbLibre.Checked = False
                grb03.Enabled = False
            Case "rdbLibre"
                grb03.Enabled = True
                rdbFolio.Checked = False
                grb01.Enabled = False
                rdbFecha.Checked = False
                grb02.Enabled = False
        End Select
    End Sub

    Private Sub btnAgregaUno_Click(sender As Object, e As EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            ' Only the first two cells of the selected row are copied. The row is then removed
            ' from dgvFuente, so it is moved rather than duplicated.
            dgvDestino.Rows.Add(dgvFuente.Item(0, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(1, dgvFuente.CurrentRow.Index).Value)
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnAgregaTodo_Click(sender As Object, e As EventArgs) Handles btnAgregaTodo.Click
        ' Every row is copied in order, and dgvFuente is then cleared in a single step.
        For i = 0 To dgvFuente.RowCount - 1 Step 1
            dgvDestino.Rows.Add(dgvFuente.Item(0, i).Value, dgvFuente.Item(1, i).Value)
        Next
        dgvFuente.Rows.Clear()
    End Sub

    Private Sub btnRegresaUno_Click(sender As Object, e As EventArgs) Handles btnRegresaUno.Click
        ' Does the reverse of btnAgregaUno_Click, moving the selected row back to dgvFuente.
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value)
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnRegresaTodo_Click(sender As Object, e As EventArgs) Handles btnRegresaTodo.Click
        For i = 0 To dgvDestino.RowCount - 1 Step 1
            dgvFuente.Rows.Add(dgvDestino.Item(0, i).Value, dgvDestino.Item(1, i).Value)
        Next
        dgvDestino.Rows.Clear()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        llenarGrid()
    End Sub

    Private Sub dgvMateriaPrima_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMateriaPrima.CellContentClick

    End Sub

    Private Sub dgvMateriaPrima_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMateriaPrima.CellEndEdit
        Dim sCadena As String
        Dim dExistencia As Double

        ' Editing column 0 recomputes the stock, and editing column 5 validates the quantity.
        ' These checks test fixed positions, while the cells being read and written use the named
        ' column variables.
        If e.ColumnIndex = 0 Then
            sCadena = Nothing
            Select Case sTipoSistema
                Case "AdminPAQ"
                    ' Single quotes are doubled so the code stays inside the SQL literal. The
                    ' returned id is trimmed and given a prefix, so id 4 gives "cidalmacen=4". For
                    ' any other sTipoSistema, sCadena stays Nothing.
                    sCadena = "cidalmacen=" + iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE Ccodigoa01='" & Convert.ToString(dgvMateriaPrima.Item(colCodAlmacenMP, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim
                Case "LORLEREL I COMERCIAL"
                    sCadena = "cidalmacen=" + iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE Ccodigoalmacen='" & Convert.ToString(dgvMateriaPrima.Item(colCodAlmacen, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim
                Case Else

            End Select
            Select Case sTipoSistema
                Case "AdminPAQ"
                    ' The product id found by code is passed with the warehouse filter, dtpFecha's
                    ' two-digit month and its year. For example, March 2024 passes "03" and
                    ' "2024".
                    dExistencia = FormatNumber(iclsFuncionesTk.ExistenciasAdmin2(iclsDevuelveDts.DevuelveValor("Cidprodu01", "mgw10005", "WHERE Ccodigop01='" & Convert.ToString(dgvMateriaPrima.Item(colCodMP, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim, sCadena, dtpFecha.Value.Month.ToString("00"), dtpFecha.Value.Year.ToString), iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault)
                Case "LORLEREL I COMERCIAL"
                    dExistencia = FormatNumber(iclsFuncionesTk.ExistenciasAdmin2(iclsDevuelveDts.DevuelveValor("Cidproducto", "admProductos", "WHERE Ccodigoproducto='" & Convert.ToString(dgvMateriaPrima.Item(colNumeroMP, e.RowIndex).Value).Replace("'", "''") & "'", "S").Trim, sCadena, dtpFecha.Value.Month.ToString("00"), dtpFecha.Value.Year.ToString), iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                Case Else

            End Select

            Select Case sTipoSistema
                Case "AdminPAQ", "LORLEREL I COMERCIAL"
                    ' Only the two recognised system types write this cell.
                    dgvMateriaPrima.Item(colCantidadExistente, e.RowIndex).Value = FormatNumber(dExistencia, iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Case Else
            End Select
        ElseIf e.ColumnIndex = 5 Then
            ' Both cells go through CDbl, so they must hold numeric text. If the stock covers the
            ' request, the request is copied to colFisico, so stock 10 and request 7 gives 7.
            If CDbl(dgvMateriaPrima.Item(colCantidadExistente, e.RowIndex).Value) >= CDbl(dgvMateriaPrima.Item(colCantidad, e.RowIndex).Value) Then
                dgvMateriaPrima.Item(colFisico, e.RowIndex).Value = FormatNumber(dgvMateriaPrima.Item(colCantidad, e.RowIndex).Value, iDecimalesUnidades, TriState.UseDefault, TriState.False, TriState.True)
            Else
                Dim bExistenciaObligatoria As Byte
                If sTipoSistema = "AdminPAQ" Then
                    ' Each system type reads the mandatory-stock flag from its own parameters
                    ' table.
                    bExistenciaObligatoria = CByte(iclsDevuelveDts.DevuelveValor("CBANOBLI01", "MGW10000", "", "S"))
                Else
                    bExistenciaObligatoria = CByte(iclsDevuelveDts.DevuelveValor("CBANOBLIGATORIOEXISTENCIA", "admParametros", "", "S"))
                End If
                ' When the flag is 1, the user is warned and the physical quantity is reset to
                ' zero. Any other value leaves colFisico unchanged.
                If bExistenciaObligatoria = 1 Then
                    MsgBox("La cantidad a distribuir debe ser menor a las existencias", MsgBoxStyle.OkOnly)
                    dgvMateriaPrima.Item(colFisico, e.RowIndex).Value = FormatNumber(0, iDecimalesUnidades, TriState.False, TriState.True, TriState.False)
                End If
            End If
        End If


    End Sub

End Class
