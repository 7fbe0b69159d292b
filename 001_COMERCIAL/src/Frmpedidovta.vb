' Frmpedidovta: ventana padre del pedido de venta de la que FrmVts01 (Liberación de pedido) toma el
' tipo de documento de ventas. No hay otra forma con este nombre; la forma de pedidos (FrmVts08)
' trabaja con el documento modelo 2 (Pedido) y no puede abrirse aquí (capa de protección).
Public Class Frmpedidovta
    Inherits System.Windows.Forms.Form

    'tipo de documento de ventas (documento modelo 2 = Pedido, como en FrmVts08)
    Public Shared tipoDocto As Integer = 2

    Public Sub New()
        Me.Text = "Pedido de venta"
    End Sub
End Class
