' Saves the order on the form as a new document in one of three backends, chosen by
' OdbConnection.sTipoSistema: "AdminPAQ", "LORLEREL I COMERCIAL", or a production backend reached
' through SDK_PRO and iClsFuncionesSDK.CrearDoctoPRO. The two SDK_ADMW backends set the global tax
' parameter to 0, create the header with fAltaDocumento and receive the new id in nvo_documento.
' Every backend then saves each grid row through GuardaMovimiento. Only the two SDK_ADMW backends
' then write extra fields, addresses and a sent flag. A Finally block writes iva back into the
' global tax parameter on every exit path, including errors.
Imports System.Text

Partial Public Class FrmVts08
    Inherits Form

    ''' <summary>
    ''' lResultado carries the outcome through the whole method: 0 is success, any other value is an
    ''' error code from the SDK or from GuardaMovimiento. No value is returned; the outcome reaches
    ''' the user only through message boxes and the button state.
    ''' </summary>
    Private Sub gravar()
        Try
            Dim lResultado As Integer
            ' Receives the id of the new header from fAltaDocumento and later keys the UPDATE
            ' statements, the address rows and GuardaMovimiento. In the production branch nothing
            ' here assigns it, so it stays 0.
            Dim nvo_documento As Long

            Dim tDocto As New SDK_ADMW.tDocumento
            Dim lLlaveDocto As New SDK_ADMW.tLlaveDocto
            Dim NoErrorDoc As Integer

            Dim encoding As New UTF8Encoding()
            ' The Double conversion throws on non-numeric text; the outer Catch shows the message
            ' and the Finally block still runs.
            Dim Folio As Double = txtFolio.Text
            Dim TipoMoneda As Integer = idMoned2
            Dim TipoCambio As Double
            Dim SiAfectaIVAXComp As Integer = 0
            Dim Sistema_Origen As Integer = 34
            TipoCambio = txtTipo.Text.Trim
            Dim importe1 As Double = 0
            Dim Concepto As String = txtConcepto.Text
            Dim CodigoCliente As String = TxtCodigo.Text.Trim
            Dim AgenteVenta As String = txtCodAgente.Text
            Dim Referencia As String = txtRef.Text.Trim
            ' FormatDateTime yields a short-date string that converts back to a Date, so the time
            ' part is dropped: a picker value at 15:30 becomes midnight of the same day. The
            ' header takes it as MM/dd/yyyy text.
            Dim FechaDocumento As Date = FormatDateTime(dtpFechaPed.Value, DateFormat.ShortDate)
            Dim Serie_Us As String = Txtserie.Text.Trim
            bTranExisto = 0
            Dim FechaDoc As String = FechaDocumento.ToString("MM/dd/yyyy")

            If lResultado > 0 Then
                Funciones_Globales.MensajeError(lResultado)
                Exit Sub
            Else

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    ' Byte(99) and Byte(11) allocate 100 and 12 bytes. GetBytes below writes the
                    ' UTF-8 text from index 0 and leaves the remaining bytes zero. Text whose
                    ' encoding is longer than the buffer throws, and the outer Catch handles it.
                    lLlaveDocto.aCodConcepto = New Byte(99) {}
                    lLlaveDocto.aSerie = New Byte(11) {}

                    Dim Long_Serie = CInt(Len(Serie_Us))
                    Serie_Us = Funciones_Globales.f_RellenaConBlancos(Serie_Us, Long_Serie)
                    tDocto.aCodConcepto = Concepto
                    tDocto.aCodigoAgente = AgenteVenta

                    tDocto.aCodigoCteProv = CodigoCliente
                    tDocto.aReferencia = Referencia
                    tDocto.aFecha = FechaDoc
                    tDocto.aSerie = Serie_Us
                    tDocto.aFolio = Folio
                    tDocto.aNumMoneda = TipoMoneda
                    tDocto.aTipoCambio = TipoCambio
                    tDocto.aImporte = importe1
                    tDocto.aDescuentoDoc1 = 0
                    tDocto.aDescuentoDoc2 = 0
                    tDocto.aSistemaOrigen = Sistema_Origen
                    tDocto.aAfecta = SiAfectaIVAXComp
                    tDocto.aGasto1 = 0
                    tDocto.aGasto2 = 0
                    tDocto.aGasto3 = 0

                    encoding.GetBytes(Concepto,
                                      0,
                                      Concepto.Length,
                                      lLlaveDocto.aCodConcepto,
                                      0)
                    encoding.GetBytes(Serie_Us,
                                      0,
                                      Serie_Us.Length,
                                      lLlaveDocto.aSerie,
                                      0)
                    lLlaveDocto.aFolio = Folio
                    ' The global tax parameter is set to 0 before the header is created. The outer
                    ' Finally restores it from iva even if fAltaDocumento fails or an exception is
                    ' thrown.
                    Call IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=0")

                    ' fAltaDocumento returns 0 on success; any other code flows to the error
                    ' branch at the end.
                    lResultado = SDK_ADMW.fAltaDocumento(nvo_documento, tDocto)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    ' This is the same zeroing step as the AdminPAQ branch, on this backend's
                    ' parameter table, and it is also restored in Finally.
                    Call IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=0")

                    ' Unlike the AdminPAQ branch, serie and client code go in untrimmed, aAfecta
                    ' is 1, and currency, exchange rate, reference and amounts are not set on the
                    ' header. No key struct is filled.
                    Dim SerieCom As String = Txtserie.Text
                    Folio = txtFolio.Text


                    tDocto.aCodConcepto = Concepto
                    tDocto.aCodigoAgente = AgenteVenta
                    tDocto.aSerie = SerieCom.ToString
                    tDocto.aFecha = FechaDoc
                    tDocto.aCodigoCteProv = TxtCodigo.Text
                    tDocto.aSistemaOrigen = 34
                    tDocto.aAfecta = 1
                    tDocto.aFolio = Folio

                    lResultado = SDK_ADMW.fAltaDocumento(nvo_documento, tDocto)
                Else
                    ' The client code is turned into the production backend's entity id. Quotes
                    ' are doubled so the code can sit inside the SQL literal.
                    Dim CodigoClientePRO As Integer = IClsDevuelveDts.DevuelveValor("BusinessEntityID", "orgBusinessEntity", "Where BusinessEntityKey = '" & Replace(CodigoCliente, "'", "''") & "'", "S")


                    ' Order id, tax rate, product and quantity come only from the first grid row.
                    ' An empty grid throws here and the outer Catch handles it.
                    Dim IdPedidoRef As Integer = DgvPedidos.Item("idpedido", 0).Value
                    Dim Serie As String = Txtserie.Text.Trim
                    Dim folio2 As String = txtFolio.Text.Trim
                    Dim NumAgente = IIf(txtCodAgente.Text.Trim = "", "1", txtCodAgente.Text.Trim)
                    ' A cell such as "16%" becomes "16". The next line turns it into 0.16, and
                    ' CInt passes 16 to CrearDoctoPRO.
                    Dim impuesto1 = DgvPedidos.Item("imp", 0).Value.ToString.TrimEnd("%"c)
                    Dim impuestoPRO As Single = CDbl(impuesto1) / 100
                    Dim SubTotPRO As Double = txtSub.Text.Trim
                    Dim TotPRO As Double = txtTotal.Text.Trim
                    Dim IvaPRO As Double = txtIva.Text.Trim
                    Dim DescPRO As Double = txtDesc.Text.Trim

                    Dim CostoProductoPRO As Double
                    ' The connection is opened only for the cost lookup. The inner Finally closes
                    ' it even when the product lookup or the multiplication throws.
                    SDK_PRO.ConnectToDatabase(OdbConnection.rutaSDkPRO)
                    Try
                        ' The value is the unit cost of the first row's product times that row's
                        ' quantity. With a cost of 12.5 and a quantity of 4, CostoProductoPRO is
                        ' 50.
                        CostoProductoPRO = SDK_PRO.GetProductCost(IClsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "Where ProductKey = '" & Replace(Convert.ToString(DgvPedidos.Item("IdProductoPedido", 0).Value), "'", "''") & "'", "S")) * DgvPedidos.Item("cantidad", 0).Value
                    Finally
                        SDK_PRO.DisconnectToDatabase()
                    End Try
                    Dim DocReferencia As String = ""

                    ' A positive return counts as success and maps to 0. Anything else maps to 1,
                    ' which gets no specific message in the error branch below.
                    If iClsFuncionesSDK.CrearDoctoPRO(1, 1, 1, OdbConnection.iIdEmpresa, CodigoClientePRO, IdPedidoRef, NumAgente, Serie, folio2, "Pedido Producción", CInt(impuesto1), impuestoPRO, idMoned2, 1, TipoCambio, SubTotPRO, TotPRO, IvaPRO, DescPRO, CostoProductoPRO, DocReferencia, TotPRO, 2, 3, "Pedido", DgvPedidos) > 0 Then
                        Folio = txtFolio.Text
                        lResultado = 0
                    Else
                        lResultado = 1
                    End If
                End If
                ' Rows are saved only after the header succeeded.
                If lResultado = 0 Then
                    Dim TipoDocumento As Integer
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' TipoDocumento is the concept's maximum number of movements per document;
                        ' 0 means no limit is applied.
                        TipoDocumento = IClsDevuelveDts.DevuelveValor("cmaximom01", "mgw10006", "WHERE ccodigoc01='" & Replace(txtConcepto.Text, "'", "''") & "'", "I")
                    Else
                        'Traer maximo de movimientos por documento
                        TipoDocumento = IClsDevuelveDts.DevuelveValor("CMAXIMOMOVTOS", "admConceptos", "where CCODIGOCONCEPTO='" & Replace(txtConcepto.Text, "'", "''") & "'", "I")

                    End If

                    ' tmax is the grid index, so blank rows still count toward the limit. With a
                    ' limit of 3 and row 1 blank, rows 0 and 2 are saved and row 3 stops the loop.
                    ' Hitting the limit leaves lResultado at 0, so the rest of the save continues.
                    For tmax = 0 To DgvPedidos.RowCount - 1
                        ' In Visual Basic a Nothing cell compares equal to "", so rows with no
                        ' code at all are skipped along with rows holding empty text.
                        If Not DgvPedidos.Item(Ccodigo.Index, tmax).Value = "" Then

                            If TipoDocumento > 0 Then

                                If tmax < TipoDocumento Then

                                    ' GuardaMovimiento gets the row index and reads that row
                                    ' itself. A non-zero result ends the loop and skips the
                                    ' extra-field step.
                                    lResultado = GuardaMovimiento(nvo_documento, Folio, FechaDocumento, tmax)
                                    If lResultado <> 0 Then Exit For

                                Else
                                    MsgBox("Has llegado al limite permitido de partidas por documento... Solo te permite: " & TipoDocumento & " partidas")
                                    Exit For
                                End If
                            Else

                                lResultado = GuardaMovimiento(nvo_documento, Folio, FechaDocumento, tmax)
                                If lResultado <> 0 Then Exit For

                            End If

                        End If
                    Next

                    ' The loop stops at the first line not returning 0, so a failed line's result
                    ' reaches this check. Extra fields, addresses and the success message run only
                    ' when every line returned 0.
                    If lResultado = 0 Then

                        ' The production backend skips this whole block and goes straight to the
                        ' success message.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then


                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The key struct is only filled in the AdminPAQ branch, so Afecta
                                ' is only called there.
                                Afecta(lLlaveDocto) 'se agrego      
                            End If
                            ' Both dates drop their time part in the same way as FechaDocumento.
                            Dim FechaV As Date = FormatDateTime(dtpfechaVen.Value, DateFormat.ShortDate)
                            Dim FechaE As Date = FormatDateTime(dtpFechaEnt.Value, DateFormat.ShortDate)

                            ' movadmon stays 0 unless the box is ticked, and it is stored in the
                            ' second extra amount field.
                            Dim movadmon As Byte
                            If chkMovadmon.Checked = True Then
                                movadmon = 1
                            End If
                            Dim ob As String = txtobserv.Text
                            ' campoMemo is only called when there is observation text; the
                            ' observation is also written by the UPDATE below either way.
                            If Not ob = "" Then
                                campoMemo(ob)
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Totals and extras are written after the movements exist. Text
                                ' fields have quotes doubled. CDbl on non-numeric amount text
                                ' throws into the outer Catch after the document and its movements
                                ' have already been saved. This table takes dates in the
                                ' {^yyyy/MM/dd} literal form.
                                Call IClsManttoTablas.operacion("UPDATE Mgw10008 SET " &
                                                "Ctextoex01='" & Replace(txtExt1.Text, "'", "''") & "'," &
                                                "Ctextoex02='" & Replace(txtExt2.Text, "'", "''") & "'," &
                                                "Cobserva01='" & Replace(ob, "'", "''") & "'," &
                                                "Ctextoex03='" & Replace(txtExt3.Text, "'", "''") & "'," &
                                                "Cimporte01=" & CDbl(txtImp1.Text) & "," &
                                                "Cimporte02=" & movadmon & "," &
                                                "Cimporte03=" & CDbl(txtImp3.Text) & "," &
                                                "Cimpuesto1=" & CDbl(txtIva.Text) & "," &
                                                "Ctotal=" & CDbl(txtTotal.Text) & "," &
                                                "Cpendiente=" & CDbl(txtTotal.Text) & "," &
                                                "Cfechave01={^" & FechaV.ToString("yyyy/MM/dd") & "}," &
                                                "Cfechaen01={^" & FechaE.ToString("yyyy/MM/dd") & "} WHERE Ciddocum01=" & nvo_documento)
                            Else
                                ' This is the same update for this backend's table. Dates are sent
                                ' as 'yyyyMMdd' text, and the reference is also rewritten here.
                                Call IClsManttoTablas.operacion("UPDATE admDocumentos SET " &
                                                "CTEXTOEXTRA1='" & Replace(txtExt1.Text, "'", "''") & "'," &
                                                "CTEXTOEXTRA2='" & Replace(txtExt2.Text, "'", "''") & "'," &
                                                "COBSERVACIONES='" & Replace(ob, "'", "''") & "'," &
                                                "CTEXTOEXTRA3='" & Replace(txtExt3.Text, "'", "''") & "'," &
                                                "CIMPORTEEXTRA1=" & CDbl(txtImp1.Text) & "," &
                                                "CIMPORTEEXTRA2=" & movadmon & "," &
                                                "CIMPORTEEXTRA3=" & CDbl(txtImp3.Text) & "," &
                                                "CIMPUESTO1=" & CDbl(txtIva.Text) & "," &
                                                "CTOTAL=" & CDbl(txtTotal.Text) & "," &
                                                "CPENDIENTE=" & CDbl(txtTotal.Text) & "," &
                                                "CFECHAVENCIMIENTO='" & FechaV.ToString("yyyyMMdd") & "'," &
                                                "CFECHAENTREGARECEPCION='" & FechaE.ToString("yyyyMMdd") & "', CREFERENCIA = '" & Replace(txtRef.Text, "'", "''") & "' " &
                                                "WHERE CIDDOCUMENTO=" & nvo_documento)
                            End If

                            'guardamos la informacion del cliente en la tabla de directorio - direcciones admin
                            If Not TxtDirCli.Text = "" Then
                                ' Looks up whether the client already has a catalog address of
                                ' type 1.
                                Dim cad As String
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    cad = IClsDevuelveDts.DevuelveValor("Cidcatal01", "mgw10011", "WHERE Cidcatal01=" & idCliente & " AND Ctipocat01=1", "S")
                                Else
                                    cad = IClsDevuelveDts.DevuelveValor("CIDCATALOGO", "admDomicilios", "WHERE CIDCATALOGO=" & idCliente & " AND CTIPOCATALOGO=1", "S")
                                End If

                                ' The text "NULL" is what this check treats as no row found. In
                                ' that case the address is first registered with document id 0,
                                ' and then the two document-level addresses are added.
                                If cad = "NULL" Then
                                    Call iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim,
                                                                         txtCalle.Text,
                                                                         txtNumExt.Text,
                                                                         txtNumInt.Text,
                                                                         txtColonia.Text,
                                                                         txtCp.Text,
                                                                         txtTel1.Text,
                                                                         txtTel2.Text,
                                                                         txtTel3.Text,
                                                                         txtTel4.Text,
                                                                         txtCorreo.Text,
                                                                         txtPag.Text,
                                                                         txtCiudad.Text,
                                                                         txtEdo.Text,
                                                                         txtpais.Text,
                                                                         0,
                                                                         "0",
                                                                         txtMunip.Text)
                                    ' TxtDirCli is already known to be non-empty here, so this
                                    ' call always runs inside this branch.
                                    If Not TxtDirCli.Text = "" Then
                                        Call iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim, txtCalle.Text, txtNumExt.Text, txtNumInt.Text, txtColonia.Text, txtCp.Text, txtTel1.Text, txtTel2.Text, txtTel3.Text, txtTel4.Text, txtCorreo.Text, txtPag.Text, txtCiudad.Text, txtEdo.Text, txtpais.Text, nvo_documento, "0", txtMunip.Text)
                                    End If
                                    ' The second address uses the fields ending in E and type "1",
                                    ' with telephones 2 to 4, mail and page left empty.
                                    Call iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim, TxtCalleE.Text, txtNumExtE.Text, txtNumIntE.Text, txtColoniaE.Text, txtCodPosE.Text, txtTelefono1E.Text, "", "", "", "", "", txtCiudadE.Text, txtEstadoE.Text, txtPaisE.Text, nvo_documento, "1", txtMunicipioE.Text)
                                Else
                                    If Not TxtDirCli.Text = "" Then
                                        Call iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim, txtCalle.Text, txtNumExt.Text, txtNumInt.Text, txtColonia.Text, txtCp.Text, txtTel1.Text, txtTel2.Text, txtTel3.Text, txtTel4.Text, txtCorreo.Text, txtPag.Text, txtCiudad.Text, txtEdo.Text, txtpais.Text, nvo_documento, "0", txtMunip.Text)
                                    End If
                                    Call iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim, TxtCalleE.Text, txtNumExtE.Text, txtNumIntE.Text, txtColoniaE.Text, txtCodPosE.Text, txtTelefono1E.Text, "", "", "", "", "", txtCiudadE.Text, txtEstadoE.Text, txtPaisE.Text, nvo_documento, "1", txtMunicipioE.Text)
                                End If
                                'guardamos la banderita de cliente guardado en la tabla de mgw10008.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' The flag is set only after the address calls, and only when
                                    ' TxtDirCli had text.
                                    Call IClsManttoTablas.operacion("UPDATE MGW10008 SET CBANDATO01=1 WHERE Ciddocum01=" & nvo_documento)
                                Else
                                    Call IClsManttoTablas.operacion("UPDATE admDocumentos SET CBANDATOSENVIO=1 WHERE CIDDOCUMENTO=" & nvo_documento)
                                End If

                            End If

                            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                ' The folio is replaced with the one stored for the new document,
                                ' so the message and txtFolio show the stored value rather than
                                ' the typed one.
                                Folio = IClsDevuelveDts.DevuelveValor("CFOLIO", "admDocumentos", "WHERE CIDDOCUMENTO=" & nvo_documento, "S")
                            End If
                        End If

                        MsgBox("El documento con folio " & Folio & " se cargo correctamente")

                        txtFolio.Text = Folio

                        ' Only the third toolbar flag is left on after a successful save.
                        botones(False, False, True, False, False, False, False, False)

                    End If

                Else
                    ' This branch is reached only when the header creation failed; a failed
                    ' movement is handled silently above.
                    bTranExisto = 0
                    ' Codes 57 and 64 are shown as a lock conflict, and the save button is
                    ' re-enabled so the user can retry.
                    If lResultado = 57 Or lResultado = 64 Then
                        MsgBox("El registro esta bloqueado por otra transacción... Vuelve a intertar nuevamente!!!", MsgBoxStyle.Exclamation)
                        tsbGuardar.Enabled = True
                    ElseIf OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        ' Other codes show the SDK message. NoErrorDoc is never assigned, so
                        ' f_Termina receives 0. The production backend's code 1 shows nothing
                        ' here.
                        Funciones_Globales.MensajeError(lResultado)
                        Funciones_Globales.f_Termina(NoErrorDoc)
                    End If
                End If

            End If

        Catch ex As Exception
            ' Any exception in the steps above ends the save with only its message shown. Work
            ' already written to the database stays.
            MessageBox.Show(ex.Message)
        Finally
            ' This restore runs after every path, including the early Exit Sub and exceptions. Its
            ' own Try keeps a failed restore from escaping the method.
            Try
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Writes back the iva value that was replaced by 0 before the header was
                    ' created.
                    Call IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=" & iva)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Call IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=" & iva)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Try


    End Sub
End Class
