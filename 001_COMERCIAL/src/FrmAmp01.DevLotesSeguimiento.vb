' Handles the production-order screen's lot-return and follow-up panels: it checks and accepts the
' layer quantities typed for a component, lets the floating panels be dragged, and opens or closes
' the follow-up tree for a whole order or one component. The two draggable panels share the
' dragging flag and the posicionX/posicionY grab offset, so a drag starts on MouseDown, moves on
' MouseMove and ends on MouseUp of the same panel. Orders are matched in the database by a text
' key built from orden, folio, tipodoc and seriedoc, which must equal the text in CmbOrdPro.
Imports COMERCIAL.CLS_Consultas
Imports AdvancedDataGridView
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    'Variables para el movimiento de la pantalla de capas
    'Lista de sustitutos
    'Lista de id de movimientos

    Private Sub tsbAceptarDevLotes_Click(sender As Object, e As EventArgs) Handles tsbAceptarDevLotes.Click
        Try
            ' The sum is compared with the Cant column of the component row at iRenEnter, the row
            ' the returned layers belong to.
            Dim dTotal As Double = 0
            ' With no rows the handler leaves here, before tsbagregar is disabled.
            If dgvDevCapas.RowCount = 0 Then
                MsgBox("No hay elemento que agregar")
                Exit Sub
            End If
            For i As Integer = 0 To dgvDevCapas.Rows.Count - 1
                If dgvDevCapas("cantidadCapas", i).Value > 0 Then
                    ' This adds the quantity typed in the row (cantidadCapas).
                    ' Rows whose cantidadCapas is zero or negative are skipped.
                    dTotal += dgvDevCapas("cantidadCapas", i).Value
                End If
            Next
            ' A total above the required quantity is accepted when PnlAgregaMp is hidden. When it
            ' is shown, the total is accepted only if the bautor value of the current row's
            ' IdPlanea converts to False. A total at or below the requirement is accepted unless
            ' it is zero. For example, with Cant 10, rows of 4 and 7 give 11 and go to the bautor
            ' check, while rows of 4 and -2 give 4 and are accepted.
            If dTotal > DgvComponente("Cant", iRenEnter).Value Then
                If PnlAgregaMp.Visible = True Then
                    ' The trimmed text from DevuelveValor is compared with the Boolean False, so
                    ' the branch depends on how that text converts to a Boolean.
                    If iclsDevuelveDts.DevuelveValor("bautor", "planea_produccion", "WHERE ident=" & DgvComponente("IdPlanea", DgvComponente.CurrentRow.Index).Value, "S").Trim = False Then
                        llenarListaCapas(dTotal)
                    Else
                        MsgBox("La cantidad es mayor a lo requerido", vbExclamation)
                    End If
                Else
                    llenarListaCapas(dTotal)
                End If

            Else
                If dTotal = 0 Then
                    MsgBox("La cantidad no debe ser 0", vbInformation)
                Else
                    llenarListaCapas(dTotal)
                End If

            End If
            ' This runs whenever the grid had rows and no exception was raised, even when a
            ' message rejected the total.
            tsbagregar.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pnlDevLotes_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlDevLotes.MouseDown
        ' MouseDown stores where the panel was grabbed, relative to the panel, so MouseMove can
        ' shift it by the same offset.
        dragging = True
        posicionX = e.X
        posicionY = e.Y
    End Sub

    Private Sub pnlDevLotes_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlDevLotes.MouseMove
        Me.Cursor = Cursors.Arrow
        If dragging Then
            ' e.X and e.Y are relative to the panel, so the difference from the grab point is the
            ' displacement. Grabbing at (10,5) and moving to (15,8) shifts the panel by (5,3).
            pnlDevLotes.Location = New Point(pnlDevLotes.Location.X + e.X - posicionX, pnlDevLotes.Location.Y + e.Y - posicionY)
            Me.Refresh()
        End If
    End Sub

    Private Sub pnlDevLotes_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlDevLotes.MouseUp
        dragging = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvDevCapas_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvDevCapas.CurrentCellDirtyStateChanged

    End Sub

    Private Sub dgvCapas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvCapas.KeyPress

    End Sub

    Private Sub dgvCapas_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvCapas.KeyDown
        ' In Entrada mode the Delete key removes the current layer row after a Yes answer. In any
        ' other mode only F10 has an effect.
        If sMovimiento = "Entrada" Then
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Realmente deseas eliminar el registro seleccionado", vbYesNo) = vbYes Then
                    dgvCapas.Rows.Remove(dgvCapas.CurrentRow)
                End If
            End If
        Else
            If e.KeyCode = Keys.F10 Then
                If PnlAgregaMp.Visible = True Then
                    ' F10 works only while PnlAgregaMp is visible. It replaces the row's quantity
                    ' with the component's existencia when CantCompleta is not greater than the
                    ' quantity already typed.
                    If DgvComponente("CantCompleta", iRenEnter).Value <= dgvCapas("cantidadCapas", dgvCapas.CurrentRow.Index).Value Then
                        dgvCapas("cantidadCapas", dgvCapas.CurrentRow.Index).Value = DgvComponente("existencia", iRenEnter).Value
                    Else
                        MsgBox("La cantidad no debe ser mayor a las existencias", vbInformation)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TxtTipo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtTipo.KeyDown
        ' And binds tighter than Or, so the search opens on F3 or on any key value from 95 to 105,
        ' which covers the numeric keypad digits.
        If e.KeyCode = Keys.F3 Or e.KeyValue < 106 = True And e.KeyValue > 94 = True Then
            buscaTipo()
        End If
    End Sub
    Private Sub txtCodConcep_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodConcep.KeyDown
        ' F3 or any key value from 112 to 188 opens the concept search.
        If e.KeyCode = Keys.F3 Or e.KeyValue < 189 = True And e.KeyValue > 111 = True Then
            buscarConcepto()
        End If
    End Sub
    Private Sub TxtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCodigo.KeyDown
        ' F3 or the keypad operator keys (values 106 to 111) start the same search as the
        ' component button.
        If e.KeyCode = Keys.F3 Or e.KeyValue < 112 = True And e.KeyValue > 105 = True Then
            btnComponente_Click(sender, e)
        End If
    End Sub

    Private Sub btnPlanea_Click(sender As Object, e As EventArgs) Handles btnPlanea.Click
        If CmbOrdPro.Text <> "" Then
            Dim svalidachar As String

            ' Totals are set up only when configuration row ident 44 for document type 102 has a
            ' validar value that converts to False.
            If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim = False Then

                ' The separator before seriedoc must match the chosen text. For order 5, folio A,
                ' type OP and series X the key is 5A->OP_X, and with an empty series it is 5A->OP.
                If CmbOrdPro.Text.Contains("_") = True Then
                    svalidachar = "'_'"
                Else
                    svalidachar = "''"
                End If
                Dim sTotProd As String = iclsDevuelveDts.DevuelveValor("sum(totalprod)", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden))) +LTRIM(RTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+" & svalidachar & _
                                                                        "+RTRIM(LTRIM(seriedoc)) = '" & CmbOrdPro.Text.Replace("'", "''") & "'", "S")

                ' A NULL text is treated as zero, so CDbl can convert it.
                If sTotProd = "NULL" Then
                    sTotProd = "0"
                End If
                ' When no row of the order has a total yet, each row's totalprod is set to its
                ' cantidad.
                If CDbl(sTotProd) = 0 Then
                    With iclsDevuelveDts.DevuelveDTS("ident,cantidad", "planea_produccion", "WHERE LTRIM(STR(orden)) + RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+" & svalidachar & _
                                                                        "+RTRIM(LTRIM(seriedoc)) = '" & CmbOrdPro.Text.Replace("'", "''") & "'", 0).Tables(0)
                        For i As Integer = 0 To .Rows.Count - 1
                            'operacion 
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET totalprod=" & .Rows(i)("cantidad") & " WHERE ident=" & .Rows(i)("ident"))
                        Next
                    End With


                End If
            End If
            ' The follow-up panel toggles whether or not the totals were set up.
            seguimiento(btnPlanea, "General")
        Else
            MsgBox("Debes elegir una orden de producción", vbInformation)
        End If
    End Sub
    ''' <summary>
    ''' The button text stores the panel state: "&gt;&gt;" means closed, and a click opens the panel
    ''' and sets "&lt;&lt;". General mode lists the order's root rows (padre 0). Individual mode
    ''' filters further by the component code in TxtCodigo and by identif. Only the first returned
    ''' row becomes the root node at level 0.
    ''' </summary>
    Private Sub seguimiento(ByVal btnSegui As Button, sTipo As String)
        If btnSegui.Text = ">>" Then
            btnSegui.Text = "<<"
            Dim dt As DataTable
            If sTipo = "General" Then
                pnlSeguimiento.Location = New Point(20, 73)
            Else
                pnlSeguimiento.Location = New Point(1100, 148)
            End If
            pnlSeguimiento.Visible = True
            TreeGridView1.Nodes.Clear()
            If sTipo = "General" Then
                ' AdminPAQ uses the mgw10005 product table and IIF. It also limits general mode to
                ' sections 1 and 2 and returns a fixed subgrupo of 0. The other system uses
                ' admProductos and CASE.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dt = iclsDevuelveDts.DevuelveDTS("CCODIGOP01,mgw10005.CNOMBREP01,salida_act,ent_prod, 0 subgrupo", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.CIDPRODU01", "where IIF(SERIEDOC='' or SERIEDOC is NULL,LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and padre='0' and (seccion = 1 or seccion = 2)", 0).Tables(0)
                Else
                    dt = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,admProductos.CNOMBREPRODUCTO,salida_act,ent_prod, subgrupo", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "where case when SERIEDOC='' or SERIEDOC is NULL then LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else RTRIM(LTRIM(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and padre='0'", 0).Tables(0)
                End If

            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dt = iclsDevuelveDts.DevuelveDTS("CCODIGOP01,mgw10005.CNOMBREP01,salida_act,ent_prod,subgrupo", "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.CIDPRODU01", "where IIF(SERIEDOC='' or SERIEDOC is NULL,LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and ccodigop01='" & TxtCodigo.Text.Replace("'", "''") & "' and ident=" & identif, 0).Tables(0)
                Else
                    dt = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,admProductos.CNOMBREPRODUCTO,salida_act,ent_prod,subgrupo", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO", "where case when SERIEDOC='' or SERIEDOC is NULL then LTRIM(rtrim( str(orden,50)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc)) else RTRIM(LTRIM(str(orden)))+ RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) end = '" & CmbOrdPro.Text.Trim.Replace("'", "''") & "' and ccodigoproducto='" & TxtCodigo.Text.Replace("'", "''") & "' and ident=" & identif, 0).Tables(0)
                End If
            End If
            ' The row must have its five columns in this order: code, name, salida_act, ent_prod
            ' and subgrupo.
            AgregarNodo(0, dt(0)(0), dt(0)(1), dt(0)(2), dt(0)(3), sTipo, dt(0)(4))
        Else
            btnSegui.Text = ">>"
            pnlSeguimiento.Visible = False
        End If
    End Sub

    Private Sub pnlMovCapas_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlMovCapas.MouseMove
        Me.Cursor = Cursors.Arrow
        If dragging Then
            pnlMovCapas.Location = New Point(pnlMovCapas.Location.X + e.X - posicionX, pnlMovCapas.Location.Y + e.Y - posicionY)
            Me.Refresh()
        End If
    End Sub

    Private Sub pnlMovCapas_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlMovCapas.MouseDown
        dragging = True
        posicionX = e.X
        posicionY = e.Y
    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click

    End Sub

    Private Sub TreeGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles TreeGridView1.CellContentClick

    End Sub

    Private Sub btnPlanea2_Click(sender As Object, e As EventArgs) Handles btnPlanea2.Click
        ' Both an order and a component code are required, because individual mode filters by
        ' both.
        If CmbOrdPro.Text <> "" And TxtCodigo.Text <> "" Then
            seguimiento(btnPlanea2, "Individual")
        Else
            MsgBox("Debes elegir una orden de producción y el componente", vbInformation)
        End If
    End Sub

    Private Sub Button1_Click_4(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both toggle buttons are reset, so the next click on either one opens the panel again.
        btnPlanea.Text = ">>"
        btnPlanea2.Text = ">>"
        pnlSeguimiento.Visible = False
    End Sub

    Private Sub TxtTipo_TextChanged(sender As Object, e As EventArgs) Handles TxtTipo.TextChanged

    End Sub

    Private Sub CmbOrdPro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOrdPro.SelectedIndexChanged
        ' Clearing the grid and the two lists when the order changes keeps components from the
        ' previous order. The lists are cleared only when the grid has rows.
        If DgvComponente.Rows.Count > 0 Then
            DgvComponente.Rows.Clear()
            lSustitutos.Clear()
            lIdentMov.Clear()
        End If
    End Sub

    Private Sub pnlMovCapas_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlMovCapas.MouseUp
        dragging = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnOrdPro_Click(sender As Object, e As EventArgs) Handles btnOrdPro.Click
        Try
            txtDescComp.Clear()
            txtCant.Clear()
            txtUnidMed.Clear()
            txtDescComp.Clear()
            TxtCodigo.Clear()

            ' The search dialog's choice is read from FrmGen002_Busquedas.GCodigo. An empty value
            ' means nothing was chosen, and the order fields are left unchanged.
            IClsConfiguraControl.BuscaF3(txtOrdProd, TiposConfiguracion.Orden_Produccion, TiposSubTabla.Encab_Orden_Prod, dtOrdProd)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtOrdProd.Text = FrmGen002_Busquedas.GCodigo
                CmbOrdPro.Text = FrmGen002_Busquedas.GCodigo
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtMpCant_TextChanged(sender As Object, e As EventArgs) Handles txtMpCant.TextChanged

    End Sub

    Private Sub pnlDevLotes_Paint(sender As Object, e As PaintEventArgs) Handles pnlDevLotes.Paint

    End Sub

    Private Sub pnlSeries_Paint(sender As Object, e As PaintEventArgs) Handles pnlSeries.Paint

    End Sub

    Private Sub dtpFechaDev_LostFocus(sender As Object, e As EventArgs) Handles dtpFechaDev.LostFocus

    End Sub

    Private Sub dgvDevCapas_GotFocus(sender As Object, e As EventArgs) Handles dgvDevCapas.GotFocus

    End Sub
End Class
