Imports CG4_TOKEN_LORLERELi

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

#Region "DECLARACION DE VARIABLES"

    Private IClsConfiguraControl As New CLSConfiguraControl
    Private ICLSLlenaControl As New CLSLlenaControl
    Private IClsDevuelveDts As New CLSdevuelveDts
    Private IClsManttoTablas As New ClsManttoTablas
    Private iClsFuncionesTK As New ClsFuncionesTK
    Private iClsFuncionesSDK As New ClsFuncionesSDK
    Private IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    Private sdk_pro As New SDK_PRO
    Public r As New Rectangle
    Private datos As New List(Of ClsCaracteristicas)
    Private LlaveDocto As New SDK_ADMW.tLlaveDocto
    Private varClienteStock As Byte = 0
    Public bTranExisto As Byte = 0
    Private lstFormulas As New List(Of String)
    Private lstFrmDocto As New List(Of String)

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on explicit disposal, since from a finalizer other managed objects may already
            ' be collected; components stays Nothing when no designer components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
