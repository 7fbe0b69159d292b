' Holds order-form helpers for checking product structure and stock, deleting an order, and
' attaching or listing scanned files for the folio. estructura and exisProd each walk every grid
' row that has a code, resolve the product id in the table set chosen by sTipoSistema, then report
' problems in a message box and through their return value. Deletion requires estado = 0, an
' existing folio and the password, and it runs iniciaSDK, fBuscaDocumento, fBorraDocumento and
' terminaSDK in that order before resetting the form with a new folio. Attached files are named
' folio-NN in the company's Documentos\Pedidos folder; btnDocto_Click picks the next name and
' mostrarArchivo lists the existing ones.
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.IO
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports VB = Microsoft.VisualBasic


Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns each product with no Estruc_Producto row marked N_optimo=1 as "code name" lines, or
    ''' an empty string when every product has one. Codes that resolve to "NULL" are skipped without
    ''' a report.
    ''' </summary>
    Private Function estructura() As String

        Dim datos As String
        Dim Msg As String = ""
        Dim Cproducto As String

        For rowF = 0 To DgvPedidos.RowCount - 1
            If DgvPedidos("Ccodigo", rowF).Value <> "" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Cproducto = IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & CStr(DgvPedidos.Item(Ccodigo.Index, rowF).Value).Replace("'", "''") & "' AND Ctipopro01=1", "S")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Cproducto = IClsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & CStr(DgvPedidos.Item(Ccodigo.Index, rowF).Value).Replace("'", "''") & "' AND CTIPOPRODUCTO=1", "S")
                Else
                    ' Any sTipoSistema other than the two named values looks the code up in
                    ' orgProduct with ProductTypeID 2.
                    Cproducto = IClsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "WHERE ProductKey='" & CStr(DgvPedidos.Item(Ccodigo.Index, rowF).Value).Replace("'", "''") & "' AND ProductTypeID = 2", "S")
                End If

                If Cproducto <> "NULL" Then
                    ' DevuelveBand returning 0 is what marks the product as missing an optimal
                    ' structure.
                    If IClsDevuelveDts.DevuelveBand("idprodu01", "Estruc_Producto", "WHERE idprodu01 =" & Cproducto & " AND N_optimo=1") = 0 Then

                        Msg &= CStr(DgvPedidos(Ccodigo.Index, rowF).Value & " ") & CStr(DgvPedidos(Cnombre.Index, rowF).Value & ControlChars.Cr)

                    End If
                End If
            End If

        Next

        ' Both branches return Msg; the only difference is that the message box appears only when
        ' the list is non-empty.
        If Msg <> "" Then
            MsgBox("Los siguientes productos no cuentan con estructura: " & ControlChars.Cr & Msg, MsgBoxStyle.OkOnly)
            Return Msg
        Else
            Return Msg
        End If

    End Function


    Private Sub enviarMail(ByVal msg1 As String)
        Dim lhnd As Byte
        lhnd = 1
        ' Passes FrmPrincipal.Email1 as the first argument. The result is narrowed with CByte; 2
        ' reports a send error and 1 reports that the mail client is missing.
        lhnd = CByte(IClsAutomatizacionOffice.EnvioCorreoElectronico(FrmPrincipal.Email1, msg1, txtFolio.Text))
        If lhnd = 2 Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Error al enviar el correo eléctronico", 4)
        ElseIf lhnd = 1 Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 3)
        End If
    End Sub

    Private Sub txtPwd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPwd.GotFocus
        ' Message type 1 with empty text clears the info area when the user enters the password.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 1)
    End Sub

    ''' <summary>
    ''' Returns 0 when everything is in stock, 2 or 3 when some item has zero stock, and 1 when a
    ''' quantity exceeds stock. Because band2 is assigned last, 1 overrides 2 or 3, and both boxes
    ''' are shown. An exception inside the loop leaves the result at 0.
    ''' </summary>
    Private Function exisProd() As Byte

        Dim Existencia As Double
        Dim Cproducto As String
        Dim CidAlmacen As String

        Dim Msg1 As String = ""
        Dim Msg2 As String = ""
        Dim band1 As Byte = 0
        Dim band2 As Byte = 0

        Try
            For rowF = 0 To DgvPedidos.RowCount - 1
                If DgvPedidos("Ccodigo", rowF).Value <> "" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Cproducto = IClsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & CStr(DgvPedidos.Item(Ccodigo.Index, rowF).Value).Replace("'", "''") & "' AND Ctipopro01=1", "S")
                    Else
                        Cproducto = IClsDevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & CStr(DgvPedidos.Item(Ccodigo.Index, rowF).Value).Replace("'", "''") & "' AND CTIPOPRODUCTO=1", "S")
                    End If

                    If Cproducto <> "NULL" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Resolves the warehouse id from the row's warehouse code; stock is
                            ' then read only for that warehouse.
                            CidAlmacen = IClsDevuelveDts.DevuelveValor("Cidalmacen", "Mgw10003", "WHERE Ccodigoa01='" & DgvPedidos.Item(Calmacen.Index, rowF).Value & "'", "S")
                        Else
                            CidAlmacen = IClsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & DgvPedidos.Item(Calmacen.Index, rowF).Value & "'", "S")
                        End If

                        Dim cTipoProducto As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            cTipoProducto = IClsDevuelveDts.DevuelveValor("Ctipopro01", "Mgw10005", "WHERE Cidprodu01=" & Cproducto, "S").Trim
                        Else
                            cTipoProducto = IClsDevuelveDts.DevuelveValor("CTIPOPRODUCTO", "admProductos", "WHERE CIDPRODUCTO=" & Cproducto, "S").Trim
                        End If

                        ' Type "2" products are treated as packages, and the stock check moves to
                        ' their components.
                        If cTipoProducto = "2" Then
                            ' Que pasa si el producto elegido es combo
                            ' Se debe validar existencia por cada producto que pertenece al combo
                            ' Lorlerel
                            Dim DTSStruct As DataTable

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                DTSStruct = IClsDevuelveDts.DevuelveDTS("Mgw10015.Cidprodu01,Cnombrep01", "Mgw10015 INNER JOIN Mgw10005 ON Mgw10015.Cidprodu01=Mgw10005.Cidprodu01",
                                                                    "WHERE Cidpaquete=" & Cproducto, 0).Tables(0)
                            Else
                                DTSStruct = IClsDevuelveDts.DevuelveDTS("admComponentesPaquete.CIDPRODUCTO,CNOMBREPRODUCTO", "admComponentesPaquete INNER JOIN admProductos ON admComponentesPaquete.CIDPRODUCTO=admProductos.CIDPRODUCTO",
                                                                    "WHERE CIDPAQUETE=" & Cproducto, 0).Tables(0)
                            End If
                            For filas As Integer = 0 To DTSStruct.Rows.Count - 1
                                ' Each component is checked only for zero stock in the row's
                                ' warehouse. The ordered quantity is not compared for components.
                                Existencia = iClsFuncionesTK.ExistenciasAdmin(DTSStruct.AsEnumerable()(filas).Item(0), ("cidalmacen=" & CidAlmacen))
                                If Existencia = 0 Then
                                    Dim Calmacen1 As String = DgvPedidos.Item(Calmacen.Index, rowF).Value
                                    Msg1 &= DTSStruct.AsEnumerable()(filas).Item(1) & " que pertenece al paquete " & DgvPedidos.Item(Cnombre.Index, rowF).Value & " en el almacén: " & Calmacen1 & ControlChars.Cr
                                    band1 = 2
                                End If
                            Next
                        Else
                            ' Que pasa si el producto elegido es normal 
                            ' Se debe validar su existencia
                            Existencia = iClsFuncionesTK.ExistenciasAdmin(Cproducto, ("cidalmacen=" & CidAlmacen))
                            ' A normal product with stock 0 goes to the no-stock list. If stock is
                            ' positive but below Cunidades, for example 3 against 5 ordered, it
                            ' goes to the quantity list.
                            If Existencia = 0 Then
                                Dim almacen As String = Trim(DgvPedidos.Item(Calmacen.Index, rowF).Value)
                                Msg1 &= DgvPedidos.Item(Ccodigo.Index, rowF).Value & " en el almacén: " & almacen & ControlChars.Cr
                                band1 = 3

                            ElseIf Existencia < DgvPedidos.Item(Cunidades.Index, rowF).Value Then
                                Msg2 &= DgvPedidos(Ccodigo.Index, rowF).Value & ControlChars.Cr
                                band2 = 1

                            End If
                        End If
                    End If
                End If
            Next

            If band1 = 2 Or band1 = 3 Then
                MsgBox("Los siguientes productos no tienen existencias:" & ControlChars.Cr & Msg1, MsgBoxStyle.OkOnly)
                exisProd = band1
            End If
            If band2 = 1 Then
                MsgBox("En los siguientes productos, la cantidad es mayor a las existencias:" & ControlChars.Cr & Msg2, MsgBoxStyle.OkOnly)
                exisProd = band2
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click

        Dim res As Integer
        Dim lbytError As Integer
        Dim UTF As UTF8Encoding = New UTF8Encoding()
        Dim Copp As String = "2"
        Dim serie As String = Txtserie.Text

        Dim estadoP As String

        ' Only an order with estado 0 can be deleted.
        If estado = 0 Then

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Existence is checked by folio and concept 2 only, without the series; "NULL"
                ' means no document matched.
                estadoP = IClsDevuelveDts.DevuelveValor("Cfolio", "Mgw10008", "WHERE cidconce01=2 and Cfolio=" & Val(txtFolio.Text), "S").Trim
            Else
                estadoP = IClsDevuelveDts.DevuelveValor("Cfolio", "admDocumentos", "WHERE CIDCONCEPTODOCUMENTO=2 and Cfolio=" & Val(txtFolio.Text), "S").Trim
            End If

            If estadoP = "NULL" Then

                MsgBox("El pedido no existe. No se puede eliminar", MsgBoxStyle.OkOnly)

            Else
                If txtPwd.Text = claveUser Then
                    res = MsgBox("El pedido se eliminará del sistema, ¿desea continuar?", MsgBoxStyle.OkCancel)
                    If res = vbOK Then
                        ' The upper bounds 9 and 19 give buffers of 10 and 20 bytes. A series
                        ' needing more than 20 UTF-8 bytes makes GetBytes throw, and nothing here
                        ' catches it.
                        ReDim LlaveDocto.aCodConcepto(9)
                        ReDim LlaveDocto.aSerie(19)

                        'Copio el ID Concepto y La Serie a LlaveDocto
                        UTF.GetBytes(Copp, 0, Copp.Length, LlaveDocto.aCodConcepto, 0)
                        UTF.GetBytes(serie, 0, serie.Length, LlaveDocto.aSerie, 0)
                        LlaveDocto.aFolio = txtFolio.Text

                        '----------------
                        ' Baja de Pedido
                        '----------------
                        iClsFuncionesSDK.iniciaSDK()
                        ' The SDK must be started before the search, and terminaSDK runs whether
                        ' or not the document was found.
                        lbytError = SDK_ADMW.fBuscaDocumento(LlaveDocto)
                        ' Only a found document is deleted, and its tblFormulaDocto rows for type
                        ' P and this series are removed with it. Any other code is shown through
                        ' MensajeError.
                        If lbytError = SDK_ADMW.MSG_BUSCA_REGISTRO Then
                            SDK_ADMW.fBorraDocumento()
                            IClsManttoTablas.operacion("DELETE FROM tblFormulaDocto WHERE folio=" & Val(txtFolio.Text) & " AND tipo='P' and serie='" & serie.Replace("'", "''") & "'")
                        Else
                            Funciones_Globales.MensajeError(lbytError)
                        End If
                        iClsFuncionesSDK.terminaSDK()
                        'Puedo seguir capturando nuevos pedidos
                        limpiar()

                        txtPwd.Text = ""

                        'Actualizo el Folio cuando ya se tinen datos en el grid
                        serie = Txtserie.Text
                        ' The form is reset and a fresh folio fetched for txtConcepto even when
                        ' the deletion failed.
                        Dim folio As Long = iClsFuncionesSDK.obtenFolio(txtConcepto.Text)
                        txtFolio.Text = folio

                        botones(False, True, True, False, True, True, False, False)
                        ' Adds a blank row so a new order can be captured right away.
                        DgvPedidos.Rows.Add()
                    Else
                        txtPwd.Text = ""
                    End If
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 2)
                    txtPwd.Text = ""
                    LblInfo.Focus()
                End If
            End If
        Else
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no se puede eliminar", 2)
            txtPwd.Text = ""
            LblInfo.Focus()
        End If

    End Sub

    Private Sub grbDetalle_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grbDetalle.Enter

    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
        ' reestablecerDirFis runs before the fiscal panel is shown and EstadoGrp(True) is applied.
        reestablecerDirFis()
        pnlFiscal.Visible = True
        EstadoGrp(True)
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

    End Sub

    Private Sub btnDocto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDocto.Click
        Dim iNumArch As Integer = buscarArchivos()
        pnlArchivos.Visible = True

        Dim folioDocto As String
        ' The attachment number is the existing count plus one, padded to two digits. For example,
        ' 3 files give "folio-04" and 9 files give "folio-10".
        If iNumArch < 9 Then
            folioDocto = txtFolio.Text & "-0" & (iNumArch + 1)
        Else
            folioDocto = txtFolio.Text & "-" & (iNumArch + 1)
        End If

        Dim rutaDestino As String = FrmPrincipal.PRutaEmpresa & "\Documentos\Pedidos\"
        ' For this system type the relative company path is prefixed with the application's
        ' directory. mostrarArchivo applies the same rule so both read the same folder.
        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            rutaDestino = My.Application.Info.DirectoryPath & rutaDestino
        End If
        Dim frmaDoctos As FormD = New FormD("Digitalizar imagen", rutaDestino, folioDocto)
        folioDocto = frmaDoctos.showdialog1
    End Sub

    Private Sub btnDocto_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles btnDocto.LostFocus
        ' Returns focus to the order grid when the button is left.
        DgvPedidos.Focus()
    End Sub

    Private Sub btnDocto_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnDocto.MouseMove
        Try
            ' Fires on every mouse move, so mostrarArchivo's guards keep repeated moves from
            ' rebuilding the list.
            mostrarArchivo()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mostrarArchivo()

        If buscarArchivos() > 0 Then
            Dim rutaOrigen As String = FrmPrincipal.PRutaEmpresa & "\Documentos\Pedidos\"
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                rutaOrigen = My.Application.Info.DirectoryPath & rutaOrigen
            End If

            ' The list is rebuilt only while the panel is hidden, so it loads once each time the
            ' panel is shown.
            If pnlArchivos.Visible = False Then

                pnlArchivos.Visible = True
                lswDoctos.Items.Clear()

                Dim directorio As DirectoryInfo = New DirectoryInfo(rutaOrigen)
                ' A GUID-named folder under the temp path keeps each listing's copies apart from
                ' any earlier listing.
                Dim sTemp As String = Path.Combine(Path.GetTempPath(), "Temporal_" & Guid.NewGuid().ToString("N"))
                If Directory.Exists(sTemp) = False Then
                    Directory.CreateDirectory(sTemp)
                End If

                For Each archivo As FileInfo In directorio.GetFiles()
                    If archivo.Name.Contains("-") = True Then
                        ' The text before the last "-" must equal the folio exactly. For example,
                        ' "1234-02.jpg" matches folio 1234.
                        If archivo.Name.Substring(0, archivo.Name.LastIndexOf("-")) = txtFolio.Text Then
                            archivo.CopyTo(Path.Combine(sTemp, archivo.Name))
                        End If
                    End If
                Next

                Dim directorio2 As DirectoryInfo = New DirectoryInfo(sTemp)

                For Each archivo As FileInfo In directorio2.GetFiles()
                    Dim icono As System.Drawing.Icon = SystemIcons.WinLogo
                    Dim lvi As ListViewItem = New ListViewItem(archivo.Name, 1)
                    ' Icons are cached in ImageList1 by extension, so each extension's icon is
                    ' extracted only once.
                    If Not ImageList1.Images.ContainsKey(archivo.Extension) Then
                        ' Icono asociado a la extensión del archivo
                        icono = System.Drawing.Icon.ExtractAssociatedIcon(archivo.FullName)
                        ImageList1.Images.Add(archivo.Extension, icono)
                    End If
                    lvi.ImageKey = archivo.Extension
                    lswDoctos.Items.Add(lvi)
                Next

                ' The temp copies are removed by a hidden cmd rmdir started through Shell, which
                ' by default does not wait for it to finish.
                Shell("cmd.exe /c rmdir /s /q """ & sTemp & """", vbHide)
            End If
        End If

    End Sub

End Class
