' Holds part of a Windows Forms form: helper objects and tables shared with its other partial
' parts, a constructor that builds the designer controls, and disposal of the designer's
' components.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Librerias.Recortes
Imports System.Net.Http
Imports System.Net.Http.Headers


Partial Public Class FrmIng13

    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

#Region "***********************Declaracion de Objetos**********************************"
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim IClsFuncionesTK As New ClsFuncionesTK
    Dim dttEstrucProducto As New DataTable
    Dim dttProductos As New DataTable
    Dim dttMgw26 As New DataTable

    Dim BbanderaF3 As Byte = 0

#End Region

    ''' <summary>
    ''' InitializeComponent creates the controls, so it runs before any code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally ensures the base form still disposes even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
