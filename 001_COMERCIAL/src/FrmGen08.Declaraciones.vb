' Holds the form-level state of FrmGen08 (helper-class instances, catalog DataTables, byte and
' integer flags, identifier strings and lists of controls), all created when the form is
' constructed. It also has the constructor that builds the designer controls and the Dispose
' override that releases them.
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.ServiceModel.Description
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json.Linq
Imports System.IdentityModel.Tokens.Jwt
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    'Identificador Empresa.
    Private ICLSIdent As New ClsIdentificadorEmpresa
    'Datatables de tipo Catalogo.
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas
    Dim ICLSRegistroAdminPaq As New RegistroAdminPaq
    Dim dtCatTesoreria As New DataTable
    Dim dtCatGenerales As New DataTable
    Dim dtCatDNLaborales As New DataTable
    Dim dtCatConfiguraciones As New DataTable
    Dim dttCatAConcep As New DataTable
    Dim ATValor As Boolean = False
    '0=No han sido cargados | 1=Si han sido cargados.
    Dim datCargados As Byte = 0
    Dim datCargadosConceptos As Byte = 0
    '0=Activa seleccion de usr.. 1=Desactiva seleccion de usr solo en DoubleClick evt.
    Dim modoSeleccionGrid As Byte = 0
    Dim cajaCheckGrid As Byte = 0
    Dim saltarEspera As Byte = 0
    Dim salirForm As Byte = 0
    Private idEmpresa As String = ""
    Private rutactual As String = ""
    Private identifAnt As String = ""
    Private identNuevo As String = ""
    Dim band As Integer = 0
    Dim Tupla As Integer = 0
    Dim Activa As Integer = 0
    ''' <summary>
    ''' Starts at -1, unlike the other numeric flags here, which start at 0.
    ''' </summary>
    Dim fichaCarga As Short = -1
    Dim identificador As String = ""
    Dim IDClienteStock As String = ""
    Dim ValorTxtCS As String = ""
    Dim IDCStock As String = ""
    Dim ACStock As Integer = 0
    Dim BCStock As String = ""
    Dim dtCStock As New DataTable
    Dim expanded As New List(Of Boolean)()
    Dim grSize As New List(Of System.Drawing.Size)()
    ''' <summary>
    ''' Weekday names in Spanish, Monday first, so index 0 is "LUNES" and index 6 is "DOMINGO".
    ''' </summary>
    Dim sSemana As New List(Of String) From {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"}
    ''' <summary>
    ''' These three control lists start empty and hold no controls until code adds them.
    ''' </summary>
    Dim txtJornadaSem As New List(Of System.Windows.Forms.TextBox)
    Dim txtComidaSem As New List(Of System.Windows.Forms.TextBox)
    Dim lDgvPermisos As New List(Of System.Windows.Forms.DataGridView)
    Dim dtsCatIngenieria As New DataSet
    Dim valorD As String = ""
#End Region

    'Requerido por el Diseñador de Windows Forms

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call. When disposing is False
            ' the call comes from finalization, and managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form release must always happen, or the window's resources are left behind.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
