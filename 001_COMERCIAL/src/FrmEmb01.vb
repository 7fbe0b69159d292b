' Declares the controls and form-level working state of the FrmEmb01 window. The controls are
' panels, two grids with typed columns, folio and reason combo boxes, a password text box, move
' and suspend toolbar items, a picture box and a background worker. The fields are DataTables and
' scalar values. Because the class is Partial, the compiler merges these members with every other
' Partial Class FrmEmb01 declaration into one Form type, so any method of that type can read or
' replace the fields. The Imports apply to this file only, and importing System.IO.File lets its
' shared members be called without the class name.
Imports CLIBLibreria
Imports Librerias.ClsMetodos
Imports CLIBPROC
Imports CLIBProc2
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.File
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.ServiceModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned; until
    ''' something is assigned it holds Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Private WithEvents lets Handles clauses in this class attach to each panel's events, and
    ''' Private keeps the panels out of reach of other classes, unlike the Friend controls, which
    ''' any code in the same assembly can use.
    ''' </summary>
    Private WithEvents Panel12 As System.Windows.Forms.Panel
    Private WithEvents Panel7 As System.Windows.Forms.Panel
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents Panel14 As System.Windows.Forms.Panel
    Private WithEvents Panel16 As System.Windows.Forms.Panel
    Private WithEvents Panel17 As System.Windows.Forms.Panel
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents Panel9 As System.Windows.Forms.Panel
    Private WithEvents Panel10 As System.Windows.Forms.Panel
    Private WithEvents Panel13 As System.Windows.Forms.Panel
    Private WithEvents Panel15 As System.Windows.Forms.Panel
    Private WithEvents Panel18 As System.Windows.Forms.Panel
    Private WithEvents Panel19 As System.Windows.Forms.Panel
    Private WithEvents Panel20 As System.Windows.Forms.Panel
    Private WithEvents Panel21 As System.Windows.Forms.Panel
    Private WithEvents Panel23 As System.Windows.Forms.Panel
    Private WithEvents Panel24 As System.Windows.Forms.Panel
    Private WithEvents Panel25 As System.Windows.Forms.Panel
    Private WithEvents Panel27 As System.Windows.Forms.Panel
    Private WithEvents Panel26 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread. ProgressChanged and
    ''' RunWorkerCompleted are raised on the thread that called RunWorkerAsync when that thread is
    ''' the UI thread. Form controls should therefore be changed from those two events, not from
    ''' DoWork.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A split button has a clickable main part and a drop-down arrow; the three ToolStripMenuItem
    ''' fields that follow have the type used for drop-down entries.
    ''' </summary>
    Friend WithEvents tstMover As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents moverUnidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents moverFolioExistente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents moverFolioNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate grid fields; the dtLote2 DataTable declared further down is an independent
    ''' field, and nothing in these declarations binds it to dgvLote2.
    ''' </summary>
    Friend WithEvents dgvLote As System.Windows.Forms.DataGridView
    Friend WithEvents dgvLote2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A plain TextBox shows its text as typed unless PasswordChar or UseSystemPasswordChar is set
    ''' on it.
    ''' </summary>
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents tstSuspencion As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbMotivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFolio As System.Windows.Forms.ComboBox
    Friend WithEvents folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipodocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Although its name suggests a text column, this field is typed as a check box column, so its
    ''' cell values are check states rather than text, as with Column28 and
    ''' DataGridViewCheckBoxColumn1.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level declares Private instance fields; each String here starts as Nothing, so
    ''' any read before assignment must allow for a Nothing value rather than an empty string.
    ''' </summary>
    Dim campo As String
    Dim tablas As String
    Dim letra As String
    ''' <summary>
    ''' Each DataTable field starts as Nothing and has no columns or rows until code creates or
    ''' fills it; every form instance gets its own set.
    ''' </summary>
    Dim dtDocumento As DataTable
    Dim dtDirecion As DataTable
    Dim dtProducto As DataTable
    Dim dtEmbarque As DataTable
    Dim idCliente As String
    Dim idProducto As String
    Dim dirEnv As String
    Dim operacion As String
    ''' <summary>
    ''' Int64 ranges up to 9,223,372,036,854,775,807 and the field starts at 0, so a read before any
    ''' assignment returns 0 rather than failing.
    ''' </summary>
    Dim nuevoFolio As Int64
    Dim dtLote2 As DataTable
    ''' <summary>
    ''' Like every Integer field, it starts at 0 until assigned.
    ''' </summary>
    Dim iDecimal As Integer
End Class
