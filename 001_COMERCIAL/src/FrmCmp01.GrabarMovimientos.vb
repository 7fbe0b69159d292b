' Adds new grid lines to an existing purchase document and edits lines that already have a
' movement id, through SDK_ADMW, then rewrites the document header with direct table updates. The
' company tax rate is set to 0 before any line is touched and is always set back to ivaEmpresa in
' the Finally, even when a step throws. Rows with an empty CidMov and a product code are added
' with fAltaMovimiento. Rows with a CidMov are located with fBuscarDocumento and
' fBuscarIdMovimiento, then edited with fEditarMovimiento, fSetDatoMovimiento and
' fGuardaMovimiento. Each write branches on OdbConnection.sTipoSistema: "AdminPAQ" targets the Mgw
' tables, and anything else targets the adm tables.
Imports System.Data.OleDb
Imports Newtonsoft
Imports Newtonsoft.Json
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

#Region "Grabar Documento"

    ''' <summary>
    ''' folio is only read. It is written into fecha_cliente and into the document key passed to
    ''' Afecta, while the SDK calls and header update use dIdPedido as the document id.
    ''' </summary>
    Private Sub gravarMov(ByRef folio As Integer)
        'Aqui se Graban los movimientos del Documento
        Try
            Dim intconfig As Integer
            Dim aUTF As New System.Text.UTF8Encoding()
            Dim llave As SDK_ADMW.tDocumento
            Dim lr_err As Integer

            lr_err = 0

            ' The document id held in dIdPedido is the target both for fAltaMovimiento and for the
            ' WHERE clause of the header update at the end.
            intconfig = dIdPedido

            ' This must run before any fAltaMovimiento so new lines get a zero tax rate. The
            ' Finally below puts ivaEmpresa back on every exit.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=0")
            Else
                IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=0")
            End If

            Dim LetraAlmacen As String
            For i As Integer = 0 To DgvCompras.RowCount - 1
                '--------------------------SI ES NORMAL
                Dim sIdMov As String = DgvCompras.Item(CidMov.Index, i).Value
                ' A row counts as new only when it has no movement id and does have a code. A row
                ' with both cells empty falls to the Else, where the code check at 428 skips it.
                If DgvCompras.Item(CidMov.Index, i).Value = "" And DgvCompras.Item(Ccodigo.Index, i).Value <> "" Then
                    Dim CodProd As String = Trim(DgvCompras.Item(Ccodigo.Index, i).Value)
                    Dim Cost As Double
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Cost = ICLSdevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Ccodigop01 = '" & Replace(Trim(DgvCompras.Item(Ccodigo.Index, i).Value), "'", "''") & "'", "S")
                    Else
                        Cost = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR ", "admProductos", "WHERE CCODIGOPRODUCTO  = '" & Replace(Trim(DgvCompras.Item(Ccodigo.Index, i).Value), "'", "''") & "'", "S")
                    End If
                    Dim llavep As New SDK_ADMW.tMovimiento
                    LetraAlmacen = DgvCompras.Item(Calmacen.Index, i).Value
                    Dim cref1 As String = ""
                    Dim cref2 As String = CodProd
                    Dim cref3 As String = ""
                    ' Consecutive numbers are spaced by row. For example, row 0 gives 2000 and row
                    ' 2 gives 6000.
                    Dim iconsecutivoana As Integer = ((i + 1) * 2000)
                    Dim costos_ As Double = Cost
                    Dim precios_ As Double = DgvCompras.Item(Cprecio.Index, i).Value
                    Dim unidades_ As Double = DgvCompras.Item(Ccantidad.Index, i).Value

                    '---------------------------------------------------------------
                    'termina de llenar
                    LetraAlmacen = f_RellenaConBlancos(LetraAlmacen, 43)
                    cref1 = f_RellenaConBlancos(cref1, 15)
                    cref2 = f_RellenaConBlancos(cref2, 29)
                    cref3 = f_RellenaConBlancos(cref3, 38)
                    llavep.aConsecutivo = iconsecutivoana
                    llavep.aCosto = costos_
                    llavep.aPrecio = precios_
                    llavep.aUnidades = unidades_
                    llavep.aCodProdSer = cref2
                    llavep.aCodAlmacen = LetraAlmacen

                    ' The observation update below keys on pidtMov, so it must hold the new
                    ' movement's id once fAltaMovimiento returns.
                    Dim pidtMov As Integer = 0

                    'En este llamado Terminan de llenar la llave pasandolo como parametro
                    lr_err = SDK_ADMW.fAltaMovimiento(intconfig, pidtMov, llavep)
                    If lr_err = 0 Then
                        'Grabar la fecha extra
                        If DgvCompras.Item(Cfechaext.Index, i).Value <> "" Then
                            ' Edit, set the field, then save must run in this order to write the
                            ' expiry date to the current movement.
                            lr_err = SDK_ADMW.fEditarMovimiento()
                            Dim fechita As Date = DgvCompras.Item(Cfechaext.Index, i).Value
                            ' Fechaplan takes the server date here, not the document date.
                            Dim fecha_server As Date = ICLSLlenaControl.FechaServer
                            Dim nom As String = ("Cfechaex01")
                            Dim fecha As String = fechita.ToString("MM/dd/yyyy")
                            lr_err = SDK_ADMW.fSetDatoMovimiento(nom, fecha)
                            lr_err = SDK_ADMW.fGuardaMovimiento()
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                IClsManttoTablas.operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & folio & "," & pidtMov & "," & ("" & fechita.ToString("{^yyyy/MM/dd}") & "") & ",0," & fecha_server.ToString("{^yyyy/MM/dd}") & ",0,.F.)")
                            Else
                                IClsManttoTablas.operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & folio & "," & pidtMov & "," & ("'" & fechita.ToString("yyyyMMdd") & "'") & ",0," & ("'" & fecha_server.ToString("yyyyMMdd") & "'") & ",0,0)")
                            End If
                        End If

                        'Grabar observaciones en MovimientosDocumentos Si se teclearon
                        Dim observacion As String = DgvCompras.Item(Cobserv.Index, i).Value
                        ' A Nothing cell compares like "" in VB, so empty or missing notes are
                        ' written as an empty quoted string.
                        If observacion > "" Then
                            FrmVts08.campoMemo(observacion)
                            observacion = "'" & observacion & "'"
                        Else
                            observacion = "''"
                        End If
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            IClsManttoTablas.operacion("UPDATE MGW10010 SET COBSERVA01=" & observacion & " WHERE Cidmovim01=" & pidtMov)
                        Else
                            IClsManttoTablas.operacion("UPDATE admMovimientos SET COBSERVAMOV  =" & observacion & " WHERE CIDMOVIMIENTO =" & pidtMov)
                        End If

                    Else
                        ' A failing new line stops the loop. lr_err stays non-zero, so the header
                        ' update after the loop is skipped.
                        MensajeError(lr_err)
                        Call f_Termina(1)
                        Exit For
                    End If
                Else 'Estamos en modificar
                    ' Edit path: the stored movement is changed in place rather than added again.
                    If DgvCompras.Item(Ccodigo.Index, i).Value <> "" Then
                        Dim CidMovint As Integer = DgvCompras.Item(CidMov.Index, i).Value
                        Dim FechaE As Date
                        If DgvCompras.Item(Cfechaext.Index, i).Value <> "" Then FechaE = DgvCompras.Item(Cfechaext.Index, i).Value
                        ' txtFolio must hold a number. Otherwise this conversion throws and the
                        ' Catch reports it.
                        Dim Folioc As Integer = txtFolio.Text
                        Dim Codconcepto As String = cmbConceptoCom.SelectedValue.ToString.Trim
                        Dim cadena1 As String = ""
                        Dim cadena2 As String = Folioc


                        ' Its return value is replaced by later calls and never checked. Only the
                        ' movement lookup on the next line decides whether the row is edited.
                        lr_err = SDK_ADMW.fBuscarDocumento(Codconcepto, cadena1, cadena2)
                        ' If the movement id is not found, the whole row is left unchanged and no
                        ' error is shown.
                        If SDK_ADMW.fBuscarIdMovimiento(CidMovint) = 0 Then
                            SDK_ADMW.fEditarMovimiento()
                            'Cantidad Capturada de cada producto
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cadena2 = "Cunidades"
                                ' Field name and value sit in swapped variables between the two
                                ' branches, but both branches pass the field name first. The
                                ' Double is turned back into text using the current culture's
                                ' number format.
                                cadena1 = CDbl(DgvCompras.Item(Ccantidad.Index, i).Value.ToString.Trim)
                                lr_err = SDK_ADMW.fSetDatoMovimiento(cadena2, cadena1)
                            Else
                                cadena1 = "CUNIDADESCAPTURADAS"
                                cadena2 = CDbl(DgvCompras.Item(Ccantidad.Index, i).Value.ToString.Trim)
                                lr_err = SDK_ADMW.fSetDatoMovimiento(cadena1, cadena2)
                            End If

                            ' Errors on the edit path are only shown and do not stop the loop.
                            ' Whatever lr_err holds after the last row decides whether the header
                            ' is updated.
                            If lr_err <> 0 Then MensajeError(lr_err)

                            'El campo del Costo de cada producto Revisando
                            cadena2 = "Cprecio"
                            ' "Cprecio" is sent on both systems.
                            cadena1 = CDbl(DgvCompras.Item(Cprecio.Index, i).Value.ToString.Trim)
                            lr_err = SDK_ADMW.fSetDatoMovimiento(cadena2, cadena1)
                            If lr_err <> 0 Then MensajeError(lr_err)

                            'Grabar los campos de Fecha extra Cfechaex 01 del movimiento, buscar externamente
                            If DgvCompras.Item(Cfechaext.Index, i).Value <> "" Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    cadena1 = "Cfechaex01"
                                    cadena2 = FechaE.ToString("MM/dd/yyyy")
                                    lr_err = SDK_ADMW.fSetDatoMovimiento(cadena1, cadena2)
                                Else
                                    cadena2 = "CFECHAEXTRA"
                                    cadena1 = FechaE.ToString("MM/dd/yyyy")
                                    lr_err = SDK_ADMW.fSetDatoMovimiento(cadena2, cadena1)
                                End If
                            End If

                            If lr_err <> 0 Then MensajeError(lr_err)


                            'Referencia a libre Porq no la pide al Movimiento
                            Dim Ref As String = DgvCompras.Item(CReferencia.Index, i).Value
                            ' Comparing with vbNullString is true for both Nothing and "", so a
                            ' missing reference becomes "".
                            If Ref = vbNullString Then Ref = ""

                            ' Only AdminPAQ writes the line reference. On the other path, lr_err
                            ' at 484 still holds the result of the previous set.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cadena1 = "Creferen01"
                                lr_err = SDK_ADMW.fSetDatoMovimiento(cadena1, Ref)
                            End If
                            If lr_err <> 0 Then MensajeError(lr_err)


                            'Porcentaje de iva para cada producto
                            Dim PorcentIva As String = DgvCompras.Item(CporcenIva.Index, i).Value
                            If PorcentIva = vbNullString Then PorcentIva = "0%"
                            ' Mid is 1-based and IndexOf is 0-based, so "16%" gives IndexOf 2 and
                            ' Mid(..., 1, 2) gives "16". A value without "%" makes the length -1,
                            ' Mid throws, and the Catch reports it.
                            PorcentIva = Mid(PorcentIva, 1, PorcentIva.IndexOf("%"))
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cadena1 = "Cporcent01"
                                cadena2 = CDbl(PorcentIva)
                                lr_err = SDK_ADMW.fSetDatoMovimiento(cadena1, cadena2)
                            Else
                                cadena2 = "CPORCENTAJEIMPUESTO1"
                                cadena1 = CDbl(PorcentIva)
                                lr_err = SDK_ADMW.fSetDatoMovimiento(cadena2, cadena1)
                            End If
                            If lr_err <> 0 Then MensajeError(lr_err)

                            ' The save result is not assigned, so lr_err keeps the value from the
                            ' last set.
                            SDK_ADMW.fGuardaMovimiento()

                            'Grabar Observaciones por movimiento
                            Dim observac As String = DgvCompras.Item(Cobserv.Index, i).Value
                            If observac > "" Then
                                FrmVts08.campoMemo(observac) 'Llama a la funcion remplaza palabra 
                                observac = "'" & observac & "'"
                            Else
                                observac = "''"
                            End If


                            'HASTA AQUI-------------------------------------------


                            Dim LetraA As String
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The warehouse code is turned into its numeric id, which is
                                ' written unquoted into the movement after the SDK save.
                                LetraA = ICLSdevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & Replace(CStr(DgvCompras.Item(Calmacen.Index, i).Value), "'", "''") & "'", "S").Trim
                            Else
                                LetraA = ICLSdevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & Replace(CStr(DgvCompras.Item(Calmacen.Index, i).Value), "'", "''") & "'", "S").Trim
                            End If
                            'MODIFICAR
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                IClsManttoTablas.operacion("UPDATE MGW10010 SET COBSERVA01=" & observac & ",cidalmacen=" & LetraA & " WHERE Cidmovim01=" & CidMovint)
                            Else
                                IClsManttoTablas.operacion("UPDATE admMovimientos SET COBSERVAMOV=" & observac & ",CIDALMACEN=" & LetraA & " WHERE CIDMOVIMIENTO=" & CidMovint)
                            End If
                        End If
                        '-----------
                    End If
                End If

            Next i 'Hasta aqui lleno el grid 

            'Ahora Guardamos las partidas del Documento-------------------------------------------------
            If lr_err = 0 Then
                Dim co As String = cmbConceptoCom.SelectedValue
                Dim Ser As String = Txtserie.Text
                ' The key gets 10 concept bytes and 12 series bytes. GetBytes throws if the
                ' encoded text is longer. The series is not padded here.
                ReDim LlaveDocto.aCodConcepto(9)
                ReDim LlaveDocto.aSerie(11)
                aUTF.GetBytes(co, 0, co.Length, LlaveDocto.aCodConcepto, 0)
                aUTF.GetBytes(Ser, 0, Ser.Length, LlaveDocto.aSerie, 0)
                LlaveDocto.aFolio = folio
                ' Only AdminPAQ documents are passed to Afecta.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Afecta(LlaveDocto)
                End If
                Dim fechaV As Date = FormatDateTime(dtpfechaVen.Value, DateFormat.ShortDate)
                TxtCodigo.Focus()
                ' Only the date part of fechaE is formatted into the update, so the time from
                ' GeneralDate is dropped.
                Dim fechaE As Date = FormatDateTime(dtpFechaEnt.Value, DateFormat.GeneralDate)
                Dim Observacion As String = txtobserv.Text
                If Observacion > "" Then
                    FrmVts08.campoMemo(Observacion) 'Llama a la funcion remplaza palabra 
                    Observacion = "'" & Observacion & "'"
                Else
                    Observacion = "''"
                End If
                ' CIMPORTE02 and CIMPORTEEXTRA2 are always written as 0, whatever txtImp2 holds.
                Dim ob As Byte = 0
                'UPDATE A LOS DATOS DEL DOCUMENTO
                '****************************************************************************************
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The "{^...}" braces give an xBase date literal. "/" in the custom format
                    ' becomes the current culture's date separator, and Cpendiente starts equal to
                    ' the total.
                    IClsManttoTablas.operacion("UPDATE Mgw10008 SET Creferen01='" & txtRef.Text.Replace("'", "''") & "',Ctextoex01='" & txtExt1.Text.Replace("'", "''") & "',Ctextoex02='" & txtExt2.Text.Replace("'", "''") & "',Cobserva01=" & Observacion & ",Ctextoex03='" & txtExt3.Text.Replace("'", "''") & "',CIMPORTE01=" & CDbl(txtImp1.Text) & ",CIMPORTE02=" & ob & ",CIMPORTE03=" & CDbl(txtImp3.Text) & ",CIMPUESTO1=" & CDbl(txtIva.Text) & ",CTOTAL=" & CDbl(txtTotal.Text) & ",CPENDIENTE=" & CDbl(txtTotal.Text) & ",Cfechave01={^" & fechaV.ToString("yyyy/MM/dd") & "},Cfechaen01={^" & fechaE.ToString("yyyy/MM/dd") & "} WHERE Ciddocum01=" & intconfig)
                Else
                    ' The due and delivery dates are written as yyyyMMdd strings, which do not
                    ' depend on culture.
                    IClsManttoTablas.operacion("UPDATE admDocumentos SET CREFERENCIA='" & txtRef.Text.Replace("'", "''") & "',CTEXTOEXTRA1='" & txtExt1.Text.Replace("'", "''") & "',CTEXTOEXTRA2='" & txtExt2.Text.Replace("'", "''") & "',COBSERVACIONES=" & Observacion & ",CTEXTOEXTRA3='" & txtExt3.Text.Replace("'", "''") & "',CIMPORTEEXTRA1=" & CDbl(txtImp1.Text) & ",CIMPORTEEXTRA2=" & ob & ",CIMPORTEEXTRA3=" & CDbl(txtImp3.Text) & ",Cimpuesto1=" & CDbl(txtIva.Text) & ",Ctotal=" & CDbl(txtTotal.Text) & ",Cpendiente=" & CDbl(txtTotal.Text) & ",CFECHAVENCIMIENTO='" & fechaV.ToString("yyyyMMdd") & "',CFECHAENTREGARECEPCION='" & fechaE.ToString("yyyyMMdd") & "' WHERE CIDDOCUMENTO=" & intconfig)
                End If
                '*******************************************************************************************

            End If

        Catch ex As Exception
            ' Any exception, including conversion errors from the text boxes, is only shown. The
            ' tax rate is still restored by the Finally.
            MessageBox.Show(ex.Message)
        Finally
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=" & ivaEmpresa)
            Else
                IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=" & ivaEmpresa)
            End If
        End Try

    End Sub

#End Region 'Insertar Movimientos

End Class
