''' <summary>
''' Holds a problem-details error body whose Detail text becomes an exception message.
''' </summary>
Public Class ValidationProblem

    Public Property Type As String = ""
    Public Property Title As String = ""
    Public Property Status As String = ""
    Public Property Detail As String = ""
    Public Property TraceId As String = ""

End Class
