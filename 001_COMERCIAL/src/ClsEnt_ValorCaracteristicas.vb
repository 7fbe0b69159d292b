''' <summary>
''' Holds an Integer value id, an Integer IdCaract, and the strings DescripLarg and DescripCor. As
''' in ClsEnt_Caracteristicas, IdValor starts at -1 from its initializer, but the constructor's
''' Nothing sets it to 0. Each untyped property exposes its field as Object and converts on
''' assignment.
''' </summary>
Public Class ClsEnt_ValorCaracteristicas
    Private IdValor As Integer = -1
    Private IdCaract As Integer
    Private DescripLarg As String
    Private DescripCor As String

    Public Sub New()
        IdValor = Nothing
        IdCaract = Nothing
        DescripLarg = Nothing
        DescripCor = Nothing
    End Sub

    Public Property IdValor_ValorCaracteristicas()
        Get
            Return IdValor
        End Get

        Set(ByVal value)
            IdValor = value
        End Set
    End Property

    Public Property IdCaract_ValorCaracteristicas()
        Get
            Return IdCaract
        End Get

        Set(ByVal value)
            IdCaract = value
        End Set
    End Property

    Public Property DescripLarg_ValorCaracteristicas()
        Get
            Return DescripLarg
        End Get

        Set(ByVal value)
            DescripLarg = value
        End Set
    End Property

    Public Property DescripCor_ValorCaracteristicas()
        Get
            Return DescripCor
        End Get

        Set(ByVal value)
            DescripCor = value
        End Set
    End Property

End Class
