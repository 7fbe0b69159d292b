' Carries a user's NickName, Correo and Password, along with the Token that Usuarios.Login fills
' in. Because Token is marked JsonIgnore, Newtonsoft.Json leaves it out when the object is
' serialized, so only the three strings travel.
Imports Newtonsoft.Json
Public Class Usuario
    <JsonIgnore()>
    Public Property Token() As Token
        Get
            Return m_Token
        End Get
        Set
            m_Token = Value
        End Set
    End Property
    Private m_Token As Token
    Public Property NickName() As String
        Get
            Return m_NickName
        End Get
        Set
            m_NickName = Value
        End Set
    End Property
    Private m_NickName As String
    Public Property Correo() As String
        Get
            Return m_Correo
        End Get
        Set
            m_Correo = Value
        End Set
    End Property
    Private m_Correo As String
    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set
            m_Password = Value
        End Set
    End Property
    Private m_Password As String
    ''' <summary>
    ''' Only the three strings are set to empty here; Token stays Nothing until Login assigns it.
    ''' </summary>
    Public Sub New()
        NickName = ""
        Correo = ""
        Password = ""
    End Sub
End Class
