<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTes01
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents TstEmbarque As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tstSalir As ToolStripButton
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LblInfo As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents TxtCodigo As TextBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents TxtFecha As TextBox
    Friend WithEvents Panel11 As Panel
    Friend WithEvents TxtNombre As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents TxtRfc As TextBox
    Friend WithEvents TxtDirEnv As TextBox
    Friend WithEvents TxtDirCli As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents DgvPedidos As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents TxtTotal As TextBox
    Friend WithEvents TxtImpuesto As TextBox
    Friend WithEvents TxtNeto As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TxtFechaVen As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Txtserie As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents TxtNoPedido As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents CmbTipoDoc As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents txtPwd As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents LblEdo As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnConcep As Button
    Friend WithEvents txtCodCon As TextBox
    Friend WithEvents Panel13 As Panel
    Friend WithEvents txtDesCon As TextBox
    Friend WithEvents Label22 As Label

    Private IClsConfiguraControl As New CLSConfiguraControl()
    Private IClsDevuelveDts As New CLSdevuelveDts()
    Private IClsLlenaControl As New CLSLlenaControl()
    Private IClsManttoTablas As New ClsManttoTablas()
    Private IClsAutomatizacionOffice As New ClsAutomatizacionOffice()
    Private tipoDocto As Integer
    Private idDetalle As Integer
    Private idCli As Integer
    Private campo As String
    Private tablas As String
    Private dtDocumento As DataTable
    Private dtProducto As DataTable
    Private decCantidad As Integer
    Private decPrecio As Integer
    Private decTipoCa As Integer
    Private iIdConcep As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
