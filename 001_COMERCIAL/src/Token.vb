' Holds a bearer token read from the JSON field "token", with creation and expiry times.
Imports Newtonsoft.Json

Public Class Token


    <JsonProperty("token")>
    Public Property Token_ As String = ""
    Public Property FechaCreacion As Date
    Public Property FechaCaduca As Date

End Class
