' Drives the production-order grouping screen through one BackgroundWorker. Load, Aceptar and
' Cancelar each set Operacion and the values the worker needs, lock the form and start BW.
' BW_DoWork runs the planea_produccion update for that operation and then reloads the open orders
' and existing groupings, and BW_RunWorkerCompleted reports the result and unlocks. Between runs
' the user builds a working copy of the open order lines with an Agregar flag and ticks lines in
' dgvDetalles, and each tick is copied back to every row with the same MOVIMIENTO. A grouping is
' stored by setting movdestino of each chosen movement to the group folio, and removed by setting
' it back to 0.
Partial Public Class FRMPLN05
    Inherits System.Windows.Forms.Form

    Private Enum TipoConexion As Byte
        Local = 0
    End Enum

    Private Enum TipoPadre
        Producto = 0
    End Enum

    'valores de Operacion para el BackgroundWorker
    Private Const e_Carga As Byte = 0
    Private Const e_Guarda As Byte = 1
    Private Const e_Elimina As Byte = 2

    ''' <summary>
    ''' Written by the worker and read by the completed handler; an empty string means the run
    ''' succeeded.
    ''' </summary>
    Dim ExError As String = ""
    ''' <summary>
    ''' grupoGuardar and movimientosGuardar are filled on the UI thread in tsbAceptar_Click before
    ''' the worker starts, and only read by BW_DoWork.
    ''' </summary>
    Dim grupoGuardar As String = ""
    Dim movimientosGuardar As New List(Of Decimal)

    Private Sub FRMPLN05_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ICLSConfiguraControl.InicializaForm(Me, "Agrupacion de Órdenes de Producción")
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Cargando Información", CLSLlenaControl.msgIcono.INFORMACION)
        Me.ICLSLlenaControl.BloqueaControl(Me, True)
        Operacion = e_Carga
        ExError = ""
        BW.RunWorkerAsync()
    End Sub

    Private Sub limpiapantalla()
        dgvPedidos.Rows.Clear()
        dgvDetalles.Rows.Clear()
        dgvAgrupado.Rows.Clear()
        dgvComponentes.Rows.Clear()
        componentesAgrupados = Nothing
        productosAgrupados.Clear()
        listaPadres.Clear()
        documentosQuery = ""
        isNewPedido = False
        isEdited = False
    End Sub

    Private Sub BW_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BW.DoWork
        Try
            Select Case Operacion
                Case e_Guarda
                    ' When editing, every movement of the group is first released so that unticked
                    ' lines leave it, and the loop then takes each ticked movement only if it is
                    ' free. For example, if group 98 holds 1 and 2 and the user keeps 2 and adds
                    ' 3, step one frees 1 and 2 and the loop sets 2 and 3 to 98. A movement held
                    ' by another group is not taken.
                    If isEdited Then ClsFuncionesTK.ConsultaParametros("UPDATE planea_produccion SET movdestino=0 WHERE movdestino=@p0", Val(grupoGuardar))
                    For Each movimiento As Decimal In movimientosGuardar
                        ClsFuncionesTK.ConsultaParametros("UPDATE planea_produccion SET movdestino=@p0, cfechaex01=@p1 WHERE cidmovim01=@p2 AND movdestino=0", Val(grupoGuardar), dtpFechaEnt.Value.Date, movimiento)
                    Next
                Case e_Elimina
                    ' Deleting frees every movement whose movdestino is the open folio; the order
                    ' lines themselves stay.
                    ClsFuncionesTK.ConsultaParametros("UPDATE planea_produccion SET movdestino=0 WHERE movdestino=@p0", Val(folioPedido))
            End Select
            'pedidos abiertos (seguimiento estado 20) con sus partidas
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The reload runs after any write, including e_Carga. An exception in the write
                ' skips it and keeps the previous tables. Both branches return the same column
                ' aliases, so the rest of the form does not depend on the connection type.
                dttDatos = ICLSdevuelveDTS.DevuelveDTS("DISTINCT M8.cfolio folio, M8.cfecha fecha, M8.crazonso01 cliente, M5.CCODIGOP01 codigo, M5.CNOMBREP01 nombre, M10.cunidades unidades, M10.cidmovim01 MOVIMIENTO",
                                                       "(MGW10010 M10 INNER JOIN MGW10005 M5 ON (M10.cidprodu01=M5.cidprodu01)) INNER JOIN (seguimiento SE INNER JOIN MGW10008 M8 ON (M8.cfolio=SE.cfolio AND SE.estado=20 AND M8.ciddocum02=2)) ON (M10.ciddocum01=M8.ciddocum01)",
                                                       "ORDER BY M8.cfolio", TipoConexion.Local).Tables(0)
            Else
                ' el movimiento como numeric, igual que cidmovim01 en FoxPro (getPedidosAgrupados lo lee como Decimal)
                dttDatos = ICLSdevuelveDTS.DevuelveDTS("DISTINCT M8.CFOLIO folio, M8.CFECHA fecha, M8.CRAZONSOCIAL cliente, M5.CCODIGOPRODUCTO codigo, M5.CNOMBREPRODUCTO nombre, M10.CUNIDADES unidades, CONVERT(numeric(18,0), M10.CIDMOVIMIENTO) MOVIMIENTO",
                                                       "(admMovimientos M10 INNER JOIN admProductos M5 ON (M10.CIDPRODUCTO=M5.CIDPRODUCTO)) INNER JOIN (seguimiento SE INNER JOIN admDocumentos M8 ON (M8.CFOLIO=SE.cfolio AND SE.estado=20 AND M8.CIDDOCUMENTODE=2)) ON (M10.CIDDOCUMENTO=M8.CIDDOCUMENTO)",
                                                       "ORDER BY M8.CFOLIO", TipoConexion.Local).Tables(0)
            End If
            'ordenes de produccion ya agrupadas (movdestino = orden agrupada)
            dttBusqueda = ICLSdevuelveDTS.DevuelveDTS("movdestino Orden, folio Folio, ident Ident, codigo, cnombrep01, totalprod, proceso Proceso, padre Padre, cfechaex01 fechaEntrega, cidmovim01 MOVIMIENTO",
                                                      "planea_produccion", "WHERE movdestino<>0", TipoConexion.Local).Tables(0)
            ' dttBusqueda holds every grouped line, and this table holds one row per distinct
            ' group number.
            dttProductosAgrupados = ICLSdevuelveDTS.DevuelveDTS("DISTINCT movdestino orden", "planea_produccion", "WHERE movdestino<>0", TipoConexion.Local).Tables(0)
        Catch ex As Exception
            ' A failure is only recorded here; the completed handler shows it instead of the
            ' exception leaving the worker.
            ExError = ex.Message
        End Try
    End Sub

    Private Sub BW_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted
        If ExError <> "" Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, ExError, CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
        ElseIf Operacion = e_Guarda Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Se agruparon las órdenes en la orden " & grupoGuardar, CLSLlenaControl.msgIcono.INFORMACION)
        ElseIf Operacion = e_Elimina Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Se eliminó la agrupación " & folioPedido, CLSLlenaControl.msgIcono.INFORMACION)
        Else
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes)
        End If
        ' After a save or delete the screen and folio are cleared even when ExError is set, so the
        ' grouping must be reopened from the reloaded data.
        If Operacion <> e_Carga Then
            limpiapantalla()
            txtFolio.Text = ""
        End If
        Operacion = e_Carga
        Me.ICLSLlenaControl.BloqueaControl(Me, False)
    End Sub

    'nuevo: todos los pedidos abiertos para elegir sus partidas
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        limpiapantalla()
        txtFolio.Text = ""
        folioPedido = ""
        isNewPedido = True
        dttTodosPedidos = dttDatos.Copy()
        ' The Agregar column defaults to False; its presence is what the grid handlers and
        ' tsbAceptar check to know a working copy exists.
        Dim nuevaColumna As New DataColumn("Agregar", GetType(Boolean))
        nuevaColumna.DefaultValue = False
        dttTodosPedidos.Columns.Add(nuevaColumna)
        ' dgvPedidos gets one row per distinct folio, date and client.
        For Each fila As DataRow In dttTodosPedidos.DefaultView.ToTable(True, "folio", "fecha", "cliente").Rows
            dgvPedidos.Rows.Add(fila("folio").ToString.Trim, CDate(fila("fecha")).ToString("dd/MM/yyyy"), fila("cliente").ToString.Trim)
        Next
        toolStripSeparatorOpciones.Visible = True
        tsbAceptar.Visible = True
        tsbCancelar.Visible = False
        tsbEditar.Visible = False
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Seleccione las partidas a agrupar.", CLSLlenaControl.msgIcono.INFORMACION)
    End Sub

    'editar: la agrupacion abierta se puede modificar o eliminar
    Private Sub tsbEditar_Click(sender As Object, e As EventArgs) Handles tsbEditar.Click
        ' An already open folioPedido wins over the text box; editing only unlocks the Agregar
        ' cells, and nothing is written until Aceptar.
        If folioPedido = "" Then folioPedido = txtFolio.Text.Trim
        If folioPedido = "" Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Debe de abrir una agrupación", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            Exit Sub
        End If
        For Each row As DataGridViewRow In dgvDetalles.Rows
            row.Cells("Agregar").ReadOnly = False
        Next
        toolStripSeparatorOpciones.Visible = True
        tsbAceptar.Visible = True
        tsbCancelar.Visible = True
    End Sub

    Private Sub dgvPedidos_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPedidos.SelectionChanged
        If dgvPedidos.CurrentRow Is Nothing OrElse Not dttTodosPedidos.Columns.Contains("Agregar") Then Exit Sub
        dgvDetalles.Rows.Clear()
        ' Val makes the folio cell numeric for the filter; each detail row keeps its MOVIMIENTO in
        ' Tag so a tick can be traced back to dttTodosPedidos.
        For Each row As DataRow In dttTodosPedidos.Select("folio=" & Val(dgvPedidos.CurrentRow.Cells(0).Value))
            dgvDetalles.Rows.Add(row("codigo").ToString.Trim, row("nombre").ToString.Trim, CDate(row("fecha")).ToString("yyyy-MM-dd"), row("unidades"), row("Agregar"))
            dgvDetalles.Rows(dgvDetalles.RowCount - 1).Tag = row("MOVIMIENTO")
        Next
    End Sub

    Private Sub dgvDetalles_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvDetalles.CurrentCellDirtyStateChanged
        ' Committing at once makes a checkbox click raise CellValueChanged immediately instead of
        ' when the cell loses focus.
        If dgvDetalles.IsCurrentCellDirty Then dgvDetalles.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvDetalles_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalles.CellValueChanged
        If e.RowIndex < 0 OrElse e.ColumnIndex <> dgvDetalles.Columns("Agregar").Index Then Exit Sub
        If dgvDetalles.Rows(e.RowIndex).Tag Is Nothing OrElse Not dttTodosPedidos.Columns.Contains("Agregar") Then Exit Sub
        ' Every working-copy row with that movement gets the tick before getPedidosAgrupados is
        ' called.
        For Each row As DataRow In dttTodosPedidos.Select("MOVIMIENTO=" & dgvDetalles.Rows(e.RowIndex).Tag.ToString)
            row("Agregar") = CBool(dgvDetalles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        Next
        getPedidosAgrupados()
    End Sub

    'las partidas que se van a agrupar se marcan en verde
    Private Sub dgvDetalles_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvDetalles.CellPainting
        If e.RowIndex < 0 Then Exit Sub
        ' A value that is not a Boolean, such as an empty cell, counts as unticked.
        If CBool(If(TypeOf dgvDetalles.Rows(e.RowIndex).Cells("Agregar").Value Is Boolean, dgvDetalles.Rows(e.RowIndex).Cells("Agregar").Value, False)) Then
            e.CellStyle.BackColor = Color.GreenYellow
        End If
    End Sub

    Private Sub tsbAceptar_Click(sender As Object, e As EventArgs) Handles tsbAceptar.Click
        If dgvAgrupado.Rows.Count = 0 OrElse Not dttTodosPedidos.Columns.Contains("Agregar") Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Debe de definir una agrupación.", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            Exit Sub
        End If
        Dim marcados As DataRow() = dttTodosPedidos.Select("Agregar=true")
        ' Only ticked lines are compared with the delivery date, by date part.
        If marcados.Any(Function(r) CDate(r("fecha")).Date > dtpFechaEnt.Value.Date) Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Ningún Movimiento puede tener una fecha mayor a la de la fecha de entrega.", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            Exit Sub
        End If
        movimientosGuardar = marcados.Select(Function(r) CDec(r("MOVIMIENTO"))).ToList
        'la orden agrupada toma el folio del primer pedido, o el de la agrupacion abierta
        grupoGuardar = If(folioPedido <> "", folioPedido, marcados.Min(Function(r) Val(r("folio").ToString)).ToString)
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", CLSLlenaControl.msgIcono.INFORMACION)
        Me.ICLSLlenaControl.BloqueaControl(Me, True)
        Operacion = e_Guarda
        ExError = ""
        BW.RunWorkerAsync()
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        If folioPedido = "" Then
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Debe de abrir una agrupación", CLSLlenaControl.TipoMensaje.MENSAJE_ADEVERTENCIA)
            Exit Sub
        End If
        ' vbDefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("¿Eliminar la agrupación " & folioPedido & "?", vbYesNo + vbDefaultButton2) = MsgBoxResult.Yes Then
            Me.ICLSLlenaControl.BloqueaControl(Me, True)
            Operacion = e_Elimina
            ExError = ""
            BW.RunWorkerAsync()
        End If
    End Sub

    Private Sub tstSalir1_Click(sender As Object, e As EventArgs) Handles tstSalir1.Click
        Me.Close()
    End Sub
End Class
