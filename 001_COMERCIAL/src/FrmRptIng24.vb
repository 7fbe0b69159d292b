' Declares part of a Windows Forms form: combo boxes for a starting and ending folio, a
' destination grid with text columns, helper objects and two DataTables created with each
' instance. The constructor builds the controls, and Dispose releases the component container
' before the base form.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRptIng24
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idmov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDestino As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents movid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbFolioInicio As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFolioFin As System.Windows.Forms.ComboBox

    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim iclsFuncionesTK As New ClsFuncionesTK
    Dim dtOrdProd As New DataTable
    Dim dtDestino As New DataTable
    Dim sIdConcep As Integer

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent runs, so it must come
    ''' first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the components
        ' throws.
        Try
            ' The container is released only on an explicit Dispose, and is skipped when it was
            ' never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
