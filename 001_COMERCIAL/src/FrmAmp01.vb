' Holds the controls and working state of a Windows Forms window built around several DataGridView
' grids, a toolbar, a message panel, a progress bar and a BackgroundWorker. Controls are declared
' WithEvents, so event handlers bound with Handles clauses follow whichever instance is assigned
' to each field. Public fields can be read or set by any code holding a reference to the form,
' while Private ones keep state between handler calls. Nothing is assigned here, so every field
' starts at its type's default value.
Imports AdvancedDataGridView
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls directly. With
    ''' WithEvents, replacing one of these references detaches the Handles-bound handlers from the
    ''' old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tstMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbagregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbElimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents grbMovMp As System.Windows.Forms.GroupBox
    Friend WithEvents grbDetalle As System.Windows.Forms.GroupBox
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMsg As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents DgvComponente As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' DoWork of a BackgroundWorker runs on a thread-pool thread, so work started through this
    ''' field must not touch the form's controls there. ProgressChanged and RunWorkerCompleted are
    ''' raised back on the UI thread when RunWorkerAsync is called from it.
    ''' </summary>
    Friend WithEvents bkwMovAlmacen As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents TxtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnMovimiento As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtTipo As System.Windows.Forms.TextBox
    Friend WithEvents DgvEntradas As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CmbOrdPro As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnComponente As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtDescComp As System.Windows.Forms.TextBox
    Friend WithEvents tsbAcumulados As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvCopia As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnMulti As System.Windows.Forms.Button
    Friend WithEvents dgvCapaMulti As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These column fields let code address columns by name instead of by index. CSeleccion is an
    ''' image column, so its cells hold images rather than text.
    ''' </summary>
    Friend WithEvents cSerieM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPedimentoM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFechaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLoteM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFabricacionM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCaducidadM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDisponibleM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCantidadM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIdCapaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFolioM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CSeleccion As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnCapaMulti As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtCantMulti As System.Windows.Forms.TextBox
    Friend WithEvents tstConsolidado As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A field stays tied to its column object even if columns are inserted or removed, which
    ''' shifts numeric indexes.
    ''' </summary>
    Friend WithEvents codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents almacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cseries As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cReserv2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cObserv1 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Public Integer fields start at 0 and can be changed by any caller holding the form, so code
    ''' reading them cannot assume they were set.
    ''' </summary>
    Public totalNuevoReg As Integer
    Public aColor As Integer
    Public nivel As Integer
    ''' <summary>
    ''' Both DataTable fields are Nothing until some code assigns a table, so using their members
    ''' before then throws NullReferenceException.
    ''' </summary>
    Public dtMovimientos As DataTable
    Public dtOrdProd As DataTable

    ''' <summary>
    ''' These Strings start as Nothing, and calling a String method on one before it is assigned
    ''' throws NullReferenceException.
    ''' </summary>
    Public idAlmacen As String
    Public serie As String
    ''' <summary>
    ''' Long holds 64-bit values, so numbers beyond the Integer range fit here.
    ''' </summary>
    Public mlIdDocumento As Long

#Region "Variables para dar formato"
    Private k As String
    Private sMovimiento As String
    Private bMoldeInt As Boolean
    Private sTipoCapa As String
#End Region

#Region "Variables para el tree"
    ''' <summary>
    ''' Byte is unsigned with a range of 0 to 255, and arithmetic past that range raises
    ''' OverflowException unless overflow checks are turned off for the project.
    ''' </summary>
    Public expander As Byte

#End Region

    Private iDecimal As Integer
    Private identif As Integer
    ''' <summary>
    ''' BanDif is also a Byte starting at 0, and because it is Public, outside code may change it
    ''' between handler calls.
    ''' </summary>
    Public BanDif As Byte
    Private sSerMov As String


    Private iColum As Integer
    Private sSerie As String
    Private iPos As Integer
    Private iRenEnter As Integer
    ''' <summary>
    ''' sAduanas is declared without bounds, so it is Nothing until ReDim or an array assignment
    ''' gives it elements. Reading Length or an index before that throws.
    ''' </summary>
    Private sAduanas() As String
    ''' <summary>
    ''' dragging starts False, and posicionX and posicionY start at 0. All three keep their values
    ''' between event handler calls for the life of the form instance.
    ''' </summary>
    Private dragging As Boolean
    Private posicionX As Integer
    Private posicionY As Integer
    Private sIdConcep As String

#Region "Variables para el banderazo de los insumos"

#End Region

#Region "Variables Nuevas"

#End Region

End Class
