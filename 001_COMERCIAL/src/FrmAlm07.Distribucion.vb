' Spreads each raw-material total over the distribution rows in proportion to their entries, then
' trims rounding so each code's distributed quantities add up to its total. The routines share the
' dgvTotales, dgvDistribucion and dgvMateriaPrima grids and round with iDecimalesUnidades.
' sumatoria builds each code's entry total, distribucion turns it into a ratio and scales every
' row, and ajustar puts the rounding remainder onto one row per code.
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    Private Sub ajustar()

        quitaDecimales()
        Dim dSuma, dTotal As Double
        For y As Integer = 0 To dgvTotales.Rows.Count - 1
            dSuma = 0
            ' Rounding at each addition keeps the sum on the same decimal grid as the stored
            ' quantities.
            For x As Integer = 0 To dgvDistribucion.Rows.Count - 1
                If dgvTotales.Item("codigoTotMp", y).Value = dgvDistribucion.Item("codigoProMP", x).Value Then
                    dSuma = FormatNumber(dSuma + CDbl(dgvDistribucion.Item("cantidadProMP", x).Value), iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
                End If
            Next

            dTotal = 0
            ' Any rounding gap goes to a single row. For example, total 10 split over three
            ' entries of 1 gives 3.33 each at two decimals; the sum is 9.99, so 0.01 is added to
            ' one row, making it 3.34.
            If dSuma <> CDbl(dgvTotales.Item("cantidadTotMP", y).Value) Then
                ' iObtenRen gives the last row holding the code, so the whole correction lands on
                ' that row.
                Dim iFila As Integer = iObtenRen(dgvTotales.Item("codigoTotMp", y).Value)
                If dSuma < CDbl(dgvTotales.Item("cantidadTotMP", y).Value) Then
                    dTotal = FormatNumber(CDbl(dgvTotales.Item("cantidadTotMP", y).Value) - dSuma, iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
                    dgvDistribucion.Item("cantidadProMP", iFila).Value = FormatNumber(dgvDistribucion.Item("cantidadProMP", iFila).Value + dTotal, iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
                Else
                    dTotal = FormatNumber(dSuma - CDbl(dgvTotales.Item("cantidadTotMP", y).Value), iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
                    dgvDistribucion.Item("cantidadProMP", iFila).Value = FormatNumber(dgvDistribucion.Item("cantidadProMP", iFila).Value - dTotal, iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
                End If
            End If
        Next

    End Sub

    Public Function iObtenRen(ByVal sCodigo As String) As Integer
        ' Nothing becomes 0 for an Integer, so a code with no distribution row resolves to row 0.
        iObtenRen = Nothing
        For i As Integer = 0 To dgvDistribucion.Rows.Count - 1
            If dgvDistribucion.Item("codigoProMP", i).Value = sCodigo Then
                iObtenRen = i
            End If
        Next
    End Function

    Private Sub sumatoria(sCodigo As String, dCantidad As Double)
        For i = 0 To dgvTotales.RowCount - 1
            ' Codes are compared after trimming, and only the first matching totals row is
            ' increased.
            If dgvTotales.Item("codigoTotMp", i).Value.ToString.Trim <> sCodigo Then Continue For
            dgvTotales.Item("entradaTotMP", i).Value = FormatNumber(CDbl(dgvTotales.Item("entradaTotMP", i).Value) + dCantidad, iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
            Exit For
        Next
    End Sub

    Private Sub distribucion()
        For i = 0 To dgvDistribucion.RowCount - 1
            ' These defaults stay when no totals row matches, giving a quantity of 0 and an empty
            ' warehouse.
            Dim dPorcentaje As Double = 0
            Dim sAlmacenProduccion As String = Nothing
            For j = 0 To dgvTotales.RowCount - 1
                If dgvTotales.Item("codigoTotMp", j).Value.ToString.Trim <> dgvDistribucion.Item("codigoProMP", i).Value.ToString.Trim Then Continue For
                ' The ratio of required quantity to total entry scales each row's own entry.
                dPorcentaje = CDbl(dgvTotales.Item("cantidadTotMP", j).Value) / CDbl(dgvTotales.Item("entradaTotMP", j).Value)
                sAlmacenProduccion = dgvTotales.Item("almacenTotMP", j).Value.ToString.Trim
                Exit For
            Next
            dgvDistribucion.Item("cantidadProMP", i).Value = FormatNumber(dgvDistribucion.Item("entradaProMP", i).Value * dPorcentaje, iDecimalesUnidades, True, TriState.UseDefault, TriState.UseDefault)
            dgvDistribucion.Item("almacenProMP", i).Value = sAlmacenProduccion
        Next

    End Sub

    Private Function totalDistribucion() As Double
        Dim dSuma As Double = 0

        ' Adds the cantidadMP column of every raw-material row; an empty grid gives 0.
        For i = 0 To dgvMateriaPrima.RowCount - 1
            dSuma += CDbl(dgvMateriaPrima.Item("cantidadMP", i).Value)
        Next

        totalDistribucion = dSuma
    End Function

End Class
