' Partial form code that moves rows the user picks in three grids into the shared list
' OdbConnection.lstCapas. The layer grid and the series grid each have their own accept and cancel
' controls. The series grid keeps, for each row, an image cell in column 1 and a text flag of "0"
' or "1" in column 2. The click handler, the Space key handler and the select-all button change
' both cells together, and totalSel adds up column 3 for flagged rows. agregar2 turns each row of
' dgvCapas into a list entry with a partida number and calls agregar(2) for main products. Key
' handlers on the header text boxes open the concept, type, warehouse and product searches.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

#Region "listados"

    ''' <summary>
    ''' Adds list entries only when the movement type is "Salida" and sTipoCapa is "LOTES", and only
    ''' for rows whose CCANTIDAD is above zero. The loop stops at RowCount - 2, which leaves out the
    ''' grid's last row, the new-row placeholder when the grid allows adding rows. dsuma is only
    ''' shown in txtCant and is never changed, even though it is passed ByRef.
    ''' </summary>
    Private Sub llenarListaCapas(ByRef dsuma As Double)
        Dim sTipoCapas = OdbConnection.tipoMovimiento
        Dim sTipoCapa = Me.sTipoCapa
        If OdbConnection.tipoMovimiento = "Salida" And Me.sTipoCapa = "LOTES" Then
            For i As Integer = 0 To Me.dgvCapasDev.RowCount - 2
                If CDbl(dgvCapasDev.Item("CCANTIDAD", i).Value) > 0 Then
                    OdbConnection.lstCapas.Add(New OdbConnection.clsCapas With {
                            .sNumeroLote = dgvCapasDev.Item("LOTEPROD", i).Value,
                            .sFechaFabricacion = dgvCapasDev.Item("CFECHAFABRICACION", i).Value,
                            .sFechaCaducidad = dgvCapasDev.Item("CFECHACADUCIDAD", i).Value,
                            .dUnidades = dgvCapasDev.Item("CCANTIDAD", i).Value,
                            .sCodigoP = TxtProd.Text.Trim(),
                            .sCodigoA = TxtAlm.Text.Trim,
                            .iIdCapas = dgvCapasDev.Item("CIDCAPA", i).Value,
                            .sOrdProd = CmbOrdPro.Text.Trim,
                            .sFolioDoc = dgvCapasDev.Item("CFOLIO", i).Value
                    })
                End If
            Next
        End If
        ' The total from the caller is shown even when no row was added. For example, 12.5 with
        ' two unit decimals shows as "12.50".
        txtCant.Text = FormatNumber(dsuma, OdbConnection.iDecimalesUnidades)
        ' Nonzero integers convert to True, so the panel stays visible and the header, the detail
        ' group and the menu are enabled again.
        pnlMovCapasDev.Visible = 1
        grbDetalle.Enabled = 1
        grbEncabezado.Enabled = 1
        tstMenu.Enabled = 1
    End Sub
    ''' <summary>
    ''' Each flagged row counts as one unit, whatever its column 3 holds. Rows are added to lstCapas
    ''' only for "Salida", but the count grows for every flagged row. For example, three flagged
    ''' rows put "3" in txtCant, formatted with the unit decimals.
    ''' </summary>
    Private Sub llenarListaSerie()
        Dim iCant As Integer = 0
        For i As Integer = 0 To Me.dgvSeriesDev.RowCount - 2
            If dgvSeriesDev.Item("SELECCION", i).Value = "1" Then
                If OdbConnection.tipoMovimiento = "Salida" Then
                    OdbConnection.lstCapas.Add(New OdbConnection.clsCapas With {.sPedimento = dgvSeriesDev.Item("Pedimento", i).Value,
                                                                                .sCodigoP = TxtProd.Text.Trim(),
                                                                                .sCodigoA = TxtAlm.Text.Trim(),
                                                                                .sOrdProd = CmbOrdPro.Text.Trim(),
                                                                                .iIdCapas = dgvSeriesDev.Item("cidcapa", i).Value,
                                                                                .sCostoCapa = dgvSeriesDev.Item("Costo", i).Value,
                                                                                .dUnidades = 1,
                                                                                .sFolioDoc = dgvSeriesDev.Item("Folio", i).Value})
                End If

                iCant += 1
            End If
        Next
        ' When nothing is flagged, a message is shown and txtCant keeps its earlier value.
        If iCant = 0 Then
            MsgBox("No existen series para agregar", MsgBoxStyle.OkOnly)
        Else
            Me.txtCant.Text = FormatNumber(iCant, OdbConnection.iDecimalesUnidades)
        End If
        pnlSeriesDev.Visible = 1
        TextBox1.Text = 0
        grbDetalle.Enabled = 1
        grbEncabezado.Enabled = 1
        ' The menu strip is left disabled here, while the cancel button turns it back on.
        tstMenu.Enabled = 0
    End Sub

    ''' <summary>
    ''' Closes the series panel without touching lstCapas, resets the counter box and enables the
    ''' form again.
    ''' </summary>
    Private Sub tsbCancelarSerieDev_Click(sender As Object, e As EventArgs) Handles tsbCancelarSerieDev.Click
        pnlSeriesDev.Visible = 0
        TextBox1.Text = 0
        grbDetalle.Enabled = 1
        grbEncabezado.Enabled = 1
        tstMenu.Enabled = 1
    End Sub

    ''' <summary>
    ''' Only column 1, the image cell, toggles a row. The image and the "0"/"1" flag in column 2 are
    ''' swapped together so they never disagree. The total is then worked out again.
    ''' </summary>
    Private Sub dgvSeriesDev_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSeriesDev.CellContentClick
        If e.ColumnIndex = 1 Then
            If Me.dgvSeriesDev.CurrentRow.Cells.Item(2).Value = "0" Then
                Me.dgvSeriesDev.CurrentRow.Cells.Item(1).Value = My.Resources.si
                Me.dgvSeriesDev.CurrentRow.Cells.Item(2).Value = "1"
            Else
                Me.dgvSeriesDev.CurrentRow.Cells.Item(1).Value = My.Resources.nada
                Me.dgvSeriesDev.CurrentRow.Cells.Item(2).Value = "0"
            End If
            totalSel()
        End If
    End Sub
    ''' <summary>
    ''' Adds column 3 of every row flagged "1", leaving out the placeholder row. For example,
    ''' flagged rows holding 1 and 4 give 5. CInt throws on a value that is not numeric.
    ''' </summary>
    Private Sub totalSel()
        Dim iCant As Integer = 0
        For i As Integer = 0 To Me.dgvSeriesDev.RowCount - 2
            If Me.dgvSeriesDev.Item(2, i).Value = "1" Then
                iCant = iCant + CInt(Me.dgvSeriesDev.Item(3, i).Value)
            End If
        Next
        Me.txtCantidadSerie.Text = iCant
    End Sub
    ''' <summary>
    ''' Space toggles a row only when the current cell is in column 1. The total is worked out again
    ''' on every Space press, in any column.
    ''' </summary>
    Private Sub dgvSeriesDev_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSeriesDev.KeyDown
        If e.KeyCode = Keys.Space Then
            If Me.dgvSeriesDev.CurrentCell.ColumnIndex = 1 Then
                If Me.dgvSeriesDev.CurrentRow.Cells.Item(2).Value = "0" Then
                    Me.dgvSeriesDev.CurrentRow.Cells.Item(1).Value = My.Resources.si
                    Me.dgvSeriesDev.CurrentRow.Cells.Item(2).Value = "1"
                Else
                    Me.dgvSeriesDev.CurrentRow.Cells.Item(1).Value = My.Resources.nada
                    Me.dgvSeriesDev.CurrentRow.Cells.Item(2).Value = "0"
                End If
            End If
            totalSel()
        End If
    End Sub
    ''' <summary>
    ''' Flags the first N rows, where N is the smaller of txtCantProd and txtExis. With 10 and 6,
    ''' rows 0 to 5 are flagged. Rows flagged earlier are not cleared, so the total shown counts
    ''' only these N rows.
    ''' </summary>
    Private Sub btnSelecTodo_Click(sender As Object, e As EventArgs) Handles btnSelecTodo.Click
        Try
            Dim iCantSer As Integer = 0
            Dim Cant As Integer = Me.txtCantProd.Text
            Dim Exis As Integer = Me.txtExis.Text
            If Cant > Exis Then
                Cant = Exis
            End If
            ' If N is larger than the number of rows, Item throws. The Catch then shows the
            ' message, the rows already flagged stay flagged and txtCantidadSerie is not updated.
            ' Text that is not a whole number fails the same way at the conversions above.
            For i As Integer = 0 To Cant - 1
                Me.dgvSeriesDev.Item(1, i).Value = My.Resources.si
                Me.dgvSeriesDev.Item(2, i).Value = "1"
                iCantSer = iCantSer + CInt(Me.dgvSeriesDev.Item(3, i).Value)
            Next
            Me.txtCantidadSerie.Text = iCantSer
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tsbAceptarSerieDev_Click(sender As Object, e As EventArgs) Handles tsbAceptarSerieDev.Click
        ' A count of one means only the new-row placeholder is present, so there is no data row.
        If Me.dgvSeriesDev.RowCount = 1 Then
            MsgBox("No hay elementos para agregar", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        llenarListaSerie()
    End Sub

    Private Sub txtCodConcep_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodConcep.KeyDown
        ' 96 to 105 are the numeric keypad digits.
        If (e.KeyCode = Keys.F2) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Then
            buscaConcepto()
        End If
    End Sub
    Private Sub TxtTipo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtTipo.KeyDown
        ' 48 to 57 are the top-row digits. The current text is stored first so the
        ' type search can use it.
        If (e.KeyCode = Keys.F1) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Then
            sTextoF3 = TxtTipo.Text
            buscaTipo()
        End If
    End Sub
    Private Sub TxtAlm_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtAlm.KeyDown
        ' 65 to 90 are the letter keys.
        If (e.KeyCode = Keys.F3) Or (e.KeyValue >= 65 And e.KeyValue <= 90) Then
            buscaAlmacen()
        End If
    End Sub
    Private Sub TxtProd_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtProd.KeyDown
        ' In the Keys enumeration, 97 to 122 runs from NumPad1 to F11, so function keys F1 to F11
        ' also open the product search, as F4 does.
        If (e.KeyCode = Keys.F4) Or (e.KeyValue >= 97 And e.KeyValue <= 122) Then
            btnProd_Click(sender, e)
        End If
    End Sub
    Private Sub txtCodConcep_TextChanged(sender As Object, e As EventArgs) Handles txtCodConcep.TextChanged
    End Sub
    Private Sub TxtTipo_TextChanged(sender As Object, e As EventArgs) Handles TxtTipo.TextChanged
    End Sub
#End Region

    ''' <summary>
    ''' A failure at any row stops the loop. Entries already added stay in lstCapas, and dgvCapas is
    ''' not cleared.
    ''' </summary>
    Private Sub agregar2()
        Try
            ' For subproducts, partidas start at (row count + 1) * 10 and go up by 1. With 4 rows
            ' in DgvEntradas that gives 50, 51, 52.
            Dim icReglon As Integer = (DgvEntradas.Rows.Count + 1) * 10
            Dim sNumLote As String
            For iRen As Integer = 0 To Me.dgvCapas.Rows.Count - 1
                If bSubProd = 0 Then
                    ' For the main product, txtCant takes each row's quantity in turn.
                    txtCant.Text = dgvCapas(C05.Index, iRen).Value
                End If

                pnlMovCapas.Visible = 0
                grbDetalle.Enabled = 1
                grbEncabezado.Enabled = 1
                tstMenu.Enabled = 1

                ' The warehouse always comes from the first row, not from row iRen. Its code is
                ' looked up by name: single quotes are doubled for the SQL literal, and & "" turns
                ' Nothing into an empty string. The table depends on the system type.
                mktAlmacen.Text = UCase(dgvCapas(C04.Index, 0).Value)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    TxtAlm.Text = iclsDevuelveDts.DevuelveValor("ccodigoa01", "mgw10003", "Where cnombrea01='" & Replace(dgvCapas(C04.Index, 0).Value & "", "'", "''") & "'", "S").Trim
                Else
                    TxtAlm.Text = iclsDevuelveDts.DevuelveValor("CCODIGOALMACEN", "admAlmacenes", "Where CNOMBREALMACEN='" & Replace(dgvCapas(C04.Index, 0).Value & "", "'", "''") & "'", "S").Trim
                End If

                Dim sCodProd As String
                If bSubProd = 0 Then
                    sCodProd = TxtProd.Text
                Else
                    sCodProd = dgvSubProd(1, iRenSub).Value
                End If
                If bSubProd = 0 Then
                    ' For the main product, the partida is worked out again for every row from the
                    ' current row count of DgvEntradas. With 4 rows the first row gets 500.
                    icReglon = (DgvEntradas.Rows.Count + 1) * 100
                End If
                ' The configuration text is converted to Boolean. Text that does not convert
                ' throws, and the Catch handles it.
                Dim bValidLts As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim

                If bValidLts Then
                    ' The lot is stored as three values separated by commas. When validation is
                    ' off, C01 is repeated and the third part is empty, for example "L1,L1,".
                    sNumLote = dgvCapas(C01.Index, iRen).Value & "," & dgvCapas(cLoteProd.Index, iRen).Value & "," & dgvCapas(cLoteComer.Index, iRen).Value
                Else
                    sNumLote = dgvCapas(C01.Index, iRen).Value & "," & dgvCapas(C01.Index, iRen).Value & "," & ""
                End If

                ' iIdCapas is 0 for these entries, while the devolution paths copy the grid's
                ' CIDCAPA.
                OdbConnection.lstCapas.Add(New OdbConnection.clsCapas With {
                .sNumeroLote = sNumLote,
                .sFechaFabricacion = dgvCapas(C02.Index, iRen).Value,
                .sFechaCaducidad = dgvCapas(C03.Index, iRen).Value,
                .dUnidades = dgvCapas(C05.Index, iRen).Value,
                .sCodigoP = sCodProd,
                .sCodigoA = TxtAlm.Text,
                .iIdCapas = 0,
                .sOrdProd = Me.CmbOrdPro.Text.Trim,
                .iPartida = icReglon
            })
                'Aqui manda el registro
                If bSubProd = 0 Then
                    agregar(2)
                    sProces = txtDescrip.Text
                    icReglon = icReglon + 10
                Else
                    icReglon = icReglon + 1
                End If
            Next
            If bSubProd = 0 Then
                If pnlSubProd.Visible = True Then
                    limpiaCampos()
                End If
            End If
            ' The grid is emptied and the subproduct mode is reset only after every row has been
            ' processed.
            dgvCapas.Rows.Clear()
            If pnlSubProd.Enabled = True Then
                pnlSubProd.Enabled = 0
            End If
            bSubProd = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnSeguimiento_Click(sender As Object, e As EventArgs) Handles btnSeguimiento.Click
        ' Any text that is not empty compares greater than "".
        If Me.CmbOrdPro.Text > "" Then
            seguimiento(btnSeguimiento, "General")
        Else
            MsgBox("Debes elegir una orden de producción")
        End If
    End Sub
    ''' <summary>
    ''' Applies only when iColum is 5. It lets through digits, Backspace and a period and blocks
    ''' every other character. It does not stop a second period. It has no Handles clause, so it
    ''' acts only where it is attached to a KeyPress event.
    ''' </summary>
    Private Sub Valid(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Dim iCaracter As Char = e.KeyChar
        If iColum = 5 Then
            If Char.IsDigit(iCaracter) Or iCaracter = ControlChars.Back Or iCaracter = "." Then
                e.Handled = 0
            Else
                e.Handled = 1
            End If
        End If
    End Sub
    Private Sub dtpfechaMov_ValueChanged(sender As Object, e As EventArgs) Handles dtpfechaMov.ValueChanged
        ' Mirrors the date picker as a short date in the current culture's format.
        TxtFecha.Text = FormatDateTime(dtpfechaMov.Value, DateFormat.ShortDate)
    End Sub
    Private Sub txtCanSerie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCanSerie.KeyPress
        iclsLlenaControl.numeros(e, txtCanSerie, 2, 3)
    End Sub

    ''' <summary>
    ''' Collapses the follow-up panel and resets the toggle text to "&gt;&gt;".
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        btnSeguimiento.Text = ">>"
        pnlSeguimiento.Visible = 0
    End Sub

    Private Sub dgvSubProd_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubProd.CellContentClick

    End Sub

    Private Sub DgvCapasDev_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapasDev.CellContentClick

    End Sub

    Private Sub ToolStrip5_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip5.ItemClicked

    End Sub

    Private Sub dgvCapas_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapas.CellEndEdit
        ' After an edit in column 5, a numeric value is reformatted to the unit decimals, so "3"
        ' with two decimals becomes "3.00". Text that is not numeric stays as typed.
        If e.ColumnIndex = 5 Then
            If IsNumeric(dgvCapas(e.ColumnIndex, e.RowIndex).Value) Then dgvCapas(e.ColumnIndex, e.RowIndex).Value = FormatNumber(dgvCapas(e.ColumnIndex, e.RowIndex).Value, OdbConnection.iDecimalesUnidades)
        End If
    End Sub

    Private Sub TxtTipo_MouseLeave(sender As Object, e As EventArgs) Handles TxtTipo.MouseLeave

    End Sub
End Class
