' Builds the form, gives each instance its own helper objects, and adds two hidden grid columns
' once the designer controls exist. When the window handle is destroyed it disposes both
' background workers and then the form itself.
Imports System.ComponentModel
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim IClsDevuelveDts As New CLSdevuelveDts
    Dim IClsLlenaControl As New CLSLlenaControl
    Dim IClsManttoTablas As New ClsManttoTablas
    Dim IClsFuncionesSDK As New ClsFuncionesSDK
    Dim iClsFuncionesTK As New ClsFuncionesTK

    Public Property _cadena As String
        Get
            Return cadena
        End Get
        Set(value As String)
            cadena = value
        End Set
    End Property

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.bg = New BackgroundWorker
        ' This must follow InitializeComponent, because dgvDocumento is created there; both
        ' columns have blank headers and stay invisible.
        dgvDocumento.Columns.Add("Column5", "") : dgvDocumento.Columns("Column5").Visible = False
        dgvDocumento.Columns.Add("Column4", "") : dgvDocumento.Columns("Column4").Visible = False
    End Sub
    Private Sub FrmVts07_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed

        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()

        If OdbConnection.sTipoSistema = "AdminPAQ" Then

        End If
        ' The Disposing check stops a second Dispose call when disposal itself is what destroys
        ' the handle.
        If Not Disposing Then Dispose()

    End Sub


End Class
