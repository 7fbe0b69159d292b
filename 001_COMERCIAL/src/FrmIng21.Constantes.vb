Partial Public Class FrmIng21
    ' BuscaF3 cargaMiDT: the search reads GCampo1..3/Gtabla, no DataTable handed over
    Private Const COL_FROM_NOMBREPROD As Byte = cFND_noCargaMiDT
End Class
