''' <summary>
''' Maintains the list of substitute products for one parent product, kept as rows of
''' sustitucionmulti that link a parent id (idprodp) to a substitute id (idprodh). The parent is
''' picked through the shared search form, and desplegar then loads its stored substitutes into the
''' grid, whose columns hold code, name, product id and the idmulti key, followed by a blank row for
''' new entries. Each code typed or picked in column 0 goes through obtenerPrd, which leaves its
''' verdict in bExisProd for the caller to decide whether to move to a new row. Saving inserts rows
''' that have no idmulti, updates the others, then reloads the grid. Table and column names switch
''' on whether OdbConnection.sTipoSistema is AdminPAQ.
''' </summary>
Public Class FrmAmp05
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim iClsDevuelveDts As New CLSdevuelveDts
    Dim iClsManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' Database id of the parent product, taken from the search form and concatenated into every
    ''' sustitucionmulti query for this form.
    ''' </summary>
    Dim sIdProd As String = Nothing
    Dim ultimaCol As Integer = 1
    ''' <summary>
    ''' Grid column last selected; desplegarVentana only acts when it is 0, so starting at 3 means
    ''' no catalog opens until a code cell is chosen.
    ''' </summary>
    Dim columna As Integer = 3
    Dim renglon As Integer = 0
    ''' <summary>
    ''' Result of obtenerPrd: 1 when the code is valid and new to the grid, 5 when another row
    ''' already has it, 0 when it is the parent itself or is not found.
    ''' </summary>
    Dim bExisProd As Byte = 0
    ''' <summary>
    ''' Code being validated; set by desplegarVentana or CellEndEdit right before obtenerPrd reads
    ''' it.
    ''' </summary>
    Dim sCodProd As String = Nothing
    ''' <summary>
    ''' Screen area of the current cell, saved by ponerboton and reused by catalogoF3 to place the
    ''' search window beside the cell.
    ''' </summary>
    Dim r As New Rectangle

    Private Sub cmdF3P_Click(sender As Object, e As EventArgs) Handles cmdF3P.Click
        Try
            Call catProducto()

            If sIdProd <> "" Then
                ' Loads the grid only when a sustitucionmulti row exists for the chosen parent,
                ' i.e. when the lookup returns something other than the text NULL.
                If iClsDevuelveDts.DevuelveValor("idmulti", "sustitucionmulti", "WHERE idprodp=" & sIdProd, "S").Trim <> "NULL" Then
                    Call desplegar()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub catProducto()
        Try

            ' The search form reads its fields, table and filter from these shared OdbConnection
            ' values, so they must be set before BuscaF3 runs; both branches keep only active
            ' products of type 1.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigop01"
                OdbConnection.GCampo2 = "Cnombrep01"
                OdbConnection.GCampo3 = "Cidprodu01"
                OdbConnection.Gtabla = "Mgw10005"
                OdbConnection.GCondicion = "Where CSTATUSP01=1 AND CTIPOPRO01=1 and "

            Else
                OdbConnection.GCampo1 = "CCODIGOPRODUCTO"
                OdbConnection.GCampo2 = "CNOMBREPRODUCTO"
                OdbConnection.GCampo3 = "CIDPRODUCTO"
                OdbConnection.Gtabla = "admProductos"
                OdbConnection.GCondicion = "Where CSTATUSPRODUCTO=1 AND CTIPOPRODUCTO=1 and "
            End If


            ' The typed text is passed as the starting search text and cleared afterwards so later
            ' searches do not inherit it.
            OdbConnection.sTextoF3 = txtCodigoP.Text
            ICLSConfiguraControl.BuscaF3(txtCodigoP, 0, 0, Nothing)
            OdbConnection.sTextoF3 = ""

            ' An empty GCodigo means the search closed without a choice, so the current parent
            ' stays as it was.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodigoP.Text = FrmGen002_Busquedas.GCodigo
                txtNombreP.Text = FrmGen002_Busquedas.GDescripcion
                sIdProd = FrmGen002_Busquedas.Gidentificador


                ' A new parent with an empty grid gets its first entry row and the lookup button
                ' at cell (0, 0).
                If DgvPedidos.Rows.Count = 0 Then
                    Call agregarRenglon()
                    Call ubicarCelda(0, 0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmAmp05_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ICLSConfiguraControl.InicializaForm(Me, "Sustitutos múltiples")

            Me.BackColor = SystemColors.Control

            ' Clears the message area when the form opens.
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 1)
            ultimaCol = 1
            Me.lblEstado.Text = ""

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub txtCodigoP_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoP.KeyDown
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCodigoP_LostFocus(sender As Object, e As EventArgs) Handles txtCodigoP.LostFocus
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub picMensajes_LostFocus(sender As Object, e As EventArgs) Handles picMensajes.LostFocus
        ' Clears the message once the message area loses focus, so each notice disappears when the
        ' user moves on.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
    End Sub

    Private Sub ponerboton()
        Try
            'Pasando las coordenandas del celda a las del formulario 
            '=== P-O-S-B-I-C-I-O-N === B-O-T-O-N-E-S ===
            r = DgvPedidos.GetCellDisplayRectangle(Me.DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentCell.RowIndex, True)

            ' Right-aligns the button inside the cell, 3 pixels further right; e.g. r.X 100,
            ' r.Width 120 and a 20 pixel button give 203.
            Dim iX As Integer = r.X + 3 + r.Width - btnGrid.Width
            ' Adds 24.55 to the cell top to move from grid to form coordinates; the sum is
            ' converted back to an integer, so r.Y 40 puts the button at 65.
            btnGrid.Location = New Point(iX, r.Y + 24.55)

            btnGrid.Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ubicarCelda(col1 As Integer, ren1 As Integer)
        ' The lookup button appears only on the code column and only while that column is
        ' editable; any other column hides it.
        If col1 = Ccodigo.Index Then
            If Ccodigo.ReadOnly = False Then
                Call ponerboton()
            End If
        Else
            btnGrid.Visible = False
        End If
    End Sub

    Private Sub agregarRenglon()
        ' Appends a row when the grid is empty or the cursor is on the last row, so moving down
        ' from a middle row never adds one.
        If DgvPedidos.Rows.Count = 0 Then
            DgvPedidos.Rows.Add()
        Else
            If DgvPedidos.CurrentRow.Index = DgvPedidos.RowCount - 1 Then
                DgvPedidos.Rows.Add()

            End If
        End If
    End Sub

    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        Try

            Call desplegarVentana()

            ' Moves on only when the picked code passed validation; a duplicate or unknown code
            ' leaves the cursor in place.
            If bExisProd = 1 Then
                Call agregarRenglon()
                ' Puts the cursor in column 0 of the next row, which agregarRenglon has just made
                ' sure exists.
                DgvPedidos.CurrentCell = DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index + 1)

                columna = DgvPedidos.CurrentCell.ColumnIndex
                Call ubicarCelda(0, DgvPedidos.CurrentRow.Index + 2)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Public Sub desplegarVentana()
        Try
            ' Acts only for the code column; columna is set by cell clicks, arrow keys and earlier
            ' moves.
            If columna = 0 Then
                Dim sCod As String

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sCod = Me.catalogoF3("Ccodigop01", "Cnombrep01", "Cidprodu01", "Mgw10005", "WHERE CSTATUSP01 = 1 AND Ccodigop01 <> '(Ninguno)' AND ", COMERCIAL.FrmGen002_Busquedas)
                Else
                    sCod = Me.catalogoF3("CCODIGOPRODUCTO", "CNOMBREPRODUCTO", "CIDPRODUCTO", "admProductos", "WHERE CSTATUSPRODUCTO = 1 AND CCODIGOPRODUCTO <> '(Ninguno)' AND ", COMERCIAL.FrmGen002_Busquedas)
                End If

                ' obtenerPrd validates sCodProd, so the picked code is stored there first.
                sCodProd = sCod

                If sCod <> "" Then
                    Call obtenerPrd()

                    ' The code is written into the cell only after validation passes, so the cell
                    ' never shows a rejected pick.
                    If bExisProd = 1 Then
                        DgvPedidos.Item(Me.Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value = sCod
                    End If
                End If

                ' Moves the cursor to the name column when it is shown.
                If Cnombre.Visible = True Then
                    DgvPedidos.CurrentCell = DgvPedidos.Item(Me.Cnombre.Index, DgvPedidos.CurrentRow.Index)
                End If
                DgvPedidos.Focus()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up and opens a search form next to the current cell and returns the chosen code, or an
    ''' empty string when columna is neither 0 nor 1.
    ''' </summary>
    Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String

        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 20)

        'Pasando las coordenandas del celda a las del formulario
        Dim Pto As Point
        Pto.X = r.X
        Pto.Y = r.Y
        ' Converts the saved cell position from grid coordinates to screen coordinates, as needed
        ' by a form with manual start position.
        Pto = DgvPedidos.PointToScreen(Pto)

        catalogoF3 = ""

        f.StartPosition = FormStartPosition.Manual

        ' For the shared search form, passes the catalog query through OdbConnection; any other
        ' form only gets the current row's code in GCampo1.
        If f.Name = "FrmGen002_Busquedas" Then
            OdbConnection.GCampo1 = cmp1
            OdbConnection.GCampo2 = cmp2
            OdbConnection.GCampo3 = cmp3
            OdbConnection.Gtabla = tbl
            OdbConnection.GCondicion = cond

            f.Left = Pto.X
            ' Cells low on the screen open the window above them: a cell at Y 400 puts its top at
            ' 270, while one at Y 200 puts it at 214, below the cell.
            If Pto.Y > 350 Then
                f.Top = Pto.Y + 71 - 201
            Else
                f.Top = Pto.Y + 14
            End If

        Else
            f.Left = Pto.X + 30
            f.Top = Pto.Y + 134
            OdbConnection.GCampo1 = DgvPedidos.Item(Me.Ccodigo.Index, DgvPedidos.CurrentRow.Index).Value.ToString.Trim
        End If

        f.ShowDialog()
        btnGrid.Visible = False


        ' The result is read from the shared search form even when another form was shown.
        If columna = 0 Or columna = 1 Then
            catalogoF3 = FrmGen002_Busquedas.GCodigo
        End If
    End Function


    Private Sub obtenerPrd()
        Try
            ' A product cannot be its own substitute, so a code equal to the parent's is rejected
            ' before any query runs.
            If txtCodigoP.Text = sCodProd Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Este código no puede ser sustituto de el mismo!!!", 1)
                picMensajes.Focus()
                bExisProd = 0
                Exit Sub
            End If

            Dim dtsProd As DataTable
            Dim IdFila As Integer = DgvPedidos.CurrentRow.Index

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Single quotes in the code are doubled so the code stays a single SQL string
                ' literal; the join adds the unit name and the id comes back in column 4.
                dtsProd = iClsDevuelveDts.DevuelveDTS("M5.Ccodigop01,M5.Cnombrep01,M26.Cnombreu01,M5.Cprecio1,M5.Cidprodu01", "mgw10005 as M5 INNER JOIN Mgw10026 as M26 ON M5.Cidunida01=M26.Cidunidad", "WHERE Ccodigop01='" + Replace(sCodProd, "'", "''") + "'", 0).Tables(0)
            Else
                dtsProd = iClsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M26.CNOMBREUNIDAD,M5.Cprecio1,M5.CIDPRODUCTO", "admProductos as M5 INNER JOIN admUnidadesMedidaPeso as M26 ON M5.CIDUNIDADBASE=M26.Cidunidad", "WHERE CCODIGOPRODUCTO='" + Replace(sCodProd, "'", "''") + "'", 0).Tables(0)
            End If

            If dtsProd.Rows.Count > 0 Then
                ' A code found in the catalog is also checked against the other grid rows, so one
                ' substitute appears only once per parent.
                If bBuscar(sCodProd) = 0 Then 'Envia el codigo de producto y recibe 1 si existe o 0 si no existe
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 2)
                    ' Fills name and product id in the row being edited, using the row index taken
                    ' before the query.
                    DgvPedidos.Item(Me.Cnombre.Index, IdFila).Value = dtsProd(0).Item(1).ToString.Trim
                    DgvPedidos.Item(Me.idprod.Index, IdFila).Value = dtsProd(0).Item(4).ToString.Trim
                    bExisProd = 1
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código ya está dentro de la colección!!!", 10)
                    picMensajes.Focus()
                    ' Duplicate codes get their own value 5, so callers testing for 1 do not
                    ' advance the cursor.
                    bExisProd = 5
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El código de producto no existe!!!", 8)
                picMensajes.Focus()
                ' An unknown code is blanked in the grid so it is not saved.
                DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value = ""
                bExisProd = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Function bBuscar(ByRef sCodProd As String) As Byte
        ' Returns 1 on the first other row whose code cell equals the given code; the current row
        ' is skipped so a row never matches itself.
        bBuscar = 0
        For i As Integer = 0 To DgvPedidos.Rows.Count - 1
            If i <> DgvPedidos.CurrentRow.Index AndAlso sCodProd = DgvPedidos.Item(Me.Ccodigo.Index, i).Value Then
                bBuscar = 1

                Exit Function
            End If
        Next
    End Function

    Private Sub DgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellClick
        Try

            ' Clicks on the header row (index -1) are ignored.
            If e.RowIndex < 0 Then
                Exit Sub
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 10)
                columna = e.ColumnIndex
                renglon = e.RowIndex
                Call ubicarCelda(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub DgvPedidos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellEndEdit
        Try
            ' Only edits in the code column trigger validation.
            If columna = 0 Then
                DgvPedidos.EndEdit()
                ' EndEdit commits the typed text so the cell value read here is the final one.
                sCodProd = DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index).Value

                Call obtenerPrd()

                ' After a valid code, the cursor moves to column 0 of the next row, adding it when
                ' the edited row was the last.
                If bExisProd = 1 Then
                    Call agregarRenglon()


                    'Coloca cursor en columna 0
                    DgvPedidos.CurrentCell = DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index + 1)
                    columna = DgvPedidos.CurrentCell.ColumnIndex
                    Call ubicarCelda(2, DgvPedidos.CurrentRow.Index + 3)

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvPedidos_KeyUp(sender As Object, e As KeyEventArgs) Handles DgvPedidos.KeyUp
        Try
            ' Navigation keys only update columna and the button, since the selected cell may have
            ' changed.
            If e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Or e.KeyValue = Keys.Left Or e.KeyValue = Keys.Right Or e.KeyValue = Keys.Enter Then
                columna = DgvPedidos.CurrentCell.ColumnIndex
                Call ubicarCelda(DgvPedidos.CurrentCell.ColumnIndex, DgvPedidos.CurrentRow.Index)
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the product catalog from the keyboard, then moves the cursor to the
                ' next row, adding one first when needed.
                Call desplegarVentana()
                Call agregarRenglon()
                DgvPedidos.CurrentCell = DgvPedidos.Item(0, DgvPedidos.CurrentRow.Index + 1)

                columna = DgvPedidos.CurrentCell.ColumnIndex
                Call ubicarCelda(3, DgvPedidos.CurrentRow.Index + 2)

            ElseIf e.KeyCode = Keys.Delete Then
                If DgvPedidos.RowCount > 0 Then
                    If MsgBox("Deseas eliminar el registro seleccionado", vbQuestion + vbYesNo, Nothing) = vbYes Then

                        ' Rows with an empty code cell are left in the grid.
                        If Not DgvPedidos.Item(0, DgvPedidos.CurrentCell.RowIndex).Value = "" Then
                            ' Column 3 holds idmulti, present only for stored rows, so unsaved
                            ' rows are removed only from the grid without a database call.
                            If Not DgvPedidos.Item(3, DgvPedidos.CurrentCell.RowIndex).Value = "" Then
                                Call iClsManttoTablas.operacion("DELETE FROM sustitucionmulti WHERE idmulti=" & DgvPedidos.Item(3, DgvPedidos.CurrentCell.RowIndex).Value)
                            End If
                            DgvPedidos.Rows.Remove(DgvPedidos.CurrentRow)
                        End If

                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay registros por eliminar", 23)
                        picMensajes.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try
            Dim bTransOk As Byte = 0

            ' Nothing is saved until a parent product is chosen, because sIdProd builds every
            ' statement.
            If txtCodigoP.Text = "" Then
                MsgBox("Introduce el código de producto", vbOKOnly, "LORLEREL i Producción")
                Exit Sub
            End If

            ' Stops one row short of the end to skip the trailing blank entry row; with three
            ' rows, rows 0 and 1 are processed.
            For r As Integer = 0 To DgvPedidos.RowCount - 2
                If DgvPedidos.Item(0, r).Value <> "" Then
                    ' An empty idmulti means the row was added on screen, so it is inserted with
                    ' the parent id and the product id from column 2; stored rows are updated by
                    ' idmulti.
                    If DgvPedidos.Item(3, r).Value = "" Then
                        Call iClsManttoTablas.operacion("INSERT INTO sustitucionmulti(idprodp,idprodh)VALUES(" & sIdProd & "," & DgvPedidos.Item(2, r).Value & ")")
                        bTransOk = 1
                    Else
                        Call iClsManttoTablas.operacion("UPDATE sustitucionmulti SET idprodh=" & DgvPedidos.Item(2, r).Value & " WHERE idmulti=" & DgvPedidos.Item(3, r).Value)
                        bTransOk = 1
                    End If
                End If
            Next

            ' Reloading after a save fills column 3 of new rows with their idmulti, so a second
            ' save updates them instead of inserting again.
            If bTransOk = 1 Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La transacción se realizo de forma correcta", 1)
                picMensajes.Focus()

                Call desplegar()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub TsbNuevo_Click(sender As Object, e As EventArgs) Handles TsbNuevo.Click
        Dim dts As DataTable
        Dim rb As Integer = 0

        Try
            ' Only a chosen parent can have pending changes; with no parent the button does
            ' nothing.
            If Me.txtCodigoP.Text <> "" Then
                dts = iClsDevuelveDts.DevuelveDTS("idprodh", "sustitucionmulti", "where idprodp = " + sIdProd, 0).Tables(0)

                For r As Integer = 0 To DgvPedidos.Rows.Count - 1
                    If dts.Rows.Count > 0 Then
                        For i As Integer = 0 To dts.Rows.Count - 1
                            Dim fila As String = dts(i).Item(0).ToString.Trim

                            If (DgvPedidos.Rows.Count - 1) > 0 And dts.Rows.Count > 0 Then
                                ' And binds tighter than Or here, so the prompt shows when a
                                ' parent is set and the stored count differs from the grid rows
                                ' minus the blank one, or when column 1 of row r differs from the
                                ' first stored idprodh.
                                If txtCodigoP.Text <> "" And dts.Rows.Count = DgvPedidos.Rows.Count - 1 = False Or DgvPedidos.Item(1, r).Value <> fila Then
                                    If MsgBox("¿Deseas salir sin grabar los cambios?", vbQuestion + vbYesNo, Nothing) = vbYes Then
                                        Call nuevo()
                                    End If
                                Else
                                    Call nuevo()
                                End If

                                Exit Sub
                            End If
                        Next
                    End If

                    ' Reached when nothing is stored or the grid has only the blank row; since a
                    ' parent is set, the user is asked before clearing.
                    If txtCodigoP.Text <> "" Or DgvPedidos.Rows.Count - 1 > 0 Then
                        If MsgBox("¿Deseas salir sin grabar los cambios?", vbQuestion + vbYesNo, Nothing) = vbYes Then
                            Call nuevo()
                        End If

                        Exit Sub
                    End If

                    If rb = 1 Then
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub nuevo()
        Me.txtCodigoP.Text = ""
        Me.txtNombreP.Text = ""

        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 26)

        ' Clearing the rows also drops the blank entry row; agregarRenglon adds one again once a
        ' new parent is picked.
        Me.DgvPedidos.Rows.Clear()
        Me.btnGrid.Visible = False
    End Sub

    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles TsbSalir.Click
        Me.Close()
    End Sub

    Private Sub desplegar()
        Dim dtsProd As DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Joins to the product table to show code and name for each stored substitute, with
            ' idprodh and idmulti in columns 2 and 3.
            dtsProd = iClsDevuelveDts.DevuelveDTS("ccodigop01,cnombrep01,idprodh,idmulti", "sustitucionmulti INNER JOIN mgw10005 ON sustitucionmulti.idprodh = mgw10005.cidprodu01", "WHERE idprodp=" + sIdProd, 0).Tables(0)
        Else
            dtsProd = iClsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,idprodh,idmulti", "sustitucionmulti INNER JOIN admProductos ON sustitucionmulti.idprodh = admProductos.CIDPRODUCTO", "WHERE idprodp=" + sIdProd, 0).Tables(0)
        End If

        Me.DgvPedidos.Rows.Clear()
        Me.btnGrid.Visible = False

        ' Rows are rebuilt from the database, replacing any unsaved edits.
        For r As Integer = 0 To dtsProd.Rows.Count - 1
            DgvPedidos.Rows.Add(dtsProd(r).Item(0).ToString.Trim, dtsProd(r).Item(1).ToString.Trim, dtsProd(r).Item(2).ToString.Trim, dtsProd(r).Item(3).ToString.Trim)
        Next

        ' Leaves a blank row at the end for typing the next substitute.
        DgvPedidos.Rows.Add()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            If txtCodigoP.Text <> "" Then
                If MsgBox("Desea eliminar este registro", vbYesNo, Nothing) = vbYes Then
                    ' Removes every substitute of the parent in one statement, then clears the
                    ' form.
                    Call iClsManttoTablas.operacion("DELETE FROM sustitucionmulti WHERE idprodp=" & sIdProd)

                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación se realizo con exito", 1)
                    picMensajes.Focus()

                    Call nuevo()
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay elementos que eliminar", 0)
                picMensajes.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCodigoP_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodigoP.KeyUp
        ' Enter, or any key code from 48 to 90 (Keys.D0 to Keys.Z, i.e. digits and letters), opens
        ' the parent product search.
        If e.KeyCode = Keys.Enter Or (e.KeyValue < Keys.D0) = False And (e.KeyValue > Keys.Z) = False Then
            Call catProducto()
        End If
    End Sub

    Private Sub txtCodigoP_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoP.TextChanged

    End Sub

    Private Sub FrmAmp05_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim dts As DataTable
        Dim rb As Integer = 0

        Try
            ' The check runs only when a parent is chosen; otherwise the form closes without
            ' asking.
            If Me.txtCodigoP.Text <> "" Then
                dts = iClsDevuelveDts.DevuelveDTS("idprodh", "sustitucionmulti", "where idprodp = " + sIdProd, 4).Tables(0)

                For r As Integer = 0 To DgvPedidos.Rows.Count - 1
                    For i As Integer = 0 To dts.Rows.Count
                        If (DgvPedidos.Rows.Count - 2) > 0 And dts.Rows.Count > 0 Then
                            ' Asks before closing when the stored substitute count differs from
                            ' the grid rows minus the blank one; answering No cancels the close.
                            If txtCodigoP.Text <> "" And dts.Rows.Count = DgvPedidos.Rows.Count - 1 = False Then
                                If MsgBox("¿Deseas salir del módulo sin guardar cambios?", vbQuestion + vbYesNo, Nothing) = vbNo Then
                                    e.Cancel = True
                                    Exit Sub
                                End If

                                rb = 1
                                Exit For
                            End If
                        Else
                            If txtCodigoP.Text <> "" Or DgvPedidos.Rows.Count - 1 > 0 Then
                                If MsgBox("¿Deseas salir del módulo sin guardar cambios?", vbQuestion + vbYesNo, Nothing) = vbNo Then
                                    e.Cancel = True
                                    Exit Sub
                                End If

                                rb = 1
                                Exit For
                            End If
                        End If

                        If i = dts.Rows.Count Then
                            Exit For
                        End If
                    Next

                    If rb = 1 Then
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Runs after the check; when the close was cancelled the method has already returned and
        ' does not get here.
        MyBase.Dispose()
    End Sub

    Private Sub DgvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellContentClick

    End Sub
End Class
