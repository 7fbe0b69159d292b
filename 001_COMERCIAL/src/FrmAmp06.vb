' Declares the form's controls, grid columns, helper objects and working fields, and releases the
' designer's component container when the form is disposed.
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAmp06
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on explicit disposal (disposing True), not from
            ' finalization, and is skipped when it is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnDesde As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtDesde As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnHasta As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents txtHasta As TextBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents grdCodigo2C As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdNombrePC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdUnidadC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdCantidadC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdDisponibleC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdSaldoC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdCantidad_uC As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the only image column among the grid columns declared here; all the others hold
    ''' text.
    ''' </summary>
    Friend WithEvents cSeleccionC As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSerie As DataGridViewTextBoxColumn
    Friend WithEvents cIdent As DataGridViewTextBoxColumn

    ''' <summary>
    ''' In Visual Basic these field initializers run before the constructor body, so these objects
    ''' already exist when InitializeComponent is called.
    ''' </summary>
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim iclsDevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenacontrol As New CLSLlenaControl
    Private iclsFuncionesSDK As New ClsFuncionesSDK
    Dim iclsManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' It starts as an empty DataTable with no columns, so it is never Nothing.
    ''' </summary>
    Dim dtConsolidado As New DataTable

    ''' <summary>
    ''' It holds 0 until assigned, and serie holds Nothing.
    ''' </summary>
    Dim iNivel As Integer

    Private serie As String

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
