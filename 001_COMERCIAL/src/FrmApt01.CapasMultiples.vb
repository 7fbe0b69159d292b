' Manages a grid of layers on a form: each row holds a serial number, lot parts, fabrication and
' expiry dates, and a selection flag in column 7. Rows are filled one at a time through a serial
' search, in bulk from a start serial and a count, or marked by clicking cells. Confirming turns
' each flagged row into a one-unit layer appended to lstCapas. It checks the total against the
' required quantity when setting 47 asks for it, then closes the panel and passes the total on to
' the product line or the selected sub-product row. Configuration setting 67 decides which lot
' fields are used.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton14_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton14.Click
        Dim lote As String
        Dim partida As Integer
        Dim cantidad As Integer
        ' Every layer built in this call shares this line number. It is the entry grid's row count
        ' minus one, so a grid with 4 rows gives 3.
        partida = (DgvEntradas.Rows.Count - 1) * 1

        ' The last grid row is skipped. A row counts only when it has a serial in column 0 and its
        ' flag in column 7 is 1.
        For i As Integer = 0 To dgvCapaMulti.Rows.Count - 2
            If dgvCapaMulti.Item(0, i).Value <> "" And CInt(dgvCapaMulti.Item(7, i).Value) = 1 Then
                Dim lAsignaLote As Boolean
                ' The setting comes back as text and is converted to Boolean on assignment, so it
                ' must read as True/False or as a number.
                lAsignaLote = CStr(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim())


                'si trabaja con lote capturado en la partida
                If lAsignaLote Then
                    ' The lot is stored as three comma-separated parts. Without setting 67, column
                    ' 1 fills the first two parts and the commercial lot in column 3 the third.
                    lote = dgvCapaMulti.Item(1, i).Value & "," & dgvCapaMulti.Item(2, i).Value & "," & dgvCapaMulti.Item(3, i).Value

                Else
                    lote = dgvCapaMulti.Item(1, i).Value & "," & dgvCapaMulti.Item(1, i).Value & "," & dgvCapaMulti.Item(3, i).Value

                End If

                Dim codigo As String
                codigo = Nothing
                If pnlSubProd.Visible = False Then
                    codigo = TxtProd.Text
                Else
                    ' With the sub-product panel open, the layer belongs to the sub-product on the
                    ' selected row instead of the header product.
                    codigo = Me.dgvSubProd.Item(0, dgvSubProd.CurrentRow.Index).Value
                End If


                ' Each flagged row becomes one layer of exactly one unit. The total quantity is
                ' therefore the number of flagged rows.
                lstCapas.Add(New OdbConnection.clsCapas With {
                    .sSerie = dgvCapaMulti.Item(0, i).Value,
                    .sCodigoP = codigo,
                    .sCodigoA = TxtAlm.Text,
                    .sOrdProd = Me.CmbOrdPro.Text.Trim,
                    .sNumeroLote = lote,
                    .sFechaFabricacion = dgvCapaMulti.Item(4, i).Value,
                    .sFechaCaducidad = dgvCapaMulti.Item(5, i).Value,
                    .iPartida = partida,
                    .dUnidades = 1
                    })

                cantidad += 1
            End If
        Next
        Dim lValidaUniMul As Boolean
        lValidaUniMul = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S")

        ' When setting 47 is on, the count must equal the required quantity. For example, three
        ' flagged rows against a required "5" are rejected, and the whole lstCapas list is
        ' emptied, not just this batch.
        If lValidaUniMul Then
            If cantidad <> txtCantRes.Text Then
                MsgBox("No se permite capturar un valor diferente a: " & FormatNumber(txtCantRes.Text, iDecimalesUnidades, TriState.True, TriState.True))
                lstCapas.Clear()
                Exit Sub
            End If
        End If
        ' From here the panel is closed, the header, detail and menu are re-enabled, and the grid
        ' is emptied for the next use.
        txtCant.Text = FormatNumber(cantidad, iDecimalesUnidades, TriState.True, TriState.True)
        pnlCapasMulti.Visible = False
        TextBox1.Text = 0
        grbDetalle.Enabled = 1
        grbEncabezado.Enabled = 1
        tstMenu.Enabled = 1
        If pnlSubProd.Visible = True Then
            pnlSubProd.Enabled = 1
        End If
        dgvCapaMulti.Rows.Clear()

        ' Without sub-products, the counted quantity is posted through agregar(2). Otherwise it is
        ' written into column 3 of the selected sub-product row.
        If pnlSubProd.Visible = False Then
            agregar(2)
        Else
            dgvSubProd.EndEdit()
            Me.dgvSubProd.Item(3, dgvSubProd.CurrentRow.Index).Value = FormatNumber(txtCant.Text, iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
        End If
    End Sub

    Private Sub pnlCapasMulti_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlCapasMulti.MouseMove
        Me.Cursor = Cursors.Arrow
        If dragging Then
            ' Moves the panel by the mouse's offset from the grab point in posicionX/posicionY. A
            ' grab at (10,5) followed by a move to (30,5) shifts the panel 20 pixels right.
            pnlCapasMulti.Location = New Point(pnlCapasMulti.Location.X + e.X - posicionX, pnlCapasMulti.Location.Y + e.Y - posicionY)
            Me.Refresh()
        End If
    End Sub

    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        Dim DatoRegresado As String
        Dim key As String = "CNUMEROSERIE"
        Dim value As String = "CNUMEROSERIE + '-->' + CNUMEROLOTE"
        Dim idform As String = "M36.CIDSERIE"
        Dim FROM As String = "admNumerosSerie M32 inner join admMovimientosSerie M36 on M32.CIDSERIE=M36.CIDSERIE inner join admMovimientos M10 on M36.CIDMOVIMIENTO=M10.CIDMOVIMIENTO inner join admProductos M05 on M10.CIDPRODUCTO=M05.CIDPRODUCTO inner join admAlmacenes M03 on M32.CIDALMACEN=M03.CIDALMACEN"
        ' Limits the search to active serials for the current production order, product and
        ' warehouse. Single quotes are doubled before they go into the SQL text.
        Dim where As String = "where CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1='" & txtOrdProd.Text.Replace("'", "''") & "' and M05.CCODIGOPRODUCTO='" & TxtProd.Text.Replace("'", "''") & "' and CCODIGOALMACEN='" & TxtAlm.Text.Replace("'", "''") & "' and CESTADO=1 and " & ""

        DatoRegresado = catalogoF3(key, value, idform, FROM, where, FrmGen002_Busquedas)

        If DatoRegresado <> "" Then

            ' The identifier chosen in the search form selects the serial record whose number, lot
            ' and dates fill the current row.
            Dim dtsLote As DataTable = iclsDevuelveDts.DevuelveDTS("CNUMEROSERIE,CNUMEROLOTE,CFECHAFABRICACION,CFECHACADUCIDAD", "admNumerosSerie", "where cidserie=" & FrmGen002_Busquedas.Gidentificador, DevuelveDatoCatalogoF3.Seleccionar).Tables(0)

            dgvCapaMulti.Item(0, dgvCapaMulti.CurrentRow.Index).Value = dtsLote(0)(0)
            dgvCapaMulti.Item(3, dgvCapaMulti.CurrentRow.Index).Value = dtsLote(0)(1)
            dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = FormatDateTime(dtsLote(0)(2), DateFormat.ShortDate)
            dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value = FormatDateTime(dtsLote(0)(3), DateFormat.ShortDate)
            ' The button is hidden and a new empty row is added, ready for the next serial.
            btnMulti.Visible = 0

            dgvCapaMulti.Rows.Add()
        End If
    End Sub

    Private Sub tsbMasivoCarga_Click(sender As Object, e As EventArgs) Handles tsbMasivoCarga.Click
        pnlAsignacionMasiva.Location = New Point(778, 102)
        pnlAsignacionMasiva.BringToFront()
        ' The layer panel is disabled while bulk assignment is open. The lot field starts with the
        ' production order number.
        pnlAsignacionMasiva.Visible = 1
        txtLoteMasivo.Text = txtOrdProd.Text
        pnlCapasMulti.Enabled = 0
        Dim lAsignaLote As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S")
        ' Setting 67 decides whether the production lot (column 2) or the commercial lot (column
        ' 3) can be typed in.
        If lAsignaLote Then
            txtLoteProd.Enabled = True
            txtLoteCom.Enabled = False
        Else
            txtLoteProd.Enabled = False
            txtLoteCom.Enabled = True
        End If
    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        pnlAsignacionMasiva.Visible = False
        ' Closes bulk assignment without generating rows and unlocks the layer panel.
        pnlCapasMulti.Enabled = 1
    End Sub


    ''' <summary>
    ''' The start serial is split at its trailing digits: they form the counter and everything
    ''' before them forms the prefix. For example, "A10B5" gives prefix "A10B" and counter 5, so
    ''' rows read A10B5, A10B6 and so on. A value like "L007" becomes L007, L008, L009, because
    ''' the counter keeps its width.
    ''' </summary>
    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click

        If txtTotalSerie.Text <> "" Then

            Dim num, time As String
            num = ""
            time = ""

            For i As Integer = 1 To txtSerieInicio.Text.Length
                If Mid(txtSerieInicio.Text, i, 1) Like "#" Then
                    num += Mid(txtSerieInicio.Text, i, 1)
                Else
                    time += num + Mid(txtSerieInicio.Text, i, 1)
                    num = ""
                End If
            Next

            ' A start serial with no trailing digits gets counter 1, so "ABC" produces ABC1, ABC2
            ' and so on.
            If num = "" Then
                num = "1"
            End If

            If txtSerieInicio.Text <> "" Then

                ' Generating replaces every row already in the grid.
                dgvCapaMulti.Rows.Clear()


                For i As Integer = 0 To CInt(txtTotalSerie.Text) - 1
                    ' Generated rows carry "1" in column 7, so confirmation picks them all up
                    ' without further clicks.
                    dgvCapaMulti.Rows.Add(time + num, txtLoteMasivo.Text, txtLoteProd.Text, txtLoteCom.Text, dtpFabricacion.Value, dtpCaducudad.Value, "", "1", "", "", My.Resources.nada)
                    num = (CInt(num) + 1).ToString().PadLeft(num.Length, "0"c)
                Next

                ToolStrip1.Enabled = 1

                pnlGenMasi.Visible = False
            Else
                MsgBox("Introdu la serie inicial")

            End If
        Else
            MsgBox("Introduce la cantidad")
        End If

        ' Whichever branch ran, a blank row is appended with the production order in column 1 and
        ' today's date in both date columns.
        dgvCapaMulti.Rows.Add("", txtOrdProd.Text, "", "", Now.Date.ToString("dd/MM/yyyy"), Now.Date.ToString("dd/MM/yyyy"), "", "1", "", "", My.Resources.nada)



        pnlAsignacionMasiva.Visible = 0
        pnlCapasMulti.Enabled = 1

    End Sub

    Private Sub txtLoteCom_TextChanged(sender As Object, e As EventArgs) Handles txtLoteCom.TextChanged

    End Sub

    Private Sub pnlCapasMulti_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlCapasMulti.MouseUp
        ' Ends the drag that the MouseMove handler follows.
        dragging = 0
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub dgvCapaMulti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapaMulti.CellClick
        ' Dates are editable only for incoming movements, through the picker laid over the cell.
        If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
            If tipoMovimiento = "Entrada" Then
                ponerDtPicker()
            End If
        ElseIf e.ColumnIndex = 10 Then
            ' For outgoing movements, clicking column 10 marks the row with an icon and sets its
            ' column 7 flag, so confirmation includes it.
            If tipoMovimiento = "Salida" Then
                dgvCapaMulti.Item(10, e.RowIndex).Value = My.Resources.si
                dgvCapaMulti.Item(7, e.RowIndex).Value = "1"
            End If
        Else

            ' Clicking any other column hides the cell overlays.
            dtpFechaLote.Visible = False
            btnGrid.Visible = False
        End If

    End Sub

    Private Sub ponerBoton2()
        Dim ubicaCelda As Rectangle
        ubicaCelda = New Rectangle
        ubicaCelda = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, True)
        Dim rCeldaCeroIzq As Rectangle = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, False)

        Dim posicion As Integer
        btnMulti.Size = New Point(17, 23)
        ' Aligns the 17-pixel button to the cell's right edge. A cell at X=100 and 80 wide gives
        ' X=163.
        posicion = ubicaCelda.X + ubicaCelda.Width - btnMulti.Width
        btnMulti.Location = New Point(posicion, ubicaCelda.Y + 1)

        btnMulti.Visible = 1
    End Sub


    Private Sub ponerDtPicker()
        Dim ubicaCelda As Rectangle
        ubicaCelda = New Rectangle
        ubicaCelda = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, True)
        Dim rCeldaCeroIzq As Rectangle = dgvCapaMulti.GetCellDisplayRectangle(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentCell.RowIndex, True)

        Dim posicion As Integer
        dtpFechaLote.Size = New Point(109, 19)
        ' Right-aligns the 109-pixel picker inside the cell. A cell at X=200 and 120 wide gives
        ' X=211.
        posicion = ubicaCelda.X + ubicaCelda.Width - dtpFechaLote.Width
        dtpFechaLote.Location = New Point(posicion, ubicaCelda.Y + 9)

        dtpFechaLote.Visible = 1
    End Sub

    Private Sub dtpFechaLote_CloseUp(sender As Object, e As EventArgs) Handles dtpFechaLote.CloseUp
        dgvCapaMulti.Item(dgvCapaMulti.CurrentCell.ColumnIndex, dgvCapaMulti.CurrentRow.Index).Value = FormatDateTime(dtpFechaLote.Value, DateFormat.ShortDate)
        dtpFechaLote.Visible = False
        ' Both dates are parsed back from their short-date text. If fabrication falls after
        ' expiry, fabrication is set equal to expiry.
        If CDate(dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value) > CDate(dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value) Then
            MsgBox("La fecha de fabricación debe ser menor o igual a la fecha de caducidad")
            dgvCapaMulti.Item(4, dgvCapaMulti.CurrentRow.Index).Value = dgvCapaMulti.Item(5, dgvCapaMulti.CurrentRow.Index).Value
        End If
    End Sub

End Class
