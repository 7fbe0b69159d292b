' Part of the form that turns a raw material (code, warehouse, quantity) into rows of the
' DgvEntradas grid and handles accepting or cancelling the layer panel (pnlMovCapas). State is
' shared through OdbConnection.lstCapas: for products whose control value is 28, 12, 20 or 25,
' movExtra copies the matching layers into the grid and stamps each one's iPartida, so those
' layers must already be in the list. Cancelling removes every layer listed in dgvCapas from that
' list. Accepting totals the quantities in dgvCapas, checks the total against the DgvComponente
' row at iRenEnter, and passes it to llenarListaCapas.
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds grid rows for the material typed in txtCodMp, then shows PnlAgregaMp and clears the
    ''' capture fields with limpiaMp(False).
    ''' </summary>
    Private Sub movExtra()
        Dim sUnidMp As String
        Dim siVal As String
        Dim sAlmaMp As String
        'Se agrego esta condicion debido a que en el AdminPAQ para la primera version de AmPro el campo controlexistencia fue string 
        'migraron al numerico en 6.0.11.4, y la validacion de tipo dejaba de funcionar obviamente pues migra un numerico a la tabla actualizada de amdpaq 80002-80005 esto solo para el amdPAQ 
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' AdminPAQ keeps products, units and warehouses in the mgw100xx tables, so the lookup
            ' uses those names; any other sTipoSistema uses the adm* tables. Single quotes in the
            ' text are doubled so they stay inside the SQL literal.
            sUnidMp = iclsDevuelveDts.DevuelveValor _
                ("cabrevia01", "mgw10005 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad",
                 "WHERE ccodigop01='" & Replace(txtCodMp.Text, "'", "''") & "'", "S").Trim

            sAlmaMp = iclsDevuelveDts.DevuelveValor("cidalmacen", "MGW10003",
                                            "WHERE ccodigoa01='" & Replace(cmbAlmMp.Text.Trim, "'", "''") & "'", "S").Trim
        Else
            sUnidMp = iclsDevuelveDts.DevuelveValor _
                ("CABREVIATURA", "admProductos INNER JOIN admUnidadesMedidaPeso ON admProductos.CIDUNIDADBASE=admUnidadesMedidaPeso.cidunidad",
                 "WHERE CCODIGOPRODUCTO='" & Replace(txtCodMp.Text, "'", "''") & "'", "S").Trim

            sAlmaMp = iclsDevuelveDts.DevuelveValor("cidalmacen", "admAlmacenes",
                "WHERE CCODIGOALMACEN='" & Replace(cmbAlmMp.Text.Trim, "'", "''") & "'", "S").Trim
        End If
        'Verificar si el producto es controlado por numero de serie
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' The control value comes back as a string and is compared with numbers below, so VB
            ' converts it before each comparison.
            siVal = iclsDevuelveDts.DevuelveValor("ccontrol01", "mgw10005", "where ccodigop01='" & Replace(txtCodMp.Text, "'", "''") & "'", "I")

        Else
            siVal = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & Replace(txtCodMp.Text, "'", "''") & "'", "I")

        End If

        ' Each of the four control codes adds one grid row per layer whose product code and order
        ' match exactly. The layer's sOrdProd is upper-cased, but txtOrdProd.Text is not, so the
        ' match only succeeds when that text is already upper case.
        If siVal = 28 Then

            Dim dCostoCapa As Double = 0


            For i As Integer = 0 To OdbConnection.lstCapas.Count - 1 Step 1

                If OdbConnection.lstCapas(i).sCodigoP = txtCodMp.Text And UCase(OdbConnection.lstCapas(i).sOrdProd) = _
                txtOrdProd.Text Then
                    'dgv
                    DgvEntradas.Rows.Add(txtCodMp.Text, txtDesMp.Text, OdbConnection.lstCapas(i).dUnidades, "", CmbOrdPro.Text, TxtCodigo.Text, sUnidMp, cmbAlmMp.Text.Trim, "*", "N/A", sSerMov)
                    dCostoCapa = OdbConnection.lstCapas(i).sCostoCapa
                    ' Row count is read after the Add, so it includes the new row: a grid going
                    ' from 2 to 3 rows gives iPartida 30000.
                    OdbConnection.lstCapas(i).iPartida = DgvEntradas.Rows.Count * 10000
                End If
            Next
        ElseIf siVal = 12 Then

            Dim dCostoCapa As Double = 0
            For i As Integer = 0 To OdbConnection.lstCapas.Count - 1 Step 1
                If OdbConnection.lstCapas(i).sCodigoP = txtCodMp.Text And UCase(OdbConnection.lstCapas(i).sOrdProd) = _
                txtOrdProd.Text Then
                    'dgv
                    DgvEntradas.Rows.Add(txtCodMp.Text, txtDesMp.Text, OdbConnection.lstCapas(i).dUnidades, "", CmbOrdPro.Text, TxtCodigo.Text, sUnidMp, cmbAlmMp.Text.Trim, "*", "N/A", sSerMov)

                    dCostoCapa = OdbConnection.lstCapas(i).sCostoCapa
                    OdbConnection.lstCapas(i).iPartida = DgvEntradas.Rows.Count * 10000
                End If
            Next
        ElseIf siVal = (20) Then

            Dim dCostoCapa As Double = 0

            For i As Integer = 0 To OdbConnection.lstCapas.Count - 1 Step 1
                If OdbConnection.lstCapas(i).sCodigoP = txtCodMp.Text And UCase(OdbConnection.lstCapas(i).sOrdProd) = _
                txtOrdProd.Text Then
                    'dgv
                    DgvEntradas.Rows.Add(txtCodMp.Text, txtDesMp.Text, OdbConnection.lstCapas(i).dUnidades, "", CmbOrdPro.Text, TxtCodigo.Text, sUnidMp, cmbAlmMp.Text.Trim, "*", "N/A", sSerMov)
                    dCostoCapa = OdbConnection.lstCapas(i).sCostoCapa
                    OdbConnection.lstCapas(i).iPartida = DgvEntradas.Rows.Count * 10000
                End If
            Next

        ElseIf siVal = (25) Then

            Dim dCostoCapa As Double = 0
            For i As Integer = 0 To OdbConnection.lstCapas.Count - 1 Step 1
                If OdbConnection.lstCapas(i).sCodigoP = txtCodMp.Text And UCase(OdbConnection.lstCapas(i).sOrdProd) = _
                txtOrdProd.Text Then
                    'dgv
                    DgvEntradas.Rows.Add(txtCodMp.Text, txtDesMp.Text, OdbConnection.lstCapas(i).dUnidades, "", CmbOrdPro.Text, TxtCodigo.Text, sUnidMp, cmbAlmMp.Text.Trim, "*", "N/A", sSerMov)
                    dCostoCapa = OdbConnection.lstCapas(i).sCostoCapa
                    OdbConnection.lstCapas(i).iPartida = DgvEntradas.Rows.Count * 10000
                End If
            Next
        Else
            ' Other control values add a single row with the typed quantity, formatted to
            ' iDecimalesUnidades decimals with a leading zero and digit grouping.
            DgvEntradas.Rows.Add(txtCodMp.Text, txtDesMp.Text, FormatNumber(txtMpCant.Text, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True), "", CmbOrdPro.Text, TxtCodigo.Text, sUnidMp, cmbAlmMp.Text.Trim, "*", "N/A", sSerMov)

        End If
        PnlAgregaMp.Visible = True
        banAgregaMp = 0
        limpiaMp(False)
    End Sub

    ''' <summary>
    ''' Returns 0 when sCodProd matches column 0 of any DgvComponente row and 1 when it matches
    ''' none. An empty grid therefore gives 1.
    ''' </summary>
    Private Function bBuscaCodProd(ByRef sCodProd As String) As Byte

        Dim iIdPar As Byte = 1
        For i As Integer = 0 To DgvComponente.RowCount - 1
            If sCodProd = DgvComponente.Item(0, i).Value Then
                iIdPar = 0
                Exit For
            End If
        Next
        Return iIdPar
    End Function

    Private Sub txtMpCant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMpCant.KeyPress
        ' Keystrokes in the quantity box are filtered by ICLSLlenacontrol.numeros, which is given
        ' this box and 2.
        ICLSLlenacontrol.numeros(e, txtMpCant, 2)
    End Sub


    Private Sub DgvComponente_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvComponente.CellContentClick

    End Sub

    ''' <summary>
    ''' Cancel for the layer panel: it hides the panel, re-enables the detail, movement and menu
    ''' areas, and removes from lstCapas each layer whose id is in column 0 of dgvCapas. Any
    ''' exception is shown in a message box, not raised.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            pnlMovCapas.Visible = False
            grbDetalle.Enabled = True
            grbMovMp.Enabled = True
            tstMenu.Enabled = True
            For i As Integer = 0 To dgvCapas.Rows.Count - 1 Step 1
                Call cancelaCapas(dgvCapas.Item(0, i).Value)
            Next
            ' When the add panel is hidden, focus returns to row iRenEnter and column 6 gets
            ' poCostoCapa with iDecimal decimals and no digit grouping.
            If PnlAgregaMp.Visible = False Then
                DgvComponente.Rows(iRenEnter).Selected = True
                DgvComponente.CurrentCell = DgvComponente.Item(3, iRenEnter)
                DgvComponente.Item(6, iRenEnter).Value = FormatNumber(poCostoCapa, iDecimal, , , TriState.False)
                DgvComponente.EndEdit()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the first layer in lstCapas whose iIdCapas equals sidCapa. The index is found first
    ''' and the removal happens after the loop, so the For Each never runs over a list it has
    ''' changed. When no layer matches, nothing is removed. A non-numeric id makes CInt throw, and
    ''' the caller's Try catches it.
    ''' </summary>
    Private Sub cancelaCapas(ByVal sidCapa As String)
        Dim iIndex As Integer = 0
        Dim bEnc As Byte = 0
        For Each Capa As OdbConnection.clsCapas In OdbConnection.lstCapas
            If Capa.iIdCapas = CInt(sidCapa) Then
                bEnc = 1
                Exit For
            End If
            iIndex += 1
        Next
        If bEnc = 1 Then
            OdbConnection.lstCapas.RemoveAt(iIndex)
        End If
    End Sub

    'FUNCION PARA ENVIAR AGREGAR MP AL PEDIDO
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Accept for the layer panel: adds up the quantities chosen in dgvCapas and validates the
        ' total before llenarListaCapas receives it.
        Try

            Dim dCantAgregar As Double = 0
            If dgvCapas.RowCount = 0 Then
                MsgBox("No hay elemento que agregar", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' The loop stops at Count - 2, so the last grid row is not counted. Only rows whose
            ' column 3 is above 0 add their column 5. For example, rows (3=2,5=2), (3=0,5=4),
            ' (3=5,5=5) give a total of 7.
            For i As Integer = 0 To dgvCapas.Rows.Count - 2 Step 1
                If CDbl(dgvCapas.Item(3, i).Value) > 0 Then
                    dCantAgregar += CDbl(dgvCapas.Item(5, i).Value)
                End If
            Next
            ' When configuration 47 for document type 102 is set, the total must equal the
            ' Requerido value in column 2. A difference is allowed only when the planea_produccion
            ' row keyed by column 5 has a nonzero bautor.
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S") Then
                If dCantAgregar <> CDbl(DgvComponente.Item(2, iRenEnter).Value) Then
                    If iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "WHERE ident=" & DgvComponente.Item(5, iRenEnter).Value, "I") = 0 Then
                        MsgBox("No se permite capturar un valor diferente al que aparece en el campo Requerido", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If
            End If

            ' A total above column 1 is checked against bautor only while the add panel is
            ' visible. Here the key comes from column 5 of iRenEnter, as in the check above.
            ' With the panel hidden, the excess is accepted.
            If dCantAgregar > CDbl(DgvComponente.Item(1, iRenEnter).Value) Then
                If PnlAgregaMp.Visible = True Then
                    If iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "WHERE ident=" & CType(DgvComponente.Item(5, iRenEnter).Value, Integer), "B").Trim Then
                        Call llenarListaCapas(dCantAgregar)
                    Else
                        MsgBox("La cantidad es mayor a lo requerido", MsgBoxStyle.Exclamation)
                    End If
                Else
                    Call llenarListaCapas(dCantAgregar)

                End If

            Else
                ' A zero total is refused here. Any other total at or below column 1 is passed on.
                If dCantAgregar = 0 Then
                    MsgBox("La cantidad no debe ser 0", MsgBoxStyle.Information)
                Else
                    Call llenarListaCapas(dCantAgregar)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
