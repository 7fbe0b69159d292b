' Declares part of a Windows Forms form: the grid column fields, one instance of each helper
' class, form-level state variables and a constructor that builds the controls. Field initializers
' run before the constructor body, so the helpers and the default values exist by the time
' InitializeComponent runs.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVts05
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form release its resources even if disposing the
        ' component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call, not during finalization,
            ' and only if it was created.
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
    ''' WithEvents lets any handler with a Handles clause on these columns attach automatically when
    ''' the designer assigns them.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents CCODIGOP01 As DataGridViewTextBoxColumn
    Friend WithEvents CNOMBREP01 As DataGridViewTextBoxColumn
    Friend WithEvents CPRECIO1 As DataGridViewTextBoxColumn
    Friend WithEvents descuento As DataGridViewTextBoxColumn
    Friend WithEvents CLIENTEPRO As DataGridViewTextBoxColumn
    Friend WithEvents CIMPORTE01 As DataGridViewTextBoxColumn
    Friend WithEvents FECHA_MOD As DataGridViewTextBoxColumn
    Friend WithEvents REVISION As DataGridViewTextBoxColumn
    Friend WithEvents DOLARES As DataGridViewCheckBoxColumn
    Friend WithEvents CARTA_A As DataGridViewCheckBoxColumn
    Friend WithEvents MICROBIO As DataGridViewCheckBoxColumn
    Friend WithEvents FLUORINADO As DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Dim at class level makes these Private, so each form instance gets its own helper objects.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    Dim IClsAutomatizacionOffice As New ClsAutomatizacionOffice
    Dim IClsFuncionesAdminPAQ As New ClsFuncionesAdminPAQ

    '---------------------------VARIABLES GLOBALES-------------------------------------
    Dim dttClienteLista As New DataTable
    ''' <summary>
    ''' These String fields stay Nothing until something assigns them.
    ''' </summary>
    Dim idClien As String 'variable de dataload
    Dim idProd As String 'variable de dataload
    Dim codigoProd As String 'variable de dataload
    Dim uEmpaque As Decimal = 0
    Dim descuentoAnterior As Decimal = 0
    '---------------------------VARIABLES GLOBALES-------------------------------------
    Dim BbanderaF3 As Byte = 0    '--- variable para controlar la apertura de pantalla de busqueda
    Dim datCargados As Byte = 0   '---variable para revisar si ya se cargaron los datos
    Dim rutactual As String
    Dim rutatemp As String

    Dim contarfilas As Integer

    Dim ajuste As Double
    Dim valor As String

    Dim MUdP As Integer = 0
    Dim edoCost As Integer = 0
    Dim decim As Integer = 0
    Dim ndig As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run here before any control or column field is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
