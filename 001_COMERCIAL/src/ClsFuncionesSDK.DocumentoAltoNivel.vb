' Creates a full document through the SDK_ADMW calls from the rows of a DataGridView. It works
' against either AdminPAQ tables (mgw…) or the other system's adm… tables, chosen by
' OdbConnection.sTipoSistema. documentoAltonivel first registers the header with fAltaDocumento.
' For each grid row it then works out units, price and cost, registers the movement, attaches
' matching entries from OdbConnection.lstCaracteristicas and OdbConnection.lstCapas, and writes
' auxiliary rows to tblmovcostos, tblMovExt and tblplaneamov. Only when no positive error remains
' does a second pass over the class-level idMovimientos array run: it patches extra fields by
' direct SQL, lowers pending units of source documents, stores observations and, on AdminPAQ,
' affects the document through Afecta. The shared OdbConnection lists, sFolio and sTransac are
' read as prepared before the call and are also changed here, and TextoSql doubles single quotes
' in text placed inside SQL literals.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Text
Partial Public Class ClsFuncionesSDK

#Region "Funciones"
    ''' <summary>
    ''' Returns 0 when the document was created, and also when a row error was only logged to
    ''' OdbConnection.sTransac. Returns 1 when a row error was reported or an exception occurred,
    ''' and the SDK error code when the header could not be created. fecha needs two-digit fields at
    ''' positions 1-2 and 4-5, because they are swapped near the end. bBanAuto picks the grid column
    ''' set ("codigo", "almacen", "cant" against "CodigoAuto", "AlmacenAuto", "CantAuto"). traspaso,
    ''' MovAlmacen, sSerie, transDocto and ponFolio each change one block of the processing.
    ''' </summary>
    Function documentoAltonivel(ByVal fecha As String, ByVal CodConcepto As String, ByVal DgvMovimiento As DataGridView, ByVal referencia As String,
                                ByVal idMod As Integer, ByVal codCteProv As String, ByVal CodAgente As String, ByVal TipoCambio As Double,
                                Optional ByVal MovAlmacen As Byte = 0, Optional ByVal traspaso As Byte = 0, Optional ByRef serie As String = "",
                                Optional ByRef transDocto As Byte = 0, Optional ByVal sSerie As Byte = 0, Optional ByVal iUltimoIdent As Integer = 0,
                                Optional ByRef bBanAuto As Byte = 0, Optional ByRef sObserv As String = "", Optional ByRef ponFolio As Byte = 0,
                                Optional ByVal tipoModulo As Integer = 0, Optional ByVal identif As Integer = 0)

        ' Serielote holds the lot text of the layer being posted, after any comma-separated parts
        ' have been split off.
        Dim i As Integer, dt As String, Serielote As String, IdMovCaract As Integer
        ' 0 stays the result unless a later branch sets 1 or the SDK error code.
        documentoAltonivel = 0
        Try
            Dim lngError As Integer
            ' aDocumento is the header passed to fAltaDocumento. aDLlave is the key that Afecta
            ' uses at the end; it holds only the concept, the series and, on AdminPAQ, the folio.
            Dim aDocumento As SDK_ADMW.tDocumento = New SDK_ADMW.tDocumento
            Dim aDLlave As SDK_ADMW.tLlaveDocto = New SDK_ADMW.tLlaveDocto
            ' Used only to copy the padded concept and series strings into the key's fixed byte
            ' arrays.
            Dim CadenaOrigen As UTF8Encoding = New UTF8Encoding
            ' folio stays 0 unless fSiguienteFolio fills it (AdminPAQ) or it is read back from
            ' admDocumentos for the system named below. It appears in the success message and in
            ' OdbConnection.sFolio.
            Dim folio As Long = 0

            Dim moneda As Integer
            moneda = idMod
            Dim cambio As Double
            cambio = TipoCambio
            Dim imp As Double
            ' importe stays 0, so the header is created without an amount.
            Dim importe As Double = 0
            Dim tipoDoc As String
            Dim conce As String
            Dim codcte As String
            Dim CodAgen As String
            Dim refe As String
            Dim serieAfai As String
            ' aunidades is the current row's quantity after any unit conversion; it also goes into
            ' every tblmovcostos row written for that row.
            Dim aunidades As Double
            Dim validaProd As Boolean

            ' validaProd is only the AdminPAQ test. Each lookup has one query per system because
            ' the table and column names differ.
            validaProd = OdbConnection.sTipoSistema = "AdminPAQ"
            'tipoDoc
            If validaProd = True Then
                ' tipoDoc is the concept's document-model id as trimmed text. It decides later
                ' whether a unit price is sent (models 4 and 6).
                tipoDoc = iclsDevuelveDts.DevuelveValor("Ciddocum01", "mgw10006", "WHERE Ccodigoc01='" & TextoSql(CodConcepto) & "'", "S").Trim
            Else
                tipoDoc = iclsDevuelveDts.DevuelveValor("CIDDOCUMENTODE", "admConceptos", "WHERE CCODIGOCONCEPTO='" & TextoSql(CodConcepto) & "'", "S").Trim
            End If
            conce = CodConcepto
            codcte = codCteProv
            CodAgen = CodAgente
            refe = referencia

            validaProd = OdbConnection.sTipoSistema = "AdminPAQ"
            If validaProd = True Then
                ' The concept's default series. The unpadded form is kept for fSiguienteFolio and
                ' the header, and a padded copy goes into the key.
                serieAfai = iclsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE ccodigoc01='" & TextoSql(CodConcepto) & "'", "S").Trim
            Else
                serieAfai = iclsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='" & TextoSql(CodConcepto) & "'", "S").Trim
            End If


            ' The text "NULL" from the lookup is treated as no series.
            If serieAfai = "NULL" Then
                serieAfai = ""
            End If

            ' A separate copy is needed because f_RellenaConBlancos takes its argument ByRef and
            ' pads it in place, while serieAfai must stay unpadded.
            Dim serieSdk As String = serieAfai

            'REALIZAMOS EL ALTA DE DOCUMENTO
            conce = f_RellenaConBlancos(conce, 30)
            ' The concept is padded to 30 characters (29 plus Chr(0)) and the series to 20 (19
            ' plus Chr(0)), matching the byte arrays below.
            serieSdk = f_RellenaConBlancos(serieSdk, 20)

            ' The arrays are exactly the padded lengths. GetBytes writes one byte per character
            ' only for ASCII text; text whose UTF-8 form is longer than the array throws, and the
            ' Catch turns that into a result of 1.
            aDLlave.aCodConcepto = New Byte((30) - 1) {}
            aDLlave.aSerie = New Byte((20) - 1) {}
            CadenaOrigen.GetBytes(conce, 0, conce.Length, aDLlave.aCodConcepto, 0)
            CadenaOrigen.GetBytes(serieSdk, 0, serieSdk.Length, aDLlave.aSerie, 0)
            ' Reset so that the check near the end, which shows the success message and stores the
            ' folio, runs for this call.
            OdbConnection.sFolio = "0"

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                'la parte donde se cambia el tipo de afectacion
                '0 : Sin Afectar, 1 : Afectar Logicamente, 2 : Afectar , 3: Afectacion Obligada

                lngError = SDK_ADMW.fSiguienteFolio(CodConcepto, serieAfai, folio)
                ' The key carries the same folio as the header, so Afecta addresses this document.
                aDLlave.aFolio = folio

                ' Only AdminPAQ receives agent, customer or supplier, reference, folio, currency
                ' and exchange rate in the header. The other system gets concept, date and series,
                ' and the customer only for some models.
                aDocumento.aCodigoAgente = CodAgen
                aDocumento.aCodigoCteProv = codcte
                aDocumento.aReferencia = refe
                aDocumento.aFolio = folio
                aDocumento.aNumMoneda = moneda
                aDocumento.aTipoCambio = cambio
                aDocumento.aImporte = importe
                aDocumento.aDescuentoDoc1 = 0
                aDocumento.aDescuentoDoc2 = 0
                aDocumento.aGasto1 = 0
                aDocumento.aGasto2 = 0
                aDocumento.aGasto3 = 0
                aDocumento.aCodConcepto = CodConcepto
                aDocumento.aSistemaOrigen = 172
                aDocumento.aAfecta = 0
                ' The date text goes to the SDK exactly as received from the caller.
                aDocumento.aFecha = fecha
                aDocumento.aSerie = serieAfai
            Else

                ' Like "[46]" matches exactly one character, 4 or 6, so the customer or supplier
                ' code is set only for document models 4 and 6.
                If iclsDevuelveDts.DevuelveValor("DM.CIDDOCUMENTODE", "admConceptos CD inner join admDocumentosModelo DM on cd.CIDDOCUMENTODE=DM.CIDDOCUMENTODE", "where CD.CCODIGOCONCEPTO='" & TextoSql(CodConcepto) & "'", "S").Trim Like "[46]" Then
                    aDocumento.aCodigoCteProv = codcte
                End If

                aDocumento.aCodConcepto = CodConcepto
                aDocumento.aSistemaOrigen = 156
                aDocumento.aAfecta = 0
                aDocumento.aFecha = fecha
                aDocumento.aSerie = serieAfai
            End If
            Dim IdDocumento As Integer
            ' IdDocumento receives the new header id. It keys every movement created below, the
            ' auxiliary rows and the observation update, and slIdDocumento keeps it at class
            ' level.
            lngError = SDK_ADMW.fAltaDocumento(IdDocumento, aDocumento)
            slIdDocumento = IdDocumento
            '----obtengo el folio creado 
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                ' The folio is read back from the saved document only for this exact system name.
                ' A "NULL" value maps to the fixed value 262144, and any other value is converted
                ' with CLng.
                Dim folioComer As String = iclsDevuelveDts.DevuelveValor("cfolio", "admDocumentos", "WHERE CIDDOCUMENTO=" & IdDocumento, "S").Trim
                If folioComer = "NULL" Then
                    folio = 262144
                Else
                    folio = CLng(folioComer)
                End If
            End If

            ' A header error skips all rows and goes to the final Else, which reports it and
            ' returns the SDK code.
            If lngError = 0 Then
                ' Holds one slot per grid row, filled at the end of each row. An empty grid gives
                ' an empty array, so neither loop runs, but the header, the observations and the
                ' success message are still produced.
                ReDim idMovimientos(DgvMovimiento.RowCount - 1)

                For i = 0 To DgvMovimiento.RowCount - 1
                    Dim codProd As String, precio As Double, prodBase As String, prodvers As String, prodProp As String
                    ' With bBanAuto = 0 the product and the production-order key come from
                    ' "codigo" and "Column5". Otherwise the product comes from "CodigoAuto" and
                    ' prodProp stays Nothing, which equals "" in the comparisons below.
                    If bBanAuto = 0 Then
                        codProd = Trim(DgvMovimiento.Rows.Item(i).Cells("codigo").Value)
                        prodProp = Trim(DgvMovimiento.Rows.Item(i).Cells("Column5").Value)
                    Else
                        codProd = Trim(DgvMovimiento.Rows.Item(i).Cells("CodigoAuto").Value)
                    End If

                    ' sopas is the row cost from the "Costo" column, read only when the grid has
                    ' at least 16 columns and otherwise 0. It is the default movement cost, the
                    ' value sent to fModificaCostoEntrada and the cost in the "MN" row.
                    Dim sopas As Double = 0
                    Dim suss As String
                    If bBanAuto = 0 Then
                        suss = Trim(DgvMovimiento.Rows.Item(i).Cells("almacen").Value)
                    Else
                        suss = Trim(DgvMovimiento.Rows.Item(i).Cells("AlmacenAuto").Value)
                    End If
                    Dim M0 As New SDK_ADMW.tMovimiento
                    Dim churr As Integer, pinches As Double
                    ' churr is the row's consecutive number and the key that ties layers in
                    ' lstCapas to this row through iPartida: row 0 gives 100000, row 2 gives
                    ' 300000.
                    churr = (i + 1) * 100000
                    If DgvMovimiento.ColumnCount >= 16 Then
                        sopas = DgvMovimiento.Rows.Item(i).Cells("Costo").Value
                    End If
                    ' The price column is read only for document models 4 and 6; other models send
                    ' a price of 0.
                    If tipoDoc = 4 Or tipoDoc = 6 Then
                        pinches = Trim(DgvMovimiento.Rows.Item(i).Cells("precio").Value)
                    Else
                        pinches = 0
                    End If
                    If bBanAuto = 0 Then
                        'SIGNIFICA QUE ES UN DETALLE
                        If iclsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=42 and ctipodoc=102", "I") = 2 Then
                            Dim threa As Boolean
                            Dim validacion As Boolean

                            validacion = OdbConnection.sTipoSistema = "AdminPAQ"
                            If validacion = True Then 'AdminPAQ
                                ' threa is true when the planning row's unit differs from the
                                ' product's base unit. The planning row is found by using the
                                ' grid's "Codigo" value as ident.
                                threa = iclsDevuelveDts.DevuelveValor("IIF(unidad<>CIDUNIDA01,1,0)",
                    "planea_produccion PP inner join MGW10005 M05 on PP.idprodu01=M05.CIDPRODU01",
                    "WHERE ident=" & DgvMovimiento.Rows.Item(i).Cells("Codigo").Value, "I")
                                If threa = True Then
                                    Dim kul As Double
                                    ' The factor is found through sustitucionmulti for the
                                    ' substituted product. Example: cant 5 with factor 12 gives 60
                                    ' units; with no positive factor the 5 is kept.
                                    kul = iclsDevuelveDts.DevuelveValor("UC.factconv",
                        "sustitucionmulti SM inner join MGW10005 M05 on SM.idprodh=M05.CIDPRODU01 inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01",
                        "where M05.CCODIGOP01='" & TextoSql(codProd) & "'", "I")
                                    'SI EXISTE UNA UNIDAD DE CONVERSION DEBEMOS DE UTILIZARLA Y SI NO TIENE SE PONE DIRECTAMENTE LA CANTIDAD DE LA SUSTITUCION
                                    If kul > 0 Then
                                        aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value * kul
                                    Else
                                        aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value
                                    End If
                                Else
                                    aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value
                                End If
                            Else

                                Dim threa1 As Boolean
                                ' The same test as the AdminPAQ branch, with CASE instead of IIF
                                ' and the adm table names.
                                threa1 = iclsDevuelveDts.DevuelveValor("case when (unidad<>CIDUNIDADBASE) then 1 else 0 end",
                    "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO",
                    "WHERE ident=" & DgvMovimiento.Rows.Item(i).Cells("Codigo").Value, "I")
                                If threa1 = True Then
                                    Dim kul As Double
                                    kul = iclsDevuelveDts.DevuelveValor("UC.factconv",
                        "sustitucionmulti SM inner join admProductos M05 on SM.idprodh=M05.CIDPRODUCTO inner join unidad_conversion UC on SM.idprodp=UC.cidprodu01",
                        "where M05.CCODIGOPRODUCTO='" & TextoSql(codProd) & "'", "I")
                                    'SI EXISTE UNA UNIDAD DE CONVERSION DEBEMOS DE UTILIZARLA Y SI NO TIENE SE PONE DIRECTAMENTE LA CANTIDAD DE LA SUSTITUCION
                                    If kul > 0 Then
                                        aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value * kul
                                    Else
                                        aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value
                                    End If
                                Else
                                    aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value
                                End If
                            End If
                        Else
                            aunidades = DgvMovimiento.Rows.Item(i).Cells("cant").Value
                        End If
                    Else
                        'SIGNIFICA QUE NO ES UN DETALLE
                        aunidades = DgvMovimiento.Rows.Item(i).Cells("CantAuto").Value
                    End If
                    ' tipoCon is the product's stock-control code. It decides zero units at
                    ' creation, the cost source for returns, and which series or layer fields are
                    ' posted.
                    Dim tipoCon As String = ""
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        tipoCon = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & TextoSql(codProd) & "'", "S").Trim
                    Else
                        tipoCon = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TextoSql(codProd) & "'", "S").Trim
                    End If
                    With M0
                        .aCodAlmacen = suss
                        .aConsecutivo = churr
                        ' For codes 17, 9, 4 and 3 the movement starts with zero units, and
                        ' quantities are attached afterwards through the layer, series or
                        ' characteristic records below. All other codes take aunidades directly.
                        If tipoCon = "17" Or tipoCon = "9" Or (tipoCon = "4" Or tipoCon = "3") Then
                            .aUnidades = 0
                        Else
                            .aUnidades = aunidades
                        End If
                        .aCodProdSer = codProd
                        ' Compared as text here and as a number above; both pick models 4 and 6.
                        ' For other models aPrecio is left unset.
                        If tipoDoc = "4" Or tipoDoc = "6" Then
                            .aPrecio = pinches
                        Else
                        End If
                        ' With ponFolio = 0 and "Column4" equal to "DEV", the cost comes from the
                        ' layer list (codes 17, 9, 4, 3) or from dCostoMP. In every other case it
                        ' is the grid cost sopas.
                        If ponFolio = 0 Then
                            'traer costo para todo lo que es a partir de salidas 
                            If Trim(DgvMovimiento.Rows.Item(i).Cells("Column4").Value) = "DEV" Then
                                If tipoCon = "17" Or tipoCon = "9" Or (tipoCon = "4" Or tipoCon = "3") Then
                                    'Este costo corresponde a los movimientos de entradas y mas.
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' The planning row is matched by prodProp, built from
                                        ' order number, folio, "->" and document type, plus "_"
                                        ' and the series when there is one, all trimmed: order 12,
                                        ' folio "A" and type "OP" give "12A->OP". The cost is set
                                        ' only when that row's seccion is above 2; otherwise
                                        ' aCosto stays unset.
                                        If iclsDevuelveDts.DevuelveValor("seccion", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01 ", "WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))= '" & TextoSql(prodProp) & "' and ccodigop01 ='" & TextoSql(codProd) & "'", "I") > 2 Then
                                            Dim hoy As DateTime = Now
                                            Dim rasn As Double = 0
                                            ' Code 4 takes the cost of the layer whose iPartida
                                            ' equals churr and stops there. Codes 17, 9 and 3 walk
                                            ' the whole list, so the last layer's cost wins. With
                                            ' an empty list, or no match for code 4, the cost is
                                            ' 0.
                                            For Each cap As OdbConnection.clsCapas In OdbConnection.lstCapas
                                                If tipoCon = "4" Then
                                                    If churr = cap.iPartida Then
                                                        rasn = cap.sCostoCapa
                                                        Exit For
                                                    End If
                                                Else
                                                    rasn = cap.sCostoCapa
                                                End If
                                            Next
                                            .aCosto = rasn
                                        Else
                                        End If
                                    Else
                                        ' The same planning match as the AdminPAQ branch, except
                                        ' that CASE also treats a NULL series as empty.
                                        If iclsDevuelveDts.DevuelveValor("pp.seccion", "planea_produccion pp INNER JOIN admProductos p ON pp.idprodu01 = p.cidproducto ", "WHERE CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" & TextoSql(prodProp) & "' and p.ccodigoproducto ='" & TextoSql(codProd) & "'", "I") > 2 Then
                                            Dim rasn As Double = 0
                                            ' Here codes 4, 17 and 9 all take the layer tied to
                                            ' this row by churr. Code 3 takes the last layer whose
                                            ' product code equals codProd, unlike the AdminPAQ
                                            ' branch, which ignores the product.
                                            For Each cap As OdbConnection.clsCapas In OdbConnection.lstCapas
                                                If tipoCon = "4" Then
                                                    If churr = cap.iPartida Then
                                                        rasn = cap.sCostoCapa
                                                        Exit For
                                                    End If
                                                ElseIf tipoCon = "17" Then
                                                    If churr = cap.iPartida Then
                                                        rasn = cap.sCostoCapa
                                                        Exit For
                                                    End If
                                                ElseIf tipoCon = "9" Then
                                                    If churr = cap.iPartida Then
                                                        rasn = cap.sCostoCapa
                                                        Exit For
                                                    End If
                                                ElseIf cap.sCodigoP = codProd Then
                                                    rasn = cap.sCostoCapa
                                                End If
                                            Next
                                            .aCosto = rasn
                                        End If
                                    End If
                                Else
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        ' For returns of products without layer control, the cost
                                        ' comes from dCostoMP, which is given the product id as
                                        ' text and the warehouse code.
                                        .aCosto = iClsFuncionesTK.dCostoMP(iclsDevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "where CCODIGOP01='" & TextoSql(codProd) & "'", "S").Trim,
                                                       suss)
                                    Else
                                        .aCosto = iClsFuncionesTK.dCostoMP(iclsDevuelveDts.DevuelveValor("cidproducto", "admProductos", "where CCODIGOPRODUCTO='" & TextoSql(codProd) & "'", "S").Trim,
                                                       suss)
                                    End If
                                End If
                            Else
                                ' A row that is not a return uses the grid cost.
                                .aCosto = sopas
                            End If
                        Else
                            ' Any ponFolio other than 0 uses the grid cost.
                            .aCosto = sopas
                        End If

                    End With
                    Dim IdMovimiento As Integer = 0
                    ' The movement is registered under the new document. IdMovimiento receives its
                    ' id, which is later stored in idMovimientos and used in every auxiliary row
                    ' for this grid row.
                    lngError = SDK_ADMW.fAltaMovimiento(IdDocumento, IdMovimiento, M0)

                    If lngError = 0 Then

                        ' Because the loop stops at Count - 2, the last entry of
                        ' lstCaracteristicas is never read, and a list with fewer than two entries
                        ' gives no iterations.
                        For j As Integer = 0 To OdbConnection.lstCaracteristicas.Count - 2
                            Dim caracteristicaSeparada() As String
                            ' Each entry holds the product code, up to three characteristic values
                            ' and then the units, separated by Chr(166). Entries with 3, 4 or 5
                            ' parts fill one, two or three values; any other length leaves the
                            ' units at 0.
                            caracteristicaSeparada = OdbConnection.lstCaracteristicas(j).Split(Chr(166))
                            Dim unidneced As Double = 0
                            Dim M As New SDK_ADMW.tCaracteristicas
                            If codProd = caracteristicaSeparada(0) Then
                                Select Case caracteristicaSeparada.Length
                                    Case 5
                                        M.aValorCaracteristica1 = caracteristicaSeparada(1)
                                        M.aValorCaracteristica2 = caracteristicaSeparada(2)
                                        M.aValorCaracteristica3 = caracteristicaSeparada(3)
                                        M.aUnidades = caracteristicaSeparada(4)
                                    Case 4
                                        M.aValorCaracteristica1 = caracteristicaSeparada(1)
                                        M.aValorCaracteristica2 = caracteristicaSeparada(2)
                                        M.aUnidades = caracteristicaSeparada(3)
                                    Case 3
                                        M.aValorCaracteristica1 = caracteristicaSeparada(1)
                                        M.aUnidades = caracteristicaSeparada(2)
                                End Select


                                ' Only entries with positive units are posted. A positive error
                                ' from that call, or one left by a previous entry, ends the
                                ' characteristic loop and then the row loop.
                                If M.aUnidades > 0 Then
                                    lngError = SDK_ADMW.fAltaMovimientoCaracteristicas(IdMovimiento, IdMovCaract, M)
                                End If
                                If lngError > 0 Then
                                    Exit For
                                End If

                                ' Runs for each matched entry that did not end the loop, even one
                                ' with zero units, and sets the entry cost to sopas. Both values
                                ' are passed to the SDK as text.
                                Dim vin As String = IdMovimiento
                                Dim fol As String = sopas
                                SDK_ADMW.fModificaCostoEntrada(vin, fol)
                            End If

                        Next

                    End If
                    ' Any error so far ends the row loop before this row's id is stored, so later
                    ' rows are not created.
                    If lngError <> 0 Then Exit For


                    ' Only these control codes get series or layer records. M1 is created once per
                    ' row, so a field set for one layer stays in it for the following layers
                    ' unless it is overwritten.
                    If tipoCon = "17" Or tipoCon = "9" Or tipoCon = "4" Or tipoCon = "28" Or tipoCon = "12" Or tipoCon = "20" Or tipoCon = "25" Then
                        'crear un array de estructuras
                        Dim M1 As New SDK_ADMW.tSeriesCapas
                        For J As Integer = 0 To OdbConnection.lstCapas.Count - 1
                            If tipoModulo <> 0 Then
                                If i > 0 Then
                                    If tipoCon = "17" Then
                                        churr = churr
                                    End If
                                End If
                            End If
                            Dim unifac As String
                            ' The factor is looked up by product code for each layer; the text
                            ' "NULL" means there is no factor.
                            unifac = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & TextoSql(codProd) & "'", "S")
                            Dim unidadesCapa As Double
                            If unifac <> "NULL" Then
                                ' Layer units times the factor, rounded to
                                ' OdbConnection.iDecimalesUnidades decimals: 4 units with factor
                                ' 2.5 give 10.
                                unidadesCapa = FormatNumber(CDbl(unifac) * OdbConnection.lstCapas(J).dUnidades, OdbConnection.iDecimalesUnidades, , , vbFalse)
                            Else
                                unidadesCapa = FormatNumber(OdbConnection.lstCapas(J).dUnidades, OdbConnection.iDecimalesUnidades, , , vbTrue)
                            End If

                            ' A layer is posted for this row only when its product, warehouse and
                            ' production-order key all equal the row's values.
                            If OdbConnection.lstCapas(J).sCodigoP = codProd And OdbConnection.lstCapas(J).sCodigoA = suss And prodProp = OdbConnection.lstCapas(J).sOrdProd Then
                                If tipoCon = "17" Then
                                    'tblMovExt
                                    If tipoModulo <> 0 Then
                                        If i > 0 Then
                                            If churr > OdbConnection.lstCapas(J).iPartida Then
                                                OdbConnection.lstCapas(J).iPartida = 0
                                            End If
                                        End If
                                    End If
                                    ' A comma-separated lot holds the operation, production and
                                    ' commercial lots. For the layer tied to this row they are
                                    ' stored in tblMovExt, and the commercial lot becomes the
                                    ' posted lot: "A,B,C" posts "C".
                                    Serielote = OdbConnection.lstCapas(J).sNumeroLote
                                    If Serielote.Contains(",") Then
                                        Dim cotete() As String = Serielote.Split(",")
                                        Dim dtOp As String, dtre As String, ochoyg As String
                                        If cotete.Length = 3 Then
                                            dtOp = cotete(0)
                                            dtre = cotete(1)
                                            ochoyg = cotete(2)
                                        Else
                                            dtOp = cotete(0)
                                            dtre = cotete(1)
                                            ochoyg = ""
                                        End If
                                        If OdbConnection.lstCapas(J).iPartida = churr Then
                                            iClsManttoTablas.operacion("INSERT INTO tblMovExt(ciddocumen,cidmovimie,loteop,loteprod,lotecom)VALUES(" & IdDocumento & "," & IdMovimiento & ",'" & TextoSql(dtOp) & "','" & TextoSql(dtre) & "','" & TextoSql(ochoyg) & "')")
                                            Serielote = cotete(2)
                                        End If
                                    End If
                                    Dim xFabricacion As Date, xCaducidad As Date
                                    xFabricacion = OdbConnection.lstCapas(J).sFechaFabricacion
                                    xCaducidad = OdbConnection.lstCapas(J).sFechaCaducidad
                                    ' A layer with iPartida 0 (False) fills M1 for any matching
                                    ' row; otherwise it fills M1 only for the row whose churr
                                    ' equals it. Dates are sent in MM/dd/yyyy form.
                                    If OdbConnection.lstCapas(J).iPartida = False Then 'primer movto
                                        M1.aNumeroLote = Serielote
                                        M1.aFechaFabricacion = xFabricacion.ToString("MM/dd/yyyy")
                                        M1.aFechaCaducidad = xCaducidad.ToString("MM/dd/yyyy")
                                        M1.aUnidades = unidadesCapa

                                    Else
                                        If churr = OdbConnection.lstCapas(J).iPartida Then
                                            M1.aNumeroLote = Serielote
                                            M1.aFechaFabricacion = xFabricacion.ToString("MM/dd/yyyy")
                                            M1.aFechaCaducidad = xCaducidad.ToString("MM/dd/yyyy")
                                            M1.aUnidades = unidadesCapa
                                        End If
                                    End If
                                ElseIf tipoCon = "9" Then
                                    ' Customs-entry data: number, date, customs office and units.
                                    If tipoModulo <> 0 Then
                                        If i > 0 Then
                                            If churr > OdbConnection.lstCapas(J).iPartida Then
                                                OdbConnection.lstCapas(J).iPartida = 0
                                            End If
                                        End If
                                    End If
                                    Dim xPedimento As Date
                                    xPedimento = OdbConnection.lstCapas(J).sFechaPedimento
                                    M1.aPedimento = OdbConnection.lstCapas(J).sPedimento
                                    M1.aFechaPedimento = xPedimento.ToString("MM/dd/yyyy")
                                    M1.aAgencia = OdbConnection.lstCapas(J).sAduana
                                    M1.aUnidades = unidadesCapa
                                ElseIf tipoCon = "4" Then
                                    'folio de pedimento
                                    If churr = OdbConnection.lstCapas(J).iPartida Then
                                        M1.aSeries = OdbConnection.lstCapas(J).sPedimento
                                    ElseIf OdbConnection.lstCapas(J).iPartida = 0 Then
                                        M1.aSeries = OdbConnection.lstCapas(J).sPedimento
                                    End If
                                ElseIf tipoCon = "28" Then
                                    ' Code 28 fills the series, lot, dates and customs data
                                    ' together.
                                    Dim xFabricacion As Date, xCaducidad As Date, xPedimento As Date
                                    xFabricacion = OdbConnection.lstCapas(J).sFechaFabricacion
                                    xCaducidad = OdbConnection.lstCapas(J).sFechaCaducidad
                                    xPedimento = OdbConnection.lstCapas(J).sFechaPedimento
                                    M1.aSeries = OdbConnection.lstCapas(J).sSerie
                                    M1.aNumeroLote = OdbConnection.lstCapas(J).sNumeroLote
                                    M1.aFechaFabricacion = xFabricacion.ToString("MM/dd/yyyy")
                                    M1.aFechaCaducidad = xCaducidad.ToString("MM/dd/yyyy")
                                    M1.aPedimento = OdbConnection.lstCapas(J).sPedimento
                                    M1.aFechaPedimento = xPedimento.ToString("MM/dd/yyyy")
                                    M1.aAgencia = OdbConnection.lstCapas(J).sAduana
                                    M1.aUnidades = unidadesCapa
                                ElseIf tipoCon = "12" Then
                                    'series y pedimentos
                                    Dim xPedimento As Date
                                    xPedimento = OdbConnection.lstCapas(J).sFechaPedimento
                                    M1.aSeries = OdbConnection.lstCapas(J).sSerie
                                    M1.aPedimento = OdbConnection.lstCapas(J).sPedimento
                                    M1.aFechaPedimento = xPedimento.ToString("MM/dd/yyyy")
                                    M1.aAgencia = OdbConnection.lstCapas(J).sAduana
                                    M1.aUnidades = unidadesCapa
                                ElseIf tipoCon = "20" Then
                                    'tblMovExt
                                    Serielote = OdbConnection.lstCapas(J).sNumeroLote
                                    If Serielote.Contains(",") Then
                                        Dim cotete() As String = Serielote.Split(",")
                                        If OdbConnection.lstCapas(J).iPartida = churr Then
                                            iClsManttoTablas.operacion("INSERT INTO tblMovExt(ciddocumen,cidmovimie,loteop,loteprod,lotecom)VALUES(" & IdDocumento & "," & IdMovimiento & ",'" & TextoSql(cotete(0)) & "','" & TextoSql(cotete(1)) & "','" & TextoSql(cotete(2)) & "')")
                                            Serielote = cotete(1)
                                        End If
                                    End If
                                    Dim xFabricacion As Date, xCaducidad As Date
                                    xFabricacion = OdbConnection.lstCapas(J).sFechaFabricacion
                                    xCaducidad = OdbConnection.lstCapas(J).sFechaCaducidad
                                    M1.aSeries = OdbConnection.lstCapas(J).sSerie
                                    M1.aNumeroLote = Serielote
                                    M1.aFechaFabricacion = xFabricacion.ToString("MM/dd/yyyy")
                                    M1.aFechaCaducidad = xCaducidad.ToString("MM/dd/yyyy")
                                    M1.aUnidades = unidadesCapa
                                ElseIf tipoCon = "25" Then
                                    'series, lote, pedimento
                                    Dim xFabricacion As Date, xCaducidad As Date, xPedimento As Date
                                    ' Code 25 sends the lot, dates and customs data, without a
                                    ' series.
                                    xFabricacion = OdbConnection.lstCapas(J).sFechaFabricacion
                                    xCaducidad = OdbConnection.lstCapas(J).sFechaCaducidad
                                    xPedimento = OdbConnection.lstCapas(J).sFechaPedimento
                                    M1.aNumeroLote = OdbConnection.lstCapas(J).sNumeroLote
                                    M1.aFechaFabricacion = xFabricacion.ToString("MM/dd/yyyy")
                                    M1.aFechaCaducidad = xCaducidad.ToString("MM/dd/yyyy")
                                    M1.aPedimento = OdbConnection.lstCapas(J).sPedimento
                                    M1.aFechaPedimento = xPedimento.ToString("MM/dd/yyyy")
                                    M1.aAgencia = OdbConnection.lstCapas(J).sAduana
                                    M1.aUnidades = unidadesCapa
                                End If

                                ' The existing layer id, used only when a non-AdminPAQ movement
                                ' that is not an input draws from a known layer.
                                Dim IdCapas As Integer = OdbConnection.lstCapas(J).iIdCapas
                                'buscar si ya tiene el idcapas
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    If OdbConnection.lstCapas(J).iPartida = False Then 'primer movto
                                        lngError = SDK_ADMW.fAltaMovimientoSeriesCapas(IdMovimiento, M1)
                                    Else
                                        If churr = OdbConnection.lstCapas(J).iPartida Then
                                            lngError = SDK_ADMW.fAltaMovimientoSeriesCapas(IdMovimiento, M1)
                                        End If
                                    End If
                                ElseIf OdbConnection.tipoMovimiento = "Entrada" Then
                                    If OdbConnection.lstCapas(J).iPartida = 0 Then
                                        lngError = SDK_ADMW.fAltaMovimientoSeriesCapas(IdMovimiento, M1)
                                    Else
                                        If OdbConnection.lstCapas(J).iPartida = churr Then
                                            lngError = SDK_ADMW.fAltaMovimientoSeriesCapas(IdMovimiento, M1)
                                        End If
                                    End If
                                Else
                                    If OdbConnection.lstCapas(J).iPartida = 0 Then
                                        lngError = SDK_ADMW.fAltaMovimientoIdSeriesCapas(IdCapas, IdMovimiento, M1)
                                    Else
                                        If OdbConnection.lstCapas(J).iPartida = churr Then
                                            lngError = SDK_ADMW.fAltaMovimientoIdSeriesCapas(IdCapas, IdMovimiento, M1)
                                        End If
                                    End If
                                End If
                                ' On AdminPAQ, error 57 is followed by finding, editing and saving
                                ' the movement, and lngError then holds the save's result.
                                If lngError = 57 Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        lngError = SDK_ADMW.fBuscarIdMovimiento(IdMovimiento)
                                        lngError = SDK_ADMW.fEditarMovimiento()
                                        lngError = SDK_ADMW.fGuardaMovimiento()
                                    End If
                                End If
                            End If
                            ' Runs for every layer still without an id, matched or not. It takes
                            ' the highest CIDCAPA (CIDSERIE for code 4) and stores it in the
                            ' shared list, so later rows and calls can pass it as IdCapas.
                            If OdbConnection.lstCapas(J).iIdCapas = 0 Then
                                Dim reh As String
                                If tipoCon <> "4" Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        reh = iclsDevuelveDts.DevuelveValor("top 1 cidcapa",
                    "MGW10025", "order by CIDCAPA desc", "S").Trim
                                    Else
                                        reh = iclsDevuelveDts.DevuelveValor("top 1 CIDCAPA",
                    "admCapasProducto", "order by CIDCAPA desc", "S").Trim
                                    End If
                                Else
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        reh = iclsDevuelveDts.DevuelveValor("top 1 CIDSERIE",
                    "MGW10032", "order by CIDSERIE desc", "S").Trim
                                    Else
                                        reh = iclsDevuelveDts.DevuelveValor("top 1 CIDSERIE",
                    "admNumerosSerie", "order by CIDSERIE desc", "S").Trim
                                    End If
                                End If
                                If reh <> "NULL" Then
                                    OdbConnection.lstCapas(J).iIdCapas = CInt(reh)
                                End If
                            End If
                            ' For code 17 the layer loop ends once the layer tied to this row has
                            ' been handled.
                            If OdbConnection.lstCapas(J).iPartida <> 0 Then
                                If tipoCon = "17" Then
                                    If OdbConnection.lstCapas(J).iPartida = churr Then
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If

                    ' Cost-tracking rows are written only for grids that have an "Orden" column.
                    ' With fewer than 3 columns, the SUBGRUPO branch runs instead.
                    If DgvMovimiento.Columns.Contains("Orden") Then
                    If DgvMovimiento.ColumnCount >= 3 Then
                        Dim exi As Integer
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' exi is the child product id in subproducto for the row's product
                            ' under the parent id taken from the grid. The two systems read
                            ' different grid columns for product and parent, and when nothing is
                            ' found the value in "Codigo2Auto" is used.
                            exi = iclsDevuelveDts.DevuelveValor("idprodhijo", "subproducto SP inner join mgw10005 M05 on SP.idprodhijo=M05.CIDPRODU01", " where CCODIGOP01='" & TextoSql(DgvMovimiento.Rows.Item(i).Cells("codigo").Value) & "' and idprodpadr=" & DgvMovimiento.Rows.Item(i).Cells("Column1").Value, "I")
                        Else
                            exi = iclsDevuelveDts.DevuelveValor("idprodhijo", "subproducto SP inner join admProductos M05 on SP.idprodhijo=M05.CIDPRODUCTO", "where CCODIGOPRODUCTO='" & TextoSql(DgvMovimiento.Rows.Item(i).Cells("CodigoAuto").Value) & "' and idprodpadr=" & DgvMovimiento.Rows.Item(i).Cells("idprodu01").Value, "I")
                        End If
                        If exi = 0 Then
                            exi = DgvMovimiento.Rows.Item(i).Cells("Codigo2Auto").Value
                        End If
                        ' One "MN" row per movement, with the grid cost, the child product, the
                        ' quantity and the document data.
                        iClsManttoTablas.operacion("INSERT INTO tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,tipo)values('" & TextoSql(DgvMovimiento.Rows.Item(i).Cells("Orden").Value) & "'," & sopas & "," & exi & "," & IdDocumento & "," & aunidades & "," & IdMovimiento & ",'" & TextoSql(fecha) & "','" & TextoSql(CodConcepto) & "','MN')")
                        ' When "columna16" has text, the fourth "_"-separated part of "Seccion" is
                        ' a raw-material cost. An "MP" cost row is added, and cost times units
                        ' goes to the movement's extra amount 4. Example: "x_y_z_2.5" with 10
                        ' units writes 25.
                        If DgvMovimiento.Rows.Item(i).Cells("columna16").Value <> "" Then
                            Dim SeccionComponentes As String
                            SeccionComponentes = DgvMovimiento.Rows.Item(i).Cells("Seccion").Value.ToString
                            Dim sC() As String
                            sC = SeccionComponentes.Split("_")
                            iClsManttoTablas.operacion("INSERT INTO tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,tipo)values('" & TextoSql(DgvMovimiento.Rows.Item(i).Cells("Orden").Value) & "'," & sC(3) & ",0," & IdDocumento & "," & aunidades & "," & IdMovimiento & ",'" & TextoSql(fecha) & "','" & TextoSql(CodConcepto) & "','MP')")
                            Dim Costmp As Double
                            Costmp = CDbl(sC(3)) * aunidades
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                iClsManttoTablas.operacion("UPDATE MGW10010 SET cimporte04=" & Costmp & " WHERE cidmovim01=" & (IdMovimiento))
                            Else
                                iClsManttoTablas.operacion("UPDATE admmovimientos SET cimporteextra4=" & Costmp & " WHERE cidmovimiento=" & (IdMovimiento))
                            End If
                        End If

                        ' Each "S"-separated part of "Columna13" holds a code, a colon, six more
                        ' characters, the product id, a dash and a cost. Its first five
                        ' characters, prefixed with "S", become the type. Example:
                        ' "00001:ABCDEF17-3.5" gives type "S00001", product 17 and cost 3.5.
                        If DgvMovimiento.Rows.Item(i).Cells("Columna13").Value <> "" Then
                            Dim SeccionComponentes As String
                            SeccionComponentes = DgvMovimiento.Rows.Item(i).Cells("Columna13").Value.ToString
                            Dim pr() As String
                            pr = SeccionComponentes.Split("S")
                            For p As Integer = 0 To pr.Length - 1
                                Dim lk As String
                                lk = pr(p)
                                Dim sc() As String
                                sc = lk.Split("-")
                                Dim serieMov As String = "S" & sc(0).Substring(0, 5)
                                Dim secundc As String = sc(0).Substring(sc(0).IndexOf(":") + 7)
                                iClsManttoTablas.operacion("INSERT INTO tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,tipo)values('" & TextoSql(DgvMovimiento.Rows.Item(i).Cells("Column3").Value) & "'," & sc(1) & "," & secundc & "," & IdDocumento & "," & aunidades & "," & IdMovimiento & ",'" & TextoSql(fecha) & "','" & TextoSql(CodConcepto) & "','" & TextoSql(serieMov) & "')")
                            Next
                        End If
                    Else
                        Dim subGrupo As String = Nothing
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' The SUBGRUPO of the planning row given by identif is written to the
                            ' movement's extra amount 4.
                            subGrupo = iclsDevuelveDts.DevuelveValor("SUBGRUPO", "planea_produccion", "WHERE Ident=" & identif, "I")
                            iClsManttoTablas.operacion("UPDATE MGW10010 SET cimporte04=" & subGrupo & " WHERE cidmovim01=" & IdMovimiento)
                        Else
                            subGrupo = iclsDevuelveDts.DevuelveValor("SUBGRUPO", "planea_produccion", "WHERE Ident=" & identif, "I")
                            iClsManttoTablas.operacion("UPDATE admmovimientos SET cimporteextra4=" & subGrupo & " WHERE cidmovimiento=" & IdMovimiento)
                        End If
                    End If

                    ' The link between planning row and movement is inserted only if it does not
                    ' exist yet.
                    If iclsDevuelveDts.DevuelveValor("id", "tblplaneamov", "where idplanea=" & DgvMovimiento.Rows.Item(i).Cells("Codigo").Value & " and idmovim=" & IdMovimiento, "I") = 0 Then
                        iClsManttoTablas.operacion("INSERT INTO tblplaneamov(idmovim,idplanea) values(" & IdMovimiento & "," & DgvMovimiento.Rows.Item(i).Cells("Codigo").Value & ")")
                    End If
                    End If

                    ' Returns also get a "DV" cost row. On AdminPAQ with a planning section above
                    ' 2, the cost is the latest last-cost entry for warehouse 0 dated on or before
                    ' today. Otherwise it is the movement's captured cost.
                    If ponFolio = 0 Then
                        If Trim(DgvMovimiento.Rows.Item(i).Cells("Column4").Value) = "DEV" Then
                            Dim costoDev As Double
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                If iclsDevuelveDts.DevuelveValor("seccion", "planea_produccion INNER JOIN mgw10005 ON planea_produccion.idprodu01 = mgw10005.cidprodu01 ", "WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))= '" & TextoSql(prodProp) & "' and ccodigop01 ='" & TextoSql(codProd) & "'", "I") > 2 Then
                                    Dim fechaHoy As DateTime = Now
                                    ' The format builds a FoxPro strict date literal of the form
                                    ' {^…} for the date comparison.
                                    costoDev = iclsDevuelveDts.DevuelveValor("cultimoc01", "mgw10017 INNER JOIN mgw10005 ON mgw10017.cidprodu01 = mgw10005.cidprodu01 ", " WHERE ccodigop01 = '" & TextoSql(codProd) & "'  AND cidalmacen=0 AND cfechaco01<=" & fechaHoy.ToString("{^yyyy/MM/dd}") & " order BY cfechaco01 desc ", "S")
                                Else
                                    costoDev = iclsDevuelveDts.DevuelveValor("ccostoca01", "mgw10010", "WHERE cidmovim01=" & IdMovimiento, "S")
                                End If
                            Else
                                costoDev = iclsDevuelveDts.DevuelveValor("ccostocapturado", "admmovimientos", "where cidmovimiento=" & IdMovimiento, "S")
                            End If
                            ' The order column is used when the grid has "Orden"; otherwise
                            ' prodProp is used.
                            iClsManttoTablas.operacion("INSERT INTO tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,tipo)values('" & TextoSql(If(DgvMovimiento.Columns.Contains("Orden"), DgvMovimiento.Rows.Item(i).Cells("Orden").Value, prodProp)) & "'," & costoDev & ",0," & IdDocumento & "," & aunidades & "," & IdMovimiento & ",'" & TextoSql(fecha) & "','" & TextoSql(CodConcepto) & "','DV')")
                        End If
                    End If
                    ' Stored only after all posting for the row is done, so idMovimientos keeps 0
                    ' for any row not reached.
                    idMovimientos(i) = IdMovimiento
                    ' An error left by layer posting does not stop the loop, because the next
                    ' row's fAltaMovimiento replaces lngError. When sTransac contains "%", the SDK
                    ' message for the error is appended to it along with the product code.
                    If lngError <> 0 Then
                        If OdbConnection.sTransac.Contains("%") Then
                            ' fError is given a 512-character buffer pre-filled with Chr(0),
                            ' together with that length.
                            Dim sMensaje As New VB6.FixedLengthString(512)
                            sMensaje.Value = New String(ControlChars.NullChar, 512)
                            SDK_ADMW.fError(lngError, sMensaje.Value, 512)
                            Dim sLinea As String = "El Código de Producto: " & codProd & " " & sMensaje.Value & vbCr
                            OdbConnection.sTransac &= sLinea
                        End If
                    End If
                Next

                ' A positive error shows a message and returns 1 only when nothing has been logged
                ' to sTransac. With a log the result stays 0 and nothing further is done. Zero or
                ' negative errors go on to the completion branch.
                If lngError > 0 Then

                    If OdbConnection.sTransac = "" Then
                        MensajeError(lngError)

                        f_Termina(-2)
                        documentoAltonivel = 1
                    End If
                Else
                    Dim tipoDocu As String
                    Dim fechaNom As DateTime
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        tipoDocu = iclsDevuelveDts.DevuelveValor("Cidconce01", "mgw10006", "WHERE Ccodigoc01='" & TextoSql(CodConcepto) & "'", "S").Trim
                    Else
                        tipoDocu = iclsDevuelveDts.DevuelveValor("CIDCONCEPTODOCUMENTO", "admConceptos", "WHERE CCODIGOCONCEPTO='" & TextoSql(CodConcepto) & "'", "S").Trim
                    End If

                    ' Swaps the first two fields, so "AA/BB/CCCC" becomes "BB/AA/CCCC" before
                    ' CDate, which reads it with the current culture.
                    fecha = Mid(fecha, 4, 2) & "/" & Mid(fecha, 1, 2) & "/" & Mid(fecha, 7)
                    fechaNom = CDate(fecha)

                    documentoAltonivel = 0
                    Dim usuario As String
                    usuario = FrmPrincipal.SNomusuario
                    Dim xr As Integer
                    ' Second pass over the created movements, in grid order, to patch fields that
                    ' the SDK structure did not carry.
                    For xr = 0 To idMovimientos.Length - 1
                        ' Transfers store the key text from "Column6" in extra text 1 and move the
                        ' row to the warehouse id in "Column7". The return flag marks the
                        ' reference "DV": value 1 on AdminPAQ, 2 otherwise.
                        If traspaso = 1 Then
                            Dim mSor As String = DgvMovimiento.Rows.Item(xr).Cells("Column7").Value
                            Dim llavealm As String 'es la propiedad de la llave almacen
                            llavealm = Trim(DgvMovimiento.Rows.Item(xr).Cells("Column6").Value)
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                iClsManttoTablas.operacion("UPDATE Mgw10010 SET Ctextoex01='" & TextoSql(llavealm) & "',Cidalmacen=" & mSor & ",Cimporte02=" & dt & " WHERE Cidmovim01=" & idMovimientos(xr))
                                If OdbConnection.bDevolucion = 1 Then
                                    iClsManttoTablas.operacion("UPDATE Mgw10010 SET creferen01='DV' WHERE Cidmovim01=" & idMovimientos(xr))
                                End If
                            Else
                                iClsManttoTablas.operacion("UPDATE admMovimientos SET CTEXTOEXTRA1='" & TextoSql(llavealm) & "',CIDALMACEN=" & mSor & ",CIMPORTEEXTRA2=" & dt & " WHERE CIDMOVIMIENTO=" & idMovimientos(xr))
                                If OdbConnection.bDevolucion = 2 Then
                                    iClsManttoTablas.operacion("UPDATE admMovimientos SET CREFERENCIA='DV' WHERE CIDMOVIMIENTO=" & idMovimientos(xr))
                                End If
                            End If
                        Else
                            Dim AlmacenT As String, at As String
                            ' With MovAlmacen = 1, extra text 1 takes the warehouse from "Column5"
                            ' (or "Column5Auto"). Extra text 2 takes "Column4" when ponFolio is 1,
                            ' or "0-" plus "lote2" for returns: lote2 "L7" gives "0-L7".
                            If MovAlmacen = 1 Then
                                AlmacenT = Trim(DgvMovimiento.Rows.Item(xr).Cells(If(bBanAuto = 0, "Column5", "Column5Auto")).Value)
                                If ponFolio = 1 Then
                                    at = Trim(DgvMovimiento.Rows.Item(xr).Cells("Column4").Value)
                                ElseIf Trim(DgvMovimiento.Rows.Item(xr).Cells("Column4").Value) = "DEV" Then
                                    at = "0-" & Trim(DgvMovimiento.Rows.Item(xr).Cells("lote2").Value)
                                End If
                            Else
                                AlmacenT = ""
                                at = ""
                            End If
                            ' Extra amount 2 is set to 0 in this branch.
                            dt = 0
                            Dim st As String
                            ' With sSerie = 1 the series column goes, as numeric text, into extra
                            ' amount 3; otherwise 0 is written.
                            If sSerie = 1 Then
                                st = Trim(DgvMovimiento.Rows.Item(xr).Cells(If(bBanAuto = 0, "cseries", "CseriesAuto")).Value)
                            Else
                                st = 0
                            End If
                            ' Cut to 20 characters before it goes into extra text 3. The cut
                            ' happens once, and the shortened name is reused for later rows.
                            If usuario.Length > 20 Then
                                usuario = usuario.Substring(0, 20).Trim
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' If the last grid column holds "DEV", the observation comes from
                                ' the column before it; otherwise it comes from the last column.
                                If DgvMovimiento.Rows.Item(xr).Cells(DgvMovimiento.ColumnCount - 1).Value = "DEV" Then
                                    iClsManttoTablas.operacion("UPDATE Mgw10010 SET Ctextoex01='" & TextoSql(AlmacenT) & "',Cimporte02=" & dt & ",Ctextoex03='" & TextoSql(usuario) & "',Ctextoex02='" & TextoSql(at) & "',Cimporte03=" & st & ",cobserva01='" & TextoSql(DgvMovimiento.Rows.Item(xr).Cells(DgvMovimiento.ColumnCount - 2).Value) & "' WHERE Cidmovim01=" & idMovimientos(xr))
                                Else
                                    iClsManttoTablas.operacion("UPDATE Mgw10010 SET Ctextoex01='" & TextoSql(AlmacenT) & "',Cimporte02=" & dt & ",Ctextoex03='" & TextoSql(usuario) & "',Ctextoex02='" & TextoSql(at) & "',Cimporte03=" & st & ",cobserva01='" & TextoSql(DgvMovimiento.Rows.Item(xr).Cells(DgvMovimiento.ColumnCount - 1).Value) & "' WHERE Cidmovim01=" & idMovimientos(xr))
                                End If
                            Else
                                If DgvMovimiento.Rows.Item(xr).Cells(DgvMovimiento.ColumnCount - 1).Value = "DEV" Then
                                    iClsManttoTablas.operacion("UPDATE admMovimientos SET CTEXTOEXTRA1='" & TextoSql(AlmacenT) & "',CIMPORTEEXTRA2=" & dt & ",CTEXTOEXTRA3='" & TextoSql(usuario) & "',CTEXTOEXTRA2='" & TextoSql(at) & "',CIMPORTEEXTRA3=" & st & ",COBSERVAMOV='" & TextoSql(DgvMovimiento.Rows.Item(xr).Cells(DgvMovimiento.ColumnCount - 2).Value) & "' WHERE CIDMOVIMIENTO=" & idMovimientos(xr))
                                Else
                                    iClsManttoTablas.operacion("UPDATE admMovimientos SET CTEXTOEXTRA1='" & TextoSql(AlmacenT) & "',CIMPORTEEXTRA2=" & dt & ",CTEXTOEXTRA3='" & TextoSql(usuario) & "',CTEXTOEXTRA2='" & TextoSql(at) & "',CIMPORTEEXTRA3=" & st & ",COBSERVAMOV='" & TextoSql(DgvMovimiento.Rows.Item(xr).Cells(DgvMovimiento.ColumnCount - 1).Value) & "' WHERE CIDMOVIMIENTO=" & idMovimientos(xr))
                                End If
                            End If


                            Dim tipDoct As String 'variable que obtendra el tipo del cocepto 
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                tipDoct = iclsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10006", "WHERE Ccodigoc01='" & TextoSql(CodConcepto.Trim) & "'", "S")
                            Else
                                tipDoct = iclsDevuelveDts.DevuelveValor("CIDDOCUMENTODE", "admConceptos", "WHERE CCODIGOCONCEPTO='" & TextoSql(CodConcepto.Trim) & "'", "S")
                            End If

                            ' Compared as the untrimmed text "3"; for that document model the
                            ' movement's warehouse is set to id 2.
                            If tipDoct = "3" Then
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    iClsManttoTablas.operacion("UPDATE Mgw10010 SET Cidalmacen=" & "2" & " WHERE Cidmovim01=" & (idMovimientos(xr)))
                                Else
                                    iClsManttoTablas.operacion("UPDATE admMovimientos SET CIDALMACEN=" & "2" & " WHERE CIDALMACEN=" & (idMovimientos(xr)))
                                End If
                            End If
                        End If

                        ' For movements created from another document, the row is linked to the
                        ' source movement in "DocExt", and its quantity and the tax percentage
                        ' from the parameters table are stored. The pending units of the source
                        ' movement, and then of its document, are reduced by the row quantity.
                        If transDocto = 1 Then
                            Dim unidTransDocto As Double = 0.0 'variable del impuesto 
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                unidTransDocto = iclsDevuelveDts.DevuelveValor("Cimpuesto1", "mgw10000", "", "S").Trim
                            Else
                                unidTransDocto = iclsDevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S").Trim
                            End If


                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                If bBanAuto = 0 Then
                                    iClsManttoTablas.operacion("UPDATE Mgw10010 SET Cidmovto02=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value & ",Cunidade05=" & DgvMovimiento.Rows.Item(xr).Cells("cant").Value & ",Cporcent01=" & unidTransDocto & " WHERE Cidmovim01=" & idMovimientos(xr))
                                Else
                                    iClsManttoTablas.operacion("UPDATE Mgw10010 SET Cidmovto02=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value & ",Cunidade05=" & DgvMovimiento.Rows.Item(xr).Cells("CantAut").Value & ",Cporcent01=" & unidTransDocto & " WHERE Cidmovim01=" & idMovimientos(xr))
                                End If
                            Else
                                If bBanAuto = 0 Then
                                    iClsManttoTablas.operacion("UPDATE admMovimientos SET CIDDOCUMENTODE=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value & ",CUNIDADESORIGEN=" & DgvMovimiento.Rows.Item(xr).Cells("cant").Value & ",CPORCENTAJEIMPUESTO1=" & unidTransDocto & " WHERE CIDMOVIMIENTO=" & idMovimientos(xr))
                                Else
                                    iClsManttoTablas.operacion("UPDATE admMovimientos SET CIDDOCUMENTODE=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value & ",CUNIDADESORIGEN=" & DgvMovimiento.Rows.Item(xr).Cells("CantAuto").Value & ",CPORCENTAJEIMPUESTO1=" & unidTransDocto & " WHERE CIDMOVIMIENTO=" & idMovimientos(xr))
                                End If
                            End If

                            Dim unidTransMovi As Double = 0.0 'variable para obtener la unidad a validar 
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                unidTransMovi = iclsDevuelveDts.DevuelveValor("Cunidade03", "Mgw10010", " WHERE Cidmovim01=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value, "S")
                            Else
                                unidTransMovi = iclsDevuelveDts.DevuelveValor("CUNIDADESPENDIENTES", "admMovimientos", " WHERE CIDMOVIMIENTO=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value, "S")
                            End If

                            ' Example: 10 pending units on the source movement and a row quantity
                            ' of 4 leave 6.
                            If bBanAuto = 0 Then
                                unidTransMovi -= DgvMovimiento.Rows.Item(xr).Cells("cant").Value 'descontando las unidades pendientes
                            Else
                                unidTransMovi -= DgvMovimiento.Rows.Item(xr).Cells("CantAnt").Value 'descontando las unidades pendientes
                            End If


                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                iClsManttoTablas.operacion("UPDATE Mgw10010 SET Cunidade03=" & unidTransMovi & " WHERE Cidmovim01=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value)
                            Else
                                iClsManttoTablas.operacion("UPDATE admmovimientos SET CUNIDADESPENDIENTES=" & unidTransMovi & " WHERE CIDMOVIMIENTO=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value)
                            End If

                            ' The source movement's document id; that document's pending units are
                            ' reduced next in the same way.
                            Dim RELACIONX As String 'variable que sera acutalizada 
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                RELACIONX = iclsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10010", "WHERE Cidmovim01=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value, "S").ToString
                            Else
                                RELACIONX = iclsDevuelveDts.DevuelveValor("CIDDOCUMENTO", "admMovimientos", "WHERE CIDMOVIMIENTO=" & DgvMovimiento.Rows.Item(xr).Cells("DocExt").Value, "S").ToString
                            End If
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                unidTransMovi = iclsDevuelveDts.DevuelveValor("Cunidade01", "Mgw10008", " WHERE Ciddocum01=" & RELACIONX, "S")
                            Else
                                unidTransMovi = iclsDevuelveDts.DevuelveValor("CUNIDADESPENDIENTES", "admDocumentos", " WHERE CIDDOCUMENTO=" & RELACIONX, "S")
                            End If

                            If bBanAuto = 0 Then
                                unidTransMovi -= DgvMovimiento.Rows.Item(xr).Cells("cant").Value 'descontando las unidades pendientes
                            Else
                                unidTransMovi -= DgvMovimiento.Rows.Item(xr).Cells("CantAuto").Value 'descontando las unidades pendientes
                            End If

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                iClsManttoTablas.operacion("UPDATE Mgw10008 SET Cunidade01=" & unidTransMovi & " WHERE Ciddocum01=" & RELACIONX)
                            Else
                                iClsManttoTablas.operacion("UPDATE admDocumentos SET CUNIDADESPENDIENTES=" & unidTransMovi & " WHERE CIDDOCUMENTO=" & RELACIONX)
                            End If
                        End If
                    Next

                    ' Observations are stored on the header, with single quotes doubled.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        iClsManttoTablas.operacion("UPDATE mgw10008 SET cobserva01='" & Replace(sObserv, "'", "''") & "' WHERE ciddocum01=" & IdDocumento)
                    Else
                        iClsManttoTablas.operacion("UPDATE admDocumentos SET COBSERVACIONES='" & Replace(sObserv, "'", "''") & "' WHERE CIDDOCUMENTO=" & IdDocumento)
                    End If

                    ' Only AdminPAQ affects the document here, through Afecta with the key built
                    ' at the start.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        Call Afecta(aDLlave)
                    End If

                    ' The success message (only with ponFolio = 0) and storing the folio in
                    ' OdbConnection.sFolio both depend on sFolio still being "0".
                    If OdbConnection.sFolio = "0" Then
                        If ponFolio = 0 Then
                            MsgBox("El documento con folio " & folio & " se guardó correctamente")
                        End If
                        OdbConnection.sFolio = folio
                    End If


                    ' A non-zero iUltimoIdent sets Edotrans to 1 for that transacciodocto row.
                    If iUltimoIdent <> 0 Then
                        iClsManttoTablas.operacion("UPDATE transacciodocto SET Edotrans=1 WHERE iddocto=" & iUltimoIdent)
                    End If

                End If
            Else
                ' When the header fails, the SDK code is reported, f_Termina(0) is called and the
                ' code is returned.
                MensajeError(lngError)
                f_Termina(0)
                documentoAltonivel = lngError
            End If
        Catch ex As Exception
            ' Any exception returns 1 and shows its message. Nothing already created through the
            ' SDK or by SQL is undone here.
            documentoAltonivel = 1
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Converts any value to text (Nothing and DBNull give "") and doubles single quotes for SQL
    ''' literals: "D'X" becomes "D''X".
    ''' </summary>
    Private Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function
#End Region
End Class
