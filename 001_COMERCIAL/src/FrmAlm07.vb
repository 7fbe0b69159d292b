' Declares part of a designer-generated Windows Forms form: two DataGridView grids with their
' typed columns, labels, panels, a ToolStrip with three buttons, a combo box, a date picker and
' three state fields. Every control is declared Friend WithEvents, so other parts of the class can
' attach handlers through Handles clauses.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAlm07
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnMulti As Button
    Friend WithEvents dgvCapaMulti As DataGridView
    Friend WithEvents cSerieM As DataGridViewTextBoxColumn
    Friend WithEvents cPedimentoM As DataGridViewTextBoxColumn
    Friend WithEvents cFechaM As DataGridViewTextBoxColumn
    Friend WithEvents cLoteM As DataGridViewTextBoxColumn
    Friend WithEvents cFabricacionM As DataGridViewTextBoxColumn
    Friend WithEvents cCaducidadM As DataGridViewTextBoxColumn
    Friend WithEvents cDisponibleM As DataGridViewTextBoxColumn
    Friend WithEvents cCantidadM As DataGridViewTextBoxColumn
    Friend WithEvents cIdCapaM As DataGridViewTextBoxColumn
    Friend WithEvents cFolioM As DataGridViewTextBoxColumn
    Friend WithEvents idMP As DataGridViewTextBoxColumn
    Friend WithEvents codigoMP As DataGridViewTextBoxColumn
    Friend WithEvents nombreMP As DataGridViewTextBoxColumn
    ''' <summary>
    ''' almacenMP is the one combo box column, so its cells take a value from a list instead of free
    ''' text.
    ''' </summary>
    Friend WithEvents almacenMP As DataGridViewComboBoxColumn
    Friend WithEvents cantidadMP As DataGridViewTextBoxColumn
    Friend WithEvents cConsumos As DataGridViewTextBoxColumn
    Friend WithEvents Sorden As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlMovCapas As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents lblCapaSupr As Label
    Friend WithEvents lblCapa As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents tsbAceptaLote As ToolStripButton
    Friend WithEvents tsbCancelaLote As ToolStripButton
    Friend WithEvents tsbAgregaCapa As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmbAduana As ComboBox
    Friend WithEvents dtpFechaProd As DateTimePicker
    ''' <summary>
    ''' dgvCapas has six text columns, C01 to C05 plus cIdCapa, all declared below.
    ''' </summary>
    Friend WithEvents dgvCapas As DataGridView
    Friend WithEvents C01 As DataGridViewTextBoxColumn
    Friend WithEvents C02 As DataGridViewTextBoxColumn
    Friend WithEvents C03 As DataGridViewTextBoxColumn
    Friend WithEvents C04 As DataGridViewTextBoxColumn
    Friend WithEvents C05 As DataGridViewTextBoxColumn
    Friend WithEvents cIdCapa As DataGridViewTextBoxColumn

    ''' <summary>
    ''' sIdAlmacen is Public, so code outside the class can read or assign it, unlike the other
    ''' fields.
    ''' </summary>
    Public sIdAlmacen As String


    ''' <summary>
    ''' A class-level Dim makes this a private field; it stays 0 until assigned.
    ''' </summary>
    Dim iRenEnter As Integer

    ''' <summary>
    ''' As a String field, sTipoCapa is Nothing until something assigns it.
    ''' </summary>
    Dim sTipoCapa As String

End Class
