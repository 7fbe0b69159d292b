' Declares the form's shared state: helper objects created with each form instance, flag fields, a
' tree-grid node, a color array and typed lists, plus the constructor and the Dispose override.
' Because partial class parts share one instance, other parts of FrmAmp01 can read and change
' these fields.
Imports AdvancedDataGridView

Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iclsDevuelveDts As New CLSdevuelveDts
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenacontrol As New CLSLlenaControl
    Dim iclsFuncionesSDK As New ClsFuncionesSDK
    Dim iclsManttoTablas As New ClsManttoTablas
    Dim iclsFuncionesTk As New ClsFuncionesTK
    Dim sdk_pro As New SDK_PRO
    Dim iclsCapas As New OdbConnection.clsCapas
    Public r As Rectangle = New Rectangle
    Dim bGrabado As Byte = 0

    ''' <summary>
    ''' The integer 0 converts to False here.
    ''' </summary>
    Dim banderaInsumos As Boolean = 0

    Dim nodoP As TreeGridNode = New TreeGridNode
    ''' <summary>
    ''' There are eleven colors, and PaleTurquoise appears twice, at indexes 3 and 10.
    ''' </summary>
    Public arregloColor() As Color = {Color.YellowGreen, Color.LightSteelBlue, Color.PaleGoldenrod, _
                                      Color.PaleTurquoise, Color.SpringGreen, Color.Moccasin, Color.Khaki, Color.DarkKhaki, Color.DarkSeaGreen, Color.PaleGreen, Color.PaleTurquoise}

    Dim BbanderaF3 As Byte = 0
    Dim banAgregaMp As Integer = 1

    Dim lSustitutos As List(Of cSustitutos) = New List(Of cSustitutos)
    Dim clsSustituto As New cSustitutos
    Dim lAcumulado As List(Of acumulado) = New List(Of acumulado)
    Dim lIdentMov As List(Of Integer) = New List(Of Integer)

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before other code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form dispose still runs if disposing components throws.
        Try
            ' components is skipped when disposing is False or when no components were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
