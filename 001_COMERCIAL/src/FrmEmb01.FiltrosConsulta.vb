' Reshapes and filters document query rows: one projection groups a document with its DataRows,
' the other flattens that group back to header fields, and two filters test a DataRow by Like
' pattern or product id.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Net.Http.Headers

Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    Partial Friend NotInheritable Class QueryProjections

        Friend Function ToDocumentGroup(document As Object, rows As IEnumerable(Of DataRow)) As Object
            ' Members are read by late binding, so document must expose each P-suffixed name at
            ' run time; the rows are kept under gCfolio.
            Return New With {.Cfolio = document.Cfolio, .CRAZONSO01P = document.CRAZONSO01P, .Ciddocum01P = document.Ciddocum01P, .Ctextoex01P = document.Ctextoex01P, .Cidclien01P = document.Cidclien01P, .tipodoctoP = document.tipodoctoP, .cseriedo01P = document.cseriedo01P, .gCfolio = rows}
        End Function

        Friend Function ToDocumentRow(documentGroup As Object) As Object
            ' Drops gCfolio and strips the P suffix, leaving only header fields.
            Return New With {.Cfolio = documentGroup.Cfolio, .CRAZONSO01 = documentGroup.CRAZONSO01P, .CIDDOCUM01 = documentGroup.Ciddocum01P, .CTEXTOEX01 = documentGroup.Ctextoex01P, .Cidclien01 = documentGroup.Cidclien01P, .tipodocto = documentGroup.tipodoctoP, .cseriedo01 = documentGroup.cseriedo01P}
        End Function

    End Class

    Friend NotInheritable Class SearchFilter
        Public searchPattern As String

        Public Sub New()
        End Sub

        Friend Function MatchesSearch(catalog As DataRow) As Boolean
            ' Or evaluates both Like tests; a row passes when either column matches.
            Return CBool(catalog("Crazonso01") Like searchPattern Or catalog("cfolio") Like searchPattern)
        End Function
    End Class

    Friend NotInheritable Class ProductFilter
        Public productId As String

        Public Sub New(other As ProductFilter)
            ' Without a source, productId stays Nothing.
            If other IsNot Nothing Then
                productId = other.productId
            End If
        End Sub

        Friend Function MatchesProduct(producto As DataRow) As Boolean
            Return producto("CidProdu01") = productId
        End Function
    End Class

End Class
