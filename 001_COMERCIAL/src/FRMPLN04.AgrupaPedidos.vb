' Loads pending and already grouped order movements, shows pending orders and their lines in
' grids, and saves a grouping either as a new destination document or as changes to an opened one.
' getDatos fills dttDatos with movements of orders in tracking state 20 that no tbl00005tk row
' references, and fills dttPedidosAgrupados with movements already linked to a destination
' document. getPedidos and getDetalles then read dttDatos, or dttTodosPedidos for an opened order,
' to fill dgvPedidos and dgvDetalles. AgrupaPedidos is the saving entry point: for a new order it
' builds and records a document from dgvDetallesNP, and for an opened one it calls
' AgregaMovimientos and then EliminaMovimientos against the shared iCLSDocumento. Failures are
' reported through the shared ExError string as well as the integer result, and each link from an
' origin movement to a destination movement is kept as a tbl00005tk row.
Partial Public Class FRMPLN04
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both branches read the same data from two table layouts chosen by sTipoSistema, and give the
    ''' columns mostly the same aliases so later code can read them by one set of names.
    ''' </summary>
    Public Sub getDatos()
        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            ' Pending lines belong to documents with CIDDOCUMENTODE 2 whose folio has a
            ' seguimiento row with estado 20. The null left join drops movements already used as
            ' an origin, and the NOT IN drops movements that are a link's destination.
            dttDatos = ICLSdevuelveDTS.DevuelveDTS("distinct(M10.CIDMOVIMIENTO) IDM, M10.CIDDOCUMENTO IDDOC, M10.CIDDOCUMENTODE IDDOC2," _
                & "M8.CFOLIO folio, M8.CFECHA fecha, M8.CRAZONSOCIAL Cliente, M5.CCODIGOPRODUCTO CODIGOP, M5.CNOMBREPRODUCTO NOMBRE, M10.CUNIDADES U",
                             " (admMovimientos M10 INNER JOIN admProductos M5 ON (M10.CIDPRODUCTO=M5.CIDPRODUCTO)) " _
                             & "INNER JOIN (seguimiento SE INNER JOIN admDocumentos M8 ON (M8.CFOLIO=SE.cfolio AND SE.estado=20 AND M8.CIDDOCUMENTODE=2)) " _
                             & "ON (M10.CIDDOCUMENTO=M8.CIDDOCUMENTO) LEFT JOIN tbl00005tk T5 ON(M10.CIDMOVIMIENTO=T5.ocidmovim)",
                             "WHERE T5.ocidmovim IS NULL AND NOT M10.CIDMOVIMIENTO IN (SELECT distinct(dcidmovim) from TBL00005tk)", 0).Tables(0)

            ' The inner joins on T5 columns discard rows where the left join found no link, so
            ' only linked movements remain. The destination folio must also be tracked with estado
            ' 20, and rows come sorted by destination folio, then product code.
            dttPedidosAgrupados = ICLSdevuelveDTS.DevuelveDTS("M10.CIDMOVIMIENTO IDM, M10.CIDDOCUMENTO IDDOC, M8.CFOLIO folio, M82.CRAZONSOCIAL Descripcion, M8.CRAZONSOCIAL Cliente, " _
                & "M5.CCODIGOPRODUCTO CODIGOP, M5.CNOMBREPRODUCTO NOMBRE, M10.CUNIDADES U, M82.CFOLIO CODIGO, T5.dciddocum Identificador, M102.CFECHAEXTRA FECHA, M82.CFECHA cfecha ",
                             "(admMovimientos M10 INNER JOIN admProductos M5 ON (M10.CIDPRODUCTO=M5.CIDPRODUCTO)) " _
                             & "INNER JOIN (seguimiento SE INNER JOIN admDocumentos M8 ON (M8.CFOLIO=SE.cfolio AND SE.estado=20 AND M8.CIDDOCUMENTODE=2)) " _
                             & "ON (M10.CIDDOCUMENTO=M8.CIDDOCUMENTO) LEFT JOIN tbl00005tk T5 ON(M10.CIDMOVIMIENTO=T5.ocidmovim) " _
                             & "INNER JOIN admDocumentos M82 ON (M82.CIDDOCUMENTO=T5.dciddocum) " _
                             & "INNER JOIN admMovimientos M102 ON (M102.CIDMOVIMIENTO=T5.dcidmovim) " _
                             & "INNER JOIN SEGUIMIENTO SE2 ON (M82.CFOLIO=SE2.cfolio AND SE2.estado=20)",
                             " ORDER BY codigo, codigop", 0).Tables(0)
        Else
        ' Same pending query for the other layout; here the unlinked test checks T5.id instead of
        ' T5.ocidmovim.
        dttDatos = ICLSdevuelveDTS.DevuelveDTS("distinct(M10.cidmovim01) IDM, M10.Ciddocum01 IDDOC, M10.ciddocum02 IDDOC2," _
            & "M8.cfolio folio, M8.cfecha fecha, M8.crazonso01 Cliente, M5.CCODIGOP01 CODIGOP,M5.CNOMBREP01 NOMBRE, M10.cunidades U",
                         " (MGW10010 M10 INNER JOIN MGW10005 M5 ON (M10.cidprodu01=M5.cidprodu01)) " _
                         & "INNER JOIN (seguimiento SE INNER JOIN MGW10008 M8 ON (M8.cfolio=SE.cfolio AND SE.estado=20 AND ciddocum02=2)) " _
                         & "ON (M10.ciddocum01=M8.ciddocum01) LEFT JOIN tbl00005tk T5 ON(M10.cidmovim01=T5.ocidmovim)",
                         "WHERE T5.id IS NULL AND NOT M10.cidmovim01 IN (SELECT distinct(dcidmovim) from TBL00005tk)", 0).Tables(0)

        dttPedidosAgrupados = ICLSdevuelveDTS.DevuelveDTS("M10.cidmovim01 IDM, M10.Ciddocum01 IDDOC, M8.cfolio folio, M82.crazonso01 Descripcion, M8.crazonso01 Cliente, " _
            & "M5.CCODIGOP01 CODIGOP,M5.CNOMBREP01 NOMBRE, M10.cunidades U, M82.cfolio CODIGO,T5.dciddocum Identificador,M102.cfechaex01 FECHA,M82.cfecha ",
                         "(MGW10010 M10 INNER JOIN MGW10005 M5 ON (M10.cidprodu01=M5.cidprodu01)) " _
                         & "INNER JOIN (seguimiento SE INNER JOIN MGW10008 M8 ON (M8.cfolio=SE.cfolio AND SE.estado=20 AND ciddocum02=2)) " _
                         & "ON (M10.ciddocum01=M8.ciddocum01) LEFT JOIN tbl00005tk T5 ON(M10.cidmovim01=T5.ocidmovim) " _
                         & "INNER JOIN MGW10008 M82 ON (M82.ciddocum01=T5.dciddocum)" _
                         & "INNER JOIN MGW10010 M102 ON (M102.cidmovim01=T5.dcidmovim) " _
                         & "INNER JOIN SEGUIMIENTO SE2 ON (M82.cfolio=SE2.cfolio AND SE2.estado=20)",
                         " ORDER BY codigo, codigop", 0).Tables(0)
        End If
    End Sub
    Public Sub getPedidos()
        Dim header() As String = New String(2) {"FOLIO", "FECHA", "CLIENTE"}

        ' Passing True gives distinct rows over the three columns, so each order appears once even
        ' though dttDatos holds one row per movement.
        dttPedidos = dttDatos.DefaultView.ToTable(True, header)
        ' AGREGA is the checkbox column the user ticks to include an order; the 0 written below is
        ' stored as False.
        dttPedidos.Columns.Add("AGREGA", Type.GetType("System.Boolean"))

        For Each row As DataRow In dttPedidos.Rows
            row("AGREGA") = 0
        Next

        dgvPedidos.DataSource = dttPedidos

        ICLSLlenaControl.TrimDataGridView(dgvPedidos)
    End Sub
    Public Sub getDetalles()
        Dim oRows() As DataRow
        ' With no selected order the detail grid is only cleared.
        If dgvPedidos.SelectedRows.Count > 0 Then
            dgvDetalles.Rows.Clear()
            If isNewPedido Then
                ' The filter is built from the first cell of the selected row, for example
                ' folio=125. A new order reads the pending data, and an opened order reads
                ' dttTodosPedidos instead.
                oRows = dttDatos.Select("folio=" & dgvPedidos.SelectedRows(0).Cells(0).Value)
            Else
                oRows = dttTodosPedidos.Select("folio=" & dgvPedidos.SelectedRows(0).Cells(0).Value.ToString)
            End If
            For Each row As DataRow In oRows
                ' Values are added by position, so their order must match the column order of
                ' dgvDetalles.
                dgvDetalles.Rows.Add(row("IDM").ToString.Trim, row("IDDOC").ToString.Trim, row("IDDOC").ToString.Trim, row("Codigop").ToString.Trim, row("Nombre").ToString.Trim, row("u").ToString.Trim)
            Next
        Else
            dgvDetalles.Rows.Clear()
        End If
        ICLSLlenaControl.TrimDataGridView(dgvDetalles)
    End Sub
    Private Function AgrupaPedidos() As Integer
        ' The result starts as 1, a failure, and is overwritten by each step. 0 means success, and
        ' codes from grabar, AgregaMovimientos (33) or EliminaMovimientos (17) can pass through.
        AgrupaPedidos = 1
        ' Both the literal text NULL and an empty string count as no stock client.
        If CodStock <> "NULL" And CodStock <> "" Then
            If isNewPedido Then
                iCLSDocumento = New CLSDocumento("2", dtpFechaEnt.Value, CodStock, 1, "", "", 1)
                For Each row As DataGridViewRow In dgvDetallesNP.Rows
                    ' Each grouped grid row becomes one detail. CDbl throws if the Unidades cell
                    ' is not numeric.
                    iCLSDocumento.addDetail(row.Cells("Codigo1").Value.ToString, "(Ninguno)", 1, CDbl(row.Cells("Unidades").Value.ToString), row.Cells("Fecha").Value.ToString)
                Next
                Dim iMovimientos As List(Of CLSMovimiento) = iCLSDocumento.getMovimientos
                ' An empty movement list skips saving, and the result stays 1.
                If iMovimientos.Count > 0 Then
                    AgrupaPedidos = iCLSDocumento.grabar
                    If AgrupaPedidos = 0 Then
                        For Each dep As agrupaPedido In PedidosAgrupados
                            dep.IdDocumentoDestino = iCLSDocumento.idDocumento.ToString
                            ' Until now idMovimientoDestino holds a zero-based position in the new
                            ' document's movement list. For example, "2" selects the third
                            ' movement and is replaced by that movement's id, so every entry must
                            ' hold a valid position.
                            dep.idMovimientoDestino = iMovimientos.ElementAt(CInt(dep.idMovimientoDestino)).idMovimiento.ToString
                        Next
                        ' Str puts a leading space before non-negative numbers, so folio 57 is
                        ' passed as " 57".
                        Call GuardaAgrupacion(Str(iCLSDocumento.lFolio))
                    Else
                        ExError = iCLSDocumento.getMessage
                        If ExError = "" Then ExError = "Ocurrió un error al grabar los nuevos movimientos."
                    End If
                End If

            Else
                ' Additions are applied before removals, and both act on the already loaded
                ' iCLSDocumento.
                AgrupaPedidos = AgregaMovimientos()

                ' 33 only means there was nothing to add, so removal still proceeds.
                If AgrupaPedidos = 0 OrElse AgrupaPedidos = 33 Then

                    'Segunda Parte Eliminar pedidos no requeridos

                    AgrupaPedidos = EliminaMovimientos()

                    If AgrupaPedidos = 0 Then
                        ' The document's delivery date is written as DATE(year,month,day) built
                        ' from the picker's parts.
                        ICLSManttoTablas.operacion("UPDATE MGW10008 SET cfechaen01=DATE(" _
                                           & dtpFechaEnt.Value.Year.ToString _
                                           & "," _
                                           & dtpFechaEnt.Value.Month.ToString _
                                           & "," _
                                           & dtpFechaEnt.Value.Day.ToString _
                                           & ") WHERE ciddocum01=" & iCLSDocumento.idDocumento)

                        For Each row As DataGridViewRow In dgvDetallesNP.Rows
                            ' Each grid row's date goes to the document movement whose product has
                            ' that row's code. DirectCast throws unless the cell holds a Date.
                            ICLSManttoTablas.operacion("UPDATE MGW10010 SET cfechaex01=DATE(" _
                                           & (DirectCast(row.Cells("dcfechaenv01").Value, Date).Year).ToString _
                                           & "," _
                                           & (DirectCast(row.Cells("dcfechaenv01").Value, Date).Month).ToString _
                                           & "," _
                                           & (DirectCast(row.Cells("dcfechaenv01").Value, Date).Day).ToString _
                                           & ") where ciddocum01=" & iCLSDocumento.idDocumento _
                                           & " AND CIDPRODU01=(SELECT CIDPRODU01 FROM MGW10005 WHERE CCODIGOP01=='" _
                                           & row.Cells("ccodigop01").Value.ToString() & "')")
                        Next

                    End If
                Else
                    ExError = "Ocurrió un error al grabar los nuevos movimientos."
                End If
            End If

        Else
            ' Without a stock client nothing is written and the result stays 1.
            ExError = "No hay definido un cliente Stock"
            Exit Function
        End If
    End Function

    Private Function AgregaMovimientos() As Integer
        AgregaMovimientos = 0
        Dim fechaAActualizar As Date = Date.Now

        ' The selected movement ids are joined with commas for the IN list; for example,
        ' {"15","22"} becomes "15,22".
        Dim partidas As List(Of String) = partidasParaAgregar()
        Dim dttAgrega As New DataTable
        Dim Str As String = ""

        'Aqui verifica que el pedido nuevo no sea uno de los que ya estan amarrados
        For Each SCod As String In partidas
            If Str = "" Then
                Str = Str + SCod
            Else
                Str = Str + "," + SCod
            End If

        Next
        If Str <> "" Then
            dttAgrega = ICLSdevuelveDTS.DevuelveDTS("cidmovim01, ciddocum01, M05.ccodigop01, cunidades", "MGW10010 M10 INNER JOIN MGW10005 M05 ON (M05.cidprodu01=M10.cidprodu01)", "WHERE cidmovim01 IN (" & Str & ")", 0).Tables(0)
            Dim enMovimientoStock As String = ""

            Dim iMovimientos As List(Of CLSMovimiento)

            ' The document's movement list is read once, before the loop.
            iMovimientos = iCLSDocumento.getMovimientos

            For Each row As DataRow In dttAgrega.Rows
                enMovimientoStock = ""
                For Each Movimiento As CLSMovimiento In iMovimientos
                    ' Lines are matched by trimmed product code, and Exit For means only the first
                    ' matching line is increased.
                    If row("ccodigop01").ToString.Trim = Movimiento.lCodProdSer.Trim Then
                        enMovimientoStock = Movimiento.idMovimiento
                        Dim iauxiliar As Double = Movimiento.lUnidades
                        ' For example, a line with 10 units and an origin row with 4 is saved as
                        ' 14.
                        iauxiliar += CDbl(row.Item("CUNIDADES").ToString)
                        Movimiento.Update(iCLSDocumento.getLlaveDocumento, "CUNIDADES", iauxiliar.ToString)

                        ' The link row records origin document and movement, destination document
                        ' and movement, today's date without the time, and usuario.
                        ICLSManttoTablas.operacion("INSERT INTO TBL00005tk (ociddocum, ocidmovim,dciddocum, dcidmovim, fecha, usuario) " _
                                                   & " VALUES(" _
                                                   & row.Item("ciddocum01").ToString & "," _
                                                   & row.Item("cidmovim01").ToString & "," _
                                                   & iCLSDocumento.idDocumento.ToString & "," _
                                                   & Movimiento.idMovimiento & ", DATE(" _
                                                   & fechaAActualizar.Year & "," _
                                                   & fechaAActualizar.Month & ", " _
                                                   & fechaAActualizar.Day & ")," _
                                                   & usuario & ")")
                        Exit For
                    End If
                Next
                If enMovimientoStock = "" Then
                    Dim iIDmoviemiento As Integer
                    ' When the document has no line for the product, a new detail is created with
                    ' the date from the grouping grid. The id it returns becomes the link's
                    ' destination movement.
                    iIDmoviemiento = iCLSDocumento.setNewDetail(row.Item("ccodigop01").ToString, "(Ninguno)", 1, row.Item("CUNIDADES").ToString, getFechaGrid(row.Item("ccodigop01").ToString))
                    ICLSManttoTablas.operacion("INSERT INTO TBL00005tk (ociddocum, ocidmovim,dciddocum, dcidmovim, fecha, usuario) " _
                                                   & " VALUES(" _
                                                   & row.Item("ciddocum01").ToString & "," _
                                                   & row.Item("cidmovim01").ToString & "," _
                                                   & iCLSDocumento.idDocumento.ToString & "," _
                                                   & iIDmoviemiento.ToString & ", DATE(" _
                                                   & fechaAActualizar.Year & "," _
                                                   & fechaAActualizar.Month & ", " _
                                                   & fechaAActualizar.Day & ")," _
                                                   & usuario & ")")

                End If

            Next
        Else
            ' An empty selection returns 33, which AgrupaPedidos treats as nothing to add.
            AgregaMovimientos = 33
        End If

    End Function

    ''' <summary>
    ''' Returns the date text of the first grouping-grid row with the given product code, or "" when
    ''' none matches. The cell value is compared untrimmed against the trimmed code.
    ''' </summary>
    Private Function getFechaGrid(cod As String) As String
        getFechaGrid = ""
        For Each row As DataGridViewRow In dgvDetallesNP.Rows
            If row.Cells("ccodigop01").Value.ToString = cod.Trim Then
                getFechaGrid = row.Cells("dcfechaenv01").Value.ToString
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Mirrors AgregaMovimientos but subtracts units. An empty selection returns 0 here, not 33.
    ''' </summary>
    Private Function EliminaMovimientos() As Integer
        EliminaMovimientos = 0
        Dim fechaAActualizar As Date = Date.Now
        Dim partidas As List(Of String) = partidasParaEliminar()
        Dim dttQuita As New DataTable
        Dim Str As String = ""

        'Aqui verifica que el pedido nuevo no sea uno de los que ya estan amarrados
        For Each SCod As String In partidas
            If Str = "" Then
                Str = Str + SCod
            Else
                Str = Str + "," + SCod
            End If

        Next

        If Str <> "" Then


            dttQuita = ICLSdevuelveDTS.DevuelveDTS("cidmovim01, ciddocum01, M05.ccodigop01, cunidades", "MGW10010 M10 INNER JOIN MGW10005 M05 ON (M05.cidprodu01=M10.cidprodu01)", "WHERE cidmovim01 IN (" & Str & ")", 1).Tables(0)

            Dim enMovimientoStock As String = ""

            Dim iMovimientos As List(Of CLSMovimiento)

            iMovimientos = iCLSDocumento.getMovimientos

            For Each row As DataRow In dttQuita.Rows
                enMovimientoStock = ""
                For Each Movimiento As CLSMovimiento In iMovimientos
                    If row("ccodigop01").ToString.Trim = Movimiento.lCodProdSer.Trim Then
                        enMovimientoStock = Movimiento.idMovimiento
                        Dim iauxiliar As Double = Movimiento.lUnidades
                        ' The unit text is converted to a number implicitly before subtracting.
                        iauxiliar -= row.Item("CUNIDADES").ToString
                        If Movimiento.isEditable Then
                            ' For example, 10 - 4 = 6 updates the line; 3 - 3 = 0 or any remainder
                            ' below 1, such as 0.5, deletes it.
                            If iauxiliar < 1 Then
                                Movimiento.Delete(iCLSDocumento.getLlaveDocumento)
                            Else
                                Movimiento.Update(iCLSDocumento.getLlaveDocumento, "CUNIDADES", iauxiliar.ToString)
                            End If
                            ' Once the line is updated or deleted, the links for that origin
                            ' movement are removed.
                            ICLSManttoTablas.operacion("DELETE FROM tbl00005tk WHERE ocidmovim=" & row.Item("cidmovim01").ToString)
                        Else
                            ' Processing stops at the first line that is not editable and returns
                            ' 17, and rows handled before it stay changed.
                            ExError = Movimiento.getMessage
                            Return 17
                        End If

                        Exit For
                    End If
                Next
                ' When the document has no line for the product, only the link rows are removed.
                If enMovimientoStock = "" Then
                    ICLSManttoTablas.operacion("DELETE FROM tbl00005tk WHERE ocidmovim=" & row.Item("cidmovim01").ToString)
                End If
            Next
        End If
    End Function


End Class
