' Designer-side half of a report form: it holds helper objects and state that live as long as the
' form, and declares the controls for start and end ranges of activity, operator and folio, a
' concept picker, a grid and a checkbox. The constructor builds the controls through
' InitializeComponent. Dispose releases the designer component container first, then always hands
' off to the base form.
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form

#Region "CLASES - VARIABLES"

    ''' <summary>
    ''' Created with the form, so each open form gets its own helper instances, and they last as
    ''' long as it does.
    ''' </summary>
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private iCLSdevuelveDts As New CLSdevuelveDts
    Private iclsFuncionesTK As New ClsFuncionesTK
    Private iCLSLlenaControl As New CLSLlenaControl
    ''' <summary>
    ''' 0 while the chosen ranges are valid; Aceptar runs the report only then.
    ''' </summary>
    Private incidencia As Integer = 0
    ''' <summary>
    ''' Left at the Integer default of 0 until some handler assigns a concept.
    ''' </summary>
    Private sIdConcep As Integer

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if releasing the components throws.
        Try
            ' disposing is False during finalization, when other managed objects must not be
            ' touched; the Nothing check covers a container that was never created.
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
    ''' WithEvents lets handlers in this class attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents txtActividadIniId As System.Windows.Forms.TextBox
    Friend WithEvents txtOperarioFinId As System.Windows.Forms.TextBox
    Friend WithEvents txtOperarioIniId As System.Windows.Forms.TextBox
    Friend WithEvents grb00 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents txtDesConcep As System.Windows.Forms.TextBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodConcep As System.Windows.Forms.TextBox
    Friend WithEvents btnConcep As System.Windows.Forms.Button
    Friend WithEvents DgvReporte As System.Windows.Forms.DataGridView
    Friend WithEvents txtFolioFinId As System.Windows.Forms.TextBox
    Friend WithEvents txtFolioIniId As System.Windows.Forms.TextBox
    Friend WithEvents btnFolioFin As System.Windows.Forms.Button
    Friend WithEvents btnFolioIni As System.Windows.Forms.Button
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents txtFolioFin As System.Windows.Forms.TextBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents txtFolioIni As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkOP As System.Windows.Forms.CheckBox
End Class
