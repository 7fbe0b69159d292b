<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVts01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region "Variables"
    ''' <summary>
    ''' VB runs these field initializers after the base Form constructor and before
    ''' InitializeComponent, so the helper objects already exist when the controls are built.
    ''' </summary>
    Private IClsConfiguraControl As New CLSConfiguraControl
    Private IClsDevuelveDts As New CLSdevuelveDts
    Private IClsLlenaControl As New CLSLlenaControl
    Private IClsManttoTablas As New ClsManttoTablas
    Private IClsFuncionesTk As New ClsFuncionesTK
    Private IClsAutomatizacionOffice As New ClsAutomatizacionOffice

    ''' <summary>
    ''' Byte holds only 0 to 255, and storing a value outside that range raises an
    ''' OverflowException.
    ''' </summary>
    Public bandera As Byte = 0
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control is read. Until then every WithEvents field
    ''' is Nothing, and no Handles clause is attached.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The runtime calls this with disposing True from Dispose() and False from the finalizer. Only
    ''' the True path may touch other managed objects, such as the component container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form release its handle and child controls even if disposing
        ' the container throws.
        Try
            ' components stays Nothing when the form holds no container-owned components, so the
            ' check avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
