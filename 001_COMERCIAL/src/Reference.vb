' Declares a WCF client proxy for the IServicioPRINOVIO contract together with the message and
' data types it exchanges. The typed overloads on ServicioPRINOVIOClient copy plain string
' arguments into a request object, pass it through the interface to the channel that ClientBase
' owns, and return the DataPRINOVIO unwrapped from the response. DevuelveDTSRequest and
' DevuelveDTSResponse set the exact XML wrapper and element layout on the wire. ErrorPRINOVIO is a
' data contract that keeps any members it does not declare so they survive a round trip.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

''' <summary>
''' The wrapped contract puts the four strings inside a DevuelveDTS element in the tempuri
''' namespace, so renaming the wrapper or namespace stops the service from recognising the body.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DevuelveDTS", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
 Public Class DevuelveDTSRequest

  ''' <summary>
  ''' Order values 0 to 3 fix the element sequence as cadena, campos, tabla, condicion; IsNullable
  ''' lets a Nothing field be written as a nil element rather than dropped.
  ''' </summary>
  <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0),  _
   System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
  Public cadena As String

  <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1),  _
   System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
  Public campos As String

  <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2),  _
   System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
  Public tabla As String

  <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3),  _
   System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
  Public condicion As String

  ''' <summary>
  ''' The parameterless constructor lets the client create an empty request and fill its public
  ''' fields one at a time.
  ''' </summary>
  Public Sub New()
    MyBase.New
  End Sub

  Public Sub New(ByVal cadena As String, ByVal campos As String, ByVal tabla As String, ByVal condicion As String)
    MyBase.New
    Me.cadena = cadena
    Me.campos = campos
    Me.tabla = tabla
    Me.condicion = condicion
  End Sub
End Class

''' <summary>
''' Wrapped response: the single DevuelveDTSResult element carries the returned DataPRINOVIO.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DevuelveDTSResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
 Public Class DevuelveDTSResponse

  ''' <summary>
  ''' The element name DevuelveDTSResult must match what the service sends, or the field
  ''' deserializes as Nothing.
  ''' </summary>
  <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0),  _
   System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
  Public DevuelveDTSResult As DataPRINOVIO

  Public Sub New()
    MyBase.New
  End Sub

  Public Sub New(ByVal DevuelveDTSResult As DataPRINOVIO)
    MyBase.New
    Me.DevuelveDTSResult = DevuelveDTSResult
  End Sub
End Class

''' <summary>
''' Each instance owns one channel through ClientBase, so calls made on the same instance share that
''' connection.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
 Public Class ServicioPRINOVIOClient
  Inherits System.ServiceModel.ClientBase(Of COMERCIAL.IServicioPRINOVIO)
  Implements COMERCIAL.IServicioPRINOVIO

  ''' <summary>
  ''' With no arguments, ClientBase reads the endpoint for IServicioPRINOVIO from configuration and
  ''' throws if it cannot pick exactly one.
  ''' </summary>
  Public Sub New()
    MyBase.New
  End Sub

  ''' <summary>
  ''' Uses the named endpoint element from configuration, which resolves the case where several
  ''' endpoints share this contract.
  ''' </summary>
  Public Sub New(ByVal endpointConfigurationName As String)
    MyBase.New(endpointConfigurationName)
  End Sub

  ''' <summary>
  ''' Takes binding settings from the named configuration but sends to the given address string.
  ''' </summary>
  Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
    MyBase.New(endpointConfigurationName, remoteAddress)
  End Sub

  Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
    MyBase.New(endpointConfigurationName, remoteAddress)
  End Sub

  ''' <summary>
  ''' Needs no configuration at all, because binding and address are both supplied in code.
  ''' </summary>
  Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
    MyBase.New(binding, remoteAddress)
  End Sub

  <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public Function Operacion(ByVal request As COMERCIAL.OperacionRequest) As COMERCIAL.OperacionResponse Implements COMERCIAL.IServicioPRINOVIO.Operacion
    ' Forwards the message unchanged to the channel, so communication faults and service faults
    ' reach the caller as exceptions.
    Return MyBase.Channel.Operacion(request)
  End Function

  ''' <summary>
  ''' The parameter is named operacion1 because VB names are case-insensitive and "operacion" would
  ''' clash with the function's own name.
  ''' </summary>
  Public Function Operacion(ByVal cadena As String, ByVal operacion1 As String) As COMERCIAL.DataPRINOVIO
    Dim inValue As COMERCIAL.OperacionRequest = New COMERCIAL.OperacionRequest()
    inValue.cadena = cadena
    inValue.operacion = operacion1
    ' Calling through the interface runs the channel-forwarding method above instead of this
    ' overload, so it does not recurse into itself.
    Dim retVal As COMERCIAL.OperacionResponse = CType(Me,COMERCIAL.IServicioPRINOVIO).Operacion(inValue)
    Return retVal.OperacionResult
  End Function

  <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
  Public Function DevuelveDTS(ByVal request As COMERCIAL.DevuelveDTSRequest) As COMERCIAL.DevuelveDTSResponse Implements COMERCIAL.IServicioPRINOVIO.DevuelveDTS
    Return MyBase.Channel.DevuelveDTS(request)
  End Function

  Public Function DevuelveDTS(ByVal cadena As String, ByVal campos As String, ByVal tabla As String, ByVal condicion As String) As COMERCIAL.DataPRINOVIO
    Dim inValue As COMERCIAL.DevuelveDTSRequest = New COMERCIAL.DevuelveDTSRequest()
    inValue.cadena = cadena
    inValue.campos = campos
    inValue.tabla = tabla
    inValue.condicion = condicion
    ' For example, the strings "a", "b", "c", "d" arrive at the service as cadena "a", campos "b",
    ' tabla "c" and condicion "d", in that order.
    Dim retVal As COMERCIAL.DevuelveDTSResponse = CType(Me,COMERCIAL.IServicioPRINOVIO).DevuelveDTS(inValue)
    Return retVal.DevuelveDTSResult
  End Function
End Class

Namespace ServidorPRINOVIO

  ''' <summary>
  ''' The contract name and namespace must match the service's ErrorPRINOVIO type, or deserialization
  ''' will not map its members.
  ''' </summary>
  <System.Runtime.Serialization.DataContractAttribute(Name:="ErrorPRINOVIO", [Namespace]:="http://schemas.datacontract.org/2004/07/ServidorPRINOVIO"),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
   Public Class ErrorPRINOVIO
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject

    ''' <summary>
    ''' Holds members received from the service that this class does not declare, so they are
    ''' written back out if the object is sent again.
    ''' </summary>
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    Private MensajeField As String

    Private tituloField As String

    '''<summary>
    '''Objeto de datos de extensión que se usa para almacenar datos adicionales de serialización.
    '''</summary>
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
      Get
        Return Me.extensionDataField
      End Get
      Set
        Me.extensionDataField = value
      End Set
    End Property

    ''' <summary>
    ''' With no Name given, the member is serialized as "Mensaje", so renaming the property changes
    ''' the wire name.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Mensaje() As String
      Get
        Return Me.MensajeField
      End Get
      Set
        Me.MensajeField = value
      End Set
    End Property

    ''' <summary>
    ''' The lowercase wire name "titulo" comes from the property name and must match the service's
    ''' casing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property titulo() As String
      Get
        Return Me.tituloField
      End Get
      Set
        Me.tituloField = value
      End Set
    End Property
  End Class
End Namespace
