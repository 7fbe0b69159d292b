' Partial form code that lets the user pick a product, enter an adjustment percentage applied to
' its list price, view a client's saved product list, and add an entry after validation. Which
' tables and columns are queried depends on sTipoSistema, and the three product schemas are
' aliased to one set of column names. ConsultaProducto must run before tstAgregar_Click: it fills
' txtPrecioL and idProd, and the add step uses both in its checks and cost queries. The discount
' handlers share the valor and ajuste fields and rewrite txtPrecioProd as percentage / 100 × list
' price.
Partial Public Class FrmVts05
    Inherits Form

    Private Sub ConsultaProducto()

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")

        Try

            ' These globals configure the shared F3 search for the product table of the active
            ' schema. gCondicion ends in AND, so it only forms valid SQL once further criteria are
            ' appended to it.
            If sTipoSistema = "AdminPAQ" Then
                gCampo1 = "CCODIGOP01"
                gCampo2 = "CNOMBREP01"
                gCampo3 = "CIDPRODU01"
                gTabla = "mgw10005"
                gCondicion = "WHERE cstatusp01 = 1 AND CTIPOPRO01 = 1 AND"
            Else
                gCampo1 = "CCODIGOPRODUCTO"
                gCampo2 = "CNOMBREPRODUCTO"
                gCampo3 = "CIDPRODUCTO"
                gTabla = "admProductos"
                gCondicion = "WHERE CSTATUSPRODUCTO = 1 AND CTIPOPRODUCTO = 1 AND"
            End If

            ' After the search dialog closes, the chosen row is read from FrmGen002_Busquedas's
            ' GCodigo, GDescripcion and Gidentificador, not from a return value.
            ICLSConfiguraControl.BuscaF3(txtCProducto, codString, codInt, Nothing)

            txtCProducto.Text = Trim(FrmGen002_Busquedas.GCodigo)
            txtNomProducto.Text = Trim(FrmGen002_Busquedas.GDescripcion)
            idProd = Trim(FrmGen002_Busquedas.Gidentificador)

            ''Aqui se resetea el contenido cada que se hace una nueva busquena
            ''ya que al ingrasar un nuevo producto queda con el valor del anterrior
            txtDescuento.Text = FormatNumber(0, decim)
            txtPrecioProd.Text = FormatNumber(numero, decim)
            txtCodCliente.Text = "" ''Se vacia para poder mostrar el precio del ERP siempre y cuando el producto tenga precio ERP

            ''Tomo el precio el los productos
            ''Sino encuentra el precio del producto ni si quieta ingresar los datos.
            If idProd <> "" Then
                Dim dtts As New DataTable

                If sTipoSistema = "AdminPAQ" Then
                    ' Single quotes in the code are doubled so the typed value stays inside the
                    ' SQL string literal.
                    dtts = ICLSDevuelveDts.DevuelveDTS("CPRECIO1, CIMPORTE01", "mgw10005", "WHERE cstatusp01 = 1 AND CTIPOPRO01 = 1 AND CCODIGOP01 = '" & Replace(Trim(txtCProducto.Text), "'", "''") & "'", 0).Tables(0)
                Else
                    ' CIMPORTEEXTRA1 is aliased to CIMPORTE01 so the line below reads one column
                    ' name for both schemas.
                    dtts = ICLSDevuelveDts.DevuelveDTS("CPRECIO1,CIMPORTEEXTRA1 as CIMPORTE01", "admProductos", "WHERE CSTATUSPRODUCTO = 1 AND CTIPOPRODUCTO = 1 AND CCODIGOPRODUCTO = '" & Replace(Trim(txtCProducto.Text), "'", "''") & "'", CINT8BYTES).Tables(0)
                End If

                ' If the code matches no active row, Rows(CERO) throws and the Catch shows the
                ' message instead of filling the price.
                txtPrecioL.Text = FormatNumber(dtts.Rows(CERO)("CPRECIO1").ToString, decim)
                uEmpaque = CDec(dtts.Rows(CERO)("CIMPORTE01").ToString)

                ' The text was formatted with decim decimals, so these literal checks detect a
                ' zero price only for the decimal counts they list.
                If txtPrecioL.Text = "0" Or txtPrecioL.Text = "0.0" Or txtPrecioL.Text = "0.00" Then
                    ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "No existe el precio del producto en lista de precios 1 de LORLERELi", 1)
                    ' With no list price, the discount box is locked so no adjustment can be
                    ' computed against zero.
                    txtDescuento.Enabled = False
                Else
                    txtDescuento.Enabled = True
                End If

            Else
                txtPrecioL.Text = FormatNumber(numero, decim)
                idProd = "0" ''pongo esta variable ya que vuelve a tomarla de la DB
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmdF3Clientes_Click(sender As Object, e As EventArgs) Handles cmdF3Clientes.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        ConsultaCliente()
    End Sub

    Private Sub cmdF3Productos_Click(sender As Object, e As EventArgs) Handles cmdF3Productos.Click
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        ConsultaProducto()
    End Sub

    Private Sub CargarClienLista()
        ' The flag is reset before loading and set only after the grid is bound. An exception
        ' therefore leaves it at the reset value.
        datCargados = CERO

        Try

            Dim dtt As New DataSet
            If sTipoSistema = "AdminPAQ" Then
                ' The three schema branches alias their product code, name, amount and id columns
                ' to CCODIGOP01, CNOMBREP01, CIMPORTE01 and CIDPRODU01. Grid column references and
                ' later code can then use one set of names.
                dtt = ICLSDevuelveDts.DevuelveDTS("P.CCODIGOP01, P.CNOMBREP01, L.descuento, L.CLIENTEPRO, ALLTRIM(STR(P.CIMPORTE01)) AS CIMPORTE01, L.FECHA_MOD, L.CARTA_A, L.REVISION, L.MICROBIO, L.FLUORINADO, L.DOLARES, L.TIPOCAMBIO, L.CIDCLIEN01, P.CIDPRODU01, P.CPRECIO1", "LISTA_v2 L INNER JOIN mgw10005 P ON P.CIDPRODU01 = L.CIDPRODU01", "WHERE L.CIDCLIEN01 = " & idClien & " ORDER BY CCODIGOP01", codInt)
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                dtt = ICLSDevuelveDts.DevuelveDTS("P.CCODIGOPRODUCTO as CCODIGOP01,P.CNOMBREPRODUCTO as CNOMBREP01,L.descuento,L.CLIENTEPRO,RTRIM(LTRIM(STR(P.CIMPORTEEXTRA1))) AS CIMPORTE01,L.FECHA_MOD,L.CARTA_A,L.REVISION,L.MICROBIO,L.FLUORINADO,L.DOLARES,L.TIPOCAMBIO,L.CIDCLIEN01,P.CIDPRODUCTO as CIDPRODU01,P.CPRECIO1", "LISTA_v2 L INNER JOIN admProductos P ON P.CIDPRODUCTO=L.CIDPRODU01", "WHERE L.CIDCLIEN01 = " & idClien & " ORDER BY CCODIGOPRODUCTO", 0)
            Else
                dtt = ICLSDevuelveDts.DevuelveDTS("P.ProductKey as CCODIGOP01,P.ProductName as CNOMBREP01,L.descuento,L.CLIENTEPRO,RTRIM(LTRIM(STR(P.CIMPORTEEXTRA1))) AS CIMPORTE01,L.FECHA_MOD,L.CARTA_A,L.REVISION," & _
                                                  "L.MICROBIO,L.FLUORINADO,L.DOLARES,L.TIPOCAMBIO,L.CIDCLIEN01,P.ProductID as CIDPRODU01,P.CPRECIO1", "LISTA_v2 L INNER JOIN orgProduct P ON P.ProductID=L.CIDPRODU01", "WHERE L.CIDCLIEN01 = " & idClien & " ORDER BY ProductKey", CINTSOFTRESTAURANT)
            End If
            dttClienteLista = dtt.Tables(CERO)
            dgvListaClien.DataSource = dttClienteLista
            dgvListaClien.Columns("TIPOCAMBIO").Visible = codInt
            ' The client and product ids stay in the bound table for lookups but are hidden from
            ' the user.
            dgvListaClien.Columns("CIDCLIEN01").Visible = False
            dgvListaClien.Columns("CIDPRODU01").Visible = False

            If dgvListaClien.Rows.Count <> 0 Then
                ICLSLlenaControl.TrimDataGridView(dgvListaClien)
                ' After trimming, the current values become the original ones, so RowState shows
                ' only edits made after loading.
                dttClienteLista.AcceptChanges()
                dgvListaClien.ClearSelection()
            End If

            datCargados = US

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtDescuento_KeyUp(sender As Object, e As KeyEventArgs) Handles txtDescuento.KeyUp
        ' KeyUp runs after the deletion is already in Text, so the percentage is read as is.
        ' Clearing the box shows a zero price.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            If txtDescuento.Text <> "" Then
                ''Status de la tecla de borrado
                ''Me cuido de ponerle el maximo de limite
                valor = txtDescuento.Text
                ' Example: deleting down to "15" on a 200 list price gives ajuste 0.15 and a
                ' product price of 30.
                If valor >= CERO And valor <= 1001 Then
                    ajuste = valor / 100
                    txtPrecioProd.Text = ajuste * CDbl(txtPrecioL.Text)
                    txtPrecioProd.Text = FormatNumber(txtPrecioProd.Text, decim)
                End If
            Else
                txtPrecioProd.Text = FormatNumber(0, decim)
            End If
        End If
    End Sub

    Private Sub txtDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescuento.KeyPress
        Dim tecla As String = e.KeyChar

        ''El siguiente procedimiento me devuelve el valor que se esta ingrando
        ICLSLlenaControl.numeros(e, txtDescuento, CINT6BYTES, decim) ''este parrafo me probisiona del uso exclusico de numeros debido a que el parametro de salida 3 es a la tuve la capasidad del campo en la db

        If tecla = "1" Or e.KeyChar = "2" Or tecla = "3" Or tecla = "4" Or tecla = "5" Or
            tecla = "6" Or tecla = "7" Or tecla = "8" Or tecla = "9" Or tecla = "0" Or tecla = "." Or tecla = "-" Then
            ''Status de tecla facil de asignar
            ''Me cuido de ponerle el maximo de limite
            If Not IsNumeric(txtDescuento.Text & tecla) Then Exit Sub
            ' During KeyPress the pressed character is not yet in Text, so it is appended to
            ' compute the value the box is about to hold. The IsNumeric check above skips input
            ' such as a second decimal point.
            valor = txtDescuento.Text & tecla

            If valor >= CERO And valor <= 1001 Then
                ajuste = valor / 100
                txtPrecioProd.Text = ajuste * CDbl(txtPrecioL.Text)
                ' Example: "2" then "0" gives 20; on a 250 list price this shows 50.
                txtPrecioProd.Text = FormatNumber(txtPrecioProd.Text, decim)
            End If
        End If
    End Sub

    Private Sub txtDescuento_TextChanged(sender As Object, e As EventArgs) Handles txtDescuento.TextChanged

        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")

        ' "" and "." are skipped because CDec cannot convert them while the user is still typing.
        If txtDescuento.Text <> "" And txtDescuento.Text <> "." Then

            ' Values above 1000.99 post a warning and overwrite the computed price, even though
            ' the key handlers accept up to 1001.
            If CDec(txtDescuento.Text) > 1000.99 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El % de ajuste del producto no puede ser mayor de 1000", 1)
                txtPrecioProd.Text = FormatNumber(NoRegistros, decim)
            End If

        End If

    End Sub

    Private Sub tstAgregar_Click(sender As Object, e As EventArgs) Handles tstAgregar.Click

        ' Every check below runs, so several problems are flagged in one click. A missing client
        ' takes focus after a missing product, because its check runs later.
        Dim Reg As Integer = ValFalso

        If txtNomProducto.Text = "" Then
            txtCProducto.Text = ""
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de seleccionar un producto", CDgGreen)
            txtCProducto.Focus()
            Reg = ValVerdadero
        End If

        If txtNomCliente.Text = "" Then
            txtCCliente.Text = ""
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Favor de seleccionar un cliente", CDgGreen)
            txtCCliente.Focus()
            Reg = ValVerdadero
        End If

        If Not IsNumeric(txtPrecioL.Text) OrElse CDbl(txtPrecioL.Text) = 0 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El precio del producto de AminPAQ no puede ser 0", 1)
            Reg = gValor2
        End If

        If Not IsNumeric(txtDescuento.Text) OrElse CDbl(txtDescuento.Text) = 0 Then
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "El % de ajuste no puede ser igual a 0", CDgGreen)
            Reg = ValVerdadero
        End If

        If Reg = ValFalso Then
            ' Only in this mode is the product's costing method and standard cost looked up before
            ' adding. Otherwise the entry is added directly.
            If MUdP = IntConsulOFF Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", ImporeMax)

                Dim costeoficial As Double

                If sTipoSistema = "AdminPAQ" Then
                    edoCost = ICLSDevuelveDts.DevuelveValor(" cmetodoc01 ", "mgw10005 ", "WHERE  cidprodu01=" & idProd, "S")
                    costeoficial = ICLSDevuelveDts.DevuelveValor(" ccostoes01 ", " mgw10005 ", " WHERE  cidprodu01=" & idProd, "S")
                Else
                    edoCost = ICLSDevuelveDts.DevuelveValor("CMETODOCOSTEO", "admProductos", "WHERE CIDPRODUCTO=" & idProd, "S")
                    costeoficial = ICLSDevuelveDts.DevuelveValor("CCOSTOESTANDAR", " admProductos ", "WHERE CIDPRODUCTO=" & idProd, "S")
                End If

                ''Determina si hay precio estandar
                If costeoficial > CERO And edoCost = CostEstn Then ''Precio Estandar
                    Dim CostAES As Double
                    Dim ImporteAj As Double

                    CostAES = IClsFuncionesAdminPAQ.CalculaCosto(idProd)

                    ' The adjusted amount is percentage / 100 × list price. For example, 20 on a
                    ' 250 list price gives 50.
                    ImporteAj = (CDbl(txtDescuento.Text) / 100) * CDbl(txtPrecioL.Text)

                    ' If the cost reaches the adjusted amount, the cost becomes the suggested
                    ' price, shown in red. The percentage is back-computed from it: a cost of 60
                    ' on a 250 list price sets the discount to 24. The user then decides whether
                    ' to add it.
                    If CostAES >= ImporteAj Then
                        txtPrecioProd.Text = FormatNumber(CostAES, decim)
                        txtPrecioProd.ForeColor = Color.Red
                        txtDescuento.Text = (CDbl(txtPrecioProd.Text) / CDbl(txtPrecioL.Text)) * 100
                        Dim Respuesta As DialogResult = MessageBox.Show("¿Desea agregar el precio sugerido? " & vbCrLf & "$ " & FormatNumber(CostAES, decim), "Precio de Venta", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

                        If Respuesta = DialogResult.Yes Then
                            AgregarRegistro()
                        Else
                            ' Declining leaves the suggested values on screen and returns focus so
                            ' the percentage can be edited before trying again.
                            txtDescuento.Focus()
                        End If
                    Else
                        AgregarRegistro()
                    End If
                Else
                    AgregarRegistro()
                End If
            Else
                AgregarRegistro()
            End If

        End If
    End Sub

End Class
