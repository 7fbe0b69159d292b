' Arrastre de un dato de lbDatos a la etiqueta y la celda escogida.
Partial Public Class FrmEti01

    ''' <summary>Con el botón oprimido sobre lbDatos, arrastra el dato escogido (tlpEncabezado/tlpPie lo reciben).</summary>
    Private Sub lbDatos_MouseMove(sender As Object, e As MouseEventArgs)
        If move_item AndAlso e.Button = MouseButtons.Left AndAlso lbDatos.SelectedItem IsNot Nothing Then
            move_item = False
            lbDatos.DoDragDrop(lbDatos.GetItemText(lbDatos.SelectedItem), DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' Celda del clic en la rejilla: lblCoordenada = "columna,renglón", lblControl = nombre de la
    ''' rejilla y lblSelect = texto del dato en esa celda ("" si está vacía). Supr la borra.
    ''' </summary>
    Private Sub ObtieneCoordenada(tlp As TableLayoutPanel, e As MouseEventArgs)
        Dim col As Integer = 0, row As Integer = 0
        Dim dimW As Integer = 0, dimH As Integer = 0
        Dim anchos() As Integer = tlp.GetColumnWidths()
        Dim altos() As Integer = tlp.GetRowHeights()
        Do While col < anchos.Length - 1 AndAlso e.X >= dimW + anchos(col)
            dimW += anchos(col)
            col += 1
        Loop
        Do While row < altos.Length - 1 AndAlso e.Y >= dimH + altos(row)
            dimH += altos(row)
            row += 1
        Loop
        Dim dato As Control = tlp.GetControlFromPosition(col, row)
        lblCoordenada.Text = col & "," & row
        lblControl.Text = tlp.Name
        lblSelect.Text = If(dato Is Nothing, "", dato.Text)
    End Sub
End Class
