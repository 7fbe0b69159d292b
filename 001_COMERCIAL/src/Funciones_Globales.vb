Module Funciones_Globales
    Public rushSK As New Librerias.semdesh
    Public rush As New Librerias.SL
    Public Const kUsa_Cliente As Short = 1
    Public Const kUsa_Proveedor As Short = 2
    Public Const kUsa_Ninguno As Short = 3
    Public gUsaCteoProv As Short
    Public gPrimeraVuelta As Boolean
    Public gUsaMismoCteProv As Boolean
    Public gRuta As New VB6.FixedLengthString(256)
    Public Const kUsa_Detalle_Motvos As Short = 1
    Public Const kNo_Usa_Detalle_Movtos As Short = 2
    Public gDocumentoDe As New VB6.FixedLengthString(23)

    Public gIdDocto As Integer

    Public Const kUsa_Importe As Short = 1
    Public Const kNoUsa_Importe As Short = 2

    Public gUsaImporte As Boolean
    Public gPrimerMovto As Boolean
    Public gEsTraspaso As Boolean

    ''' <summary>
    ''' Closes the open company first. The SDK session is ended only when the system type is not
    ''' "AdminPAQ"; for "AdminPAQ" it stays started after this call.
    ''' </summary>
    Public Sub CerrarEmpresa()

        SDK_ADMW.fCierraEmpresa()
        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            SDK_ADMW.fTerminaSDK()
        End If
    End Sub

    Public Sub MuestraMensaje(ByRef aMensaje As String, ByRef aEstilo As Short, ByRef aTitulo As String)
        MsgBox(aMensaje, aEstilo, aTitulo)
    End Sub

    Public Sub MensajeError(ByRef aError As Integer)
        Dim lError As New VB6.FixedLengthString(512)
        ' The SDK writes the text for aError into this 512-character buffer and gets 512 as its
        ' size. Whatever part it does not fill is shown in the message box as it is.
        lError.Value = StrDup(511, ControlChars.NullChar)
        SDK_ADMW.fError(aError, lError.Value, 512)
        MsgBox(lError.Value, MsgBoxStyle.Critical, Nothing)
    End Sub

    ''' <summary>
    ''' Trims aCadena, pads it with spaces to aTamanio - 1 characters and adds a closing Chr(0). For
    ''' example, "AB" with 5 gives "AB", two spaces and Chr(0). aCadena is ByRef, so the caller's
    ''' variable is replaced too. If the trimmed text is aTamanio characters or longer, it is cut
    ''' to aTamanio - 1 characters first.
    ''' </summary>
    Public Function f_RellenaConBlancos(ByRef aCadena As String, ByRef aTamanio As Short) As String
        Dim lBlanco As String
        Dim lDif As Integer

        lBlanco = Space(aTamanio)
        aCadena = Left(Trim(aCadena), aTamanio - 1)
        lDif = aTamanio - Len(Trim(aCadena)) - 1
        aCadena = Trim(aCadena) & Left(lBlanco, lDif) & ControlChars.NullChar
        f_RellenaConBlancos = aCadena
    End Function

    ''' <summary>
    ''' Nulls become spaces before Trim, so nulls at the ends are removed and nulls inside the text
    ''' stay as spaces.
    ''' </summary>
    Public Function f_QuitaCaracterNulo(ByRef aCadena As String) As String
        Dim lStrCaracter As String

        lStrCaracter = Replace(aCadena, ControlChars.NullChar, Chr(32))
        f_QuitaCaracterNulo = Trim(lStrCaracter)
    End Function

    ''' <summary>
    ''' pTipo 0 to 3 selects which SDK edit to undo. Any other value returns 0 and calls nothing. In
    ''' case 2 only the result of fBorraDocumento is returned.
    ''' </summary>
    Public Function f_Termina(ByRef pTipo As Short) As Object
        f_Termina = 0
        Select Case pTipo
            Case 0
                f_Termina = SDK_ADMW.fCancelarModificacionDocumento()
            Case 1
                f_Termina = SDK_ADMW.fBorraDocumento()
            Case 2
                f_Termina = SDK_ADMW.fCancelaCambiosMovimiento()
                f_Termina = SDK_ADMW.fBorraDocumento()
            Case 3
                f_Termina = SDK_ADMW.fCancelaCambiosMovimiento()
        End Select
    End Function

    ''' <summary>
    ''' Escapes a value for a quoted SQL literal: a single quote is doubled, so O'Brien becomes
    ''' O''Brien. The callers use it in "=" comparisons, SET and LIKE alike.
    ''' </summary>
    Public Function ValidarSQL(ByVal s As String) As String
        Return s.Replace("'", "''")
    End Function
    ''' <summary>
    ''' "AdminPAQ" (FoxPro) gets the logical literals .T./.F. Every other system type gets 1/0 for
    ''' SQL Server.
    ''' </summary>
    Public Function ValorFoxPro(b As Boolean) As String
        If b Then
            'Comparacion Provisional
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ValorFoxPro = ".T."
            Else
                ValorFoxPro = "1"
            End If
        Else
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ValorFoxPro = ".F."
            Else
                ValorFoxPro = "0"
            End If
        End If
    End Function

End Module
