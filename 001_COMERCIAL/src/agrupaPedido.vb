''' <summary>
''' Un movimiento de pedido agrupado: documento y movimiento de origen y los del pedido destino,
''' como texto (FRMPLN04 los llena con .ToString y los guarda en GuardaAgrupacion).
''' </summary>
Public Class agrupaPedido
    Public Property idDocumentoOrigen As String
    Public Property idMovimientoOrigen As String
    Public Property IdDocumentoDestino As String
    Public Property idMovimientoDestino As String
End Class
