' Saves the grid's lines as a new commercial document through the SDK, then links that document
' back to the source documents and movements it draws from. The handler first looks for a document
' with the label's folio, origin opc and selected concept. Only when none exists does it total the
' grid, resolve the concept code and create the document with documentoAltonivel. On success it
' registers client addresses, then walks the grid to reduce pending units on each source movement
' and its document, link origins and mark shipment rows. Every table and column choice branches on
' OdbConnection.sTipoSistema.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.OleDb
Imports Core
Imports System.Linq
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form
    'Variables Locales Para Conexiones, acciones y movimientos

    Private Sub TsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbGuardar.Click
        Try
            Dim doc_orig, cpListaPaquete, conceptoPredeterm As String
            Dim cvariable As Long
            Dim fecha1 As Date
            Dim moneda1 As String
            Dim agente1 As String
            ' The SDK is opened before any lookup and closed at the end of the Try or in the Catch.
            IClsFuncionesSDK.iniciaSDK()
            ' An empty cadena means nothing is loaded, so only a notice is shown and nothing is
            ' written.
            If cadena <> "" Then
                cmbTipo.Enabled = True
                'Realizar las afectaciones a los documentos
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Folio, opc and the concept id are concatenated unquoted into the filter, so
                    ' lblFolio must hold numeric text for the query to parse.
                    cpListaPaquete = IClsDevuelveDts.DevuelveValor("Cfolio", "Mgw10008", "Where Cfolio=" & lblFolio.Text & " AND ciddocum02=" & opc & " AND Cidconce01=" & cmbTipo.SelectedValue, "S")
                Else
                    cpListaPaquete = IClsDevuelveDts.DevuelveValor("Cfolio", "admDocumentos", "Where Cfolio=" & lblFolio.Text & " AND CIDDOCUMENTODE=" & opc & " AND CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue, "S")
                End If

                ' The text "NULL" is taken to mean no matching document exists yet; any other
                ' result leads to the already invoiced or remitted notice instead of a save.
                If cpListaPaquete = "NULL" Then
                    Dim total As Double = 0
                    For r As Integer = 0 To dgvDocumento.RowCount - 1 'Recorremos el datagrid que tiene las partidas del documento.
                        ' Sums the "cant" column over all rows, e.g. rows of 3 and 2 give 5.
                        total += dgvDocumento.Item("cant", r).Value
                    Next
                    doc_orig = total
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The concept code is found by the combo's visible name, with single
                        ' quotes doubled so a name like O'Brien is sent as O''Brien, and the
                        ' result is trimmed.
                        conceptoPredeterm = IClsDevuelveDts.DevuelveValor("Ccodigoc01", "Mgw10006", "WHERE Cnombrec01 ='" & Trim(cmbTipo.Text).Replace("'", "''") & "'", "S").Trim()
                    Else
                        conceptoPredeterm = IClsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "WHERE CNOMBRECONCEPTO ='" & Trim(cmbTipo.Text).Replace("'", "''") & "'", "S").Trim()
                    End If

                    ' The date comes from the server, not the local clock, and is passed to the
                    ' SDK as MM/dd/yyyy.
                    fecha1 = IClsLlenaControl.FechaServer()
                    moneda1 = cmbMonedas.SelectedValue
                    agente1 = cmbAgente.SelectedValue
                    ' A return of 0 is treated as success; any other value skips every follow-up
                    ' step without a message. The new document's id is later read from
                    ' IClsFuncionesSDK.slIdDocumento and its movement ids from
                    ' IClsFuncionesSDK.idMovimientos.
                    cvariable = IClsFuncionesSDK.documentoAltonivel(fecha1.ToString("MM/dd/yyyy"), conceptoPredeterm, dgvDocumento, "Alta RenvoRo", moneda1, txtCodCli.Text, agente1, 1, 0, 0, txtserie.Text, 0, 0, 0, 0, "", 0, 0, 0)
                    If cvariable = 0 Then
                        'Recuperamos el domicilio
                        Dim dtCliente As DataTable
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Loads every address row of catalog type 1 for the client code by
                            ' joining addresses to clients.
                            dtCliente = IClsDevuelveDts.DevuelveDTS("*", "mgw10011 INNER JOIN Mgw10002 ON Mgw10011.cidcatal01 = Mgw10002.cidclien01", "WHERE Mgw10002.ccodigoc01 = '" & txtCodCli.Text.Replace("'", "''") & "' AND mgw10011.ctipocat01 =1", 0).Tables(0)
                        Else
                            dtCliente = IClsDevuelveDts.DevuelveDTS("*", "admDomicilios M11 INNER JOIN admClientes M2 ON M11.CIDCATALOGO=M2.CIDCLIENTEPROVEEDOR", "WHERE M2.CCODIGOCLIENTE = '" & txtCodCli.Text.Replace("'", "''") & "' AND M11.CTIPOCATALOGO=1", 0).Tables(0)
                        End If
                        Dim ind As Integer = 0
                        ' With no address rows, no address is registered, but the per-line updates
                        ' below still run.
                        If dtCliente.Rows.Count > 0 Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The first registration always uses row 0 with flag "0", and only
                                ' for AdminPAQ.
                                IClsFuncionesSDK.altaClienteDir(txtCodCli.Text, dtCliente(0)("Cnombrec01").ToString().Trim(), dtCliente(0)("Cnumeroe01").ToString().Trim(), dtCliente(0)("Cnumeroi01").ToString().Trim(),
                                             dtCliente(0)("Ccolonia").ToString().Trim(), dtCliente(0)("Ccodigop01").ToString().Trim(), dtCliente(0)("Ctelefono1").ToString().Trim(),
                                             dtCliente(0)("Ctelefono2").ToString().Trim(), dtCliente(0)("Ctelefono3").ToString().Trim(), dtCliente(0)("Ctelefono4").ToString().Trim(),
                                             dtCliente(0)("Cemail").ToString().Trim(), dtCliente(0)("Cdirecci01").ToString().Trim(), dtCliente(0)("Cciudad").ToString().Trim(),
                                             dtCliente(0)("Cestado").ToString().Trim(), dtCliente(0)("Cpais").ToString().Trim(), IClsFuncionesSDK.slIdDocumento, "0", dtCliente(0)("Cmunicipio").ToString().Trim())
                            End If

                            ' Chooses the row for the second registration: a single row gives 0,
                            ' so the same address is sent again; two or more give 1, and any rows
                            ' past the second are ignored.
                            If dtCliente.Rows.Count = 1 Then
                                ind = 0
                            Else
                                ind = 1
                            End If
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The second registration passes flag "1" with the row chosen
                                ' above.
                                IClsFuncionesSDK.altaClienteDir(txtCodCli.Text, dtCliente(ind)("Cnombrec01").ToString().Trim(),
                                dtCliente(ind)("Cnumeroe01").ToString().Trim(), dtCliente(ind)("Cnumeroi01").ToString().Trim(), dtCliente(ind)("Ccolonia").ToString().Trim(),
                                dtCliente(ind)("Ccodigop01").ToString().Trim(), dtCliente(ind)("Ctelefono1").ToString().Trim(), dtCliente(ind)("Ctelefono2").ToString().Trim(), dtCliente(ind)("Ctelefono3").ToString().Trim(),
                                                dtCliente(ind)("Ctelefono4").ToString().Trim(), dtCliente(ind)("Cemail").ToString().Trim(), dtCliente(ind)("Cdirecci01").ToString().Trim(), dtCliente(ind)("Cciudad").ToString().Trim(), dtCliente(ind)("Cestado").ToString().Trim(),
                                                dtCliente(ind)("Cpais").ToString().Trim(), IClsFuncionesSDK.slIdDocumento, "1", dtCliente(ind)("Cmunicipio").ToString().Trim())
                            End If
                        End If


                            ' Grid row i is paired with IClsFuncionesSDK.idMovimientos(i), so that
                            ' array must line up with the grid order.
                            For i As Integer = 0 To dgvDocumento.Rows.Count - 1
                                Dim CantidadPendiente As Double
                                Dim doc_orig_id As Long
                                Dim cantidadPendienteFinal As Double
                                ' Reads use the adm tables only when sTipoSistema equals this
                                ' literal; any other value, "AdminPAQ" included, reads the Mgw
                                ' tables, while the writes below test for "AdminPAQ".
                                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    ' Fetches the source movement's pending units, the id of the
                                    ' document that owns it, and that document's pending total.
                                    CantidadPendiente = IClsDevuelveDts.DevuelveValor("CUNIDADESPENDIENTES", "admMovimientos", "WHERE CIDMOVIMIENTO=" & dgvDocumento.Item("idmov", i).Value, "S")
                                    doc_orig_id = IClsDevuelveDts.DevuelveValor("CIDDOCUMENTO", "admMovimientos", "WHERE CIDMOVIMIENTO=" & dgvDocumento.Item("idmov", i).Value, "S")
                                    cantidadPendienteFinal = IClsDevuelveDts.DevuelveValor("CUNIDADESPENDIENTES", "admDocumentos", "WHERE CIDDOCUMENTO=" & doc_orig_id, "S")
                                Else
                                    CantidadPendiente = IClsDevuelveDts.DevuelveValor("Cunidade03", "Mgw10010", "WHERE Cidmovim01=" & dgvDocumento.Item("idmov", i).Value, "S")
                                    doc_orig_id = IClsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10010", "WHERE Cidmovim01=" & dgvDocumento.Item("idmov", i).Value, "S")
                                    cantidadPendienteFinal = IClsDevuelveDts.DevuelveValor("Cunidade01", "Mgw10008", "WHERE Ciddocum01=" & doc_orig_id, "S")
                                End If

                                ' When a row takes all pending units of its source movement, the
                                ' new document's origin is set to that source document. With
                                ' several such rows, each update overwrites the last, so the final
                                ' matching row's document remains.
                                If CantidadPendiente = CDbl(dgvDocumento.Item("cant", i).Value) Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        IClsManttoTablas.operacion("UPDATE Mgw10008 SET  Ciddocum03=" & doc_orig_id & " WHERE  Ciddocum01=" & IClsFuncionesSDK.slIdDocumento)
                                    Else
                                        IClsManttoTablas.operacion("UPDATE admDocumentos SET  CIDDOCUMENTOORIGEN=" & doc_orig_id & " WHERE  CIDDOCUMENTO=" & IClsFuncionesSDK.slIdDocumento)
                                    End If

                                End If


                                ' Both pending counts drop by the row quantity, e.g. a movement
                                ' pending 10 with cant 4 is written back as 6, and a document
                                ' pending 25 becomes 21.
                                CantidadPendiente = CantidadPendiente - CDbl(dgvDocumento.Item("cant", i).Value)
                                cantidadPendienteFinal = cantidadPendienteFinal - CDbl(dgvDocumento.Item("cant", i).Value)

                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    IClsManttoTablas.operacion("UPDATE Mgw10010 SET Cunidade03=" & CantidadPendiente & " WHERE  Cidmovim01=" & dgvDocumento.Item("idmov", i).Value)
                                    IClsManttoTablas.operacion("UPDATE Mgw10008 SET Cunidade01=" & cantidadPendienteFinal & " WHERE  Ciddocum01=" & doc_orig_id)
                                    ' Stores the source movement id on the matching new movement,
                                    ' linking it back to the line it came from.
                                    IClsManttoTablas.operacion("UPDATE Mgw10010 SET Cidmovto02=" & dgvDocumento.Item("idmov", i).Value & " WHERE Cidmovim01=" & IClsFuncionesSDK.idMovimientos(i))
                                Else
                                    IClsManttoTablas.operacion("UPDATE admMovimientos SET CUNIDADESPENDIENTES=" & CantidadPendiente & " WHERE  CIDMOVIMIENTO=" & dgvDocumento.Item("idmov", i).Value)
                                    IClsManttoTablas.operacion("UPDATE admDocumentos SET CUNIDADESPENDIENTES=" & cantidadPendienteFinal & " WHERE  CIDDOCUMENTO=" & doc_orig_id)
                                    IClsManttoTablas.operacion("UPDATE admMovimientos SET CIDMOVTOORIGEN=" & dgvDocumento.Item("idmov", i).Value & " WHERE CIDMOVIMIENTO=" & IClsFuncionesSDK.idMovimientos(i))
                                End If
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ' The shipment row's Movfinal receives the new movement id.
                                    ' AdminPAQ matches the grid's idemb value against column
                                    ' idmov, the other system against column idemb.
                                    IClsManttoTablas.operacion("UPDATE mov_embarque SET Movfinal=" & IClsFuncionesSDK.idMovimientos(i) & " WHERE  idmov=" & dgvDocumento.Item("idemb", i).Value)
                                Else
                                    IClsManttoTablas.operacion("UPDATE mov_embarque SET Movfinal=" & IClsFuncionesSDK.idMovimientos(i) & " WHERE  idemb=" & dgvDocumento.Item("idemb", i).Value)
                                End If

                            Next

                            ' Runs once after all rows, setting Cimpreso=1 on the new document.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                IClsManttoTablas.operacion("UPDATE Mgw10008 SET  Cimpreso=1 WHERE  Ciddocum01=" & IClsFuncionesSDK.slIdDocumento)
                            Else
                                IClsManttoTablas.operacion("UPDATE admDocumentos SET  Cimpreso=1 WHERE  CIDDOCUMENTO=" & IClsFuncionesSDK.slIdDocumento)
                            End If
                            ' The success message appears only after every update has been issued.
                            MsgBox("El registro se grabo correctamente", MsgBoxStyle.ApplicationModal)
                    End If
                Else
                    ' tipoMovimiento only picks the wording between invoiced and remitted; the
                    ' numeric codes are passed to Mensaje unchanged.
                    If OdbConnection.tipoMovimiento = "Facturas" Then
                        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "El documento ya esta facturado", 3)
                    Else
                        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "El documento ya esta remisionado", 4)
                    End If
                End If
            Else
                If OdbConnection.tipoMovimiento = "Facturas" Then
                    IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "No existen facturas por visualizar", 3)
                Else
                    IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "No existen remisiones por visualizar", 5)
                End If

            End If
            ' Closes the SDK on the normal path; the Catch closes it as well, so a failure
            ' anywhere after iniciaSDK still calls terminaSDK.
            IClsFuncionesSDK.terminaSDK()
        Catch ex As Exception
            IClsFuncionesSDK.terminaSDK()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
