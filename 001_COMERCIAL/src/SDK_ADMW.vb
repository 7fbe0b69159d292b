' Declaraciones del SDK del sistema administrativo.
' Las funciones pasan a HostSdk.SdkAdmw (stubs/hostsdk), la biblioteca que aquí está en
' lugar de la del sistema anfitrión. Las estructuras son las que el código llena.
Public Module SDK_ADMW

    ''' <summary>Resultado de fBuscaDocumento cuando encuentra el documento.</summary>
    Public Const MSG_BUSCA_REGISTRO As Integer = 0

#Region "Estructuras"
    ''' <summary>
    ''' The document key is concept code, series and folio. Concept and series are byte arrays here,
    ''' while tDocumento carries them as strings, and fBuscaDocumento and fAfectaDocto pass the
    ''' arrays as they are.
    ''' </summary>
    Public Structure tLlaveDocto
        Public aCodConcepto() As Byte
        Public aSerie() As Byte
        Public aFolio As Double
    End Structure

    ''' <summary>
    ''' fAltaDocumento reads the concept, series, folio, date, customer or supplier code, agent,
    ''' reference, currency number, exchange rate, amount, afecta flag and origin system from this
    ''' structure. The date travels as a string.
    ''' </summary>
    Public Structure tDocumento
        Public aFolio As Double
        Public aNumMoneda As Integer
        Public aTipoCambio As Double
        Public aImporte As Double
        Public aDescuentoDoc1 As Double
        Public aDescuentoDoc2 As Double
        Public aSistemaOrigen As Integer
        Public aCodConcepto As String
        Public aSerie As String
        Public aFecha As String
        Public aCodigoCteProv As String
        Public aCodigoAgente As String
        Public aReferencia As String
        Public aAfecta As Integer
        Public aGasto1 As Double
        Public aGasto2 As Double
        Public aGasto3 As Double
    End Structure

    ''' <summary>
    ''' fAltaMovimiento forwards all eight fields, in declaration order, after the document id.
    ''' </summary>
    Public Structure tMovimiento
        Public aConsecutivo As Integer
        Public aUnidades As Double
        Public aPrecio As Double
        Public aCosto As Double
        Public aCodProdSer As String
        Public aCodAlmacen As String
        Public aReferencia As String
        Public aCodClasificacion As String
    End Structure

    ''' <summary>
    ''' Units plus up to three characteristic values. fAltaMovimientoCaracteristicas forwards all
    ''' four fields.
    ''' </summary>
    Public Structure tCaracteristicas
        Public aUnidades As Double
        Public aValorCaracteristica1 As String
        Public aValorCaracteristica2 As String
        Public aValorCaracteristica3 As String
    End Structure

    ''' <summary>
    ''' fAltaMovimientoSeriesCapas forwards all eight fields. fAltaMovimientoIdSeriesCapas uses only
    ''' units and series, together with an existing layer id. Dates here are strings, as in
    ''' tDocumento.
    ''' </summary>
    Public Structure tSeriesCapas
        Public aUnidades As Double
        Public aSeries As String
        Public aPedimento As String
        Public aAgencia As String
        Public aFechaPedimento As String
        Public aNumeroLote As String
        Public aFechaFabricacion As String
        Public aFechaCaducidad As String
    End Structure

    ''' <summary>
    ''' Unlike the other structures these fields use the c prefix. fAltaDireccion passes all
    ''' eighteen in the same order they are declared.
    ''' </summary>
    Public Structure tDireccion
        Public cCodCteProv As String
        Public cTipoCatalogo As Integer
        Public cTipoDireccion As Integer
        Public cNombreCalle As String
        Public cNumeroExterior As String
        Public cNumeroInterior As String
        Public cColonia As String
        Public cCodigoPostal As String
        Public cTelefono1 As String
        Public cTelefono2 As String
        Public cTelefono3 As String
        Public cTelefono4 As String
        Public cEmail As String
        Public cDireccionWeb As String
        Public cCiudad As String
        Public cEstado As String
        Public cPais As String
        Public cTextoExtra As String
    End Structure
#End Region

#Region "Empresa y errores"
    ''' <summary>Abre la empresa en la base de datos de la ruta, con el servidor y usuario del programa.</summary>
    Public Function fAbreEmpresa(ByVal aDirectorioEmpresa As String) As Integer
        ' Instance, user and password are read from OdbConnection when the call is made, so they
        ' must already hold their values before a company is opened.
        Return HostSdk.SdkAdmw.fAbreEmpresa(aDirectorioEmpresa, OdbConnection.sInstancia, OdbConnection.sUsuario, OdbConnection.sPassword)
    End Function

    Public Function fCierraEmpresa() As Integer
        ' This module keeps no state of its own besides one constant. Any open or closed company
        ' state lives in the host library, and these wrappers only return its result code.
        Return HostSdk.SdkAdmw.fCierraEmpresa()
    End Function

    Public Function fTerminaSDK() As Integer
        Return HostSdk.SdkAdmw.fTerminaSDK()
    End Function

    ''' <summary>
    ''' aMensaje is ByRef so the host can write the message text for aNumError into it, and aLen is
    ''' passed on unchanged.
    ''' </summary>
    Public Function fError(ByVal aNumError As Integer, ByRef aMensaje As String, ByVal aLen As Integer) As Integer
        Return HostSdk.SdkAdmw.fError(aNumError, aMensaje, aLen)
    End Function

    ''' <summary>Longitud del campo: el código ya pasa la longitud con que rellena la cadena.</summary>
    Public Function fraIntCampoLongitud(ByVal aLongitud As Integer) As Integer
        ' The argument comes straight back with no host call. For example, 30 returns 30, so the
        ' caller's padding length is the field length.
        Return aLongitud
    End Function
#End Region

#Region "Documentos"
    Public Function fSiguienteFolio(ByVal aCodConcepto As String, ByRef aSerie As String, ByRef aFolio As Double) As Integer
        ' aSerie and aFolio are ByRef, so the host can write the next series and folio for the
        ' concept back into the caller's variables.
        Return HostSdk.SdkAdmw.fSiguienteFolio(aCodConcepto, aSerie, aFolio)
    End Function

    Public Function fAltaDocumento(ByRef aIdDocumento As Integer, ByRef aDocumento As tDocumento) As Integer
        With aDocumento
            ' The With block unpacks the structure into positional arguments, and aIdDocumento is
            ' ByRef so the new document id reaches the caller.
            Return HostSdk.SdkAdmw.fAltaDocumento(aIdDocumento, .aCodConcepto, .aSerie, .aFolio, .aFecha, .aCodigoCteProv,
                                                  .aCodigoAgente, .aReferencia, .aNumMoneda, .aTipoCambio, .aImporte,
                                                  .aAfecta, .aSistemaOrigen)
        End With
    End Function

    Public Function fBuscaDocumento(ByRef aLlaveDocto As tLlaveDocto) As Integer
        ' The host result is returned unchanged, so callers compare it with MSG_BUSCA_REGISTRO to
        ' know whether the document was found.
        Return HostSdk.SdkAdmw.fBuscaDocumento(aLlaveDocto.aCodConcepto, aLlaveDocto.aSerie, aLlaveDocto.aFolio)
    End Function

    Public Function fBuscarDocumento(ByVal aCodConcepto As String, ByVal aSerie As String, ByVal aFolio As String) As Integer
        ' This form takes the folio as a String and concept and series as plain strings, unlike
        ' fBuscaDocumento's byte-array key and Double folio.
        Return HostSdk.SdkAdmw.fBuscarDocumento(aCodConcepto, aSerie, aFolio)
    End Function

    Public Function fAfectaDocto(ByRef aLlaveDocto As tLlaveDocto, ByVal aAfecta As Boolean) As Integer
        ' The key is unpacked the same way as in fBuscaDocumento. aAfecta is a Boolean here, while
        ' tDocumento stores it as an Integer.
        Return HostSdk.SdkAdmw.fAfectaDocto(aLlaveDocto.aCodConcepto, aLlaveDocto.aSerie, aLlaveDocto.aFolio, aAfecta)
    End Function

    Public Function fDocumentoImpreso(ByVal aImpreso As Boolean) As Integer
        ' Like the document calls below, this one takes no document key and acts on whatever
        ' document the host library holds as current.
        Return HostSdk.SdkAdmw.fDocumentoImpreso(aImpreso)
    End Function

    Public Function fInsertarDocumento() As Integer
        Return HostSdk.SdkAdmw.fInsertarDocumento()
    End Function

    Public Function fEditarDocumento() As Integer
        Return HostSdk.SdkAdmw.fEditarDocumento()
    End Function

    Public Function fSetDatoDocumento(ByVal aCampo As String, ByVal aValor As String) As Integer
        ' Field name and value are both strings, so a number has to be turned into text before it
        ' is set.
        Return HostSdk.SdkAdmw.fSetDatoDocumento(aCampo, aValor)
    End Function

    Public Function fGuardaDocumento() As Integer
        Return HostSdk.SdkAdmw.fGuardaDocumento()
    End Function

    Public Function fCancelarModificacionDocumento() As Integer
        Return HostSdk.SdkAdmw.fCancelarModificacionDocumento()
    End Function

    Public Function fBorraDocumento() As Integer
        Return HostSdk.SdkAdmw.fBorraDocumento()
    End Function

    Public Function fCancelaDocumento() As Integer
        Return HostSdk.SdkAdmw.fCancelaDocumento()
    End Function
#End Region

#Region "Movimientos"
    Public Function fAltaMovimiento(ByVal aIdDocumento As Integer, ByRef aIdMovimiento As Integer, ByRef aMovimiento As tMovimiento) As Integer
        With aMovimiento
            ' Same unpacking as fAltaDocumento. aIdMovimiento is ByRef and receives the new
            ' movement id under document aIdDocumento.
            Return HostSdk.SdkAdmw.fAltaMovimiento(aIdDocumento, aIdMovimiento, .aConsecutivo, .aUnidades, .aPrecio, .aCosto,
                                                   .aCodProdSer, .aCodAlmacen, .aReferencia, .aCodClasificacion)
        End With
    End Function

    Public Function fBuscarIdMovimiento(ByVal aIdMovimiento As Integer) As Integer
        ' Selects a movement by id in the host library. The movement calls without an id that
        ' follow act on that selection.
        Return HostSdk.SdkAdmw.fBuscarIdMovimiento(aIdMovimiento)
    End Function

    Public Function fInsertarMovimiento() As Integer
        Return HostSdk.SdkAdmw.fInsertarMovimiento()
    End Function

    Public Function fEditarMovimiento() As Integer
        Return HostSdk.SdkAdmw.fEditarMovimiento()
    End Function

    Public Function fSetDatoMovimiento(ByVal aCampo As String, ByVal aValor As String) As Integer
        ' As with fSetDatoDocumento, the field and its value both travel as text.
        Return HostSdk.SdkAdmw.fSetDatoMovimiento(aCampo, aValor)
    End Function

    Public Function fGuardaMovimiento() As Integer
        Return HostSdk.SdkAdmw.fGuardaMovimiento()
    End Function

    Public Function fCancelaCambiosMovimiento() As Integer
        Return HostSdk.SdkAdmw.fCancelaCambiosMovimiento()
    End Function

    ''' <summary>Borra el movimiento actual (fBuscarIdMovimiento) del documento actual (fBuscaDocumento).</summary>
    Public Function fBorraMovimiento() As Integer
        Return HostSdk.SdkAdmw.fBorraMovimiento()
    End Function

    ''' <summary>Se llama con cadenas y con números; ambos pasan como texto.</summary>
    Public Function fModificaCostoEntrada(ByVal aIdMovimiento As String, ByVal aCostoEntrada As String) As Integer
        Return HostSdk.SdkAdmw.fModificaCostoEntrada(aIdMovimiento, aCostoEntrada)
    End Function

    Public Function fAltaMovimientoCaracteristicas(ByVal aIdMovimiento As Integer, ByRef aIdMovtoCaracteristicas As Integer, ByRef aCaracteristicas As tCaracteristicas) As Integer
        With aCaracteristicas
            ' aIdMovtoCaracteristicas is ByRef and receives the id of the characteristics row
            ' created for the movement.
            Return HostSdk.SdkAdmw.fAltaMovimientoCaracteristicas(aIdMovimiento, aIdMovtoCaracteristicas, .aUnidades,
                                                                  .aValorCaracteristica1, .aValorCaracteristica2, .aValorCaracteristica3)
        End With
    End Function

    Public Function fAltaMovimientoSeriesCapas(ByVal aIdMovimiento As Integer, ByRef aSeriesCapas As tSeriesCapas) As Integer
        With aSeriesCapas
            ' Adds series or lot data to movement aIdMovimiento with the structure's eight fields
            ' unpacked in order.
            Return HostSdk.SdkAdmw.fAltaMovimientoSeriesCapas(aIdMovimiento, .aUnidades, .aSeries, .aPedimento, .aAgencia,
                                                              .aFechaPedimento, .aNumeroLote, .aFechaFabricacion, .aFechaCaducidad)
        End With
    End Function

    Public Function fAltaMovimientoIdSeriesCapas(ByVal aIdCapa As Integer, ByVal aIdMovimiento As Integer, ByRef aSeriesCapas As tSeriesCapas) As Integer
        ' The layer is named by aIdCapa, and only the units and series are taken from
        ' aSeriesCapas.
        Return HostSdk.SdkAdmw.fAltaMovimientoIdSeriesCapas(aIdCapa, aIdMovimiento, aSeriesCapas.aUnidades, aSeriesCapas.aSeries)
    End Function
#End Region

#Region "Productos, existencias y direcciones"
    Public Function fRegresaExistencia(ByVal aCodigoProducto As String, ByVal aCodigoAlmacen As String, ByVal aAnio As String,
                                       ByVal aMes As String, ByVal aDia As String, ByRef aExistencia As Double) As Integer
        ' The date is split into year, month and day strings, and the stock for that product and
        ' warehouse comes back through the ByRef aExistencia.
        Return HostSdk.SdkAdmw.fRegresaExistencia(aCodigoProducto, aCodigoAlmacen, aAnio, aMes, aDia, aExistencia)
    End Function

    Public Function fRegresaCostoEstandar(ByVal aCodigoProducto As String, ByRef aCostoEstandar As String) As Integer
        ' The standard cost is returned as a String through aCostoEstandar, so callers convert it
        ' before doing arithmetic with it.
        Return HostSdk.SdkAdmw.fRegresaCostoEstandar(aCodigoProducto, aCostoEstandar)
    End Function

    ''' <summary>El recosteo es trabajo del sistema anfitrión; aquí sólo se valida el producto.</summary>
    Public Function fRecosteoProducto(ByVal aCodigoProducto As String, ByVal aAnio As Integer, ByVal aMes As Integer,
                                      ByVal aTexto1 As String, ByVal aTexto2 As String, ByVal aTexto3 As String,
                                      ByVal aTexto4 As String, ByVal aTexto5 As String, ByVal aTexto6 As String,
                                      ByVal aTexto7 As String, ByVal aOpcion1 As Integer, ByVal aOpcion2 As Integer) As Long
        Return HostSdk.SdkAdmw.fRecosteoProducto(aCodigoProducto)
    End Function

    Public Function fBuscaProducto(ByVal aCodProducto As String) As Integer
        ' Searches for the product by code. The product calls after it, without a code, work on
        ' the host library's current product.
        Return HostSdk.SdkAdmw.fBuscaProducto(aCodProducto)
    End Function

    Public Function fInsertaProducto() As Integer
        Return HostSdk.SdkAdmw.fInsertaProducto()
    End Function

    Public Function fSetDatoProducto(ByVal aCampo As String, ByVal aValor As String) As Integer
        ' Product fields are set by name with text values, the same pattern used for documents and
        ' movements.
        Return HostSdk.SdkAdmw.fSetDatoProducto(aCampo, aValor)
    End Function

    Public Function fGuardaProducto() As Integer
        Return HostSdk.SdkAdmw.fGuardaProducto()
    End Function

    Public Function fBorraProducto() As Integer
        Return HostSdk.SdkAdmw.fBorraProducto()
    End Function

    Public Function fAltaDireccion(ByRef aIdDireccion As Integer, ByRef aDireccion As tDireccion) As Integer
        With aDireccion
            ' All eighteen tDireccion fields are passed in declaration order, and aIdDireccion is
            ' ByRef so the new address id reaches the caller.
            Return HostSdk.SdkAdmw.fAltaDireccion(aIdDireccion, .cCodCteProv, .cTipoCatalogo, .cTipoDireccion, .cNombreCalle,
                                                  .cNumeroExterior, .cNumeroInterior, .cColonia, .cCodigoPostal, .cTelefono1,
                                                  .cTelefono2, .cTelefono3, .cTelefono4, .cEmail, .cDireccionWeb, .cCiudad,
                                                  .cEstado, .cPais, .cTextoExtra)
        End With
    End Function
#End Region

End Module
