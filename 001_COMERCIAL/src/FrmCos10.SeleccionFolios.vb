' Handlers for a form that starts a new distribution folio and moves rows between a source grid
' and a destination grid, plus lookup helpers over distribution entries and folio lists. Moving
' forward copies source columns 3 and 7 into the destination's two columns; moving back puts those
' two values into the source's first two cells.
Partial Public Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' The "max (folio)" value from tbldistribucion is trimmed, converted with CInt and
        ' incremented, so a max of 41 gives folio 42.
        txtFolio.Text = CInt(iCLSdevuelveDts.DevuelveValor("max (folio)", "tbldistribucion", "", "I").Trim()) + 1
        dtpFecha.Value = Now
        dgvProrrateo.Rows.Clear()

        For i As Integer = 0 To dgvServicios.RowCount - 1
            ' Column 1 of every service row is reset to zero, formatted with iDecimalesUnidades
            ' decimals.
            dgvServicios.Item(1, i).Value = FormatNumber(0, iDecimalesUnidades)
        Next
    End Sub
    ''' <summary>
    ''' Returns the 1-based position of the first entry matching both orden and codigo, or 0 when
    ''' none matches; a match at index 2 returns 3.
    ''' </summary>
    Private Function buscaElemento(ByVal orden As String, ByVal codigo As String) As Integer
        Dim i As Integer
        buscaElemento = 0
        For i = 0 To lstDistribucion.Count - 1
            If lstDistribucion(i).orden = orden And lstDistribucion(i).codigo = codigo Then
                buscaElemento = i + 1
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Linear scan that stops at the first match; an empty list yields False.
    ''' </summary>
    Private Function buscaFolio(ByVal lista As List(Of Integer), ByVal iFolioP As Integer) As Boolean
        Dim i As Integer
        buscaFolio = False
        For i = 0 To lista.Count - 1
            If lista(i) = iFolioP Then
                buscaFolio = True
                Exit For
            End If
        Next
    End Function
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        sPeriodo = ""
        FrmCos11.ShowDialog()
    End Sub
    ''' <summary>
    ''' One distribution entry, identified by the orden and codigo pair that buscaElemento compares.
    ''' </summary>
    Public Structure estDistribucion
        Public orden As String
        Public codigo As String
        Public idMov As Long
        Public dCantidad As Double
    End Structure
    Private Sub dgvServicios_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvServicios.CellContentClick

    End Sub
    Private Sub btnAgregaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaUno.Click
        If dgvFuente.RowCount > 0 Then
            ' The row is removed only after its values are copied, and both steps use the same
            ' current index.
            dgvDestino.Rows.Add(New Object() {dgvFuente.Item(3, dgvFuente.CurrentRow.Index).Value, dgvFuente.Item(7, dgvFuente.CurrentRow.Index).Value})
            dgvFuente.Rows.RemoveAt(dgvFuente.CurrentRow.Index)
        End If
    End Sub

    Private Sub btnAgregaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaTodo.Click
        ' Rows are copied by index and cleared after the loop, so removing them never shifts the
        ' indices still being read.
        For i As Integer = 0 To dgvFuente.RowCount - 1
            dgvDestino.Rows.Add(New Object() {dgvFuente.Item(3, i).Value, dgvFuente.Item(7, i).Value})
        Next
        dgvFuente.Rows.Clear()
    End Sub

    Private Sub btnRegresaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresaUno.Click
        If dgvDestino.RowCount > 0 Then
            dgvFuente.Rows.Add(New Object() {dgvDestino.Item(0, dgvDestino.CurrentRow.Index).Value, dgvDestino.Item(1, dgvDestino.CurrentRow.Index).Value})
            dgvDestino.Rows.RemoveAt(dgvDestino.CurrentRow.Index)
        End If
    End Sub
    Private Sub btnRegresaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresaTodo.Click
        For i As Integer = 0 To dgvDestino.RowCount - 1
            dgvFuente.Rows.Add(New Object() {dgvDestino.Item(0, i).Value, dgvDestino.Item(1, i).Value})
        Next
        dgvDestino.Rows.Clear()
    End Sub

    Private Sub txtFolio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFolio.TextChanged

    End Sub
End Class
