Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    Dim IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    Dim pnlMensaje As Byte = False
    ''' <summary>
    ''' True stored in a Byte becomes 255, not 1, so test these flags against False (0).
    ''' </summary>
    Dim datCargados As Byte = True
    Dim idMovimG As String = ""
    Dim STRUNIDADTOTAL As String = ""
    Dim porcentaje As Decimal = 0.0
    Dim fechaOriginal As String = ""
    Dim visibleDTPFecha As Byte = False
    Private WithEvents bsPedidos As New BindingSource
    Private WithEvents bsDetalles As New BindingSource
    ''' <summary>
    ''' Read once when the form is created; later changes to the global value never reach this form.
    ''' </summary>
    Private decim As Integer = CLSVariablesGlobales.DECIMALES

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally still releases the base form even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
