''' <summary>
''' Holds one string, Llave, which the constructor sets to empty rather than Nothing.
''' </summary>
Public Class LicenciaResultadoRegistrar

    Public Property Llave() As String
        Get
            Return m_Llave
        End Get
        Set
            m_Llave = Value
        End Set
    End Property
    Private m_Llave As String

    Public Sub New()
        Llave = ""
    End Sub
End Class
