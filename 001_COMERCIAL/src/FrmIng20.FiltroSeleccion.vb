Partial Public Class FrmIng20

    ' The radio buttons choose what the search box filters by (work center, product or mould):
    ' a change re-applies the current text to the loaded rows.
    Private Sub rdoMaquina_CheckedChanged(sender As Object, e As EventArgs)
        If rdoMaquina.Checked Then FiltraPorSeleccion()
    End Sub

    Private Sub rdoProducto_CheckedChanged(sender As Object, e As EventArgs)
        If rdoProducto.Checked Then FiltraPorSeleccion()
    End Sub

    Private Sub rdoMolde_CheckedChanged(sender As Object, e As EventArgs)
        If rdoMolde.Checked Then FiltraPorSeleccion()
    End Sub

    Private Sub FiltraPorSeleccion()
        If dtDatosMolMaq Is Nothing Then Exit Sub
        txtDatBuscar_TextChanged(txtDatBuscar, EventArgs.Empty)
        txtDatBuscar.Focus()
    End Sub
End Class
