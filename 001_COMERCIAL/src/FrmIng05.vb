''' <summary>
''' Data-entry form that links a product, a mold (the "operation") and a machine, then saves one row
''' into moldes_maquina together with a rate in txtPxH. The rate is worked out in one of three
''' modes: by cycles, by a fixed batch time, or typed in by the user. Codes are entered in a fixed
''' order: product, then mold, then machine. Each code is found either by typing it and leaving the
''' box (LostFocus query) or through the F3 search form, and changing a code clears every field
''' after it. The form-level fields IDpro, proceso, n_cav and v_inef carry the lookup results into
''' the rate formulas and the INSERT. Each query and statement is built for the dialect named in
''' OdbConnection.sTipoSistema.
''' </summary>
Public Class FrmIng05
    ''' <summary>
    ''' Helper instances: reads go through ICLSDevuelveDts, writes through ICLSManttoTablas, and
    ''' status messages in lblMensajes/picMensajes through ICLSLlenaControl.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim IClsInfoCW As New ClsInfoCW
    Dim IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' Product id taken from estruc_producto.idprodu01. It is concatenated unquoted into several
    ''' SQL texts, so it must hold a numeric value before the mold lookup, the duplicate check or
    ''' the INSERT runs.
    ''' </summary>
    Dim IDpro As String = ""
    Dim IDmol As String = ""
    ''' <summary>
    ''' Process key (M.proceso) of the chosen mold. It filters the machines in grupos and selects
    ''' the v_inef row in procesos.
    ''' </summary>
    Dim proceso As String = ""
    ''' <summary>
    ''' Mold cavity count and process value loaded by ConsultarDatosPxH; both fall back to 0 when
    ''' the lookup returns nothing.
    ''' </summary>
    Dim n_cav As Decimal = 0
    Dim v_inef As Decimal = 0

    ''' <summary>
    ''' Nonzero (1, 4 or 7) right after an F3 search on the product, mold or machine box; any other
    ''' key resets it to 0. Only zero is tested, and that is what lets the LostFocus handlers run
    ''' their own query.
    ''' </summary>
    Dim BbanderaF3 As Byte = 0

    Dim rutactual As String
    Dim rutatemp As String

    ''' <summary>
    ''' Disposes the form when its window handle is destroyed, unless disposal is already in
    ''' progress.
    ''' </summary>
    Private Sub FRMING05_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub FRMING05_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rutactual = FrmPrincipal.PRutaEmpresa

        ' For the first system type, the working path is the company path up to its last
        ' backslash, e.g. "C:\Emp\Dir" gives LastIndexOf 6 and Mid(…,1,6) = "C:\Emp"; any other
        ' system uses the fixed name.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            rutatemp = Mid(rutactual, 1, rutactual.LastIndexOf("\"))
        Else
            rutatemp = "CompacWAdmin"
        End If

        ' The connection is opened before any lookup can run from the form's controls.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)

        ICLSConfiguraControl.InicializaForm(Me, "Ciclos de producción")

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)

    End Sub

    Private Sub txtCProducto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCProducto.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Setting the flag before the search means the TAB sent afterwards fires LostFocus
            ' with BbanderaF3 = 1, so the values just copied from the search form are not queried
            ' a second time.
            BbanderaF3 = 1

            Call ConsultaProducto()
            SendKeys.Send("{TAB}")

            Exit Sub
        Else
            BbanderaF3 = 0
        End If
    End Sub
    Private Sub txtCProducto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCProducto.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Enter behaves like Tab, which moves focus away and so triggers the LostFocus lookup.
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
    End Sub
    Private Sub txtCProducto_LostFocus(sender As Object, e As EventArgs) Handles txtCProducto.LostFocus
        Try
            ' The lookup runs only when the code was typed, not when it was just filled by F3.
            If BbanderaF3 = 0 Then

                If txtCProducto.Text <> "" Then

                    Dim DSproductos As New DataSet

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' There is one query per system type; each differs only in table and
                        ' column names. Single quotes in the typed code are doubled so the literal
                        ' stays closed. Products are matched through their estruc_producto row
                        ' with padre '0' or empty.
                        DSproductos = ICLSDevuelveDts.DevuelveDTS("DISTINC M5.cnombrep01 AS nombre, EP.idprodu01 AS EPid", "mgw10005 M5 INNER JOIN estruc_producto EP ON M5.cidprodu01 = EP.idprodu01 AND M5.ccodigop01 = '" & Replace(txtCProducto.Text, "'", "''") & "'", "WHERE M5.cstatusp01=1 AND EP.padre='0' OR EP.padre=''", 0)
                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        DSproductos = ICLSDevuelveDts.DevuelveDTS("DISTINCT M5.CNOMBREPRODUCTO AS nombre, EP.idprodu01 AS EPid", "admProductos M5 INNER JOIN estruc_producto EP ON M5.CIDPRODUCTO = EP.idprodu01 AND M5.CCODIGOPRODUCTO = '" & Replace(txtCProducto.Text, "'", "''") & "'", "WHERE M5.CSTATUSPRODUCTO=1 AND EP.padre='0' OR EP.padre=''", 0)
                    Else
                        DSproductos = ICLSDevuelveDts.DevuelveDTS("DISTINCT M5.ProductName AS nombre, EP.idprodu01 AS EPid", "orgProduct M5 INNER JOIN estruc_producto EP ON M5.ProductID = EP.idprodu01 AND M5.ProductKey = '" & Replace(txtCProducto.Text, "'", "''") & "'", "WHERE (M5.DiscontinuedOn IS NULL or M5.DiscontinuedOn >= GETDATE()) AND EP.padre='0' OR EP.padre=''", 0)
                    End If

                    ' Only the first row is used. When nothing matches, txtNomProducto stays empty
                    ' (TextChanged already cleared it), and that empty name is what blocks the
                    ' mold step and the save.
                    If DSproductos.Tables(0).Rows.Count > 0 Then
                        IDpro = DSproductos.Tables(0).Rows(0).Item("EPid").ToString()
                        txtNomProducto.Text = UCase(DSproductos.Tables(0).Rows(0).Item("nombre").ToString)
                    Else 'NO EXISTE REGISTRO CON ESE CODIGO
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 2)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCProducto_TextChanged(sender As Object, e As EventArgs) Handles txtCProducto.TextChanged
        ' Clearing txtCMolde here fires its own TextChanged, which in turn clears the machine,
        ' cycle, pieces and rate, so editing the product resets everything after it.
        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
        Me.txtNomProducto.Text = ""
        Me.txtCMolde.Text = ""
    End Sub

    Private Sub txtCMolde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCMolde.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' A filled product name serves as proof that a valid product was chosen.
            If txtNomProducto.Text <> "" Then
                BbanderaF3 = 4

                Call ConsultaMolde()
                SendKeys.Send("{TAB}")

            Else
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar el producto", 3)
                Me.txtCProducto.Focus()
                Exit Sub
            End If
        Else
            BbanderaF3 = 0
            Exit Sub
        End If
    End Sub
    Private Sub txtCMolde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCMolde.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
    End Sub
    Private Sub txtCMolde_LostFocus(sender As Object, e As EventArgs) Handles txtCMolde.LostFocus
        Try
            If BbanderaF3 = 0 Then

                If txtNomProducto.Text <> "" Then
                    Dim DSMoldes As New DataSet
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The mold must be linked to the current IDpro in estruc_producto and have
                        ' estado 1 or 3; the alias MOLid actually carries M.proceso.
                        DSMoldes = ICLSDevuelveDts.DevuelveDTS("DISTINC M.nombre AS nombre, M.proceso AS MOLid", "moldes M INNER JOIN estruc_producto EP ON M.id_molde = EP.id_molde AND EP.idprodu01 = " & IDpro, "WHERE M.codigo_m = '" & Replace(txtCMolde.Text, "'", "''") & "' AND (M.estado = 1 OR M.estado = 3)", 0)
                    Else
                        DSMoldes = ICLSDevuelveDts.DevuelveDTS("DISTINCT M.nombre AS nombre, M.proceso AS MOLid", "moldes M INNER JOIN estruc_producto EP ON M.id_molde = EP.id_molde AND EP.idprodu01 = " & IDpro, "WHERE M.codigo_m = '" & Replace(txtCMolde.Text, "'", "''") & "' AND (M.estado = 1 OR M.estado = 3)", 0)
                    End If

                    If DSMoldes.Tables(0).Rows.Count > 0 Then
                        ' proceso and the mold code must both be set before ConsultarDatosPxH,
                        ' because that method reads them to load n_cav and v_inef.
                        proceso = Trim(DSMoldes.Tables(0).Rows(0).Item("MOLid").ToString)
                        txtNomMolde.Text = UCase(DSMoldes.Tables(0).Rows(0).Item("nombre").ToString)
                        Call ConsultarDatosPxH()
                    Else
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 2)
                    End If
                Else
                    txtCMolde.Text = ""
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar el producto", 3)
                    Me.txtCProducto.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCMolde_TextChanged(sender As Object, e As EventArgs) Handles txtCMolde.TextChanged
        ' Any mold change resets the machine, the quantities and the rate to "0", so a rate from a
        ' previous mold is never saved with a new one.
        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
        Me.txtNomMolde.Text = ""
        Me.txtCMaquina.Text = ""
        Me.txtCiclo.Text = ""
        Me.txtPiezasFabricar.Text = ""
        Me.txtPxH.Text = "0"
        Me.chkLEnsam.Checked = False
    End Sub

    Private Sub txtCMaquina_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCMaquina.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Machine lookup needs a resolved mold, because the machine list is filtered by that
            ' mold's proceso.
            If Me.txtNomMolde.Text <> "" Then
                BbanderaF3 = 7

                Call ConsultaMaquina()
                SendKeys.Send("{TAB}")

            Else
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar la Operación", 3)
                Me.txtCMolde.Focus()
                Exit Sub
            End If
        Else
            BbanderaF3 = 0
            Exit Sub
        End If
    End Sub
    Private Sub txtCMaquina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCMaquina.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
    End Sub
    Private Sub txtCMaquina_LostFocus(sender As Object, e As EventArgs) Handles txtCMaquina.LostFocus
        Try
            If BbanderaF3 = 0 Then

                If txtNomMolde.Text <> "" Then
                    Dim DSMaquinas As New DataSet
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Only machines with estado 0 that belong to the mold's process group
                        ' match. The stored key is trimmed before comparing; the two branches
                        ' differ only in trim syntax.
                        DSMaquinas = ICLSDevuelveDts.DevuelveDTS("DISTINC MAQ.nombre AS nombre", "grupos GP INNER JOIN maquinas MAQ ON GP.maquina = MAQ.clave  AND MAQ.estado = 0", "WHERE GP.proceso = '" & proceso & "' AND TRIM(GP.maquina) = '" & Replace(txtCMaquina.Text, "'", "''") & "'", 0)
                    Else
                        DSMaquinas = ICLSDevuelveDts.DevuelveDTS("DISTINCT MAQ.nombre AS nombre", "grupos GP INNER JOIN maquinas MAQ ON GP.maquina = MAQ.clave  AND MAQ.estado = 0", "WHERE GP.proceso = '" & proceso & "' AND RTRIM(LTRIM(GP.maquina)) = '" & Replace(txtCMaquina.Text, "'", "''") & "'", 0)
                    End If

                    If DSMaquinas.Tables(0).Rows.Count > 0 Then
                        txtNomMaquina.Text = UCase(DSMaquinas.Tables(0).Rows(0).Item("nombre").ToString)
                    Else
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", 2)
                    End If
                Else
                    txtCMaquina.Text = ""
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar la Operación", 3)
                    Me.txtCMolde.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCMaquina_TextChanged(sender As Object, e As EventArgs) Handles txtCMaquina.TextChanged
        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
        Me.txtNomMaquina.Text = ""
    End Sub

    Private Sub tstNuevo_Click(sender As Object, e As EventArgs) Handles tstNuevo.Click
        ' After the generic clear, the name boxes are disabled again so they can only be filled by
        ' lookups.
        Call ICLSLlenaControl.limpiarControl(Me, True)
        Me.txtNomProducto.Enabled = False
        Me.txtNomMolde.Enabled = False
        Me.txtNomMaquina.Enabled = False
        Me.txtCiclo.Text = ""
        Me.txtPiezasFabricar.Text = ""
        Me.txtCiclo.Enabled = True

        Me.txtPxH.Text = "0"

        ' Cycles is the default calculation mode for a new entry.
        Me.rdoCiclos.Checked = True
        Me.txtCProducto.Focus()

        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
    End Sub

    Private Sub cmdF3Producto_Click(sender As Object, e As EventArgs) Handles cmdF3Producto.Click
        Call ConsultaProducto()
    End Sub
    ''' <summary>
    ''' Stores the column, table and condition texts in OdbConnection's shared fields and then opens
    ''' the search through BuscaF3, so the order is fixed: fields first, search second, results
    ''' last. GCondicion is left ending in AND, so it is a prefix rather than a complete WHERE
    ''' clause.
    ''' </summary>
    Private Sub ConsultaProducto()
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "M5.ccodigop01"
                OdbConnection.GCampo2 = "M5.cnombrep01"
                OdbConnection.GCampo3 = "EP.idprodu01"

                OdbConnection.Gtabla = "mgw10005 M5 INNER JOIN estruc_producto EP ON M5.cidprodu01 = EP.idprodu01"
                OdbConnection.GCondicion = "WHERE M5.cstatusp01=1 AND EP.padre = '0' OR EP.padre = '' AND"
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCampo1 = "M5.CCODIGOPRODUCTO"
                OdbConnection.GCampo2 = "M5.CNOMBREPRODUCTO"
                OdbConnection.GCampo3 = "EP.idprodu01"

                OdbConnection.Gtabla = "admProductos M5 INNER JOIN estruc_producto EP ON M5.CIDPRODUCTO = EP.idprodu01"
                OdbConnection.GCondicion = "WHERE M5.CSTATUSPRODUCTO=1 AND EP.padre = '0' OR EP.padre = '' AND"
            Else
                OdbConnection.GCampo1 = "M5.ProductKey"
                OdbConnection.GCampo2 = "M5.ProductName"
                OdbConnection.GCampo3 = "EP.idprodu01"

                OdbConnection.Gtabla = "orgProduct M5 INNER JOIN estruc_producto EP ON M5.ProductID = EP.idprodu01"
                OdbConnection.GCondicion = "WHERE (M5.DiscontinuedOn IS NULL or M5.DiscontinuedOn >= GETDATE()) and EP.padre = '0' OR EP.padre = '' AND"
            End If

            ICLSConfiguraControl.BuscaF3(txtCProducto, 0, 0, Nothing)

            ' The chosen code, name and identifier are copied back from the search form's shared
            ' fields; for products the identifier becomes IDpro.
            txtCProducto.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomProducto.Text = Trim(FrmGen002_Busquedas.GDescripcion)
            IDpro = Trim(FrmGen002_Busquedas.Gidentificador)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ConsultaMolde()
        Try

            ' Same search pattern as ConsultaProducto, limited to molds linked to the current
            ' IDpro; the identifier returned here is the mold's proceso.
            OdbConnection.GCampo1 = "M.codigo_m"
            OdbConnection.GCampo2 = "M.nombre"
            OdbConnection.GCampo3 = "M.proceso"

            OdbConnection.Gtabla = "moldes M INNER JOIN estruc_producto EP ON M.id_molde = EP.id_molde AND EP.idprodu01 = " & IDpro
            OdbConnection.GCondicion = "WHERE (M.estado = 1 OR M.estado = 3) AND"

            ICLSConfiguraControl.BuscaF3(txtCMolde, 0, 0, Nothing)
            ' The picked process must have a nonzero v_inef. Otherwise the method leaves before
            ' copying anything, so the mold fields stay as they were.
            If ICLSDevuelveDts.DevuelveValor("v_inef", "procesos", "where clave='" & FrmGen002_Busquedas.Gidentificador & "'", "I") = 0 Then
                MsgBox("El porcentaje de eficiencia del proceso: " & FrmGen002_Busquedas.Gidentificador & " no debe ser 0")
                Exit Sub
            End If
            txtCMolde.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomMolde.Text = Trim(FrmGen002_Busquedas.GDescripcion)
            proceso = Trim(FrmGen002_Busquedas.Gidentificador)

            ' The mold name is checked because the rate inputs are only loaded for a resolved
            ' mold.
            If txtNomMolde.Text <> "" Then
                ConsultarDatosPxH()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ConsultaMaquina()
        Try

            OdbConnection.GCampo1 = "GP.maquina"
            OdbConnection.GCampo2 = "MAQ.nombre"
            ' Code and identifier both come from GP.maquina; only the code is copied back.
            OdbConnection.GCampo3 = "GP.maquina"

            OdbConnection.Gtabla = "grupos GP INNER JOIN maquinas MAQ ON GP.maquina = MAQ.clave AND MAQ.estado = 0"
            ' The machine search is limited to the current mold's process.
            OdbConnection.GCondicion = "WHERE GP.proceso = '" & proceso & "' AND"

            ICLSConfiguraControl.BuscaF3(txtCMaquina, 0, 5, Nothing)

            txtCMaquina.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomMaquina.Text = Trim(FrmGen002_Busquedas.GDescripcion)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdF3Molde_Click(sender As Object, e As EventArgs) Handles cmdF3Molde.Click
        If txtNomProducto.Text <> "" Then
            Call ConsultaMolde()
        Else
            Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar el producto", 3)
            Me.txtCProducto.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cmdF3Maquina_Click(sender As Object, e As EventArgs) Handles cmdF3Maquina.Click
        If txtNomMolde.Text <> "" Then
            Call ConsultaMaquina()
        Else
            Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar la Operación", 3)
            Me.txtCMolde.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads n_cav from the mold row (same filter as the mold lookup) and v_inef from the process
    ''' row. These are the two factors the rate formulas in txtCiclo_TextChanged and
    ''' txtPiezasFabricar_TextChanged use.
    ''' </summary>
    Private Sub ConsultarDatosPxH()
        'Consultar los valores de n_cav y v_inef
        Try
            Dim sDato As String

            sDato = ICLSDevuelveDts.DevuelveValor("M.n_cav", "moldes M INNER JOIN estruc_producto EP ON M.id_molde = EP.id_molde AND EP.idprodu01 = " & IDpro, "WHERE M.codigo_m = '" & Replace(txtCMolde.Text, "'", "''") & "' AND (M.estado = 1 OR M.estado = 3)", "S")
            ' A missing value, returned as "NULL" or empty, becomes 0 so the formulas give 0
            ' instead of failing on conversion.
            If sDato = "NULL" Or sDato = "" Then
                n_cav = 0
            Else
                ' The string is converted to Decimal implicitly; non-numeric text throws and is
                ' reported by the Catch.
                n_cav = sDato
            End If

            sDato = ICLSDevuelveDts.DevuelveValor("v_inef", "procesos", "WHERE clave = '" & proceso & "'", "S")
            If sDato = "NULL" Or sDato = "" Then
                v_inef = 0
            Else
                v_inef = sDato
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCiclo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCiclo.KeyPress
        Call ICLSLlenaControl.numeros(e, txtCiclo, 19, 4)
    End Sub

    Private Sub txtCiclo_TextChanged(sender As Object, e As EventArgs) Handles txtCiclo.TextChanged
        ' Batch mode recalculates as txtPiezasFabricar_TextChanged does; in user mode the rate
        ' is typed directly.
        If txtCiclo.Text <> "" And txtCiclo.Text.Trim <> "." And rdoTiempoUser.Checked = False Then
            ' Batch mode hands off to the pieces handler, so both inputs feed the same formula
            ' whichever one changes.
            If rdoTiempoFijo.Checked = True Then
                txtPiezasFabricar_TextChanged(sender, e)
            Else
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
                ' CDec throws on text that is not a number; the "" and "." guards above rule out
                ' the two partial inputs that typing commonly produces.
                If CDec(txtCiclo.Text) > 0 And rdoCiclos.Checked = True Then
                    If txtNomMolde.Text <> "" Then
                        If rdoTiempoFijo.Checked = True Or rdoTiempoUser.Checked = True Then
                            txtPxH.Text = "0"
                        Else
                            If txtCiclo.Text <> "" And txtCiclo.Text <> "." Then
                                If txtCiclo.Text <> 0 Then
                                    Console.WriteLine(v_inef)
                                    ' The cycles rate is v_inef / cycle × n_cav, cut to three
                                    ' decimals. For example, v_inef 100, cycle 7, n_cav 1 gives
                                    ' 14.2857…; ×1000 = 14285.7, truncated to 14285, /1000 =
                                    ' 14.285.
                                    txtPxH.Text = Math.Truncate(Convert.ToDouble(v_inef) / txtCiclo.Text * Convert.ToDouble(n_cav) * 1000) / 1000
                                Else
                                    txtPxH.Text = "0"
                                End If
                            Else
                                txtPxH.Text = "0"
                            End If

                        End If

                    Else
                        ' Clearing the cycle fires this handler again with empty text, and the
                        ' first guard then stops it.
                        txtCiclo.Text = ""
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar la operación", 3)
                        Me.txtCMolde.Focus()
                    End If
                ElseIf CDec(txtCiclo.Text) <= 0 And rdoCiclos.Checked = True Then
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No puedes poner un número menor o " & vbCr & "igual a cero para el calculo con ciclos" & vbCr, 3)
                End If
            End If

        End If
    End Sub

    Private Sub txtPiezasFabricar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPiezasFabricar.KeyPress
        Call ICLSLlenaControl.numeros(e, txtPiezasFabricar, 19, 2)
    End Sub
    Private Sub txtPiezasFabricar_TextChanged(sender As Object, e As EventArgs) Handles txtPiezasFabricar.TextChanged
        ' The calculation runs only in batch mode (neither cycles nor user time) and only when
        ' both inputs hold more than an empty string or a lone dot.
        If txtCiclo.Text <> "" And txtCiclo.Text.Trim <> "." And txtPiezasFabricar.Text <> "" And txtPiezasFabricar.Text.Trim <> "." And (rdoCiclos.Checked = False And rdoTiempoUser.Checked = False) Then
            Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
            If CDec(txtCiclo.Text) > 0 And CDec(txtPiezasFabricar.Text) > 0 And rdoTiempoFijo.Checked = True Then
                If txtNomMolde.Text <> "" Then
                    If rdoCiclos.Checked = True Or rdoTiempoUser.Checked = True Then
                        txtPxH.Text = "0"
                    Else
                        If txtCiclo.Text <> "" And txtCiclo.Text <> "." And txtPiezasFabricar.Text <> "" And txtPiezasFabricar.Text <> "." Then
                            If txtCiclo.Text <> 0 And txtPiezasFabricar.Text <> 0 Then
                                Console.WriteLine(v_inef)
                                ' Batch rate = v_inef × pieces / (cycle × 3600); the Text values
                                ' are converted to numbers implicitly. For example, v_inef 90,
                                ' pieces 400, cycle 2 gives 36000 / 7200 = 5.
                                txtPxH.Text = Convert.ToDouble(v_inef) * txtPiezasFabricar.Text / (txtCiclo.Text * (3600))
                            Else
                                txtPxH.Text = "0"
                            End If
                        Else
                            txtPxH.Text = "0"
                        End If
                    End If
                Else
                    ' With no mold resolved, the cycle is cleared and focus is sent back to the
                    ' mold box.
                    txtCiclo.Text = ""
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Falta por seleccionar la operación", 3)
                    Me.txtCMolde.Focus()
                End If
            ElseIf CDec(txtCiclo.Text) <= 0 And rdoCiclos.Checked = True Then
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No puedes poner un número menor o " & vbCr & "igual a cero para el calculo con ciclos" & vbCr, 3)
            End If
        Else
            'RDO TIEMPO POR USER
        End If
    End Sub

    ''' <summary>
    ''' Checks that all three codes resolved, then inserts one moldes_maquina row for whichever mode
    ''' is selected. Each mode has its own block with its own duplicate check on product, mold and
    ''' machine. Any exception, including a NumeroSql parse failure, ends up in the MessageBox.
    ''' </summary>
    Private Sub tstGuardar_Click(sender As Object, e As EventArgs) Handles tstGuardar.Click
        Try
            Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 2)

            ' The name boxes are checked rather than the codes, because a name is filled only
            ' after a successful lookup.
            If Me.txtNomProducto.Text = "" Then
                Me.txtCProducto.Text = ""
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se puede guardar por falta de registros", 2)
                Me.txtCProducto.Focus()
                Exit Sub
            End If

            If Me.txtNomMolde.Text = "" Then
                Me.txtCMolde.Text = ""
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se puede guardar por falta de registros", 2)
                Me.txtCMolde.Focus()
                Exit Sub
            End If

            If Me.txtNomMaquina.Text = "" Then
                Me.txtCMaquina.Text = ""
                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se puede guardar por falta de registros", 2)
                Me.txtCMaquina.Focus()
                Exit Sub
            End If

            Dim Dur As Decimal = 0

            ' Every mode except user time needs a nonzero cycle; "" and "." count as 0.
            If rdoTiempoUser.Checked = False Then
                If txtCiclo.Text <> "" And txtCiclo.Text <> "." Then
                    Dur = CDec(txtCiclo.Text)
                End If
                If Dur = 0 Then
                    txtCiclo.Text = ""
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de teclear la duración", 3)
                    Me.txtCiclo.Focus()
                    Exit Sub
                End If
            End If

            ' In cycles mode the integer part of the rate may have at most two digits. "14.285"
            ' splits to "14" and passes; "240" has three digits and is rejected.
            If rdoCiclos.Checked = True Then
                Dim s As String = txtPxH.Text
                Dim valores() As Char = {"."}
                Dim result As Array = s.Split(valores)
                Dim sEntero As String = result(0)
                If sEntero.Length > 2 Then
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Error en la duración", 3)
                    Me.txtCiclo.Focus()
                    Exit Sub
                End If

                ' The mold id is looked up by mold code alone. It then feeds the duplicate check,
                ' which stops the save when the product, mold and machine combination already
                ' exists.
                IDmol = ICLSDevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE codigo_m = '" & Replace(Me.txtCMolde.Text, "'", "''") & "'", "S")

                'Validar si ya existe el producto con esa misma operacion
                If ICLSDevuelveDts.DevuelveBand("idprodu01", "moldes_maquina", "WHERE idprodu01 = " & IDpro & " AND cve_molde = " & IDmol & " AND cve_maq = '" & Replace(Trim(Me.txtCMaquina.Text), "'", "''") & "'") Then
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El producto ya existe con esta operación " & vbCr & "y centro de trabajo", 3)
                    Me.txtCProducto.SelectAll()
                    Me.txtCProducto.Focus()
                    Exit Sub
                End If

                Dim L_ensam As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The boolean literal depends on the system type: ".T."/".F." for the first,
                    ' "1"/"0" for the rest.
                    L_ensam = IIf(chkLEnsam.Checked = True, ".T.", ".F.")
                Else
                    L_ensam = IIf(chkLEnsam.Checked = True, "1", "0")
                End If

                Dim F_trab As String

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    F_trab = ".T."
                Else
                    F_trab = "1"
                End If

                ' The cycles row stores 99, the cycle and the rate as invariant-culture numbers,
                ' mode constant 1 and 0 pieces. Each mode writes its own constants in the fourth
                ' and eighth positions.
                Call ICLSManttoTablas.operacion("INSERT INTO moldes_maquina VALUES (" & IDpro & ", " & IDmol & ", '" & Replace(Trim(Me.txtCMaquina.Text), "'", "''") & "', 99, " & NumeroSql(Me.txtCiclo.Text) & ", " & NumeroSql(Me.txtPxH.Text) & ", " & L_ensam & ", 1, 0," & F_trab & ")")

                ' Only the cycles path renumbers nivel_maq after inserting.
                Call ReordenarNivelMaq(IDpro, IDmol)

                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
                Me.txtCProducto.Focus()

            End If

            If rdoTiempoFijo.Checked = True Then
                If Me.txtCiclo.Text.Trim <> "" Then
                    ' Batch mode also needs a piece count, which is stored in the ninth position.
                    If Me.txtPiezasFabricar.Text = "" Then
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Debe de existir piezas a fabricar", 3)
                        Exit Sub
                    End If

                    IDmol = ICLSDevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE codigo_m = '" & Replace(Trim(Me.txtCMolde.Text), "'", "''") & "'", "S")

                    'Validar si ya existe el producto con esa misma operacion
                    If ICLSDevuelveDts.DevuelveBand("idprodu01", "moldes_maquina", "WHERE idprodu01 = " & IDpro & " AND cve_molde = " & IDmol & " AND cve_maq = '" & Replace(Trim(Me.txtCMaquina.Text), "'", "''") & "'") Then
                        Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El producto ya existe con esta operación " & vbCr & "en tiempo bach", 3)
                        Me.txtCProducto.SelectAll()
                        Me.txtCProducto.Focus()
                        Exit Sub
                    End If

                    Dim L_ensam As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        L_ensam = IIf(chkLEnsam.Checked = True, ".T.", ".F.")
                    Else
                        L_ensam = IIf(chkLEnsam.Checked = True, "1", "0")
                    End If

                    Dim F_trab As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        F_trab = ".T."
                    Else
                        F_trab = "1"
                    End If

                    ' The batch row stores 1, the cycle, the computed rate, mode constant 2 and
                    ' the pieces.
                    Call ICLSManttoTablas.operacion("INSERT INTO moldes_maquina VALUES (" & IDpro & ", " & IDmol & ", '" & Replace(Trim(Me.txtCMaquina.Text), "'", "''") & "', 1, " & NumeroSql(Me.txtCiclo.Text) & ", " & NumeroSql(Me.txtPxH.Text) & ", " & L_ensam & ", 2, " & NumeroSql(Me.txtPiezasFabricar.Text) & "," & F_trab & ")")

                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
                    Me.txtCProducto.Focus()
                Else
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No se puede guardar una operación en tiempo bach sin establecer duración.", 3)
                    Exit Sub
                End If
            End If

            ' User-time mode skips the cycle check and stores 0 for the cycle, with the typed rate
            ' and mode constant 3.
            If rdoTiempoUser.Checked = True Then
                IDmol = ICLSDevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE codigo_m = '" & Replace(Trim(Me.txtCMolde.Text), "'", "''") & "'", "S")

                'Validar si ya existe el producto con esa misma operacion
                If ICLSDevuelveDts.DevuelveBand("idprodu01", "moldes_maquina", "WHERE idprodu01 = " & IDpro & " AND cve_molde = " & IDmol & " AND cve_maq = '" & Replace(Trim(Me.txtCMaquina.Text), "'", "''") & "'") Then
                    Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El producto ya existe con esta operación en  " & vbCr & "Tiempo definido por el usuario", 3)
                    Me.txtCProducto.SelectAll()
                    Me.txtCProducto.Focus()
                    Exit Sub
                End If

                Dim L_ensam As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    L_ensam = IIf(chkLEnsam.Checked = True, ".T.", ".F.")
                Else
                    L_ensam = IIf(chkLEnsam.Checked = True, "1", "0")
                End If

                Dim F_trab As String
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    F_trab = ".T."
                Else
                    F_trab = "1"
                End If

                Call ICLSManttoTablas.operacion("INSERT INTO moldes_maquina VALUES (" & IDpro & ", " & IDmol & ", '" & Replace(Trim(Me.txtCMaquina.Text), "'", "''") & "', 1, 0, " & NumeroSql(Me.txtPxH.Text) & ", " & L_ensam & ", 3, 0," & F_trab & ")")

                Call ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Proceso terminado... Puede continuar", 1)
                Me.txtCProducto.Focus()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reassigns nivel_maq for every active row of one product and mold, ranked by p_hora. The rows
    ''' are read into a DataSet, levels are set in memory, and each row is written back with its own
    ''' UPDATE.
    ''' </summary>
    Private Sub ReordenarNivelMaq(ByVal producto As String, ByVal molde As String)
        Dim ds As New DataSet
        Try
            ' This same value both selects the rows and appears in each UPDATE's WHERE clause.
            Dim sF_trab As String = ValorFoxPro(True)
            ds = ICLSDevuelveDts.DevuelveDTS("*", "moldes_maquina ", "WHERE idprodu01 = " & producto & " AND cve_molde = " & molde & " AND ftrabajo = " & sF_trab, 0)
            If ds.Tables(0).Rows.Count > 0 Then
                For Each row As Data.DataRow In ds.Tables(0).Rows 'se dejan en 0 todos los valores de nivel_maq para reordenar por p_hora
                    row("nivel_maq") = 0
                Next
                Dim i As Integer
                'SE PROGRAMA EL METODO QUE RECIBE EL PRODUCTO, POR CADA PRODUCTO HAY UN PROCESO, PARA REACOMODAR LOS MAS RAPIDOS Y LIGEROS
                i = ds.Tables(0).Rows.Count()

                While i > 0 'Se pasa por todo el loop del proceso, iniciando desde la ultima maquina y acomodando todas las maquinas de acuerdo al numero de procesos(i).
                    Dim ii As Integer = 0
                    For index As Integer = 0 To (ds.Tables(0).Rows.Count() - 1) Step 1
                        ' Finds the first row still at level 0, as the starting candidate for this
                        ' round.
                        If ds.Tables(0).Rows(index).Item("nivel_maq") = 0 Then
                            ii = index
                            Exit For
                        End If
                    Next
                    Dim Mas_lenta As Integer = ii

                    ' Among the rows still unassigned, the lowest p_hora wins; on a tie the
                    ' earlier row is kept.
                    For posmaq As Integer = (Mas_lenta + 1) To (ds.Tables(0).Rows.Count() - 1) Step 1
                        If ds.Tables(0).Rows(posmaq).Item("nivel_maq") = 0 Then
                            If ds.Tables(0).Rows(posmaq).Item("p_hora") < ds.Tables(0).Rows(Mas_lenta).Item("p_hora") Then
                                Mas_lenta = posmaq
                            End If
                        End If
                    Next
                    ' Levels are handed out from the row count down to 1. For p_hora 10, 30, 20,
                    ' the row with 10 gets 3, the one with 20 gets 2, and the one with 30 gets 1.
                    ds.Tables(0).Rows(Mas_lenta).Item("nivel_maq") = i
                    i -= 1
                End While
                For Each row As Data.DataRow In ds.Tables(0).Rows
                    Dim sL_ensam As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' l_ensamble is compared as the text "True" and turned back into the
                        ' system's boolean literal so the UPDATE matches the stored row.
                        sL_ensam = IIf(row("l_ensamble") = "True", ".T.", ".F.")
                    Else
                        sL_ensam = IIf(row("l_ensamble") = "True", "1", "0")
                    End If
                    ' Each row is identified by product, mold, machine, l_ensamble and ftrabajo.
                    Call ICLSManttoTablas.operacion("UPDATE moldes_maquina SET nivel_maq = " & row("nivel_maq") & " WHERE idprodu01 = " & row("idprodu01") & " AND cve_molde = " & row("cve_molde") & " AND cve_maq = '" & Replace(Trim(row("cve_maq")), "'", "''") & "'" & " AND l_ensamble = " & sL_ensam & " AND ftrabajo = " & sF_trab)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Parses and reformats with the invariant culture, so the SQL literal always uses "." whatever
    ''' the user's locale. Float style also accepts an exponent ("1e2" becomes "100"); empty or
    ''' non-numeric text throws a FormatException.
    ''' </summary>
    Private Function NumeroSql(ByVal sValor As String) As String
        Return Decimal.Parse(sValor, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub tstConsultar_Click(sender As Object, e As EventArgs) Handles tstConsultar.Click
        ' Opens the lookup form modally.
        FrmIng09.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler does not test Checked, so it runs both when this option is selected and when it
    ''' is deselected; it resets both inputs and locks the rate box.
    ''' </summary>
    Private Sub rdoTiempoFijo_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTiempoFijo.CheckedChanged
        txtCiclo.Text = ""
        txtPiezasFabricar.Text = ""
        txtCiclo.Enabled = True
        txtPiezasFabricar.Enabled = True
        txtPxH.Text = "1"
        txtPxH.Enabled = False

    End Sub

    ''' <summary>
    ''' Cycles mode computes the rate, so the rate box is locked and starts at "0".
    ''' </summary>
    Private Sub rdoCiclos_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCiclos.CheckedChanged
        txtCiclo.Text = ""
        txtPiezasFabricar.Text = ""
        txtCiclo.Enabled = True
        txtPiezasFabricar.Enabled = True
        txtPxH.Text = "0"
        txtPxH.Enabled = False
        Me.Label10.Text = "Piezas por Hora"
    End Sub

    ''' <summary>
    ''' User-time mode disables the cycle and lets the rate be typed directly; the rate is validated
    ''' by OnlyNumbers.
    ''' </summary>
    Private Sub rdoTiempoUser_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTiempoUser.CheckedChanged
        Me.txtCiclo.Text = "0"
        Me.txtPiezasFabricar.Text = "0"
        Me.txtCiclo.Enabled = False
        Me.txtPiezasFabricar.Enabled = True
        Me.txtPxH.Text = "0"
        Me.txtPxH.Enabled = True
        Me.Label10.Text = "Piezas por Hora"
    End Sub

    ''' <summary>
    ''' Returns True to reject the key. Digits, Backspace and a first "." are accepted; with
    ''' bDecimal a second "." is rejected (typing "." into "12." returns True); any other character
    ''' is rejected.
    ''' </summary>
    Public Function OnlyNumbers(txtPxH As TextBox, Character As Char, bDecimal As Boolean) As Boolean
        If Char.IsNumber(Character) Or Character = Convert.ToChar(Keys.Back) Or (Character = ".") Then
            If Character = "." Then
                If bDecimal = True Then
                    If (txtPxH.Text.IndexOf(".") <> -1) Then
                        Return True
                    End If
                Else
                    Return True
                End If
            End If
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtPxH_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPxH.KeyPress
        ' Handled = True suppresses the character.
        e.Handled = OnlyNumbers(Me.txtPxH, e.KeyChar, True)
    End Sub

    Private Sub FrmIng05_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'validaciones para preguntar si se desea guardar datos, antes de salir.
        Dim bGuardar As Boolean = False

        ' When all three codes are filled, the prompt appears only if no matching moldes_maquina
        ' row exists, that is when the lookup returns the text "NULL".
        If txtCProducto.Text <> "" And txtCMolde.Text <> "" And txtCMaquina.Text <> "" Then
            IDmol = ICLSDevuelveDts.DevuelveValor("id_molde", "moldes", "WHERE codigo_m = '" & Replace(Me.txtCMolde.Text, "'", "''") & "'", "S")
            If ICLSDevuelveDts.DevuelveValor("cve_maq", "moldes_maquina", "where idprodu01=" & IDpro & " and cve_molde=" & IDmol & " and cve_maq='" & Replace(txtCMaquina.Text, "'", "''") & "'", "S") = "NULL" Then
                bGuardar = True
            End If
        ElseIf txtCProducto.Text <> "" Then
            bGuardar = True
        ElseIf txtCMolde.Text <> "" Then
            bGuardar = True
        ElseIf txtCMaquina.Text <> "" Then
            bGuardar = True
        End If

        If bGuardar = True Then
            ' Answering No cancels the close.
            If MsgBox("Deseas salir del módulo sin guardar cambios", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

End Class
