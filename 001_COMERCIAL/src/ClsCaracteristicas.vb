''' <summary>
''' Plain data holder for three text values and one Double quantity; each property reads and writes
''' its private field directly with no validation, so the strings stay Nothing and the quantity 0
''' until assigned.
''' </summary>
Public Class ClsCaracteristicas
    Private Caracteristica1 As String
    Private Caracteristica2 As String
    Private Caracteristica3 As String
    ''' <summary>
    ''' Accepts any Double, including negative or zero, since Dcantida passes values through
    ''' unchanged.
    ''' </summary>
    Private cantida As Double


    Property DCaracteristica1 As String
        Get
            Return Caracteristica1
        End Get
        Set(value As String)
            Caracteristica1 = value
        End Set
    End Property

    Property DCaracteristica2 As String
        Get
            Return Caracteristica2
        End Get
        Set(value As String)
            Caracteristica2 = value
        End Set
    End Property

    Property DCaracteristica3 As String
        Get
            Return Caracteristica3
        End Get
        Set(value As String)
            Caracteristica3 = value
        End Set
    End Property

    Property Dcantida As Double
        Get
            Return Me.cantida
        End Get
        Set(value As Double)
            Me.cantida = value
        End Set
    End Property

End Class
