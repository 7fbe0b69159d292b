' Holds the form's shared helper objects, preset numbers, lists and empty tables, builds its
' designer controls on creation, and frees the designer's component container when disposed.
Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private IClsConfiguraControl As New CLSConfiguraControl
    Private IClsFuncionesTK As New ClsFuncionesTK
    Private ICLSdevuelveDts As New CLSdevuelveDts
    Private ICLSLlenaControl As New CLSLlenaControl
    Private IClsManttoTablas As New ClsManttoTablas

    Public iTotalNodos As Integer = 26000
    Dim iIdMolde As Integer = 14018
    Public listaProc1 As New List(Of ClsConceptosCos)

    ''' <summary>
    ''' These tables start empty, so code reading them before they are filled sees no rows rather
    ''' than Nothing.
    ''' </summary>
    Dim dtcomponet As New DataTable
    Dim dtMatPrim As New DataTable
    Dim dtEmpaque As New DataTable
    Public maquinas As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not during finalization, and
            ' only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base disposal still runs even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
