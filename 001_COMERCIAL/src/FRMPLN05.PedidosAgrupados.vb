' Builds the grouped view of the orders marked for adding and of the components they need, and
' fills two grids with it. Selected order rows are grouped by product code and name for the upper
' grid, and their movement ids become an OR filter that loads pending planning rows from one of
' two database back ends. Those rows are grouped by component code and process. A loop then
' repeatedly picks a pending component, scores candidates through VerificarPadre, gives the winner
' the next product number and passes its structure code to buscarHijos. The fields
' documentosQuery, dttComponentes, componentesAgrupados, productosAgrupados and listaPadres carry
' state between these steps and are reset on each call.
#Region "Imports"
Imports LORLEREL_i_Producción
Imports LORLEREL_i_Producción.Clases

#End Region

Partial Public Class FRMPLN05
    Inherits Form

#Region "Métodos Privados"
    ''' <summary>
    ''' Both grids are cleared first, so each call rebuilds them from dttTodosPedidos and the
    ''' database rather than appending. Any exception raised inside the Try, such as a column of an
    ''' unexpected type, is only shown in a message box, and rows already added stay in the grids.
    ''' </summary>
    Public Sub getPedidosAgrupados()
        dgvAgrupado.Rows.Clear()
        dgvComponentes.Rows.Clear()

        ' DataTable.Select takes a filter expression, so only rows whose Agregar column is true
        ' take part; if none match, documentosQuery stays empty and no component query runs.
        Dim rowsPedidos As DataRow() = dttTodosPedidos.Select("Agregar=true")
        Try
            ' Rows sharing a code but with different names become separate groups. Field(Of T)
            ' throws when a column's stored type differs, so unidades must hold Double and
            ' MOVIMIENTO must hold Decimal.
            Dim pedidosAgrupados = From row In rowsPedidos
                             Group row By codigo = row.Field(Of String)("codigo"),
                                          Nombre = row.Field(Of String)("nombre") Into grupo = Group
                            Select New With
                                        {
                                        codigo,
                                        Nombre,
                                        .documentos = grupo.Select(Function(xr) xr.Field(Of Decimal)("MOVIMIENTO")).ToArray,
                                        .unidades = grupo.Sum(Function(r) r.Field(Of Double)("unidades")),
                                        .cliente = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of String)("cliente").Trim).ToArray),
                                        .Mordenes = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of Double)("folio").ToString).ToArray)
                                        }

            ' documentosQuery is a field, so it is reset here; otherwise terms from the previous
            ' call would carry over into the next query.
            documentosQuery = ""
            For Each pedido In pedidosAgrupados
                dgvAgrupado.Rows.Add(pedido.Mordenes.Trim, pedido.codigo.Trim, pedido.Nombre.Trim, pedido.unidades, pedido.cliente.Trim)
                For Each documento In pedido.documentos
                    ' The first term gets no Or. Movements 10 and 11 produce " cidmovim01=10 Or
                    ' cidmovim01=11", which is then wrapped in parentheses inside the WHERE
                    ' clause.
                    If documentosQuery = "" Then
                        documentosQuery = documentosQuery & " cidmovim01=" & documento
                    Else
                        documentosQuery = documentosQuery & " Or cidmovim01=" & documento
                    End If
                Next
            Next

            If documentosQuery <> "" Then

                ' A new order only sees planning rows not yet assigned to any order
                ' (movdestino=0). An edited order also sees rows already assigned to its own
                ' folio. If neither flag is set, dttComponentes keeps whatever it held before.
                If isNewPedido Then
                    ' Outside AdminPAQ the query goes through ClsFuncionesTK against admProductos
                    ' and tests finicial with ISNULL. The AdminPAQ branch states the same filter
                    ' with MGW10005, its own column names and the { / / } empty-date form.
                    If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                        dttComponentes = ClsFuncionesTK.ConsultaParametros("SELECT cidmovim01, padre, codigo, sufijo, orden, producto, folio, M5.CCODIGOPRODUCTO CodigoComponente, pp.Cnombrep01 DetalleComponente, Totalprod CantidadComponentes, proceso ProcesosComponentes, Idprodu01 " &
                                                         "FROM planea_produccion PP INNER JOIN admProductos M5 ON Idprodu01=CIDPRODUCTO " &
                                                         "WHERE (seccion=1 OR seccion=2) AND (" & documentosQuery & ") and movdestino=0 and ISNULL(finicial,'')='' order by orden, folio")
                    Else
                    dttComponentes = ICLSdevuelveDTS.DevuelveDTS("cidmovim01, padre, codigo, sufijo, orden, producto, folio, M5.CCODIGOP01 CodigoComponente, pp.Cnombrep01 DetalleComponente, Totalprod CantidadComponentes, proceso ProcesosComponentes, Idprodu01 ",
                                                         "planea_produccion PP INNER JOIN MGW10005 M5 ON Idprodu01=CIDPRODU01",
                                                         "WHERE (seccion=1 OR seccion=2) AND (" & documentosQuery & ") and movdestino=0 and finicial={ / / } order by orden, folio",
                                                         TipoConexion.Local).Tables(0)
                    End If

                ElseIf isEdited Then
                    If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                        ' folioPedido is passed as parameter @p0 after Val. Non-numeric text such
                        ' as "abc" gives 0, which makes the clause match only unassigned rows, the
                        ' same as for a new order.
                        dttComponentes = ClsFuncionesTK.ConsultaParametros("SELECT cidmovim01, padre, codigo, sufijo, orden, producto, folio, M5.CCODIGOPRODUCTO CodigoComponente, pp.Cnombrep01 DetalleComponente, Totalprod CantidadComponentes, proceso ProcesosComponentes, Idprodu01 " &
                                                         "FROM planea_produccion PP INNER JOIN admProductos M5 ON Idprodu01=CIDPRODUCTO " &
                                                         "WHERE (seccion=1 OR seccion=2) AND (" & documentosQuery & ") and (movdestino=0 or movdestino=@p0) and ISNULL(finicial,'')='' order by orden, folio", Val(folioPedido))
                    Else
                    dttComponentes = ICLSdevuelveDTS.DevuelveDTS("cidmovim01, padre, codigo, sufijo, orden, producto, folio, M5.CCODIGOP01 CodigoComponente, pp.Cnombrep01 DetalleComponente, Totalprod CantidadComponentes, proceso ProcesosComponentes, Idprodu01 ",
                                                         "planea_produccion PP INNER JOIN MGW10005 M5 ON Idprodu01=CIDPRODU01",
                                                         "WHERE (seccion=1 OR seccion=2) AND (" & documentosQuery & ") and (movdestino=0 or movdestino=" & folioPedido & ") and finicial={ / / } order by orden, folio",
                                                         TipoConexion.Local).Tables(0)
                    End If

                End If

                ' Grouping is by component code and process, so one component used in two
                ' processes gives two entries; idProdu01, detalle and producto come from the
                ' group's first row. Every array keeps the row order of "order by orden, folio",
                ' so index i of orden, folio, sufijo, padres, codigoP and cidmovim01 describes the
                ' same source row, which the later Array.IndexOf lookups rely on. idProducto
                ' starts at 0, meaning not yet assigned.
                componentesAgrupados = From row In dttComponentes
                                       Group row By codigo = row.Field(Of String)("CodigoComponente"), proceso = row.Field(Of String)("ProcesosComponentes") Into grupo = Group
                                       Select New componenteAgrupado With
                                        {
                                            .codigo = codigo,
                                            .idProdu01 = grupo.Select(Function(xr) xr.Field(Of Decimal)("Idprodu01")).First,
                                        .detalle = grupo.First.Field(Of String)("DetalleComponente"),
                                           .producto = grupo.First.Field(Of String)("producto"),
                                           .orden = grupo.Select(Function(xr) xr.Field(Of Decimal)("orden")).ToArray(),
                                           .folio = grupo.Select(Function(xr) xr.Field(Of String)("folio")).ToArray,
                                           .unidades = grupo.Sum(Function(r) r.Field(Of Decimal)("CantidadComponentes")),
                                           .proceso = proceso,
                                           .agrupado = grupo.Count,
                                           .sufijo = grupo.Select(Function(xr) xr.Field(Of Decimal)("sufijo")).ToArray,
                                           .padres = grupo.Select(Function(xr) xr.Field(Of String)("padre")).ToArray,
                                           .codigoP = grupo.Select(Function(xr) xr.Field(Of String)("codigo")).ToArray,
                                           .idProducto = 0,
                                           .codigoPadre = "",
                                           .codigoEstructura = "",
                                           .Mfolios = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of String)("folio").ToString).ToArray),
                                           .Mordenes = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of Decimal)("orden").ToString).ToArray),
                                           .Msufijo = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of Decimal)("sufijo").ToString).ToArray),
                                           .Mpadres = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of String)("padre").ToString).ToArray),
                                           .Mcodigop = String.Join(", ", grupo.Select(Function(xr) xr.Field(Of String)("codigo").ToString).ToArray),
                                           .folioProducto = "",
                                           .ordenProducto = 0,
                                           .cidmovim01 = grupo.Select(Function(xr) xr.Field(Of Decimal)("cidmovim01")).ToArray,
                                           .cidmovim01Agrupado = 0
                                       }


                ' The query is materialised so the same componenteAgrupado objects persist.
                ' Without ToList each enumeration would build fresh objects, the idProducto
                ' assignments below would be lost and the loop condition would never become false.
                componentesAgrupados = componentesAgrupados.ToList

                ' Product numbers start at 1, because 0 marks a component with no product yet.
                Dim idProducto As Integer = 1
                productosAgrupados.Clear()
                listaPadres.Clear()

                ' Only components built from more than one row keep the loop running. The
                ' pendientes set below, however, also includes single-row components, and any of
                ' them can be chosen.
                Do While componentesAgrupados.Any(Function(c) c.agrupado > 1 And c.idProducto = 0)

                    ''Aqui se buscará el producto que se encuentre en más en esta lista y que se encunetre con más presencia
                    Dim pendientes = componentesAgrupados.Where(Function(ca) ca.idProducto = 0 And ca.agrupado > 0)
                    ' The scan keeps candidates whose lowest sufijo rises above the running value
                    ' and clears them when a lower one appears. For lowest sufijos 2, 3, 1, 4 the
                    ' start is 2; 3 is added, 1 clears the list, and 4 is added, leaving only the
                    ' fourth. The first pending entry is never added itself.
                    Dim sufjoMin = Convert.ToInt32(pendientes.First.sufijo.Min)
                    Dim listatemporal As New List(Of Decimal)
                    For Each con In pendientes
                        If con.sufijo.Min < sufjoMin Then
                            listatemporal.Clear()
                        End If

                        If con.sufijo.Min > sufjoMin Then
                            sufjoMin = Convert.ToInt32(con.sufijo.Min)
                            listatemporal.Add(con.idProdu01)
                        End If

                    Next

                    Dim listaComponentes As New List(Of componenteAgrupado)

                    Dim sumaMayor As Integer = 0
                    Dim lstComponentesCidmovim As New List(Of Decimal)
                    Dim sumaa As Integer = 0

                    ' The first pending component is the default choice, used when no candidate
                    ' scores above zero.
                    listaComponentes = pendientes.Take(1).ToList

                    For Each idProductoAgrupado In listatemporal
                        ' Single throws if two entries share idProdu01, for example one component
                        ' under two processes, and the Catch then reports it.
                        Dim grupoComponente As componenteAgrupado = componentesAgrupados.Single(Function(cg) cg.idProdu01 = idProductoAgrupado)

                        lstComponentesCidmovim.Clear()
                        sumaa = 0
                        ' Array.IndexOf returns the first index holding the lowest sufijo. For
                        ' codigoP {A,B,A}, sufijo {2,1,3} and cidmovim01 {10,11,12}, the code
                        ' compared is B and the list becomes {11}.
                        Dim codigocomparar As String = grupoComponente.codigoP(Array.IndexOf(grupoComponente.sufijo, grupoComponente.sufijo.Min))
                        For Each codigo As String In grupoComponente.codigoP
                            If codigo = codigocomparar Then
                                lstComponentesCidmovim.Add(grupoComponente.cidmovim01(sumaa))
                            End If
                            sumaa = sumaa + 1
                        Next

                        ' This is the same code as codigocomparar, taken from the row with the
                        ' lowest sufijo.
                        Dim padreNuevo As String = grupoComponente.codigoP(Array.IndexOf(grupoComponente.sufijo, grupoComponente.sufijo.Min))
                        Dim existe As Object = VerificarPadre(componentesAgrupados, padreNuevo, TipoPadre.Producto, lstComponentesCidmovim)
                        ' VerificarPadre returns Object, so this comparison is late-bound. Only a
                        ' strictly higher score replaces the choice, so on a tie the earlier
                        ' candidate is kept.
                        If existe > sumaMayor Then
                            listaComponentes = New List(Of componenteAgrupado)(componentesAgrupados.Where(Function(c) c.idProdu01 = grupoComponente.idProdu01))
                            sumaMayor = existe
                        End If

                    Next

                    ' Assigning idProducto removes the chosen component from pendientes, so a
                    ' later pass moves on to another component.
                    componentesAgrupados.Single(Function(c) c.idProdu01 = listaComponentes.Single.idProdu01).idProducto = idProducto

                    ' codigoP, padres and cidmovim01 are all read at the index of the lowest
                    ' sufijo, giving the parent, structure code and movement of the same source
                    ' row.
                    Dim codigoP As String = listaComponentes.Single.codigoP(Array.IndexOf(listaComponentes.Single.sufijo, listaComponentes.Single.sufijo.Min))
                    Dim cidmovim01 As Decimal = listaComponentes.Single.cidmovim01(Array.IndexOf(listaComponentes.Single.sufijo, listaComponentes.Single.sufijo.Min))
                    componentesAgrupados.Single(Function(c) c.idProdu01 = listaComponentes.Single.idProdu01).codigoPadre = listaComponentes.Single.padres(Array.IndexOf(listaComponentes.Single.sufijo, listaComponentes.Single.sufijo.Min))
                    componentesAgrupados.Single(Function(c) c.idProdu01 = listaComponentes.Single.idProdu01).codigoEstructura = codigoP
                    componentesAgrupados.Single(Function(c) c.idProdu01 = listaComponentes.Single.idProdu01).cidmovim01Agrupado = cidmovim01

                    ' listaPadres stores the trimmed structure code, while buscarHijos below
                    ' receives it untrimmed.
                    listaPadres.Add(codigoP.Trim)

                    ' The list is rebuilt for the chosen component, because the one from
                    ' the scoring loop belongs to the last candidate tried.
                    lstComponentesCidmovim.Clear()
                    sumaa = 0
                    Dim codcomparar As String = listaComponentes.Single.codigoP(Array.IndexOf(listaComponentes.Single.sufijo, listaComponentes.Single.sufijo.Min))
                    For Each codigo As String In listaComponentes.Single.codigoP
                        If codigo = codcomparar Then
                            lstComponentesCidmovim.Add(listaComponentes.Single.cidmovim01(sumaa))
                        End If
                        sumaa = sumaa + 1
                    Next

                    ' buscarHijos receives the structure code, the current product number and the
                    ' chosen component's matching movement ids, after which the number is recorded
                    ' and advanced for the next product.
                    buscarHijos(componentesAgrupados, codigoP, idProducto, lstComponentesCidmovim)
                    productosAgrupados.Add(idProducto)
                    idProducto = idProducto + 1

                Loop

                For Each comp In componentesAgrupados
                    ' agrupado starts as a row count of at least 1, so only a component whose
                    ' agrupado was changed to below 1 during the loop gets a coloured row. The
                    ' colour follows idProducto, and 1 and any number above 12 share GreenYellow.
                    If comp.agrupado < 1 Then
                        Dim row As New DataGridViewRow()
                        Dim style As New DataGridViewCellStyle
                        Dim cell As DataGridViewCell

                        cell = New DataGridViewTextBoxCell()
                        cell.Value = comp.codigo.ToString.Trim
                        row.Cells.Add(cell)

                        cell = New DataGridViewTextBoxCell()
                        cell.Value = comp.detalle.ToString.Trim
                        row.Cells.Add(cell)

                        cell = New DataGridViewTextBoxCell()
                        cell.Value = comp.unidades.ToString
                        row.Cells.Add(cell)

                        cell = New DataGridViewTextBoxCell()
                        cell.Value = comp.proceso.ToString.Trim
                        row.Cells.Add(cell)

                        Select Case comp.idProducto
                            Case 1
                                style.BackColor = Color.GreenYellow
                            Case 2
                                style.BackColor = Color.SkyBlue
                            Case 3
                                style.BackColor = Color.Yellow
                            Case 4
                                style.BackColor = Color.Tomato
                            Case 5
                                style.BackColor = Color.Moccasin
                            Case 6
                                style.BackColor = Color.Aquamarine
                            Case 7
                                style.BackColor = Color.CadetBlue
                            Case 8
                                style.BackColor = Color.Coral
                            Case 9
                                style.BackColor = Color.DarkSeaGreen
                            Case 10
                                style.BackColor = Color.Goldenrod
                            Case 11
                                style.BackColor = Color.IndianRed
                            Case 12
                                style.BackColor = Color.MediumOrchid
                            Case Else
                                style.BackColor = Color.GreenYellow
                        End Select

                        row.DefaultCellStyle = style
                        dgvComponentes.Rows.Add(row)

                    Else
                        ' Components with no lowered agrupado are added with default styling, in
                        ' the same four columns.
                        dgvComponentes.Rows.Add(comp.codigo.ToString.Trim, comp.detalle.ToString.Trim, comp.unidades.ToString, comp.proceso.ToString.Trim)
                    End If

                Next

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' This runs after the Try, so the grouped grid is trimmed even when an error was shown.
        ICLSLlenaControl.TrimDataGridView(dgvAgrupado)

    End Sub

#End Region

End Class
