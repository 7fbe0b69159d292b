' Checks the rows typed into dgvCapas (lot, quantity and dd/mm/yyyy manufacture and expiry dates)
' and, depending on configuration rows in tblconfiguraciontk, either requires the total to equal
' txtCantRes or compares it with txtCantProd, asking for password authorization when the total is
' larger, before calling agregar2. It also takes the document series from the selected order, runs
' a concept search through shared G* fields, and manages pnlMovCapasDev. That panel can be dragged
' with the mouse; its return quantities are capped per row by CEXISTENCIA and summed for
' llenarListaCapas. Dragging uses the dragging, posicionX and posicionY fields, which only the
' three mouse handlers share.
#Region "Imports"

Imports System.ComponentModel

#End Region

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Menu Principal"

    ''' <summary>
    ''' Every check exits without adding on the first failure, so agregar2 runs only after all rows
    ''' pass; any conversion error, such as text in cLoteProd, ends in the Catch and is shown as a
    ''' message.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

#Region "Validación de Capas"
        Try
            Dim dcantidadCapa As Double = 0
            For i As Integer = 0 To dgvCapas.Rows.Count - 1
                ' The ident 67 / ctipodoc 102 setting is read again on every row; when it is true
                ' a row also needs a non-empty C01 cell, otherwise only a positive cLoteProd.
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim = True Then
                    If dgvCapas.Item(C01.Index, i).Value <> "" And dgvCapas.Item(cLoteProd.Index, i).Value > 0 Then
                        dcantidadCapa += CDbl(dgvCapas.Item(cLoteProd.Index, i).Value)
                    Else
                        ' The row is reported as i + 1, so the first grid row is shown as 1.
                        MsgBox("debe de tener lote y/o cantidad mayor a cero, en la celda: " & i + 1)
                        Exit Sub
                    End If
                Else
                    If dgvCapas.Item(cLoteProd.Index, i).Value > 0 Then
                        dcantidadCapa += CDbl(dgvCapas.Item(cLoteProd.Index, i).Value)
                    Else
                        MsgBox("La cantidad debe ser mayor a cero, en la celda: " & i + 1)
                        Exit Sub
                    End If
                End If
                If dgvCapas.Item(cFechaCaducidad.Index, i).Value = "" Then
                    MsgBox("Debe de existir la fecha de caducidad, en la celda: " & i + 1)
                    Exit Sub
                End If
                If dgvCapas.Item(C02.Index, i).Value = "" Then
                    MsgBox("Debe de existir la fecha de fabricación en la celda: " & i + 1)
                    Exit Sub
                End If
                Dim cFechas As String = dgvCapas.Item(cFechaCaducidad.Index, i).Value
                ' The manufacture date must contain "/", be at least 10 characters long, have a
                ' month (characters 3-4) no greater than 12 and a day (characters 0-1) within
                ' DaysInMonth of the year in characters 6-9. For example, "31/04/2024" fails
                ' because April has 30 days, while "29/02/2024" passes. A month of "00" passes the
                ' >12 test but makes DaysInMonth throw, which ends in the Catch.
                If dgvCapas.Item(C02.Index, i).Value.ToString.Contains("/") Then
                    If dgvCapas.Item(C02.Index, i).Value.ToString.Length < 10 Then
                        MsgBox("Error en el formato de fecha fabricación dd/mm/yyyy", vbCritical)
                        Exit Sub
                    End If

                    If CInt(dgvCapas.Item(C02.Index, i).Value.ToString.Substring(3, 2)) > 12 Then
                        MsgBox("Error en el formato de fecha fabricación dd/mm/yyyy", vbCritical)
                        Exit Sub
                    End If
                    If CInt(dgvCapas.Item(C02.Index, i).Value.ToString.Substring(0, 2)) > DateTime.DaysInMonth(dgvCapas.Item(C02.Index, i).Value.ToString.Substring(6, 4), dgvCapas.Item(C02.Index, i).Value.ToString.Substring(3, 2)) Then
                        MsgBox("Error en el formato de fecha fabricación dd/mm/yyyy", vbCritical)
                        Exit Sub
                    End If
                Else
                    MsgBox("Error en el formato de fecha fabricación dd/mm/yyyy", vbCritical)
                    Exit Sub
                End If
                ' The expiry date goes through the same steps as the manufacture date above.
                If dgvCapas.Item(cFechaCaducidad.Index, i).Value.ToString.Contains("/") Then
                    If dgvCapas.Item(cFechaCaducidad.Index, i).Value.ToString.Length < 10 Then
                        MsgBox("Error en el formato de fecha caducidad dd/mm/yyyy", vbCritical)
                        Exit Sub
                    End If

                    If CInt(dgvCapas.Item(cFechaCaducidad.Index, i).Value.ToString.Substring(3, 2)) > 12 Then
                        MsgBox("Error en el formato de fecha caducidad dd/mm/yyyy", vbCritical)
                        Exit Sub
                    End If
                    If CInt(dgvCapas.Item(cFechaCaducidad.Index, i).Value.ToString.Substring(0, 2)) > DateTime.DaysInMonth(dgvCapas.Item(cFechaCaducidad.Index, i).Value.ToString.Substring(6, 4), dgvCapas.Item(cFechaCaducidad.Index, i).Value.ToString.Substring(3, 2)) Then
                        MsgBox("Error en el formato de fecha caducidad dd/mm/yyyy", vbCritical)
                        Exit Sub
                    End If
                Else
                    MsgBox("Error en el formato de fecha caducidad dd/mm/yyyy", vbCritical)
                    Exit Sub
                End If
            Next
            'MODIFICADO PARA UN CLIENTE, DESARROLLO INTERNO, NO APLICA PARA OTROS CLIENTES*******************
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 67 and ctipodoc = 102", "S") = True Then
                ' With ident 67 active, only the first row's cLoteProd is checked again here; on
                ' success the message area is cleared with an empty text.
                If dgvCapas.Item(cLoteProd.Index, 0).Value Is Nothing Or dgvCapas.Item(cLoteProd.Index, 0).Value = "" Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Debe introducir al menos el lote productivo", 5)
                    PicMsg.Focus()
                    Exit Sub
                Else
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "", 0)
                    PicMsg.Focus()
                End If
            End If
#End Region

            ' When ident 47 is active, the summed layers must match txtCantRes exactly. VB
            ' converts the text for the comparison, so 10 against "10.00" matches, and an empty
            ' box throws into the Catch.
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S") = True Then
                If dcantidadCapa <> txtCantRes.Text Then
                    MsgBox("No se permite capturar un valor diferente a: " & FormatNumber(txtCantRes.Text, iDecimalesUnidades, , , TriState.True), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Else
                ' Otherwise there are three outcomes: a zero total only shows a message, a total
                ' above txtCantProd goes through authorization or the sub-product path, and
                ' anything up to txtCantProd is added directly.
                If dcantidadCapa = 0 Then
                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "La cantidad no puede ser cero", 4)
                    PicMsg.Focus()
                ElseIf dcantidadCapa > txtCantProd.Text Then
                    ' For a main product, an excess needs a password. AutorizaProceso returning 1
                    ' adds the layers, 2 means no privileges, and any other value means a wrong
                    ' password.
                    If bSubProd = False Then
                        Dim sIdProdHijo As String
                        Dim iAutoriza As Integer
                        If sTipoSistema = "AdminPAQ" Then

                        Else
                            sIdProdHijo = iclsDevuelveDts.DevuelveValor("idprodhijo", "subproducto SP inner join admProductos M05 on SP.idprodhijo=M05.CIDPRODUCTO", "", "S")
                        End If
                        If sTipoSistema = "AdminPAQ" Then
                            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 67 and ctipodoc = 102", "S") = False Then
                                ' On AdminPAQ with ident 67 off, the entry is refused when
                                ' mgw10025 returns, for the selected order text, the same value
                                ' that is in the first row's C01 cell. Single quotes are doubled
                                ' so the text stays one SQL literal.
                                If iclsDevuelveDts.DevuelveValor("Cnumerol01", "mgw10025", "WHERE Cnumerol01 = '" & Replace(CmbOrdPro.Text, "'", "''") & "'", "S") = dgvCapas.Item(C01.Index, 0).Value Then
                                    MsgBox("Solo se permite una entrega por lote operativo", vbCritical)
                                    Exit Sub
                                End If
                            End If
                        End If
                        If sTipoSistema = "AdminPAQ" Then
                            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 67 and ctipodoc = 102", "S") Then
                                ' On AdminPAQ with ident 67 on, the same lookup uses the first
                                ' row's lot, so an existing lot number blocks a second partial
                                ' delivery.
                                If iclsDevuelveDts.DevuelveValor("Cnumerol01", "mgw10025", "WHERE Cnumerol01 = '" & Replace("" & dgvCapas.Item(cLoteProd.Index, 0).Value, "'", "''") & "'", "I") = dgvCapas.Item(cLoteProd.Index, 0).Value Then
                                    MsgBox("No se permiten entregas parciales con el mismo número de lote", vbCritical)
                                    Exit Sub
                                End If
                            End If
                        End If
                        iAutoriza = iclsLlenaControl.AutorizaProceso(txtPwd.Text, 1)
                        If iAutoriza = 1 Then
                            agregar2()
                        ElseIf iAutoriza = 2 Then
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación", 4)
                            PicMsg.Focus()
                        Else
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta", 5)
                            PicMsg.Focus()
                        End If
                        ' The password box is emptied after every attempt, whether it succeeded or
                        ' not.
                        txtPwd.Text = ""
                    Else
                        If bSubProd = True Then
                            ' For a sub-product, the excess total is written to row iRenSub of
                            ' dgvSubProd, in the column named like txtCantProd, before adding.
                            dgvSubProd.Item(txtCantProd.Name, iRenSub).Value = FormatNumber(dcantidadCapa, iDecimalesUnidades, , TriState.False, TriState.True)
                        End If


                        agregar2()
                    End If
                ElseIf dcantidadCapa <= txtCantProd.Text Then

                    If bSubProd = True Then
                        ' Within the limit, a sub-product's total goes instead to the dgvSubProd
                        ' column named like txtCantRes.
                        dgvSubProd.Item(txtCantRes.Name, iRenSub).Value = FormatNumber(dcantidadCapa, iDecimalesUnidades, TriState.True, , TriState.False)
                    End If
                    agregar2()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CmbOrdPro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOrdPro.SelectedIndexChanged
        'Valida la terminación de número de documento

        Dim sNumDoc As String = CmbOrdPro.Text
        If sNumDoc.Contains("_") Then
            ' The series is whatever follows the first underscore. For example, "OP15_B" gives
            ' "B", and "OP15_" gives an empty series.
            txtSerieDoc.Text = sNumDoc.Substring(sNumDoc.IndexOf("_") + 1)
        Else
            txtSerieDoc.Text = ""
        End If


    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub CmbOrdPro_Click(sender As Object, e As EventArgs)
        If TxtTipo.Text = "" Then
            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Debes elegir el tipo de movimiento")
            PicMsg.Focus()
            CmbOrdPro.Text = ""
        End If
    End Sub
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        buscaConcepto()
    End Sub
    ''' <summary>
    ''' The G* fields and the WHERE prefix are chosen by sTipoSistema before BuscaF3 runs, and the
    ''' chosen code, description and identifier are read back from FrmGen002_Busquedas afterwards.
    ''' sTextoF3 carries the current code only for the duration of the search.
    ''' </summary>
    Private Sub buscaConcepto()
        If sTipoSistema = "AdminPAQ" Then
            GCampo1 = "ccodigoc01"
            GCampo2 = "cnombrec01"
            GCampo3 = "cidconce01"
            Gtabla = "mgw10006"
            GCondicion = "WHERE ciddocum01=2 and "
        Else
            GCampo1 = "CCODIGOCONCEPTO"
            GCampo2 = "CNOMBRECONCEPTO"
            GCampo3 = "CIDCONCEPTODOCUMENTO"
            Gtabla = "admConceptos"
            GCondicion = "where CIDDOCUMENTODE=2 and "
        End If
        sTextoF3 = txtCodConcep.Text
        iclsConfiguraControl.BuscaF3(txtCodConcep, 0, 1)
        sTextoF3 = ""
        txtCodConcep.Text = FrmGen002_Busquedas.GCodigo
        txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion
        sIdConcep = FrmGen002_Busquedas.Gidentificador
        ' The background load starts only when the search returned a code; RunWorkerAsync throws
        ' if the worker is still busy.
        If txtCodConcep.Text <> "" Then
            bgwMovimientos.RunWorkerAsync()
        End If
    End Sub
    Private Sub ToolStripButton4_Click_2(sender As Object, e As EventArgs)
    End Sub


#End Region

    Private Sub dgvCapas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapas.CellContentClick
    End Sub

#Region "Devoluciones"

    ''' <summary>
    ''' Cancelling hides the panel, re-enables the header, the detail and the menu, and discards
    ''' every typed return row.
    ''' </summary>
    Private Sub tsbCancelarDev_Click(sender As Object, e As EventArgs) Handles tsbCancelarDev.Click
        pnlMovCapasDev.Visible = False
        grbDetalle.Enabled = True
        grbEncabezado.Enabled = True
        tstMenu.Enabled = True
        dgvCapasDev.Rows.Clear()
        limpiaCampos()
    End Sub

#Region "Mover pnlMovCapasDev"

    Private Sub pnlMovCapasDev_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlMovCapasDev.MouseMove
        Me.Cursor = Cursors.Arrow
        'realizamos esto solo cuando la variable drag se encuentre verdadera
        If dragging Then
            'actualizamos la posicion del panel con la posicion del mouse
            pnlMovCapasDev.Location = New Point((pnlMovCapasDev.Location.X + e.X) - Me.posicionX, (pnlMovCapasDev.Location.Y + e.Y) - Me.posicionY)

            'actualizamos el formulario
            Me.Refresh()
        End If
    End Sub

    Private Sub pnlMovCapasDev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlMovCapasDev.MouseDown
        'permitimos mover el panel
        Me.dragging = True

        'Debemos guardar la posicion del mouse para saber desde donde comienza a moverse
        Me.posicionX = e.X
        ' e.X and e.Y are relative to the panel, which is why MouseMove can add them to the
        ' panel's own location.
        Me.posicionY = e.Y
    End Sub

    Private Sub pnlMovCapasDev_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlMovCapasDev.MouseUp
        'prohibimos mover el panel
        Me.dragging = False
        ' Clearing dragging stops any further movement until the next MouseDown.
        Me.Cursor = Cursors.Default
    End Sub


#End Region

    ''' <summary>
    ''' Only edits in the CCANTIDAD column are checked. A quantity above CEXISTENCIA shows the limit
    ''' and resets the cell to a formatted zero; for example, typing 7 against an existence of 5
    ''' resets it to 0. Valid amounts are reformatted to iDecimalesUnidades decimals.
    ''' </summary>
    Private Sub dgvCapasDev_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCapasDev.CellEndEdit
        Dim dExistencia As Double = 0
        Dim dDevuelve As Double = 0
        Try
            If e.ColumnIndex = CCANTIDAD.Index Then
                dExistencia = Convert.ToDouble(dgvCapasDev.Item("CEXISTENCIA", e.RowIndex).Value)
                dDevuelve = Convert.ToDouble(dgvCapasDev.Item("CCANTIDAD", e.RowIndex).Value)
                If dDevuelve > dExistencia Then
                    MessageBox.Show("Puedes devolver hasta " & dExistencia & " unidades.", "Devoluciones", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dgvCapasDev.Item("CCANTIDAD", e.RowIndex).Value = FormatNumber(0, iDecimalesUnidades, TriState.False, TriState.False, TriState.False)
                Else
                    dgvCapasDev.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(dgvCapasDev.Item(e.ColumnIndex, e.RowIndex).Value, iDecimalesUnidades, , , TriState.True)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvCapasDev_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCapasDev.EditingControlShowing
        ' The handler is removed before it is added, because the grid reuses its editing control
        ' and each edit would otherwise attach Valid once more.
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    Private Sub dgvCapasDev_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvCapasDev.CellBeginEdit
        ' Records the column being edited in iColum, a form field, for use outside this handler.
        iColum = e.ColumnIndex
    End Sub

    Private Sub tsbAceptarDev_Click(sender As Object, e As EventArgs) Handles tsbAceptarDev.Click
        Try
            Dim dCantPieces As Double = 0
            If dgvCapasDev.RowCount = 0 Then
                MsgBox("No hay elemento que agregar", vbExclamation)
            Else
                ' Only positive CCANTIDAD values are summed, so negative entries do not reduce the
                ' total; an empty cell makes CDbl throw into the Catch.
                For a = 0 To dgvCapasDev.Rows.Count - 1
                    If CDbl(dgvCapasDev.Item("CCANTIDAD", a).Value) > 0 Then
                        dCantPieces = dCantPieces + CDbl(dgvCapasDev.Item("CCANTIDAD", a).Value)
                    End If
                Next
                If dCantPieces = 0 Then
                    MsgBox("La cantidad no debe ser 0", vbCritical)
                Else
                    ' The summed total of all returned pieces is passed to llenarListaCapas only
                    ' when it is non-zero.
                    llenarListaCapas(dCantPieces)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
