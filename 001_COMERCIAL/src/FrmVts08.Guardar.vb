' Handles the save button for an order. It checks the folio, the client, a warehouse on each
' product row, and that detail exists. A new order (idPedido 0) is then created through ivaProd
' and gravar; an existing one is updated through gravarMov plus direct SQL on its address,
' extra-amount and date columns. gravarMov and most gravar calls run between
' iClsFuncionesSDK.iniciaSDK and terminaSDK, and bTranExisto equal to 1 stops the handler early.
' Afterwards the formula entries in lstFrmDocto are upserted into tblFormulaDocto. The form,
' lstFrmDocto and the shared OdbConnection.lstCaracteristicas are then cleared before llenarPedido
' reloads.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try

            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
            ' The button stays disabled while saving, and every validation exit enables it again,
            ' so a second click cannot start another save midway.
            tsbGuardar.Enabled = False
            Me.Refresh()
            If txtFolio.Text <> "" Then
                If TxtCodigo.Text = "" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha introducido el código del cliente", 3)
                    tsbGuardar.Enabled = True
                    Exit Sub
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha introducido el Folio", 3)
                tsbGuardar.Enabled = True
                Exit Sub
            End If

            Dim Cont As Integer
            ' A row with a value in column 5 needs a warehouse: column 2 must not be "(Ninguno)"
            ' and column 11 must not be empty. The first row that fails is passed to
            ' ubicarCelda(18, row) and receives focus at column 9.
            For Cont = 0 To DgvPedidos.Rows.Count - 1
                If DgvPedidos.Item(5, Cont).Value <> "" Then
                    If DgvPedidos.Item(2, Cont).Value = "(Ninguno)" Or DgvPedidos.Item(11, Cont).Value = "" Then
                        MsgBox("El producto: " & DgvPedidos.Item(3, Cont).Value & " no tiene Almacén asignado")
                        ubicarCelda(18, Cont)
                        DgvPedidos.CurrentCell = DgvPedidos(9, Cont)
                        tsbGuardar.Enabled = True
                        Exit Sub
                    End If
                End If
            Next

            If TxtDirCli.Text = "" Then
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 2)
            End If

            ' Detail exists only when the grid has more than one row and the first row's column 2
            ' is not Nothing. A grid with a single row is rejected.
            If DgvPedidos.Rows.Count > 1 Then
                Dim producto As String = DgvPedidos.Item(2, 0).Value
                If producto Is Nothing Then
                    MsgBox("El pedido no cuenta con detalle")
                    tsbGuardar.Enabled = True
                    Exit Sub
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 4)
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no cuenta con detalle", 3)
                tsbGuardar.Enabled = True
                Exit Sub
            End If
            ' An idPedido of 0 means the order is new and is created through gravar. Any other
            ' value updates that existing document.
            If idPedido = 0 Then
                If varClienteStock = 4 Then
                    ' For varClienteStock 4, the configuration row with ident 12 decides whether
                    ' txtExt1, the purchase-order reference, must be filled.
                    If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 12 ", "S") Then
                        If txtExt1.Text <> "" Then
                            ivaProd()
                            iClsFuncionesSDK.iniciaSDK()
                            gravar()
                            iClsFuncionesSDK.terminaSDK()
                            ' When bTranExisto is 1 the handler returns before the formula and
                            ' cleanup steps. The button stays disabled in this branch and the last
                            ' one, and is re-enabled in the middle one.
                            If bTranExisto = 1 Then
                                tsbGuardar.Enabled = False
                                Exit Sub
                            End If
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha introducido una orden de compra en el apartado referencias, observaciones y campos extras del documento", 3)
                            tsbGuardar.Enabled = True
                            Exit Sub
                        End If
                    Else
                        ivaProd()
                        If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            iClsFuncionesSDK.iniciaSDK()
                            gravar()
                            iClsFuncionesSDK.terminaSDK()
                        Else
                            gravar()
                        End If

                        If bTranExisto = 1 Then
                            tsbGuardar.Enabled = True
                            Exit Sub
                        End If
                    End If
                Else
                    ivaProd()
                    If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        iClsFuncionesSDK.iniciaSDK()
                        gravar()
                        iClsFuncionesSDK.terminaSDK()
                    Else
                        iClsFuncionesSDK.iniciaSDK()
                        gravar()
                        iClsFuncionesSDK.terminaSDK()
                    End If

                    If bTranExisto = 1 Then
                        tsbGuardar.Enabled = False
                        Exit Sub
                    End If
                End If
            Else
                ' Only an order whose estado is at most 2 gets the address, gravarMov and
                ' extra-amount updates. The date update below runs either way.
                If CDbl(estado) <= 2 Then
                    Dim IntCLiDir As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IntCLiDir = IClsDevuelveDts.DevuelveValor("M11.Cnombrec01",
                                                                                    "Mgw10002 as M2 LEFT JOIN Mgw10011 as M11 ON M2.Cidclien01=M11.Cidcatal01 LEFT JOIN Mgw10034 as M34 ON M2.Cidmoneda2=M34.Cidmoneda LEFT JOIN Mgw10001 as M1 ON M2.Cidagent01=M1.Cidagente",
                                                                                    "WHERE M2.Ccodigoc01 ='" & TxtCodigo.Text.Trim().Replace("'", "''") & "' AND CTIPOCLI01 <= 2 AND Ctipocat01 = 1", "S")
                    Else
                        IntCLiDir = IClsDevuelveDts.DevuelveValor("M11.CNOMBRECALLE",
                                                                                    "admClientes as M2 LEFT JOIN admDomicilios as M11 ON M2.CIDCLIENTEPROVEEDOR=M11.CIDCATALOGO LEFT JOIN admMonedas as M34 ON M2.Cidmoneda2=M34.Cidmoneda LEFT JOIN admAgentes as M1 ON M2.CIDAGENTEVENTA=M1.CIDAGENTE",
                                                                                    "WHERE M2.CCODIGOCLIENTE ='" & TxtCodigo.Text.Trim().Replace("'", "''") & "' AND CTIPOCLIENTE <= 2 AND CTIPOCATALOGO = 1", "S")
                    End If
                    ' The lookup returns the text "NULL" when the client has no address row. In
                    ' that case, if a client address is shown, two addresses are added to the
                    ' order: flag "0" from the main fields and flag "1" from the E-suffixed
                    ' fields. The document's flag column is then set to 1.
                    If IntCLiDir = "NULL" Then
                        If TxtDirCli.Text <> "" Then

                            iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim(), txtCalle.Text, txtNumExt.Text, txtNumInt.Text,
                                                        txtColonia.Text, txtCp.Text, txtTel1.Text, txtTel2.Text, txtTel3.Text, txtTel4.Text,
                                                        txtCorreo.Text, txtPag.Text, txtCiudad.Text, txtedo.Text, txtpais.Text, idPedido, "0", txtMunip.Text)

                            iClsFuncionesSDK.altaClienteDir(TxtCodigo.Text.Trim(), TxtCalleE.Text, txtNumExtE.Text, txtNumIntE.Text, txtColoniaE.Text, txtCodPosE.Text, txtTelefono1E.Text,
                                                        "", "", "", "", "", txtCiudadE.Text, txtEstadoE.Text, txtPaisE.Text, idPedido, "1", txtMunicipioE.Text)

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                IClsManttoTablas.operacion("UPDATE MGW10008 SET CBANDATO01=1 WHERE Ciddocum01=" & idPedido)
                            Else
                                IClsManttoTablas.operacion("UPDATE admDocumentos SET CBANDATOSENVIO  =1 WHERE CIDDOCUMENTO =" & idPedido)
                            End If
                        End If
                    End If

                    ivaProd()
                    iClsFuncionesSDK.iniciaSDK()
                    ' Try/Finally makes terminaSDK run even when gravarMov throws. The exception
                    ' then reaches the outer Catch.
                    Try
                        gravarMov(txtFolio.Text)
                    Finally
                        iClsFuncionesSDK.terminaSDK()
                    End Try

                    Dim SiEmbarque As Byte
                    SiEmbarque = 0
                    ' A checked box stores 4 and an unchecked one stores 0 in the document's
                    ' second extra amount column.
                    If chkMovadmon.Checked = True Then
                        SiEmbarque = 4
                    End If

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        IClsManttoTablas.operacion("UPDATE Mgw10008 SET Cimporte02=" & SiEmbarque & " WHERE Ciddocum01=" & idPedido)
                    Else
                        IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPORTEEXTRA2 =" & SiEmbarque & " WHERE CIDDOCUMENTO=" & idPedido)
                    End If
                Else
                    MsgBox("El pedido no se encuentra en el área de responsabilidad", vbExclamation)
                End If

                ' The round trip through FormatDateTime with ShortDate drops the time part. The
                ' first system type then gets {^yyyy/MM/dd} literals and the second gets yyyyMMdd
                ' strings.
                Dim dfechaEn As Date = FormatDateTime(dtpfechaVen.Value, DateFormat.ShortDate)
                Dim dfechaSurte As Date = FormatDateTime(dtpFechaPed.Value, DateFormat.ShortDate)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    IClsManttoTablas.operacion("UPDATE Mgw10008 SET Cfechave01={^" & dfechaEn.ToString("yyyy/MM/dd") & "} ,Cfecha={^" & dfechaSurte.ToString("yyyy/MM/dd") & "} WHERE Ciddocum01=" & idPedido)
                Else
                    IClsManttoTablas.operacion("UPDATE admDocumentos SET CFECHAVENCIMIENTO ='" & dfechaEn.ToString("yyyyMMdd") & "' ,Cfecha='" & dfechaSurte.ToString("yyyyMMdd") & "' WHERE CIDDOCUMENTO=" & idPedido)
                End If
            End If

            ' Each entry is colon-separated. Fields 0 and 1 form the formula, 2 is idprodu, 3 the
            ' partida, 4 the cantidad and 5 the code. For example, "F:1:7:2:3:X" stores formula
            ' F:1, idprodu 7, partida 2, quantity 3 and code X.
            For Each item In lstFrmDocto
                Dim pdat2() As String
                pdat2 = item.Split(":")

                ' When the cantidad lookup for this folio, partida, serie and code returns 0, the
                ' row is inserted; otherwise its formula and quantity are updated. txtFolio must
                ' parse as a Long.
                If IClsDevuelveDts.DevuelveValor("cantidad", "tblFormulaDocto", "where folio=" & CLng(txtFolio.Text) & " and partida=" & pdat2(3) & " and tipo='P' and serie='" & Txtserie.Text.Replace("'", "''") & "' and codigo='" & pdat2(5).Replace("'", "''") & "'", "I") = 0 Then
                    IClsManttoTablas.operacion("INSERT INTO tblFormulaDocto(folio,partida,tipo,serie,formula,idprodu,cantidad,codigo) values (" & CLng(txtFolio.Text) & "," & pdat2(3) & ",'P','" & Txtserie.Text.Replace("'", "''") & "','" & pdat2(0).Replace("'", "''") & ":" & pdat2(1).Replace("'", "''") & "'," & pdat2(2) & "," & pdat2(4) & ",'" & pdat2(5).Replace("'", "''") & "')")
                Else
                    IClsManttoTablas.operacion("UPDATE tblFormulaDocto set formula='" & pdat2(0).Replace("'", "''") & ":" & pdat2(1).Replace("'", "''") & "',cantidad=" & pdat2(4) & " WHERE folio=" & CLng(txtFolio.Text) & " and partida=" & pdat2(3) & " and tipo='P' and serie='" & Txtserie.Text.Replace("'", "''") & "' and codigo='" & pdat2(5).Replace("'", "''") & "'")
                End If
            Next

            ' lstFrmDocto and OdbConnection.lstCaracteristicas are cleared so the next save does
            ' not reapply this order's formulas and characteristics. GuardaMovimiento reads the
            ' characteristics list for every row.
            lstFrmDocto.Clear()

            tsbEmbarque.Visible = False
            tsbProd.Visible = False
            tsbverif.Visible = False

            limpiar()

            OdbConnection.lstCaracteristicas.Clear()

            txtPwd.Text = ""
            llenarPedido()

            tsbGuardar.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
