' Handles the customer product price list on this form: AgregarRegistro adds a product to the
' in-memory table dttClienteLista, and the save button writes that table back to LISTA_v2. The
' save handler first handles any discount change on the selected row. It mails the old and new
' discount, logs the old value in LOG_PRECIOS_V2 and updates the row. It then sends an INSERT for
' each Added row and an UPDATE for each Modified row. Each statement is built in one of two forms:
' FoxPro syntax when sTipoSistema is "AdminPAQ", SQL Server style otherwise.
Imports System.Data.OleDb

Partial Public Class FrmVts05
    Inherits System.Windows.Forms.Form



    Public Sub AgregarRegistro()
        ' Looks for a row with the same product id so a product can appear only once per customer
        ' list. The filter concatenates idProd as a number, so idProd must hold a numeric id.
        Dim drCCPL() As DataRow = dttClienteLista.Select("CIDPRODU01 = " & idProd)
        If drCCPL.Any() Then
            txtCProducto.SelectAll()
            Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "El producto ya fue asignado a este cliente", 2)
            txtCProducto.Focus()
        Else
            Dim desc As Decimal
            desc = 0
            ' An empty box or a lone "." counts as zero. The "." case matters because a zero
            ' discount is shown without a leading digit, for example ".00" when decim is 2.
            If txtDescuento.Text <> "" And txtDescuento.Text <> "." Then desc = txtDescuento.Text
            Dim drcCPRL As DataRow
            drcCPRL = dttClienteLista.NewRow
            drcCPRL.Item("CCODIGOP01") = txtCProducto.Text
            drcCPRL.Item("CNOMBREP01") = txtNomProducto.Text
            ' Rounds the price to decim places with a leading digit and group separators, for
            ' example "1234.5" with decim 2 becomes "1,234.50".
            drcCPRL.Item("CPRECIO1") = FormatNumber(txtPrecioL.Text, decim, TriState.True, TriState.False, TriState.True)
            drcCPRL.Item("descuento") = desc
            drcCPRL.Item("CLIENTEPRO") = txtCodCliente.Text
            drcCPRL.Item("CIMPORTE01") = uEmpaque
            drcCPRL.Item("FECHA_MOD") = ICLSLlenaControl.FechaServer()
            drcCPRL.Item("REVISION") = ""
            drcCPRL.Item("DOLARES") = True
            drcCPRL.Item("TIPOCAMBIO") = 1
            drcCPRL.Item("CARTA_A") = False
            drcCPRL.Item("MICROBIO") = False
            drcCPRL.Item("FLUORINADO") = False
            drcCPRL.Item("CIDCLIEN01") = idClien
            drcCPRL.Item("CIDPRODU01") = idProd
            ' The new row is only in memory and in the Added state. Nothing reaches the database
            ' until tstGuardarCambios_Click sends an INSERT for it.
            dttClienteLista.Rows.Add(drcCPRL)
            txtPrecioProd.Text = FormatNumber(0.0, decim, TriState.True, TriState.False, TriState.True)
            txtPrecioL.Text = FormatNumber(0.0, decim, TriState.True, TriState.False, TriState.True)
            txtDescuento.Text = FormatNumber(0.0, decim, TriState.False, TriState.True, TriState.True)
            txtCodCliente.Text = ""
            txtCProducto.Text = ""
            txtCProducto.Focus()
            ' Resetting idProd to "0" makes the save handler skip its discount-edit branch until
            ' another product is picked.
            idProd = "0"
            Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 1)
        End If
    End Sub

    Private Sub tstGuardarCambios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstGuardarCambios.Click
        Try
            Dim vali As Integer
            vali = 0
            ' Saving is skipped only when both the customer code and product code boxes are empty.
            If txtCCliente.Text = "" And txtCProducto.Text = "" Then vali = 1

            If vali = 0 Then
                tstMenu.Focus()
                If dgvListaClien.RowCount > 0 Then
                    datCargados = 1
                    If idClien <> 0 Then
                        Call ICLSLlenaControl.BloqueaControl(Me, True)
                        Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", 3)
                        ' The branch below changes an existing row, and only when txtNomProducto
                        ' is empty. It expects the product to already be in dttClienteLista,
                        ' because drCCPL(0) is read without a check.
                        If idProd <> "0" And idProd <> Nothing Then
                            If txtNomProducto.Text = "" Then
                                Dim desc As Decimal
                                desc = 0
                                If txtDescuento.Text <> "" And txtDescuento.Text <> "." Then desc = txtDescuento.Text

                                ' Only a real change against descuentoAnterior triggers the email
                                ' and the log entry. For example, 5 to 5 does neither, while 5 to
                                ' 7 does both.
                                If desc <> descuentoAnterior Then

                                    'Comprobamos la última fecha de modificación del descuento
                                    Dim fechaMod As DateTime
                                    Dim nomUser, nomSist As String
                                    Dim banAutom As Byte
                                    ' The previous modification date of the row being changed is
                                    ' kept so the log records when the old discount took effect.
                                    fechaMod = Trim(dgvListaClien.CurrentRow.Cells("fecha_mod").Value)


                                    'Traemos el nombre completo del usuario que está modificando el descuento de los producto del cliente
                                    Call OdbConnection.CreaConnection(rutatemp, OdbConnection.sTipoSistema)
                                    ' The user's name is read from the database at rutatemp. The
                                    ' connection is switched back to rutactual straight after, so
                                    ' the writes below go to the current database. FoxPro needs
                                    ' ALLTRIM here, while the other system trims with
                                    ' RTRIM(LTRIM()).
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        nomUser = ICLSDevuelveDts.DevuelveValor("ALLTRIM(paterno) + ' ' + ALLTRIM(materno) + ' ' + ALLTRIM(nombre)", "tbl00001tk", "where iduser=" & FrmPrincipal.Susuario, "S").Trim
                                    Else
                                        nomUser = ICLSDevuelveDts.DevuelveValor("RTRIM(LTRIM(paterno)) + ' ' + RTRIM(LTRIM(materno)) + ' ' + RTRIM(LTRIM(nombre))", "tbl00001tk", "where iduser=" & FrmPrincipal.Susuario, "S").Trim
                                    End If
                                    'Traemos el nombre de la maquina que está mandando a llamar el correo
                                    Call OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
                                    nomSist = My.Computer.Name
                                    nomUser = nomUser & " --> " & nomSist

                                    banAutom = 0
                                    ' The email lists the customer, product, old and new discount.
                                    ' The subject carries the customer and product codes. The
                                    ' result code only chooses which message to show.
                                    banAutom = IClsAutomatizacionOffice.EnvioCorreoElectronico(0, vbCr & "Cliente:         " & Trim(txtNomCliente.Text) & vbCr & "Producto:        " & Trim(dgvListaClien.CurrentRow.Cells("CNOMBREP01").Value) & vbCr &
                               "Descuento Anterior: " & descuentoAnterior & "%" & vbCr & "Descuento Nuevo:    " & desc & "%", "[Cliente: " & Trim(txtCCliente.Text) & ", Producto: " & Trim(codigoProd) & "]")
                                    If banAutom <> Enumeraciones.TipoCorreo.Correcta Then
                                        If banAutom = Enumeraciones.TipoCorreo.Error Then
                                            Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Error durante el envío del mensaje,  favor de intentarlo nuevamente", 3)

                                        Else
                                            Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "La operación solicitada no se realizará, no tiene instalado MS Outlook", 4)
                                        End If
                                    End If

                                    'Esta instruccion actualiza la tabla de log_precios con los datos del descuanto anterior al detectar que se está cambiando el descuento actual
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        Call ICLSManttoTablas.operacion("INSERT INTO LOG_PRECIOS_V2 (CCODIGOP01, descuento, CLIENTE, FECHA, ESTADO, USUARIO) VALUES('" & TextoFox(codigoProd) & "', " & descuentoAnterior & ", '" & TextoFox(Trim(txtCCliente.Text)) & "', {^" &
                                                                       fechaMod.ToString("yyyy/MM/dd HH:mm:ss") & "}, 'CV', '" & TextoFox(nomUser) & "')")
                                    Else
                                        Call ICLSManttoTablas.operacion("INSERT INTO LOG_PRECIOS_V2 (CCODIGOP01, descuento, CLIENTE, FECHA, ESTADO, USUARIO) VALUES('" & TextoSql(codigoProd) & "', " & descuentoAnterior & ", '" & TextoSql(Trim(txtCCliente.Text)) & "', '" & fechaMod.ToString("yyyyMMdd HH:mm:ss") & "', 'CV', '" & TextoSql(nomUser) & "')")
                                    End If


                                End If
                                ' Each field is assigned only when it differs, which puts the row
                                ' in the Modified state so the loop below sends an UPDATE for it.
                                Dim drCCPL() As DataRow = dttClienteLista.Select("CIDPRODU01 = " & idProd)
                                If drCCPL(0).Item("descuento") <> desc Then
                                    drCCPL(0).Item("descuento") = desc
                                End If
                                If drCCPL(0).Item("CLIENTEPRO") <> Trim(txtCodCliente.Text) Then
                                    drCCPL(0).Item("CLIENTEPRO") = Trim(txtCodCliente.Text)
                                End If
                                If drCCPL(0).Item("FECHA_MOD") <> ICLSLlenaControl.FechaServer() Then
                                    drCCPL(0).Item("FECHA_MOD") = ICLSLlenaControl.FechaServer()
                                End If
                            End If
                        End If
                        ' Only Added and Modified rows produce statements. Unchanged rows are
                        ' skipped, and deleted rows produce nothing.
                        For Each dr As DataRow In dttClienteLista.Rows
                            If dr.RowState = DataRowState.Added Then
                                Dim fec As DateTime = dr("FECHA_MOD")
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' The four flag columns are written as false literals (.F. in
                                    ' FoxPro, 0 otherwise) instead of being read from the row.
                                    ' FECHA_CA is written as an empty FoxPro date or as NULL.
                                    Call ICLSManttoTablas.operacion("INSERT INTO LISTA_v2 (CIDCLIEN01, CIDPRODU01, descuento, TIPOCAMBIO, FECHA_MOD, CLIENTEPRO, CARTA_A, MICROBIO, FLUORINADO, DOLARES, REVISION, FECHA_CA) VALUES(" & dr("CIDCLIEN01") & ", " & dr("CIDPRODU01") & ", " & dr("descuento") & ", " & dr("TIPOCAMBIO") & ", {^" &
                                                                fec.ToString("yyyy/MM/dd HH:mm:ss") & "}, '" & TextoFox(dr("CLIENTEPRO")) & "'" & ", .F., .F., .F., .F." & ", '" & TextoFox(dr("REVISION")) & "', {})")
                                Else
                                    Call ICLSManttoTablas.operacion("INSERT INTO LISTA_v2 (CIDCLIEN01, CIDPRODU01, descuento, TIPOCAMBIO, FECHA_MOD, CLIENTEPRO, CARTA_A, MICROBIO, FLUORINADO, DOLARES, REVISION, FECHA_CA) VALUES(" & dr("CIDCLIEN01") & ", " & dr("CIDPRODU01") & ", " & dr("descuento") & ", " & dr("TIPOCAMBIO") & ", '" & fec.ToString("yyyyMMdd HH:mm:ss") & "'" & ", '" & TextoSql(dr("CLIENTEPRO")) & "'" & ",0,0,0,0" & ", '" & TextoSql(dr("REVISION")) & "', NULL)")
                                End If

                            End If

                            If dr.RowState = DataRowState.Modified Then
                                Dim fec As DateTime = dr("FECHA_MOD")

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' The update is keyed on the customer id and product id pair
                                    ' and changes only descuento, FECHA_MOD and CLIENTEPRO.
                                    Call ICLSManttoTablas.operacion("UPDATE LISTA_v2 SET descuento = " & dr("descuento") & ", FECHA_MOD = {^" & fec.ToString("yyyy/MM/dd HH:mm:ss") & "}, CLIENTEPRO = '" & TextoFox(dr("CLIENTEPRO")) & "'" & " WHERE CIDCLIEN01 = " & Trim(dr("CIDCLIEN01")) & " AND CIDPRODU01 = " & Trim(dr("CIDPRODU01")))
                                Else
                                    Call ICLSManttoTablas.operacion("UPDATE LISTA_v2 SET descuento = " & dr("descuento") & ", FECHA_MOD = '" & fec.ToString("yyyyMMdd HH:mm:ss") & "', CLIENTEPRO = '" & TextoSql(dr("CLIENTEPRO")) & "'" & " WHERE CIDCLIEN01 = " & Trim(dr("CIDCLIEN01")) & " AND CIDPRODU01 = " & Trim(dr("CIDPRODU01")))
                                End If
                            End If
                        Next
                        Call LimpiarDatos()
                        Call ICLSLlenaControl.BloqueaControl(Me, False)
                        Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 1)
                    End If
                    datCargados = 1
                End If
            End If
        Catch ex As Exception
            ' The connection is set back to rutactual because the error may have happened while it
            ' pointed at rutatemp. The form is then unlocked so the user can retry.
            Call OdbConnection.CreaConnection(rutactual, OdbConnection.sTipoSistema)
            MessageBox.Show(ex.Message)
            Call ICLSLlenaControl.BloqueaControl(Me, False)
            Call ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, ex.Message, 2)
        End Try

    End Sub

    Private Sub LimpiarDatos()
        ' CargarClienLista runs before the fields are cleared. datCargados is then set to 5 while
        ' the boxes are reset.
        Call CargarClienLista()
        datCargados = 5
        ' Unlike AgregarRegistro, the price here is formatted without digit grouping.
        txtPrecioProd.Text = FormatNumber(0.0, decim, TriState.True, TriState.False, TriState.False)
        txtDescuento.Text = FormatNumber(0.0, decim, TriState.False, TriState.True, TriState.True)
        txtCodCliente.Text = ""
        txtCProducto.Text = ""
        txtCProducto.Focus()
        idProd = "0"
    End Sub

    'Duplica las comillas simples de un valor de texto antes de incluirlo en una sentencia SQL
    Private Function TextoSql(ByVal valor As Object) As String
        ' For example, O'Neil becomes O''Neil, which stays a single literal inside '...'.
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    'Expresa las comillas simples de un valor de texto como CHR(39) dentro de una sentencia SQL de FoxPro
    Private Function TextoFox(ByVal valor As Object) As String
        ' For example, O'Neil becomes O' + CHR(39) + 'Neil. Inside the surrounding quotes this
        ' evaluates to the original text.
        Return Replace(Convert.ToString(valor), "'", "' + CHR(39) + '")
    End Function
End Class
