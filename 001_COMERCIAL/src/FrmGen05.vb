' Partial Windows Forms form class that declares the form's designer-managed controls (grid
' columns, buttons, panels, text boxes), its data tables and binding source, and one instance of
' each helper class it uses. The constructor calls InitializeComponent, which has to run before
' any of these controls are used.
Imports System.ComponentModel
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGen05
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents btnFolio As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents txtNomPed As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents txtCodPed As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents CFOLIO As DataGridViewTextBoxColumn
    Friend WithEvents CCODIGOC01 As DataGridViewTextBoxColumn
    Friend WithEvents CRAZONSO01 As DataGridViewTextBoxColumn
    Friend WithEvents CCODIGOP01 As DataGridViewTextBoxColumn
    Friend WithEvents CNOMBREP01 As DataGridViewTextBoxColumn
    Friend WithEvents DEPTO As DataGridViewTextBoxColumn
    Friend WithEvents clave As DataGridViewTextBoxColumn
    Friend WithEvents FECHA As DataGridViewTextBoxColumn
    Friend WithEvents CIMPORTE01 As DataGridViewTextBoxColumn
    Friend WithEvents CFECHAEX01 As DataGridViewTextBoxColumn
    Friend WithEvents CUNIDADES As DataGridViewTextBoxColumn
    Friend WithEvents CUNIDADE03 As DataGridViewTextBoxColumn
    Friend WithEvents ctotalun01 As DataGridViewTextBoxColumn
    Friend WithEvents cunidade01 As DataGridViewTextBoxColumn
    Friend WithEvents cPartida As DataGridViewTextBoxColumn
    Friend WithEvents cConceptoDocto As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These tables stay Nothing until code assigns them, so reading them earlier gives a null
    ''' reference.
    ''' </summary>
    Dim dtEntParciales As DataTable = Nothing
    Dim dtDatos As DataTable = Nothing
    Dim dtReporteFolio As DataTable = Nothing
    ''' <summary>
    ''' Unlike the tables, the binding source exists from construction onward.
    ''' </summary>
    Dim bsDatosFiltrados As New BindingSource

    ''' <summary>
    ''' Each form instance creates its own helper objects.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' The string literal "0" is converted to Byte when the field is initialized, so the flag
    ''' starts at 0.
    ''' </summary>
    Dim datCargados As Byte = "0"
    Dim rutactual As String
    Dim rutatemp As String
    Dim OB As Integer = 1
    Dim txFolio As String
    Dim idDocPed As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
