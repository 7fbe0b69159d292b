Imports System.Math
Imports Newtonsoft.Json
Imports Microsoft.Reporting.WinForms
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.ServiceModel

Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

#Region "Declara Objetos"
    Private ICLSdevuelveDts As New CLSdevuelveDts()
    Private IClsConfiguraControl As New CLSConfiguraControl()
    Private ICLSLlenaControl As New CLSLlenaControl()
    Private IClsManttoTablas As New ClsManttoTablas()
    Private iClsFuncionesSDK As New ClsFuncionesSDK()
    Private dIdPedido As Double = 0
    Private columna As Integer = 1

    Private LlaveDocto As SDK_ADMW.tLlaveDocto = New SDK_ADMW.tLlaveDocto
    Dim r As Rectangle = New Rectangle
    Private varClienteStock As Byte = 0
    Dim lsProveedor As New List(Of String)
#End Region

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose still runs if disposing the components throws, so
        ' the form's own handles are always released.
        Try
            ' Components are disposed only on an explicit Dispose call. When disposing is False
            ' the call comes from finalization, and managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
