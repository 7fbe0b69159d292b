''' <summary>
''' Links one molde to its products through the moldeintegrador table, and sets the molde's
''' integrador column from how many products the grid shows. A molde is picked by typed code or by
''' the F3 search, which loads its stored products into dgvMoldeProductos. A product is then picked
''' the same way, and Agregar adds it to the grid and to the pending list ltProductos. Aceptar
''' inserts the pending ids and rewrites the flag, while Cancelar deletes the selected product from
''' the table at once. Product lookups read mgw10005 when OdbConnection.sTipoSistema is "AdminPAQ"
''' and admProductos otherwise, with columns aliased to the same names.
''' </summary>
Public Class FrmIng18
    Private ICLSdevuelveDTS As CLSdevuelveDts = New CLSdevuelveDts
    Private ICLSLlenaControl As CLSLlenaControl = New CLSLlenaControl
    Private ICLSConfiguraControl As CLSConfiguraControl = New CLSConfiguraControl
    Private ICLSManttoTablas As ClsManttoTablas = New ClsManttoTablas
    ''' <summary>
    ''' Set to 1 only by an F3 key press. A non-zero value makes the matching LostFocus handler skip
    ''' the lookup by typed code; any other key resets it to 0.
    ''' </summary>
    Private BbanderaF3Moldes As Byte = 0
    Private BbanderaF3Productos As Byte = 0
    ''' <summary>
    ''' Zero stands for no molde chosen; tsbAgregar_Click refuses to add products while it is 0.
    ''' </summary>
    Private idMolde As Integer = 0
    Private idProducto As Integer = 0
    Private codigoProducto As String = ""
    Private nombreProducto As String = ""
    ''' <summary>
    ''' Rows already stored in moldeintegrador for the current molde, refilled by getMoldeProductos.
    ''' </summary>
    Private dttMoldeProductos As DataTable = New DataTable
    ''' <summary>
    ''' Product ids added in the grid but not yet inserted; tsbAceptar_Click writes them and then
    ''' clears the list.
    ''' </summary>
    Private ltProductos As List(Of Integer) = New List(Of Integer)
    ''' <summary>
    ''' Records stored product ids that Cancelar removed; the list is only added to here and cleared
    ''' on Aceptar.
    ''' </summary>
    Private ltDeletedProductos As List(Of Integer) = New List(Of Integer)
    Private Sub FrmIng18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ICLSConfiguraControl.InicializaForm(Me, "Relación de productos con la operacion integradora")
        ' Clears the message area so the form opens with no message showing.
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)

    End Sub

    'CARGA INICIAL DE MOLDE
    Private Sub cmdF3Molde_Click(sender As Object, e As EventArgs) Handles cmdF3Molde.Click
        ConsultaMoldes()
    End Sub

    Private Sub txtBusquedaMolde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBusquedaMolde.KeyDown
        ' The flag is set before the search and the TAB, so the LostFocus that the
        ' TAB raises skips the lookup by typed code.
        If e.KeyCode = Keys.F3 Then
            BbanderaF3Moldes = 1
            Call ConsultaMoldes()
            SendKeys.Send("{TAB}")
        Else
            BbanderaF3Moldes = 0
        End If
    End Sub

    Private Sub txtBusquedaMolde_LostFocus(sender As Object, e As EventArgs) Handles txtBusquedaMolde.LostFocus
        Try
            If BbanderaF3Moldes = 0 Then
                ' String comparison with "" is true for any non-empty text, so an empty box does
                ' no lookup.
                If txtBusquedaMolde.Text > "" Then
                    Dim dttDatosMolde As New DataTable
                    ' Single quotes are doubled so a code containing an apostrophe still forms a
                    ' valid literal in the WHERE text.
                    dttDatosMolde = ICLSdevuelveDTS.DevuelveDTS("cve_molde, nombre, id_molde", "moldes", "WHERE cve_molde = '" & Trim(txtBusquedaMolde.Text).Replace("'", "''") & "'", 0).Tables(0)
                    If dttDatosMolde.Rows.Count > 0 Then
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
                        txtBusquedaMolde.Text = Trim(UCase(dttDatosMolde.Rows(0).Item("cve_molde").ToString))
                        txtNombreMolde.Text = Trim(UCase(dttDatosMolde.Rows(0).Item("nombre").ToString))
                        ' The id text is converted implicitly to the Integer field.
                        idMolde = Trim(UCase(dttDatosMolde.Rows(0).Item("id_molde").ToString))

                        ' Pending products belong to the previous molde, so they are dropped
                        ' before the new molde's stored rows are loaded.
                        ltProductos.Clear()
                        getMoldeProductos(Trim(UCase(dttDatosMolde.Rows(0).Item("id_molde").ToString)))
                    Else
                        ' An unknown code empties the box, but idMolde and the grid keep the
                        ' previous molde.
                        txtBusquedaMolde.Text = ""
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 5)
                    End If
                End If
            End If
        Catch Exception As Exception
            MessageBox.Show(Exception.Message)
        End Try
    End Sub

    Private Sub ConsultaMoldes()
        Try
            ' These shared OdbConnection globals must be set before BuscaF3, and the choice is
            ' read back from FrmGen002_Busquedas afterward, so the order of these steps matters.
            OdbConnection.GCampo1 = "cve_molde"
            OdbConnection.GCampo2 = "nombre"
            OdbConnection.GCampo3 = "id_molde"
            OdbConnection.Gtabla = " moldes "
            OdbConnection.GCondicion = "where "
            ICLSConfiguraControl.BuscaF3(txtBusquedaMolde, 0, 0, Nothing)

            Dim codModel As String = Trim(FrmGen002_Busquedas.GCodigo)
            Dim descripModel As String = Trim(FrmGen002_Busquedas.GDescripcion)

            ' An empty code from the search leaves the form and idMolde unchanged.
            If codModel > "" Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
                txtBusquedaMolde.Text = codModel
                txtNombreMolde.Text = descripModel
                idMolde = Trim(FrmGen002_Busquedas.Gidentificador)

                ltProductos.Clear()
                getMoldeProductos(idMolde)
            End If
        Catch Exception As Exception
            MessageBox.Show(Exception.Message)
        End Try
    End Sub

    'CARGA INICIAL DE PRODUCTO
    Private Sub cmdF3Productos_Click(sender As Object, e As EventArgs) Handles cmdF3Productos.Click
        ConsultaProductos()
    End Sub

    ''' <summary>
    ''' Works like the molde key handler: F3 searches and tabs away, and the flag stops the
    ''' LostFocus lookup from running a second time.
    ''' </summary>
    Private Sub txtBusquedaProductos_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBusquedaProductos.KeyDown
        If e.KeyCode = Keys.F3 Then
            BbanderaF3Productos = 1
            Call ConsultaProductos()
            SendKeys.Send("{TAB}")
        Else
            BbanderaF3Productos = 0
        End If
    End Sub

    Private Sub txtBusquedaProductos_LostFocus(sender As Object, e As EventArgs) Handles txtBusquedaProductos.LostFocus
        Try
            If BbanderaF3Productos = 0 Then
                If txtBusquedaProductos.Text > "" Then
                    Dim dttDatosProductos As New DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dttDatosProductos = ICLSdevuelveDTS.DevuelveDTS("ccodigop01, cnombrep01, cidprodu01", "mgw10005", "WHERE ccodigop01 = '" & Trim(txtBusquedaProductos.Text).Replace("'", "''") & "'", 10).Tables(0)
                    Else
                        ' Aliases rename the admProductos columns to the mgw10005 names, so the
                        ' code below reads ccodigop01, cnombrep01 and cidprodu01 either way.
                        dttDatosProductos = ICLSdevuelveDTS.DevuelveDTS("CCODIGOPRODUCTO ccodigop01,CNOMBREPRODUCTO cnombrep01,CIDPRODUCTO cidprodu01", "admproductos", "WHERE CCODIGOPRODUCTO = '" & Trim(txtBusquedaProductos.Text).Replace("'", "''") & "'", 0).Tables(0)
                    End If
                    If dttDatosProductos.Rows.Count > 0 Then
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
                        ' A found product re-enables Agregar; adding it disables Agregar again, so
                        ' each pick can be added only once.
                        If tsbAgregar.Enabled = False Then tsbAgregar.Enabled = True
                        codigoProducto = Trim(UCase(dttDatosProductos.Rows(0).Item("ccodigop01").ToString))
                        nombreProducto = Trim(UCase(dttDatosProductos.Rows(0).Item("cnombrep01").ToString))
                        txtBusquedaProductos.Text = codigoProducto
                        txtNombreProductos.Text = nombreProducto
                        idProducto = Trim(UCase(dttDatosProductos.Rows(0).Item("cidprodu01").ToString))
                    Else
                        txtBusquedaProductos.Text = ""
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 3)
                    End If
                End If
            End If
        Catch Exception As Exception
            MessageBox.Show(Exception.Message)
        End Try
    End Sub

    Private Sub ConsultaProductos()
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "ccodigop01"
                OdbConnection.GCampo2 = "cnombrep01"
                OdbConnection.GCampo3 = "cidprodu01"
                OdbConnection.Gtabla = " mgw10005 "
            Else
                OdbConnection.GCampo1 = "ccodigoproducto"
                OdbConnection.GCampo2 = "cnombreproducto"
                OdbConnection.GCampo3 = "cidproducto"
                OdbConnection.Gtabla = "admProductos"
            End If
            OdbConnection.GCondicion = "where "
            ICLSConfiguraControl.BuscaF3(txtBusquedaProductos, 0, 0, Nothing)
            codigoProducto = Trim(FrmGen002_Busquedas.GCodigo)
            nombreProducto = Trim(FrmGen002_Busquedas.GDescripcion)

            If codigoProducto > "" Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
                If tsbAgregar.Enabled = False Then tsbAgregar.Enabled = True
                txtBusquedaProductos.Text = codigoProducto
                txtNombreProductos.Text = nombreProducto
                idProducto = Trim(FrmGen002_Busquedas.Gidentificador)
            End If
        Catch Exception As Exception
            MessageBox.Show(Exception.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database and resets the buttons: Agregar and Aceptar are turned
    ''' off, and the product boxes are emptied.
    ''' </summary>
    Private Sub getMoldeProductos(idMolde)
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dttMoldeProductos = ICLSdevuelveDTS.DevuelveDTS("id_molde, idprodu01, ccodigop01, cnombrep01", " moldeintegrador INNER JOIN mgw10005 ON idprodu01=cidprodu01 ", "WHERE id_molde = " & idMolde, 0).Tables(0)
        Else
            dttMoldeProductos = ICLSdevuelveDTS.DevuelveDTS("id_molde, idprodu01, ccodigoproducto ccodigop01, cnombreproducto cnombrep01", " moldeintegrador INNER JOIN admProductos ON idprodu01=cidproducto ", "WHERE id_molde = " & idMolde, 11).Tables(0)
        End If
        dgvMoldeProductos.Rows.Clear()

        If tsbAgregar.Enabled Then tsbAgregar.Enabled = False
        If tsbAceptar.Enabled Then tsbAceptar.Enabled = False

        ' Every caller shown clears ltProductos before calling this method, so in practice
        ' Cancelar is enabled only when the molde has stored rows.
        If dttMoldeProductos.Rows.Count > 0 Or ltProductos.Count > 5 Then
            tsbCancelar.Enabled = 1
        Else
            tsbCancelar.Enabled = 0
        End If

        txtBusquedaProductos.Text = ""
        txtNombreProductos.Text = ""

        ' Only code and name reach the grid; ids are looked up again by code when a row is
        ' removed.
        For Each row In dttMoldeProductos.Rows
            dgvMoldeProductos.Rows.Add(New Object() {row("ccodigop01").ToString.Trim, row("cnombrep01").ToString.Trim})
        Next
    End Sub

    Private Sub FrmIng18_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its window handle is gone, unless disposal is already under way.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub tstSalir1_Click(sender As Object, e As EventArgs) Handles tstSalir1.Click
        Me.Close()
    End Sub

    Private Sub tsbAgregar_Click(sender As Object, e As EventArgs) Handles tsbAgregar.Click
        If idMolde = 0 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Seleccione un molde.", 5)
            Exit Sub
        End If
        ' Checks the table for this molde and product pair, so a product is rejected if it is
        ' stored already or is pending in ltProductos.
        Dim valProductoMolde As DataTable = ICLSdevuelveDTS.DevuelveDTS("idprodu01", " moldeintegrador ", "WHERE id_molde = " & idMolde & " and idprodu01 = " & idProducto, 0).Tables(0)
        If ltProductos.Contains(idProducto) = False And valProductoMolde.Rows.Count = 0 Then
            ltProductos.Add(idProducto)

            dgvMoldeProductos.Rows.Add(New Object() {codigoProducto, nombreProducto})

            If tsbAceptar.Enabled = 0 Then tsbAceptar.Enabled = 1
            If tsbCancelar.Enabled = 0 Then tsbCancelar.Enabled = 1
            tsbAgregar.Enabled = False
        Else
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro duplicado en la relación.", 6)
        End If
    End Sub

    Private Sub tsbAceptar_Click(sender As Object, e As EventArgs) Handles tsbAceptar.Click
        Try
            ' Saving is allowed with 0 rows or with 2 or more rows. For example, 1 row shows the
            ' message, 0 rows saves with integrador=0, and 3 rows inserts the pending ids and sets
            ' integrador=1.
            If ((dgvMoldeProductos.RowCount < 2) = False Or dgvMoldeProductos.RowCount = 0) Then
                ' Each pending id becomes one INSERT with the current idMolde; a failure partway
                ' leaves the earlier inserts in place, and the Catch only shows the message.
                For Each produc In ltProductos
                    ICLSManttoTablas.operacion("INSERT INTO moldeintegrador (Idprodu01,Id_molde) VALUES (" & produc & ", " & idMolde & ")")
                Next

                ' The integrador flag follows the grid row count after the inserts: 2 or more
                ' rows write 1.
                If (dgvMoldeProductos.RowCount < 2) = False Then
                    ICLSManttoTablas.operacion("Update moldes set integrador=1 where Id_molde=" & idMolde)
                Else
                    ICLSManttoTablas.operacion("Update moldes set integrador=0 where Id_molde=" & idMolde)
                End If


                ltProductos.Clear()
                ltDeletedProductos.Clear()
                ' Reloading from the database shows what was actually stored and turns Agregar and
                ' Aceptar off again.
                getMoldeProductos(idMolde)
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)

            Else
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se puede guardar sin no hay más de dos productos asignados.", 5)
            End If

        Catch exception As Exception
            MessageBox.Show(exception.Message)
        End Try
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        ' This local String hides the idProducto field, so the product selected for adding is not
        ' changed here.
        Dim idProducto As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Requires a selected grid row; the id is found again from the product code in column
            ' 0.
            idProducto = Me.ICLSdevuelveDTS.DevuelveValor("cidprodu01", " mgw10005 ", "WHERE ccodigop01 = '" & Replace(CStr(dgvMoldeProductos.SelectedRows.Item(0).Cells(0).Value), "'", "''") & "'", "S")
        Else
            idProducto = Me.ICLSdevuelveDTS.DevuelveValor("CIDPRODUCTO", " admproductos ", "WHERE CCODIGOPRODUCTO = '" & Replace(CStr(dgvMoldeProductos.SelectedRows.Item(0).Cells(0).Value), "'", "''") & "'", "S")
        End If

        ' The String id is converted for the comparison with the Integer list. A pending id is
        ' only taken off the list, while a stored id is recorded in ltDeletedProductos.
        If ltProductos.Contains(idProducto) Then
            ltProductos.RemoveAt(ltProductos.FindIndex(Function(produc) CInt(idProducto).Equals(produc)))
        Else
            ltDeletedProductos.Add(idProducto)
        End If

        dgvMoldeProductos.Rows.RemoveAt(dgvMoldeProductos.SelectedRows.Item(0).Index)

        ' The DELETE runs at once for both pending and stored products; for a pending product
        ' there is no stored row to remove.
        ICLSManttoTablas.operacion("Delete from moldeintegrador where Idprodu01=" & idProducto & " and Id_molde=" & idMolde)

        If dgvMoldeProductos.RowCount = 0 Then
            tsbCancelar.Enabled = 0
        End If

        ' Enabling Aceptar lets the integrador flag be rewritten from the smaller grid.
        tsbAceptar.Enabled = 1
    End Sub
End Class
