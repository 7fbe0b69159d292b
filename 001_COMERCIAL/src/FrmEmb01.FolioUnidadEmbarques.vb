' Captures a truck shipment (embarque) for a unit and a date: it resets the screen, takes the next
' folio, checks the unit against its no-circulation day, and loads a folio's stored lines into
' dgvEmbarques. It also lists the shipments for a date through FrmEmb02, marks rows for backorder
' and looks up clients. txtFolio is the key that despliega reads. txtEstatus decides which group
' boxes and toolbar buttons are enabled and what keys do in the grid. ContMov counts the rows
' ticked in the Mover column. ActivarDesactivar sets all seven toolbar buttons in one fixed order.
Imports System.Data
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Resets the screen for a new shipment: all groups are open and only Agregar and Aceptar are
    ''' enabled.
    ''' </summary>
    Private Sub tstNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstNuevo.Click
        Try
            Call nuevo()
            Call limpia()
            DgvDetalle.Rows.Clear()
            Call IClsLlenaControl.Mensaje(LblInfo, picMsg)

            grb01.Enabled = True
            grb02.Enabled = True
            grb03.Enabled = True
            grb04.Enabled = True
            grb05.Enabled = True
            grb06.Enabled = True
            ActivarDesactivar(True, True, False, False, False, False, False)
            Me.txtInstruccion.Enabled = True
            ' An empty txtEstatus puts dgvEmbarques_KeyUp back in the mode where F4 deletes a row,
            ' not the mode where F8 reopens the header.
            txtEstatus.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    '   FRMEmb01 ()
    '   Objetivo   :     Proceso para la captura de embarques 
    Private Sub damefolio()
        ' sp_GeneraFolio runs first, and only then is the folio read back from doc_embarque.
        Call sp_GeneraFolio()

        ' The next folio is the highest folio in doc_embarque plus one; for example, a maximum of
        ' 57 gives 58.
        txtFolio.Text = IClsDevuelveDts.DevuelveValor("MAX(folio)", "doc_embarque", "", "S").Trim()
        ' A result of "NULL" or empty text means no folio exists yet, so numbering starts at 1.
        If txtFolio.Text = "NULL" Or txtFolio.Text = "" Then
            txtFolio.Text = "1"
        Else
            ' CInt throws on non-numeric text, and there is no Try here, so the error reaches the
            ' caller.
            txtFolio.Text = CInt(txtFolio.Text) + 1
        End If

        ' The chosen folio is written into the tblconfiguraciontk row with ident 19 and ctipodoc
        ' 1000, concatenated into the statement as a bare number.
        Call IClsManttoTablas.operacion("UPDATE tblconfiguraciontk SET Valor =" & txtFolio.Text & " WHERE ident =19 AND ctipodoc =1000")

    End Sub

    ''' <summary>
    ''' The parameters map in order to the Agregar, Aceptar, Mover, Elimina, Imprimir, Actualizar
    ''' and Liberar buttons, so every caller depends on passing the seven booleans in that order.
    ''' </summary>
    Private Sub ActivarDesactivar(bAgregar As Boolean, bAceptar As Boolean, bMover As Boolean, bEliminar As Boolean, bImprimir As Boolean, bActualizar As Boolean, bLiberar As Boolean)
        tstAgregar.Enabled = bAgregar
        tstaceptar.Enabled = bAceptar
        tstMover.Enabled = bMover
        tstElimina.Enabled = bEliminar
        tstImprimir.Enabled = bImprimir
        tstActualizar.Enabled = bActualizar
        tstLiberar.Enabled = bLiberar

    End Sub
    '   TxtCodUni_KeyPress ()
    '   Objetivo   :     Evento que al momento de que presionan un botón de teclado que revisa si es numero y si no lo es pues no deja que valla 
    Private Sub TxtCodUni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCodUni.KeyPress
        Call IClsLlenaControl.numeros(e, TxtCodUni)
    End Sub

    Private Sub TxtCodUni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCodUni.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Moving focus to btnBusca takes it away from TxtCodUni, which also raises
            ' TxtCodUni_LostFocus and its unit checks.
            btnBusca.Focus()
            Call buscaUnidad()
        End If
    End Sub
    Private Sub TxtCodUni_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodUni.LostFocus

        ' The string comparison is true for any non-empty text.
        If TxtCodUni.Text > "" Then
            ' Val keeps only the leading number, so "007" becomes "7", "12abc" becomes "12" and
            ' "abc" becomes "0"; the result is placed unquoted in the WHERE clauses below.
            Dim sUnidad As String = CStr(Val(TxtCodUni.Text))

            ' A False result is treated as "no such unit".
            If IClsDevuelveDts.DevuelveBand("Nombre", "Cat_Unidades", "WHERE unidad = " & sUnidad) = False Then
                Call IClsLlenaControl.Mensaje(LblInfo, picMsg, "El número de unidad no existe", CInt(MsgBoxStyle.Exclamation))
                picMsg.Focus()
            Else
                ' Weekday with Monday first gives Monday 1 through Sunday 7, as Nocircula stores
                ' the day (1 Lunes … 7 Domingo).
                Dim dia As Integer = Weekday(dtpEmbarques.Value, FirstDayOfWeek.Monday)
                Dim nocir As Integer = IClsDevuelveDts.DevuelveValor("Nocircula", "Cat_Unidades", "WHERE unidad = " & sUnidad, "S")
                ' For example, a Wednesday date gives dia 3, and a unit whose Nocircula is 3 is
                ' rejected for that date.
                If dia = nocir Then
                    Call IClsLlenaControl.Mensaje(LblInfo, picMsg, "La unidad programada para esta fecha no circula", CInt(MsgBoxStyle.Information))
                    picMsg.Focus()
                Else
                    txtNomUni.Text = IClsDevuelveDts.DevuelveValor("Nombre", "Cat_Unidades", "WHERE unidad = " & sUnidad, "S")
                    ' Once the unit passes both checks, its name is shown and the current folio's
                    ' lines are appended to the grid.
                    despliega()
                End If
            End If
        End If


    End Sub

    Private Sub despliega()
        Dim dtEmbarqueDetalle As DataTable
        Try
            ' Joins each mov_embarque line to its doc_embarque header, so every row repeats the
            ' header columns for the folio in txtFolio.
            dtEmbarqueDetalle = IClsDevuelveDts.DevuelveDTS("doc_embarque.*,mov_embarque.*", "doc_embarque INNER JOIN mov_embarque ON doc_embarque.folio=mov_embarque.folio", "WHERE doc_embarque.folio = " & txtFolio.Text).Tables("Tabla")

            ' With no rows, the grid, txtInstruccion and totalReg stay as they were.
            If dtEmbarqueDetalle.Rows.Count > 0 Then
                ' The instruction is a header field, so the first row is enough.
                txtInstruccion.Text = dtEmbarqueDetalle(0).Item("instruccio").ToString
                Dim j = 0, TotalRows As Integer
                ' New rows are appended after the existing ones: i walks the new grid indexes and
                ' j walks the table. For example, 2 grid rows and 3 table rows give i from 2 to 4
                ' and j from 0 to 2.
                TotalRows = dgvEmbarques.Rows.Count + dtEmbarqueDetalle.Rows.Count
                For i As Integer = dgvEmbarques.Rows.Count To TotalRows - 1
                    dgvEmbarques.Rows.Add()
                    dgvEmbarques.Rows(i).Cells("folio_nombre").Value = dtEmbarqueDetalle(j).Item("folio").ToString
                    dgvEmbarques.Rows(i).Cells("pedido").Value = dtEmbarqueDetalle(j).Item("Pedido").ToString
                    dgvEmbarques.Rows(i).Cells("lote").Value = dtEmbarqueDetalle(j).Item("lote").ToString
                    dgvEmbarques.Rows(i).Cells("pedidoCli").Value = dtEmbarqueDetalle(j).Item("PedidoCli").ToString
                    dgvEmbarques.Rows(i).Cells("Clote").Value = dtEmbarqueDetalle(j).Item("Crazonso01").ToString

                    Dim idProducto As String = dtEmbarqueDetalle(j).Item("Cidprodu01").ToString
                    ' Looks up the product code in dtProducto by Cidprodu01. If several products
                    ' match, the last one wins; if none match, Cproducto stays empty.
                    Dim query = From producto In dtProducto
                                Where producto.Field(Of Object)("Cidprodu01") = idProducto
                                Select New With {.Ccodigop01 = producto.Field(Of Object)("Ccodigop01")}

                    For Each p In query
                        dgvEmbarques.Rows(i).Cells("Cproducto").Value = p.Ccodigop01.ToString
                    Next

                    dgvEmbarques.Rows(i).Cells("Producto").Value = dtEmbarqueDetalle(j).Item("Cnombrep01").ToString
                    dgvEmbarques.Rows(i).Cells("Formaemp").Value = dtEmbarqueDetalle(j).Item("Formaemp").ToString
                    dgvEmbarques.Rows(i).Cells("PiezasEmp").Value = dtEmbarqueDetalle(j).Item("PiezasEmp").ToString
                    dgvEmbarques.Rows(i).Cells("ccantidad").Value = dtEmbarqueDetalle(j).Item("Cantidad").ToString
                    ' Smaquila 1 shows "C/M" and any other number shows "S/M". A non-numeric value
                    ' makes CDbl throw, the Catch stops the loop, and rows already added stay in
                    ' the grid.
                    If CDbl(dtEmbarqueDetalle(j).Item("Smaquila").ToString) = 1 Then ''SAEDOCU.SMAQUILA
                        dgvEmbarques.Rows(i).Cells("cmaquila").Value = "C/M"
                    Else
                        dgvEmbarques.Rows(i).Cells("cmaquila").Value = "S/M"
                    End If
                    dgvEmbarques.Rows(i).Cells("cobservaciones").Value = dtEmbarqueDetalle(j).Item("Observacio").ToString
                    dgvEmbarques.Rows(i).Cells("cliente").Value = dtEmbarqueDetalle(j).Item("idclien01").ToString

                    dgvEmbarques.Rows(i).Cells("cidproducto").Value = dtEmbarqueDetalle(j).Item("Cidprodu01").ToString
                    dgvEmbarques.Rows(i).Cells("Movorigen").Value = dtEmbarqueDetalle(j).Item("Movorigen").ToString
                    dgvEmbarques.Rows(i).Cells("TipoEmb").Value = dtEmbarqueDetalle(j).Item("TipoEmb").ToString
                    dgvEmbarques.Rows(i).Cells("Partida").Value = dtEmbarqueDetalle(j).Item("Partida").ToString

                    dgvEmbarques.Rows(i).Cells("maquila").Value = dtEmbarqueDetalle(j).Item("Smaquila").ToString
                    dgvEmbarques.Rows(i).Cells("FechaEmb").Value = dtEmbarqueDetalle(j).Item("cfechae").ToString

                    ' Every loaded row starts with Backorder set to "1".
                    dgvEmbarques.Rows(i).Cells("Backorder").Value = "1"

                    ' idemb and Identpar keep the stored line's identity on each grid row.
                    dgvEmbarques.Rows(i).Cells("cIdMov").Value = dtEmbarqueDetalle(j).Item("idemb").ToString
                    dgvEmbarques.Rows(i).Cells("cidPartida").Value = dtEmbarqueDetalle(j).Item("Identpar").ToString

                    dgvEmbarques.Rows(i).Cells("cidalmacen").Value = dtEmbarqueDetalle(j).Item("Cidalmacen").ToString
                    j += 1
                Next
                ' totalReg records the grid size after loading, including any rows that were
                ' already there.
                totalReg = dgvEmbarques.Rows.Count
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnVerEmbarques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerEmbarques.Click
        Dim sFolio As String
        Try
            Dim dato As Date = dtpEmbarques.Value
            ' FrmEmb02 receives the chosen date before it is shown.
            FrmEmb02.txtFecha.Text = dato
            ' AdminPAQ data takes a FoxPro-style strict date literal {^yyyy/MM/dd}; the other
            ' system takes a quoted 'yyyyMMdd' string.
            If sTipoSistema = "AdminPAQ" Then
                sFolio = IClsDevuelveDts.DevuelveBand("folio", "doc_embarque", "WHERE Fecha= {^" + dato.ToString("yyyy/MM/dd") + "}")
            Else
                sFolio = IClsDevuelveDts.DevuelveBand("folio", "doc_embarque", "WHERE Fecha= '" + dato.ToString("yyyyMMdd") + "'")
            End If

            ' A result of 0 means no shipment exists for that date, so the dialog is not opened.
            If sFolio = 0 Then
                Call IClsLlenaControl.Mensaje(LblInfo, picMsg, "No hay programaciones de embarques para esta fecha", CInt(MsgBoxStyle.Exclamation))
                picMsg.Focus()
                Exit Sub
            Else
                FrmEmb02.ShowDialog()
            End If

            ' If txtEstatus is still blank after the dialog, nothing is loaded and the screen mode
            ' is left unchanged.
            If txtEstatus.Text > "" Then
                ' Status 1 means the shipment is released: grb01 and grb02 are locked, but
                ' Agregar, Eliminar, Imprimir, Actualizar and Liberar stay on.
                If CDbl(txtEstatus.Text) = 1 Then
                    Call IClsLlenaControl.Mensaje(LblInfo, picMsg, "Solo se despliega para consulta, el embarque ya fue liberado", CInt(MsgBoxStyle.Critical))
                    picMsg.Focus()
                    grb01.Enabled = False
                    grb02.Enabled = False
                    grb03.Enabled = True
                    grb04.Enabled = True
                    grb05.Enabled = True
                    grb06.Enabled = True
                    Panel4.Enabled = True
                    Me.txtInstruccion.Enabled = True
                    ActivarDesactivar(True, True, False, True, True, True, True)
                Else
                    grb01.Enabled = True
                    grb02.Enabled = True
                    grb03.Enabled = True
                    grb04.Enabled = True
                    grb05.Enabled = True
                    grb06.Enabled = True
                    ' An unreleased shipment is fully editable with Agregar and Actualizar off;
                    ' clearing txtEstatus turns on F4 deletion in the grid.
                    ActivarDesactivar(False, True, True, True, True, False, True)
                    txtEstatus.Text = ""
                End If

                ' Clearing first keeps despliega, which appends, from duplicating rows.
                dgvEmbarques.Rows.Clear()
                Call despliega()
                ' operacion "modifica" marks that the grid now holds an existing folio, not a new
                ' one.
                operacion = "modifica"

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvEmbarques_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmbarques.CellDoubleClick

        ' A double-click on the header (row -1) does not delete.
        If e.RowIndex >= 0 Then

            Call elimina()
        End If
    End Sub

    Private Sub dgvEmbarques_CellContentClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEmbarques.CellContentClick

        Try
            If dgvEmbarques.RowCount > 0 Then
                ' Column 21 (Mover) is found by position, so reordering the grid columns changes
                ' which click toggles backorder. This runs on the cell's content click (the grid's
                ' Click comes before the box toggles) and commits the tick first, so the value read
                ' is the one the click left.
                If dgvEmbarques.CurrentCell.ColumnIndex = 21 Then
                    dgvEmbarques.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    If dgvEmbarques("dActivo", dgvEmbarques.CurrentRow.Index).Value = True Then
                        dgvEmbarques("Backorder", dgvEmbarques.CurrentRow.Index).Value = True
                        ' ContMov counts the ticked rows; it is only decremented while above zero,
                        ' so it never goes negative.
                        ContMov += 1
                    Else
                        If ContMov > 0 Then
                            dgvEmbarques("Backorder", dgvEmbarques.CurrentRow.Index).Value = False
                            ContMov -= 1
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgvEmbarques_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEmbarques.DoubleClick

    End Sub

    Private Sub dgvEmbarques_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvEmbarques.KeyUp
        ' With no status, F4 deletes through elimina. With a status, F8 reopens only the header:
        ' Agregar on, grb02 enabled, and grb03 to grb06 disabled.
        If txtEstatus.Text = "" Then
            If e.KeyCode = Keys.F4 Then 'Para Eliminar
                elimina()

            End If
        Else
            If e.KeyCode = Keys.F8 Then 'Para Activar controles
                grb02.Enabled = False
                ActivarDesactivar(True, False, False, False, False, False, False)
                ' The net result of the two assignments is that grb02 ends up enabled.
                grb02.Enabled = True
                grb03.Enabled = False
                grb04.Enabled = False
                grb05.Enabled = False
                grb06.Enabled = False
                dtpEmbarques.Focus()
                Me.txtInstruccion.Enabled = True
            End If

        End If

    End Sub

    Private Sub btnBuscar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar1.Click
        buscaCliente()
    End Sub

    ''' <summary>
    ''' Sets the shared GCampo1–3, Gtabla and GCondicion values for the generic search, choosing
    ''' AdminPAQ's mgw10002 columns or admclientes columns. In both cases only active customers of
    ''' type 1 are searched, and the condition ends in an open "and".
    ''' </summary>
    Private Sub buscaCliente()
        Try
            If sTipoSistema = "AdminPAQ" Then
                GCampo1 = "Ccodigoc01"
                GCampo2 = "Crazonso01"
                GCampo3 = "Cidclien01"
                Gtabla = "mgw10002"
                GCondicion = "WHERE Ctipocli01=1 AND Cestatus = 1 " & " and "
            Else
                GCampo1 = "Ccodigocliente"
                GCampo2 = "Crazonsocial"
                GCampo3 = "CidclienteProveedor"
                Gtabla = "admclientes"
                GCondicion = "WHERE Ctipocliente=1 AND Cestatus = 1 " & " and "
            End If
            Call IClsConfiguraControl.BuscaF3(txtCliente, 11, 2)
            ' The search form's code, description and identifier become the client code, name and
            ' idCliente.
            txtCliente.Text = FrmGen002_Busquedas.GCodigo
            txtDesCli.Text = FrmGen002_Busquedas.GDescripcion
            idCliente = FrmGen002_Busquedas.Gidentificador
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnBuscar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar2.Click
        ' Product search goes through buscaProducto.
        buscaProducto()
    End Sub
End Class
