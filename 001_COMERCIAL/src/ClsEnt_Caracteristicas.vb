''' <summary>
''' Holds an Integer id, a code, a description and an Integer order. The field initializer sets
''' IdCaract to -1, but the constructor then assigns Nothing, which for Integer means 0, so a new
''' instance reports 0. The untyped properties expose every field as Object.
''' </summary>
Public Class ClsEnt_Caracteristicas
    Private IdCaract As Integer = -1
    Private Codigo As String
    Private Descrip As String
    Private Orden As Integer

    Public Sub New()
        IdCaract = Nothing
        Codigo = Nothing
        Descrip = Nothing
        Orden = Nothing
    End Sub

    Public Property IdCaract_Caracteristica()
        Get
            Return IdCaract
        End Get

        Set(ByVal value)
            IdCaract = value
        End Set
    End Property

    Public Property Codigo_caracteristicas()
        Get
            Return Codigo
        End Get

        Set(ByVal value)
            Codigo = value
        End Set
    End Property

    Public Property Descrip_Caracteristica()
        Get
            Return Descrip
        End Get

        Set(ByVal value)
            Descrip = value
        End Set
    End Property

    Public Property Orden_Caracteristicas()
        Get
            Return Orden
        End Get

        Set(ByVal value)
            Orden = value
        End Set
    End Property

End Class
