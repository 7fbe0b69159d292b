' Declares part of a Windows Forms form: seven text columns for a data grid, helper objects
' created with the form, and private fields for grid position, state and lists of strings.
Imports System.Data.SqlClient
Imports Conexion.DataAccess
Imports System.Net.Http

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the seven grid columns WithEvents lets event handlers attach to them through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents Calmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ccantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cunidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Csegcont As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cobserv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CidMov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cObserv1 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These helpers are built by field initializers, so each form instance gets its own four
    ''' objects before its constructor body runs.
    ''' </summary>
    Private IClsConfiguraControl As New CLSConfiguraControl
    Private ICLSLlenaControl As New CLSLlenaControl
    Private iClsDevuelveDts As New CLSdevuelveDts
    Private iClsManttoTablas As New ClsManttoTablas
    Private columna As Integer
    Private idPedido As Integer
    Private renglon As Integer
    ''' <summary>
    ''' Rectangle is a structure, so r starts with zero location and zero size rather than Nothing.
    ''' </summary>
    Private r As Rectangle
    Private textGrid As String
    Private ultimaCol As Integer
    Private iEstado As Integer
    Private sOperacion As String
    Private decCantidad As Integer
    Private decPrecio As Integer
    Private decTipoCa As Integer
    Private tienePlaneacion As Boolean
    ''' <summary>
    ''' tablaTurnos stays Nothing until assigned, while both lists below start empty.
    ''' </summary>
    Private tablaTurnos As DataTable
    Private lstFormulas As New List(Of String)
    Private lstFrmDocto As New List(Of String)
End Class
