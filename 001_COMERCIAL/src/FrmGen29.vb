' Declares the designer-side members of a Windows Forms form: grid columns, a radio button, two
' text boxes and a label as Friend WithEvents fields, plus a compile-time constant and three
' private fields for per-form state.
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls, and assigning a new
    ''' instance to a field moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cColo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProceso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtClaveProceso As TextBox
    Friend WithEvents txtClaveProceso2 As TextBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents OrdproDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents CodigoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProductoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProcesoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents AvanceDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents CantidadDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents EntregadoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents EstatusDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents texto As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' As a Const it is inlined where used and shared by every instance, so it cannot differ per
    ''' form.
    ''' </summary>
    Private Const _ciTarget As Int32 = 70

    ''' <summary>
    ''' These start as Nothing and 0 and, being Private, are reachable from every part of this
    ''' partial class but nowhere else.
    ''' </summary>
    Private sTipo As String
    Private iInicio As Integer
    Private iFinal As Integer
End Class
