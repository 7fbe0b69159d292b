' Releases a loaded order to shipping, files a suspension request for it, and checks the
' customer's credit. TstEmbarque_Click runs a chain of gates: the tracking state, a loaded and
' numeric folio, the password, product structure, price list, customer order, stock and customer
' date. Any gate can stop the release. It then records missing delivery dates, marks the document,
' sends one of two e-mail notices and writes tracking state 9 or 14. The handlers rely on
' estatusPedido, idDetalle and the grid rows set when the order was loaded. Option Strict Off is
' what lets the loose comparisons and conversions below compile, such as validarAutomatizar = True
' and assigning a cell value to a Date.
Option Strict Off
Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form



    Private Sub TstEmbarque_Click(sender As Object, e As EventArgs) Handles TstEmbarque.Click
        Dim info As String
        ' Only tracking states 9, 17 and 0 may go on, and 0 is the value left when the order has
        ' no tracking row. State 14, which this handler writes after a successful release, falls
        ' outside the list, so releasing the same order a second time stops here.
        If ((estatusPedido <> 9) And (estatusPedido <> 17) And (estatusPedido <> 0)) = True Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no se encuentra en el área de responsabilidad", 2)
            LblInfo.Focus()
            txtPwd.Text = ""
            Return
        End If

        If TxtNoPedido.Text = "" Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "No se puede liberar el pedido, ya que no debido a que no hay un pedido cargado", 4)
            LblInfo.Focus()
            txtPwd.Text = ""
            Exit Sub
        End If
        Dim folio As Long
        If Not Long.TryParse(TxtNoPedido.Text.Trim, folio) Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El número de pedido no es válido", 4)
            LblInfo.Focus()
            txtPwd.Text = ""
            Exit Sub
        End If
        If txtPwd.Text <> claveUser.Trim Then
            IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 7)
            txtPwd.Text = ""
            LblInfo.Focus()

            Exit Sub
        Else
            ' Configuration row 13 decides whether missing product structure blocks the release.
            ' When it is true and estructura returns 1, the list is mailed and the handler exits
            ' whatever the mail result. When it is false, the same mail is sent but execution
            ' continues to the price list check.
            Dim validarAutomatizar = Me.IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 13", "S")
            If validarAutomatizar = True Then
                If estructura() = 1 Then 'SI NO SE ENCUENTRA EN LA ESTRUCTURA
                    Dim codigo As Byte
                    codigo = 2
                    info = "Los siguientes productos no cuentan con estructura" & vbCr
                    Dim productosSinEstructura As String = ""
                    For i = 0 To Me.DgvPedidos.RowCount - 1
                        ' arregloEstruct is read by grid row index, so it must hold at least
                        ' DgvPedidos.RowCount entries. Rows with an empty code are skipped. Each
                        ' listed code is padded or cut to 20 characters and each description to
                        ' 50, so the mail lines up in columns: code "AB12" becomes "AB12" followed
                        ' by 16 spaces.
                        If arregloEstruct(i).codigo <> "" Then
                            productosSinEstructura = productosSinEstructura & vbCr & Mid(arregloEstruct(i).codigo & Space(20), 1, 20) & Mid(arregloEstruct(i).descrip & Space(50), 1, 50)
                        End If
                    Next
                    info = info & productosSinEstructura
                    ' The result codes are handled as follows: 1 means the send failed and 2 means
                    ' Outlook is missing. Any other value shows no message, but the handler still
                    ' exits.
                    codigo = CByte(Me.IClsAutomatizacionOffice.EnvioCorreoElectronico(5, info, TxtNoPedido.Text))
                    If codigo = 1 Then
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 5)
                    ElseIf codigo = 2 Then
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 0)
                    End If
                    Exit Sub
                End If
            Else
                If estructura() = 1 Then ' SI NO SE ENCUENTRA EN LA ESTRUCTURA
                    Dim codigo As Byte
                    codigo = 0
                    info = "los siguientes productos No cuentan con estructura" & vbCr
                    Dim productosSinEstructura As String = ""
                    For i = 0 To Me.DgvPedidos.RowCount - 1
                        If arregloEstruct(i).codigo <> "" Then
                            productosSinEstructura = productosSinEstructura & vbCr & Mid(arregloEstruct(i).codigo & Space(20), 1, 20) & Mid(arregloEstruct(i).descrip & Space(50), 1, 50)
                        End If
                    Next
                    info = info & productosSinEstructura
                    codigo = CByte(Me.IClsAutomatizacionOffice.EnvioCorreoElectronico(5, info, TxtNoPedido.Text))
                    If codigo = 1 Then
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 3)
                    ElseIf codigo = 2 Then
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 3)
                    End If
                End If

            End If


            ' The remaining gates run in this order, and each stops the handler before anything is
            ' written. listaPrecio stops on any nonzero result, while ordencli, exisProd and
            ' fechacli stop on 1. ordencli is only consulted when configuration row 12 is true.
            If listaPrecio() <> 0 Then
                Exit Sub
            End If


            Dim validarOrden = Me.IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 12 ", "S")
            If (validarOrden = True) Then
                If ordencli() = 1 Then
                    Exit Sub
                End If
            End If


            If exisProd() = 1 Then
                Exit Sub
            End If

            If fechacli() = 1 Then
                Exit Sub
            End If
            ' For each grid row whose movement, read from the OrdCli column, has no fecha_cliente
            ' record yet, a record is inserted. The Column10 date is used as both the customer
            ' date and the planned date. A missing record is recognised by DevuelveValor returning
            ' the text "NULL".
            For i = 0 To Me.DgvPedidos.RowCount - 1
                Dim mensaje As String = Me.IClsDevuelveDts.DevuelveValor("Cidmovim01", "fecha_cliente", "WHERE Cidmovim01=" & Me.DgvPedidos.Item("OrdCli", i).Value, "S")
                If (mensaje) = "NULL" Then
                    Dim fechacalc As Date
                    fechacalc = Me.DgvPedidos.Item("Column10", i).Value
                    If sTipoSistema = "AdminPAQ" Then
                        ' The AdminPAQ branch builds literal SQL: the format wraps the date in
                        ' braces with a caret, and .T. is the boolean. Because "/" in a .NET
                        ' format string is the current culture's date separator, the literal
                        ' follows the machine's culture. The other branch passes parameters and
                        ' stores 1 for Tipo.
                        Me.IClsManttoTablas.operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & folio.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Me.DgvPedidos.Item("OrdCli", i).Value & "," & fechacalc.ToString("{^yyyy/MM/dd}") & ",0," & fechacalc.ToString("{^yyyy/MM/dd}") & ",0,.T.)")
                    Else
                        ClsFuncionesTK.ConsultaParametros("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo) VALUES (@p0,@p1,@p2,0,@p2,0,1)", folio, CLng(Me.DgvPedidos.Item("OrdCli", i).Value), fechacalc.Date)
                    End If
                End If
            Next

            ' The document's extra amount 1 field is set to 1 before the credit check, so it is
            ' set whether or not the credit check then holds the order back.
            If sTipoSistema = "AdminPAQ" Then
                Me.IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimporte01=1 WHERE Ciddocum01=" & Me.idDetalle)
            Else
                ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CIMPORTEEXTRA1=1 WHERE CIDDOCUMENTO=@p0", Me.idDetalle)
            End If


            ' When credit is exceeded, mail type 4 is sent and tracking state 9 is recorded;
            ' otherwise mail type 29 is sent and state 14 is recorded. In both branches the
            ' tracking write and the printed flag happen only for mail results 0 or 3. With
            ' results 1 or 2, only a message is shown and no state changes.
            If verificaCredito() = 1 Then
                MsgBox("El cliente a excedido su límite de crédito", MsgBoxStyle.Exclamation)
                Dim codigo As Byte
                codigo = 2
                Dim msg As String
                msg = "El pedido: " & Me.TxtNoPedido.Text & " no se embarco, debido a que " & vbCr & "el cliente: " & Me.TxtNombre.Text & vbCr & "a excedido su límite de crédito "
                codigo = Me.IClsAutomatizacionOffice.EnvioCorreoElectronico(4, msg, Me.TxtNoPedido.Text)
                Select Case codigo
                    Case 0, 3
                        seguimientos(9, "0")
                        If sTipoSistema = "AdminPAQ" Then
                            Me.IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1 WHERE Ciddocum01=" & Me.idDetalle)
                        Else
                            ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDDOCUMENTO=@p0", Me.idDetalle)
                        End If

                    Case 1
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 2)
                    Case 2
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 3)
                End Select
            Else
                Dim codigo As Byte
                codigo = 0
                Dim msg As String
                msg = "El pedido: " & Me.TxtNoPedido.Text & vbCr & "se encuentra en el área de embarques "
                codigo = Me.IClsAutomatizacionOffice.EnvioCorreoElectronico(29, msg, Me.TxtNoPedido.Text)
                Select Case codigo
                    Case 0, 3
                        seguimientos(14, "0")
                        If sTipoSistema = "AdminPAQ" Then
                            Me.IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1 WHERE Ciddocum01=" & Me.idDetalle)
                        Else
                            ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDDOCUMENTO=@p0", Me.idDetalle)
                        End If

                    Case 1
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 4)
                    Case 2
                        Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 1)
                End Select
            End If
            ' The tracking row is read back so that estatusPedido and LblEdo show the state just
            ' written. Item(1) is S.Estado and Item(0) is E.Clave, matching the field list. A row
            ' is expected to exist for this folio in document type 10.
            Dim dtg As DataTable = Me.IClsDevuelveDts.DevuelveDTS("E.Clave,S.Estado,S.Etiquetas,S.Agrupa_lot,S.Observacio",
                                                                  "tblconceptostk as E " &
                                                                  "INNER JOIN seguimiento as S ON E.Ident=S.Estado ",
                                                                  "WHERE Cfolio=" & folio.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND E.ctipodoc=10",
                                                                  2).Tables(0)

            Me.estatusPedido = dtg.Rows(0).Item(1)
            Me.LblEdo.Text = Trim(dtg.Rows(0).Item(0))
        End If

    End Sub

    ''' <summary>
    ''' A suspension needs a reason, a Yes answer and the matching password. It mails request type
    ''' 7, and only for mail results 0 or 3 does it log a Seguimientolog row with the current state,
    ''' its department, the two label flags and the reason. It does not change the tracking state
    ''' itself.
    ''' </summary>
    Private Sub BtnSolicitud_Click(sender As Object, e As EventArgs) Handles BtnSolicitud.Click
        Try
            Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
            If Me.CmbMotivo.Text = "" Then
                Me.IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Debes de selecionar un motivo para la suspensión del documento", 1)
            Else
                If MsgBox("Desea suspender este documento... verifica si tu motivo de suspensión es el correcto!!",
                MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    If Me.txtPwd.Text <> Me.claveUser.Trim Then
                        IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Proporcione la contraseña correcta", 6)
                        Me.txtPwd.Text = ""
                        Me.LblInfo.Focus()
                    Else
                        ' The department is taken from the concept whose Ident equals the current
                        ' tracking state within document type 10.
                        Dim departamento As String = Trim(
                    Me.IClsDevuelveDts.DevuelveValor("Depto",
                                                     "tblconceptostk",
                                                     "WHERE Ident=" & Me.estatusPedido & " AND ctipodoc=10", "S"))
                        Dim codigo As Byte = 2

                        codigo = Me.IClsAutomatizacionOffice.EnvioCorreoElectronico(7, vbCr & "Se suspendio el pedido: " & vbCr & "Folio:                     " & Trim(Me.TxtNoPedido.Text) & vbCr &
                                                             "Motivo de Suspención:      " & Trim(Me.CmbMotivo.Text) & vbCr & "De la manera más atenta solicito la supención del pedido antes mencionado ",
                                                             Me.TxtNoPedido.Text)
                        Select Case codigo
                            Case 0, 3
                                ' Long.Parse throws on text that is not numeric, and the Catch
                                ' below then shows the exception message.
                                Dim folio As Long = Long.Parse(Trim(Me.TxtNoPedido.Text))
                                Dim etiquetas, descon As String
                                Dim motivo As String
                                motivo = CStr(Me.CmbMotivo.SelectedValue)

                                ' The flags become .T./.F. literals for the AdminPAQ statement,
                                ' while the parameterised branch recomputes them as 1/0 from the
                                ' same boxes.
                                If Me.ChkEtiqueta.Checked = True Then
                                    etiquetas = ".T."
                                Else
                                    etiquetas = ".F."
                                End If

                                If Me.ChkReetiqueta.Checked = True Then
                                    descon = ".T."
                                Else
                                    descon = ".F."
                                End If

                                Dim fechaServer As Date
                                fechaServer = Me.IClsLlenaControl.FechaServer

                                If sTipoSistema = "AdminPAQ" Then
                                    Me.IClsManttoTablas.operacion("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha)values(" &
                                    folio.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Me.estatusPedido & ",'" & Trim(departamento) & "'," & etiquetas & "," &
                                     descon & "," & motivo & "," &
                               fechaServer.ToString("{^yyyy/MM/dd HH:mm:ss}") & ")")
                                Else
                                    ' This insert selects from the document's movements, so it
                                    ' writes one log row per movement of idDetalle, each with that
                                    ' movement's number as partida and 'P' as tipodoc. If the
                                    ' document has no movements, no row is written, yet the
                                    ' confirmation below still appears.
                                    ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida) SELECT @p0,@p1,@p2,@p3,@p4,@p5,@p6,'P',D.CSERIEDOCUMENTO,M.CNUMEROMOVIMIENTO FROM admMovimientos M INNER JOIN admDocumentos D ON D.CIDDOCUMENTO=M.CIDDOCUMENTO WHERE M.CIDDOCUMENTO=@p7",
                                                                      folio, Me.estatusPedido, Trim(departamento), If(Me.ChkEtiqueta.Checked, 1, 0), If(Me.ChkReetiqueta.Checked, 1, 0), Val(motivo), fechaServer, Me.idDetalle)
                                End If
                                MsgBox("Se ha solicitado la suspención del pedido", MsgBoxStyle.Information)
                            Case 1
                                Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 7)
                            Case 2
                                Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 0)
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only reports the credit status of the loaded order. It needs a non-empty order number and
    ''' writes nothing.
    ''' </summary>
    Private Sub tstVerifica_Click(sender As Object, e As EventArgs) Handles tstVerifica.Click
        If TxtNoPedido.Text = "" Then
            Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "Debe de cargar un pedido", 2)
            Exit Sub
        End If
        If verificaCredito() = 1 Then
            Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "El cliente a excedido su limite de crédito...", 3)
            Exit Sub
        End If
        Me.IClsLlenaControl.Mensaje(Me.LblInfo, Me.picMensajes, "El cliente tiene autorización de crédito", 4)

    End Sub



End Class
