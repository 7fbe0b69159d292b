''' <summary>
''' Holds seven strings: Licencia1, Licencia2, Identificador, RazonSocial, CorreoElectronico,
''' Contacto and Telefono. Each is a plain get/set over its own private field, with no format
''' checks, trimming or length limits, so the caller decides what each string contains. The
''' constructor sets all seven to empty strings, so an unfilled property reads as "" rather than
''' Nothing. The first three match the properties of the same names on BitacoraAgregar.
''' </summary>
Public Class LicenciaRegistrar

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
    Public Property RazonSocial() As String
        Get
            Return m_RazonSocial
        End Get
        Set
            m_RazonSocial = Value
        End Set
    End Property
    Private m_RazonSocial As String
    Public Property CorreoElectronico() As String
        Get
            Return m_CorreoElectronico
        End Get
        Set
            m_CorreoElectronico = Value
        End Set
    End Property
    Private m_CorreoElectronico As String
    Public Property Contacto() As String
        Get
            Return m_Contacto
        End Get
        Set
            m_Contacto = Value
        End Set
    End Property
    Private m_Contacto As String
    Public Property Telefono() As String
        Get
            Return m_Telefono
        End Get
        Set
            m_Telefono = Value
        End Set
    End Property
    Private m_Telefono As String

    Public Sub New()
        Licencia1 = ""
        Licencia2 = ""
        Identificador = ""
        RazonSocial = ""
        CorreoElectronico = ""
        Contacto = ""
        Telefono = ""
    End Sub
End Class
