' Opens lookup dialogs beside the layers grid (dgvCapaMulti) and shows a small button over that
' grid's first column. catalogoF3 places the given form relative to the grid's screen position and
' shows it modally. Before showing it, it sets shared values, and afterwards it returns
' FrmGen002_Busquedas.GCodigo. Clicking a grid cell calls ponerBoton2 for column 0 and hides
' btnMulti otherwise.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Public Function catalogoF3(ByRef cmp1 As String,
                         ByRef cmp2 As String,
                         ByRef cmp3 As String,
                        ByRef tbl As String,
                            ByRef cond As String,
                            ByRef f As Form) As String

        Dim p As New Point
        Try
            Dim rect As Rectangle
            rect = New Rectangle
            p.X = rect.X
            p.Y = rect.Y
            ' The new Rectangle has X and Y zero, so p becomes the grid's top-left corner in
            ' screen coordinates.
            p = dgvCapaMulti.PointToScreen(p)
            catalogoF3 = ""

            f.StartPosition = FormStartPosition.Manual

            If f.Name = "FrmGen002_Busquedas" Then
                GCampo1 = cmp1
                GCampo2 = cmp2
                GCampo3 = cmp3
                Gtabla = tbl
                GCondicion = cond

                f.Left = (p.X)
                If p.Y > 250 Then
                    ' The dialog opens above the grid: with p.Y = 300 the top is 300 + 134 - 410 =
                    ' 24.
                    f.Top = p.Y + 134 - 410
                Else
                    f.Top = p.Y + 150
                End If
            Else
                f.Left = (p.X) + 50
                ' For other forms the test is reversed: it opens above only when Y is under
                ' 600.
                If p.Y < 600 Then
                    f.Top = p.Y + 134 - 410
                Else
                    f.Top = p.Y + 150
                End If
                ' If no materials row is current this line throws, and the Catch shows the
                ' message.
                GCampo1 = dgvMateriaPrima.Item(1, dgvMateriaPrima.CurrentRow.Index).Value.ToString.Trim
            End If

            f.ShowDialog()

            ' The result is read from FrmGen002_Busquedas.GCodigo whichever form was shown.
            catalogoF3 = FrmGen002_Busquedas.GCodigo
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly)
        End Try

    End Function

    Private Sub dgvCapaMulti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapaMulti.CellClick
        If e.ColumnIndex = 0 Then
            ponerBoton2()
        Else
            btnMulti.Visible = 0
        End If
    End Sub

    Private Sub ponerBoton2()
        Dim x As Integer
        Dim rect As Rectangle
        rect = New Rectangle
        rect = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, True)
        Dim cellRect As Rectangle = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, False)
        btnMulti.Size = New Point(20, 25)

        ' Right-aligns the 20-pixel button in the cell: a cell at X 100 with width 80 gives x =
        ' 160.
        x = rect.X + rect.Width - btnMulti.Width
        btnMulti.Location = New Point(x, rect.Y + 1)
        btnMulti.Visible = 1
    End Sub

End Class
