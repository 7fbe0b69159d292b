Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    'etiqueta de titulo que crea el diseñador (Name "lblPestaña")
    Friend WithEvents bdh As System.Windows.Forms.Label

    'limpia la seleccion del pizarron y de las fechas antes de redibujar o mover el mapa
    Private Sub LimpiaSeleccion()
        If DgvMapa IsNot Nothing Then DgvMapa.ClearSelection()
        If dgvFechas IsNot Nothing Then dgvFechas.ClearSelection()
    End Sub
End Class
