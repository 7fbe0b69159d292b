' Before adding, each component row's product code is looked up to read its costing-method value,
' and agregar runs only if no row returns 1 or 8.
Imports Velnolia.AccesoDatos
Imports Velnolia.Control
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    Private Sub tsbagregar_Click(sender As Object, e As EventArgs) Handles tsbagregar.Click
        Dim i As Integer
        For i = 0 To DgvComponente.RowCount - 1

            ' Column, table and filter names switch on sTipoSistema, and the column 0 code is
            ' escaped by LiteralSql.
            Dim valor As Integer = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CMETODOC01", "CMETODOCOSTEO"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CCODIGOP01='", "where CCODIGOPRODUCTO='") & LiteralSql(DgvComponente.Rows(i).Cells(0).Value) & "'", "I")
            If valor = 1 Or valor = 8 Then
                MsgBox("El siguiente producto: " & DgvComponente.Rows(i).Cells(1).Value & " su método de costeo es inválido", MsgBoxStyle.Information)
                ' The first rejected product ends the check and skips agregar.
                Exit Sub
            End If
        Next
        agregar()
    End Sub

    Private Shared Function LiteralSql(ByVal valor As Object) As String
        ' Doubling apostrophes keeps the value inside the quoted SQL literal, e.g. O'Neil becomes
        ' O''Neil.
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

End Class
