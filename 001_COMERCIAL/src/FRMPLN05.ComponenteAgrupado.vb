' Makes FRMPLN05 derive from Form and defines componenteAgrupado, a plain record of public fields
' with no methods.
Partial Public Class FRMPLN05
    Inherits Form
End Class


''' <summary>
''' Without a constructor, strings and arrays start as Nothing and numbers as zero.
''' </summary>
Public Class componenteAgrupado
    Public codigo As String
    Public detalle As String
    Public producto As String
    ''' <summary>
    ''' The array fields are declared without a size, so code must assign them before indexing.
    ''' </summary>
    Public orden() As Decimal
    Public folio() As String
    Public unidades As Decimal
    Public proceso As String
    Public agrupado As Integer
    Public sufijo() As Decimal
    Public padres() As String
    Public codigoP() As String
    Public idProducto As Integer
    Public codigoPadre As String
    Public codigoEstructura As String
    Public Mfolios As String
    Public Mordenes As String
    Public Msufijo As String
    Public Mpadres As String
    Public Mcodigop As String
    Public folioProducto As String
    Public ordenProducto As Decimal
    Public cidmovim01() As Decimal
    Public cidmovim01Agrupado As Decimal
    Public idProdu01 As Decimal
End Class
