' Builds the form's designer controls in the constructor and gives each form instance its own
' helper objects, plus two empty lists: one of Boolean flags and one of sizes. Dispose frees the
' designer component container only on explicit disposal, and Finally ensures base-form disposal
' still runs if that throws.
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iCLSLlenaControl As New CLSLlenaControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iClsFuncionesTK As New ClsFuncionesTK
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iclsFuncionesSDK As New ClsFuncionesSDK
    Dim expanded As New List(Of Boolean)
    Dim grSize As New List(Of Size)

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

End Class
