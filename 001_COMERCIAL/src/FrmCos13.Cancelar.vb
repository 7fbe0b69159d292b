Partial Public Class FrmCos13

    ''' <summary>Cancelar: limpia la captura y los datos de duplicado; bHabilita deja o no editable el grupo de movimientos.</summary>
    Private Sub ActionCancel(ByVal bHabilita As Boolean)
        nuevo()
        txtCodDup.Clear()
        txtMes.Clear()
        txtMonto1.Clear()
        grbMovimientos.Enabled = bHabilita
    End Sub

End Class
