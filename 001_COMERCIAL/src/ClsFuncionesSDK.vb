' Builds accounting documents and their lines through the SDK_ADMW functions, one field at a time.
' No handle is passed, so each fSetDatoDocumento or fSetDatoMovimiento call acts on the record the
' SDK currently has open, set up by fInsertarDocumento or fInsertarMovimiento. Documentos fills
' and saves a header, then looks up the stored row's id in table Mgw10008 and returns it as text.
' Movimientos attaches a line to the document id it receives and saves it. Any failing step goes
' through falla or falla2, which show the SDK's error text, cancel the pending edit and delete the
' document.
Imports System.Data.SqlClient
Partial Public Class ClsFuncionesSDK
    Public slIdDocumento As Long
    Private iclsDevuelveDts As New CLSdevuelveDts
    Private iClsManttoTablas As New ClsManttoTablas
    Private iclsLlenaControl As New CLSLlenaControl
    Private iClsFuncionesTK As New ClsFuncionesTK
    Private Documento As SDK_PRO.tDocumento
    Private Movimiento As SDK_PRO.tMovimiento
    Private DataDocto As New List(Of SDK_PRO.tDocumento)
    Private DataMovto As New List(Of SDK_PRO.tMovimiento)
    Public idMovimientos() As Long
    ''' <summary>
    ''' Takes every value as text and passes it to the SDK unchanged, except that the lookup at the
    ''' end normalises concepto and folio. It returns the new document's Ciddocum01 on success, or
    ''' an empty string if any set or save step fails, so callers can test for "" before adding
    ''' lines.
    ''' </summary>
    Public Function Documentos(ByVal concepto As String,
    ByVal fecha As String, ByVal serie As String, ByVal referencia As String,
    ByVal folio As String, ByVal cliPro As String, ByVal RazonSocial As String,
    ByVal rfc As String, ByVal codAgen As String, ByVal oCompMp As String,
    ByVal fechaVen As String, ByVal FechaEnt As String, ByVal idMoneda As String,
    ByVal idTipoCamb As String, ByVal txtExt1 As String, ByVal txtExt2 As String,
    ByVal txtExt3 As String, ByVal Impreso As String, ByVal observ As String,
    ByVal cusaclie01 As String, ByVal idconce As String,
    ByVal totalG As String, Optional cneto As String = "0", Optional cimpuest As String = "0") As String
        ' clave stays empty until the final lookup, so every early Return hands back "".
        Dim clave As String = ""
        Dim errorsdk As Integer

        ' Starts a new header record; the field writes below apply to it until fGuardaDocumento
        ' saves it.
        SDK_ADMW.fInsertarDocumento()
        errorsdk = SDK_ADMW.fSetDatoDocumento("Ciddocum02", concepto)
        If errorsdk <> 0 Then
            ' falla shows the SDK message with the label given here appended, then cancels and
            ' deletes the document before the Return.
            falla(errorsdk, "")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("cidconce01", idconce)
        If errorsdk <> 0 Then
            falla(errorsdk, "Ciddocum02")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("cFecha", fecha)
        If errorsdk <> 0 Then
            falla(errorsdk, "cFecha")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CSERIEDOCUMENTO", serie)
        If errorsdk <> 0 Then
            falla(errorsdk, "cseriedo01")
            Return clave

        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("Creferencia", referencia)
        If errorsdk <> 0 Then
            falla(errorsdk, "creferen01")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("Cfolio", folio)
        If errorsdk <> 0 Then
            falla(errorsdk, "cFolio")
            Return clave
        End If
        errorsdk = SDK_ADMW.fSetDatoDocumento("cusaclie01", cusaclie01)
        If errorsdk <> 0 Then
            falla(errorsdk, "cObserva01")
            Return clave
        End If
        ' cusaclie01 is compared with 0 as a number, so it must be numeric text. Client id,
        ' business name, tax id and agent code are only written when it is nonzero; with "0" the
        ' header has no client data.
        If cusaclie01 <> 0 Then
            errorsdk = SDK_ADMW.fSetDatoDocumento("cidclien01", cliPro)
            If errorsdk <> 0 Then
                falla(errorsdk, "cidclien01")
                Return clave
            End If

            errorsdk = SDK_ADMW.fSetDatoDocumento("CRAZONSOCIAL", RazonSocial)
            If errorsdk <> 0 Then
                falla(errorsdk, "crazonso01")
                Return clave
            End If

            errorsdk = SDK_ADMW.fSetDatoDocumento("crfc", rfc)
            If errorsdk <> 0 Then
                falla(errorsdk, "crfc")
                Return clave
            End If

            errorsdk = SDK_ADMW.fSetDatoDocumento("cCodigoAgente", codAgen)
            If errorsdk <> 0 Then
                falla(errorsdk, "cidagente")
                Return clave
            End If
        End If


        ' When the caller omits cneto or cimpuest, both go to the SDK as "0".
        errorsdk = SDK_ADMW.fSetDatoDocumento("Cneto", cneto)
        If errorsdk <> 0 Then
            falla(errorsdk, "cidagente")
            Return clave
        End If
        errorsdk = SDK_ADMW.fSetDatoDocumento("Cimpuesto1", cimpuest)
        If errorsdk <> 0 Then
            falla(errorsdk, "cidagente")
            Return clave
        End If
        errorsdk = SDK_ADMW.fSetDatoDocumento("CFECHAVENCIMIENTO", fechaVen)
        If errorsdk <> 0 Then
            falla(errorsdk, "cfechave01")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("cfechaen01", FechaEnt)
        If errorsdk <> 0 Then
            falla(errorsdk, "cfechaen01")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CIDMONEDA", idMoneda)
        If errorsdk <> 0 Then
            falla(errorsdk, "cidmoneda")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CTIPOCAMBIO", idTipoCamb)
        If errorsdk <> 0 Then
            falla(errorsdk, "ctipocam01")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CTEXTOEXTRA1", txtExt1)
        If errorsdk <> 0 Then
            falla(errorsdk, "ctextoex01")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CTEXTOEXTRA2", txtExt2)
        If errorsdk <> 0 Then
            falla(errorsdk, "ctextoex02")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CTEXTOEXTRA3", txtExt3)
        If errorsdk <> 0 Then
            falla(errorsdk, "ctextoex03")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("CIMPRESO", Impreso)
        If errorsdk <> 0 Then
            falla(errorsdk, "cimpreso")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("COBSERVACIONES", observ)
        If errorsdk <> 0 Then
            falla(errorsdk, "cObserva01")
            Return clave
        End If
        errorsdk = SDK_ADMW.fSetDatoDocumento("Csistorig", "0")
        If errorsdk <> 0 Then
            falla(errorsdk, "cObserva01")
            Return clave
        End If

        ' The Cnatural01 value follows the same test as the client block above: "0" when client
        ' data was written, "2" when it was skipped.
        If cusaclie01 <> 0 Then
            errorsdk = SDK_ADMW.fSetDatoDocumento("Cnatural01", "0")
            If errorsdk <> 0 Then
                falla(errorsdk, "cObserva01")
                Return clave
            End If
        Else
            errorsdk = SDK_ADMW.fSetDatoDocumento("Cnatural01", "2")
            If errorsdk <> 0 Then
                falla(errorsdk, "cObserva01")
                Return clave
            End If
        End If

        ' Cestadoc01 and Csistorig above are fixed values, not taken from the caller.
        errorsdk = SDK_ADMW.fSetDatoDocumento("Cestadoc01", "1")
        If errorsdk <> 0 Then
            falla(errorsdk, "cObserva01")
            Return clave
        End If

        ' The same totalG value is written to both Ctotalun01 and Cunidade01.
        errorsdk = SDK_ADMW.fSetDatoDocumento("Ctotalun01", totalG)
        If errorsdk <> 0 Then
            falla(errorsdk, "cObserva01")
            Return clave
        End If

        errorsdk = SDK_ADMW.fSetDatoDocumento("Cunidade01", totalG)
        If errorsdk <> 0 Then
            falla(errorsdk, "cObserva01")
            Return clave
        End If

        ' Every nonzero save code, 44 included, reaches falla with an empty label, so the message
        ' has no field name and the document is deleted.
        errorsdk = SDK_ADMW.fGuardaDocumento()
        If errorsdk <> 0 Then
            If errorsdk = 44 Then

                falla(errorsdk, "")
            Else
                falla(errorsdk, "")
            End If
            Return clave
        End If

        ' Finds the saved row by concept, series and folio. For example, concepto "3", serie "A'B"
        ' and folio "15" give WHERE Ciddocum02=3 and Cseriedo01='A''B' and Cfolio=15. The series
        ' has its quotes doubled, and the numbers pass through ValorNumerico.
        clave = iclsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10008", "WHERE Ciddocum02=" & ValorNumerico(concepto) & " and Cseriedo01='" & Replace(serie, "'", "''") & "' and Cfolio=" & ValorNumerico(folio), "S")
        Return clave

    End Function

    ''' <summary>
    ''' Adds one line to an existing document. Nothing is returned; success or failure shows only
    ''' through message boxes and, on failure, the deletion of the whole document, not just this
    ''' line. partida is passed on to falla2 with every failing step.
    ''' </summary>
    Public Sub Movimientos(ByVal iddocum As Integer, ByVal nummov As String, ByVal idprod As String,
   ByVal idalmacen As String, ByVal cant As String, ByVal precio As String,
   ByVal costo As String, ByVal neto As String, ByVal impuesto1 As String,
   ByVal porcent1 As String, ByVal impuesto2 As String, ByVal porcent2 As String,
   ByVal ctotal As String, ByVal idmovto2 As String, ByVal unidad5 As String, ByVal textext1 As String,
   ByVal textoext2 As String, ByVal textoext3 As String, ByVal importe1 As String, _
   ByVal importe2 As String, ByVal importe3 As String, ByVal importe4 As String,
   ByVal scmovto As String, ByVal partida As String, ByVal cIdunidad As String)

        Dim errorsdk As Integer

        ' If the line cannot be opened, a message is shown and the document is deleted.
        If SDK_ADMW.fInsertarMovimiento() <> 0 Then
            MsgBox("No se pudo guardar el Documento")
            SDK_ADMW.fBorraDocumento()
        Else

            ' iddocum ties the line to its header; it is written before any other line field.
            errorsdk = SDK_ADMW.fSetDatoMovimiento("Ciddocumento", iddocum)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ciddocum01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CNUMEROMOVIMIENTO", nummov)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cnumerom01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("Cidprodu01", idprod)
            If errorsdk <> 0 Then
                falla2(errorsdk, "cidprodu01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CIMPORTEEXTRA1", importe1)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cimporte01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CIMPORTEEXTRA2", importe2)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cimporte02", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CIMPORTEEXTRA3", importe3)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cimporte03", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CIMPORTEEXTRA4", importe4)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cimporte04", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CTEXTOEXTRA1", textext1)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ctextoex01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CTEXTOEXTRA2", textoext2)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ctextoex02", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CTEXTOEXTRA3", textoext3)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ctextoex03", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("Cidalmacen01", idalmacen)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cidalmacen", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CUNIDADES", cant)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cunidades", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("cPrecio", precio)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cprecio", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CCOSTOCAPTURADO", costo)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ccostoca01", partida)
                Exit Sub
            End If

            ' By the code, the value passed as impuesto1 goes to the first discount percentage and
            ' porcent1 goes to CIMPUESTO1. The same crossing applies to impuesto2 and porcent2.
            errorsdk = SDK_ADMW.fSetDatoMovimiento("CPORCENTAJEDescuento1", impuesto1)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cimpuesto01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CPORCENTAJEdescuento2", impuesto2)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cimpuesto2", partida)
                Exit Sub
            End If

            ''''impuestos

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CIMPUESTO1", porcent1)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cporcent01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CIMPUESTO2", porcent2)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cporcent02", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("CidMovto02", idmovto2)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cidmoto02", partida)
                Exit Sub
            End If
            ' unidad5 is written to CUNIDADESORIGEN, separate from the quantity cant written to
            ' CUNIDADES.
            errorsdk = SDK_ADMW.fSetDatoMovimiento("CUNIDADESORIGEN", unidad5)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ciddocum01", partida)
                Exit Sub
            End If
            errorsdk = SDK_ADMW.fSetDatoMovimiento("Cidunidad", cIdunidad)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ciddocum01", partida)
                Exit Sub
            End If


            ' Cafectad02 and Cafectad01 are set to "1" on every line regardless of the arguments.
            errorsdk = SDK_ADMW.fSetDatoMovimiento("Cafectad02", "1")
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ciddocum01", partida)
                Exit Sub
            End If

            errorsdk = SDK_ADMW.fSetDatoMovimiento("Cafectad01", "1")
            If errorsdk <> 0 Then
                falla2(errorsdk, "Ciddocum01", partida)
                Exit Sub
            End If

            ' CSCMOVTO is the last field set, and the line is saved only when this write succeeds.
            errorsdk = SDK_ADMW.fSetDatoMovimiento("CSCMOVTO", scmovto)
            If errorsdk <> 0 Then
                falla2(errorsdk, "Cscmovto", partida)
                Exit Sub
            Else
                errorsdk = SDK_ADMW.fGuardaMovimiento()
                Dim msg As String
                ' The 1000-space buffer is larger than the 255-character limit given to fError,
                ' which is called for every save result, including 0.
                msg = Space(1000)
                SDK_ADMW.fError(errorsdk, msg, 255)
                ' Any nonzero code is acted on after the save. For code 1044 the stock warning is
                ' shown first; then falla2 cancels the line and deletes the document.
                If errorsdk <> 0 Then
                    If errorsdk = 1044 Then MsgBox("El producto no tiene existencias suficeintes", MsgBoxStyle.Critical)
                    falla2(errorsdk, "", partida)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Val reads the leading number and ignores the rest, then "R" with the invariant culture
    ''' prints it with a dot as the decimal separator. For example, "12abc" gives "12", "7.5" gives
    ''' "7.5", and "" or "abc" gives "0", so the WHERE clause always gets a number.
    ''' </summary>
    Private Function ValorNumerico(ByVal valor As String) As String
        Return Val(valor).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Handles a failed header step. It fetches the SDK text for numError, shows it with the label,
    ''' cancels the unsaved header edit and then deletes the document.
    ''' </summary>
    Private Sub falla(ByVal numError As Integer, ByVal campo As String)
        Dim msg As String
        ' The 128-space buffer leaves room beyond the 127-character limit passed to fError.
        msg = Space(128)
        SDK_ADMW.fError(numError, msg, 127)
        MsgBox(msg & " en el campo :" & campo)
        SDK_ADMW.fCancelarModificacionDocumento()
        SDK_ADMW.fBorraDocumento()

    End Sub

    ''' <summary>
    ''' Handles a failed line step. It cancels the pending line changes first, then deletes the
    ''' whole document, so a single bad line discards the header and any lines already saved.
    ''' numError arrives as text and goes back to an integer for fError.
    ''' </summary>
    Private Sub falla2(ByVal numError As String, ByVal campo As String, ByVal partida As String)
        Dim msg As String
        msg = Space(1001)
        SDK_ADMW.fError(CInt(numError), msg, 1000)
        MsgBox(msg & " en el campo :" & campo)
        SDK_ADMW.fCancelaCambiosMovimiento()
        SDK_ADMW.fBorraDocumento()
    End Sub
End Class
