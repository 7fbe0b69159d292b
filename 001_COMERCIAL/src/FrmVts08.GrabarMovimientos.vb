' Saves changes to an order that already exists and writes the grid's tax rates back to the
' product catalog. gravarMov finds the document by folio and series and zeroes the company default
' tax. It then walks the grid: rows with no movement id go through GuardaMovimiento and
' seguimiento, and rows that have one are edited through the SDK and then by direct SQL. When no
' step failed, it rewrites the document header. A Finally block restores the default tax from iva.
' ivaProd runs on its own and updates the tax of each product in the grid, choosing the table by
' back end.
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.VisualBasic.CompilerServices
Imports Newtonsoft.Json

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the tax percentage shown on each grid row into that product's catalog record,
    ''' choosing the table and column by sTipoSistema.
    ''' </summary>
    Private Sub ivaProd()

        ' RowCount - 2 leaves out the last grid row, which is the trailing empty entry row.
        For J = 0 To DgvPedidos.RowCount - 2

            If DgvPedidos.Item(Ccodigo.Index, J).Value <> "" Then

                Dim porcenta As String = DgvPedidos.Item(CporcenIva.Index, J).Value
                Dim codigo As String = Replace(DgvPedidos.Item(Ccodigo.Index, J).Value, "'", "''")

                ' Keeps the text before the percent sign. Example: "16%" has '%' at index 2, so
                ' Mid returns "16". A cell with no '%' gives a length of -1, and Mid throws.
                porcenta = Mid(porcenta, 1, porcenta.IndexOf("%"))


                If sTipoSistema = "AdminPAQ" Then
                    IClsManttoTablas.operacion("UPDATE Mgw10005 Set Cimpuesto1=" & porcenta & " WHERE Ccodigop01='" & codigo & "'")
                ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                    IClsManttoTablas.operacion("UPDATE admProductos Set CIMPUESTO1=" & porcenta & " WHERE CCODIGOPRODUCTO='" & codigo & "'")
                Else
                    ' This back end stores a fraction, so "16" becomes 0.16. The other two back
                    ' ends take the whole percentage.
                    IClsManttoTablas.operacion("UPDATE orgProduct Set TaxPerc=" & porcenta / 100 & " WHERE ProductKey='" & codigo & "'")
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Header updates key on iIdDocto, which is read here by folio and series. The loop below
    ''' identifies lines by the grid's movement ids.
    ''' </summary>
    Private Sub gravarMov(ByRef folio As Integer)
        Dim utf8 As New UTF8Encoding
        Dim iIdDocto As Integer
        Dim ierror As Integer
        Dim hayError As Boolean

        If sTipoSistema = "AdminPAQ" Then
            iIdDocto = IClsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10008", "WHERE ciddocum02=2 and Cfolio=" & CInt(txtFolio.Text) & " and cseriedo01='" & sSerie & "'", "S")
        Else
            iIdDocto = IClsDevuelveDts.DevuelveValor("CIDDOCUMENTO ", "admDocumentos", "WHERE CIDDOCUMENTODE =2 and Cfolio=" & CInt(txtFolio.Text) & " and CSERIEDOCUMENTO='" & sSerie & "'", "S")
        End If
        Try
        If sTipoSistema = "AdminPAQ" Then
            ' The company default tax is zeroed while lines are saved and set back to iva in the
            ' Finally, so the two updates must change together.
            IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=0")

            IClsManttoTablas.operacion("UPDATE MGW10008 set cidagente=" & IClsDevuelveDts.DevuelveValor("cidagente", "Mgw10001", "where ccodigoa01='" & Replace(txtCodAgente.Text, "'", "''") & "'", "I") & " WHERE Ciddocum01=" & iIdDocto)
        Else
            IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=0")
            IClsManttoTablas.operacion("UPDATE admDocumentos set cidagente=" & IClsDevuelveDts.DevuelveValor("cidagente", "admAgentes", "where CCODIGOAGENTE='" & Replace(txtCodAgente.Text, "'", "''") & "'", "I") & " WHERE CIDDOCUMENTO=" & iIdDocto)
        End If
        Dim iIdMovto As String
        Dim Movadmon As Boolean
        Dim CopiaFolio As Integer
        For J = 0 To DgvPedidos.RowCount - 2
            iIdMovto = DgvPedidos.Item(CidMov.Index, J).Value
            ' A row that has a product code but no movement id is a line added since the last
            ' save. It is created new instead of edited.
            Movadmon = DgvPedidos.Item(CidMov.Index, J).Value = "" And DgvPedidos.Item(Ccodigo.Index, J).Value <> ""
            If Movadmon Then
                ierror = GuardaMovimiento(idPedido, folio, dtpFechaPed.Value, J)
                If ierror <> 0 Then
                    MensajeError(ierror)
                    ' Leaving the loop keeps the nonzero ierror, so the header update further down
                    ' is skipped.
                    Exit For
                End If
                seguimiento(folio, dtpFechaPed.Value, J)
            Else


                If DgvPedidos.Item(Ccodigo.Index, J).Value <> "" Then
                    Dim IdMovto As Integer = DgvPedidos.Item(CidMov.Index, J).Value
                    Dim FechaExt As Date = DgvPedidos.Item(Cfechaext.Index, J).Value
                    CopiaFolio = CInt(txtFolio.Text)
                    ' Positions the SDK on this document before the movement lookup. A failure
                    ' only sets hayError, and the loop goes on.
                    ierror = SDK_ADMW.fBuscarDocumento(txtConcepto.Text, sSerie, CStr(CopiaFolio))

                    If ierror <> 0 Then
                        MensajeError(ierror)
                        hayError = True
                    End If

                    ' A result of 0 means the movement was found. If it was not found, the row is
                    ' passed over without a message.
                    If SDK_ADMW.fBuscarIdMovimiento(IdMovto) = 0 Then

                        ' Edit mode must start before the fSetDatoMovimiento calls.
                        ' fGuardaMovimiento below commits them.
                        SDK_ADMW.fEditarMovimiento()

                        If sTipoSistema = "AdminPAQ" Then
                            ' The quantity field has a different name on each back end. The price
                            ' field further down has the same name on both.
                            ierror = SDK_ADMW.fSetDatoMovimiento("Cunidades", CDbl(DgvPedidos.Item(Ccantidad.Index, J).Value.ToString.Trim))
                        Else
                            ierror = SDK_ADMW.fSetDatoMovimiento("CUNIDADESCAPTURADAS", CDbl(DgvPedidos.Item(Ccantidad.Index, J).Value.ToString.Trim))
                        End If

                        If ierror <> 0 Then
                            MensajeError(ierror)
                            hayError = True
                        End If

                        ierror = SDK_ADMW.fSetDatoMovimiento("Cprecio", CDbl(DgvPedidos.Item(Cprecio.Index, J).Value.ToString.Trim))
                        If ierror <> 0 Then
                            MensajeError(ierror)
                            hayError = True
                        End If

                        If sTipoSistema = "AdminPAQ" Then
                            ' The SDK takes the extra date as MM/dd/yyyy text on both back ends.
                            ierror = SDK_ADMW.fSetDatoMovimiento("Cfechaex01", FechaExt.ToString("MM/dd/yyyy"))
                        Else
                            ierror = SDK_ADMW.fSetDatoMovimiento("CFECHAEXTRA", FechaExt.ToString("MM/dd/yyyy"))
                        End If

                        If ierror <> 0 Then
                            MensajeError(ierror)
                            hayError = True
                        End If

                        If sTipoSistema = "AdminPAQ" Then
                            ierror = SDK_ADMW.fSetDatoMovimiento("Creferen01", DgvPedidos.Item(CReferencia.Index, J).Value.ToString.Trim)
                        Else
                            ierror = SDK_ADMW.fSetDatoMovimiento("CREFERENCIA", DgvPedidos.Item(CReferencia.Index, J).Value.ToString.Trim)
                        End If

                        If ierror <> 0 Then
                            MensajeError(ierror)
                            hayError = True
                        End If

                        Dim porcenta As String = DgvPedidos.Item(CporcenIva.Index, J).Value
                        porcenta = Mid(porcenta, 1, porcenta.IndexOf("%"))
                        If sTipoSistema = "AdminPAQ" Then
                            ierror = SDK_ADMW.fSetDatoMovimiento("Cporcent01", CDbl(porcenta))
                        Else
                            ierror = SDK_ADMW.fSetDatoMovimiento("CPORCENTAJEIMPUESTO1", CDbl(porcenta))
                        End If

                        If ierror <> 0 Then
                            MensajeError(ierror)
                            hayError = True
                        End If

                        ' A failed save ends the loop. A failed field set only marks hayError.
                        ' Either one keeps the header from being rewritten.
                        ierror = SDK_ADMW.fGuardaMovimiento()
                        If ierror <> 0 Then
                            MensajeError(ierror)
                            Exit For
                        End If

                        ' The note and the warehouse are written by SQL after the SDK save,
                        ' straight to the movement row keyed by IdMovto.
                        Dim observaUpdate As String = DgvPedidos.Item(Cobserv.Index, J).Value

                        If observaUpdate <> "" Then
                            campoMemo(observaUpdate)
                            ' A non-empty note is wrapped in quotes here. An empty note becomes
                            ' the literal '', so the SET clause always has a value.
                            observaUpdate = "'" & observaUpdate & "'"
                        Else
                            observaUpdate = "''"
                        End If

                        Dim Idalmacen As String
                        If sTipoSistema = "AdminPAQ" Then
                            ' The warehouse code in the grid is turned into its numeric id and
                            ' written into the movement row.
                            Idalmacen = IClsDevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & DgvPedidos.Item(Calmacen.Index, J).Value & "'", "S").Trim
                            IClsManttoTablas.operacion("UPDATE MGW10010 SET COBSERVA01=" & observaUpdate & ",cidalmacen=" & Idalmacen & " WHERE Cidmovim01=" & IdMovto)
                        Else
                            Idalmacen = IClsDevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & DgvPedidos.Item(Calmacen.Index, J).Value & "'", "S").Trim
                            IClsManttoTablas.operacion("UPDATE admMovimientos SET COBSERVAMOV=" & observaUpdate & ",CIDALMACEN=" & Idalmacen & " WHERE CIDMOVIMIENTO=" & IdMovto)
                        End If

                    End If

                End If
            End If
        Next
        ' ierror holds the last SDK or GuardaMovimiento result. Together with hayError it makes
        ' sure the header is updated only when no step failed.
        If ierror = 0 AndAlso Not hayError Then
            Dim doc As String = "2"
            Dim ser As String = Txtserie.Text
            ' New Byte(4) holds 5 bytes and New Byte(10) holds 11. A longer UTF-8 series makes
            ' GetBytes throw. The Finally still runs, and the exception then reaches the caller.
            LlaveDocto.aCodConcepto = New Byte(4) {}
            LlaveDocto.aSerie = New Byte(10) {}
            utf8.GetBytes(doc, 0, doc.Length, LlaveDocto.aCodConcepto, 0)
            utf8.GetBytes(ser, 0, ser.Length, LlaveDocto.aSerie, 0)
            LlaveDocto.aFolio = folio

            If sTipoSistema = "AdminPAQ" Then
                ' Afecta runs only for AdminPAQ, using the key built just above.
                Afecta(LlaveDocto)
            End If
            ' Converting to a short-date string and back drops the time of day.
            Dim FechaVen As Date = FormatDateTime(dtpfechaVen.Value, 2)
            TxtCodigo.Focus()
            Dim Fecha As Date = FormatDateTime(dtpFechaEnt.Value, 2)
            Dim observUpdate As String = txtobserv.Text


            If observUpdate <> "" Then
                campoMemo(observUpdate)
                observUpdate = "'" & observUpdate & "'"
            Else
                observUpdate = "''"
            End If
            ' Importe02 stays 0 unless chkMovadmon is checked, and it is stored as the second
            ' extra amount.
            Dim Importe02 As Byte
            'actualizar los campos extras

            If chkMovadmon.Checked Then
                Importe02 = 1

            End If
            If sTipoSistema = "AdminPAQ" Then
                ' AdminPAQ takes dates as {^yyyy/MM/dd} literals, while admDocumentos takes quoted
                ' yyyyMMdd text. Pending is set to the full total in both.
                IClsManttoTablas.operacion("UPDATE Mgw10008 SET Creferen01='" & Replace(txtRef.Text, "'", "''") & "',Ctextoex01='" & Replace(txtExt1.Text, "'", "''") & "',Ctextoex02='" & Replace(txtExt2.Text, "'", "''") & "',Cobserva01=" & observUpdate & ",Ctextoex03='" & Replace(txtExt3.Text, "'", "''") & "',CIMPORTE01=" & txtImp1.Text & ",CIMPORTE02=" & Importe02 & ",CIMPORTE03=" & txtImp3.Text & ",CIMPUESTO1=" & CDbl(txtIva.Text) & ",CTOTAL=" & CDbl(txtTotal.Text) & ",CPENDIENTE=" & CDbl(txtTotal.Text) & ",Cfechave01={^" & FechaVen.ToString("yyyy/MM/dd") & "},Cfechaen01={^" & Fecha.ToString("yyyy/MM/dd") & "},cseriedo01='" & Txtserie.Text & "' WHERE Ciddocum01=" & iIdDocto)
            Else
                IClsManttoTablas.operacion("UPDATE admDocumentos SET CREFERENCIA='" & Replace(txtRef.Text, "'", "''") & "',CTEXTOEXTRA1='" & Replace(txtExt1.Text, "'", "''") & "',CTEXTOEXTRA2='" & Replace(txtExt2.Text, "'", "''") & "',COBSERVACIONES=" & observUpdate & ",CTEXTOEXTRA3='" & Replace(txtExt3.Text, "'", "''") & "',CIMPORTEEXTRA1=" & txtImp1.Text & ",CIMPORTEEXTRA2=" & Importe02 & ",CIMPORTEEXTRA3=" & txtImp3.Text & ",Cimpuesto1=" & CDbl(txtIva.Text) & ",Ctotal=" & CDbl(txtTotal.Text) & ",Cpendiente=" & CDbl(txtTotal.Text) & ",CFECHAVENCIMIENTO='" & FechaVen.ToString("yyyyMMdd") & "',CFECHAENTREGARECEPCION='" & Fecha.ToString("yyyyMMdd") & "',CSERIEDOCUMENTO='" & Txtserie.Text & "' WHERE CIDDOCUMENTO=" & iIdDocto)
            End If
        End If
        Finally
        ' This runs whether the save succeeded, failed or threw, so the default tax zeroed above
        ' is always restored. With no Catch, exceptions still reach the caller.
        If sTipoSistema = "AdminPAQ" Then
            IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=" & iva)
        Else
            IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=" & iva)
        End If
        End Try
    End Sub
End Class
