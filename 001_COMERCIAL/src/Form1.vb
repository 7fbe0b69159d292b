''' <summary>
''' Class Form1 declares no members, fields or handlers of its own.
''' </summary>
Public Class Form1

End Class
