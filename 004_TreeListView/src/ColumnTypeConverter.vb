' Lets the Windows Forms designer turn a Column into code. CanConvertTo claims support for
' InstanceDescriptor. ConvertTo answers with the parameterless Column constructor. Any other
' target type or value goes to the base TypeConverter.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Reflection

Public Class ColumnTypeConverter
    Inherits System.ComponentModel.TypeConverter

#Region "Methods"

    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destType As Type) As Boolean
        If destType Is GetType(InstanceDescriptor) Then
            Return True
        Else
            Return MyBase.CanConvertTo(context, destType)
        End If
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destType As Type) As Object
        If destType Is GetType(InstanceDescriptor) AndAlso TypeOf value Is Column Then
            Dim Pane As Column, ci As ConstructorInfo

            Pane = CType(value, Column)
            ' An empty Type array selects the public parameterless constructor, which Column has
            ' implicitly because it declares no constructor.
            ci = GetType(Column).GetConstructor(New Type() {})
            ' No arguments are passed. False marks the descriptor as incomplete, so the
            ' serializer emits the parameterless constructor call and then the changed properties.
            Return New InstanceDescriptor(ci, New Object() {}, False)
        Else
            Return MyBase.ConvertTo(context, culture, value, destType)
        End If
    End Function

#End Region

End Class
