' Designer-generated partial Windows Forms form that declares WithEvents grid columns and
' form-level state: two DataTables, paired warehouse ids with matching code strings, a concept id
' string and a Byte flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewTextBoxColumn36 As DataGridViewTextBoxColumn
    Friend WithEvents cExist As DataGridViewImageColumn
    Friend WithEvents cCodigo As DataGridViewTextBoxColumn
    Friend WithEvents cEstado As DataGridViewTextBoxColumn
    Friend WithEvents cCantidad As DataGridViewTextBoxColumn
    Friend WithEvents cReque As DataGridViewTextBoxColumn
    Friend WithEvents cSolic As DataGridViewTextBoxColumn
    Friend WithEvents cSelecMov As DataGridViewImageColumn
    Friend WithEvents CidProd As DataGridViewTextBoxColumn
    Friend WithEvents cBanExis As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn

    '<----------------------- Clases para implementar la libreria de DLLs Dinamicas ---------------------->

    Dim dtMovimientos As DataTable
    Dim dtOrdProd As DataTable

    ''' <summary>
    ''' Integer fields start at 0 until assigned, so 0 is their value before any warehouse is set.
    ''' </summary>
    Dim idAlmacenS As Integer
    Dim idAlmacenE As Integer

    Dim sCodAlmE As String
    Dim sCodAlmS As String
    Dim sCodConE As String
    Dim sCodConS As String

    ''' <summary>
    ''' As a Byte, this flag can only hold 0 through 255, and it starts at 0.
    ''' </summary>
    Dim bChecaExis As Byte
    Dim sIdConcep As String


End Class
