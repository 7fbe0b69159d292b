' Releases a loaded sales order for production. The release runs through a chain of gates, and
' each gate can end the click: the order's status, the order number, the user's password, the
' product structures, the price list, the client order, the client dates and the production days.
' Configuration flags are read from tblconfiguraciontk by ident, and the gates share the form's
' state: estatusPedido, idDetalle, sTipoSistema and the DgvPedidos rows. Past the gates, it
' records a client date for each line and zeroes the document's extra amount. It then either
' reports an exceeded credit limit or announces the release by mail, and a successful mail writes
' a tracking state and marks the document printed. Every path that gets past the gates ends by
' rereading the order's state into estatusPedido and LblEdo.
Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by grid row index in tstLibera_Click, so it must hold at least DgvPedidos.RowCount
    ''' entries when read. Entries with a non-empty codigo are the products reported as lacking a
    ''' structure.
    ''' </summary>
    Private arregloEstruct() As estructura1

    ''' <summary>
    ''' The gates run in order and the first one that fails ends the click. Every rejection before
    ''' the structure check clears txtPwd, so the password has to be typed again for the next
    ''' attempt.
    ''' </summary>
    Private Sub tstLibera_Click(sender As Object, e As EventArgs) Handles tstLibera.Click
        '''********************************************************************************************
        '''Se libera el pedido
        '''********************************************************************************************

        Dim folio As Long
        releeEstadoPedido()
        ' A status code above 45 means the order is outside this area, as the message says. This
        ' check runs before the order number is even validated.
        If estatusPedido > 45 Then
            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no se encuentra, en el área de responsabilidad", 5)
            LblInfo.Focus()
            txtPwd.Text = ""
        ElseIf TxtNoPedido.Text = "" Then
            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "No se puede liberar el pedido, ya que no existe un documento cargado", 4)
            LblInfo.Focus()
            txtPwd.Text = ""
        ElseIf Not Long.TryParse(TxtNoPedido.Text, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, folio) Then
            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "No se puede liberar el pedido, ya que el número de pedido no es válido", 4)
            LblInfo.Focus()
            txtPwd.Text = ""
        Else
            ' The stored password is trimmed but the typed one is not, so input with a trailing
            ' space is rejected.
            If txtPwd.Text <> claveUser.Trim Then
                Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 19)
                txtPwd.Text = ""
                LblInfo.Focus()
                Exit Sub
            End If

            '''********************************************************************************************
            '''Validamos que el pedido cuente con una estructura
            '''********************************************************************************************
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 13", "S")) = True Then
                If estructura() = 1 Then
                    Dim ban As Byte = 2
                    Dim cadena As String = "los siguientes productos No cuentan con estructura" & ControlChars.Cr
                    Dim prods As String = ""
                    For x = 0 To DgvPedidos.RowCount - 1
                        If arregloEstruct(x).codigo <> "" Then
                            ' Pads the code with 5 spaces and then takes up to 11 characters. For
                            ' example, the code "AB12" becomes 9 characters, and only codes of 6
                            ' or more characters fill all 11. The description is cut at 30
                            ' characters.
                            prods &= ControlChars.Cr & Mid(arregloEstruct(x).codigo & Space(5), 1, 11) & Mid(arregloEstruct(x).descrip & Space(8), 1, 30)
                        End If
                    Next
                    cadena = cadena & prods
                    ban = IClsAutomatizacionOffice.EnvioCorreoElectronico(1, cadena, TxtNoPedido.Text)
                    ' In every mail result switch below, 0 and 3 count as sent, 1 is a send error
                    ' and 2 means Outlook is missing.
                    Select Case ban
                        Case 0, 3
                        Case 1
                            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 19)
                        Case 2
                            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 4)
                    End Select
                    Exit Sub
                End If

            Else
                If estructura() = 1 Then
                    Dim ban As Byte = 1
                    Dim cadena As String = "los siguientes productos No cuentan con estructura" & ControlChars.Cr
                    Dim prods As String = ""
                    For x = 0 To DgvPedidos.RowCount - 1
                        If arregloEstruct(x).codigo <> "" Then
                            prods &= ControlChars.Cr & Mid(arregloEstruct(x).codigo & Space(5), 1, 11) & Mid(arregloEstruct(x).descrip & Space(8), 1, 30)
                        End If
                    Next
                    cadena = cadena & prods
                    ban = IClsAutomatizacionOffice.EnvioCorreoElectronico(2, cadena, TxtNoPedido.Text)
                    Select Case ban
                        Case 0, 3
                        Case 1
                            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 19)
                        Case 2
                            Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 4)
                    End Select
                End If

            End If

            ' Any nonzero code from listaPrecio stops the release. The ordencli check runs only
            ' when ident 12 is on, and a fechacli result of 1 also stops.
            If listaPrecio() <> 0 Then
                Exit Sub
            End If
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 12 ", "S")) = True Then
                If ordencli() = 0 Then
                    Exit Sub
                End If
            End If
            If fechacli() = 1 Then
                Exit Sub
            End If
            '''********************************************************************************************
            '''Aquí verificamos que hayan ingresado la fecha cliente de los productos
            ''''********************************************************************************************
            For x = 0 To DgvPedidos.RowCount - 1
                ' A fecha_cliente row is inserted only when the lookup returns the text "NULL" for
                ' the movement. A movement that already has a row is skipped, so releasing again
                ' does not duplicate it.
                If IClsDevuelveDts.DevuelveValor("Cidmovim01", "fecha_cliente", "WHERE Cidmovim01=" & DgvPedidos("OrdCli", x).Value, "S") = "NULL" Then
                    ' Column10 must hold a value CDate can read; otherwise an InvalidCastException
                    ' ends the click partway through the loop.
                    Dim fechaCliente As Date = CDate(DgvPedidos("Column10", x).Value)
                    If sTipoSistema = "AdminPAQ" Then
                        ' In AdminPAQ mode the values are written into the SQL text. Dates use the
                        ' xBase literal form {^yyyy/MM/dd}, and Tipo is the logical literal .F.
                        Call IClsManttoTablas.operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)" & _
                                                        "value(" & folio.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                                                                DgvPedidos("OrdCli", x).Value & "," & _
                                                                "" & fechaCliente.ToString("{^yyyy/MM/dd}") & "," & _
                                                                "0" & "," & _
                                                                "" & fechaCliente.ToString("{^yyyy/MM/dd}") & "," & _
                                                                "0" & ",.F.)")
                    Else
                        ' @p2 fills both Cfechaex01 and Fechaplan, so the plan date starts equal
                        ' to the client date. Nummovfc, Movplan and Tipo are fixed at 0.
                        ClsFuncionesTK.ConsultaParametros("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo) VALUES (@p0,@p1,@p2,0,@p2,0,0)", folio, CLng(DgvPedidos("OrdCli", x).Value), fechaCliente.Date)
                    End If
                End If
            Next

            ' CByte throws an OverflowException if diasProd returns a value outside 0 to 255.
            Dim vencimiento As Byte = CByte(diasProd())

            '''********************************************************************************************
            '''Aqui validamos si se paga la rutina de precio minimo, si el pedido se va directamente a
            '''Compras, se omite la verificaciòn
            '''********************************************************************************************
            If CBool(IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 14 ", "S")) = True Then
                ' When ident 14 is on, a result of 27 ends the click. By this point the client
                ' dates above have already been written.
                If vencimiento = 27 Then
                    Exit Sub
                End If
            End If
            '''********************************************************************************************
            '''Hace un cero a la inflacion del documento
            '''********************************************************************************************
            If sTipoSistema = "AdminPAQ" Then
                Call IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimporte01=0 WHERE Ciddocum01=" & idDetalle)
            Else
                ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CIMPORTEEXTRA1=0 WHERE CIDDOCUMENTO=@p0", idDetalle)
            End If

            '''********************************************************************************************
            '''Proceso que libera el pedido
            '''********************************************************************************************

            If verificaCredito() = 1 Then
                Dim ban As Byte = 6
                Dim cadena As String = "El pedido: " _
                    & TxtNoPedido.Text _
                    & " no se mando a producir, debido a que " _
                    & ControlChars.Cr _
                    & "el cliente: " _
                    & TxtNombre.Text _
                    & ControlChars.Cr _
                    & "a excedido su límite de crédito "
                ban = IClsAutomatizacionOffice.EnvioCorreoElectronico(7, cadena, TxtNoPedido.Text)
                Select Case ban
                    Case 0, 3
                        Call seguimientos(8, "0")
                        If sTipoSistema = "AdminPAQ" Then
                            Call IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1 WHERE Ciddocum01=" & idDetalle)
                        Else
                            ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDDOCUMENTO=@p0", idDetalle)
                        End If
                        Call MsgBox("El cliente a excedido su límite de crédito")
                    Case 1
                        Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 19)
                    Case 2
                        Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 4)
                End Select
            Else

                '''********************************************************************************************
                '''Busca los pedidos para liberarlos
                '''********************************************************************************************
                Dim ban As Byte = 0
                Dim cadena As String = ""

                Dim cadena2 As String = "El pedido: " _
                    & TxtNoPedido.Text _
                    & " se envio al area " _
                    & ControlChars.Cr _
                    & "de Explosión de materiales" _
                    & ControlChars.Cr _
                    & "Código" _
                    & Space(14) _
                    & "Descripción" _
                    & Space(45) _
                    & "Cantidad"

                cadena = ""
                ' Builds one text line per grid row. The code is padded to 16 characters, so
                ' "A100" becomes "A100" plus 12 spaces. The description is cut at 25 characters,
                ' followed by 23 spaces and the quantity.
                For x = 0 To DgvPedidos.RowCount - 1
                    cadena &= ControlChars.Cr _
                        & Mid(Trim(DgvPedidos.Item(0, x).Value) & Space(14), 1, 16) _
                        & Mid(Trim(DgvPedidos.Item(1, x).Value) & Space(41), 1, 25) _
                        & Space(23) _
                        & DgvPedidos.Item(2, x).Value
                Next
                cadena2 &= cadena
                ' The listing is shown before the mail is attempted, so the user sees it even when
                ' sending then fails.
                Call MsgBox(cadena2, MsgBoxStyle.Information)
                ban = IClsAutomatizacionOffice.EnvioCorreoElectronico(4, cadena2, TxtNoPedido.Text)
                Select Case ban
                    Case 0, 3
                        ' State 1 and the printed flag are written only after a successful mail.
                        ' On a failed mail the order keeps its previous tracking state.
                        Call seguimientos(1, "0")
                        If sTipoSistema = "AdminPAQ" Then
                            Call IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1 WHERE Ciddocum01=" & idDetalle)
                        Else
                            ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CIMPRESO=1 WHERE CIDDOCUMENTO=@p0", idDetalle)
                        End If
                    Case 1
                        Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Error durante el envío de mensajes, la operación solicitada no se realizará, favor de intentarlo nuevamente", 19)
                    Case 2
                        Call IClsLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 4)
                End Select
            End If

            ' This runs after either branch, whatever the mail result. Rows(0) requires at least
            ' one tracking row for this folio with ctipodoc 10; with none, an
            ' IndexOutOfRangeException is thrown.
            Dim dtsPedidos As DataTable = IClsDevuelveDts.DevuelveDTS("E.Clave,S.Estado,S.Etiquetas,S.Agrupa_lot,S.Observacio",
                                                                      "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado ",
                                                                      "WHERE Cfolio=" & folio.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND E.ctipodoc=10", 48).Tables(0)
            ' Column 1 is S.Estado and column 0 is E.Clave, following the select list order.
            estatusPedido = dtsPedidos.Rows(0).Item(1)
            LblEdo.Text = Trim(dtsPedidos.Rows(0).Item(0))

        End If
    End Sub
End Class
