' Windows Forms designer half of a form whose grid columns appear to hold product, quantity,
' reservation, balance and cost data. It declares those columns as WithEvents fields, creates
' three helper objects per form instance, and keeps a few state fields. The constructor builds the
' controls, and Dispose releases the designer's component container before the base form cleans
' up.
Imports System.Net.Mime.MediaTypeNames
Imports Newtonsoft.Json
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmIng24
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column is declared WithEvents, so handlers elsewhere in the class can attach to it with
    ''' Handles clauses. Friend makes the columns reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents grdProceso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdCodPadre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdCodigo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdNombreP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdReservado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdIdprodu01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdPadre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdCantidad_u As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrdComp_mt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_unidad As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These initializers run inside the constructor before InitializeComponent, so each form
    ''' instance has its own helper objects from the start.
    ''' </summary>
    Dim ICLSDevuelveDts As New CLSdevuelveDts
    Dim ICLSConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl

    ''' <summary>
    ''' The shown code never assigns these fields, so until other code sets them they keep their
    ''' defaults: zero for the numeric fields and Nothing for the strings.
    ''' </summary>
    Dim iIdMolde As Integer
    Dim sCodPadre As String
    Dim iRen As Integer
    Dim dCostoComp As Double
    Dim iRenPadre As Integer
    Dim sFiltroExist As String = vbNullString

    ''' <summary>
    ''' InitializeComponent creates and wires the declared controls; any handlers that touch them
    ''' can only run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still disposes even if disposing the
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose, not during finalization, and
            ' only when it was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
