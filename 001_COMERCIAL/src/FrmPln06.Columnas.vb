' Named constants give fixed column positions in the order grid; some names share one position:
' cntAlmacen and cntIdUnidad both mean column 2, and cntProcRutaID and cntCosto both mean column
' 7.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    'columnas de DgvPedidos (0 Ccodigo, 2 Calmacen, 3 Ccantidad, 4 Cunidad, 6 Cobserv, 7 CidMov)
    Private Const cntProducto As Integer = 0
    Private Const cntAlmacen As Integer = 2
    Private Const cntIdUnidad As Integer = 2
    Private Const cntCantidad As Integer = 3
    Private Const cntUnidad As Integer = 4
    Private Const cntObserMov As Integer = 6
    Private Const cntProcRutaID As Integer = 7
    Private Const cntCosto As Integer = 7
End Class
