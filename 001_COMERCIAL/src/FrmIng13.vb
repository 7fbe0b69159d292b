' Declares, for a Windows Forms form split across partial class declarations, the grid column
' objects and the instance state that its other members share. The columns are Friend fields and
' the remaining values are per-instance fields, so every part of the partial class reads and
' writes the same copies.
Imports System.ComponentModel
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each column reachable from anywhere in the assembly and lets methods
    ''' declared with Handles on these fields receive their events, and assigning a new object to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents GrdRH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdSufijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdCimporte02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPRESERVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SALIDA_ACT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ident As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDADADMIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This column uses the AdvancedDataGridView tree column type instead of a plain text column.
    ''' </summary>
    Friend WithEvents cCodProd As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents cNomProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProce As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUnid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cReque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoUni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCostoTot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPadre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSeccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProcesoMerma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCodigoPadre As System.Windows.Forms.DataGridViewTextBoxColumn

    Private resultado As System.Data.DataTable
    ''' <summary>
    ''' Dim at class level declares Private instance fields, so each open form keeps its own values.
    ''' </summary>
    Dim sCodPadre As String
    Dim dCostoComp As Double
    Dim iRen As Integer, iRenPadre As Integer
    Dim iIdMolde As Integer
    Dim sProcesoMerma As String

End Class
