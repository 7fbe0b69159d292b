' Defines the SOAP messages of one service call: a wrapped request carrying two nullable strings
' in a fixed order, and a wrapped response whose single body member is a DataPRINOVIO holding a
' DataTable. The wrapper names and namespaces set the XML element names the messages are read and
' written with.
Option Strict On
Option Explicit On

''' <summary>
''' Message contracts of the Operacion call of IServicioPRINOVIO, written as Reference.vb writes
''' DevuelveDTSRequest/DevuelveDTSResponse, and the DataPRINOVIO both calls return.
''' </summary>
<System.ServiceModel.MessageContractAttribute(WrapperName:="Operacion", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
Public Class OperacionRequest

    ''' <summary>
    ''' Order 0 and 1 fix the sequence of cadena and then operacion inside the Operacion wrapper
    ''' element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0),
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public cadena As String

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1),
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public operacion As String
End Class

<System.ServiceModel.MessageContractAttribute(WrapperName:="OperacionResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
Public Class OperacionResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0),
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public OperacionResult As DataPRINOVIO
End Class

''' <summary>
''' This namespace ties the type to the server's data contract namespace, so the response element
''' maps onto it; Informacion is its only member.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/ServidorPRINOVIO")>
Public Class DataPRINOVIO
    Public Informacion As DataTable
End Class
