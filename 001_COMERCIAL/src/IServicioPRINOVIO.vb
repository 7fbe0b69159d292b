' Defines a WCF client contract with two request/response operations, each wrapping its data in a
' message class and serialized by XmlSerializer. Both declare ErrorPRINOVIO as a typed fault, so a
' server error arrives as FaultException(Of ErrorPRINOVIO).
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.Runtime.Serialization

''' <summary>
''' Client endpoint configuration finds this contract by ConfigurationName, so renaming it requires
''' changing the endpoint's contract setting to match.
''' </summary>
<ServiceContract(ConfigurationName:="IServicioPRINOVIO")>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Interface IServicioPRINOVIO
    ''' <summary>
    ''' Messages are dispatched by their Action header, so these strings must equal the server's, or
    ''' the call fails instead of reaching Operacion.
    ''' </summary>
    <OperationContract(Action:="http://tempuri.org/IServicioPRINOVIO/Operacion", ReplyAction:="http://tempuri.org/IServicioPRINOVIO/OperacionResponse")>
    <XmlSerializerFormat>
    <FaultContract(GetType(ServidorPRINOVIO.ErrorPRINOVIO), Action:="http://tempuri.org/IServicioPRINOVIO/OperacionErrorPRINOVIOFault", Name:="ErrorPRINOVIO", Namespace:="http://schemas.datacontract.org/2004/07/ServidorPRINOVIO")>
    Function Operacion(ByVal request As OperacionRequest) As OperacionResponse

    ''' <summary>
    ''' If the fault Name or Namespace differ from the service's, the fault arrives as a plain
    ''' FaultException instead of one carrying ErrorPRINOVIO.
    ''' </summary>
    <FaultContract(GetType(ServidorPRINOVIO.ErrorPRINOVIO), Action:="http://tempuri.org/IServicioPRINOVIO/DevuelveDTSErrorPRINOVIOFault", Name:="ErrorPRINOVIO", Namespace:="http://schemas.datacontract.org/2004/07/ServidorPRINOVIO")>
    <OperationContract(Action:="http://tempuri.org/IServicioPRINOVIO/DevuelveDTS", ReplyAction:="http://tempuri.org/IServicioPRINOVIO/DevuelveDTSResponse")>
    <XmlSerializerFormat>
    Function DevuelveDTS(ByVal request As DevuelveDTSRequest) As DevuelveDTSResponse
End Interface
