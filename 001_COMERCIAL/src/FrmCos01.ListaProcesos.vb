' Exposes the form's list of concepts to other code through a read-only property.
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml.XPath

Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands out the stored list itself, so callers can still change its items but cannot replace
    ''' it.
    ''' </summary>
    Public ReadOnly Property _listaProc1() As List(Of ClsConceptosCos)
        Get
            Return listaProc1
        End Get
    End Property
End Class
