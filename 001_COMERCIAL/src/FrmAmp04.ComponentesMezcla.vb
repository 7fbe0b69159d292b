' Componentes de un producto de mezcla (con padre), llamado desde
' ObtenerComponentes.
Partial Public Class FrmAmp04
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the parts of the chosen production order and parent in dgvAutoMP. Each key comes from
    ''' its combo box, or from the typed text when the combo gives nothing.
    ''' </summary>
    Private Sub ObtenerComponentesMPsMZC()
        Dim strOrdProd As String = cmbÓrdenesProd.SelectedValue
        If strOrdProd = "" Then strOrdProd = txtOrdProd.Text
        Dim padre As String = Trim(cmbProductos.SelectedValue)
        If padre = "" Then padre = txtPadre.Text
        ' Each single quote is doubled so a quote inside either key can't end the Select filter's
        ' string literal early.
        Dim dRows As DataRow() = dtDatosProduccion.Select("orden_prod = '" & Replace(strOrdProd, "'", "''") & "' AND padre = '" & Replace(padre, "'", "''") & "'")
        dgvAutoMP.DataSource = ObtenerDatosTabla(strOrdProd, dRows, dtDatosProduccion)
        ICLSLlenaControl.TrimDataGridView(dgvAutoMP)
    End Sub
End Class
