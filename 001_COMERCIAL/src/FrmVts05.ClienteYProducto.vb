' Lets the user pick a customer and a product by code for a price-list screen, querying one of
' three database layouts chosen by OdbConnection.sTipoSistema. Load opens the connection and reads
' the price decimal count into decim, which every later FormatNumber call uses. Leaving a code box
' looks the code up, fills the name, and sets idClien or idProd, with "0" meaning nothing matched.
' F3 instead opens a search through ConsultaCliente or ConsultaProducto and sets BbanderaF3 so the
' following focus loss skips the lookup. A customer match also calls CargarClienLista to fill
' dgvListaClien.
Partial Public Class FrmVts05
    Inherits System.Windows.Forms.Form

    Private Sub FrmVts05_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        rutactual = FrmPrincipal.PRutaEmpresa

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Mid is 1-based, so this starts at the seventh character and takes as many characters
            ' as the zero-based index of the last backslash, stopping at the end of the string;
            ' for "C:\Datos\Empresas\Demo" the index is 17 and the result is "os\Empresas\Demo".
            rutatemp = Mid(rutactual, 7, rutactual.LastIndexOf("\"))
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            rutatemp = "CompacWAdmin"
        Else
            rutatemp = rutactual
        End If

        ' The connection must exist before the DevuelveValor calls below and before any lookup
        ' handler runs.
        OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)

        ICLSConfiguraControl.InicializaForm(Me, "Lista de Precios con % de Ajuste - Carta de Aprobación")

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            MUdP = ICLSDevuelveDts.DevuelveValor(" cbanmarg01 ", "mgw10000 ", "", "S")
            decim = ICLSDevuelveDts.DevuelveValor(" cdecimal02 ", " mgw10000 ", "", "S")
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            MUdP = ICLSDevuelveDts.DevuelveValor("CBANMARGENUTILIDAD", "admParametros", "", "S")
            decim = ICLSDevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", " admParametros", "", "S")
        Else
            MUdP = 0
            ' The third layout has no margin setting here, so MUdP is fixed at 0 and only the
            ' decimal count is read from engParameter.
            decim = ICLSDevuelveDts.DevuelveValor("Value", " engParameter", "where [key] like 'CPUnitPriceDecimal'", "S")
        End If

        ' decim sets the digits after the decimal point, so with decim = 2 both boxes show "0.00".
        txtPrecioProd.Text = FormatNumber(0, decim)
        txtPrecioL.Text = FormatNumber(0, decim)

        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

    End Sub

    Private Sub FrmVts05_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        ' Disposes the form once its window handle is gone, unless disposal is already under way.
        If Not Me.Disposing Then Me.Dispose()

    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click

        Me.Close()

    End Sub

    Private Sub txtCCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCCliente.KeyDown

        If e.KeyCode = Keys.F3 Then

            ' The F3 search fills the customer fields itself, and the Tab sent next fires
            ' LostFocus; the flag value 1 makes that handler skip a second lookup.
            BbanderaF3 = 1
            ConsultaCliente()

            SendKeys.Send("{TAB}")

        Else

            ' Any other key clears the flag, so a code typed after a search is looked up again on
            ' leaving the box.
            BbanderaF3 = 0

        End If

    End Sub

    Private Sub txtCCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCCliente.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            ' Enter acts as Tab, moving focus away and so running the LostFocus lookup.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCCliente.LostFocus

        Try
            If BbanderaF3 = 0 Then

                ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

                If txtCCliente.Text <> "" Then
                    Dim dtsCliente As New DataSet


                    If OdbConnection.sTipoSistema = "AdminPAQ" Then

                        ' Doubling single quotes keeps the code inside the SQL literal, so O'Neil
                        ' becomes 'O''Neil'; only customer types 1 and 2 match.
                        dtsCliente = ICLSDevuelveDts.DevuelveDTS("DISTINCT CRAZONSO01 AS nombre, CIDCLIEN01 AS id", "mgw10002", "WHERE CCODIGOC01 = '" & Replace(Trim(txtCCliente.Text), "'", "''") & "' AND (CTIPOCLI01 = 1 OR CTIPOCLI01 = 2)")

                    Else

                        ' Every system other than the mgw layout, including the third layout, is
                        ' queried through admClientes here.
                        dtsCliente = ICLSDevuelveDts.DevuelveDTS("DISTINCT CRAZONSOCIAL AS nombre, CIDCLIENTEPROVEEDOR AS id", "admClientes", "WHERE CCODIGOCLIENTE = '" & Replace(Trim(txtCCliente.Text), "'", "''") & "' AND (CTIPOCLIENTE = 1 OR CTIPOCLIENTE = 2)")

                    End If


                    ' Each completed lookup clears the discount and txtCodCliente, whether or not
                    ' a customer is found.
                    txtDescuento.Text = FormatNumber(0, decim)
                    txtCodCliente.Text = ""

                    ' Only the first returned row is used.
                    If dtsCliente.Tables(0).Rows.Count > 0 Then
                        idClien = (dtsCliente.Tables(0).Rows(0)("id").ToString())
                        txtNomCliente.Text = Trim(UCase(dtsCliente.Tables(0).Rows(0)("nombre").ToString()))
                        CargarClienLista()
                    Else
                        idClien = "0"
                        ' Clone copies the columns of dttClienteLista but none of its rows, so the
                        ' grid keeps its layout and shows nothing.
                        Dim copia As DataTable = dttClienteLista.Clone
                        dgvListaClien.DataSource = copia

                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Registro no encontrado", CLSLlenaControl.msgIcono.INFORMACION)
                    End If

                Else
                    ' An emptied code box clears the grid only when it currently holds rows.
                    If dgvListaClien.Rows.Count > 0 Then
                        Dim copia1 As DataTable = dttClienteLista.Clone
                        dgvListaClien.DataSource = copia1
                    End If
                End If

            End If

        Catch ex As Exception
            ' Any failure in the lookup is shown as a message, and the handler ends without
            ' restoring the fields it has already changed.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub txtCCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCCliente.TextChanged

        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

        ' Clearing the name on every edit stops a name from an earlier code staying beside a new
        ' one.
        txtNomCliente.Text = ""

    End Sub

    Private Sub txtCProducto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCProducto.KeyDown

        ' Every key press in the product box clears the message area, before the F3 check.
        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

        If e.KeyCode = Keys.F3 Then

            BbanderaF3 = 1
            ConsultaProducto()

            SendKeys.Send("{TAB}")

        Else

            BbanderaF3 = 0

        End If

    End Sub

    Private Sub txtCProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCProducto.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCProducto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCProducto.LostFocus

        Try

            If BbanderaF3 = 0 Then

                ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

                If txtCProducto.Text <> "" Then
                    Dim dtsProducto As New DataSet

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then

                        dtsProducto = ICLSDevuelveDts.DevuelveDTS("DISTINCT CNOMBREP01 AS nombre, CIDPRODU01 AS id, CPRECIO1, CIMPORTE01", "mgw10005", "WHERE cstatusp01 = 1 AND CTIPOPRO01 = 1 AND CCODIGOP01 = '" & Replace(Trim(txtCProducto.Text), "'", "''") & "'")

                    Else

                        ' The extra amount column is aliased to CIMPORTE01, so the read into
                        ' uEmpaque below works with both layouts.
                        dtsProducto = ICLSDevuelveDts.DevuelveDTS("DISTINCT CNOMBREPRODUCTO AS nombre, CIDPRODUCTO AS id, CPRECIO1, CIMPORTEEXTRA1 as CIMPORTE01", "admProductos", "WHERE CSTATUSPRODUCTO = 1 AND CTIPOPRODUCTO = 1 AND CCODIGOPRODUCTO = '" & Replace(Trim(txtCProducto.Text), "'", "''") & "'")

                    End If

                    txtDescuento.Text = FormatNumber(0, decim)
                    ' A product lookup also resets the discount and txtCodCliente.
                    txtCodCliente.Text = ""

                    If dtsProducto.Tables(0).Rows.Count > 0 Then
                        idProd = dtsProducto.Tables(0).Rows(0)("id").ToString()
                        txtNomProducto.Text = Trim(UCase(dtsProducto.Tables(0).Rows(0)("nombre").ToString()))
                        ' FormatNumber turns the CPRECIO1 text into a number and rounds it to
                        ' decim places.
                        txtPrecioL.Text = FormatNumber(dtsProducto.Tables(0).Rows(0)("CPRECIO1").ToString(), decim)
                        uEmpaque = dtsProducto.Tables(0).Rows(0)("CIMPORTE01").ToString()
                    Else
                        ' On no match, the name stays empty because TextChanged already cleared
                        ' it, and the list price drops to zero.
                        txtPrecioL.Text = FormatNumber(0, decim)
                        idProd = "0"

                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Registro no encontrado", CLSLlenaControl.msgIcono.INFORMACION)

                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtCProducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCProducto.TextChanged

        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

        txtNomProducto.Text = ""
        ' Resetting idProd on every edit means a product id is kept only after a lookup succeeds
        ' for the current text.
        idProd = "0"

    End Sub

    ''' <summary>
    ''' Sets the shared OdbConnection search fields (code, description, id columns, table,
    ''' condition) for the active layout, then runs BuscaF3 and copies the chosen values from
    ''' FrmGen002_Busquedas into the customer boxes. Each GCondicion ends in AND, so it is not a
    ''' complete WHERE clause by itself. The third layout limits customers to the company in
    ''' iIdEmpresa, keeps rows whose BlackListStatusID is null (isnull turns it into 0) or anything
    ''' but 3, and requires IsOwned = 0.
    ''' </summary>
    Private Sub ConsultaCliente()

        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", CLSLlenaControl.msgIcono.INFORMACION)

        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "CCODIGOC01"
                OdbConnection.GCampo2 = "CRAZONSO01"
                OdbConnection.GCampo3 = "CIDCLIEN01"
                OdbConnection.Gtabla = "mgw10002"
                OdbConnection.GCondicion = "WHERE (CTIPOCLI01 = 1 OR CTIPOCLI01 = 2) AND"
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCampo1 = "CCODIGOCLIENTE"
                OdbConnection.GCampo2 = "CRAZONSOCIAL"
                OdbConnection.GCampo3 = "CIDCLIENTEPROVEEDOR"
                OdbConnection.Gtabla = "admClientes"
                OdbConnection.GCondicion = "WHERE (CTIPOCLIENTE = 1 OR CTIPOCLIENTE = 2) AND"

            Else

                OdbConnection.GCampo1 = "be.BusinessEntityKey"
                OdbConnection.GCampo2 = "be.OfficialName"
                OdbConnection.GCampo3 = "c.CustomerID"
                OdbConnection.Gtabla = "orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID"
                OdbConnection.GCondicion = "WHERE c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and isnull(c.BlackListStatusID, 0) <> 3 and be.IsOwned = 0 AND"

            End If

            ICLSConfiguraControl.BuscaF3(Me.txtCCliente, 9, 50, Nothing)

            txtDescuento.Text = FormatNumber(0, decim)
            txtCodCliente.Text = ""

            ' Setting the code fires TextChanged, which clears the name, so the name has to be
            ' assigned after the code.
            txtCCliente.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomCliente.Text = Trim(FrmGen002_Busquedas.GDescripcion)

            idClien = "0"
            ' An empty description counts as no selection, so idClien stays "0".
            If txtNomCliente.Text <> "" Then
                idClien = Trim(FrmGen002_Busquedas.Gidentificador)
            End If

            ' The client list is reloaded even when idClien is "0".
            CargarClienLista()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
