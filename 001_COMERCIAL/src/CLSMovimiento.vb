''' <summary>
''' Movimiento (partida) de un CLSDocumento. Se graba, edita y borra por medio del SDK_ADMW.
''' </summary>
Public Class CLSMovimiento

    Dim lError As Integer = 0
    Public idMovimiento As Integer = 0

    Public lCodAlmacen As String = ""
    Public lCodProdSer As String = ""
    Public lNumMovto As Integer = 0
    Public lPrecio As Double = 0
    Public lReferencia As String = ""
    Public lUnidades As Double = 0
    Public lFecha As String = ""

    Dim Movimiento As SDK_ADMW.tMovimiento = New SDK_ADMW.tMovimiento

    ''' <summary>
    ''' Constructor de instancia
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructor de un movimiento ya grabado (datos leídos de la tabla de movimientos)
    ''' </summary>
    Public Sub New(ByVal _idMovimiento As String, ByVal _lCodAlmacen As String, ByVal _lCodProdSer As String,
                   ByVal _lNumMovto As String, ByVal _lPrecio As String, ByVal _lReferencia As String,
                   ByVal _lUnidades As String, ByVal _lFecha As String)
        MyBase.New()
        idMovimiento = CInt(Val(_idMovimiento))
        lCodAlmacen = _lCodAlmacen.Trim
        lCodProdSer = _lCodProdSer.Trim
        lNumMovto = CInt(Val(_lNumMovto))
        lPrecio = Val(_lPrecio)
        lReferencia = _lReferencia.Trim
        lUnidades = Val(_lUnidades)
        lFecha = _lFecha.Trim
    End Sub

    ''' <summary>
    ''' Constructor de un movimiento nuevo
    ''' </summary>
    Public Sub New(ByVal _lCodAlmacen As String, ByVal _lCodProdSer As String, ByVal _lNumMovto As Integer,
                   ByVal _lPrecio As Double, ByVal _lReferencia As String, ByVal _lUnidades As Double, ByVal _lFecha As String)
        MyBase.New()
        lCodAlmacen = _lCodAlmacen
        lCodProdSer = _lCodProdSer
        lNumMovto = _lNumMovto
        lPrecio = _lPrecio
        lReferencia = _lReferencia
        lUnidades = _lUnidades
        lFecha = _lFecha
    End Sub

    ''' <summary>
    ''' Da de alta el movimiento en el documento. La fecha, si la hay, va como fecha extra.
    ''' Regresa 0 si no hubo error.
    ''' </summary>
    Public Function Grabar(ByVal idDocumento As Integer) As Integer
        Movimiento.aConsecutivo = lNumMovto
        Movimiento.aCodAlmacen = lCodAlmacen
        Movimiento.aCodProdSer = lCodProdSer
        Movimiento.aPrecio = lPrecio
        Movimiento.aUnidades = lUnidades
        Movimiento.aReferencia = lReferencia
        Movimiento.aCosto = 0

        Grabar = SDK_ADMW.fAltaMovimiento(idDocumento, idMovimiento, Movimiento)

        If Grabar = 0 And lFecha.Trim <> "" Then
            Grabar = SDK_ADMW.fEditarMovimiento()
            If Grabar = 0 Then
                Grabar = SDK_ADMW.fSetDatoMovimiento("CFECHAEXTRA", lFecha)
                If Grabar = 0 Then
                    Grabar = SDK_ADMW.fGuardaMovimiento()
                Else
                    SDK_ADMW.fCancelaCambiosMovimiento()
                End If
            End If
        End If

        lError = Grabar
    End Function

    ''' <summary>
    ''' Cambia un campo del movimiento (p. ej. "CUNIDADES") en el documento de la llave.
    ''' </summary>
    Public Function Update(ByVal LlaveDocto As SDK_ADMW.tLlaveDocto, ByVal campo As String, ByVal valor As String) As Integer
        Update = SDK_ADMW.fBuscaDocumento(LlaveDocto)
        If Update = 0 Then Update = SDK_ADMW.fBuscarIdMovimiento(idMovimiento)
        If Update = 0 Then Update = SDK_ADMW.fEditarMovimiento()
        If Update = 0 Then
            Update = SDK_ADMW.fSetDatoMovimiento(campo, valor)
            If Update = 0 Then
                Update = SDK_ADMW.fGuardaMovimiento()
            Else
                SDK_ADMW.fCancelaCambiosMovimiento()
            End If
        End If

        If Update = 0 And campo.Trim.ToUpper = "CUNIDADES" Then lUnidades = Val(valor)
        lError = Update
    End Function

    ''' <summary>
    ''' Borra el movimiento del documento de la llave. Regresa 0 si no hubo error.
    ''' </summary>
    Public Function Delete(ByVal LlaveDocto As SDK_ADMW.tLlaveDocto) As Integer
        Delete = SDK_ADMW.fBuscaDocumento(LlaveDocto)
        If Delete = 0 Then Delete = SDK_ADMW.fBuscarIdMovimiento(idMovimiento)
        If Delete = 0 Then Delete = SDK_ADMW.fBorraMovimiento()
        If Delete = 0 Then idMovimiento = 0
        lError = Delete
    End Function

    ''' <summary>
    ''' Sólo un movimiento grabado que el SDK encuentra se puede editar.
    ''' </summary>
    Public Function isEditable() As Boolean
        If idMovimiento = 0 Then
            lError = 8
            Return False
        End If
        lError = SDK_ADMW.fBuscarIdMovimiento(idMovimiento)
        Return lError = 0
    End Function

    Public Function getMessage() As String
        getMessage = ""
        Select Case lError
            Case 0
                getMessage = ""
            Case 8
                getMessage = "No se puede realizar esta acción con un movimiento que no existe aún"
            Case Else
                Dim mensaje As String = New String(Chr(0), 256)
                SDK_ADMW.fError(lError, mensaje, 256)
                getMessage = mensaje.Replace(Chr(0), " ").Trim
        End Select
    End Function

End Class
