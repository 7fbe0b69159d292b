''' <summary>
''' Holds four values: three Integer fields and one String field. The properties are declared
''' without a type, so they are Object, and assignments are converted to the field's type at
''' runtime. A new instance has 0 in each Integer field and Nothing in valorcarac.
''' </summary>
Public Class ClsEnt_CaractValor
    Private idcaractva As Integer
    Private cidmodel01 As Integer
    Private cidprodu01 As Integer
    Private valorcarac As String

    Public Sub New()
        valorcarac = Nothing
    End Sub

    Public Property idcaractva_caractvalor()
        Get
            Return idcaractva
        End Get
        Set(ByVal value)
            idcaractva = value
        End Set
    End Property

    Public Property cidmodel01_caractvalor()
        Get
            Return cidmodel01
        End Get
        Set(ByVal value)
            cidmodel01 = value
        End Set
    End Property

    Public Property cidprodu_caractvalor()
        Get
            Return cidprodu01
        End Get
        Set(ByVal value)
            cidprodu01 = value
        End Set
    End Property

    Public Property valorcarac_caractvalor()
        Get
            Return valorcarac
        End Get
        Set(ByVal value)
            valorcarac = value
        End Set
    End Property

End Class
