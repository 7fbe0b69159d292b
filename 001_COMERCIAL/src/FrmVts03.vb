' Declares the controls and data fields of a Windows Forms form: data grids with their text-box
' columns, date pickers, labels inside panels, two text boxes, a drop-down tool strip button with
' three menu items, and three background workers. It also declares two DataTable fields and two
' string fields. Marked DesignerGenerated and declared Partial, this part holds declarations only,
' with no methods or event handlers.
Imports Newtonsoft
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Vb = Microsoft.VisualBasic
Imports System.Runtime.Serialization.Json
Imports System.Security
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to each control's events through Handles clauses, and Friend
    ''' makes every field reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents dgvEntregasP As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
    ''' touch these controls directly. When RunWorkerAsync is called from the UI thread,
    ''' ProgressChanged and RunWorkerCompleted are raised back on that thread.
    ''' </summary>
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A DateTimePicker Value carries a time of day as well as the date, so date-only comparisons
    ''' should use its Date part.
    ''' </summary>
    Friend WithEvents dtpFechaCam As System.Windows.Forms.DateTimePicker
    Friend WithEvents folioP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtpDFechaEN As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unidD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaplan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FechaD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtUMedida1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUMedida2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Clicking the drop-down button opens its three menu items, and each item raises its own Click
    ''' event.
    ''' </summary>
    Friend WithEvents tstEntregasP As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tstCrearEP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstEliminarEP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstGuardarCambiosEP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechanue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidadr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn

    'dts
    Dim dttTodosDatos, dttDatosEntregasP As DataTable

    ''' <summary>
    ''' A class-level Dim field is Private and starts as Nothing, so any read before assignment
    ''' yields Nothing rather than a string.
    ''' </summary>
    Dim rutactual As String
    Dim rutatemp As String
End Class
