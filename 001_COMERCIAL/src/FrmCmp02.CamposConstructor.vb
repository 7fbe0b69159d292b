Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSdevuelveDTS As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSManttoTablas As New ClsManttoTablas


    Dim iclsFuncionesTk As New ClsFuncionesTK

    Dim dttMateriasPrimas As New DataTable 'DataTable de materias primas, almacena las materias que se ocupan con su existencia actual
    Dim dttMateriasPrimasM As New DataTable 'temporal
    Dim dttProcesos As New DataTable 'DataTable de los procesos, almacena los productos que se fabricaran, materias primas y cantidad necesaria, etc
    Dim procesos = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose; on the finalizer path they may
            ' already be collected and must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form still releases its resources even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
End Class
