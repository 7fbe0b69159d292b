' Loads and shows grouped production orders on FRMPLN05. The folio box accepts only digits. F3 or
' the production button opens a search limited to grouped orders, and a typed folio is checked
' against dttBusqueda when focus leaves. Both paths end in getPedidoAgrupado, which fills the
' order, component and detail grids from dttBusqueda and a copy of dttDatos. BbanderaF3 links the
' key handler to the focus handler, so a folio already loaded through F3 is not looked up again on
' LostFocus. buscarHijos and VerificarPadre walk the same parent-child tree of grouped components:
' one tags each descendant and the other counts them.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Partial Public Class FRMPLN05
    Inherits System.Windows.Forms.Form

#Region "Variables Privadas"
#End Region

#Region "Funciones Privadas"
    ''' <summary>
    ''' Tags, level by level, every grouped component that descends from codigoPadre with the
    ''' product id, its direct parent code and its own structure code. That code comes from codigoP
    ''' at the same index where the matched cidocum01 value sits in cidmovim01. All children of one
    ''' level are tagged before recursion starts, and the recursion then uses each child's code as
    ''' the next parent.
    ''' </summary>
    Public Sub buscarHijos(ByRef componentesAgrupados As IEnumerable(Of componenteAgrupado), codigoPadre As String, idProductoAgregar As Integer, cidocum01 As List(Of Decimal))
        Dim hijos As IEnumerable(Of componenteAgrupado) = componentesAgrupados.Where(Function(p) p.agrupado > 0)
        Dim codigoHijos As New List(Of String)
        For Each hijo In hijos


            If hijo.padres.Contains(codigoPadre) Then
                Dim cidmovim01Agrupado As Decimal = Nothing
                ' When several cidocum01 entries occur in hijo.cidmovim01, the last one wins. When
                ' none occur, the child is skipped.
                For y = 0 To cidocum01.Count - 1
                    If hijo.cidmovim01.Contains(cidocum01(y)) Then
                        cidmovim01Agrupado = cidocum01(y)
                    End If
                Next
                ' posicion links the two parallel arrays: the index found in cidmovim01 selects
                ' the entry of codigoP.
                Dim posicion As Integer = Array.IndexOf(hijo.cidmovim01, cidmovim01Agrupado)
                If posicion < 0 Then
                    Continue For
                End If
                hijo.idProducto = idProductoAgregar
                hijo.codigoPadre = codigoPadre

                hijo.codigoEstructura = hijo.codigoP(posicion)
                hijo.cidmovim01Agrupado = cidmovim01Agrupado
                codigoHijos.Add(hijo.codigoEstructura)
            End If
        Next
        For Each codigo As String In codigoHijos
            buscarHijos(componentesAgrupados, codigo, idProductoAgregar, cidocum01)
        Next
    End Sub

    ''' <summary>
    ''' Counts the same descendants that buscarHijos tags, and sets only codigoEstructura. contador
    ''' is added to the result, and each recursive call receives the running total. For example,
    ''' starting at 0 with two children that each have one child gives 2 at the first level, then 3
    ''' and 4, so it returns 4.
    ''' </summary>
    Public Function VerificarPadre(ByRef componentesAgrupados As IEnumerable(Of componenteAgrupado), codigoPadre As String, contador As Integer, cidocum01 As List(Of Decimal))
        Dim hijos As IEnumerable(Of componenteAgrupado) = componentesAgrupados.Where(Function(p) p.agrupado > 0)
        Dim codigoHijos As New List(Of String)
        Dim suma As Integer = contador
        For Each hijo In hijos
            If hijo.padres.Contains(codigoPadre) Then
                Dim cidmovim01Agrupado As Decimal = Nothing
                For y = 0 To cidocum01.Count - 1
                    If hijo.cidmovim01.Contains(cidocum01(y)) Then
                        cidmovim01Agrupado = cidocum01(y)
                    End If
                Next
                Dim posicion As Integer = Array.IndexOf(hijo.cidmovim01, cidmovim01Agrupado)
                If posicion < 0 Then
                    Continue For
                End If
                suma += 1
                hijo.codigoEstructura = hijo.codigoP(posicion)
                codigoHijos.Add(hijo.codigoEstructura)
            End If
        Next
        For Each codigo As String In codigoHijos
            ' The total is passed forward and replaced by the returned value, so each branch adds
            ' to the count instead of starting over.
            suma = VerificarPadre(componentesAgrupados, codigo, suma, cidocum01)
        Next
        Return suma
    End Function

    ''' <summary>
    ''' Reads the Agregar checkbox of a dgvDetalles row, which getPedidoAgrupado creates as checked
    ''' and editable.
    ''' </summary>
    Private Function estadoCheck(filaposicion As Integer) As Boolean
        Return dgvDetalles.Rows(filaposicion).Cells("Agregar").Value
    End Function
#End Region

    Private Sub cmdF3Produccion_Click(sender As Object, e As EventArgs) Handles cmdF3Produccion.Click
        ConsultaPedidos()
    End Sub
    Private Sub txtFolio_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFolio.KeyDown

        If e.KeyCode = Keys.F3 Then
            ' The flag stays 1 until another key goes down, so the LostFocus caused by the TAB
            ' below skips its lookup of the folio that ConsultaPedidos already loaded.
            BbanderaF3 = 1

            ConsultaPedidos()
            SendKeys.Send("{TAB}")
        Else
            BbanderaF3 = 0

        End If

    End Sub
    Private Sub txtFolio_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFolio.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        Else

            ' Only digits, Delete and Backspace reach the box. Handled = True drops any other
            ' character, so the folio stays numeric for the filters built from it.
            If Char.IsNumber(e.KeyChar) = False Then
                If e.KeyChar = ChrW(Keys.Delete) Or e.KeyChar = ChrW(Keys.Back) Then

                    e.Handled = False
                Else

                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub txtFolio_LostFocus(sender As Object, e As EventArgs) Handles txtFolio.LostFocus
        Try

            If BbanderaF3 = 0 Then

                If txtFolio.Text <> "" Then
                    ' The folio must match the orden of at least one row already in dttBusqueda.
                    ' Otherwise the box is cleared and nothing is loaded. Any conversion error
                    ' ends in the Catch message.
                    Dim existeProductoAgrupado As Boolean = dttBusqueda.AsEnumerable().Any(Function(b) Convert.ToDouble(b.Field(Of Decimal)("orden")) = txtFolio.Text)

                    If existeProductoAgrupado Then
                        getPedidoAgrupado(txtFolio.Text)
                    Else
                        Dim folioBuscado As String = txtFolio.Text
                        txtFolio.Text = ""
                        MessageBox.Show("No existen Órdenes agrupadas con el identificador " & folioBuscado)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#Region "Funciones Públicas"
    ''' <summary>
    ''' folioPedido is put unquoted into the DataTable filter expressions, so it must be numeric for
    ''' Select to parse them.
    ''' </summary>
    Public Sub getPedidoAgrupado(folioPedido)
        limpiapantalla()

        Me.folioPedido = folioPedido
        isEdited = True
        ' A copy is used so the added Agregar column does not change dttDatos. Only the lines of
        ' this grouping start as selected.
        dttTodosPedidos = dttDatos.Copy()

        Dim nuevaColumna As New DataColumn("Agregar", GetType(Boolean))
        nuevaColumna.DefaultValue = False
        dttTodosPedidos.Columns.Add(nuevaColumna)
        For Each fila As DataRow In dttTodosPedidos.Rows
            ' A row of the copy is marked when dttBusqueda has a line for this order with the same
            ' MOVIMIENTO.
            fila("Agregar") = dttBusqueda.Select("Orden=" & folioPedido & " AND MOVIMIENTO=" & fila("MOVIMIENTO").ToString).Any()
        Next
        getPedidosAgrupados()
        dgvComponentes.Rows.Clear()

        toolStripSeparatorOpciones.Visible = False
        tsbCancelar.Visible = False
        tsbEditar.Visible = True

        ' The filter on folioPedido means at most one distinct orden, so dgvPedidos gets one row
        ' with the date and client taken from the dttDatos row whose folio equals the order.
        For Each itemOrden In (From f In dttProductosAgrupados Where f.Field(Of Decimal)("orden") = folioPedido Select f.Field(Of Decimal)("orden")).Distinct()
            dgvPedidos.Rows.Add(dttProductosAgrupados.Select("orden=" & itemOrden).First().Field(Of Decimal)("orden"), Date.Parse(dttDatos.Select("folio=" & itemOrden).First().Field(Of Date)("fecha").ToString.Trim).ToString("dd/MM/yyyy"), dttDatos.Select("folio=" & itemOrden).First().Field(Of String)("cliente").ToString.Trim)
        Next

        Dim pedidosFiltrados As DataRow() = dttBusqueda.Select("Orden=" & folioPedido)

        For Each pedido In (From f In pedidosFiltrados Select f.Field(Of String)("Folio")).Distinct()
            For Each detalle In (From d In pedidosFiltrados Where d.Field(Of String)("Folio") = pedido)
                dgvComponentes.Rows.Add(detalle.Field(Of String)("codigo").Trim, detalle.Field(Of String)("cnombrep01").Trim, detalle.Field(Of Decimal)("totalprod"), detalle.Field(Of String)("Proceso").Trim)
                ' Lines whose Padre is "0" appear only in dgvComponentes. All other lines also go
                ' to dgvDetalles, checked and editable, with MOVIMIENTO in Tag so a row can be
                ' traced back to its movement.
                If detalle.Field(Of String)("Padre").Trim <> "0" Then
                    dgvDetalles.Rows.Add(detalle.Field(Of String)("codigo").Trim, detalle.Field(Of String)("cnombrep01").Trim, detalle.Field(Of Date)("fechaEntrega").ToString("yyyy-MM-dd"), detalle.Field(Of Decimal)("totalprod"), True)
                    dgvDetalles.Rows(dgvDetalles.RowCount - 1).Cells("Agregar").ReadOnly = False
                    dgvDetalles.Rows(dgvDetalles.RowCount - 1).Tag = detalle("MOVIMIENTO")
                End If
            Next
        Next

        ' First throws when the order has no lines. Both callers wrap this call in Try and show
        ' the message.
        dtpFechaEnt.Value = pedidosFiltrados.First().Field(Of Date)("fechaEntrega")

    End Sub
#End Region

    ''' <summary>
    ''' Builds an Ident filter from one row per (Orden, Folio) pair and opens the shared F3 search
    ''' limited to those rows. It then loads whatever order the user picked.
    ''' </summary>
    Private Sub ConsultaPedidos()
        Try
            Dim querypedidoGroup = From row In dttBusqueda
                                   Group By orden = row.Field(Of Decimal)("Orden"), folio = row.Field(Of String)("Folio") Into grupo = Group
                                   Select New With {.producto = grupo.Where(Function(p) p.Field(Of String)("Folio") = folio).First().Field(Of Integer)("Ident")}
            If querypedidoGroup.Any() Then
                Dim PedidoCadena As String = ""
                For Each prod In querypedidoGroup

                    If PedidoCadena = "" Then
                        PedidoCadena = "Ident=" & prod.producto
                    Else
                        ' Two groups whose first rows have Ident 4 and 9 give "Ident=4 or
                        ' Ident=9".
                        PedidoCadena = PedidoCadena & " or Ident=" & prod.producto
                    End If

                Next
                ' These shared OdbConnection settings are read by BuscaF3, so they must be set
                ' before that call.
                OdbConnection.GCampo1 = "'Orden: ' + allTRIM(str(orden)) + ' Folio: ' + ALLTRIM(folio) "
                OdbConnection.GCampo2 = "cnombrep01"
                OdbConnection.GCampo3 = "orden "
                OdbConnection.Gtabla = " planea_produccion "
                OdbConnection.GCondicion = "WHERE " & PedidoCadena & " and"
                ICLSConfiguraControl.BuscaF3(txtFolio, 50, 200, Nothing)


                ' The search form leaves its selection in Gidentificador. A blank value means
                ' nothing was chosen, and the screen is left as it is.
                folioPedido = Trim(FrmGen002_Busquedas.Gidentificador)
                If folioPedido <> "" Then

                    txtFolio.Text = folioPedido

                    getPedidoAgrupado(folioPedido)

                End If

            Else
                MessageBox.Show("Por el momento no hay Órdenes de producción agrupadas.")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

End Class
