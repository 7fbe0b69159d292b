Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    Private ICLSDevuelveDts As New CLSdevuelveDts
    Private ICLSLlenaControl As New CLSLlenaControl
    Private IClsFuncionesTK As New ClsFuncionesTK
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private IClsManttoTablas As New ClsManttoTablas

    Dim dttProductos As New DataTable
    Dim dttPlaneaProd As New DataTable
    Dim dttPlaneaProdOA As New DataTable
    Dim DTTM26 As New DataTable
    Dim dttMoldesNomb As New DataTable
    Dim dttMaquinasNomb As New DataTable
    Dim bTiempoME As Byte = 0
End Class
