Partial Class FrmApt01
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private iclsDevuelveDts As New CLSdevuelveDts
    Private iclsLlenaControl As New CLSLlenaControl
    Private iclsConfiguraControl As New CLSConfiguraControl
    Private iclsFuncionesSDK As New ClsFuncionesSDK
    Private iclsManttoTablas As New ClsManttoTablas
    Private iClsFuncionesTK As New ClsFuncionesTK
    Private IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    Dim sdk_pro As New SDK_PRO
    Dim dtF3 As New DataTable
    Dim dCostoGI As Double = 0
    Dim dCostoGA As Double = 0

    Dim k As String = Nothing
    Public renSelec As Integer = 0
    Dim r As Rectangle
    Dim sTipoCapa As String = ""
    Dim nodoP As New AdvancedDataGridView.TreeGridNode

    Dim bSubProd As Boolean = 0
    Dim iRenSub As Integer = 0
    Dim bGuardar As Boolean = 0

    Public ldatos As New List(Of datosCorreo)

End Class
