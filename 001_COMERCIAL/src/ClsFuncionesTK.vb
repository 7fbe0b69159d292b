' Declares state for one part of a partial class: helper-class instances, level and quantity
' fields, and a public list of ClsConceptosCos that a read-only property also exposes.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports Newtonsoft

Partial Public Class ClsFuncionesTK
    Private ICLSdevuelveDts As New CLSdevuelveDts
    Private ICLSLlenaControl As New CLSLlenaControl
    Private IClsManttoTablas As New ClsManttoTablas
    Dim iContNivel As Integer

    Dim dCantPadre As Double

    Private iNumero As Integer
    Private sNivel As String
    Dim listaPro As New List(Of String)
    Public listaProc As New List(Of ClsConceptosCos)
    ''' <summary>
    ''' Returns the same list object as the public field, so callers can still add or remove items;
    ''' ReadOnly only blocks reassigning the list through this property.
    ''' </summary>
    Public ReadOnly Property _listaProc() As List(Of ClsConceptosCos)
        Get
            Return listaProc
        End Get
    End Property
End Class
