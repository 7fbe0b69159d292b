' Holds one component line of a material-requirements record: product and component codes,
' description, quantity, price, warehouse code and a status text. Each private field is exposed
' through a property with no declared type, so callers read and write Object values.
Imports System.Data.SqlClient
Public Class ClsCompMRP
    Private sCodPro As String = Nothing
    Public Property sCodPro_CompMRP()
        Get
            Return sCodPro
        End Get
        Set(sCod As Object)
            sCodPro = sCod
        End Set
    End Property
    Private sCodigo As String = Nothing
    Public Property sCodigo_CompMRP()
        Get
            Return sCodigo
        End Get
        Set(sCod As Object)
            sCodigo = sCod
        End Set
    End Property
    Private sDescrip As String = Nothing
    Public Property sDescrip_CompMrp()
        Get
            Return sDescrip
        End Get
        Set(sDes As Object)
            sDescrip = sDes
        End Set
    End Property
    Private dCantidad As Double = 0.0
    Public Property dCantidad_CompMRP()
        Get
            Return dCantidad
        End Get
        Set(dCanti As Object)
            dCantidad = dCanti
        End Set
    End Property

    Private dPrecio As Double = 0.0
    Public Property dPrecio_CompMRP()
        Get
            Return dPrecio
        End Get
        Set(dPre As Object)
            dPrecio = dPre
        End Set
    End Property
    Private sCodAlm As String = Nothing
    Public Property sCodAlm_CompMRP()
        Get
            Return sCodAlm
        End Get
        Set(sCod As Object)
            sCodAlm = sCod
        End Set
    End Property
    Private sAlta As String = Nothing
    Public Property sAlta_CompMRP()
        Get
            Return sAlta
        End Get
        Set(sAl As Object)
            sAlta = sAl
        End Set
    End Property

End Class
