Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

#Region "Eventos del Formulario"

    Private Sub PnlRango_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PnlRango.Paint
    End Sub

    ''' <summary>
    ''' Sumatoria de Unidades y materias primas
    ''' </summary>
    Private Sub sumatoria(ByVal sCodigo As String, ByVal dCantidad As Double)
        Dim nIndice As Integer = 0

        ' The new-row line is never searched. Only the first row whose code matches is updated,
        ' and an unmatched code changes nothing.
        For nIndice = 0 To dgvTotales.RowCount - 2
            If dgvTotales(0, nIndice).Value.ToString.Trim = sCodigo Then
                ' The result is stored as formatted text, so later reads depend on CDbl parsing it
                ' back.
                dgvTotales(2, nIndice).Value = FormatNumber(CDbl(dgvTotales(2, nIndice).Value) + dCantidad, iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)
                Exit For
            End If
        Next
    End Sub

    Private Sub distribucion()
        Dim nIndice As Integer = 0
        Dim nIndice2 As Integer = 0
        Dim dDistribucion As Double = 0
        Dim sUnidad As String = Nothing

        For nIndice = 0 To dgvDistribucion.RowCount - 1
            'Calculo de la Distribucion
            dDistribucion = 0
            sUnidad = Nothing
            ' Unlike sumatoria, this scan covers all but the last row of the totals grid.
            For nIndice2 = 0 To dgvTotales.RowCount - 2
                If dgvTotales(0, nIndice2).Value.ToString.Trim = dgvDistribucion(1, nIndice).Value.ToString.Trim Then
                    ' The share is column 3 over column 2. For example, 50 / 200 = 0.25, so an
                    ' explosion of 40 gets 10. A zero in column 2 gives Infinity or NaN rather
                    ' than an error.
                    dDistribucion = CDbl(dgvTotales(3, nIndice2).Value) / CDbl(dgvTotales(2, nIndice2).Value)
                    sUnidad = dgvTotales(4, nIndice2).Value.ToString.Trim
                    Exit For
                End If
            Next

            'Asignacion de la Distribucion
            dgvDistribucion(4, nIndice).Value = FormatNumber(dgvDistribucion(3, nIndice).Value * dDistribucion, iDecimalesUnidades, TriState.True, TriState.UseDefault, TriState.UseDefault)
            ' If no code matches, the row gets 0 and an empty warehouse.
            dgvDistribucion(5, nIndice).Value = sUnidad
        Next
    End Sub

    Private Sub tsbCancelarMovEnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        PnlRango.Visible = False
        pnlMenu.Enabled = True
        grbDocto.Enabled = True
        grbProrra.Enabled = True
    End Sub

    Private Function totalDistribucion() As Double
        Dim nIndice As Integer = 0
        Dim dTotal As Double = 0

        ' The last row of the grid is left out of the sum.
        For nIndice = 0 To dgvMateriaPrima.RowCount - 2
            dTotal += CDbl(dgvMateriaPrima(4, nIndice).Value)
        Next
        Return dTotal
    End Function
#End Region

End Class
