' Builds flat records from document detail rows and picks out rows by folio. ToDetailRecord copies
' the columns of one DataRow into an anonymous object. FolioMatcher keeps a folio string, and
' MatchesFolio tests a row's CFOLIO column against it.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Newtonsoft.Json.Linq

Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form


    Partial Friend NotInheritable Class ex

        ''' <summary>
        ''' Columns read as String give Nothing for DBNull. fechaD is read as DateTime, so a row
        ''' with an empty CFECHAEX01 throws instead of giving a record.
        ''' </summary>
        Friend Function ToDetailRecord(ByVal c As DataRow) As Object
            ' Most property names repeat their column names, but CTEXTOEX01 is filled from
            ' FORMAEMP and porcentaje from cimporte03.
            Return New With { _
                .folioD = c.Field(Of Object)("CFOLIO"), _
                .codigoD = c.Field(Of String)("CCODIGOP01"), _
                .nombreD = c.Field(Of String)("CNOMBREP01"), _
                .unidD = c.Field(Of Object)("CUNIDADES"), _
                .fechaD = c.Field(Of DateTime)("CFECHAEX01"), _
                .fechaplan = c.Field(Of Object)("fechaplan"), _
                .CIDPRODU01 = c.Field(Of Object)("CIDPRODU01"), _
                .CIDMOVIM01 = c.Field(Of Object)("CIDMOVIM01"), _
                .CUNIDADE03 = c.Field(Of Object)("CUNIDADE03"), _
                .CTEXTOEX02 = c.Field(Of Object)("CTEXTOEX02"), _
                .CTEXTOEX03 = c.Field(Of Object)("CTEXTOEX03"), _
                .CBANDATO01 = c.Field(Of Object)("CBANDATO01"), _
                .CLIENTEPRO = c.Field(Of Object)("CLIENTEPRO"), _
                .CTEXTOEX01 = c.Field(Of Object)("FORMAEMP"), _
                .CIMPORTE01 = c.Field(Of Object)("CIMPORTE01"), _
                .COBSERVA01 = c.Field(Of Object)("COBSERVA01"), _
                .CIDCLIEN01 = c.Field(Of Object)("CIDCLIEN01"), _
                .CIDDOCUM01 = c.Field(Of Object)("CIDDOCUM01"), _
                .OBSERVAPARTIDA = c.Field(Of String)("OBSERVAPARTIDA"), _
                .PRECIO = c.Field(Of Object)("PRECIO"), _
                .unidadmedida = c.Field(Of String)("unidadmedida"), _
                .porcentaje = c.Field(Of Object)("cimporte03")}
        End Function
    End Class

    Friend NotInheritable Class FolioMatcher

        Public Folio As String

        ''' <summary>
        ''' Copies the folio from another matcher. Passing Nothing leaves Folio as Nothing.
        ''' </summary>
        Public Sub New(ByVal origen As FolioMatcher)

            If origen Is Nothing Then Return
            Folio = origen.Folio

        End Sub

        Friend Function MatchesFolio(ByVal c As DataRow) As Boolean
            ' CFOLIO is read as Object, so the comparison with the string is late-bound and
            ' converts types at run time.
            Return c.Field(Of Object)("CFOLIO") = Folio
        End Function
    End Class
End Class
