' Loads the inventory layers of one product, either lots or customs pedimentos, and fills one of
' the form's two grids with them. When sMovimiento is "Entrada", it reads what the production
' order typed in CmbOrdPro consumed from each layer, matches that against returns recorded in
' tblcapamov, and lists the layers not fully returned in dgvDevCapas. Otherwise it lists the
' product's layers that still have stock in the given warehouse in dgvCapas. Every query has an
' AdminPAQ form on the MGW tables and a second form on the adm tables, chosen by
' OdbConnection.sTipoSistema, and displayed quantities are divided by the product's factor from
' unidad_conversion.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sCodigo is matched against the product code and sAlmacen against the warehouse code. stipo
    ''' "LOTES" selects lot layers; any other value takes the pedimento queries. None of the ByRef
    ''' arguments is reassigned here. The result also depends on form state: sMovimiento, CmbOrdPro,
    ''' dtpfechaMov and iDecimal. Any exception is caught at the end and shown as a message box.
    ''' </summary>
    Private Sub llenarCapas(ByRef sCodigo As String, ByRef sAlmacen As String, ByRef stipo As String)
        Try

            Dim dtCapas As New DataTable
            Dim dtConsumo As New DataTable
            Dim dtDevoluciones As New DataTable
            Dim sSelect, sFrom, sOrderBy As String
            ' Holds the product's internal id as text. It is concatenated unquoted into numeric
            ' filters, so it must hold a bare number.
            Dim sCidProducto As String = Nothing

            sCidProducto = Nothing

            '########## VALIDACION SI ES SQL O ODBC
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The AdminPAQ schema uses the MGW tables with abbreviated column names and nvl,
                ' while the other branch uses the adm tables with full names and isnull. Both
                ' branches produce the same column aliases.
                sCidProducto = iclsDevuelveDts.DevuelveValor("CIDPRODU01", "MGW10005", "where CCODIGOP01 = '" & sCodigo.Replace("'", "''") & "'", "S")

                ' In "Entrada" mode, two tables are fetched for the order in CmbOrdPro. The first
                ' holds consumption per movement and layer, with CCANTIDAD fixed at 0. The second
                ' holds the units already returned, summed per layer and folio. Both are aliased
                ' to the same CIDCAPA and CFOLIO names so they can be joined further down.
                If stipo = "LOTES" And sMovimiento = "Entrada" Then
                    dtConsumo = iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIM01 AS CIDMOVIMIENTO, cp.CNUMEROL01 AS CNUMEROLOTE, cp.CCOSTO as COSTO_LOTE, cp.CFECHAFA01 AS CFECHAFABRICACION, cp.CFECHACA01 AS CFECHACADUCIDAD, mc.CUNIDADES as CONSUMIDO, (mc.CUNIDADES * cp.CCOSTO) AS CCOSTOESPECIFICO, 0 as CCANTIDAD, cp.CIDCAPA AS CIDCAPA, d.CFOLIO as CFOLIO", "MGW10010 m inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 inner join MGW10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01 inner join MGW10025 cp on mc.CIDCAPA = cp.CIDCAPA", "where m.CIDDOCUM02 = 33 and m.CTEXTOEX01 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and m.CIDPRODU01 = " & sCidProducto & " and cp.CTIPOCAPA = 3 order by m.CIDMOVIM01 asc", 0).Tables(0)
                    dtDevoluciones = iclsDevuelveDts.DevuelveDTS("distinct cidcapa as CIDCAPA, nvl(sum(cunidades), 0) as DEVUELTO, cfoliodoc as CFOLIO", "tblcapamov", "where ordprod = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and ctipodoc = 32 and ctipocapa = 3 group by cfoliodoc, cidcapa order by cidcapa", 0).Tables(0)
                ElseIf stipo = "PEDIMENTOS" And sMovimiento = "Entrada" Then
                    ' Pedimento layers reuse the lot aliases. The pedimento number is returned as
                    ' CNUMEROLOTE, the pedimento date as CFECHAFABRICACION, and the customs value
                    ' as CFECHACADUCIDAD, which is why the grid headers are renamed further down.
                    dtConsumo = iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIM01 AS CIDMOVIMIENTO, cp.CPEDIMENTO AS CNUMEROLOTE, cp.CCOSTO as COSTO_LOTE, cp.CFECHAPE01 AS CFECHAFABRICACION, cp.CADUANA AS CFECHACADUCIDAD, mc.CUNIDADES as CONSUMIDO, (mc.CUNIDADES * cp.CCOSTO) AS CCOSTOESPECIFICO, 0 as CCANTIDAD, cp.CIDCAPA AS CIDCAPA, d.CFOLIO as CFOLIO", "MGW10010 m inner join MGW10008 d on m.CIDDOCUM01 = d.CIDDOCUM01 inner join MGW10028 mc on m.CIDMOVIM01 = mc.CIDMOVIM01 inner join MGW10025 cp on mc.CIDCAPA = cp.CIDCAPA", "where m.CIDDOCUM02 = 33 and m.CTEXTOEX01 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and m.CIDPRODU01 = " & sCidProducto & " and cp.CTIPOCAPA = 2 order by m.CIDMOVIM01 asc", 0).Tables(0)
                    dtDevoluciones = iclsDevuelveDts.DevuelveDTS("distinct cidcapa as CIDCAPA, nvl(sum(cunidades), 0) as DEVUELTO, cfoliodoc as CFOLIO", "tblcapamov", "where ordprod = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and ctipodoc = 32 and ctipocapa = 2 group by cfoliodoc, cidcapa order by cidcapa", 0).Tables(0)
                Else
                    ' Outside "Entrada", only layers with positive stock in the warehouse are
                    ' listed. This code pairs lots with CTIPOCAPA 3 and pedimentos with CTIPOCAPA
                    ' 2. Column 3 of each select list is the stock quantity, and the display loop
                    ' reads it by that position.
                    If stipo = "LOTES" Then
                        sSelect = "CNUMEROL01,CFECHAFA01,CFECHACA01,MGW10025.CEXISTEN01,CIDCAPA"
                        sFrom = "CTIPOCAPA=3"
                        sOrderBy = " order by CFECHACA01"

                        dtCapas = iclsDevuelveDts.DevuelveDTS(sSelect, "MGW10025 inner join MGW10005 on MGW10025.CIDPRODU01=MGW10005.CIDPRODU01 inner join MGW10003 on MGW10025.CIDALMACEN=MGW10003.CIDALMACEN", "where CCODIGOP01='" & sCodigo.Replace("'", "''") & "' and " & sFrom & " and CCODIGOA01='" & sAlmacen.Replace("'", "''") & "' and MGW10025.cexisten01>0" & sOrderBy, 0).Tables(0)
                    Else
                        sSelect = "CPEDIMENTO,CFECHAPE01,CNUMADUANA,MGW10025.CEXISTEN01,CIDCAPA"
                        sFrom = "CTIPOCAPA=2"
                        sOrderBy = " order by CFECHAPE01"

                        dtCapas = iclsDevuelveDts.DevuelveDTS(sSelect, "MGW10025 inner join MGW10005 on MGW10025.CIDPRODU01=MGW10005.CIDPRODU01 inner join MGW10003 on MGW10025.CIDALMACEN=MGW10003.CIDALMACEN", "where CCODIGOP01='" & sCodigo.Replace("'", "''") & "' and " & sFrom & " and CCODIGOA01='" & sAlmacen.Replace("'", "''") & "' and MGW10025.cexisten01>0" & sOrderBy, 0).Tables(0)
                    End If
                End If
            Else
                sCidProducto = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "where CCODIGOPRODUCTO = '" & sCodigo.Replace("'", "''") & "'", "S")

                If stipo = "LOTES" And sMovimiento = "Entrada" Then
                    dtConsumo = iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIMIENTO AS CIDMOVIMIENTO, cp.CNUMEROLOTE AS CNUMEROLOTE, cp.CCOSTO as COSTO_LOTE, cp.CFECHAFABRICACION AS CFECHAFABRICACION, cp.CFECHACADUCIDAD AS CFECHACADUCIDAD, mc.CUNIDADES as CONSUMIDO, (mc.CUNIDADES * cp.CCOSTO) AS CCOSTOESPECIFICO, 0 as CCANTIDAD, cp.CIDCAPA AS CIDCAPA, d.CFOLIO as CFOLIO", "admMovimientos m inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO inner join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO inner join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA", "where m.CIDDOCUMENTODE = 33 and m.CTEXTOEXTRA1 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and m.CIDPRODUCTO = " & sCidProducto & " and cp.CTIPOCAPA = 3 order by m.CIDMOVIMIENTO asc", 5).Tables(0)
                    dtDevoluciones = iclsDevuelveDts.DevuelveDTS("distinct cidcapa as CIDCAPA, isnull(sum(cunidades), 0) as DEVUELTO, cfoliodoc as CFOLIO", "tblcapamov", "where ordprod = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and ctipodoc = 32 and ctipocapa = 3 group by cfoliodoc, cidcapa order by cidcapa", 0).Tables(0)
                ElseIf stipo = "PEDIMENTOS" And sMovimiento = "Entrada" Then
                    dtConsumo = iclsDevuelveDts.DevuelveDTS("distinct m.CIDMOVIMIENTO AS CIDMOVIMIENTO, cp.CPEDIMENTO AS CNUMEROLOTE, cp.CCOSTO as COSTO_LOTE, cp.CFECHAPEDIMENTO AS CFECHAFABRICACION, cp.CADUANA AS CFECHACADUCIDAD, mc.CUNIDADES as CONSUMIDO, (mc.CUNIDADES * cp.CCOSTO) AS CCOSTOESPECIFICO, 0 as CCANTIDAD, cp.CIDCAPA AS CIDCAPA, d.CFOLIO as CFOLIO", "admMovimientos m inner join admDocumentos d on m.CIDDOCUMENTO = d.CIDDOCUMENTO inner join admMovimientosCapas mc on m.CIDMOVIMIENTO = mc.CIDMOVIMIENTO inner join admCapasProducto cp on mc.CIDCAPA = cp.CIDCAPA", "where m.CIDDOCUMENTODE = 33 and m.CTEXTOEXTRA1 = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and m.CIDPRODUCTO = " & sCidProducto & " and cp.CTIPOCAPA = 2 order by m.CIDMOVIMIENTO asc", 0).Tables(0)
                    dtDevoluciones = iclsDevuelveDts.DevuelveDTS("distinct cidcapa as CIDCAPA, isnull(sum(cunidades), 0) as DEVUELTO, cfoliodoc as CFOLIO", "tblcapamov", "where ordprod = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and ctipodoc = 32 and ctipocapa = 2 group by cfoliodoc, cidcapa order by cidcapa", 0).Tables(0)
                Else
                    If stipo = "LOTES" Then
                        sSelect = "distinct CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD,CEXISTENCIA,admCapasProducto.CIDCAPA"
                        sFrom = "admCapasProducto.CTIPOCAPA=3"
                        sOrderBy = " order by CFECHACADUCIDAD ASC"
                        ' This branch also joins admMovimientosCapas so it can keep only layers
                        ' that have a movement dated on or before dtpfechaMov. The date is written
                        ' as yyyyMMdd. Because one layer can have many movements, distinct
                        ' collapses the repeated rows.
                        dtCapas = iclsDevuelveDts.DevuelveDTS(sSelect, "admCapasProducto inner join admProductos on admCapasProducto.CIDPRODUCTO=admProductos.CIDPRODUCTO inner join admAlmacenes on admCapasProducto.CIDALMACEN=admAlmacenes.CIDALMACEN inner join admMovimientosCapas mc on mc.CIDCAPA = admCapasProducto.CIDCAPA", "where CCODIGOPRODUCTO='" & sCodigo.Replace("'", "''") & "' and " & sFrom & " and CCODIGOALMACEN='" & sAlmacen.Replace("'", "''") & "' and CEXISTENCIA>0 and mc.CFECHA <= '" & dtpfechaMov.Value.ToString("yyyyMMdd") & "'" & sOrderBy, 0).Tables(0)
                    Else
                        ' The pedimento query here filters by internal ids instead of by codes.
                        ' The warehouse id is therefore looked up first.
                        Dim sCidAlmacen As Integer = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE ccodigoalmacen='" & sAlmacen.Replace("'", "''") & "'", "I")
                        dtCapas = iclsDevuelveDts.DevuelveDTS("CPEDIMENTO,CFECHAPEDIMENTO,CADUANA,CEXISTENCIA,CIDCAPA", "admCapasProducto", "where cIdProducto= " & sCidProducto & " and cidalmacen=" & sCidAlmacen & " and CTIPOCAPA=2 and CEXISTENCIA>0 order by CFECHAPEDIMENTO", 51).Tables(0)
                    End If
                End If
            End If

            ' Only "Entrada" mode reaches this block. In that mode dtCapas is still the empty
            ' table created above, so its columns are defined here and then filled from the join
            ' result.
            If (stipo = "LOTES" And sMovimiento = "Entrada") Or (stipo = "PEDIMENTOS" And sMovimiento = "Entrada") Then
                Dim dtConsumoTable As EnumerableRowCollection(Of DataRow) = dtConsumo.AsEnumerable
                Dim dtDevolucionesTable As EnumerableRowCollection(Of DataRow) = dtDevoluciones.AsEnumerable

                ' This is a left outer join of consumption to returns on both CIDCAPA and CFOLIO,
                ' with a missing return counted as 0. Rows whose consumed amount equals the
                ' returned amount are dropped. For example, consumed 10 and returned 10 is
                ' dropped; consumed 10 and returned 4 is kept with DEVUELTO 4; consumed 10 with no
                ' return is kept with DEVUELTO 0.
                Dim lsVariableLINQ As Object = (From con In dtConsumoTable
                                  Group Join dev In dtDevolucionesTable
                                    On CInt(con.Field(Of Object)("CIDCAPA")) Equals CInt(dev.Field(Of Object)("CIDCAPA")) And CInt(con.Field(Of Object)("CFOLIO")) _
                                                    Equals CInt(dev.Field(Of Object)("CFOLIO")) Into sList = Group
                                  From dev In sList.DefaultIfEmpty
                                  Where CDbl(con.Field(Of Object)("CONSUMIDO")) <> CDbl(If(dev Is Nothing, 0, dev.Field(Of Object)("DEVUELTO"))) 'por las devueltas
                                  Select CIDMOVIMIENTO = con.Field(Of Object)("CIDMOVIMIENTO"),
                                         CNUMEROLOTE = con.Field(Of Object)("CNUMEROLOTE"),
                                         COSTO_LOTE = con.Field(Of Object)("COSTO_LOTE"),
                                         CFECHAFABRICACION = con.Field(Of Object)("CFECHAFABRICACION"),
                                         CFECHACADUCIDAD = con.Field(Of Object)("CFECHACADUCIDAD"),
                                         CONSUMIDO = con.Field(Of Object)("CONSUMIDO"),
                                         DEVUELTO = If(dev Is Nothing, 0, dev.Field(Of Object)("DEVUELTO")),
                                         CCOSTOESPECIFICO = con.Field(Of Object)("CCOSTOESPECIFICO"),
                                         CCANTIDAD = con.Field(Of Object)("CCANTIDAD"),
                                         CIDCAPA = con.Field(Of Object)("CIDCAPA"),
                                         CFOLIO = con.Field(Of Object)("CFOLIO"))

                ' These columns are added without a type, so each stored value becomes text. Later
                ' reads convert the values back into numbers or dates.
                dtCapas.Columns.Add("CIDMOVIMIENTO")
                dtCapas.Columns.Add("CNUMEROLOTE")
                dtCapas.Columns.Add("COSTO_LOTE")
                dtCapas.Columns.Add("CFECHAFABRICACION")
                dtCapas.Columns.Add("CFECHACADUCIDAD")
                dtCapas.Columns.Add("CONSUMIDO")
                dtCapas.Columns.Add("DEVUELTO")
                dtCapas.Columns.Add("CCOSTOESPECIFICO")
                dtCapas.Columns.Add("CCANTIDAD")
                dtCapas.Columns.Add("CIDCAPA")
                dtCapas.Columns.Add("CFOLIO")

                ' The query result is iterated late-bound through Object. Each projected member is
                ' copied into a new row of dtCapas under the same name.
                For Each devolucion As Object In lsVariableLINQ
                    Dim Row As DataRow = dtCapas.NewRow()
                    Row("CIDMOVIMIENTO") = devolucion.CIDMOVIMIENTO
                    Row("CNUMEROLOTE") = devolucion.CNUMEROLOTE
                    Row("COSTO_LOTE") = devolucion.COSTO_LOTE
                    Row("CFECHAFABRICACION") = devolucion.CFECHAFABRICACION
                    Row("CFECHACADUCIDAD") = devolucion.CFECHACADUCIDAD
                    Row("CONSUMIDO") = devolucion.CONSUMIDO
                    Row("DEVUELTO") = devolucion.DEVUELTO
                    Row("CCOSTOESPECIFICO") = devolucion.CCOSTOESPECIFICO
                    Row("CCANTIDAD") = devolucion.CCANTIDAD
                    Row("CIDCAPA") = devolucion.CIDCAPA
                    Row("CFOLIO") = devolucion.CFOLIO
                    dtCapas.Rows.Add(Row)
                Next
            End If

            ' Both grids are cleared, but only one of them receives rows in a given mode. Clearing
            ' dgvCapas also keeps its row indexes equal to the loop index i, which the expiry
            ' colouring relies on.
            dgvCapas.Rows.Clear()
            dgvDevCapas.Rows.Clear()

            ' The conversion factor is read as text. The text "NULL" is treated as having no
            ' factor, and in that case quantities are shown unconverted.
            Dim dFactConv As String = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & sCodigo.Replace("'", "''") & "'", "S")
            Dim dCantidad As Double = 0

            ' dgvDevCapas serves both layer kinds. Its headers, editability and widths are
            ' therefore set again on every load to match the meaning of the aliased columns.
            If stipo = "LOTES" And sMovimiento = "Entrada" Then 'LOTES
                'PONER HEADERS
                dgvDevCapas.Columns(1).HeaderText = "Lote"
                dgvDevCapas.Columns(3).HeaderText = "F.Fabricación"
                dgvDevCapas.Columns(4).HeaderText = "F.Caducidad"
                dgvDevCapas.Columns(5).ReadOnly = False
                dgvDevCapas.Columns(4).ReadOnly = False
                dgvDevCapas.Columns(10).Width = 85
            ElseIf stipo = "PEDIMENTOS" And sMovimiento = "Entrada" Then 'PEDIMENTOS
                'PONER HEADERS
                dgvDevCapas.Columns(1).HeaderText = "Pedimento"
                dgvDevCapas.Columns(3).HeaderText = "F.Pedimento"
                dgvDevCapas.Columns(4).HeaderText = "Aduana"
                dgvDevCapas.Columns(6).ReadOnly = True
                dgvDevCapas.Columns(5).ReadOnly = True
                dgvDevCapas.Columns(4).Width = 125
            End If

            ' The quantity is divided by the factor and then rounded to iDecimal places. For
            ' example, with a factor of 12, a stock of 24 becomes 1/12*24 = 2.
            For i As Integer = 0 To dtCapas.Rows.Count - 1
                If sMovimiento <> "Entrada" Then
                    ' Outside "Entrada", column 3 is the layer's stock, which is CEXISTEN01 or
                    ' CEXISTENCIA depending on the schema.
                    dCantidad = dtCapas(i)(3)
                    If dFactConv <> "NULL" Then
                        Dim dCantidadTEMP As Double = FormatNumber(1 / dFactConv * dCantidad, iDecimal)
                        dCantidad = dCantidadTEMP
                    End If
                Else
                    If sMovimiento = "Entrada" Then
                        dCantidad = dtCapas(i)("CONSUMIDO")
                        ' Only a non-negative consumed amount is converted; a negative amount is
                        ' shown as stored.
                        If dCantidad >= 0 Then
                            If dFactConv <> "NULL" Then
                                Dim dCantidadTEMP As Double = FormatNumber(1 / dFactConv * dCantidad, iDecimal)
                                dCantidad = dCantidadTEMP
                            End If
                        End If
                    End If
                End If
                If stipo = "LOTES" And sMovimiento = "Entrada" Then
                    ' Lot rows show formatted fabrication and expiry dates. The converted
                    ' consumption goes in the sixth cell, with the layer id and folio kept in the
                    ' last two cells.
                    dgvDevCapas.Rows.Add((dtCapas(i)("CIDMOVIMIENTO")), (dtCapas(i)("CNUMEROLOTE")), FormatNumber(dtCapas(i)("COSTO_LOTE"), OdbConnection.iDecimalesUnidades), FormatDateTime(dtCapas(i)("CFECHAFABRICACION"), DateFormat.ShortDate), FormatDateTime(dtCapas(i)("CFECHACADUCIDAD"), DateFormat.ShortDate), dCantidad, FormatNumber(dtCapas(i)("DEVUELTO"), OdbConnection.iDecimalesUnidades), FormatNumber(dtCapas(i)("CCOSTOESPECIFICO"), OdbConnection.iDecimalesUnidades), FormatNumber(dtCapas(i)("CCANTIDAD"), iDecimal), dtCapas(i)("CIDCAPA"), dtCapas(i)("CFOLIO"))
                ElseIf stipo = "PEDIMENTOS" And sMovimiento = "Entrada" Then
                    ' This row shows the converted dCantidad computed above, like the lot rows.
                    dgvDevCapas.Rows.Add((dtCapas(i)("CIDMOVIMIENTO")), (dtCapas(i)("CNUMEROLOTE")), FormatNumber(dtCapas(i)("COSTO_LOTE"), OdbConnection.iDecimalesUnidades), FormatDateTime(dtCapas(i)("CFECHAFABRICACION"), DateFormat.ShortDate), dtCapas(i)("CFECHACADUCIDAD").ToString.Trim, FormatNumber(dCantidad, OdbConnection.iDecimalesUnidades), FormatNumber(dtCapas(i)("DEVUELTO"), OdbConnection.iDecimalesUnidades), FormatNumber(dtCapas(i)("CCOSTOESPECIFICO"), OdbConnection.iDecimalesUnidades), FormatNumber(dtCapas(i)("CCANTIDAD"), iDecimal), dtCapas(i)("CIDCAPA"), dtCapas(i)("CFOLIO"))
                ElseIf stipo = "LOTES" Then
                    ' A stock row holds the lot, its two dates, the converted stock, a zero in the
                    ' quantity column formatted to iDecimal places, and the layer id.
                    dgvCapas.Rows.Add((dtCapas(i)(0)), FormatDateTime(dtCapas(i)(1), DateFormat.ShortDate), FormatDateTime(dtCapas(i)(2), DateFormat.ShortDate), FormatNumber(dCantidad, OdbConnection.iDecimalesUnidades), FormatNumber(0, iDecimal), dtCapas(i)(4))
                    ' Both dates are reduced to short-date text before comparing, so times of day
                    ' are ignored. A lot that expired yesterday is painted red, while one that
                    ' expires today is not.
                    If CDate(FormatDateTime(dtCapas(i)(2), DateFormat.ShortDate)) < CDate(FormatDateTime(Now, DateFormat.ShortDate)) Then
                        dgvCapas.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        dgvCapas.Rows(i).DefaultCellStyle.ForeColor = Color.White
                    End If
                Else
                    ' Pedimento stock rows show the customs value as text rather than as a date.
                    ' Otherwise they use the same layout as lot rows, and no expiry colouring is
                    ' applied.
                    dgvCapas.Rows.Add((dtCapas(i)(0)), FormatDateTime(dtCapas(i)(1), DateFormat.ShortDate), (dtCapas(i)(2)), FormatNumber(dCantidad, OdbConnection.iDecimalesUnidades), FormatNumber(0, iDecimal), dtCapas(i)(4))
                End If
            Next
        Catch ex As Exception
            ' The grids were already cleared at this point, so after an error they may be empty or
            ' only partly filled.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
