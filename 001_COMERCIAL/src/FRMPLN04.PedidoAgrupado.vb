' Opens an existing order grouping in FRMPLN04 and compares it with a rebuilt one. A folio is
' picked through the F3 search or typed into txtFolio, and AbrePedidoAgrupado then locks the form
' and starts BW with Operacion set to e_Renovacion. cargaPedidoAgrupado merges that grouping's
' rows into dttTodosPedidos, refills PedidosAgrupados and folios, and calls agruparEnGridPrueba1
' to rebuild the detail grid. The remaining functions check grid dates against the delivery date
' and diff PedidosAgrupados against PedidosAgrupadosActualizados by origin movement.
Partial Public Class FRMPLN04
    Inherits System.Windows.Forms.Form

    'valores de Operacion para el BackgroundWorker
    Private Const e_Nothing As Byte = 0
    Private Const e_Add As Byte = 1
    Private Const e_Upd As Byte = 2
    Private Const e_Del As Byte = 3
    Private Const e_Renovacion As Byte = 4

    'busqueda F3 de pedidos agrupados (seguimiento estado 20)
    Private Sub ConsultaFoliosAgrupados()
        Try
            ' BuscaF3 reads its columns, table and condition from these shared OdbConnection
            ' fields, so they are set right before the call. The join offers only folios of
            ' documents with ciddocum02=2 that have a state-20 seguimiento row and appear as a
            ' destination document in tbl00005tk.
            OdbConnection.GCampo1 = "M8.cfolio"
            OdbConnection.GCampo2 = "M8.crazonso01"
            OdbConnection.GCampo3 = "M8.cfolio"
            OdbConnection.Gtabla = " MGW10008 M8 INNER JOIN seguimiento SE ON (M8.cfolio=SE.cfolio AND SE.estado=20) "
            OdbConnection.GCondicion = "WHERE M8.ciddocum02=2 AND M8.ciddocum01 IN (SELECT DISTINCT dciddocum FROM tbl00005tk) AND"
            ICLSConfiguraControl.BuscaF3(txtFolio, 50, 200, Nothing)
            ' An empty identifier after the search means nothing was picked, and the form is left
            ' as it was.
            Dim folioBuscado As String = Trim(FrmGen002_Busquedas.Gidentificador)
            If folioBuscado <> "" Then
                txtFolio.Text = folioBuscado
                AbrePedidoAgrupado()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtFolio_TextChanged(sender As Object, e As EventArgs) Handles txtFolio.TextChanged
        'solo un folio tecleado por el usuario abre el pedido agrupado
        If BW.IsBusy OrElse Not txtFolio.Focused OrElse txtFolio.Text.Trim = "" Then Exit Sub
        ' The column check keeps Select from failing before dttPedidosAgrupados has data. This
        ' runs on every keystroke, so typing 123 opens folio 1 as soon as 1 is typed if 1 is a
        ' grouping. After that, the IsBusy guard ignores the later keys while loading.
        If dttPedidosAgrupados.Columns.Contains("CODIGO") AndAlso dttPedidosAgrupados.Select("CODIGO=" & Val(txtFolio.Text)).Length > 0 Then
            AbrePedidoAgrupado()
        End If
    End Sub

    Private Sub AbrePedidoAgrupado()
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Cargando Información", MsgBoxStyle.Information)
        Me.ICLSLlenaControl.BloqueaControl(Me, True)
        ' isNewPedido False makes the grid builders read dttTodosPedidos instead of dttDatos.
        isNewPedido = False
        Operacion = e_Renovacion
        ExError = ""
        ' RunWorkerAsync throws InvalidOperationException if BW is still running.
        BW.RunWorkerAsync()
    End Sub

    'carga en pantalla el pedido agrupado abierto: sus pedidos origen marcados y sus partidas agrupadas
    Private Sub cargaPedidoAgrupado()
        ' Val drops leading zeros and trailing text, so '007' looks up CODIGO=7.
        Dim folioAgrupado As String = Val(txtFolio.Text).ToString
        dttTodosPedidos = dttDatos.Copy
        PedidosAgrupados.Clear()
        folios.Clear()
        For Each row As DataRow In dttPedidosAgrupados.Select("CODIGO=" & folioAgrupado)
            Dim nuevo As DataRow = dttTodosPedidos.NewRow
            For Each col As DataColumn In dttTodosPedidos.Columns
                ' Only columns present in both tables are copied; the rest keep their defaults in
                ' the new row.
                If dttPedidosAgrupados.Columns.Contains(col.ColumnName) Then nuevo(col.ColumnName) = row(col.ColumnName)
            Next
            dttTodosPedidos.Rows.Add(nuevo)
            PedidoAgrupado = New agrupaPedido
            PedidoAgrupado.idDocumentoOrigen = row("IDDOC").ToString.Trim
            PedidoAgrupado.idMovimientoOrigen = row("IDM").ToString.Trim
            ' The destination document comes from the saved Identificador column; the destination
            ' movement is left unset here.
            PedidoAgrupado.IdDocumentoDestino = row("Identificador").ToString.Trim
            PedidosAgrupados.Add(PedidoAgrupado)
            If Not folios.Contains(row("folio").ToString.Trim) Then folios.Add(row("folio").ToString.Trim)
        Next
        Dim header() As String = New String(2) {"FOLIO", "FECHA", "CLIENTE"}
        ' ToTable(True, ...) keeps one row per distinct folio, date and client, and AGREGA then
        ' marks the folios that belong to this grouping.
        dttPedidos = dttTodosPedidos.DefaultView.ToTable(True, header)
        dttPedidos.Columns.Add("AGREGA", Type.GetType("System.Boolean"))
        For Each row As DataRow In dttPedidos.Rows
            row("AGREGA") = folios.Contains(row("FOLIO").ToString.Trim)
        Next
        dgvPedidos.DataSource = dttPedidos
        ICLSLlenaControl.TrimDataGridView(dgvPedidos)
        ' agruparEnGridPrueba1 is skipped when no row matched the folio.
        If folios.Count > 0 Then agruparEnGridPrueba1()
    End Sub

    'ninguna partida puede tener fecha mayor a la fecha de entrega del pedido
    Private Function ValidaFechasGrid() As Boolean
        ' Only cells of CalendarColumn columns holding a date are compared, by date part; an empty
        ' grid or one with no dates passes.
        For Each row As DataGridViewRow In dgvDetallesNP.Rows
            For Each cell As DataGridViewCell In row.Cells
                If TypeOf cell.OwningColumn Is CalendarColumn AndAlso IsDate(cell.Value) Then
                    If CDate(cell.Value).Date > dtpFechaEnt.Value.Date Then Return False
                End If
            Next
        Next
        Return True
    End Function

    'movimientos origen de la nueva agrupacion que el pedido aun no tiene
    Private Function partidasParaAgregar() As List(Of String)
        ' Worked example: current movements 10 and 11 with rebuilt movements 11 and 12 give 12 to
        ' add, and partidasParaEliminar gives 10 to remove; Distinct drops repeats.
        Dim actuales As List(Of String) = PedidosAgrupados.Select(Function(p) p.idMovimientoOrigen).ToList
        Return PedidosAgrupadosActualizados.Select(Function(p) p.idMovimientoOrigen).Where(Function(m) Not actuales.Contains(m)).Distinct.ToList
    End Function

    'movimientos origen que el pedido tenia y la nueva agrupacion ya no
    Private Function partidasParaEliminar() As List(Of String)
        Dim nuevos As List(Of String) = PedidosAgrupadosActualizados.Select(Function(p) p.idMovimientoOrigen).ToList
        Return PedidosAgrupados.Select(Function(p) p.idMovimientoOrigen).Where(Function(m) Not nuevos.Contains(m)).Distinct.ToList
    End Function
End Class
