Partial Public Class FrmCos10

    ''' <summary>Estatus de DevuelveDTS en la rama FoxPro (BASEMPA) y en la SQL (BASEMSQL).</summary>
    Private Const BASEMPA As Byte = 0
    Private Const BASEMSQL As Byte = 0

    ''' <summary>Al salir se descarta el cálculo de factores que no se guardó.</summary>
    Private Sub gFact()
        dgvProrrateo.Rows.Clear()
        Me.grbProrra.Enabled = False
    End Sub

    ''' <summary>Al destruirse la ventana se cierra el catálogo de periodos (FrmCos11) que abrió.</summary>
    Private Sub frmLocCat()
        Dim frm As Form = Application.OpenForms("FrmCos11")
        If frm IsNot Nothing Then frm.Close()
    End Sub

End Class
