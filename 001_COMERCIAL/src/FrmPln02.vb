' Declares the form's controls as public WithEvents fields and keeps a few private fields for
' state shared between its event handlers. WithEvents lets handler methods attach through Handles
' clauses. Because these fields are Public, outside code can read a control's values. It can also
' put a new control object in a field, which moves every Handles-bound handler from the old
' instance to the new one. The private DataTables, numbers and strings at the end start at their
' type defaults, Nothing or zero, until code assigns them.
Imports COMERCIAL.DAOCOM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    ''' <summary>
    ''' Public, unlike most controls here, so code outside this assembly can read and set these
    ''' controls. Renaming one or narrowing it to Friend breaks any such caller at compile time.
    ''' </summary>
    Public WithEvents txtobservaciones As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each text box gives its content only as a String through Text, so code that treats one as a
    ''' quantity, turn or date must convert it first. In Visual Basic, CInt or CDbl on empty text
    ''' throws InvalidCastException, so an empty box needs a guard before conversion.
    ''' </summary>
    Public WithEvents txtCantidadp_Ant As System.Windows.Forms.TextBox
    Public WithEvents txtRH As System.Windows.Forms.TextBox
    Public WithEvents txtDiaAdicional As System.Windows.Forms.TextBox
    Public WithEvents txtIdGTurnos As System.Windows.Forms.TextBox
    Public WithEvents txtMRP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A RadioButton with AutoCheck on clears the other radio buttons that share its parent
    ''' container. Whether these three exclude one another therefore depends on which container
    ''' holds them, not on this declaration.
    ''' </summary>
    Public WithEvents rbtEmbarque As System.Windows.Forms.RadioButton
    Public WithEvents txtSerie As System.Windows.Forms.TextBox
    Public WithEvents txtSufijo As System.Windows.Forms.TextBox
    Public WithEvents txtFechaE As System.Windows.Forms.TextBox
    Public WithEvents txtHTotales As System.Windows.Forms.TextBox
    Public WithEvents txtTAdicional As System.Windows.Forms.TextBox
    Public WithEvents txtDTotales As System.Windows.Forms.TextBox
    Public WithEvents txtpxHora As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen. Code that indexes a list or a table with it
    ''' must check for -1 first, or it throws ArgumentOutOfRangeException.
    ''' </summary>
    Public WithEvents CboMotivoS As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Click is raised for a mouse click and also for the space key while the button has focus. Any
    ''' handler attached here runs in both cases.
    ''' </summary>
    Public WithEvents cmdSuspender As System.Windows.Forms.Button
    Public WithEvents lblmaquina As System.Windows.Forms.Label
    Public WithEvents cboMolde As System.Windows.Forms.ComboBox
    Public WithEvents txtMolde As System.Windows.Forms.TextBox
    Public WithEvents txtMaquina As System.Windows.Forms.TextBox
    Public WithEvents cboMaquina As System.Windows.Forms.ComboBox
    Public WithEvents txtGturnos As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckedChanged is raised when code sets Checked as well as when the user clicks, so loading
    ''' a record into this box runs any attached handler. The same holds for TextChanged on the text
    ''' boxes and SelectedIndexChanged on the combo boxes.
    ''' </summary>
    Public WithEvents chkNoLaboral As System.Windows.Forms.CheckBox
    Public WithEvents txtTurnoE As System.Windows.Forms.TextBox
    Public WithEvents txtturnos As System.Windows.Forms.TextBox
    Public WithEvents txtdSemana As System.Windows.Forms.TextBox
    Public WithEvents rbtAceptado As System.Windows.Forms.RadioButton
    Public WithEvents rbtAsignar As System.Windows.Forms.RadioButton
    Public WithEvents txtCantidadP As System.Windows.Forms.TextBox
    Public WithEvents txtTurnoI As System.Windows.Forms.TextBox
    Public WithEvents txtProducir As System.Windows.Forms.TextBox
    Public WithEvents txtReservados As System.Windows.Forms.TextBox
    Public WithEvents txtTurnoF As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Value is always a DateTime and cannot hold Nothing. Setting it outside MinDate to MaxDate
    ''' throws ArgumentOutOfRangeException, and ValueChanged fires for assignments made by code too.
    ''' </summary>
    Public WithEvents dtpFechaF As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtTotal As System.Windows.Forms.TextBox
    Public WithEvents dtpFechaI As System.Windows.Forms.DateTimePicker
    Public WithEvents lblTurnoF As System.Windows.Forms.Label
    Public WithEvents lblTurnoI As System.Windows.Forms.Label
    Public WithEvents lblFechaF As System.Windows.Forms.Label
    Public WithEvents lblTOrden As System.Windows.Forms.Label
    Public WithEvents lblFechaI As System.Windows.Forms.Label
    Public WithEvents chkTCambioM As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A split button raises ButtonClick for its main face and DropDownItemClicked for its menu.
    ''' Each ToolStripMenuItem below also raises its own Click, so a menu choice can reach two
    ''' handlers if both events are wired.
    ''' </summary>
    Public WithEvents tstDocumentos As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents TsmPorProducto As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmAgrupado As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Holding columns as fields lets code reach a column object directly instead of looking it up
    ''' by name or index. A column belongs to at most one DataGridView at a time, so adding one of
    ''' these to a second grid throws InvalidOperationException.
    ''' </summary>
    Public WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TsmAgrupadoComponentes As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents txtTiempoME As System.Windows.Forms.TextBox
    ''' <summary>
    ''' While AllowUserToAddRows is true, the grid keeps a trailing blank row for new entries, so
    ''' Rows.Count is one more than the data rows. For example, three entered rows give Rows.Count =
    ''' 4, and a loop to Rows.Count - 1 reaches that blank row, whose cells hold Nothing.
    ''' </summary>
    Public WithEvents dgvTiemposMuertos As System.Windows.Forms.DataGridView
    Public WithEvents cmdF3TM As System.Windows.Forms.Button
    Public WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents cboTiempoMuerto As System.Windows.Forms.ComboBox
    Public WithEvents cmdF3TE As System.Windows.Forms.Button
    Public WithEvents txtextra As System.Windows.Forms.TextBox
    Public WithEvents Panel8 As System.Windows.Forms.Panel
    Public WithEvents Panel13 As System.Windows.Forms.Panel
    Public WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An empty cell's Value can be Nothing or DBNull.Value, depending on how the row was filled.
    ''' Calling ToString on Nothing throws NullReferenceException, and converting DBNull.Value with
    ''' CInt or CDbl throws InvalidCastException, so cell reads need a check for both.
    ''' </summary>
    Public WithEvents grdPartidas As System.Windows.Forms.DataGridView
    Public WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Value is a DateTime that includes a date part even when the picker shows only a time. Code
    ''' that takes a duration from it must use the time portion, for example TimeOfDay, rather than
    ''' the whole value.
    ''' </summary>
    Public WithEvents dtpTiempoME As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtRecursoHumano As System.Windows.Forms.TextBox
    Public WithEvents TsmEtiquetasDeProductos As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TsmEtiqueta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cboOrdenP As System.Windows.Forms.ComboBox
    Public WithEvents txtSerieDoc As System.Windows.Forms.TextBox
    Public WithEvents txtDesConcep As System.Windows.Forms.TextBox
    Public WithEvents Panel26 As System.Windows.Forms.Panel
    Public WithEvents btnProd As System.Windows.Forms.Button
    Public WithEvents txtCodConcep As System.Windows.Forms.TextBox
    Public WithEvents CCODIGOP01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CNOMBREP01 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the text columns, this checkbox column's cells hold a Boolean, or Nothing until set.
    ''' A click only changes the cell's edit state at first. The new value is committed when the
    ''' cell leaves edit mode or when CommitEdit is called, so CellValueChanged for a click arrives
    ''' late unless the edit is committed on CurrentCellDirtyStateChanged.
    ''' </summary>
    Public WithEvents ASIGNA_T As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents FINICIAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TINICIAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents FFINAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TFINAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents SERIE As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents IDPRODU01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CANTIDAD_U As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents RESERVADO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents PRODUCIR As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TOTALPROD As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents MOLDE As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents MAQUINA As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents BTCAMBIOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents SUFIJO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents IDENT As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents ORDEN As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents FOLIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents BMANTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents BNOLABORAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents PXHORA As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents PROCESO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents SECCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents UNIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents PADRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents RECHUMANO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents MRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CTEXTOEX01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CIMPORTE01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CANCEL_VIR As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents IDPRODU01B As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents PRODUCTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CFECHAEX01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DURHORAS As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Horas_ext As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CIDVALOR04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CIDMOVIM01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DIAS As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TURNOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TURNO_EX As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents SALIDA_ACT As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents GOP As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Secuencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents MovDestino As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TMuerto As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TIPODOC As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This toolbar button raises its own Click, separate from the split button and its menu items
    ''' above.
    ''' </summary>
    Public WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Panel29 As System.Windows.Forms.Panel
    Public WithEvents txtTurnI2 As System.Windows.Forms.TextBox
    Public WithEvents Panel30 As System.Windows.Forms.Panel
    Public WithEvents txtTurnF2 As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' This grid is a separate DataGridView from grdPartidas and dgvTiemposMuertos, with its own
    ''' rows and columns. Code that reads from one grid cannot rely on the indexes of another.
    ''' </summary>
    Public WithEvents dgvRpt As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These columns, like the numbered ones above, can each be placed in only one grid.
    ''' </summary>
    Public WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn

    'INSTANCIAMOS LA CLASE EN OTRO CLS Y ACCEDEMOS A LOS METODOS DESDE ESTE OTRO
    'CLS INSTANCAMOOS LA CLS DE FUNCIONES DONDE ESTAN LOS METODOS

    'SIRVE PARA LLENAR CONTROLES DE LA BD
    Dim dttEstadoPedido As DataTable
    ''' <summary>
    ''' Both DataTables are Nothing until assigned, so reading Rows on either before it is filled
    ''' throws NullReferenceException. Assigning a new table to a field only replaces the reference.
    ''' A control bound to the old table keeps showing it until its DataSource is set again.
    ''' </summary>
    Dim dttProcesos As DataTable

    ''' <summary>
    ''' Int16 holds -32768 to 32767. Assigning an Integer outside that range raises
    ''' OverflowException under Visual Basic's default overflow checking. Each new form instance
    ''' starts this field at 0.
    ''' </summary>
    Dim iEstadoComp As Int16    '1=Planear 0 sinplanear
    ''' <summary>
    ''' Starts at 0, which is also a valid first row index, so 0 cannot mean "no row". Using it as a
    ''' row index on a grid with no rows throws ArgumentOutOfRangeException.
    ''' </summary>
    Dim iIndice As Integer 'SIRVE PARA CONTROLAR LOS PROCESOS DE List. para grdPartidas
    ''' <summary>
    ''' Starts as Nothing on each form instance. Calling a String member such as Trim or Length on
    ''' it before assignment throws NullReferenceException.
    ''' </summary>
    Dim sLote As String 'SE USA PARA TOMAR EL DATO DEL LOTE DE VENTAS PARA TODO LO QUE SE PRODUCE
    ''' <summary>
    ''' An equality test on this String with = follows Option Compare, which is Binary unless set
    ''' otherwise. With Binary, a value that differs only in letter case does not match.
    ''' </summary>
    Dim sIdConcep As String 'SE USA PARA TOMAR EL DATO DEL CONCEPTO SI ES SERIE o IMPRESION DEFINE EL FORMULARIO DESDE DONDE SE MANDARAN A LLAMAR
    ''' <summary>
    ''' Starts at 0 on each new form instance. A check made before the first assignment compares
    ''' against 0 rather than against an earlier turn value.
    ''' </summary>
    Dim iTurnoAnt As Integer 'SIRVE PARA PONER VALOR PERMITIDO ENTRE LOS TURNOS

End Class
