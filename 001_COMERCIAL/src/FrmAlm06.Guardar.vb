' Records an issue of raw materials to production orders. tsbGuardar_Click turns each row of
' dgvDistribucion into a row of DgvEntradas and saves it with guardarTransaccion. For AdminPAQ and
' LORLEREL I COMERCIAL it also creates the document through the SDK. When the result code is 0, it
' updates the planning, adjusts lot stock in acumuladolotestk using the reservations in
' tblreservado, and then resets the form with nuevo. nuevo also empties the shared
' OdbConnection.lstCapas. The remaining handlers close the form, clear the info message, and
' relabel the explosion/consumption columns.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click
        ' Receives the newest iddocto from transacciodocto after guardarTransaccion, and is then
        ' passed to documentoAltonivel.
        Dim idconcepto As Integer
        ' Stays 0 when the system type skips the SDK call, and the later test treats 0 as a
        ' successful result.
        Dim docabono As Long
        Try
            ' Shared state, set here before anything else, so the lot adjustment below takes its
            ' subtraction branch.
            OdbConnection.tipoMovimiento = "Salida"
            ' Two preconditions come first: a concept must be chosen, and the distribution grid
            ' must have rows. Each failure shows its own message instead.
            If txtCodConcep.Text <> "" Then
                If dgvDistribucion.RowCount > 0 Then
                    ' DgvEntradas is rebuilt from scratch on every save, so a retry after an SDK
                    ' error does not duplicate rows.
                    DgvEntradas.Rows.Clear()
                    Dim elfolio As String
                    ' Each distribution row becomes one DgvEntradas row, in the same order.
                    For i As Integer = 0 To dgvDistribucion.RowCount - 1
                        Dim uniMed As String = Nothing
                        If dgvDistribucion.RowCount < 1 Then
                            OdbConnection.lstCapas.Clear()
                        End If
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            elfolio = iclsDevuelveDts.DevuelveValor("", "", "", "S").Trim
                            'c *************METODO BARAJA*************
                            uniMed = iclsDevuelveDts.DevuelveValor("", "", "", "S").Trim
                            'c ***************************************
                        Else
                            ' Finds the product code of the parent order. The subquery finds the
                            ' padre of the planea_produccion row whose composed folio text (orden
                            ' + folio + '->' + tipodoc, plus '_' + seriedoc) matches the grid and
                            ' whose idprodu01 matches. The outer query then takes the row whose
                            ' codigo is that padre. cpadre and corden both map to cFolio, so both
                            ' comparisons use the same folio text. The next lookup returns the
                            ' abbreviation of the product's base unit.
                            elfolio = iclsDevuelveDts.DevuelveValor("admProductos.CCODIGOPRODUCTO", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO" _
                                                                    , "where codigo=(select padre from planea_produccion PP where " _
                                                                    + "CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(tipodoc)) " _
                                                                    + "ELSE RTRIM(LTRIM(STR(orden)+PP.folio))+'->'+RTRIM(LTRIM(RTRIM(tipodoc)+'_'+seriedoc)) END " _
                                                                    + "= '" & dgvDistribucion.Item(cpadre.Index, i).Value.ToString().Trim & "' " _
                                                                    + "and idprodu01=" & dgvDistribucion.Item(cIdProdu01.Index, i).Value.ToString().Trim _
                                                                    + ") and CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) " _
                                                                    + "ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(RTRIM(tipodoc)+'_'+seriedoc)) END = '" & dgvDistribucion.Item(corden.Index, i).Value.ToString().Trim & "'", "S").Trim

                            'c *************METODO BARAJA*************
                            uniMed = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admProductos M05 inner join admUnidadesMedidaPeso M26 on M05.CIDUNIDADBASE=M26.CIDUNIDAD", "where CIDPRODUCTO=" & dgvDistribucion.Item(cidprodu01.Index, i).Value.ToString().Trim, "S").Trim
                            'c ***************************************
                        End If
                        ' The row has 13 values. The movement id goes in twice, once prefixed with
                        ' "0-" and once plain. The folio text, the parent product code, the unit
                        ' and the warehouse column (UsadoPM) sit between them, and "1" fills the
                        ' eleventh position.
                        DgvEntradas.Rows.Add(dgvDistribucion.Item(1, i).Value.ToString().Trim, dgvDistribucion.Item(cCodigop01.Index, i).Value.ToString().Trim, dgvDistribucion.Item(cDesprod01.Index, i).Value.ToString().Trim, "0-" + dgvDistribucion.Item(cidmovim.Index, i).Value.ToString().Trim, dgvDistribucion.Item(cdocume01.Index, i).Value.ToString().Trim, elfolio, uniMed, dgvDistribucion.Item(UsadoPM.Index, i).Value.ToString().Trim, dgvDistribucion.Item(cidmovim.Index, i).Value.ToString().Trim, "", "1", "", "")
                    Next

                    ' The same date is formatted dd/MM/yyyy for guardarTransaccion and MM/dd/yyyy
                    ' for documentoAltonivel.
                    Dim Fecha = dtpFecha.Value
                    iclsFuncionesSDK.guardarTransaccion(Fecha.ToString("dd/MM/yyyy"),
                                                               txtCodConcep.Text,
                                                               DgvEntradas,
                                                               "PRODUCCION",
                                                               OdbConnection.iDecimalesPrecioVenta,
                                                               "(Ninguno)",
                                                               "",
                                                               1,
                                                               OdbConnection.iDecimalesDoctos,
                                                               OdbConnection.iDecimalesPrecioVenta, "", 0, 1, "Salida", "MP", 0, "")
                    ' This reads the highest iddocto, so it relies on the transaction just saved
                    ' being the newest row in transacciodocto.
                    idconcepto = iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim
                    ' Only these two systems go through the SDK. Any other system keeps docabono
                    ' at 0.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        ' The Finally block below calls terminaSDK even when documentoAltonivel
                        ' throws, so every iniciaSDK here is paired with a terminaSDK.
                        iclsFuncionesSDK.iniciaSDK()
                        Try
                        docabono = iclsFuncionesSDK.documentoAltonivel(Fecha.ToString("MM/dd/yyyy"),
                                                               txtCodConcep.Text,
                                                               DgvEntradas,
                                                               "PRODUCCION",
                                                               OdbConnection.iDecimalesPrecioVenta,
                                                               "(Ninguno)",
                                                               "",
                                                               1,
                                                               1,
                                                               OdbConnection.iDecimalesPrecioVenta,
                                                               "",
                                                               0,
                                                               1,
                                                               idconcepto, 0, "", 1, txtCodConcep.Tag, 0)
                        Finally
                            iclsFuncionesSDK.terminaSDK()
                        End Try
                    End If

                    ' A result of 0 leads to the planning update and the lot adjustments. Results
                    ' 1 and 8 offer a retry. Any other result, or a cancelled retry, clears the
                    ' form without touching stock.
                    If docabono = 0 Then
                        iclsFuncionesSDK.actualizaPlaneacion(DgvEntradas, OdbConnection.iDecimalesUnidades)
                        ' Walks the rows just built, looking up the product's internal id in the
                        ' catalog that matches the system type.
                        For i As Integer = 0 To DgvEntradas.RowCount - 1
                            ' Because VB names are case-insensitive, this local hides the
                            ' cIdProdu01 column property inside the loop.
                            Dim Cidprodu01 As String
                            Dim Cantidad As Double = 0
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                'c *************METODO BARAJA*************
                                Cidprodu01 = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & DgvEntradas.Item(0, i).Value & "'", "S")
                                'c ***************************************
                            Else
                                If (OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL") Then
                                    'c *************METODO BARAJA*************
                                    Cidprodu01 = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & DgvEntradas.Item(cCodigop01.Index, i).Value & "'", "S")
                                    'c ***************************************
                                Else
                                    Cidprodu01 = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & DgvEntradas.Item(0, i).Value & "'", "S")
                                End If
                            End If

                            Dim cidalmacen As String
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cidalmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & DgvEntradas.Item(cCveAlmac.Index, i).Value & "'", "S")
                            Else
                                If (OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL") Then
                                    cidalmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE ccodigoalmacen='" & DgvEntradas.Item(ccodigoa01.Index, i).Value & "'", "S")
                                Else
                                    cidalmacen = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE DepotID='" & DgvEntradas.Item(cidaalmacen.Index, i).Value & "'", "S")
                                End If
                            End If
                            ' Both ccodigog01 and Cnumlote map to cReserv2, the lot column. The
                            ' text "NULL" comes back when the product has no such lot.
                            Dim cunidades As String = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & Cidprodu01 & " and Lote='" & DgvEntradas.Item(ccodigog01.Index, i).Value & "'", "S")
                            If cunidades <> "NULL" Then
                                ' A Salida subtracts the row's units from the lot. For example,
                                ' 100 in stock and 30 units gives 70. The Me. prefix is needed
                                ' because the local string cunidades hides the cUnidades column
                                ' property.
                                If OdbConnection.tipoMovimiento = "Entrada" Then
                                    Cantidad = CDbl(cunidades) + CDbl(DgvEntradas.Item(Me.cUnidades.Index, i).Value)
                                Else
                                    Cantidad = CDbl(cunidades) - CDbl(DgvEntradas.Item(Me.cUnidades.Index, i).Value)
                                End If
                                ' An empty value sends the computed quantity straight into the
                                ' lot. Otherwise the reservations held for this planning row are
                                ' settled first.
                                If DgvEntradas.Item(corden.Index, i).Value = "" Then
                                    ' AdminPAQ writes the date as a braced strict date literal,
                                    ' and the other systems write a quoted yyyyMMdd string.
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & Cantidad & ",Ufentrada=" & Fecha.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & Cidprodu01 & " and Lote='" & DgvEntradas.Item(Cnumlote.Index, i).Value & "'")
                                        'c ***************************************
                                    Else
                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & Cantidad & ",Ufentrada='" & Fecha.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & Cidprodu01 & " and Lote='" & DgvEntradas.Item(ccodigog01.Index, i).Value & "'")
                                        'c ***************************************
                                    End If
                                Else
                                    Dim cant As Double = 0
                                    ' Reservations are keyed by the planning ident taken from the
                                    ' cIdRow column (Column23).
                                    Dim dts As DataTable = iclsDevuelveDts.DevuelveDTS("lote,acumulado,cantidad", "tblreservado", "where idplanea=" & DgvEntradas.Item(cIdRow.Index, i).Value, 0).Tables(0)
                                    For a As Integer = 0 To dts.Rows.Count - 1
                                        ' For example, acumulado 50 and units 30 give resta 20.
                                        ' That lot's stock drops by 20, and the reservation's
                                        ' acumulado falls to 30. cant gathers each reservation's
                                        ' cantidad.
                                        Dim resta = CDbl(dts(a)(1)) - CDbl(DgvEntradas.Item(Me.cUnidades.Index, i).Value)

                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & resta & " where lote='" & dts(a)(0) & "' and Cidprodu01=" & Cidprodu01)
                                        'c ***************************************
                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("Update tblreservado set acumulado=acumulado-" & resta & " WHERE idplanea=" & DgvEntradas.Item(cIdRow.Index, i).Value & " and lote='" & dts(a)(0) & "'")
                                        'c ***************************************
                                        cant = cant + CDbl(dts(a)(2))
                                    Next
                                    ' Adds the reserved quantities back before taking the row's
                                    ' units. For example, stock 100, reservations totalling 40 and
                                    ' units 30 give 110. Because the update below sets an absolute
                                    ' value, any decrement the loop made to this same lot is
                                    ' replaced.
                                    Cantidad = (CDbl(cunidades) + cant) - CDbl(DgvEntradas.Item(cantiPla.Index, i).Value)
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & Cantidad & ",Ufentrada=" & Fecha.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & Cidprodu01 & " and Lote='" & DgvEntradas.Item(ccodigog01.Index, i).Value & "'")
                                        'c ***************************************
                                    Else
                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & Cantidad & ",Ufentrada='" & Fecha.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & Cidprodu01 & " and Lote='" & DgvEntradas.Item(ccodigog01.Index, i).Value & "'")
                                        'c ***************************************
                                    End If

                                End If

                            Else

                                ' With no lot record, each reserved lot for this planning row is
                                ' reduced by its full reserved cantidad instead. Me.Cantidad is
                                ' the column property, hidden here by the local Double.
                                If DgvEntradas.Item(Me.Cantidad.Index, i).Value <> "" Then
                                    Dim dts As DataTable = iclsDevuelveDts.DevuelveDTS("lote,cantidad", "tblreservado", "where idplanea=" & DgvEntradas.Item(cIdRow.Index, i).Value, 0).Tables(0)
                                    For a As Integer = 0 To dts.Rows.Count - 1
                                        'c *************METODO BARAJA*************
                                        iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & dts(a)(1) & " where lote='" & dts(a)(0) & "' and Cidprodu01=" & Cidprodu01)
                                        'c ***************************************
                                    Next
                                End If
                            End If
                        Next
                        ' The form is cleared only after every row has been processed. An
                        ' exception on any row jumps to the message box, and the form keeps its
                        ' contents.
                        nuevo()
                    ElseIf (docabono = 1 Or docabono = 8) AndAlso MsgBox("Deseas realizar nuevamente la operación de guardar....", MsgBoxStyle.RetryCancel) = MsgBoxResult.Retry Then
                        ' Leaves the grids and concept in place, so the next click rebuilds
                        ' DgvEntradas and saves again.
                        tsbGuardar.Enabled = 1
                    Else
                        nuevo()
                    End If
                Else
                    ' The label takes focus so that LblInfo_LostFocus clears the message once
                    ' focus leaves it.
                    ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existen movimientos para distribuir", 0)
                    LblInfo.Focus()
                End If
            Else
                ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "No existe el concepto de movimiento de salida", 0)
                LblInfo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs with the LblInfo.Focus calls after each message: the text stays visible until the
    ''' label loses focus.
    ''' </summary>
    Private Sub LblInfo_LostFocus(sender As Object, e As System.EventArgs) Handles LblInfo.LostFocus
        ICLSLlenacontrol.Mensaje(LblInfo, PicMsg, "", 3)
    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        nuevo()
    End Sub
    ''' <summary>
    ''' Resets the date to now and clears the concept, the distribution and totals grids, and the
    ''' shared layer list. DgvEntradas is left as it is until the next save rebuilds it.
    ''' </summary>
    Private Sub nuevo()
        dtpFecha.Value = Now
        txtCodConcep.Clear()
        txtDesConcep.Clear()
        dgvDistribucion.Rows.Clear()
        dgvTotales.Rows.Clear()
        OdbConnection.lstCapas.Clear()
    End Sub

    Private Sub FrmAlm06_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Al desecharse la forma ya se cierra: Close aquí vuelve a entrar (Mono se desborda).
        If Disposing Then Exit Sub
        If Not Disposing Then Me.Close()
        If Not Disposing Then Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only the newly checked button's handler changes anything, so the two handlers together keep
    ''' both headers matching the selected mode.
    ''' </summary>
    Private Sub rdbConsumo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbConsumo.CheckedChanged
        If rdbConsumo.Checked Then
            cMP02.HeaderText = "Consumo"
            cConsumos.HeaderText = "Consumo"
        End If
    End Sub

    ''' <summary>
    ''' Same relabeling for explosion mode. Both grids' columns get the same caption.
    ''' </summary>
    Private Sub rdbExplosion_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbExplosion.CheckedChanged
        If rdbExplosion.Checked Then
            cMP02.HeaderText = "Explosión"
            cConsumos.HeaderText = "Explosión"
        End If
    End Sub
End Class
