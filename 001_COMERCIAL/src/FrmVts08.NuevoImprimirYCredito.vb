' Handles starting a new sales order, printing it, checking the customer's credit and cancelling
' it, all on the order form's shared state. sTipoSistema decides where data comes from: "AdminPAQ"
' uses the Mgw/mgw tables, and the other systems use the adm tables or
' docDocument/engDocumentFolio. TsbNuevo_Click clears the form, gets the next folio and series,
' and sets the toolbar through botones. tsbPrint_Click checks that the order exists and whether it
' was already printed, then calls imprimir to build report rows. tsbverif_Click and
' tsbCancelar_Click act on the order already loaded.
Imports System.IO

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    '*** Pasamos las direcciones de entrega de la orden ***'
    Private Sub llenarDirEnv(ByRef Calle As String, ByRef NumExt As String, ByRef NumInt As String, ByRef Colonia As String, ByRef CodPos As String, ByRef Municipio As String, ByRef Ciudad As String, ByRef Estado As String, ByRef Pais As String, ByRef Telefono1 As String)
        ' Each value is only read, never assigned back, so ByRef has no effect on the caller here.
        TxtCalleE.Text = Calle
        txtNumExtE.Text = NumExt
        txtNumIntE.Text = NumInt
        txtColoniaE.Text = Colonia
        txtCodPosE.Text = CodPos
        txtMunicipioE.Text = Municipio
        txtCiudadE.Text = Ciudad
        txtEstadoE.Text = Estado
        txtPaisE.Text = Pais
        txtTelefono1E.Text = Telefono1
        ' The product-split button becomes usable only after a delivery address has been filled
        ' in.
        btnDivProd.Enabled = True
    End Sub


    Private Sub TsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbNuevo.Click
        Try
            ' Resets the ids of the loaded order and address before limpiar clears the controls,
            ' so the new order starts unlinked.
            idDir = 0
            idPedido = 0
            limpiar()
            Dim mFolio As Long
            Dim mSerie As String = Txtserie.Text

            ' The two SDK-backed systems take the folio from the SDK for the current concept code.
            ' Otherwise the next folio is the largest numeric Folio of type-40 documents for this
            ' company plus one, or 1 when there are none. Example: folios "7", "12" and "A3" leave
            ' out "A3" and give 13.
            If sTipoSistema = "AdminPAQ" Or sTipoSistema = "LORLEREL I COMERCIAL" Then
                mFolio = iClsFuncionesSDK.obtenFolio(txtConcepto.Text)
            Else
                mFolio = IClsDevuelveDts.DevuelveValor("Case When MAX(CAST(Folio As Int)) IS NULL Then 1 Else MAX(ISNULL(CAST(Folio As Int), 0)) + 1 End As folio", "docDocument", "Where Folio NOT LIKE '%[a-z]%' and ISNUMERIC(Folio) = 1 and DocumentTypeID = 40 and OwnedBusinessEntityID = " & iIdEmpresa, "S").Trim
            End If

            ' mFolio is a Long, so the trimmed query text is converted when it is assigned above.
            txtFolio.Text = mFolio

            ' Argument order is Nuevo, Eliminar, Cancelar, Print, Guardar, Embarque, Prod, verif,
            ' so only Nuevo, Guardar and verif stay enabled.
            botones(True, False, False, False, True, False, False, True)

            picRef.Visible = False
            picRef.Visible = False

            PicCred.Visible = True

            txtImp1.Text = "0"
            txtImp2.Text = "0"
            txtImp3.Text = "0"

            ' Adds one empty grid row for the first product line.
            DgvPedidos.Rows.Add()

            btnGrid.Visible = True

            chkMovadmon.Checked = False

            Dim dato As String
            ' Series source depends on the system: AdminPAQ reads the series for code '2' from
            ' mgw10006, and LORLEREL I COMERCIAL reads the concept's default series, with quotes
            ' doubled in the code. The other systems read module 967 from engDocumentFolio. A
            ' returned "NULL" becomes an empty series.
            If sTipoSistema = "AdminPAQ" Then
                Txtserie.Text = IClsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE ccodigoc01='2'", "S").Trim()
                If Txtserie.Text = "NULL" Then
                    Txtserie.Text = ""
                End If
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                Txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='" & txtConcepto.Text.Replace("'", "''") & "'", "S").Trim()
                If Txtserie.Text = "NULL" Then
                    Txtserie.Text = ""
                End If
            Else
                dato = IClsDevuelveDts.DevuelveValor("Serie", "engDocumentFolio", "Where ModuleID = 967 and OwnedBusinessEntityID = " & iIdEmpresa, "S").Trim()
                Txtserie.Text = IIf(dato = "NULL", "", dato)
            End If

            ' Only the due date can be edited, and the delivery date stays locked.
            dtpfechaVen.Enabled = True
            dtpFechaEnt.Enabled = False

            ' FormatDateTime returns a short-date string that converts back to a Date, so all
            ' three pickers get today with no time part.
            dtpFechaEnt.Value = FormatDateTime(Now, DateFormat.ShortDate)
            dtpfechaVen.Value = FormatDateTime(Now, DateFormat.ShortDate)
            dtpFechaPed.Value = FormatDateTime(Now, DateFormat.ShortDate)

            txtFolio.Focus()

            lstCaracteristicas.Clear()
            lstFrmDocto.Clear()

            ' An empty text with level 0 clears the message area.
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
            txtEdoCancelado.Visible = False

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    'Metodo que controla el estado de los botones
    Private Sub botones(ByRef btn1 As Boolean, ByRef btn2 As Boolean, ByRef btn3 As Boolean, ByRef btn4 As Boolean, ByRef btn5 As Boolean, ByRef btn6 As Boolean, ByRef btn7 As Boolean, ByRef btn8 As Boolean)
        TsbNuevo.Enabled = btn1
        tsbEliminar.Enabled = btn2
        tsbCancelar.Enabled = btn3
        tsbPrint.Enabled = btn4
        tsbGuardar.Enabled = btn5
        tsbEmbarque.Enabled = btn6
        tsbProd.Enabled = btn7
        tsbverif.Enabled = btn8
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        Try
            Dim book As String
            If sTipoSistema = "AdminPAQ" Then
                ' Looks the folio up among concept-2 documents. Val turns non-numeric folio text
                ' into 0. Every non-AdminPAQ system uses admDocumentos here.
                book = IClsDevuelveDts.DevuelveValor("Cfolio", "Mgw10008", "WHERE Cfolio=" & Val(txtFolio.Text) & " AND cidconce01=2", "S")
            Else
                book = IClsDevuelveDts.DevuelveValor("Cfolio", "admDocumentos", "WHERE Cfolio=" & Val(txtFolio.Text) & " AND CIDCONCEPTODOCUMENTO=2", "S")
            End If

            If book <> "NULL" Then
                Dim cad As String
                If sTipoSistema = "AdminPAQ" Then
                    cad = IClsDevuelveDts.DevuelveValor("Cimpreso", "Mgw10008", "WHERE cidconce01=2 and Cfolio=" & Val(txtFolio.Text), "S")
                Else
                    cad = IClsDevuelveDts.DevuelveValor("CIMPRESO", "admDocumentos", "WHERE CIDCONCEPTODOCUMENTO=2 and Cfolio=" & Val(txtFolio.Text), "S")
                End If

                ' cad is text, and comparing it to 0 converts it to a number.
                If cad = 0 Then
                    ' On the first print the user must confirm, and the printed flag is set before
                    ' the report is built. An order already marked printed is reprinted with no
                    ' prompt and no update.
                    If MsgBox("Deseas imprimir el documento", vbYesNo) = vbYes Then
                        If sTipoSistema = "AdminPAQ" Then
                            IClsManttoTablas.operacion("UPDATE Mgw10008 SET Cimpreso=1 WHERE cidconce01=2 and Cfolio=" & Val(txtFolio.Text)) 'actualiza el campo impreso
                        Else
                            IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDCONCEPTODOCUMENTO=2 and Cfolio=" & Val(txtFolio.Text)) 'actualiza el campo impreso
                        End If
                        imprimir()
                    End If
                Else
                    imprimir()
                End If


            Else 'si el pedido no existe
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no existe para ser impreso", 1)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub imprimir()
        ' Builds one report row for each grid row, including an empty trailing row. Each row
        ' repeats the header values (dates, customer, agent, series, folio, totals) next to that
        ' line's product columns.
        Dim dtsR As New DtsReportes
        Dim dt1 As DataTable

        For i As Integer = 0 To DgvPedidos.RowCount - 1

            Dim row As DtsReportes.dttReportesRow = dtsR.dttReportes.NewdttReportesRow()
            row.Col1 = FormatDateTime(dtpFechaPed.Value, DateFormat.ShortDate) 'fecha
            row.Col2 = TxtCodigo.Text.Trim()
            row.Col3 = TxtNombre.Text.Trim() 'nombre c
            row.Col4 = TxtDirCli.Text.Trim()
            row.Col5 = CmbMoneda.Text
            row.Col6 = txtTipo.Text.Trim()
            row.Col7 = txtCodAgente.Text.Trim()
            row.Col8 = txtAgente.Text.Trim()
            row.Col9 = TxtRfc.Text.Trim()
            row.Col10 = Txtserie.Text
            row.Col11 = txtFolio.Text.Trim()
            row.Col12 = FormatDateTime(dtpfechaVen.Value, DateFormat.ShortDate)
            row.Col13 = FormatDateTime(dtpFechaEnt.Value, DateFormat.ShortDate)
            row.Col14 = Convert.ToString(DgvPedidos.Item(Ccodigo.Index, i).Value)
            row.Col15 = Convert.ToString(DgvPedidos.Item(Cnombre.Index, i).Value) 'nombre descripcion
            row.Col16 = Convert.ToString(DgvPedidos.Item(Calmacen.Index, i).Value)
            row.Col17 = Convert.ToString(DgvPedidos.Item(Ccantidad.Index, i).Value)
            row.Col18 = Convert.ToString(DgvPedidos.Item(Cunidad.Index, i).Value)
            row.Col19 = Convert.ToString(DgvPedidos.Item(Cprecio.Index, i).Value)
            row.Col20 = Convert.ToString(DgvPedidos.Item(Cneto.Index, i).Value)
            row.Col21 = Convert.ToString(DgvPedidos.Item(Cdescuento1.Index, i).Value)
            row.Col22 = Convert.ToString(DgvPedidos.Item(Cdescuento2.Index, i).Value)
            row.Col23 = Convert.ToString(DgvPedidos.Item(CIva.Index, i).Value)
            row.Col24 = Convert.ToString(DgvPedidos.Item(Ctotal.Index, i).Value)
            row.Col25 = txtSub.Text.Trim()
            row.Col26 = txtIva.Text.Trim()
            ' Col27 is always left empty.
            row.Col27 = ""
            row.Col28 = txtTotal.Text.Trim()

            ' The logo is taken from the company folder, trying bmp, jpg, png and gif in that
            ' order, and the first file that exists wins. If none exists, the blank resource is
            ' used. Using disposes each loaded image after conversion. The file is read again for
            ' every row.
            If File.Exists(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.bmp") Then
                Using img As Image = Image.FromFile(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.bmp")
                    row.Imagen = iClsFuncionesTK.ImageToByte(img)
                End Using
            ElseIf File.Exists(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.jpg") Then
                Using img As Image = Image.FromFile(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.jpg")
                    row.Imagen = iClsFuncionesTK.ImageToByte(img)
                End Using
            ElseIf File.Exists(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.png") Then
                Using img As Image = Image.FromFile(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.png")
                    row.Imagen = iClsFuncionesTK.ImageToByte(img)
                End Using
            ElseIf File.Exists(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.gif") Then
                Using img As Image = Image.FromFile(FrmPrincipal.PRutaEmpresa & "\logoEmpresa.gif")
                    row.Imagen = iClsFuncionesTK.ImageToByte(img)
                End Using
            Else
                row.Imagen = iClsFuncionesTK.ImageToByte(My.Resources.blanco)
            End If

            dtsR.dttReportes.AdddttReportesRow(row)
        Next

        ' The report rows are in the dataset's first table, which is passed as both arguments.
        dt1 = dtsR.Tables(0)

        exportarExcelDetalle(dt1, dt1)
    End Sub

    Private Sub tsbverif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbverif.Click
        ' Messages: level 1 when no folio is loaded, level 2 when verificaCredito returns 1, and
        ' level 0 for authorised credit.
        If txtFolio.Text = "" Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Se debe cargar un pedido", 1)
        ElseIf verificaCredito() = 1 Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El cliente ha excedido su límite de crédito...", 2)
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El cliente tiene autorización de crédito", 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when the customer is over the limit or when any step throws. It returns 0 for
    ''' customers whose varClienteStock is not 19.
    ''' </summary>
    Private Function verificaCredito() As Byte
        Dim totSINP As Double
        Dim totCargos As Double
        Dim SumTotal As Double 'el calculo del total
        Dim totalDoctos As String 'Variable que nos ayuda a guardar la suma de las facturas
        Dim LimiteCred As String 'Variable qu nos alamacena el limite de credito
        Dim respuesta As Byte

        Try
            verificaCredito = 0

            If varClienteStock = 19 Then

                ' Sums ctotal of the customer's non-cancelled documents with natural 1, dated up
                ' to the server date. AdminPAQ gets a {^yyyy/MM/dd} date literal and admDocumentos
                ' a quoted string.
                If sTipoSistema = "AdminPAQ" Then
                    Dim cad As String = "WHERE ccancelado =0 AND cidclien01 =" & idCliente & " and cnatural01=1 AND cfecha <= {^" & Format(ICLSLlenaControl.FechaServer, "yyyy/MM/dd") & "}"
                    totalDoctos = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "mgw10008 ", cad, "S")
                Else
                    totalDoctos = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "admDocumentos ", "WHERE CCANCELADO =0 AND CIDCLIENTEPROVEEDOR =" & idCliente & " and CNATURALEZA=1 AND cfecha <= '" & Format(ICLSLlenaControl.FechaServer, "yyyy/MM/dd") & "'", "S")
                End If

                ' A missing sum counts as zero.
                If totalDoctos = "" Or totalDoctos = "NULL" Then
                    totSINP = "0"
                Else
                    totSINP = totalDoctos
                End If

                ' Same sum for documents with natural 0, giving the charges.
                If sTipoSistema = "AdminPAQ" Then
                    Dim cad As String = "WHERE ccancelado =0 AND cidclien01 =" & idCliente & " and cnatural01=0 AND cfecha <= {^" & Format(ICLSLlenaControl.FechaServer, "yyyy/MM/dd") & "}"
                    totalDoctos = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "mgw10008 ", cad, "S")
                Else
                    totalDoctos = IClsDevuelveDts.DevuelveValor("sum(ctotal) as total", "admDocumentos", "WHERE CCANCELADO =0 AND CIDCLIENTEPROVEEDOR =" & idCliente & " and CNATURALEZA=0 AND cfecha <= '" & Format(ICLSLlenaControl.FechaServer, "yyyy/MM/dd") & "'", "S")
                End If

                If totalDoctos = "" Or totalDoctos = "NULL" Then
                    totCargos = "0"
                Else
                    totCargos = totalDoctos
                End If

                ' Text boxes and strings convert implicitly. Example: charges 10,000, this order
                ' 2,500 and natural-1 documents 4,000 give 8,500. A non-numeric txtTotal throws
                ' and ends in the Catch.
                SumTotal = totCargos + txtTotal.Text - totSINP

                If sTipoSistema = "AdminPAQ" Then
                    LimiteCred = IClsDevuelveDts.DevuelveValor("climitec01", "mgw10002", "WHERE cidclien01 =" & idCliente, "S")
                Else

                    LimiteCred = IClsDevuelveDts.DevuelveValor("CLIMITECREDITOCLIENTE", "admClientes", "WHERE CIDCLIENTEPROVEEDOR =" & idCliente, "S")
                End If
                ' A customer with no limit gets 0, so any positive exposure counts as exceeded.
                If LimiteCred = "NULL" Then
                    LimiteCred = 0
                End If
                ' The string limit is compared numerically. A limit of 8,000 against 8,500 returns
                ' 1, while an equal amount returns 0.
                If LimiteCred < SumTotal Then
                    respuesta = 1
                Else
                    respuesta = 0
                End If

                verificaCredito = respuesta
            End If
        Catch ex As Exception
            ' Any failure, including a conversion error, is reported as over the limit.
            verificaCredito = 1
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Try
            ' A cancel without a loaded folio stops here with a message.
            If txtFolio.Text = "" Then
                MsgBox("No existe el folio para cancelar", vbInformation)
                Exit Sub
            End If

            ' Only orders whose estado is 2 or lower are cancelled. The SDK is started before
            ' cancelar and ended after it; other states get the responsibility-area message.
            If estado <= 2 Then
                iClsFuncionesSDK.iniciaSDK()
                cancelar()
                iClsFuncionesSDK.terminaSDK()
            Else
                MsgBox("El pedido no se encuentra en el área de responsabilidad", vbInformation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
