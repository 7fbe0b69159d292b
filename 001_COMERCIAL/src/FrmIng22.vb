' Declares the controls and the private working state of a Windows Forms window: a grid whose
' columns hold barcode, process, activity, bundle, piece-count, printed and coupon values for each
' row, buttons named for printing and cancelling, and two radio buttons named for linear and
' template printing. This Designer-generated partial holds only field declarations, so every field
' starts as Nothing, zero or False until other members of the class assign it.
Imports LORLEREL_I_Producción.ControlesCompletos
Imports LORLEREL_I_Producción.ActualizaDB
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports LORLEREL_I_Producción.Configuración.Parametrizador
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to a control's events through Handles clauses,
    ''' and assigning a different control to the field moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtIdActividad As System.Windows.Forms.TextBox
    Friend WithEvents txtCodActividad As System.Windows.Forms.TextBox
    Friend WithEvents btnActividad As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblEdicion As System.Windows.Forms.Label
    Friend WithEvents btnImprimirPartida As System.Windows.Forms.Button
    Friend WithEvents btnCancelarPartida As System.Windows.Forms.Button
    Friend WithEvents rbImpLineal As System.Windows.Forms.RadioButton
    Friend WithEvents rbImpPlantilla As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Keeping each grid column as its own field lets code reach a column object, for example its
    ''' Index or Visible property, without looking it up by a name string.
    ''' </summary>
    Friend WithEvents cod_barra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_proc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_proc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_act As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_act As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_act As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_bulto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_piezas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_cupon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_cupon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_proceso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_conimp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idCupon1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCantImp As DataGridViewTextBoxColumn

#Region "Declaraciones"
    ''' <summary>
    ''' Dim at class level makes these Private instance fields, so each open instance of the form
    ''' keeps its own separate values.
    ''' </summary>
    Dim claveUser As String 'guarda la clave de usuario que inicio sesion
    Dim bmp As Bitmap ' Bitmap para el formato de impresión
    Dim seEdito As Boolean ' se utiliza para saber cuando se edito la grid
    Dim columna As Integer
    ''' <summary>
    ''' This field is declared As Integer, so it holds only whole-number quantities.
    ''' </summary>
    Dim decCantidad As Integer
    Dim textGrid As String
    Dim iNumBulto As Integer
    Dim iPosAct As Integer

#End Region


End Class
