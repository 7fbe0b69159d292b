' Forma que abre ClsAEM ("Cargar Inventario Por lote"): carga las unidades de un lote de un producto
' en un almacén en acumuladolotestk (Cidprodu01, lote, Cidalmacen, Cunidades, Fechae, Ufentrada),
' la tabla de la que leen sus existencias por lote FrmAlm06, FrmAmp06, FrmEmb01 y FrmVts07.
Public Class FrmGen01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are built in code with fixed positions, and the constructor adds them to the
    ''' form.
    ''' </summary>
    Friend WithEvents txtCodigo As New TextBox With {.Location = New Point(90, 12), .Width = 120}
    Friend WithEvents txtNombre As New TextBox With {.Location = New Point(215, 12), .Width = 260, .ReadOnly = True}
    Friend WithEvents cmbAlmacen As New ComboBox With {.Location = New Point(90, 40), .Width = 200, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txtLote As New TextBox With {.Location = New Point(90, 68), .Width = 200}
    Friend WithEvents txtCantidad As New TextBox With {.Location = New Point(90, 96), .Width = 100}
    Friend WithEvents dtpFecha As New DateTimePicker With {.Location = New Point(90, 124), .Width = 110, .Format = DateTimePickerFormat.Short}
    Friend WithEvents btnGuardar As New Button With {.Location = New Point(300, 122), .Text = "Guardar"}
    Friend WithEvents btnSalir As New Button With {.Location = New Point(390, 122), .Text = "Salir"}
    Friend WithEvents LblInfo As New Label With {.Location = New Point(10, 158), .Width = 470}
    ''' <summary>
    ''' Used only to fill the warehouse list.
    ''' </summary>
    Dim iclsDevuelveDts As New CLSdevuelveDts

    Public Sub New()
        Text = "Cargar Inventario Por lote"
        ClientSize = New Size(490, 185)
        StartPosition = FormStartPosition.CenterParent
        Dim etiquetas() As String = {"Producto", "Almacén", "Lote", "Cantidad", "Fecha"}
        For i As Integer = 0 To etiquetas.Length - 1
            ' Labels sit at y = 15 + 28·i, next to the controls at 12, 40, 68, 96 and 124. For
            ' example, i = 2 puts "Lote" at 71, beside txtLote at 68.
            Controls.Add(New Label With {.Text = etiquetas(i), .Location = New Point(10, 15 + 28 * i), .Width = 75})
        Next
        Controls.AddRange(New Control() {txtCodigo, txtNombre, cmbAlmacen, txtLote, txtCantidad, dtpFecha, btnGuardar, btnSalir, LblInfo})
    End Sub

    Private Sub FrmGen01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Both warehouse queries alias their columns to cidalmacen and nombre, so the same
            ' DisplayMember and ValueMember work for either system. Only ids above 0 are listed.
            cmbAlmacen.DisplayMember = "nombre"
            cmbAlmacen.ValueMember = "cidalmacen"
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                cmbAlmacen.DataSource = iclsDevuelveDts.DevuelveDTS("CIDALMACEN cidalmacen,CNOMBREA01 nombre", "mgw10003", "where CIDALMACEN>0 order by CIDALMACEN", 0).Tables(0)
            Else
                cmbAlmacen.DataSource = iclsDevuelveDts.DevuelveDTS("CIDALMACEN cidalmacen,CNOMBREALMACEN nombre", "admAlmacenes", "where CIDALMACEN>0 order by CIDALMACEN", 0).Tables(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave
        Dim dt As DataTable = BuscaProducto()
        ' Column 1 of the lookup is the product name. An unknown code blanks it.
        txtNombre.Text = If(dt.Rows.Count > 0, dt(0)(1).ToString.Trim, "")
    End Sub

    Private Function BuscaProducto() As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Exact match on the trimmed code, sent as a parameter. Column 0 is the product id
            ' that Guardar saves.
            Return ClsFuncionesTK.ConsultaParametros("SELECT CIDPRODU01, CNOMBREP01 FROM mgw10005 WHERE CCODIGOP01 = @p0", txtCodigo.Text.Trim)
        End If
        Return ClsFuncionesTK.ConsultaParametros("SELECT CIDPRODUCTO, CNOMBREPRODUCTO FROM admProductos WHERE CCODIGOPRODUCTO = @p0", txtCodigo.Text.Trim)
    End Function

    ''' <summary>Deja en el lote las unidades capturadas: actualiza su renglón o lo crea.</summary>
    Friend Function Guardar() As Boolean
        Dim dCantidad As Double
        Dim dtProducto As DataTable = BuscaProducto()
        ' Checks run in order: product, warehouse, lot, quantity. The first failure is shown in
        ' LblInfo and returns False with nothing written. A quantity of 0 is accepted, but a
        ' negative one or text that does not parse is not.
        If dtProducto.Rows.Count = 0 Then
            LblInfo.Text = "No existe el producto"
            Return False
        End If
        If cmbAlmacen.SelectedValue Is Nothing Then
            LblInfo.Text = "Seleccione el almacén"
            Return False
        End If
        If txtLote.Text.Trim = "" Then
            LblInfo.Text = "Capture el lote"
            Return False
        End If
        If Not Double.TryParse(txtCantidad.Text, dCantidad) OrElse dCantidad < 0 Then
            LblInfo.Text = "La cantidad no es válida"
            Return False
        End If
        Dim idProducto As Object = dtProducto(0)(0)
        Dim idAlmacen As Object = cmbAlmacen.SelectedValue
        Dim sLote As String = txtLote.Text.Trim
        Dim sFecha As String = dtpFecha.Value.ToString("yyyyMMdd")
        ' A lot row is keyed by product id, trimmed lot and warehouse id.
        Dim existe As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT Cunidades FROM acumuladolotestk WHERE Cidprodu01 = @p0 AND lote = @p1 AND Cidalmacen = @p2", idProducto, sLote, idAlmacen)
        If existe.Rows.Count > 0 Then
            ' An existing row gets the captured quantity in place of its units, not added to them.
            ' For example, 40 on file and 25 captured leaves 25. Ufentrada is set to the date as
            ' yyyyMMdd text.
            ClsFuncionesTK.ConsultaParametros("UPDATE acumuladolotestk SET Cunidades = @p0, Ufentrada = @p1 WHERE Cidprodu01 = @p2 AND lote = @p3 AND Cidalmacen = @p4", dCantidad, sFecha, idProducto, sLote, idAlmacen)
        Else
            ' A new row gets Fechae as the date value and Ufentrada and Ufsalida as yyyyMMdd text.
            ' Disponible, Existencia and excedente start at 0.
            ClsFuncionesTK.ConsultaParametros("INSERT INTO acumuladolotestk (Cidprodu01, Cunidades, lote, Fechae, Ufentrada, Ufsalida, Disponible, Existencia, Cidalmacen, excedente) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 0, 0, @p6, 0)", idProducto, dCantidad, sLote, dtpFecha.Value.Date, sFecha, sFecha, idAlmacen)
        End If
        LblInfo.Text = "Lote " & sLote & " guardado"
        Return True
    End Function

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try
            If Guardar() Then
                ' Only lot and quantity are cleared, so the product, warehouse and date stay for
                ' the next lot. After a failed check the fields are kept.
                txtLote.Clear()
                txtCantidad.Clear()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub
End Class
