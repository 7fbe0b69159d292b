' Checks serial numbers typed into the dgvCapaMulti grid against the company database when a row's
' col7 cell is edited, rejecting serials already recorded for the current product (TxtProd) and
' warehouse (TxtAlm). When the serial is new and the edited row is the last one, a blank row is
' added for the next entry. The helper esDeOrdenYProducto tests a movement row against the
' selected order and product.
Imports System.Data.SqlClient
Imports Core
Imports System.Net.Mail

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub dgvCapaMulti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapaMulti.CellEndEdit

        ' Edits in the elim1 or elim3 columns never trigger the serial check.
        If e.ColumnIndex = dgvCapaMulti.Columns(elim1).Index Or e.ColumnIndex = dgvCapaMulti.Columns(elim3).Index Then Exit Sub

        If e.ColumnIndex = dgvCapaMulti.Columns(col7).Index Then
            If dgvCapaMulti.Item(col5, e.RowIndex).Value <> "" Then
                Dim serie As String
                ' OdbConnection.sTipoSistema picks which table set and column names are queried;
                ' both branches escape single quotes in every filter value.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    serie = iclsDevuelveDts.DevuelveValor("cnumeros01", "mgw10032 INNER JOIN mgw10005 ON mgw10032.cidprodu01=mgw10005.cidprodu01 INNER JOIN mgw10003 ON mgw10032.cidalmacen=mgw10003.cidalmacen", "WHERE cnumeros01='" & Replace(Convert.ToString(dgvCapaMulti.Item(col5, e.RowIndex).Value), "'", "''") & "' AND ccodigop01='" & Replace(TxtProd.Text, "'", "''") & "' AND ccodigoa01='" & Replace(TxtAlm.Text, "'", "''") & "'", "S").Trim
                Else
                    serie = iclsDevuelveDts.DevuelveValor("CNUMEROSERIE", "admNumerosSerie inner join admProductos on admNumerosSerie.cidProducto=admProductos.cidproducto inner join admAlmacenes on admNumerosSerie.cidalmacen=admAlmacenes.cidalmacen", "where cnumeroserie='" & Replace(Convert.ToString(dgvCapaMulti.Item(col5, e.RowIndex).Value), "'", "''") & "' AND ccodigoproducto='" & Replace(TxtProd.Text, "'", "''") & "' AND ccodigoalmacen='" & Replace(TxtAlm.Text, "'", "''") & "'", "S").Trim
                End If
                ' Any result other than the text "NULL" counts as an existing serial.
                If serie <> "NULL" Then
                    MsgBox("La serie ya existe", MsgBoxStyle.Information)
                    dgvCapaMulti.Item(col6, e.RowIndex).Value = ""
                    Exit Sub
                Else
                    ' A row is appended only when the last row is edited, with both dates set to
                    ' today as dd/MM/yyyy and the quantity set to "1".
                    If e.RowIndex = dgvCapaMulti.RowCount - 1 Then
                        dgvCapaMulti.Rows.Add("", txtOrdProd.Text, "", "", Now.Date.ToString("dd/MM/yyyy"), Now.Date.ToString("dd/MM/yyyy"), "", "1", "", "", My.Resources.nada)
                    End If
                End If
            End If
        End If

    End Sub

    Private Function esDeOrdenYProducto(movimientos As DataRow) As Boolean
        ' Both sides are trimmed, so padded values still match.
        Return Trim(movimientos.Item("codigo")) = CmbOrdPro.Text.Trim And Trim(movimientos.Item("Ccodigop01")) = TxtProd.Text.Trim
    End Function

    Private Sub dgvSubProd_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubProd.CellValidated

    End Sub

    Structure datosCorreo
        Dim sOrdenProd As String
        Dim sCodigProd As String
        Dim sDescrProd As String
        Dim sCodigoMaq As String
        Dim sDescriMaq As String
        Dim sFechaInic As String
        Dim sTurnoInic As String
        Dim sFechaFin As String
        Dim sTurnoFin As String
        Dim dCantidad As String
        Dim dCantIngre As String
        Dim sFechaMovi As String
        Dim dCantTotal As Double
        Dim sEstatus As String
        Dim sSerie As String
        Dim bActivo As Byte
    End Structure
End Class
