Imports LibreriaEmpleados

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label89 As Label
    Friend WithEvents txtClave2 As TextBox
    Friend WithEvents btnConcep As Button
    Friend WithEvents Label91 As Label
    Friend WithEvents Panel52 As Panel
    Friend WithEvents txtClave As TextBox

    '-----para catalogo ventas-----'
    Dim dtCatVentas As DataTable
    Dim dtCatVCierreP As DataTable
    '-----para catalogo planeacion-----'
    Dim dtCatPlaneacion As DataTable
    '-----para catalogo ingenieria-----'
    Dim dtCatIngenieria As DataTable
    Dim dtCatIMoldes As DataTable
    '-----para catalogo almacenes-----'
    Dim dtCatAlmacenes As DataTable
    '-----para catalogo tesoreria-----'
    '-----para catalogo generales-----'

    '-----para catalogo configuración-----'

    '-----para catalogo conceptos de almacen-----'

    ''' <summary>
    ''' A single Dim with one As clause makes all seven of these Byte, so each holds only 0 to 255
    ''' and starts at 0. Under Visual Basic's default overflow checking, storing 256 or -1 raises
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Dim eliminarVentasGrid As Byte

    '---------------declaraciones de variables y objetos---------'
    Dim pic As PictureBox

    Dim expanderPanel As Panel
    ''' <summary>
    ''' Integer fields start at 0 until assigned, so 0 here cannot be told apart from an id that was
    ''' never set.
    ''' </summary>
    Dim iIdAlm As Integer
    Dim expanderGroup As GroupBox

    Dim sIdUser As String

    ''' <summary>
    ''' Both are String and start as Nothing.
    ''' </summary>
    Dim sLetraIdent As String
End Class
