' Declares the controls and state fields of a designer-generated partial Windows Forms class, with
' no logic of its own. The grid columns, two radio buttons, paired start and end combo boxes, a
' second combo box, panels, labels and a toolbar button are all Friend WithEvents fields, so
' methods in the class can attach to their events with Handles clauses. The last six fields hold
' start and end values in pairs, as integers and strings, and keep their type defaults until code
' assigns them.
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCmp02
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' In Visual Basic, a WithEvents field is a property that unhooks any Handles bindings from the
    ''' old object and hooks them to the new one when it is reassigned. Friend also lets code
    ''' elsewhere in the assembly reach each control.
    ''' </summary>
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcomp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents finicial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Consumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Checking one of these RadioButtons clears any other RadioButton in the same container, so
    ''' they act as an either-or choice.
    ''' </summary>
    Friend WithEvents rdbFolio As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFecha As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The start combo box is declared after the end one, but declaration order has no effect on
    ''' how they behave.
    ''' </summary>
    Friend WithEvents CmbOrdProdFin As System.Windows.Forms.ComboBox
    Friend WithEvents CmbOrdProdIni As System.Windows.Forms.ComboBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Materia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cConsumidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cExisten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMaximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMinimos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTransito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSugerido As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the text columns, this checkbox column stores a check state for each row.
    ''' </summary>
    Friend WithEvents Cselec As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tstExcel As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These integers start at 0 until they are assigned.
    ''' </summary>
    Dim iIdentIni As Integer
    Dim iIdentFin As Integer

    ''' <summary>
    ''' These strings start as Nothing, so code that reads them before assigning them must allow for
    ''' that.
    ''' </summary>
    Dim sordenIni As String
    Dim sOrdenFin As String
    Dim sfolioIni As String
    Dim sfolioFin As String
End Class
