' Nombres que el código usa y ningún archivo declaraba.
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    Private Enum MsgColor As Short
        msgError = 2
    End Enum
    ' tipoModulo de documentoAltonivel: distinto de 0 para el traslado.
    Private Enum Tipo_Docto
        Traslado = 1
    End Enum
    ' Moneda del documento (1, como pasan los demás llamadores de guardarTransaccion).
    Private Const numalmacen As Integer = 1

    ' Columnas de DgvSalidas: codigo 0, cant 2, almacen 7, Column23 8 (ident de planea_produccion).
    Private Const columnaCodigoProducto As Integer = 0
    Private Const ColumnaCantidad As Integer = 2
    Private Const columnaCodigoAlmacen As Integer = 7
    Private Const pidplanea01 As Integer = 8
    ' Lote de cada renglón: columna nueva, al final de DgvSalidas.
    Friend WithEvents cLote As New DataGridViewTextBoxColumn With {.Name = "cLote", .HeaderText = "Lote"}
    Private ReadOnly Property iColumnLote As Integer
        Get
            Return cLote.Index
        End Get
    End Property
    Private ReadOnly Property columnaLote As Integer
        Get
            Return cLote.Index
        End Get
    End Property

    Private Sub FrmAlm05_AgregaColumnas(sender As Object, e As EventArgs) Handles Me.HandleCreated
        If cLote.DataGridView Is Nothing Then DgvSalidas.Columns.Add(cLote)
    End Sub
End Class
