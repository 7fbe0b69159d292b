''' <summary>
''' Represents one commercial document, either read from the existing tables or built as a new
''' record through the SDK_ADMW library. The three-argument constructor loads the header and
''' movement rows by concept, folio and series and sets type to 1. The seven-argument constructor
''' fills the Documento structure for a new record and sets type to 0. Details are queued in
''' Movimientos, then grabar takes the next folio, creates the header, saves each movement under the
''' new idDocumento and affects the document. Status codes collect in lError, which getMessage turns
''' into text, and the getters over the loaded tables return data only when type is 1.
''' </summary>
Public Class CLSDocumento

    Dim IClsDevuelveDts As New CLSdevuelveDts
    Dim IClsManttoTablas As New ClsManttoTablas
    Dim iClsFuncionesTK As New ClsFuncionesTK
    Dim iClsFuncionesSDK As New ClsFuncionesSDK

    ''' <summary>
    ''' Last status code read by getMessage: 0 for success, local codes such as 3, 6, 8, 30, 231 or
    ''' 513 set in this class, SDK codes from grabar, Delete and getSiguienteFolio, and -1 after an
    ''' exception in grabar.
    ''' </summary>
    Dim lError As Integer = 0
    Public idDocumento As Integer = 0

    Public lFolio As Double = 0
    Dim lSerie As String = ""
    Dim lFecha As String
    Dim lCodConcepto As String = ""
    Dim idConcepto As String = ""

    Dim Movimientos As New List(Of CLSMovimiento)

    Dim LlaveDocto As SDK_ADMW.tLlaveDocto = New SDK_ADMW.tLlaveDocto
    Dim Documento As SDK_ADMW.tDocumento = New SDK_ADMW.tDocumento
    Dim Movimiento As New CLSMovimiento
    Dim _lAfecta As Integer = 0
    Dim _lSistemaOrigen As Integer = 0
    Dim _lImporteEnc As Double = 0
    Dim enconder As New System.Text.UTF8Encoding

    Dim dttDocumento As New DataTable
    Dim dttDetalles As New DataTable
    ''' <summary>
    ''' 1 when built from an existing document by the three-argument constructor, 0 for a new one;
    ''' grabar and the data getters branch on it.
    ''' </summary>
    Dim type As Integer = 0

    ''' <summary>
    ''' Constructor de instancia
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructor de instancia
    ''' </summary>
    '''<param name="_lCodConcepto">Codigo del concepto</param>
    '''<param name="_lFolio">El folio del documento</param>
    '''<param name="_lSerie">La serie del documento</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _lCodConcepto As String, ByVal _lFolio As Double, ByVal _lSerie As String)
        MyBase.New()

        type = 1
        InitStructures()

        lFolio = _lFolio
        lSerie = _lSerie
        lCodConcepto = _lCodConcepto

        ' A blank result or the text "NULL" from DevuelveValor means the concept code was not
        ' found, which the check below turns into error 8.
        idConcepto = IClsDevuelveDts.DevuelveValor("CIDCONCE01", "MGW10006", "WHERE CCODIGOC01==" & _
                                                   "'" & _lCodConcepto & "'", "S").Trim

        ' Writes the unpadded code and series into the byte buffers that InitStructures allocated,
        ' so the key can locate this document for Delete and deleteAllDetails.
        enconder.GetBytes(lCodConcepto, 0, lCodConcepto.Length, LlaveDocto.aCodConcepto, 0)

        enconder.GetBytes(lSerie, 0, lSerie.Length, LlaveDocto.aSerie, 0)
        LlaveDocto.aFolio = _lFolio

        If idConcepto <> "" And idConcepto <> "NULL" Then

            dttDocumento = IClsDevuelveDts.DevuelveDTS("*", "MGW10008", "WHERE CFOLIO=" & _
                                    _lFolio & _
                                    " AND CIDCONCE01=" & idConcepto & _
                                    " AND CSERIEDO01==" & "'" & _lSerie & "'").Tables(0)

            ' With no matching row, idDocumento stays 0, Movimientos stays empty and lError stays
            ' 0.
            If dttDocumento.Rows.Count > 0 Then

                ' The trimmed text is converted implicitly to the Integer field, so a non-numeric
                ' value would throw here.
                idDocumento = getDataDocument("CIDDOCUM01").Trim
                lFecha = getDataDocument("CFECHA").Trim

                dttDetalles = IClsDevuelveDts.DevuelveDTS("CIDMOVIM01, CIDDOCUM01,CNUMEROM01, CCODIGOP01, CCODIGOA01, CUNIDADES, CREFEREN01, CPRECIO, M10.CFECHAEX01",
                                                          "MGW10010 M10 INNER JOIN MGW10005 M05 ON (M10.CIDPRODU01=M05.CIDPRODU01) INNER JOIN MGW10003 M03 ON (M10.CIDALMACEN=M03.CIDALMACEN)",
                                                          "WHERE CIDDOCUM01=" & idDocumento.ToString & " ORDER BY CIDMOVIM01").Tables(0)

                ' One CLSMovimiento per detail row, in movement-id order, so Movimientos mirrors
                ' the stored lines.
                For Each row As DataRow In dttDetalles.Rows
                    Movimientos.Add(New CLSMovimiento(
                                    row("CIDMOVIM01").ToString, row("CCODIGOA01").ToString,
                                    row("CCODIGOP01").ToString, row("CNUMEROM01").ToString,
                                    row("CPRECIO").ToString, row("CREFEREN01").ToString,
                                    row("CUNIDADES").ToString, row("CFECHAEX01").ToString))
                Next

            Else
                'No hay nada
            End If
        Else
            lError = 8
        End If
    End Sub

    Public Sub New(_lCodConcepto As String, _Fecha As Date, lCodCteProv As String,
                   lMoneda As Integer, lCodAgente As String, lReferencia As String,
                   lTipoCambio As Double)
        MyBase.New()
        Try
            type = 0
            InitStructures()

            ' The date is formatted month first, e.g. 3 July 2024 becomes "07/03/2024", before it
            ' is fitted to a width of 20.
            lFecha = _Fecha.ToString("MM/dd/yyyy")
            lCodConcepto = _lCodConcepto
            lSerie = getSerie(_lCodConcepto)

            ' Each text field goes through f_RellenaConBlancos with a fixed width: 20 for concept,
            ' date and reference, 12 for series, 11 for the customer or supplier code and 5 for
            ' the agent.
            Me.lCodConcepto = Funciones_Globales.f_RellenaConBlancos(Me.lCodConcepto, 20)
            Me.lSerie = Funciones_Globales.f_RellenaConBlancos(Me.lSerie, 12)
            Me.lFecha = Funciones_Globales.f_RellenaConBlancos(lFecha, 20)
            lCodCteProv = Funciones_Globales.f_RellenaConBlancos(lCodCteProv, 11)
            lCodAgente = Funciones_Globales.f_RellenaConBlancos(lCodAgente, 5)
            lReferencia = Funciones_Globales.f_RellenaConBlancos(lReferencia, 20)

            Documento.aTipoCambio = lTipoCambio
            Documento.aImporte = _lImporteEnc
            Documento.aDescuentoDoc1 = 0
            Documento.aDescuentoDoc2 = 0
            Documento.aSistemaOrigen = _lSistemaOrigen
            Documento.aAfecta = _lAfecta
            Documento.aGasto1 = 0
            Documento.aGasto2 = 0
            Documento.aGasto3 = 0
            Documento.aCodConcepto = Me.lCodConcepto : Documento.aSerie = Me.lSerie : Documento.aFecha = Me.lFecha : Documento.aCodigoCteProv = lCodCteProv : Documento.aCodigoAgente = lCodAgente : Documento.aReferencia = lReferencia : Documento.aNumMoneda = lMoneda

            ' Unlike the loading constructor, the key here receives the width-fitted concept and
            ' series.
            enconder.GetBytes(lCodConcepto, 0, lCodConcepto.Length, LlaveDocto.aCodConcepto, 0)
            enconder.GetBytes(lSerie, 0, lSerie.Length, LlaveDocto.aSerie, 0)

            ' Stays 0 until fAltaDocumento fills it inside grabar, and every queued movement is
            ' saved under that value.
            idDocumento = 0

        Catch ex As Exception
            ' After an exception the message is shown and the object keeps whatever fields were
            ' set before the failure.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#Region "Private functions"
    ''' <summary>
    ''' Both constructors with arguments call this before GetBytes, because GetBytes needs the
    ''' target arrays to exist; the parameterless constructor does not call it.
    ''' </summary>
    Private Sub InitStructures()
        LlaveDocto.aCodConcepto = New [Byte](21) {}
        LlaveDocto.aSerie = New [Byte](12) {}
        LlaveDocto.aFolio = 0
        Documento.aAfecta = 0
        Documento.aDescuentoDoc1 = 0
        Documento.aDescuentoDoc2 = 0
        Documento.aFolio = 0
        Documento.aGasto1 = 0
        Documento.aGasto2 = 0
        Documento.aGasto3 = 0
        Documento.aImporte = 0
        Documento.aSistemaOrigen = 0
        Documento.aTipoCambio = 0
    End Sub

#End Region

#Region "Carga de datos"


    Public Sub addDetail(mCodProdSer As String, mCodAlmacen As String, mPrecio As Double, mUnidades As Double, Fecha As String)

        ' The movement number grows by 100 per queued line, e.g. with two lines already queued the
        ' third gets (2 + 1) * 100 = 300. Nothing is saved until grabar.
        Movimiento = New CLSMovimiento(mCodAlmacen, mCodProdSer, (Movimientos.Count + 1) * 100, mPrecio, "Referencia", mUnidades, Fecha)
        Movimientos.Add(Movimiento)
    End Sub

    ''' <summary>
    ''' Saves the movement at once under the current idDocumento, so the document must already
    ''' exist, and returns the new movement id.
    ''' </summary>
    Public Function setNewDetail(mCodProdSer As String, mCodAlmacen As String, mPrecio As Double, mUnidades As Double, Fecha As String) As Integer
        Movimiento = New CLSMovimiento(mCodAlmacen, mCodProdSer, (Movimientos.Count + 1) * 100, mPrecio, "Referencia", mUnidades, Fecha)
        Movimiento.Grabar(idDocumento)
        Movimientos.Add(Movimiento)
        Return Movimiento.idMovimiento
    End Function


    ''' <summary>
    ''' Returns 0 on success, an SDK code on failure, 30 when type is 1, and -1 after an exception;
    ''' the result is also stored in lError.
    ''' </summary>
    Public Function grabar() As Integer

        Try

            grabar = 0

            If type = 0 Then
                ' The folio obtained here is copied into both Documento and LlaveDocto below, so
                ' the header and the later affect call use the same number.
                grabar = SDK_ADMW.fSiguienteFolio(lCodConcepto, lSerie, lFolio)

                ' Only positive codes leave here; a negative code passes on and reaches the final
                ' Else, which reports it and calls f_Termina(0).
                If grabar > 0 Then
                    Funciones_Globales.MensajeError(grabar)
                    Exit Function
                End If

                Documento.aFolio = lFolio
                LlaveDocto.aFolio = lFolio

                If grabar = 0 Then
                    If type = 0 Then
                        grabar = SDK_ADMW.fAltaDocumento(idDocumento, Documento)
                    End If

                    If grabar = 0 Then
                        ' Stops at the first movement that returns a non-zero code, so later
                        ' movements are not attempted and the document is not affected.
                        For Each Movimiento As CLSMovimiento In Movimientos

                            Dim resultado As Integer = 0

                            grabar = Movimiento.Grabar(idDocumento)

                            If grabar <> 0 Then
                                Exit For
                            End If
                        Next
                        If grabar = 0 Then
                            ' Affecting runs only after the header and every movement were saved
                            ' without error.
                            Afecta(LlaveDocto)
                        Else
                            Funciones_Globales.MensajeError(grabar)
                            Funciones_Globales.f_Termina(2)
                        End If
                    Else
                        Funciones_Globales.MensajeError(grabar)
                        Funciones_Globales.f_Termina(0)
                    End If
                Else
                    Funciones_Globales.MensajeError(grabar)
                    Funciones_Globales.f_Termina(0)
                End If
            Else
                ' A loaded document cannot be saved again, so code 30 is returned without any SDK
                ' call.
                grabar = 30
            End If
            lError = grabar
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            grabar = -1
            lError = grabar
        End Try
    End Function
    Private Sub Afecta(ByVal LlaveDocto As SDK_ADMW.tLlaveDocto)
        ' This local variable shadows the class field, so affect failures are reported by message
        ' only and do not change lError or grabar's result.
        Dim lError As Integer = 0

        lError = SDK_ADMW.fAfectaDocto(LlaveDocto, 1)

        If lError <> 0 Then
            Funciones_Globales.MensajeError(lError)
        Else
            ' The printed flag is set only after a successful affect.
            lError = SDK_ADMW.fDocumentoImpreso(0)
        End If


    End Sub

#End Region

#Region "Metodos Generales"
    Public Function getSerie(ByVal CodConcepto As String) As String
        getSerie = ""

        ' Non-AdminPAQ systems read the default series with a parameterised query on admConceptos;
        ' AdminPAQ reads it from MGW10006.
        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            Dim dtSerie As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT CSERIEPOROMISION FROM admConceptos WHERE CCODIGOCONCEPTO=@p0", CodConcepto.Trim)
            getSerie = If(dtSerie.Rows.Count > 0 AndAlso Not IsDBNull(dtSerie.Rows(0)(0)), dtSerie.Rows(0)(0).ToString.Trim, "")
        Else
        getSerie = IClsDevuelveDts.DevuelveValor("CSERIEPO01", "MGW10006", " WHERE CCODIGOC01='" & CodConcepto.Trim & "'", "S")
        End If

        ' The text "NULL" returned for a missing value becomes an empty series.
        If getSerie.Trim = "NULL" Then getSerie = ""
    End Function

    Public Function getDocumentSerie() As String
        getDocumentSerie = ""
        If idDocumento <> 0 Then
            ' One fixed document id always yields an empty series without querying.
            If idDocumento <> 2491 Then
                getDocumentSerie = IClsDevuelveDts.DevuelveValor("cseriedo01", "MGW10008", " WHERE CIDDOCUM01=" & idDocumento.ToString, "S")

                If getDocumentSerie.Trim = "NULL" Then getDocumentSerie = ""
            Else
                getDocumentSerie = ""
            End If
        Else
            getDocumentSerie = ""
        End If
    End Function

    Public Function getSiguienteFolio(ByVal CodConcepto As String) As String
        Dim folio_Actual As Double = 0
        lError = SDK_ADMW.fSiguienteFolio(CodConcepto, getSerie(CodConcepto), folio_Actual)
        ' Str puts a leading space before positive numbers, e.g. 15 becomes " 15", which Trim
        ' removes to give "15".
        getSiguienteFolio = Str(folio_Actual).Trim
    End Function

    Public Function getMovimientos() As List(Of CLSMovimiento)
        ' Returns the live list, not a copy, so caller changes affect what grabar and
        ' deleteAllDetails process.
        Return Movimientos
    End Function
#End Region

    Public Function getDataDocument(campo As String) As String
        Try
            If type = 1 Then
                ' A missing column or an empty table throws and is caught below, giving "".
                getDataDocument = dttDocumento.Rows(0)(campo).ToString
            Else
                getDataDocument = ""
            End If
        Catch ex As Exception
            getDataDocument = ""
        End Try
    End Function

    Public Function getInfoDocument() As DataTable
        If type = 1 Then
            getInfoDocument = dttDocumento
        Else
            getInfoDocument = Nothing
        End If
    End Function

    Public Function getDataDetail(campo As String, idDetalle As String) As String
        getDataDetail = ""
        Try

            If type = 1 Then
                ' If several rows match, the last one wins; with no match the result stays "".
                For Each row As DataRow In dttDetalles.Rows
                    If row("CIDMOVIM01").ToString.Trim = idDetalle.Trim Then
                        getDataDetail = row(campo).ToString
                    End If
                Next
            Else
                ' Returns Nothing rather than "" for a new document, and the Trim below skips it.
                getDataDetail = Nothing
                lError = 513
            End If

        Catch ex As Exception
            getDataDetail = ""
        End Try

        If getDataDetail IsNot Nothing Then getDataDetail = getDataDetail.Trim
    End Function

    Public Function getInfoDetails() As DataTable
        If type = 1 Then
            getInfoDetails = dttDetalles
        Else
            lError = 0
            getInfoDetails = Nothing
        End If
    End Function

    Public Function getLlaveDocumento()
        ' Declared without a return type, so the key is returned as Object.
        getLlaveDocumento = LlaveDocto
    End Function

    ''' <summary>
    ''' Only movements whose Delete failed are kept in the list, and lError holds the code of the
    ''' last such failure.
    ''' </summary>
    Public Sub deleteAllDetails()
        Dim pendientes As New List(Of CLSMovimiento)
        For Each movimiento As CLSMovimiento In Movimientos
            Dim resultado As Integer = movimiento.Delete(LlaveDocto)
            If resultado <> 0 Then
                lError = resultado
                pendientes.Add(movimiento)
            End If
        Next

        Movimientos.Clear()
        Movimientos.AddRange(pendientes)
    End Sub

    Public Function Delete()
        Delete = 0

        ' fBorraDocumento takes no key and runs only when this search returns 0; either call's
        ' code is returned and stored in lError.
        lError = SDK_ADMW.fBuscaDocumento(LlaveDocto)
        Delete = lError
        If Delete = 0 Then
            lError = SDK_ADMW.fBorraDocumento
            Delete = lError
        End If
    End Function

    Public Function getMessage() As String
        Dim mensaje As Integer = lError
        getMessage = ""

        ' The local codes 10, 9, 8 and 7 are checked before the generic positive case, so they
        ' never reach fError; 0 and negative codes give "".
        Select Case mensaje

            Case 10
                getMessage = "No se puede eliminar el documento por que tiene salidas y/o entradas en el Almacén"

            Case 9
                getMessage = "No se puede realizar esta acción con un documento existente"

            Case 8
                getMessage = "No se puede realizar esta acción con un documento que no existe aún"

            Case 7
                getMessage = "No existe el concepto"

            Case Is > 0
                Dim Str1 As New Compatibility.VB6.FixedLengthString(256)

                ' The buffer is pre-filled with null characters before fError writes the SDK text
                ' into it.
                Str1.Value = New String(ControlChars.NullChar, 81)
                SDK_ADMW.fError(mensaje, Str1.Value, 256)

                getMessage = Str1.Value.Trim

        End Select

    End Function

    Public Function isRemovable()
        isRemovable = True
        ' Only concept "2" is checked; any other code returns True without changing lError.
        Select Case lCodConcepto
            Case "2"
                Dim dato2 As String = ""
                dato2 = IClsDevuelveDts.DevuelveValor("SUM(SALIDA_ACT)+ SUM(ENT_PROD)", "planea_produccion ", "WHERE orden=" & lFolio, "S")

                If (dato2.Trim <> "NULL" And dato2.Trim <> "") Then
                    ' The summed text is compared with the number 0, so "0" gives removable with
                    ' code 231, while "5" gives not removable with code 6.
                    If (dato2.Trim = 0) Then
                        isRemovable = True
                        lError = 231
                    Else
                        isRemovable = False
                        lError = 6
                    End If
                Else
                    isRemovable = False
                    lError = 3
                End If

        End Select
    End Function

End Class
