''' <summary>
''' Mutable record holding two identifiers, a process key and two Double figures; every property
''' passes straight through to its private field, so nothing is checked, trimmed or converted, and
''' unassigned strings read as Nothing while the numbers read 0.
''' </summary>
Public Class ClsConceptosCos

    ''' <summary>
    ''' Kept as text even though identifiers like these might be numeric elsewhere; the getters
    ''' return exactly what was set.
    ''' </summary>
    Private idProdu As String
    Private idMolde As String
    Private cveProceso As String
    Private prod_hr As Double
    Private rH As Double

    Property DidProdu As String
        Get
            Return Me.idProdu
        End Get
        Set(value As String)
            Me.idProdu = value
        End Set
    End Property

    Property DidMolde As String
        Get
            Return Me.idMolde
        End Get
        Set(value As String)
            Me.idMolde = value
        End Set
    End Property

    Property DcveProceso As String
        Get
            Return Me.cveProceso
        End Get
        Set(value As String)
            Me.cveProceso = value
        End Set
    End Property

    Property Dprod_hr As Double
        Get
            Return Me.prod_hr
        End Get
        Set(value As Double)
            Me.prod_hr = value
        End Set
    End Property

    Property DrH As Double
        Get
            Return Me.rH
        End Get
        Set(value As Double)
            Me.rH = value
        End Set
    End Property

End Class
