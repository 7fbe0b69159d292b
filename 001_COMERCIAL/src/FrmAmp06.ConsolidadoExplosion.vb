' Lists pending production orders in a typed range, a highlighted header row per order key
' followed by its product rows, and shows how much stock can still cover each row.
' tsbagregar_Click loads the rows into dtConsolidado and numbers the headers from 200 in iNivel.
' Each product row goes through disponible, which takes warehouse stock and subtracts what rows
' above it for the same code already claimed, so the order of the grid decides who gets stock
' first. tsbNuevo_Click rebuilds the grid from dtConsolidado in ascending cOrden order and
' recomputes availability, so it needs tsbagregar_Click to have run first.
Partial Public Class FrmAmp06
    Inherits System.Windows.Forms.Form

    Private Sub tsbagregar_Click(sender As Object, e As EventArgs) Handles tsbagregar.Click

        Try
            Dim codigo As String = ""
            'Variable que auxiliara para recorrer y agregar los items
            iNivel = 200


            ' Only the lower bound is checked for blank; a missing dash in either box makes
            ' Substring throw, and the Catch shows that message.
            If Me.txtDesde.Text = "" Then
                MsgBox("Debe de introducir los valores del filtro")
            Else

                ' Commits any pending cell edit before the grid is cleared and refilled.
                dgvConsolidadoExplosion.EndEdit()
                ' Prefix stored for document type 1000, ident 3; it is stripped from both bounds
                ' so that only the number is left.
                Dim prefijo As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ctipodoc=" & 1000 & " and ident=" & 3, "S")
                ' Keeps the text before the first dash and removes every occurrence of the prefix:
                ' with prefix P and text P1205-x the bound becomes 1205, and a non-numeric
                ' remainder makes CInt throw.
                Dim desde As String = txtDesde.Text.Substring(0, txtDesde.Text.IndexOf("-"))
                Dim CantidadDesde As String = desde.Replace(prefijo, "")
                Dim hasta As String = txtHasta.Text.Substring(0, txtHasta.Text.IndexOf("-"))
                Dim CantidadHasta As String = hasta.Replace(prefijo, "")

                ' ordp joins orden and folio, then -> tipodoc and, when seriedoc is set,
                ' _seriedoc; it is the group key. Only lines with quantity still to issue and
                ' seccion 3 to 6 are kept. The range compares orden followed by characters 2-3 of
                ' folio as an integer, so orden 12 with folio A05 gives 1205. Sorting by orden,
                ' folio and tipodoc keeps each key's rows together, which the grouping loop relies
                ' on.
                dtConsolidado = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END ordp,M05.CCODIGOPRODUCTO,CNOMBREPRODUCTO,UM.CABREVIATURA,cantidad - salida_act cant,serie,ident",
                                                            "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO inner join admUnidadesMedidaPeso UM on M05.CIDUNIDADBASE=UM.CIDUNIDAD ",
                                                            "where (cantidad - salida_act) > 0 and seccion>=3 and seccion<=6 and " &
                                                            "CONVERT(int, STR(orden)+SUBSTRING(folio,2,2))>=" & CInt(CantidadDesde) & "and CONVERT(int, STR(orden)+SUBSTRING(folio,2,2))<=" & CInt(CantidadHasta) &
                                                            " order by orden,folio,tipodoc", 0).Tables(0)

                ' dtConsolidado was just replaced, so tsbNuevo_Click always regroups the latest
                ' load.
                dgvConsolidadoExplosion.Rows.Clear()

                For i = 0 To dtConsolidado.Rows.Count - 1

                    ' A new key starts a group: a header row with >> in column 0, the key in
                    ' column 1, the tick image and cOrden set to the current iNivel, then the
                    ' key's first product row. A key that reappears after another key gets a
                    ' second header.
                    If codigo <> dtConsolidado(i).Item("ordp") Then
                        dgvConsolidadoExplosion.Rows.Add(">>", dtConsolidado(i).Item("ordp"), "", "", "", "")
                        dgvConsolidadoExplosion.Rows(dgvConsolidadoExplosion.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSkyBlue
                        dgvConsolidadoExplosion.Item(cSeleccionC.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = My.Resources.tick
                        dgvConsolidadoExplosion.Item(cOrden.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = iNivel
                        codigo = dtConsolidado(i).Item("ordp")
                        ' After the loop iNivel is one past the last header number, the stop value
                        ' tsbNuevo_Click waits for.
                        iNivel += 1
                        dgvConsolidadoExplosion.Rows.Add(dtConsolidado(i).Item("CCODIGOPRODUCTO"),
                                           dtConsolidado(i).Item("CNOMBREPRODUCTO"), dtConsolidado(i).Item("CABREVIATURA"), dtConsolidado(i).Item("cant"), "", "")
                        dgvConsolidadoExplosion.Item(cSeleccionC.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = My.Resources.nada
                        dgvConsolidadoExplosion.Item(cSerie.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = dtConsolidado(i).Item("serie")
                        dgvConsolidadoExplosion.Item(cIdent.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = dtConsolidado(i).Item("ident")
                        ' Called right after the row is added, while it is still the last row,
                        ' which acumuladoDisponible depends on to leave it out of the sum.
                        disponible(dgvConsolidadoExplosion.Rows.Count - 1, dtConsolidado(i).Item("CCODIGOPRODUCTO"))
                    Else
                        ' Further rows of the same key go under the current header without a new
                        ' one.
                        dgvConsolidadoExplosion.Rows.Add(dtConsolidado(i).Item("CCODIGOPRODUCTO"),
                                           dtConsolidado(i).Item("CNOMBREPRODUCTO"), dtConsolidado(i).Item("CABREVIATURA"), dtConsolidado(i).Item("cant"), "", "")
                        Dim iPosActual As Integer
                        iPosActual = dgvConsolidadoExplosion.Rows.Count - 1
                        dgvConsolidadoExplosion.Item(cSeleccionC.Index, iPosActual).Value = My.Resources.nada
                        dgvConsolidadoExplosion.Item(cSerie.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = dtConsolidado(i).Item("serie")
                        dgvConsolidadoExplosion.Item(cIdent.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = dtConsolidado(i).Item("ident")
                        disponible(iPosActual, dtConsolidado(i).Item("CCODIGOPRODUCTO"))
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the available and balance cells of one product row. The stock query uses sCodigo,
    ''' while the already-claimed total uses the row's grdCodigo2C cell.
    ''' </summary>
    Private Sub disponible(iPosicionActual As Integer, sCodigo As String)
        Dim dblAcumulado As Double
        dblAcumulado = acumuladoDisponible(dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("grdCodigo2C").Value)
        Dim dtFechaInventario As Date = Now.Date

        ' Stock is the sum of movements up to today in the warehouse chosen in cmbAlmacenes:
        ' cAfectaExistencia 1 adds units, 2 subtracts them, any other value counts zero.
        ' Apostrophes in the code are doubled for the SQL literal.
        Dim dblExistencia As Double = iclsDevuelveDts.DevuelveValor("sum( case when cAfectaExistencia=1 then M10.cUnidades when cAfectaExistencia=2 then 0-M10.cUnidades else 0 end) existencias", "admMovimientos M10",
                    "where CIDPRODUCTO=(select CIDPRODUCTO from admProductos where CCODIGOPRODUCTO='" & Replace(sCodigo, "'", "''") &
                    "') and CFECHA<='" & dtFechaInventario.ToString("yyyyMMdd") &
                    "' and CIDALMACEN=" & cmbAlmacenes.SelectedValue, "I")

        ' Available is stock minus what earlier rows claimed, floored at zero: stock 10 with
        ' earlier rows of 4 and 3 leaves 3.
        dblAcumulado = dblExistencia - dblAcumulado

        If dblAcumulado < 0 Then
            dblAcumulado = 0
        End If

        dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdDisponibleC").Value = FormatNumber(dblAcumulado, OdbConnection.iDecimalesUnidades)
        ' With 3 available, a quantity of 2 fits and the balance shows 2; a quantity of 5 gets a
        ' balance of 3 in orange; with nothing available the balance is 0 in red.
        If dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("grdCantidadC").Value <= CDbl(dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdDisponibleC").Value) = True Then
            Dim saldo As Double = CDbl(dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdDisponibleC").Value) - CDbl(dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("grdCantidadC").Value)
            dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdSaldoC").Value = FormatNumber(dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("grdCantidadC").Value, OdbConnection.iDecimalesUnidades)
        ElseIf dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdDisponibleC").Value > 0 Then
            dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdSaldoC").Value = FormatNumber(dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdDisponibleC").Value, OdbConnection.iDecimalesUnidades)
            dgvConsolidadoExplosion.Rows(iPosicionActual).DefaultCellStyle.ForeColor = Color.Orange
        Else
            dgvConsolidadoExplosion.Rows(iPosicionActual).Cells("GrdSaldoC").Value = FormatNumber(0, OdbConnection.iDecimalesUnidades)
            dgvConsolidadoExplosion.Rows(iPosicionActual).DefaultCellStyle.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Sums grdCantidadC over rows whose grdCodigo2C equals the code, skipping the grid's last row;
    ''' callers pass the row they just added, which is last, so the result is what rows above it
    ''' already claim.
    ''' </summary>
    Public Function acumuladoDisponible(sCodigoProducto As String) As Double
        Dim acumulado As Double = 0
        For i = 0 To dgvConsolidadoExplosion.Rows.Count - 1
            If dgvConsolidadoExplosion.Item("grdCodigo2C", i).Value = sCodigoProducto Then
                If i < dgvConsolidadoExplosion.Rows.Count - 1 Then
                    acumulado += CDbl(dgvConsolidadoExplosion.Item("grdCantidadC", i).Value)
                End If
            End If
        Next
        Return acumulado
    End Function


    ''' <summary>
    ''' Boton Agrupar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click

        Try

            ' Group keys in the order they will be rebuilt.
            Dim acc As List(Of String) = New List(Of String)

            Dim modificar As Boolean = True
            'Variable que indicara si se han agrupado los renglones

            'Variable que auxiliara para recorrer y agregar los items
            Dim priX As Integer = 0
            ' Header numbers are walked from 200, the same start tsbagregar_Click uses.
            Dim clave As Integer = 200

            If dgvConsolidadoExplosion.RowCount > 0 Then

                ' Each pass scans from the top for the >> header whose cOrden equals clave,
                ' records its key and moves clave on; if none matches, clave still advances, and
                ' each << row reached adds one more. The loop ends only when clave equals iNivel
                ' exactly. Headers numbered 201, 200, 202 with iNivel 203 give keys in the order
                ' 200, 201, 202.
                While modificar = True 'Ciclo que comprobara que se han agrupado los renglones

                    Dim agrega As Byte = 0
                    For k = 0 To dgvConsolidadoExplosion.Rows.Count - 1
                        If dgvConsolidadoExplosion.Item(0, k).Value = ">>" Then
                            If dgvConsolidadoExplosion.Item(cOrden.Index, k).Value = clave Then
                                acc.Add(dgvConsolidadoExplosion.Item(1, k).Value)
                                clave += 1
                                agrega = 1
                                Exit For
                            End If
                        ElseIf dgvConsolidadoExplosion.Item(0, k).Value = "<<" Then
                            clave += 1
                        End If
                    Next
                    If agrega = 0 Then
                        clave += 1
                    End If

                    If clave = iNivel Then
                        modificar = False
                    End If
                End While

                ' Every row is recreated from dtConsolidado, so only the new header order
                ' survives; product values come back as loaded.
                dgvConsolidadoExplosion.Rows.Clear()

                For i = 0 To acc.Count - 1
                    ' Picks this key's loaded rows in table order.
                    Dim resultadosConsolidado = From consolidado In dtConsolidado.AsEnumerable() Where consolidado.Field(Of Object)("ordp") = acc(i) Select New With {Key .ordenProd = consolidado.Field(Of Object)("ordp"), .CCODIGOP01 = consolidado.Field(Of Object)("CCODIGOPRODUCTO"), .CNOMBREP01 = consolidado.Field(Of Object)("CNOMBREPRODUCTO"),
                            .CUNIDADMEDIDA = consolidado.Field(Of Object)("CABREVIATURA"), .CCANTIDAD = consolidado.Field(Of Object)("cant"), .CSERIE = consolidado.Field(Of Object)("serie"), .CIDENT = consolidado.Field(Of Object)("ident")}
                    Dim iPosActual As Integer
                    dgvConsolidadoExplosion.Rows.Add(">>", acc(i), "", "", "", "")
                    dgvConsolidadoExplosion.Rows(dgvConsolidadoExplosion.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    dgvConsolidadoExplosion.Item(cSeleccionC.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = My.Resources.tick
                    ' Headers are renumbered 200, 201 and on in their new order, so the next
                    ' grouping again starts from 200.
                    dgvConsolidadoExplosion.Item(cOrden.Index, dgvConsolidadoExplosion.Rows.Count - 1).Value = i + 200
                    For Each row In resultadosConsolidado
                        dgvConsolidadoExplosion.Rows.Add(row.CCODIGOP01, row.CNOMBREP01, row.CUNIDADMEDIDA, row.CCANTIDAD, "", "")
                        iPosActual = dgvConsolidadoExplosion.Rows.Count - 1
                        dgvConsolidadoExplosion.Item(cSeleccionC.Index, iPosActual).Value = My.Resources.nada
                        dgvConsolidadoExplosion.Item(cSerie.Index, iPosActual).Value = row.CSERIE
                        dgvConsolidadoExplosion.Item(cIdent.Index, iPosActual).Value = row.CIDENT
                        ' Availability is recomputed in the new order, so groups placed first take
                        ' stock first.
                        disponible(iPosActual, row.CCODIGOP01)
                    Next
                Next

            Else
                ' Shown when the grid has no rows to group.
                MsgBox("No hay elementos para el proceso")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message())
        End Try


    End Sub

    Private Sub FrmAmp06_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposing is true while Dispose is running, so the check keeps this handler from calling
        ' Dispose again from inside it.
        If Not Disposing Then MyBase.Dispose()
    End Sub



    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Closes the form.
        Me.Close()
    End Sub

End Class
