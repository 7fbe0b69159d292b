' Adds one row of the order grid to a document as a movement through SDK_ADMW. It branches on
' OdbConnection.sTipoSistema between two system types, one with Mgw-prefixed tables and one with
' adm-prefixed tables. Warehouse, product, price and units go into a tMovimiento. When
' OdbConnection.lstCaracteristicas holds entries, the units are added per characteristic instead,
' and the product's standard cost is applied to the movement. After a successful add, the row's
' extended date, tax, discounts, reference and observations are written to the new movement,
' either through the SDK edit calls or by direct SQL keyed on its id. A non-zero result is
' reported through MensajeError and clears bTranExisto.
Imports System.Data.SqlClient
Imports COMERCIAL.ClsEstadoCuenta
Imports System.Data.OleDb
Imports COMPONENTEDATOS
Imports COMERCIAL.ClsFunciones
Imports System.Drawing.Printing
Imports Librerias

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' i is the grid row index, idDocumento the document that receives the movement, and lFolio and
    ''' fecha are only written into fecha_cliente. The result is lReturned, which holds the outcome
    ''' of the last SDK call made, and 0 counts as success everywhere. For any other system type no
    ''' SDK call runs, lReturned keeps its default of 0, and the SQL follow-up steps still execute.
    ''' </summary>
    Private Function GuardaMovimiento(idDocumento As Integer, lFolio As Double, fecha As Date, i As Integer) As Integer
        Dim lMovto As Integer

        lMovto = 0
        Dim lRes As Integer
        Dim lCostoP As Double
        Dim sAlmacen, sClasificacion, sReferencia, sProd, sCodProdSer As String
        Dim short_Renamed As Short
        Dim aCosto, aPrecio, aUnidades, lItem As Double
        Dim lReturned As Integer
        Dim kMov As SDK_ADMW.tMovimiento
        kMov = New SDK_ADMW.tMovimiento

        ' sProd is the trimmed product code. It is later compared with the first field of each
        ' characteristic entry, so those entries must carry the same trimmed code.
        sProd = Trim(DgvPedidos.Item(Ccodigo.Index, i).Value)
        sAlmacen = DgvPedidos.Item(Calmacen.Index, i).Value
        sClasificacion = ""
        sCodProdSer = sProd
        sReferencia = ""
        lItem = 1
        lCostoP = 0.0
        aCosto = lCostoP
        aPrecio = DgvPedidos.Item(Cprecio.Index, i).Value
        aUnidades = Me.DgvPedidos.Item(Ccantidad.Index, i).Value
        lMovto = 0
        ' The first system type receives fixed-width fields: warehouse and classification are
        ' padded to 30 characters, product code and reference to 20.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            short_Renamed = 30
            sAlmacen = f_RellenaConBlancos(sAlmacen, short_Renamed)
            short_Renamed = 30
            sClasificacion = f_RellenaConBlancos(sClasificacion, short_Renamed)
            short_Renamed = 20
            sCodProdSer = f_RellenaConBlancos(sCodProdSer, short_Renamed)
            short_Renamed = 20
            sReferencia = f_RellenaConBlancos(sReferencia, short_Renamed)

            kMov.aCodAlmacen = sAlmacen
            kMov.aCodClasificacion = sClasificacion
            kMov.aCodProdSer = sCodProdSer
            kMov.aReferencia = sReferencia
            kMov.aConsecutivo = lItem
            kMov.aCosto = aCosto
            kMov.aPrecio = aPrecio
            ' With characteristics present the movement is created with zero units, because each
            ' fAltaMovimientoCaracteristicas call below supplies its own units.
            If OdbConnection.lstCaracteristicas.Count > 0 Then
                kMov.aUnidades = 0
            Else
                kMov.aUnidades = aUnidades
            End If

            ' The standard cost is read here but kMov.aCosto stays 0. The cost is only applied
            ' afterwards through fModificaCostoEntrada inside the characteristics loop.
            lCostoP = IClsDevuelveDts.DevuelveValor("Ccostoes01", "Mgw10005", "WHERE Ccodigop01 = '" & Trim(Me.DgvPedidos.Item(Ccodigo.Index, i).Value).Replace("'", "''") & "'", "S")

            ' lMovto starts at 0 and is passed to fAltaMovimiento. Every later SDK call and SQL
            ' statement addresses the movement through lMovto.
            lReturned = SDK_ADMW.fAltaMovimiento(idDocumento, lMovto, kMov)

        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            kMov.aCodAlmacen = Me.DgvPedidos.Item(Calmacen.Index, i).Value.ToString.Trim
            kMov.aConsecutivo = lItem
            kMov.aCodProdSer = Me.DgvPedidos.Item(Ccodigo.Index, i).Value.ToString.Trim
            If OdbConnection.lstCaracteristicas.Count > 0 Then
                kMov.aUnidades = 0
            Else
                kMov.aUnidades = aUnidades
            End If
            kMov.aPrecio = aPrecio

            lCostoP = IClsDevuelveDts.DevuelveValor("CCOSTOESTANDAR", "admProductos", "WHERE Ccodigoproducto = '" & Trim(Me.DgvPedidos.Item(Ccodigo.Index, i).Value).Replace("'", "''") & "'", "S")
            lReturned = SDK_ADMW.fAltaMovimiento(idDocumento, lMovto, kMov)

        End If

        If lReturned = 0 Then
            If OdbConnection.lstCaracteristicas.Count > 0 Then
                Dim Tablacprod As Data.DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Tablacprod = IClsDevuelveDts.DevuelveDTS("cidpadre01,cidpadre02,cidpadre03", "mgw10005", "WHERE ccodigop01='" & sProd.Replace("'", "''") & "'").Tables(0)
                Else
                    Tablacprod = IClsDevuelveDts.DevuelveDTS("cidpadrecaracteristica1,cidpadrecaracteristica2,cidpadrecaracteristica3", "admproductos", "WHERE ccodigoproducto='" & sProd.Replace("'", "''") & "'").Tables(0)
                End If

                ' Each entry has the form product|value1[|value2[|value3]]|units. Only entries
                ' whose first field equals sProd are applied to this movement.
                For index = 0 To OdbConnection.lstCaracteristicas.Count - 1
                    Dim cadena As String = OdbConnection.lstCaracteristicas(index)
                    Dim splitCadena() As String = cadena.Split(New [Char]() {"|"c})

                    'iteramos si tiene mas caracteristicas
                    Dim aCaracteristicas As SDK_ADMW.tCaracteristicas
                    Dim aCosto2 As Double = 0.0
                    aCaracteristicas = New SDK_ADMW.tCaracteristicas

                    If sProd = splitCadena(0) Then
                        ' The field count minus 3 gives the case. For example, "A|red|M|5" splits
                        ' into 4 fields, which is case 1: red and M become values 1 and 2, and 5
                        ' becomes the units.
                        Select Case splitCadena.Length - 3
                            Case 2
                                aCaracteristicas.aValorCaracteristica1 = splitCadena(1) 'se establece el primer listado de detalle 
                                aCaracteristicas.aValorCaracteristica2 = splitCadena(2) 'se establece el segundo listado de detalle 
                                aCaracteristicas.aValorCaracteristica3 = splitCadena(3) 'se establece el tercer listado de detalle 
                                aCaracteristicas.aUnidades = splitCadena(4)
                            Case 1
                                aCaracteristicas.aValorCaracteristica1 = splitCadena(1) 'se establece el primer listado de detalle 
                                aCaracteristicas.aValorCaracteristica2 = splitCadena(2) 'se establece el segundo listado de detalle 
                                aCaracteristicas.aUnidades = splitCadena(3)
                            Case 0
                                aCaracteristicas.aValorCaracteristica1 = splitCadena(1) 'se establece el primer listado de detalle 
                                aCaracteristicas.aUnidades = splitCadena(2)
                        End Select
                        lReturned = SDK_ADMW.fAltaMovimientoCaracteristicas(lMovto, lItem, aCaracteristicas)
                        ' The first failing characteristic ends the loop and its code becomes the
                        ' result. That skips the date, discount and observation steps, which
                        ' require lReturned to be 0.
                        If lReturned > 0 Then
                            Exit For
                        End If
                        ' The standard cost read earlier is applied again after each
                        ' characteristic is added.
                        SDK_ADMW.fModificaCostoEntrada(lMovto, lCostoP)
                    End If
                Next
                ' When the product's control column, looked up by the code in grid column 6,
                ' equals 3, guardaActualizaCaracteristicas also receives the grid column 2 value
                ' and the movement id.
                If IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccontro01", "CCONTROLEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & CStr(Me.DgvPedidos.Item(6, i).Value).Replace("'", "''") & "'", "I") = 3 Then
                    If OdbConnection.lstCaracteristicas.Count > 0 Then
                        guardaActualizaCaracteristicas(Me.DgvPedidos.Item(2, i).Value, lMovto)
                    End If
                End If


            End If
        End If
        If lReturned = 0 Then
            ' Only rows with an extended date take this branch. Rows without one go straight to
            ' the discount update.
            If Me.DgvPedidos.Item(Me.Cfechaext.Index, i).Value <> "" Then
                Dim dtmfecha As DateTime = Me.DgvPedidos.Item(Me.Cfechaext.Index, i).Value
                Dim sfecha As String = dtmfecha.ToString("MM/dd/yyyy")
                Dim cImpuesto As String = Me.DgvPedidos.Item(Me.CIva.Index, i).Value
                If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    ' The SDK sequence is fEditarMovimiento, then fSetDatoMovimiento calls, then
                    ' fGuardaMovimiento, with the fecha_cliente INSERT running in between. As a
                    ' result, the tax field is only written when a date is present.
                    lReturned = SDK_ADMW.fEditarMovimiento
                    lReturned = SDK_ADMW.fSetDatoMovimiento("Cfechaex01", sfecha)
                End If

                ' The first system type writes dates as {^yyyy/MM/dd} literals and the flag as
                ' .F.; the second writes yyyyMMdd strings and 0.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    With IClsManttoTablas
                        .operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & lFolio & "," & lMovto & ",{^" & dtmfecha.ToString("yyyy/MM/dd") & "},0," & fecha.ToString("{^yyyy/MM/dd}") & ",0,.F.)")
                    End With
                Else
                    Dim sfecha2 As String = dtmfecha.ToString("yyyyMMdd")
                    With IClsManttoTablas
                        .operacion("INSERT INTO fecha_cliente(Cfolio,Cidmovim01,Cfechaex01,Nummovfc,Fechaplan,Movplan,Tipo)values(" & lFolio & "," & lMovto & ",'" & sfecha2 & "',0,'" & fecha.ToString("yyyyMMdd") & "',0,0)")
                    End With
                End If


                If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    lReturned = SDK_ADMW.fSetDatoMovimiento("Cimpuesto1", cImpuesto)

                    lReturned = SDK_ADMW.fGuardaMovimiento
                End If

            End If

            ' The discount-1 text loses its first seven characters and its last one. A
            ' 12-character value yields the characters at positions 8 to 11, and any value shorter
            ' than 8 characters makes Substring throw.
            Dim cPorcDescuento1 As String = Me.DgvPedidos.Item(Me.Cdescuento1.Index, i).Value.ToString.Substring(7, Len(Me.DgvPedidos.Item(Me.Cdescuento1.Index, i).Value) - 8)
            ' cPorcDescuento1 is placed unquoted in the UPDATE, so the extracted text must be
            ' numeric. dDescuento2 fills the first discount amount column.
            Dim dDescuento2 As Double = Me.DgvPedidos.Item(Me.Cdescuento2.Index, i).Value
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                With IClsManttoTablas
                    .operacion("UPDATE MGw10010 SET cdescuen01=" & dDescuento2 & ",Cporcent06=" & cPorcDescuento1 & ",creferen01='" & CStr(Me.DgvPedidos.Item(Me.CReferencia.Index, i).Value).Replace("'", "''") & "' WHERE Cidmovim01=" & lMovto)
                End With
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                With IClsManttoTablas
                    .operacion("UPDATE admMovimientos SET CDESCUENTO1=" & dDescuento2 & ",CPORCENTAJEDESCUENTO5=" & cPorcDescuento1 & ",CREFERENCIA='" & CStr(Me.DgvPedidos.Item(Me.CReferencia.Index, i).Value).Replace("'", "''") & "' WHERE CIDMOVIMIENTO=" & lMovto)
                End With
            End If

            ' The observation text goes to campoMemo before its quotes are doubled, and is then
            ' wrapped in quotes for the UPDATE. Any other system type leaves the movement
            ' unchanged.
            If Me.DgvPedidos.Item("Cobserv", i).Value <> "" Then
                Dim sCobserv As String = Me.DgvPedidos.Item("Cobserv", i).Value

                If sCobserv > "" Then
                    campoMemo(sCobserv)
                    sCobserv = sCobserv.Replace("'", "''")
                Else
                    sCobserv = "''"
                End If

                sCobserv = "'" & sCobserv & "'"


                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Me.IClsManttoTablas.operacion("UPDATE MGW10010 SET COBSERVA01=" & sCobserv & " WHERE Cidmovim01=" & lMovto)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Me.IClsManttoTablas.operacion("UPDATE admMovimientos SET COBSERVAMOV=" & sCobserv & " WHERE CIDMOVIMIENTO=" & lMovto)
                Else

                End If
            End If
        Else
            ' A failed movement reports its code through MensajeError for the two SDK system
            ' types, and sets bTranExisto to 0.
            If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                MensajeError(lReturned)
            End If


            bTranExisto = 0
        End If
        Return lReturned
    End Function


End Class
