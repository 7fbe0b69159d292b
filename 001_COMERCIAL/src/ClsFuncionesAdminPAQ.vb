''' <summary>
''' Returns a product's cost marked up by its margin percentage, both looked up by product id.
''' </summary>
Public Class ClsFuncionesAdminPAQ
    Dim ICLSdevuelveDts As New CLSdevuelveDts

    Function CalculaCosto(ByVal idprod As Integer) As Double
        Dim margen As Double = ICLSdevuelveDts.DevuelveValor(" cmargenu01 ", " mgw10005 ", "WHERE  cidprodu01=" & idprod, "S")
        Dim costopeso As Double = ICLSdevuelveDts.DevuelveValor(" ccostoes01 ", " mgw10005 ", " WHERE  cidprodu01=" & idprod, "S")
        ' A zero margin returns 0, not the cost; otherwise margin 25 and cost 80 give 1.25 × 80 =
        ' 100.
        If margen <> 0 Then
            margen = (margen / 100) + 1
            margen = margen * costopeso
        End If
        Return margen

    End Function
End Class
