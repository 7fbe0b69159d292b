' Builds a stock movement from the exploded production grid and saves it. tsbGuardar_Click copies
' the qualifying rows of dgvConsolidadoExplosion into DgvEntradas, records the transaction, and
' for two system types also writes a document through the SDK between iniciaSDK and terminaSDK.
' When the returned folio is 0, it adjusts lot stock in acumuladolotestk and reservations in
' tblreservado row by row, then clears the form. The CellEndEdit handler keeps the order numbers
' typed on header rows unique, so the grid the save reads has no repeated order value.
Partial Public Class FrmAmp06
    Inherits System.Windows.Forms.Form

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

        ' An empty movement type stops the save before either grid is touched.
        If TxtTipo.Text = "" Then
            MsgBox("Debes de introducir el tipo de movimiento")
        Else
            Dim concepto As String = ""
            Dim disparador As String = ""

            ' DgvEntradas is rebuilt from the consolidated grid on every click, so rows from an
            ' earlier attempt never carry over.
            DgvEntradas.Rows.Clear()

            ' Rows are read top to bottom. A row with ">>" in column 2 is a header: it sets
            ' concepto and disparador for every following row until the next header. With rows H1,
            ' A, B, H2, C, both A and B carry H1's values and C carries H2's. A component above
            ' the first header gets empty strings for both.
            For i As Integer = 0 To dgvConsolidadoExplosion.Rows.Count - 1
                If dgvConsolidadoExplosion.Item(2, i).Value = ">>" Then
                    concepto = dgvConsolidadoExplosion.Item(3, i).Value
                    ' disparador is the product code of the top-level planning row (padre='0')
                    ' whose built code, orden+folio->tipodoc with _seriedoc appended when a series
                    ' is set, equals the header's column 3 text.
                    disparador = iclsDevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO", "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END = '" & concepto & "' and padre='0'", "S")
                Else
                    ' Only component rows with a positive quantity in column 11 become entries.
                    ' Rows at zero or below are dropped.
                    If dgvConsolidadoExplosion.Item(11, i).Value > 0 Then
                        ' The new row holds grid columns 4, 5 and 10, an empty cell, the header's
                        ' concept and product code, column 6, the selected warehouse, the ident
                        ' and series cells, "N/A", and empty trailing cells.
                        DgvEntradas.Rows.Add(dgvConsolidadoExplosion.Item(4, i).Value, dgvConsolidadoExplosion.Item(5, i).Value, dgvConsolidadoExplosion.Item(10, i).Value, "", concepto, disparador, dgvConsolidadoExplosion.Item(6, i).Value, cmbAlmacenes.SelectedValue, dgvConsolidadoExplosion.Rows(i).Cells(cIdent.Index).Value, "N/A", dgvConsolidadoExplosion.Rows(i).Cells(cSerie.Index).Value, "", "")
                    End If
                End If

            Next

            ' When no row qualified, nothing is saved and only an information message is shown.
            If DgvEntradas.RowCount > 0 Then
                ' There is no Try in this handler, so a date text that CDate cannot parse raises
                ' an exception out of the click event.
                Dim Ffecha As Date = CDate(TxtFecha.Text)
                ' ifolio stays 0 when the system type matches neither SDK branch, so the stock
                ' updates below still run in that case.
                Dim ifolio As Long

                ' The transaction receives the date as day/month/year, while the SDK call below
                ' receives month/day/year.
                iclsFuncionesSDK.guardarTransaccion(Ffecha.ToString("dd/MM/yyyy"), serie, DgvEntradas, "PRODUCCION", 1, "(Ninguno)", "", 1, 0, 0, "", 1, 2, OdbConnection.tipoMovimiento, "MP", 0, "")

                ' The highest iddocto in transacciodocto, read right after guardarTransaccion, is
                ' taken as the transaction just saved and passed to the SDK document.
                Dim iddocto As Integer = CInt(iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim)

                If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    iclsFuncionesSDK.iniciaSDK() 'Se requiere que se tenga abierto el sdk para poder ir agregando los movimientos
                    ' The returned value decides everything after this point: 0 proceeds, 3 or 31
                    ' reports failure.
                    ifolio = iclsFuncionesSDK.documentoAltonivel(Ffecha.ToString("MM/dd/yyyy"), serie, DgvEntradas, "PRODUCCION", 50, "(Ninguno)", "", 1, 0, 1, "", 0, 2, iddocto, 0, "", 0, 0, 0)
                    iclsFuncionesSDK.terminaSDK()

                End If

                ' Any value other than 0, 3 or 31 shows nothing and leaves the grids and fields
                ' untouched.
                If ifolio = 0 Then
                    ' The planning update receives the whole grid before the per-row stock loop
                    ' starts.
                    iclsFuncionesSDK.actualizaPlaneacion(DgvEntradas, OdbConnection.iDecimalesUnidades)
                    For i As Integer = 0 To DgvEntradas.RowCount - 1
                        Dim dUnidades As Double = 0
                        Dim existencia As String
                        Dim sProducto As String
                        Dim sAlmacen As String
                        'Ahora vamos a traer el id del producto
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Each system type reads the product code from a different grid
                            ' column: 1, 3 or 5.
                            sProducto = iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & DgvEntradas.Item(1, i).Value & "'", "S")
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            sProducto = iclsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & DgvEntradas.Item(3, i).Value & "'", "S")
                        Else
                            sProducto = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & DgvEntradas.Item(5, i).Value & "'", "S")
                        End If

                        'Lo mismo con el almacen
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The warehouse code is likewise read from column 7, 9 or 13,
                            ' depending on the system type.
                            sAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & DgvEntradas.Item(7, i).Value & "'", "S")
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            sAlmacen = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes", "WHERE ccodigoalmacen='" & DgvEntradas.Item(9, i).Value & "'", "S")
                        Else
                            sAlmacen = iclsDevuelveDts.DevuelveValor("DepotID", "orgDepot", "WHERE DepotID='" & DgvEntradas.Item(13, i).Value & "'", "S")
                        End If

                        ' existencia comes back as the text "NULL" when the product has no stock
                        ' row for that lot, and the check below relies on that.
                        existencia = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & sProducto & " and Lote='" & DgvEntradas.Item(15, i).Value & "'", "S")
                        ' Entrada adds the quantity in column 11 to the lot stock, and any other
                        ' movement type subtracts it. With a stock of 10 and a quantity of 4, the
                        ' result is 14 for Entrada and 6 otherwise.
                        If existencia <> "NULL" Then
                            If OdbConnection.tipoMovimiento = "Entrada" Then
                                dUnidades = CDbl(existencia) + DgvEntradas.Item(11, i).Value

                            Else
                                dUnidades = CDbl(existencia) - DgvEntradas.Item(11, i).Value

                            End If
                            ' With no plan id in column 8, the lot row is simply overwritten with
                            ' the new units and entry date. The first system type takes the date
                            ' in a braced literal and the others take a quoted yyyyMMdd text.
                            If DgvEntradas.Item(8, i).Value = "" Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dUnidades & ",Ufentrada=" & Ffecha.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & sProducto & " and Lote='" & DgvEntradas.Item(2, i).Value & "'")
                                Else
                                    iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dUnidades & ",Ufentrada='" & Ffecha.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & sProducto & " and Lote='" & DgvEntradas.Item(2, i).Value & "'")
                                End If
                            Else
                                'Actualizamos las existencias del lote en acumuladolotestk
                                Dim cantidad As Double = 0
                                Dim dtMatsur As System.Data.DataTable

                                ' This loads the lots reserved for the planning id in column 0.
                                dtMatsur = iclsDevuelveDts.DevuelveDTS("lote,acumulado,cantidad", "tblreservado", "where idplanea=" & DgvEntradas.Item(0, i).Value, 3).Tables(0)

                                For ii As Integer = 0 To dtMatsur.Rows.Count - 1
                                    Dim cant As Double
                                    ' cant is the reserved accumulated amount minus the row
                                    ' quantity. With acumulado 10 and a quantity of 4, cant is 6,
                                    ' and 6 is taken from both the lot stock and the reservation.
                                    cant = dtMatsur(ii).Item(1) - DgvEntradas.Item(11, i).Value
                                    iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & cant & " where lote='" & dtMatsur(ii).Item(0) & "'")
                                    iclsManttoTablas.operacion("Update tblreservado set acumulado=acumulado-" & cant & " WHERE idplanea=" & DgvEntradas.Item(12, i).Value)

                                    ' cantidad totals the reserved quantities of all of the plan's
                                    ' reserved lots.
                                    cantidad += dtMatsur(ii).Item(2)
                                Next
                                ' The lot is then set to column 10 minus stock plus reserved. With
                                ' 50, a stock of 20 and 5 reserved, the lot is set to 25.
                                dUnidades = DgvEntradas.Item(10, i).Value - (CDbl(existencia) + cantidad)
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dUnidades & ",Ufentrada=" & Ffecha.ToString("{^yyyy/MM/dd}") & " WHERE Cidprodu01=" & sProducto & " and Lote='" & DgvEntradas.Item(14, i).Value & "'")
                                Else
                                    iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & dUnidades & ",Ufentrada='" & Ffecha.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & sProducto & " and Lote='" & DgvEntradas.Item(14, i).Value & "'")
                                End If

                            End If

                        Else
                            ' When the lot has no stock row but a plan id is present, each lot
                            ' reserved for that plan has its reserved quantity subtracted for this
                            ' product.
                            If DgvEntradas.Item(8, i).Value <> "" Then
                                Dim dtPedimento As System.Data.DataTable
                                dtPedimento = iclsDevuelveDts.DevuelveDTS("lote,cantidad", "tblreservado", "where idplanea=" & DgvEntradas.Item(8, i).Value, 3).Tables(0)

                                For j As Integer = 0 To dtPedimento.Rows.Count - 1
                                    iclsManttoTablas.operacion("update acumuladolotestk set  cunidades = cunidades-" & dtPedimento(j).Item(1) & " where lote='" & dtPedimento(j).Item(0) & "' and Cidprodu01=" & sProducto)
                                Next
                            End If
                        End If
                    Next
                    ' The fields and both grids are cleared only on this success path.
                    ICLSLlenacontrol.limpiarControl(Me, False)
                    dgvConsolidadoExplosion.Rows.Clear()
                    DgvEntradas.Rows.Clear()

                    MsgBox("El proceso termino de forma satisfactoria")

                ElseIf ifolio = 3 Or ifolio = 31 Then
                    MsgBox("No se pudo guardar el documento")
                End If

            Else
                MsgBox("No hay movimientos para guardar", MsgBoxStyle.Information)
            End If

        End If


    End Sub

    Private Sub dgvConsolidadoExplosion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConsolidadoExplosion.CellContentClick

    End Sub

    Private Sub dgvConsolidadoExplosion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConsolidadoExplosion.CellEndEdit
        Try
            ' Only rows with ">>" in column 0 may keep an order value. Editing any other row
            ' blanks its order cell.
            If dgvConsolidadoExplosion.Item(0, e.RowIndex).Value <> ">>" Then
                dgvConsolidadoExplosion.Item(cOrden.Index, e.RowIndex).Value = ""
                Exit Sub
            End If
            ' Order text that cannot convert to Integer throws. The Catch shows the message and
            ' leaves the typed value in the cell.
            Dim ValorOrden As Integer = dgvConsolidadoExplosion.Item(cOrden.Index, e.RowIndex).Value
            For i As Integer = 0 To dgvConsolidadoExplosion.Rows.Count - 1
                ' The edited value is compared with the order cells of header rows (">>" in column
                ' 2) and of rows with an empty column 3. The edited row and empty cells are
                ' skipped. If other rows hold 1 and 2 and the user types 2, the message appears
                ' and the cell is blanked.
                If dgvConsolidadoExplosion.Item(2, i).Value = ">>" Or dgvConsolidadoExplosion.Item(3, i).Value = Nothing Then
                    If i <> e.RowIndex Then
                        If dgvConsolidadoExplosion.Item(cOrden.Index, i).Value <> Nothing Then
                            If dgvConsolidadoExplosion.Item(cOrden.Index, i).Value = ValorOrden Then
                                MsgBox("El valor ya existe")
                                dgvConsolidadoExplosion.Item(cOrden.Index, e.RowIndex).Value = ""
                                Exit Sub
                            End If
                        End If

                    End If

                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
