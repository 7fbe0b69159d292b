''' <summary>
''' Costo estándar de materia prima (botón tsbEstandar del Simulador, FrmCos01). Da de alta el
''' costo estándar de un producto a una fecha en tblsegcostoetks, la tabla que FrmCos01.costo lee
''' ("Costo tekno": el último costo con fecha no posterior a la del documento).
''' </summary>
Public Class FrmCos02
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsMenu As New ToolStrip
    Friend WithEvents tsbGuardar As New ToolStripButton("Guardar")
    Friend WithEvents tsbSalir As New ToolStripButton("Salir")
    Friend WithEvents txtCodigoP As New TextBox
    Friend WithEvents txtNombreP As New TextBox
    Friend WithEvents txtCosto As New TextBox
    Friend WithEvents dtpFecha As New DateTimePicker
    Friend WithEvents DgvCostos As New DataGridView
    Friend WithEvents LblInfo As New Label

    Dim iCLSdevuelveDts As New CLSdevuelveDts
    ''' <summary>
    ''' Product id from the last successful lookup, kept as text. Empty means no valid product,
    ''' which blocks tsbGuardar_Click; CLng converts it for the queries.
    ''' </summary>
    Dim sIdProd As String = ""

    Public Sub New()
        Me.Text = "Costo estándar de materia prima"
        Me.ClientSize = New Size(460, 330)
        tsMenu.Items.AddRange(New ToolStripItem() {tsbGuardar, tsbSalir})
        txtNombreP.ReadOnly = True
        dtpFecha.Format = DateTimePickerFormat.Short
        DgvCostos.SetBounds(10, 120, 440, 200)
        DgvCostos.ReadOnly = True
        DgvCostos.AllowUserToAddRows = False
        DgvCostos.Columns.Add("cFecha", "Fecha")
        DgvCostos.Columns.Add("cCosto", "Costo")
        Dim etiquetas() As String = {"Código", "Producto", "Costo", "Fecha"}
        Dim controles() As Control = {txtCodigoP, txtNombreP, txtCosto, dtpFecha}
        ' Lays the fields out in two columns and two rows: i Mod 2 picks the column and i \ 2 the
        ' row. For i = 3 (dtpFecha) the label goes to left 230, top 72 and the control to left
        ' 300, top 70.
        For i As Integer = 0 To controles.Length - 1
            Me.Controls.Add(New Label With {.Text = etiquetas(i), .Left = 10 + 220 * (i Mod 2), .Top = 32 + 40 * (i \ 2), .AutoSize = True})
            controles(i).SetBounds(80 + 220 * (i Mod 2), 30 + 40 * (i \ 2), 140, 20)
            Me.Controls.Add(controles(i))
        Next
        LblInfo.SetBounds(10, 100, 440, 18)
        Me.Controls.AddRange(New Control() {DgvCostos, LblInfo, tsMenu})
    End Sub

    ''' <summary>Busca el producto por código y muestra su historial de costos estándar.</summary>
    Private Sub txtCodigoP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoP.LostFocus
        Dim dt As DataTable
        ' Both queries return the id in column 0 and the name in column 1, and the code below
        ' reads only those positions; sTipoSistema changes just the table and column names.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dt = ClsFuncionesTK.ConsultaParametros("SELECT Cidprodu01, Cnombrep01 FROM Mgw10005 WHERE Ccodigop01 = @p0", txtCodigoP.Text.Trim)
        Else
            dt = ClsFuncionesTK.ConsultaParametros("SELECT CIDPRODUCTO, CNOMBREPRODUCTO FROM admProductos WHERE CCODIGOPRODUCTO = @p0", txtCodigoP.Text.Trim)
        End If
        ' The grid is cleared before the result check, so an unknown code leaves no old history on
        ' screen.
        DgvCostos.Rows.Clear()
        If dt.Rows.Count = 0 Then
            ' Resetting the id keeps a later save from going to the previously found product.
            sIdProd = ""
            txtNombreP.Text = ""
            LblInfo.Text = "No existe el código del producto"
            Exit Sub
        End If
        sIdProd = dt.Rows(0)(0).ToString.Trim
        txtNombreP.Text = dt.Rows(0)(1).ToString.Trim
        LblInfo.Text = ""
        ' Newest date first, so the top row is the latest standard cost.
        For Each r As DataRow In ClsFuncionesTK.ConsultaParametros("SELECT fechacos, costo FROM tblsegcostoetks WHERE cidprodu01 = @p0 ORDER BY fechacos DESC", CLng(sIdProd)).Rows
            DgvCostos.Rows.Add(CDate(r(0)).ToShortDateString, r(1))
        Next
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Try
            If sIdProd = "" Then
                LblInfo.Text = "No existe el código del producto"
            ElseIf Not IsNumeric(txtCosto.Text) OrElse CDbl(txtCosto.Text) < 0 Then
                LblInfo.Text = "El costo debe ser un número no negativo"
            Else
                ' Only the date part of the picker is stored, so the time of day never reaches
                ' fechacos.
                ClsFuncionesTK.ConsultaParametros("INSERT INTO tblsegcostoetks (cidprodu01, fechacos, costo) VALUES (@p0, @p1, @p2)", CLng(sIdProd), dtpFecha.Value.Date, CDbl(txtCosto.Text))
                ' Reruns the lookup to reload the grid with the new row. The lookup also blanks
                ' LblInfo on success, which is why the message is set after it.
                txtCodigoP_LostFocus(Nothing, Nothing)
                LblInfo.Text = "Costo guardado"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

End Class
