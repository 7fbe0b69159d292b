' Declares FrmIng22's constructor, disposal and shared fields: helper objects, the current user
' id, and bitmap, panel and label lists with page and image counters.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports Newtonsoft.Json


Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private IClsConfiguraControl As New CLSConfiguraControl

    Private ICLSLlenaControl As New CLSLlenaControl
    Private iClsDevuelveDts As New CLSdevuelveDts
    Private IClsManttoTablas As New ClsManttoTablas

    Dim CW As Integer = 989559385
    Dim CH As Integer = -218803893

    ''' <summary>
    ''' Read once per instance, because field initializers run before InitializeComponent in New.
    ''' </summary>
    Private IdUser As Integer = FrmPrincipal.Usuario

    Dim MyBitmaps As New List(Of Bitmap)
    Dim MiPanel As New List(Of Panel)

    ''' <summary>
    ''' Page numbering starts at 1, while the image index starts at 0.
    ''' </summary>
    Dim mPageNumber As Integer = 1
    Dim imgNumber As Integer = 0

    Dim lstEtiqueta As New List(Of strEtiqueta)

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
            ' Sits in Finally so the base form is still disposed if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
