' Holds the form's helper objects and two data tables, builds the designer layout in the
' constructor, and frees designer components on disposal.
Imports System.ServiceModel
Imports Newtonsoft.Json
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim iclsDevuelveDts As New CLSdevuelveDts
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenacontrol As New CLSLlenaControl
    Dim iclsFuncionesSDK As New ClsFuncionesSDK
    Dim iclsManttoTablas As New ClsManttoTablas
    Dim iClsFuncionesTK As New ClsFuncionesTK
    Dim dtOrdProd As New DataTable
    Dim dtAlm As New DataTable
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be read before assignment.
    ''' </summary>
    Dim idents As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
