' Sends the loaded order (pedido) to production after a chain of checks, each of which can end the
' click early: a folio and rows must be loaded, there can be at most 99 rows, the grid must not be
' empty, the password must match claveUser, and the helper checks must pass. It then fills in
' missing client dates per movement in fecha_cliente. Next it branches on verificaCredito: the
' over-limit path reports products without structure and zeroes the document's extra amount. The
' normal path splits rows into bill-of-materials and no-structure lists, may move a suspended
' order to state 20, and zeroes the same amount. Finally it reloads the status label from
' seguimiento.
Partial Public Class FrmVts08
    Inherits Form

    'Mandar pedido a producir
    Private Sub tsbProd_Click(sender As Object, e As EventArgs) Handles tsbProd.Click
        ' Runs before any validation, so it executes even when the checks below reject the click.
        flagProcesar()


        Try
            ' Both conditions use non-short-circuit And, so both are always evaluated. An empty
            ' code or an empty grid falls to the "No se ha cargado el pedido" branch.
            If TxtCodigo.Text <> "" And DgvPedidos.RowCount > 0 Then


                ' Counts every grid row, so a grid with 100 rows is rejected before any database
                ' work.
                If DgvPedidos.Rows.Count > 99 Then
                    MsgBox("El límite máximo de partidas por documento es 99", CInt(32 + 48 + 1), Nothing)
                    Exit Sub
                End If

                ' A single row whose first cell is empty means nothing was captured. This path
                ' clears the password itself because Exit Sub skips the final clearing.
                If DgvPedidos.RowCount = 1 And DgvPedidos.Item(0, 0).Value = "" Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay movimientos para enviar a producir", 3)
                    txtPwd.Text = ""
                    picMensajes.Focus()
                    Exit Sub
                End If

                ' A wrong password skips all processing and goes to the "Proporcione la contraseña
                ' correcta" branch.
                If txtPwd.Text = claveUser Then
                    ' The helpers use opposite abort codes: listaPrecio and fechacli stop the
                    ' click on 1, while cartaAprob and factor stop it on 0.
                    If listaPrecio() = 1 Then
                        Exit Sub
                    End If

                    If cartaAprob() = 0 Then
                        Exit Sub
                    End If

                    If factor() = 0 Then
                        Exit Sub
                    End If

                    ' The Validar value of configuration row ident 12 is used directly as the If
                    ' condition. When it is on, an order without txtExt1 (the client's purchase
                    ' order) cannot be sent.
                    If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 12 ", "S") Then
                        If txtExt1.Text = "" Then
                            MsgBox("El pedido no cuenta con la orden de compra del cliente", CInt(16 + 80 + 1), Nothing)
                            Exit Sub
                        End If

                    End If


                    If fechacli() = 1 Then
                        Exit Sub
                    End If

                    'Actualiza fecha extra que se inserto para lista de materiales
                    For i As Integer = 0 To DgvPedidos.RowCount - 1
                        ' Only rows with a product code are processed. A movement that already has
                        ' a fecha_cliente row (the lookup does not return the text "NULL") is
                        ' skipped, so repeated clicks do not insert duplicates.
                        If DgvPedidos.Item(Ccodigo.Index, i).Value <> "" Then
                            'por si ya cuenta con fecha extra
                            If IClsDevuelveDts.DevuelveValor("Cidmovim01", "fecha_cliente", "WHERE Cidmovim01=" & DgvPedidos.Item(CidMov.Index, i).Value, "S") = "NULL" Then
                                ' FechaEx starts from the grid's extra-date cell. Cadena is the
                                ' stored extra date of the same movement, read from mgw10010 or
                                ' admMovimientos depending on sTipoSistema.
                                Dim FechaEx As Date = DgvPedidos.Item(Cfechaext.Index, i).Value
                                ' Cadena is formatted with the current culture's short date, so
                                ' the "30/12/1899" comparison below only matches under a
                                ' day/month/year format.
                                Dim Cadena As String = FormatDateTime(CDate(IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cfechaex01", "CFECHAEXTRA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10010", "admMovimientos"), "WHERE " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidmovim01 = ", "CIDMOVIMIENTO = ") & DgvPedidos.Item(CidMov.Index, i).Value, "S")), DateFormat.ShortDate)

                                ' A 1/1/1900 grid date is replaced with today for the insert only.
                                ' The stored movement date is updated solely in the ElseIf branch.
                                If FechaEx = #1/1/1900# Then 'Si es igual a 01/01/1900
                                    FechaEx = FormatDateTime(Now, DateFormat.ShortDate)
                                ElseIf Cadena = "30/12/1899" Then
                                    'Si es fecha vacia la calcula
                                    If varClienteStock = 0 Then
                                        'Si no se ha pagado anticipo
                                        If DgvPedidos.Item(CidMov.Index, DgvPedidos.RowCount - 2).Value = "" Then
                                            Dim Dias As Integer = IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident = 14", "S")
                                            FechaEx = FormatDateTime(DateAdd(DateInterval.Day, Dias, dtpFechaPed.Value), DateFormat.ShortDate)
                                        End If
                                    Else
                                        ' Any other varClienteStock adds two days to the order
                                        ' date, e.g. 10 Mar gives 12 Mar.
                                        FechaEx = FormatDateTime(DateAdd(DateInterval.Day, 2, dtpFechaPed.Value), DateFormat.ShortDate)
                                    End If

                                    ' The computed date is written back to the movement. The mgw
                                    ' table takes a brace-caret date literal, while admMovimientos
                                    ' takes a quoted yyyyMMdd string.
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        'Inserta fechas de cliente
                                        IClsManttoTablas.operacion("UPDATE mgw10010 SET CFECHAEX01 = " & FechaEx.ToString("{^yyyy/MM/dd}") & " WHERE cidmovim01 = " & DgvPedidos.Item(CidMov.Index, i).Value)
                                    Else

                                        IClsManttoTablas.operacion("UPDATE admMovimientos SET CFECHAEXTRA = '" & FechaEx.ToString("yyyyMMdd") & "' WHERE CIDMOVIMIENTO = " & DgvPedidos.Item(CidMov.Index, i).Value)
                                    End If

                                End If

                                ' The folio goes in as parameter @p0. The same date fills both
                                ' Cfechaex01 and Fechaplan, Nummovfc and Movplan are 0, and Tipo
                                ' is false, written as .F. or 0 depending on the backend.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ClsFuncionesTK.ConsultaParametros("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(@p0," & DgvPedidos.Item(CidMov.Index, i).Value & "," & FechaEx.ToString("{^yyyy/MM/dd}") & ",0," & FechaEx.ToString("{^yyyy/MM/dd}") & ",0,.F.)", Val(txtFolio.Text))
                                Else
                                    ClsFuncionesTK.ConsultaParametros("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(@p0," & DgvPedidos.Item(CidMov.Index, i).Value & ",'" & FechaEx.ToString("yyyyMMdd") & "',0,'" & FechaEx.ToString("yyyyMMdd") & "',0,0)", Val(txtFolio.Text))
                                End If
                            End If
                        End If
                    Next

                    ' A return of 1 takes the credit-exceeded path; any other value takes the Else
                    ' branch.
                    If verificaCredito() = 1 Then
                        Dim Resp As Byte = 0
                        Dim Msg As String = "El pedido: " & txtFolio.Text & " no se mando a producir, debido a que " & vbCr & "el cliente: " & TxtNombre.Text & vbCr & "a excedido su límite de crédito "


                        ' Only results 4 and 3 are reported to the user; any other result passes
                        ' silently.
                        Resp = IClsAutomatizacionOffice.EnvioCorreoElectronico(1, Msg, txtFolio.Text)


                        If Resp = 4 Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Error al enviar el correo eléctronico", 4)
                        ElseIf Resp = 3 Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 3)
                        End If

                        Dim CadenaF2 As String = Nothing
                        ' Stops at RowCount - 2, so the last grid row is never examined. The same
                        ' bound is used in the other loops that build messages and log rows.
                        For i As Integer = 0 To DgvPedidos.RowCount - 2
                            If DgvPedidos.Item(0, i).Value <> "" Then
                                ' A product counts as having structure when estruc_producto joins
                                ' to a product of type 1 with padre '0'; the text "NULL" means no
                                ' match.
                                Dim NoEstrCte As String = IClsDevuelveDts.DevuelveValor("idprodu01", "estruc_producto EP inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admProductos") & " M5 on EP.idprodu01=M5." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDPRODU01", "CIDPRODUCTO"), "WHERE " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CCODIGOP01", "CCODIGOPRODUCTO") & "='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, i).Value) & "' AND " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CTIPOPRO01", "CTIPOPRODUCTO") & "=1 and padre='0'", "S")

                                If NoEstrCte = "NULL" Then
                                    ' Builds a fixed-width line: the code is cut or space-padded
                                    ' to 30 characters and the description cut or dot-padded to
                                    ' 50. For example, "AB12" becomes "AB12" plus 26 spaces.
                                    Dim CodProdCte As String = DgvPedidos.Item(Ccodigo.Index, i).Value.ToString.Trim
                                    Dim DescProd As String = DgvPedidos.Item(Cnombre.Index, i).Value.ToString.Trim
                                    If Not CodProdCte.Length > 30 Then
                                        CodProdCte = CodProdCte & Space(30 - CodProdCte.Length)
                                    Else
                                        CodProdCte = CodProdCte.Substring(0, 30)
                                    End If
                                    If Not DescProd.Length > 50 Then
                                        DescProd = DescProd.PadRight(50, "."c)
                                    Else
                                        DescProd = DescProd.Substring(0, 50)
                                    End If
                                    'Captura de los productos que no se enviaron a producir
                                    CadenaF2 = CadenaF2 & vbCr & CodProdCte & DescProd & Space(2) & DgvPedidos.Item(Ccantidad.Index, i).Value

                                Else
                                    'Actualiza el archivo de seguimientos a estado 0 a los producots que no tienen estructura
                                    seguimientos(22, "0", i + 1)
                                End If
                            End If
                        Next


                        ' The heading is prepended only when at least one product without
                        ' structure was found.
                        If CadenaF2 <> "" Then
                            CadenaF2 = vbCr & "los siguientes productos No cuentan con estructura" & vbCr & "Código" & Space(40) & "Descripción" & Space(50) & "Cantidad" & vbCr & "==============================================" & CadenaF2


                            MsgBox(CadenaF2, CInt(48 + 16 + 1), Nothing)
                        End If

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The document id is looked up by folio, series and concept 2 through
                            ' a parameterized query, then concatenated into an UPDATE that zeroes
                            ' Cimporte01.
                            IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimporte01=0 WHERE Ciddocum01=" & IClsDevuelveDts.DevuelveValorParametros("SELECT Ciddocum01 FROM MGW10008 WHERE Cfolio=@p0 And cidconce01=2 and cseriedo01=@p1", "S", Val(txtFolio.Text), Txtserie.Text))
                        Else
                            IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPORTEEXTRA1=0 WHERE CIDDOCUMENTO=" & IClsDevuelveDts.DevuelveValorParametros("SELECT CIDDOCUMENTO FROM admDocumentos WHERE Cfolio=@p0 And CIDCONCEPTODOCUMENTO=2 and CSERIEDOCUMENTO=@p1", "S", Val(txtFolio.Text), Txtserie.Text))
                        End If

                        MsgBox("El cliente ha excedido su límite de crédito", 64 + CInt(32 + 1), Nothing)
                    Else
                        'Validar si pide cartas de aprobación
                        Dim Cont1 As Byte = 0
                        Dim MsgF2 As String = ""
                        Dim CadenaF2 As String = ""
                        ' Called with code 9 and the still-empty MsgF2, before any row has been
                        ' classified. Here results 4 and 5 are reported, which differs from the 4
                        ' and 3 used in the credit branch.
                        Cont1 = IClsAutomatizacionOffice.EnvioCorreoElectronico(9, MsgF2, txtFolio.Text)

                        If Cont1 = 4 Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Error al enviar el correo eléctronico", 4)
                        ElseIf Cont1 = 5 Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La operación solicitada no se realizará ya que esta computadora no tiene instalado MS Outlook", 3)
                        End If


                        For i As Integer = 0 To DgvPedidos.RowCount - 2
                            If DgvPedidos.Item(0, i).Value <> "" Then
                                ' Rows need both column 0 and column 1 filled to be classified.
                                If DgvPedidos.Item(1, i).Value <> "" Then
                                    Dim NoEstrCte As String = IClsDevuelveDts.DevuelveValor("idprodu01", "estruc_producto EP inner join " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "MGW10005", "admProductos") & " M5 on EP.idprodu01=M5." & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CIDPRODU01", "CIDPRODUCTO"), "WHERE " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CCODIGOP01", "CCODIGOPRODUCTO") & "='" & TextoSql(DgvPedidos.Item(Ccodigo.Index, i).Value) & "' AND " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CTIPOPRO01", "CTIPOPRODUCTO") & "=1  and padre='0'", "S")
                                    If NoEstrCte <> "NULL" Then 'Envia a Listas de materiales
                                        ' A row with structure is processed only when seguimiento
                                        ' has no entry for this folio, series and partida. Rows
                                        ' already tracked therefore do not reach seguimientos or
                                        ' the message.
                                        If ClsFuncionesTK.ConsultaParametros("SELECT cfolio FROM seguimiento where cfolio=@p0 and tipodoc='P' and SERIE=@p1 and PARTIDA=" & i + 1, Val(txtFolio.Text), Txtserie.Text).Rows.Count = 0 Then
                                            seguimientos(19, "0", i + 1)
                                            Dim CodProdCte As String = DgvPedidos.Item(Ccodigo.Index, i).Value.ToString.Trim
                                            Dim DescProd As String = DgvPedidos.Item(Cnombre.Index, i).Value.ToString.Trim
                                            ' Bill-of-materials lines use much wider fields: a
                                            ' 200-character code, a 1000-character space-padded
                                            ' description and 10 spaces before the quantity.
                                            If Not CodProdCte.Length > 200 Then
                                                CodProdCte = CodProdCte + Space(200 - CodProdCte.Length)
                                            Else
                                                CodProdCte = CodProdCte.Substring(0, 200)
                                            End If
                                            If Not DescProd.Length > 1000 Then
                                                DescProd = DescProd.PadRight(1000, " ")
                                            Else
                                                DescProd = DescProd.Substring(0, 1000)
                                            End If

                                            MsgF2 = MsgF2 & vbCr & CodProdCte & DescProd & Space(10) & DgvPedidos.Item(Ccantidad.Index, i).Value
                                        End If
                                    Else 'Envia a producción
                                        ' Rows without structure use the same 30/50 layout as the
                                        ' credit branch, but with 5 spaces before the quantity.
                                        Dim CodProdCte As String = DgvPedidos.Item(Ccodigo.Index, i).Value.ToString.Trim
                                        Dim DescProd As String = DgvPedidos.Item(Cnombre.Index, i).Value.ToString.Trim
                                        If Not CodProdCte.Length > 30 Then
                                            CodProdCte = CodProdCte + Space(30 - CodProdCte.Length)
                                        Else
                                            CodProdCte = CodProdCte.Substring(0, 30)
                                        End If
                                        If Not DescProd.Length > 50 Then
                                            DescProd = DescProd.PadRight(50, "."c)
                                        Else
                                            DescProd = DescProd.Substring(0, 50)
                                        End If

                                        CadenaF2 = CadenaF2 & vbCr & CodProdCte & DescProd & Space(5) & DgvPedidos.Item(Ccantidad.Index, i).Value
                                    End If
                                End If
                            End If
                        Next

                        If MsgF2 <> "" Then
                            MsgF2 = "los siguientes productos se enviarón a Lista de Materiales" & vbCr & "Código" & Space(40) & "Descripción" & Space(50) & "Cantidad" & vbCr & "==============================================" & MsgF2
                        End If

                        If CadenaF2 <> "" Then
                            CadenaF2 = vbCr & "los siguientes productos No cuentan con estructura" & vbCr & "Código" & Space(40) & "Descripción" & Space(50) & "Cantidad" & vbCr & "==============================================" & CadenaF2
                        End If

                        ' The final text puts the bill-of-materials section first, then a blank
                        ' line, then the no-structure section. If only one section exists, it
                        ' appears alone.
                        If MsgF2 <> "" Then
                            MsgF2 = MsgF2 & vbCr & vbCr & CadenaF2
                        Else
                            MsgF2 &= CadenaF2
                        End If

                        ' When any product was listed, the order's status is not changed in this
                        ' click.
                        If MsgF2 <> "" Then
                            MsgBox(MsgF2, MsgBoxStyle.OkOnly, Nothing)
                        Else
                            ' A seguimiento estado of 1 is what the prompt calls Suspendido. On
                            ' Yes, every row for the folio and series moves to estado 20 in 'Lista
                            ' de Materiales', dated with the order date.
                            If IClsDevuelveDts.DevuelveValorParametros("SELECT estado FROM seguimiento where cfolio=@p0 and tipodoc='P'and serie=@p1", "I", Val(txtFolio.Text), Txtserie.Text) = 1 Then
                                If MsgBox("El pedido se encuentra en estado Suspendido, deseas enviar a Producir", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes Then
                                    Dim datfechap As Date = dtpFechaPed.Value
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ClsFuncionesTK.ConsultaParametros("UPDATE seguimiento set estado=20,depto='Lista de Materiales',fecha=" & datfechap.ToString("{^yyyy/MM/dd HH:mm:ss}") & " WHERE cfolio=@p0 and tipodoc='P' and serie=@p1", Val(txtFolio.Text), Txtserie.Text)
                                        ' Writes one log row per grid row except the last. For
                                        ' example, 4 grid rows give partidas 1, 2 and 3.
                                        For i As Integer = 0 To DgvPedidos.Rows.Count - 2
                                            ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0,20,'Lista de Materiales',.T.,.T.,0," & datfechap.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P',@p1," & i + 1 & ")", Val(txtFolio.Text), Txtserie.Text)
                                        Next
                                    Else
                                        ClsFuncionesTK.ConsultaParametros("UPDATE seguimiento set estado=20,depto='Lista de Materiales',fecha='" & datfechap.ToString("yyyyMMdd HH:mm:ss") & "' WHERE cfolio=@p0 and tipodoc='P' and serie=@p1", Val(txtFolio.Text), Txtserie.Text)
                                        For i As Integer = 0 To DgvPedidos.Rows.Count - 2
                                            ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0,20,'Lista de Materiales',1,1,0,'" & datfechap.ToString("yyyyMMdd HH:mm:ss") & "','P',@p1, " & i + 1 & ")", Val(txtFolio.Text), Txtserie.Text)
                                        Next
                                    End If

                                End If
                            Else
                                ' Any estado other than 1 leaves the order untouched and shows
                                ' this message.
                                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido no se encuentra en el área de responsabilidad", 3)
                                LblInfo.Focus()
                            End If
                        End If

                        ' Unlike the credit branch, the admDocumentos update runs only for the
                        ' exact "LORLEREL I COMERCIAL" value, so any other system type skips the
                        ' zeroing.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            IClsManttoTablas.operacion("UPDATE MGW10008 SET Cimporte01=0 WHERE Ciddocum01=" & IClsDevuelveDts.DevuelveValorParametros("SELECT Ciddocum01 FROM MGW10008 WHERE Cfolio=@p0 And cidconce01=2 and cseriedo01=@p1", "S", Val(txtFolio.Text), Txtserie.Text))
                        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                            IClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPORTEEXTRA1=0 WHERE CIDDOCUMENTO=" & IClsDevuelveDts.DevuelveValorParametros("SELECT Ciddocumento FROM admDocumentos WHERE Cfolio=@p0 And CIDCONCEPTODOCUMENTO=2 and CSERIEDOCUMENTO=@p1", "S", Val(txtFolio.Text), Txtserie.Text))
                        End If
                    End If


                    Dim dtsEstado As DataTable
                    ' Reads the concept Clave for partida 1's state among concept type 10, then
                    ' shows it as the order status.
                    dtsEstado = ClsFuncionesTK.ConsultaParametros("SELECT E.Clave,S.Estado,S.Etiquetas,S.Agrupa_lot,S.Observacio FROM tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado WHERE Cfolio=@p0 AND E.ctipodoc=10 and tipodoc='P' and S.serie=@p1 and partida=1", Val(txtFolio.Text), Txtserie.Text)
                    If dtsEstado.Rows.Count > 0 Then
                        LblEdo.Text = Trim(dtsEstado.Rows(0)(0))
                        ' A Clave whose text is "NULL" is shown as "Sin Liberar".
                        If LblEdo.Text = "NULL" Then
                            LblEdo.Text = "Sin Liberar"
                        End If
                    End If
                    'Si el documento se libero se posiciona en el codigo de barras
                    DgvPedidos.CurrentCell = Me.DgvPedidos.Rows(0).Cells(0)
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 2)
                    txtPwd.Text = ""
                    LblInfo.Focus()
                End If

            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha cargado el pedido", 4)
                LblInfo.Focus()
            End If
            ' Reached on every path that does not exit early, so the password must be retyped for
            ' each action.
            txtPwd.Text = ""
        Catch ex As Exception
            ' Any exception ends the click with only its message shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
