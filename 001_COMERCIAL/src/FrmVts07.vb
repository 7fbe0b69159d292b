' Declares the state of a Windows Forms form class: the controls it holds, as Friend WithEvents
' fields, and a set of private working fields of data tables, strings and integers. The class is
' Partial and marked DesignerGenerated, so these declarations combine with every other Partial
' declaration of FrmVts07 into one type, and the Windows Forms designer treats the control fields
' as its own. Because the control fields are WithEvents, any method of the class can handle their
' events through a Handles clause, and the binding follows whichever control instance is assigned
' to the field. The working fields get no values here; each starts at its type's default until
' code assigns it.
Imports System.Data.SqlClient
Imports System.Drawing.Graphics
Imports System.Net.WebRequestMethods

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only from this
    ''' form, so renaming one of these fields also breaks every Handles clause or outside reference
    ''' that uses the old name.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbFactura As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grb02 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lblPestaña As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dgvFacturasP As System.Windows.Forms.DataGridView
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' BackgroundWorker1, bg and BackgroundWorker2 are separate components, each raising its own
    ''' DoWork and RunWorkerCompleted events, so a handler must name the right field in its Handles
    ''' clause.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bg As System.ComponentModel.BackgroundWorker
    Friend WithEvents TsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvDocumento As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtDir As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtrfc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblCont As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents txtIva As System.Windows.Forms.TextBox
    Friend WithEvents txtSub As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents cmbMonedas As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCodCli As System.Windows.Forms.TextBox
    Friend WithEvents txtIdAg As System.Windows.Forms.TextBox
    Friend WithEvents txtObserv As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tsbVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents Dt1 As System.Windows.Forms.DataGridView
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents pnlGli As System.Windows.Forms.Panel
    Friend WithEvents lblGli1 As System.Windows.Forms.Label
    Friend WithEvents chkGli As System.Windows.Forms.CheckBox
    Friend WithEvents lblGli3 As System.Windows.Forms.Label
    Friend WithEvents lblGli2 As System.Windows.Forms.Label
    Friend WithEvents btnSig As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents tsbPedido As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSerie As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtserie As System.Windows.Forms.TextBox
    Friend WithEvents cmbAgente As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tsbEmbarques As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The grid column fields let code reach a column through a typed field instead of by index or
    ''' by a name string, which keeps working if columns are reordered.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents codigo As DataGridViewTextBoxColumn
    Friend WithEvents descrip As DataGridViewTextBoxColumn
    Friend WithEvents cant As DataGridViewTextBoxColumn
    Friend WithEvents precio As DataGridViewTextBoxColumn
    Friend WithEvents importe As DataGridViewTextBoxColumn
    Friend WithEvents Idmov As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents almacen As DataGridViewTextBoxColumn
    Friend WithEvents folio As DataGridViewTextBoxColumn
    Friend WithEvents idemb As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column4 is the only checkbox column among these fields; its cells show a check box instead
    ''' of text.
    ''' </summary>
    Friend WithEvents Column4 As DataGridViewCheckBoxColumn
    Friend WithEvents Cfolio As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Class-level Dim declares private fields, visible to every method of FrmVts07 but not outside
    ''' it; the DataTable references stay Nothing until a table is created or assigned, and using
    ''' one before that raises a NullReferenceException.
    ''' </summary>
    Dim dtFacturas As DataTable
    Dim dtTotal As DataTable
    Dim dtDocumento As DataTable
    ''' <summary>
    ''' One As clause types both names, so totalFacturas and cont are each Integer and start at 0.
    ''' </summary>
    Dim totalFacturas, cont As Integer
    Dim fechaFac As String
    ''' <summary>
    ''' The empty parentheses declare an array with no size, so folioEmb is Nothing until an array
    ''' is assigned or ReDim runs; reading its Length before that throws.
    ''' </summary>
    Dim folioEmb() As String
    Dim idDirec As String
    Dim moneda As String
    Dim monedaDescrip As String
    Dim panelAux As Panel
    Dim idcliente As String
    Dim tipoFactura As String
    ''' <summary>
    ''' idMoneda is an Integer while moneda and monedaDescrip are Strings, so moving a value between
    ''' them needs a conversion.
    ''' </summary>
    Dim idMoneda As Integer
    Dim opc As Integer
    ''' <summary>
    ''' These three Integer fields start at 0 and hold only whole numbers; a fractional value
    ''' assigned to one is rounded rather than kept, where the assignment is allowed at all.
    ''' </summary>
    Dim decCantidad As Integer
    Dim decPrecio As Integer
    Dim decTipoCa As Integer
    ''' <summary>
    ''' cadena is the only Public field, and the class is Public, so code outside the assembly can
    ''' read or replace it; as a String it is Nothing, not an empty string, until assigned.
    ''' </summary>
    Public cadena As String

End Class
