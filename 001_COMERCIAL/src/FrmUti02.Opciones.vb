' Keeps a panel of thirty option checkboxes in step with the bOpcChk slots 1 to 30. Opening the
' panel copies the current ticks into bOpcChk, and accepting copies them again. Cancelling writes
' the stored slots back onto the boxes, so bOpcChk holds the state from the last opening or
' acceptance. Each of these paths re-enables pnlMenu and pnlBuscaProd. devuelveValor separately
' runs a query on ODBConnectionAdm and returns one value.
Imports System.Data.OleDb
Imports Newtonsoft.Json

Partial Public Class FrmUti02
    Inherits System.Windows.Forms.Form

    Public WithEvents pnlMenu As Panel

    ''' <summary>
    ''' Fills a DataTable from the query and returns the first column of the first row; a query that
    ''' returns no rows yields the string "0" instead.
    ''' </summary>
    Private Function devuelveValor(ByRef sCadSQL As String) As String
        Dim dt As New DataTable()
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(sCadSQL, ODBConnectionAdm)
        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            devuelveValor = dt.AsEnumerable()(0).Item(0)
            Exit Function
        Else
            devuelveValor = "0"
        End If
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        pnlMenu.Enabled = True
        pnlBuscaProd.Enabled = True
        pnlConfig.Visible = True
        ' The snapshot taken here at opening is the state that cancelling restores.
        vaciarOpc()
    End Sub

    ''' <summary>
    ''' Does not copy the boxes: it sets them back from bOpcChk, so any ticks changed since
    ''' opening are dropped.
    ''' </summary>
    Private Sub tsbCancelarObserv_Click(sender As Object, e As EventArgs) Handles tsbCancelarObserv.Click
        restaurarOpc()
        pnlMenu.Enabled = True
        pnlBuscaProd.Enabled = True
        pnlConfig.Visible = False
    End Sub

    Private Sub restaurarOpc()
        Try
            ' Each box is found by name, e.g. i = 7 builds "chk07"; the search includes nested
            ' containers, and a name with no match is skipped rather than raising.
            For i As Integer = 1 To 30
                Dim c() As Control = Me.Controls.Find("chk" & i.ToString("00"), True)
                ' Any nonzero slot ticks the box.
                If c.Length > 0 Then CType(c(0), CheckBox).Checked = (bOpcChk(i) <> 0)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Close()
    End Sub

    Private Sub FrmUti02_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form when its window handle goes away, unless disposal is already what
        ' destroyed the handle.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub tsbAceptarObserv_Click(sender As Object, e As EventArgs) Handles tsbAceptarObserv.Click
        vaciarOpc()
        pnlMenu.Enabled = True
        pnlBuscaProd.Enabled = True
        pnlConfig.Visible = False
    End Sub

    ''' <summary>
    ''' Slot i takes the box with the same two-digit number, and slot 0 is never written. If an
    ''' assignment throws, the slots before it keep their new values and the message is shown.
    ''' </summary>
    Private Sub vaciarOpc()
        Try
            bOpcChk(1) = chk01.Checked
            bOpcChk(2) = chk02.Checked
            bOpcChk(3) = chk03.Checked
            bOpcChk(4) = chk04.Checked
            bOpcChk(5) = chk05.Checked
            bOpcChk(6) = chk06.Checked
            bOpcChk(7) = chk07.Checked
            bOpcChk(8) = chk08.Checked
            bOpcChk(9) = chk09.Checked
            bOpcChk(10) = chk10.Checked
            bOpcChk(11) = chk11.Checked
            bOpcChk(12) = chk12.Checked
            bOpcChk(13) = chk13.Checked
            bOpcChk(14) = chk14.Checked
            bOpcChk(15) = chk15.Checked
            bOpcChk(16) = chk16.Checked
            bOpcChk(17) = chk17.Checked
            bOpcChk(18) = chk18.Checked
            bOpcChk(19) = chk19.Checked
            bOpcChk(20) = chk20.Checked
            bOpcChk(21) = chk21.Checked
            bOpcChk(22) = chk22.Checked
            bOpcChk(23) = chk23.Checked
            bOpcChk(24) = chk24.Checked
            bOpcChk(25) = chk25.Checked
            bOpcChk(26) = chk26.Checked
            bOpcChk(27) = chk27.Checked
            bOpcChk(28) = chk28.Checked
            bOpcChk(29) = chk29.Checked
            bOpcChk(30) = chk30.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
