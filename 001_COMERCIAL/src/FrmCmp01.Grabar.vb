' Saves a purchase document from the form through the SDK_ADMW SDK, for two backends chosen by
' OdbConnection.sTipoSistema: "AdminPAQ" with its Mgw tables, and any other value with the adm
' tables. gravar zeroes the host tax rate, adds the document header with fAltaDocumento, then adds
' one movement per DgvCompras row whose code cell is not Nothing, and patches discounts,
' observations and expiry dates by direct SQL. Once every row succeeds, it applies the document on
' AdminPAQ, writes totals and extra fields to the header, shows the folio and restores the tax
' rate from ivaEmpresa. A failed header add with SDK code 176014 waits and restarts gravar from
' the beginning.
Imports System.Text

Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and saves the whole document in one pass. Header, movements and header update run in
    ''' that order, because the movement calls and the final UPDATE both use the document id held in
    ''' Numero.
    ''' </summary>
    Private Sub gravar()
        OdbConnection.MostrarSDK()
        Dim rCode As Integer
        Try
            Dim oDocumento As SDK_ADMW.tDocumento
            oDocumento = New SDK_ADMW.tDocumento
            Dim oLlaveDocto As SDK_ADMW.tLlaveDocto
            oLlaveDocto = New SDK_ADMW.tLlaveDocto
            Dim oUtfEncoding As New UTF8Encoding
            Dim aObservaciones, aTipoCambio As Double
            Dim Folio As Double = 0
            Dim Numero As Integer
            Dim sCodifica As String
            Dim sCodCliente As String
            Dim sCodigoAgente As String
            Dim sReferencia As String
            Dim sFecha As String
            Dim sSerie, sSerie1 As String
            Dim dfecha As Date
            Dim iTipoFolio As Integer
            Dim iTipoCli As Integer
            Dim iMoneda As Integer = 1

            ' The same sTipoSistema comparison is repeated before each backend-specific step, and
            ' the step takes the AdminPAQ branch only when the value equals "AdminPAQ" exactly.
            Dim accn = (OdbConnection.sTipoSistema = "AdminPAQ")

            If accn = True Then
                ' On AdminPAQ the currency comes from the client's CIDMONEDA2. Otherwise iMoneda
                ' keeps its default of 1, because the looked-up value is not assigned.
                iMoneda = ICLSdevuelveDts.DevuelveValor("CIDMONEDA2", "mgw10002", "WHERE Ccodigoc01='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S")
            Else
                ICLSdevuelveDts.DevuelveValor("CIDMONEDA2", "admClientes", "WHERE CCODIGOCLIENTE='" & Replace(TxtCodigo.Text, "'", "''") & "'", "S")

            End If

            iTipoFolio = 1
            iTipoCli = 1

            ' An empty or non-numeric exchange rate makes CDbl throw before anything is written.
            ' The Catch still writes ivaEmpresa back to the tax parameter.
            aTipoCambio = CDbl(txtTipo.Text.Trim)

            aObservaciones = 0

            sCodifica = cmbConceptoCom.SelectedValue.ToString.Trim
            sCodCliente = TxtCodigo.Text.Trim
            sCodigoAgente = "(Ninguno)"
            sReferencia = txtRef.Text.Trim
            ' FormatDateTime returns text, which converts back to a Date. This drops the time of
            ' day, so dfecha holds only the picked date.
            dfecha = FormatDateTime(dtpFechaPed.Value, vbShortDate)
            sSerie1 = Txtserie.Text.Trim
            sSerie = sSerie1
            Numero = 1
            ' sFecha is the month-first text handed to the SDK as the document date, e.g. 7 March
            ' 2024 gives "03/07/2024" under a culture that uses "/".
            sFecha = dfecha.ToString("MM/dd/yyyy")


            If rCode > 0 Then
                MensajeError(rCode) : Exit Sub
            End If

            accn = (OdbConnection.sTipoSistema = "AdminPAQ")
            If accn = True Then
                ' The key arrays hold 4 and 12 bytes. Encoding.GetBytes throws ArgumentException,
                ' which the Catch handles, if the encoded concept code or serie does not fit.
                ReDim oLlaveDocto.aCodConcepto(0 To 3)
                ReDim oLlaveDocto.aSerie(0 To 11)

                ' The serie goes through f_RellenaConBlancos with the length from
                ' fraIntCampoLongitud(25). The resulting text is used for both the key bytes and
                ' oDocumento.aSerie.
                sSerie1 = Funciones_Globales.f_RellenaConBlancos(sSerie1, CShort(SDK_ADMW.fraIntCampoLongitud(25)))
                oUtfEncoding.GetBytes(sCodifica, 0, sCodifica.Length, oLlaveDocto.aCodConcepto, 0)
                oUtfEncoding.GetBytes(sSerie1, 0, sSerie1.Length, oLlaveDocto.aSerie, 0)
                sCodConcepto = cmbConceptoCom.SelectedValue.ToString.Trim
                ' Only the AdminPAQ path takes the folio up front. On the other path Folio stays 0
                ' until it may be read back after the header update.
                Folio = iClsFuncionesSDK.obtenFolio(sCodConcepto)
                oDocumento.aCodConcepto = sCodifica
                oDocumento.aCodigoAgente = sCodigoAgente
                oDocumento.aCodigoCteProv = sCodCliente
                oDocumento.aReferencia = sReferencia
                oDocumento.aFecha = sFecha
                oDocumento.aSerie = sSerie1
                oDocumento.aFolio = Folio
                oDocumento.aNumMoneda = iMoneda
                oDocumento.aTipoCambio = aTipoCambio
                oDocumento.aImporte = aObservaciones
                oDocumento.aDescuentoDoc1 = 0
                oDocumento.aDescuentoDoc2 = 0
                oDocumento.aSistemaOrigen = iTipoCli
                oDocumento.aAfecta = iTipoFolio
                oDocumento.aGasto1 = 0
                oDocumento.aGasto2 = 0
                oDocumento.aGasto3 = 0
                ' oLlaveDocto is filled only on this path and is used later only by Afecta, which
                ' also runs only on AdminPAQ.
                oLlaveDocto.aFolio = Folio
                ' This must run before fAltaDocumento and every fAltaMovimiento so they are added
                ' with a zero tax rate. The parameter is set back to ivaEmpresa after the header
                ' update below, or in the Catch when a step throws; a failing SDK step leaves it at 0.
                IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=0")
                ' Numero starts at 1 and is the value later passed to fAltaMovimiento and used in
                ' the header UPDATE's WHERE. Those steps therefore rely on what Numero holds after
                ' this call.
                rCode = SDK_ADMW.fAltaDocumento(Numero, oDocumento)
            Else
                ' Same zeroing for the adm tables, set back the same way.
                IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=0")
                ' The untrimmed Txtserie text is used here, and aAfecta is 0. No currency,
                ' exchange rate, agent or folio is set on this path.
                Dim codser As String = Txtserie.Text
                oDocumento.aCodConcepto = sCodifica
                oDocumento.aSerie = codser.ToString
                oDocumento.aFecha = sFecha
                oDocumento.aCodigoCteProv = TxtCodigo.Text
                oDocumento.aSistemaOrigen = iSistemaOrigen
                oDocumento.aAfecta = 0

                rCode = SDK_ADMW.fAltaDocumento(Numero, oDocumento)


            End If

            If rCode = 0 Then
                Dim impuestos As Double = 0
                ' icontms starts at 0 and goes to each fAltaMovimiento. Afterwards it is the
                ' movement id in every WHERE and INSERT for that row, so those statements depend
                ' on the value the call leaves in it.
                Dim icontms As Integer = 0


                For e As Integer = 0 To DgvCompras.RowCount - 1
                    If DgvCompras.Item(Ccodigo.Index, e).Value <> "" Or DgvCompras.Item(Ccodigo.Index, e).Value IsNot Nothing Then

                        Dim pProducto As String = Trim(DgvCompras.Item(Ccodigo.Index, e).Value)
                        Dim sSubFamilia As String = ""
                        Dim oMovimiento As New SDK_ADMW.tMovimiento
                        Dim sAlmacen As String = DgvCompras.Item(Calmacen.Index, e).Value
                        Dim sClasificacion As String = ""
                        Dim sProdSer As String = pProducto
                        Dim sReferencia1 As String = ""
                        ' Consecutives are spaced by row position, e.g. row 0 gives 800000 and row
                        ' 2 gives (2+1)*800000 = 2400000.
                        Dim iConsecutivo As Integer = ((e) + 1) * 800000
                        Dim dblCosto As Double = 0

                        ' With late binding the cell values convert to Double here. A blank or
                        ' non-numeric price or quantity throws, and the Catch handles it.
                        Dim dPrecio As Double = DgvCompras.Item(Cprecio.Index, e).Value
                        Dim dUnidades As Double = DgvCompras.Item(Ccantidad.Index, e).Value
                        Dim accn2 As Boolean = (OdbConnection.sTipoSistema = "AdminPAQ")
                        If accn2 = True Then
                            ' Warehouse, classification, product and reference pass through
                            ' f_RellenaConBlancos with per-field lengths from fraIntCampoLongitud
                            ' before they go into the movement.
                            sAlmacen = Funciones_Globales.f_RellenaConBlancos(sAlmacen, CShort(SDK_ADMW.fraIntCampoLongitud(6)))
                            sClasificacion = Funciones_Globales.f_RellenaConBlancos(sClasificacion, CShort(SDK_ADMW.fraIntCampoLongitud(21)))
                            sProdSer = Funciones_Globales.f_RellenaConBlancos(sProdSer, CShort(SDK_ADMW.fraIntCampoLongitud(16)))
                            sReferencia1 = Funciones_Globales.f_RellenaConBlancos(sReferencia1, CShort(SDK_ADMW.fraIntCampoLongitud(36)))
                            oMovimiento.aCodAlmacen = sAlmacen
                            oMovimiento.aCodClasificacion = sClasificacion
                            oMovimiento.aCodProdSer = sProdSer
                            oMovimiento.aReferencia = sReferencia1
                            oMovimiento.aConsecutivo = iConsecutivo
                            oMovimiento.aCosto = dblCosto
                            oMovimiento.aPrecio = dPrecio
                            ' When OdbConnection.lstCaracteristicas has entries, the movement is
                            ' added with 0 units instead of the grid quantity.
                            If OdbConnection.lstCaracteristicas.Count > 0 Then
                                oMovimiento.aUnidades = 0
                            Else
                                oMovimiento.aUnidades = dUnidades
                            End If
                            dblCosto = ICLSdevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Ccodigop01 = '" & Replace(Trim(DgvCompras.Item(Ccodigo.Index, e).Value), "'", "''") & "'", "S")

                            rCode = SDK_ADMW.fAltaMovimiento(Numero, icontms, oMovimiento)
                        Else

                            ' The SQL path sets only warehouse, consecutive, product, units and
                            ' price, taking the text straight from the grid cells.
                            oMovimiento.aCodAlmacen = DgvCompras.Item(Calmacen.Index, e).Value.ToString.Trim
                            oMovimiento.aConsecutivo = iConsecutivo
                            oMovimiento.aCodProdSer = DgvCompras.Item(Ccodigo.Index, e).Value.ToString.Trim
                            If OdbConnection.lstCaracteristicas.Count > 0 Then
                                oMovimiento.aUnidades = 0
                            Else
                                oMovimiento.aUnidades = dUnidades
                            End If

                            oMovimiento.aPrecio = dPrecio
                            dblCosto = ICLSdevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE Ccodigoproducto = '" & Replace(Trim(DgvCompras.Item(Ccodigo.Index, e).Value), "'", "''") & "'", "S")
                            rCode = SDK_ADMW.fAltaMovimiento(Numero, icontms, oMovimiento)

                        End If
                        If rCode = 0 Then
                            ' An expiry date causes an edit, set and save cycle on the current
                            ' movement. Each call overwrites rCode, so the value left after the
                            ' last row is what the check after the loop sees.
                            If DgvCompras.Item(Cfechaext.Index, e).Value <> "" Then
                                Dim fechaexp As Date = DgvCompras.Item(Cfechaext.Index, e).Value
                                rCode = SDK_ADMW.fEditarMovimiento()
                                Dim CampoFecha As String = "Cfechaex01"
                                Dim dato As String = fechaexp.ToString("MM/dd/yyyy")
                                rCode = SDK_ADMW.fSetDatoMovimiento(CampoFecha, dato)
                                rCode = SDK_ADMW.fGuardaMovimiento()
                                ' On the AdminPAQ path the custom format turns "{^" and "}" into
                                ' literal text, giving a strict xBase date literal; the SQL path
                                ' quotes the dates and writes 0, as gravarMov does. "/" is replaced
                                ' by the current culture's date separator.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    IClsManttoTablas.operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & Folio & "," & icontms & "," & fechaexp.ToString("{^yyyy/MM/dd}") & ",0," & dfecha.ToString("{^yyyy/MM/dd}") & ",0,.F.)")
                                Else
                                    IClsManttoTablas.operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & Folio & "," & icontms & ",'" & fechaexp.ToString("yyyyMMdd") & "',0,'" & dfecha.ToString("yyyyMMdd") & "',0,0)")
                                End If
                            End If

                            ' The percentage text loses its last character before CDbl, e.g. "15%"
                            ' becomes "15" and is stored as 15. An empty cell makes Substring get
                            ' a length of -1 and throw.
                            Dim subcadena1 As String = DgvCompras.Item(Cdescuento1.Index, e).Value.ToString.Substring(0, Len(DgvCompras.Item(Cdescuento1.Index, e).Value) - 1)

                            accn2 = (OdbConnection.sTipoSistema = "AdminPAQ")
                            If accn2 = True Then
                                ' Cdescuento2 supplies the discount amount and the trimmed
                                ' Cdescuento1 text the percentage, both written directly onto the
                                ' movement row just added.
                                IClsManttoTablas.operacion("UPDATE MGw10010 SET cdescuen01=" & CDbl(DgvCompras.Item(Cdescuento2.Index, e).Value) & ",Cporcent06=" & CDbl(subcadena1) & " WHERE Cidmovim01=" & icontms)

                            Else
                                IClsManttoTablas.operacion("UPDATE admMovimientos SET CDESCUENTO1=" & CDbl(DgvCompras.Item(Cdescuento2.Index, e).Value) & ",CPORCENTAJEDESCUENTO1=" & CDbl(subcadena1) & " WHERE CIDMOVIMIENTO=" & icontms)


                            End If


                            ' Observations are written only when the cell is non-empty, with
                            ' single quotes doubled for the SQL literal.
                            If DgvCompras.Item("Cobserv", e).Value <> "" Then
                                accn2 = (OdbConnection.sTipoSistema = "AdminPAQ")
                                If accn2 = True Then
                                    IClsManttoTablas.operacion("UPDATE MGW10010 SET COBSERVA01='" & Replace(CStr(DgvCompras.Item("Cobserv", e).Value), "'", "''") & "' WHERE Cidmovim01=" & icontms)

                                Else
                                    IClsManttoTablas.operacion("UPDATE admMovimientos SET COBSERVAMOV='" & Replace(CStr(DgvCompras.Item("Cobserv", e).Value), "'", "''") & "' WHERE CIDMOVIMIENTO=" & icontms)

                                End If

                            End If

                        Else : MensajeError(rCode)
                            ' Leaving the loop with a non-zero rCode skips the header update and
                            ' the tax restore below. Movements already added stay in place.
                            f_Termina(10)
                            Exit For

                        End If
                    End If
                Next
                If rCode = 0 Then

                    accn = (OdbConnection.sTipoSistema = "AdminPAQ")
                    If accn = True Then
                        ' Afecta receives the key built before fAltaDocumento and runs before the
                        ' header totals are written.
                        Afecta(oLlaveDocto)
                    End If

                    Dim dfecha9 As Date
                    ' The due-date picker goes through the same text round trip as dfecha, so only
                    ' the date is kept.
                    dfecha9 = FormatDateTime(dtpfechaVen.Value, vbShortDate)
                    dfecha9 = FormatDateTime(dfecha9, vbShortDate)

                    accn = (OdbConnection.sTipoSistema = "AdminPAQ")
                    If accn = True Then
                        ' Text boxes go straight into the header. Ctotal and Cpendiente both
                        ' receive txtTotal, and an empty numeric box makes CDbl throw into the
                        ' Catch.
                        IClsManttoTablas.operacion("UPDATE Mgw10008 SET Ctextoex01='" & Replace(txtExt1.Text, "'", "''") & "',Cobserva01='" & Replace(txtobserv.Text, "'", "''") & "',Ctextoex03='" & Replace(txtExt3.Text, "'", "''") & "',Cimporte01=" & CDbl(txtImp1.Text) & ",Cimporte02=" & CDbl(txtImp2.Text) & ",Cimporte03=" & CDbl(txtImp3.Text) & ",Cimpuesto1=" & CDbl(txtIva.Text) & ",Ctotal=" & CDbl(txtTotal.Text) & ",Cpendiente=" & CDbl(txtTotal.Text) & ",Cfechave01={^" & dfecha9.ToString("MM/dd/yyyy") & "} WHERE Ciddocum01=" & Numero)

                    Else
                        IClsManttoTablas.operacion("UPDATE admDocumentos SET CTEXTOEXTRA1='" & Replace(txtExt1.Text, "'", "''") & "',COBSERVACIONES='" & Replace(txtobserv.Text, "'", "''") & "',CTEXTOEXTRA3='" & Replace(txtExt3.Text, "'", "''") & "',CIMPORTEEXTRA1=" & CDbl(txtImp1.Text) & ",CIMPORTEEXTRA2=" & CDbl(txtImp2.Text) & ",CIMPORTEEXTRA3=" & CDbl(txtImp3.Text) & ",CIMPUESTO1=" & CDbl(txtIva.Text) & ",CTOTAL=" & CDbl(txtTotal.Text) & ",CPENDIENTE=" & CDbl(txtTotal.Text) & ",CFECHAVENCIMIENTO='" & dfecha9.ToString("yyyyMMdd") & "' WHERE CIDDOCUMENTO=" & Numero)

                    End If


                    accn = (OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL")
                    If accn = True Then
                        ' Only for this sTipoSistema value is the folio read back from
                        ' admDocumentos by the document id before it is shown. For other
                        ' non-AdminPAQ values, the message and txtFolio show 0.
                        Folio = CDbl(ICLSdevuelveDts.DevuelveValor("CFOLIO", "admDocumentos", "WHERE CIDDOCUMENTO=" & Numero, "S"))
                    End If
                    MsgBox("El documento: " & Folio & " se cargo correctamente", MsgBoxStyle.Information)
                    txtFolio.Text = Folio

                    Dim sDepartamento As String = Trim(ICLSdevuelveDts.DevuelveValor("Depto", "tblconceptostk", "WHERE Ident=0 AND ctipodoc=10", "S"))

                    Dim accn2 As Boolean = (OdbConnection.sTipoSistema = "AdminPAQ")
                    If accn2 = True Then
                        ' Puts the tax rate zeroed before the document back to the host's rate read
                        ' at load (iva holds the last line's rate by now).
                        IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=" & ivaEmpresa)
                    Else
                        IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=" & ivaEmpresa)

                    End If

                End If

            Else
                MensajeError(rCode)
                ' Only SDK code 176014 is retried. After a 3.5 s pause, gravar starts over,
                ' re-reading the form, zeroing the tax again and adding a new header, with no
                ' limit on how many times this repeats.
                If rCode = 176014 Then
                    Threading.Thread.Sleep(3500)
                    gravar()
                Else
                    ' Any other header failure ends here, with the tax parameter still at 0.
                    f_Termina(6)
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            ' Any exception, including conversion errors from the grid or text boxes, is shown and
            ' followed by the tax restore for the active backend. Rows and headers written before
            ' the exception are not removed.
            MessageBox.Show(ex.Message)
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                IClsManttoTablas.operacion("UPDATE Mgw10000 SET Cimpuesto1=" & ivaEmpresa)
            Else
                IClsManttoTablas.operacion("UPDATE admParametros SET CIMPUESTO1=" & ivaEmpresa)
            End If

        End Try
    End Sub

End Class
