' Declares the controls and a few private fields for the FrmCos08 form, as one part of a partial
' class. Each control field is Friend WithEvents, so methods of the class can handle its events
' with Handles clauses. Assigning a different control to such a field moves those handlers to the
' new control and detaches them from the old one. The DesignerGenerated attribute marks the class
' for the Windows Forms designer, which creates these controls and keeps the field list in step
' with them. The fields declared with Dim at the end are private state shared by the form's
' methods across calls.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields start as Nothing, so reading a member such as pnlMsg.Visible before a
    ''' control is assigned throws NullReferenceException. Form code that touches these fields has
    ''' to run after the controls are created.
    ''' </summary>
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents PicMsg As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents grbDocto As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnConcepto As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodConcep As System.Windows.Forms.TextBox
    Friend WithEvents TxtDescrip As System.Windows.Forms.TextBox
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each ToolStripButton below is its own WithEvents field, so its Click can be handled by name
    ''' instead of through the ToolStrip1 ItemClicked event.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbConsultar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container clear each other when one is checked. Code that
    ''' reads rdbCostoProd and rdbCostoAdmin as a choice depends on both being in the same
    ''' container.
    ''' </summary>
    Friend WithEvents rdbCostoProd As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCostoAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblAm As System.Windows.Forms.Label
    Friend WithEvents txtCodAlm As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lblNomAlm As System.Windows.Forms.Label
    Friend WithEvents txtDesAlm As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDesConcep As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCodMaq As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDesMaq As System.Windows.Forms.TextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The same rule applies to rdbCantidad and rdbCosto: they exclude each other only while they
    ''' share a parent.
    ''' </summary>
    Friend WithEvents rdbCantidad As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCosto As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents grbProrra As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The column fields that follow let code find a cell by column object, for example
    ''' row.Cells(cMP01.Index). That lookup keeps working if the columns are reordered, while a
    ''' numeric position would not.
    ''' </summary>
    Friend WithEvents dgvProrrateo As System.Windows.Forms.DataGridView
    Friend WithEvents Panel12 As Panel
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents cMP01 As DataGridViewTextBoxColumn
    Friend WithEvents cMP02 As DataGridViewTextBoxColumn
    Friend WithEvents cMP03 As DataGridViewTextBoxColumn
    Friend WithEvents cCostoTotal As DataGridViewTextBoxColumn
    Friend WithEvents cMP04 As DataGridViewTextBoxColumn
    Friend WithEvents cMP05 As DataGridViewTextBoxColumn
    Friend WithEvents cMP06 As DataGridViewTextBoxColumn
    Friend WithEvents cIdMovi As DataGridViewTextBoxColumn
    Friend WithEvents idDocumento As DataGridViewTextBoxColumn
    Friend WithEvents cFolio As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Because tsbEliminar is declared apart from the other toolbar buttons, its Click needs its
    ''' own handler.
    ''' </summary>
    Friend WithEvents tsbEliminar As ToolStripButton
    Friend WithEvents pnlProrra As Panel
    ''' <summary>
    ''' dgvConsulta, dgvBitacora and dgvProrrateo are separate grids. Each one raises its own events
    ''' and keeps its own row collection.
    ''' </summary>
    Friend WithEvents dgvConsulta As DataGridView
    Friend WithEvents btnProd As Button
    Friend WithEvents txtFolio As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents lblImporte As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents tsbBitacora As ToolStripButton
    ''' <summary>
    ''' The DataGridViewTextBoxColumn23 to DataGridViewTextBoxColumn28 fields are grid columns in
    ''' the same way as the numbered columns above. Their names do not say which grid owns them.
    ''' </summary>
    Friend WithEvents dgvBitacora As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' pnlPwd groups these buttons and text boxes only if they are placed on it. Hiding a panel
    ''' hides every control inside it.
    ''' </summary>
    Friend WithEvents pnlPwd As Panel
    Friend WithEvents pnlPwdCancelar As Button
    Friend WithEvents btnPwdAceptar As Button
    Friend WithEvents txtClave2 As TextBox
    Friend WithEvents btnConcep As Button
    Friend WithEvents Label91 As Label
    Friend WithEvents txtClave As TextBox
    Friend WithEvents Panel52 As Panel

    ''' <summary>
    ''' Class-level Dim fields are Private and Integers start at 0. Code that reads iNumDecimal
    ''' before any method assigns it gets 0 rather than an error.
    ''' </summary>
    Dim iNumDecimal As Integer

    ''' <summary>
    ''' pic, expanderPanel and expanderGroup are not WithEvents. Handles clauses cannot bind to
    ''' them, so events of the controls they refer to need AddHandler, and the fields hold Nothing
    ''' until assigned.
    ''' </summary>
    Dim pic As PictureBox
    Dim expanderPanel As Panel
    Dim expanderGroup As GroupBox
    ''' <summary>
    ''' Like iNumDecimal, iIdServicio starts at 0. A check that treats 0 as "not set" cannot tell an
    ''' unassigned value from a stored id of 0.
    ''' </summary>
    Dim iIdServicio As Integer
End Class
