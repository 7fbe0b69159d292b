' Helpers for an SDK: padding text into fixed-width, Chr(0)-terminated buffers, opening and
' closing a company, adding addresses, creating production documents and computing the next folio.
' altaClienteDir runs each field through f_RellenaConBlancos, copies the buffers into a
' tDireccion, calls fAltaDireccion and then updates the new address row by SQL. iniciaSDK opens
' the company, choosing its path by the system type, and terminaSDK closes it. CrearDoctoPRO fills
' Documento and Movimiento from arguments and grid rows, adds them to DataDocto and DataMovto,
' sends both to SDK_PRO and logs the returned id. obtenFolio reads the stored folio from one of
' two tables, picked by system type, and adds one.
Imports System.Collections.Generic

Partial Public Class ClsFuncionesSDK

#Region "Declarar Variables y Objetos"


#End Region


#Region "Funciones Auxiliares SDK"

    ''' <summary>
    ''' Pads to aTamanio - 1 characters plus a closing Chr(0), so the result is exactly aTamanio
    ''' long. Example: "ABC" with 10 gives "ABC", six spaces and Chr(0). ByRef, so the caller's
    ''' variable is overwritten too. If the trimmed text has aTamanio or more characters it is cut
    ''' to aTamanio - 1 characters first.
    ''' </summary>
    Public Function f_RellenaConBlancos(ByRef aCadena As String, ByRef aTamanio As Int16) As String

        '** Rellena la cadena con espacios para poder 
        '   grabar la llave en disco
        Dim aEspacios As String
        Dim FaltanEspacios As Integer

        aEspacios = Space(aTamanio)

        ' Cutting to aTamanio - 1 leaves one place for the closing Chr(0). If the cut ends on a
        ' space, the Trim calls below drop it and the padding grows to match, so the length stays
        ' aTamanio.
        aCadena = Strings.Left(Trim(aCadena), aTamanio - 1)

        ' The gap is measured on the trimmed text, so leading and trailing blanks in the input
        ' never count toward the width.
        FaltanEspacios = aTamanio - Len(Trim(aCadena)) - 1

        aCadena = Trim(aCadena) & Strings.Left(aEspacios, FaltanEspacios) & ControlChars.NullChar

        f_RellenaConBlancos = aCadena

    End Function

    ''' <summary>
    ''' Every Chr(0) becomes a space before the trim, so text after an embedded null is kept: "AB"
    ''' &amp; Chr(0) &amp; "C" gives "AB C".
    ''' </summary>
    Public Function f_QuitaCaracterNulo(ByRef aCadena As String) As String

        Dim aNueva As String

        aNueva = Replace(aCadena, ControlChars.NullChar, " ")

        f_QuitaCaracterNulo = Trim(aNueva)

    End Function

    ''' <summary>
    ''' Unlike f_QuitaCaracterNulo, this cuts at the first Chr(0) and drops everything after it:
    ''' "AB" &amp; Chr(0) &amp; "C" gives "AB".
    ''' </summary>
    Public Function fEliminaEspaciosNulos(ByVal pCadena As String) As String

        Dim Caracter As Integer
        Dim Cadena As String

        Cadena = Trim(pCadena)

        ' InStr is 1-based and returns 0 when there is no Chr(0), which leaves the trimmed text as
        ' it is.
        Caracter = InStr(Cadena, ControlChars.NullChar)

        If Caracter > 0 Then
            ' A Chr(0) in the first position gives an empty result.
            Cadena = Mid(Cadena, 1, Caracter - 1)
        End If

        fEliminaEspaciosNulos = Trim(Cadena)

    End Function

    ''' <summary>
    ''' Same width rule as f_RellenaConBlancos, but nothing is trimmed, so leading and trailing
    ''' blanks count. For example, "ABC " with 6 becomes "ABC ", one more space and Chr(0). The
    ''' result only reaches the caller through the ByRef argument.
    ''' </summary>
    Public Sub fRellenaConBlancos(ByRef aCadena As String, ByVal aTamanio As Integer)

        Dim aEspacios As String

        ' aTamanio must be at least 1. For 0, Strings.Left gets a length of -1 and raises an
        ' ArgumentException.
        If Len(aCadena) >= aTamanio Then
            aCadena = Strings.Left(aCadena, aTamanio - 1)
        End If

        aEspacios = Space(aTamanio)

        aCadena = aCadena & Strings.Left(aEspacios, aTamanio - Len(aCadena) - 1) & ControlChars.NullChar

    End Sub

    ''' <summary>
    ''' A positive return from fAfectaDocto is treated as an error code and passed to MensajeError.
    ''' Only when fAfectaDocto succeeds is fDocumentoImpreso called. Only when that call returns a
    ''' positive code is the document edited, given the two text values and saved. Each later return
    ''' value overwrites ResultadoSDK without being checked.
    ''' </summary>
    Private Sub Afecta(ByVal LlaveDocto As SDK_ADMW.tLlaveDocto)

        Dim ResultadoSDK As Integer

        ResultadoSDK = SDK_ADMW.fAfectaDocto(LlaveDocto, True)
        If ResultadoSDK > 0 Then
            Funciones_Globales.MensajeError(ResultadoSDK)
        Else
            ResultadoSDK = SDK_ADMW.fDocumentoImpreso(True)
            If ResultadoSDK > 0 Then
                Funciones_Globales.MensajeError(ResultadoSDK)
                ResultadoSDK = SDK_ADMW.fEditarDocumento()
                ResultadoSDK = SDK_ADMW.fSetDatoDocumento("cTextoExtra1", "Prueba")
                ResultadoSDK = SDK_ADMW.fSetDatoDocumento("cObservaMov", "Observaciones")
                ResultadoSDK = SDK_ADMW.fGuardaMovimiento()
            End If
        End If

    End Sub

    Public Sub altaClienteDir(ByRef codCliente As String, ByRef Calle As String, ByRef NumE As String, ByRef NumI As String, ByRef Colonia As String, ByRef CodPos As String, ByRef tel1 As String, ByRef tel2 As String _
                              , ByRef tel3 As String, ByRef tel4 As String, ByRef Email As String, ByRef web As String, ByRef Ciudad As String, ByRef Estado As String, ByRef Pais As String, ByRef idDocto As Integer, ByRef tipoDir As String, ByRef Municipio As String)

        Dim direccion As SDK_ADMW.tDireccion
        ' The ByRef arguments are copied into locals, so the padding below changes only these
        ' copies and not the caller's variables. The codCliente value travels in Calle1 and ends
        ' up in cCodCteProv.
        Dim Calle1 As String = codCliente, Calle2 As String = Calle, NumE1 As String = NumE, NumI1 As String = NumI, Colonia1 As String = Colonia, CodPos1 As String = CodPos, tel1A As String = tel1, tel2A As String = tel2
        Dim tel3A As String = tel3, tel4A As String = tel4, EmailA As String = Email, webA As String = web, CiudadA As String = Ciudad, EstadoA As String = Estado, PaisA As String = Pais
        Dim txtextraA As String = ""

        Dim idDireccion As Long
        Dim ResultadoSDK As Long

        ' Int16 matches the ByRef Int16 size parameter of f_RellenaConBlancos.
        Dim Tamanio As Int16

        '********************************************************************************
        '******** Rellenamos la cadena hasta un tamaño especifico con blancos ***********
        '********************************************************************************

        '*** codCliente *** 
        Tamanio = 30
        ' Each buffer comes back exactly Tamanio characters long, including the final Chr(0). For
        ' example, the 30-wide field holds up to 29 visible characters.
        Calle1 = f_RellenaConBlancos(Calle1, Tamanio)
        '*** Calle *** 
        Tamanio = 50
        Calle2 = f_RellenaConBlancos(Calle2, Tamanio)
        '*** NumE *** 
        Tamanio = 15
        NumE1 = f_RellenaConBlancos(NumE1, Tamanio)
        '*** NumI *** 
        Tamanio = 15
        NumI1 = f_RellenaConBlancos(NumI1, Tamanio)
        '*** Colonia *** 
        Tamanio = 50
        Colonia1 = f_RellenaConBlancos(Colonia1, Tamanio)
        '*** CodigoPostal ***
        Tamanio = 10
        CodPos1 = f_RellenaConBlancos(CodPos1, Tamanio)
        '*** tel1 * **
        Tamanio = 30
        tel1A = f_RellenaConBlancos(tel1A, Tamanio)
        '*** tel2 * **
        Tamanio = 30
        tel2A = f_RellenaConBlancos(tel2A, Tamanio)
        '*** tel3 * **
        Tamanio = 20
        tel3A = f_RellenaConBlancos(tel3A, Tamanio)
        '*** tel4 * **
        Tamanio = 20
        tel4A = f_RellenaConBlancos(tel4A, Tamanio)
        '*** Email *** 
        Tamanio = 50
        EmailA = f_RellenaConBlancos(EmailA, Tamanio)
        'web
        Tamanio = 50
        webA = f_RellenaConBlancos(webA, Tamanio)
        '*** Ciudad *** 
        Tamanio = 30
        CiudadA = f_RellenaConBlancos(CiudadA, Tamanio)
        '*** Estado *** 
        Tamanio = 30
        EstadoA = f_RellenaConBlancos(EstadoA, Tamanio)
        '*** Pais *** 
        Tamanio = 30
        PaisA = f_RellenaConBlancos(PaisA, Tamanio)
        'texto extra 
        Tamanio = 50
        ' txtextraA starts empty, so it becomes 49 spaces followed by Chr(0).
        txtextraA = f_RellenaConBlancos(txtextraA, Tamanio)

        ' ToCharArray copies each padded string into a new array of exactly its padded width.
        With direccion
            .cCodCteProv = Calle1.ToCharArray
            ' The catalog and address types are fixed numbers here. The UPDATE below later
            ' overwrites the address type with tipoDir.
            .cTipoCatalogo = 3
            .cTipoDireccion = 4
            .cNombreCalle = Calle2.ToCharArray
            .cNumeroExterior = NumE1.ToCharArray
            .cNumeroInterior = NumI1.ToCharArray
            .cColonia = Colonia1.ToCharArray
            .cCodigoPostal = CodPos1.ToCharArray
            .cTelefono1 = tel1A.ToCharArray
            .cTelefono2 = tel2A.ToCharArray
            .cTelefono3 = tel3A.ToCharArray
            .cTelefono4 = tel4A.ToCharArray
            .cEmail = EmailA.ToCharArray
            .cDireccionWeb = webA.ToCharArray
            .cCiudad = CiudadA.ToCharArray
            .cEstado = EstadoA.ToCharArray
            .cPais = PaisA.ToCharArray
            .cTextoExtra = txtextraA.ToCharArray
        End With

        ' idDireccion starts at 0. The UPDATE below filters on whatever value it holds after
        ' fAltaDireccion returns.
        idDireccion = 0
        ResultadoSDK = SDK_ADMW.fAltaDireccion(idDireccion, direccion)

        If ResultadoSDK = 0 Then
            ' The address is linked to idDocto only when the SDK reported success and an id was
            ' given. tipoDir is converted to an integer before it goes into the SQL, so it must be
            ' numeric text. The UPDATE
            ' replaces the address type set above with tipoDir.
            If idDocto <> 0 Then
                iClsManttoTablas.operacion("UPDATE Mgw10011 SET Cidcatal01=" & idDocto & ",Ctipocat01=3,Ctipodir01=" & CInt(tipoDir) & ",CMUNICIPIO='" & Replace(Municipio, "'", "''") & "' Where Ciddirec01=" & idDireccion)
            End If
        End If

    End Sub


    ''' <summary>
    ''' For any system type other than the one compared here, the path comes from FrmPrincipal. The
    ''' return value of fAbreEmpresa is not checked.
    ''' </summary>
    Public Sub iniciaSDK()
        Dim strRutaEmpresa As String
        If Not OdbConnection.sTipoSistema = "AdminPAQ" Then
            strRutaEmpresa = FrmPrincipal.PRutaEmpresa
        Else
            strRutaEmpresa = OdbConnection.StrRutaDatos2
        End If
        SDK_ADMW.fAbreEmpresa(strRutaEmpresa)
    End Sub

    Public Sub terminaSDK()

        SDK_ADMW.fCierraEmpresa()

    End Sub


    ''' <summary>
    ''' The quantity column depends on tipo: 10 for "Entrada", 12 for "Salida", 16 for "Pedido".
    ''' "Entrada" and "Salida" carry zero price and total. "Pedido" takes its unit price from column
    ''' 17 and its total from column 7 times column 14. With any other tipo, the quantity, price and
    ''' total are not assigned in that row's pass.
    ''' </summary>
    Public Function CrearDoctoPRO(ByVal ModuleID As Short, ByVal DocumentTypeID As Integer, ByVal DocRecipientID As Integer, ByVal OwnedBusinessEntityID As Integer, ByVal BusinessEntityID As Integer,
                                 ByVal DepotID As Integer, ByVal DepotIDFrom As Integer, ByVal FolioPrefix As String, ByVal Folio As String, ByVal Title As String, ByVal SalesRepContactID As Integer, ByVal DiscountGlobalPerc As Single, ByVal LanguageID As Integer, ByVal CurrencyID As Integer, ByVal Rate As Double, ByVal SubTotal As Double, ByVal Total As Double, ByVal TotalTax As Double _
                                 , ByVal TotalDiscount As Double, ByVal TotalCost As Double, ByVal TotalLetter As String, ByVal Balance As Double, ByVal PaymentTermID As Integer, ByVal StatusDeliveryID As Short, ByVal tipo As String, ByVal DgvMovimiento As System.Windows.Forms.DataGridView) As Object
        Dim idDocto As Integer = 0
        Dim lote As String = Nothing
        'Cargar datos del documento 
        Documento.ModuleID = ModuleID
        Documento.DocumentTypeID = DocumentTypeID
        Documento.DocRecipientID = DocRecipientID
        Documento.OwnedBusinessEntityID = OwnedBusinessEntityID
        Documento.BusinessEntityID = BusinessEntityID
        Documento.DepotID = DepotID
        Documento.DepotIDFrom = DepotIDFrom
        Documento.FolioPrefix = FolioPrefix
        Documento.Folio = Folio
        Documento.Title = Title
        Documento.SalesRepContactID = SalesRepContactID
        Documento.DiscountGlobalPerc = DiscountGlobalPerc
        Documento.LanguageID = LanguageID
        Documento.CurrencyID = CurrencyID
        Documento.Rate = Rate
        Documento.SubTotal = SubTotal
        Documento.Total = Total
        Documento.TotalTax = TotalTax
        Documento.TotalDiscount = TotalDiscount
        Documento.TotalCost = TotalCost
        Documento.TotalLetter = TotalLetter
        Documento.Balance = Balance
        Documento.PaymentTermID = PaymentTermID
        Documento.StatusDeliveryID = StatusDeliveryID
        Documento.CreatedBy = 1
        Documento.MustBeSynchronized = True
        DataDocto.Add(Documento)

        For i = 0 To DgvMovimiento.Rows.Count - 1
            ' Each lookup reads the product key from a different grid column: 1 for the id, 3 for
            ' the name and 4 for the unit. ProductKey itself comes from column 0. Single quotes
            ' are doubled before they go into the SQL text.
            Movimiento.ProductID = iclsDevuelveDts.DevuelveValor("ProductID", "orgProduct", "Where ProductKey = '" & Replace(DgvMovimiento.Item(1, i).Value & "", "'", "''") & "'", "S").Trim
            Movimiento.Description = iclsDevuelveDts.DevuelveValor("ProductName", "orgProduct", "Where ProductKey = '" & Replace(DgvMovimiento.Item(3, i).Value & "", "'", "''") & "'", "S").Trim
            If tipo = "Entrada" Then
                Movimiento.Quantity = DgvMovimiento.Item(10, i).Value
            ElseIf tipo = "Salida" Then
                Movimiento.Quantity = DgvMovimiento.Item(12, i).Value
            ElseIf tipo = "Pedido" Then
                Movimiento.Quantity = DgvMovimiento.Item(16, i).Value
            End If

            Movimiento.TaxTypeID = 0
            Movimiento.TaxPerc = 16
            If tipo = "Entrada" Or tipo = "Salida" Then
                Movimiento.UnitPrice = 0
                Movimiento.Total = 0
            ElseIf tipo = "Pedido" Then
                Movimiento.UnitPrice = DgvMovimiento.Item(17, i).Value
                Movimiento.Total = DgvMovimiento.Item(7, i).Value * DgvMovimiento.Item(14, i).Value
            End If
            If tipo = "Entrada" Then
                ' The cost price is column 5 divided by column 8. For example, 500 and 10 give 50.
                Movimiento.CostPrice = DgvMovimiento.Item(5, i).Value / DgvMovimiento.Item(8, i).Value
            ElseIf tipo = "Salida" Then
            ElseIf tipo = "Pedido" Then
                Movimiento.MustBeDelivered = False
            End If
            Movimiento.ApplyGlobalDiscount = False
            Movimiento.ProductKey = DgvMovimiento.Item(0, i).Value
            Movimiento.DeductiblePerc = 1
            Movimiento.IsBusinessOperation = True
            Movimiento.Unit = iclsDevuelveDts.DevuelveValor("Unit", "orgProduct", "Where ProductKey = '" & Replace(DgvMovimiento.Item(4, i).Value & "", "'", "''") & "'", "S").Trim
            DataMovto.Add(Movimiento)
        Next

        ' For "Entrada" and "Salida" the lot is read from row 0, so an empty grid makes Item(2, 0)
        ' raise an exception. Every other tipo logs the lot as "Pedido".
        If tipo = "Entrada" Or tipo = "Salida" Then
            lote = DgvMovimiento.Item(2, 0).Value.ToString.Trim
        Else
            lote = "Pedido"
        End If

        ' Only an id greater than zero is logged to planea_produccion_documentos, with user 1 and
        ' today's date. In a .NET custom format the "/" separator follows the current culture's
        ' date separator.
        idDocto = SDK_PRO.fAltaDoctoPROParcialTara(DataDocto, DataMovto)
        Dim iClsManttoTablas As ClsManttoTablas
        If idDocto > 0 Then
            iClsManttoTablas = New ClsManttoTablas
            iClsManttoTablas.operacion("Insert into planea_produccion_documentos(lote, idDocumento, tipoDocumento, idUsuario, fecha) values ('" & Replace(lote, "'", "''") & "', " & idDocto & ", " & DocumentTypeID & ", 1, '" & Date.Now.ToString("yyyy/MM/dd") & "')")
        End If


        ' The caller gets the raw SDK result, including a zero or negative value when no document
        ' was created.
        Return idDocto

    End Function

    ''' <summary>
    ''' Worked example: if the stored CNOFOLIO is 120, the function returns 121.
    ''' </summary>
    Public Function obtenFolio(ByVal sCodigoConcepto As String) As Long

        obtenFolio = 0

        ' A ctipofolio of 0 or 1 makes the sum below 3, and the folio is then read from the
        ' document model joined through the concept's document id. Any higher value reads CNOFOLIO
        ' from the concept row itself.
        If CDbl(iclsDevuelveDts.DevuelveValor("ctipofolio + 1", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10006", "admConceptos"), "where " & IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigoc01='", "CCODIGOCONCEPTO='") & Replace(sCodigoConcepto, "'", "''") & "'", "I")) < 3 Then
            obtenFolio = CLng(iclsDevuelveDts.DevuelveValor("M07.CNOFOLIO ", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10006 M06 inner join mgw10007 M07 on M06.ciddocum01=M07.ciddocum01", "admConceptos M06 inner join admDocumentosModelo M07 on M06.CIDDOCUMENTODE=M07.CIDDOCUMENTODE"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CCODIGOC01='", "where CCODIGOCONCEPTO='") & Replace(sCodigoConcepto, "'", "''") & "'", "I"))
        Else
            obtenFolio = CLng(iclsDevuelveDts.DevuelveValor("M06.CNOFOLIO ", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10006 M06", "admConceptos M06"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CCODIGOC01='", "where CCODIGOCONCEPTO='") & Replace(sCodigoConcepto, "'", "''") & "'", "I"))
        End If

        obtenFolio = obtenFolio + 1

    End Function

#End Region

End Class
