' Declares the fields for the controls of a Windows Forms window, as one part of a partial class
' that the Visual Studio designer generates: grid text columns, a toolbar button, labels and a
' combo box. Three DataTable fields are also kept on the form. Each control field is declared
' WithEvents, so any method with a Handles clause on that field is wired to the current object and
' rewired when the field is assigned a new one. The DataTable fields are only declared here, so
' they stay Nothing until code assigns them.
Imports System.Data
Imports System.Data.SqlClient
Imports Crystal_Reports.FrmVisor
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The numbers in these column names carry no meaning of their own. Code that refers to a
    ''' column must use the exact field name, and renaming a field breaks every Handles clause and
    ''' reference that uses it.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Because this button is declared WithEvents, a handler with a Handles clause on
    ''' tstActualizar.Click is attached automatically. No explicit AddHandler call is needed.
    ''' </summary>
    Friend WithEvents tstActualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The accented letter is part of this name. Code that refers to it as cmbOrdenesProd, without
    ''' the accent, will not compile.
    ''' </summary>
    Friend WithEvents cmbÓrdenesProd As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    ''' <summary>
    ''' These field names are code identifiers only. Lookups by string, such as Columns("…") or
    ''' Cells("…"), match the column's Name property, which can differ from the field name.
    ''' </summary>
    Friend WithEvents maquina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents molde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreMolde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_manto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents turno_manto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ordenprod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Serie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalprodpp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents salida_act As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proceso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_cli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_ent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_prod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_ini As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents t_ini As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_fin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents t_fin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rh As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The order of these declarations does not set the order of the grid's columns. That order
    ''' comes from the order in which the columns are added to the grid's Columns collection, and
    ''' from each column's DisplayIndex.
    ''' </summary>
    Friend WithEvents observa As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Variables para instancias de control"
#End Region

#Region "Variables"
    ''' <summary>DataTable para almacenar los datos del reporte de producción</summary>
    Dim dtDatosProduccion As DataTable
    ''' <summary>DataTable para almacenar los datos de planeación</summary>
    Dim dtDatosPlaneacion As DataTable
    ''' <summary>DataTable para almacenar los datos a mostrar en el grid</summary>
    Dim dttDatosFiltrados As DataTable

#End Region

End Class
