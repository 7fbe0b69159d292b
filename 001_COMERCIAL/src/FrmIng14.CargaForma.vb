Partial Public Class FrmIng14

    ''' <summary>
    ''' Opens with the structure of the product FrmIng13 chose (Gcodigo, GCampo1 = n_optimo,
    ''' GCampo3 = mould): the three legend groups start expanded and the tree is loaded.
    ''' </summary>
    Private Sub FrmIng14_Load(sender As Object, e As EventArgs)
        ICLSConfiguraControl.InicializaForm(Me, "Análisis de estructura")
        expanded = crearLista(True, True, True)
        grSize = crearLista(grb01.Size, grb02.Size, grb03.Size)
        LblInfo.Text = Trim(Gcodigo) & " " & Trim(OdbConnection.GCampo2)
        TreeGridView1.Nodes.Clear()
        estructura()
    End Sub
End Class
