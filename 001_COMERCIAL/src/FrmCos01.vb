' Declares the controls of a Windows Forms window, namely grid columns, check boxes, text boxes,
' labels, panels, a date picker and a toolbar, plus six public fields that hold values for the
' form. Each control is a Friend WithEvents field, so methods of this class can handle its events
' with a Handles clause, and code in the same assembly can reach the control directly. The class
' is Partial and marked DesignerGenerated, so these declarations belong to the Windows Forms
' designer. Every control field stays Nothing until a control is created and assigned to it, so
' nothing may touch them before then.
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.ServiceModel.Channels
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports AdvancedDataGridView
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A grid column shows only after it is added to a DataGridView's Columns collection, so
    ''' declaring it here does not place it in any grid.
    ''' </summary>
    Friend WithEvents CcostoMp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CimportMp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text is always a String, so numeric use needs a conversion, and empty or non-numeric
    ''' text makes conversions such as CDec throw.
    ''' </summary>
    Friend WithEvents txtDecimal As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' These are independent CheckBox controls rather than RadioButtons, so any number of them can
    ''' be checked at once unless handler code clears the others.
    ''' </summary>
    Friend WithEvents chkUltimo As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromedio As System.Windows.Forms.CheckBox
    Friend WithEvents chkEstandar As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtTotalProd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtUnid As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value always holds a DateTime even if the user never changes it, so reading it never yields
    ''' an empty date.
    ''' </summary>
    Friend WithEvents dtpFechaCorte As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkRango As System.Windows.Forms.CheckBox
    Friend WithEvents CmbOrd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkAsignado As System.Windows.Forms.CheckBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cnombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Calmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ccantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cunidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cexistencias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cprecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cneto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cdescuento1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cdescuento2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cproceso2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlEstructura As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAceptarEstru As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCanEstruc As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Of the grids declared here, this is the only one declared as a DataGridView.
    ''' </summary>
    Friend WithEvents dgvEstructura As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite its name this is a DataGridViewImageColumn, so its cells display images, not text.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' An Integer field starts at 0, so 0 cannot be told apart from a value that was never
    ''' assigned.
    ''' </summary>
    Public idProd As Integer
    ''' <summary>
    ''' Both costs are kept as String, so readers must convert them before arithmetic and must allow
    ''' for Nothing or non-numeric text.
    ''' </summary>
    Public costoDirec As String
    Public costoProd1 As String
    Public renExcel As Integer
    ''' <summary>
    ''' String fields start as Nothing until assigned, so callers should check before using them.
    ''' </summary>
    Public sFechaCorte As String
    Public sOrdProdG As String

End Class
