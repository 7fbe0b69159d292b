' Forma que abre FRMAPT01 (ToolStripButton2, "Imprimir entrada"): muestra las entradas
' capturadas en FrmApt01 y las imprime.
Public Class FrmRpAlm03
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvEntrada As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Friend WithEvents tsMenu As New ToolStrip
    Friend WithEvents tsbImprimir As New ToolStripButton("Imprimir")
    Friend WithEvents pdEntrada As New Printing.PrintDocument

    Public Sub New()
        Text = "Imprimir entrada"
        Size = New Size(700, 450)
        StartPosition = FormStartPosition.CenterParent
        tsMenu.Items.Add(tsbImprimir)
        Controls.Add(dgvEntrada)
        Controls.Add(tsMenu)
    End Sub

    ''' <summary>
    ''' Only visible columns are copied, by name and heading, and each row's values come from those
    ''' same columns in the same order, so every value array lines up with the new grid. The new-row
    ''' placeholder is skipped.
    ''' </summary>
    Private Sub FrmRpAlm03_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvEntrada.Columns.Clear()
        For Each col As DataGridViewColumn In FrmApt01.DgvEntradas.Columns
            If col.Visible Then dgvEntrada.Columns.Add(col.Name, col.HeaderText)
        Next
        For Each fila As DataGridViewRow In FrmApt01.DgvEntradas.Rows
            If Not fila.IsNewRow Then
                Dim valores As New List(Of Object)
                For Each col As DataGridViewColumn In FrmApt01.DgvEntradas.Columns
                    If col.Visible Then valores.Add(fila.Cells(col.Index).Value)
                Next
                dgvEntrada.Rows.Add(valores.ToArray)
            End If
        Next
    End Sub

    Private Sub tsbImprimir_Click(sender As Object, e As EventArgs) Handles tsbImprimir.Click
        ' No print dialog is shown; the document prints with its default printer settings, and the
        ' PrintPage handler draws the page.
        pdEntrada.Print()
    End Sub

    Private Sub pdEntrada_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles pdEntrada.PrintPage
        Dim y As Single = e.MarginBounds.Top
        e.Graphics.DrawString(Text & "  " & FrmApt01.txtCodConcep.Text, Font, Brushes.Black, e.MarginBounds.Left, y)
        For Each fila As DataGridViewRow In dgvEntrada.Rows
            ' Each row sits 1.5 font heights below the line above it; with Font.Height 13, rows
            ' fall 19.5 units apart, the first one 19.5 below the title.
            y += Font.Height * 1.5F
            Dim linea As String = ""
            For Each celda As DataGridViewCell In fila.Cells
                ' An empty cell becomes empty text but still adds its three-space separator, so it
                ' shows as a gap in the line.
                linea &= Convert.ToString(celda.Value) & "   "
            Next
            e.Graphics.DrawString(linea, Font, Brushes.Black, e.MarginBounds.Left, y)
        Next
    End Sub
End Class
