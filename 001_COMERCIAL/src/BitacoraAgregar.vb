''' <summary>
''' Holds five string fields (Licencia1, Licencia2, Identificador, Componente, Valor), each exposed
''' as a property that reads and writes its own private field with no validation or trimming. The
''' constructor sets every property to an empty string, so a new instance never returns Nothing.
''' Licencia1, Licencia2 and Identificador match the same-named properties on LicenciaRegistrar.
''' </summary>
Public Class BitacoraAgregar
    Public Property Licencia1() As String
        Get
            Return m_Licencia1
        End Get
        Set
            m_Licencia1 = Value
        End Set
    End Property
    Private m_Licencia1 As String
    Public Property Licencia2() As String
        Get
            Return m_Licencia2
        End Get
        Set
            m_Licencia2 = Value
        End Set
    End Property
    Private m_Licencia2 As String
    Public Property Identificador() As String
        Get
            Return m_Identificador
        End Get
        Set
            m_Identificador = Value
        End Set
    End Property
    Private m_Identificador As String
    Public Property Componente() As String
        Get
            Return m_Componente
        End Get
        Set
            m_Componente = Value
        End Set
    End Property
    Private m_Componente As String
    Public Property Valor() As String
        Get
            Return m_Valor
        End Get
        Set
            m_Valor = Value
        End Set
    End Property
    Private m_Valor As String

    Public Sub New()
        Licencia1 = ""
        Licencia2 = ""
        Identificador = ""
        Componente = ""
        Valor = ""
    End Sub
End Class
