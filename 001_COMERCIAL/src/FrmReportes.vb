''' <summary>
''' Empty report window with no viewer control.
''' </summary>
Public Class FrmReportes

    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub
End Class
