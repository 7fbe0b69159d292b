''' <summary>
''' Holds one message string, Mensaje, which the constructor sets to empty rather than Nothing.
''' </summary>
Public Class BitacoraResultadoRegistrar

    Public Property Mensaje() As String
        Get
            Return m_Mensaje
        End Get
        Set
            m_Mensaje = Value
        End Set
    End Property
    Private m_Mensaje As String

    Public Sub New()
        Mensaje = ""
    End Sub
End Class
