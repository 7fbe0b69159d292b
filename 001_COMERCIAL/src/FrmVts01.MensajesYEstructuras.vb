' Shows a prompt or a product dialog from this form's controls, and declares two small record
' structures. While bandera is 2, entering the password box or clicking CmbMotivo sends an empty
' message with a numeric code to IClsLlenaControl.Mensaje, which writes through LblInfo and
' picMensajes. The toolbar button copies the selected order row into FrmGen11 before showing it.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json
Imports Newtonsoft.Json.JsonConvert
Imports System.IdentityModel.Tokens.Jwt
Imports System.Net.Http
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    Private Sub txtPwd_GotFocus(sender As Object, e As EventArgs)
        If bandera = 2 Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "", 5)
        End If
    End Sub

    Private Sub CmbMotivo_Click(sender As Object, e As EventArgs) Handles CmbMotivo.Click
        If bandera = 2 Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "", 5)
        End If
    End Sub


    ''' <summary>
    ''' The handler wired to txtPwd.GotFocus, passing code 8 where the CmbMotivo handler passes 5.
    ''' </summary>
    Private Sub txtPwd_GotFocus1(sender As Object, e As EventArgs) Handles txtPwd.GotFocus
        If bandera = 2 Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "", 8)
        End If
    End Sub

    Private Sub TxtNoPedido_TextChanged(sender As Object, e As EventArgs) Handles TxtNoPedido.TextChanged
    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Checking the row count first keeps CurrentRow from being read on an empty grid.
        If DgvPedidos.RowCount > 0 Then
            FrmGen11.TxtProd.Text = DgvPedidos.Item(8, DgvPedidos.CurrentRow.Index).Value
            ' Formats to two decimals with no leading zero, parentheses or grouping, so 1234.5
            ' becomes "1234.50".
            FrmGen11.txtCant.Text = FormatNumber(DgvPedidos.Item(11, DgvPedidos.CurrentRow.Index).Value, 2, TriState.False, TriState.False, TriState.False)
            ' The dialog is modal, so this handler waits until FrmGen11 closes.
            FrmGen11.ShowDialog()
        Else
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "No hay pedido cargado")
        End If
    End Sub

    Public Structure estructura1
        Dim codigo As String
        Dim descrip As String
    End Structure
    Public Structure existencias
        Dim idProd As Integer
        Dim idAlmacen As Integer
        Dim cantida As Double
        Dim producto As String
    End Structure
End Class
