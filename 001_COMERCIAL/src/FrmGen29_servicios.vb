<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen29_servicios
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Mensaje As PictureBox
    Friend WithEvents Mensajes As Label
    Friend WithEvents lblTitulo As Label
    Friend WithEvents pnlMensaje As Panel
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents colProdID As DataGridViewTextBoxColumn
    Friend WithEvents colCodig As DataGridViewTextBoxColumn
    Friend WithEvents colNombre As DataGridViewTextBoxColumn
    Friend WithEvents colUnid As DataGridViewTextBoxColumn
    Friend WithEvents colRequer As DataGridViewTextBoxColumn
    Friend WithEvents colCodServicio As DataGridViewTextBoxColumn
    Friend WithEvents colSubGr As DataGridViewTextBoxColumn
    Friend WithEvents colIdent As DataGridViewTextBoxColumn
    Friend WithEvents colCodPad As DataGridViewTextBoxColumn
    Friend WithEvents colProduc As DataGridViewTextBoxColumn
    Friend WithEvents colGrup As DataGridViewTextBoxColumn
    Friend WithEvents colTipo As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Field initializers like this one run before the constructor body, so each helper object
    ''' exists before InitializeComponent is called.
    ''' </summary>
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' Declared Private and WithEvents, so only this class can attach Handles clauses to this
    ''' BindingSource's events.
    ''' </summary>
    Private WithEvents bdsDatos As New BindingSource

    Dim sdk_pro As New SDK_PRO
    ''' <summary>
    ''' These Integer fields start at 0 until code assigns them.
    ''' </summary>
    Dim datoSelec As Integer
    Dim datoGuardado As Integer
    Dim datoSelcBoton As Integer

    ''' <summary>
    ''' InitializeComponent must run here before any designer control is used, because the control
    ''' fields stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True),
            ' not when the finalizer runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base Form still releases its window and resources even if
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
