' Holds per-form helper objects and two lists, builds the form's controls in the constructor, and
' releases its components on disposal.
Partial Public Class FrmAlm05
    Inherits Form

#Region "Atributos / Utilerias"


    ''' <summary>
    ''' Field initializers run before the constructor body, so these helpers already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Private IClsConfiguraControl As New CLSConfiguraControl
    Private ICLSLlenacontrol As New CLSLlenaControl
    Private iclsDevuelveDts As New CLSdevuelveDts
    Private iclsFuncionesTk As New ClsFuncionesTK


    Private iclsManttoTablas As New ClsManttoTablas
    Private iclsFuncionesSDK As New ClsFuncionesSDK


    Private lIdentMov As New List(Of Integer)
    Private lSustitutos As New List(Of cSustitutos)



#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True, and only if a
            ' components container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally makes the base disposal run even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
