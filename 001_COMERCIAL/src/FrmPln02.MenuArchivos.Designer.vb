Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        vzkseilpc.qmiidvaao()
        Me.components = New System.ComponentModel.Container()
        Me.bgwPedidos = New System.ComponentModel.BackgroundWorker()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.mskAcceso = New System.Windows.Forms.MaskedTextBox()
        Me.l12 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblEstadoM = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tstPlanear = New System.Windows.Forms.ToolStripButton()
        Me.tstSerie = New System.Windows.Forms.ToolStripButton()
        Me.TstEVirtual = New System.Windows.Forms.ToolStripButton()
        Me.tstBOrden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstMapa = New System.Windows.Forms.ToolStripButton()
        Me.tstGrafico = New System.Windows.Forms.ToolStripButton()
        Me.tstDocumentos = New System.Windows.Forms.ToolStripSplitButton()
        Me.TsmPorProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmAgrupado = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmAgrupadoComponentes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmEtiquetasDeProductos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmEtiqueta = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstFormatos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tstbitacora = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.Mensaje = New System.Windows.Forms.PictureBox()
        Me.Mensajes = New System.Windows.Forms.Label()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.pnlArchivos = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.tabOP = New System.Windows.Forms.TabPage()
        Me.txtSerieDoc = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rbtBuscar = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtRecursoHumano = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtobservaciones = New System.Windows.Forms.TextBox()
        Me.txtCantidadp_Ant = New System.Windows.Forms.TextBox()
        Me.txtRH = New System.Windows.Forms.TextBox()
        Me.txtDiaAdicional = New System.Windows.Forms.TextBox()
        Me.txtIdGTurnos = New System.Windows.Forms.TextBox()
        Me.txtMRP = New System.Windows.Forms.TextBox()
        Me.cboMotivoHE = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblRequerimientos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rbtEmbarque = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlSerie = New System.Windows.Forms.Panel()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.txtSufijo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlFechaE = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.lblFechaE = New System.Windows.Forms.Label()
        Me.txtFechaE = New System.Windows.Forms.TextBox()
        Me.pnlpxhl = New System.Windows.Forms.Panel()
        Me.pnlproduccion = New System.Windows.Forms.Panel()
        Me.cmdF3TE = New System.Windows.Forms.Button()
        Me.txtextra = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cmdF3TM = New System.Windows.Forms.Button()
        Me.txtTMuerto = New System.Windows.Forms.TextBox()
        Me.lblHExtras = New System.Windows.Forms.Label()
        Me.txtHTotales = New System.Windows.Forms.TextBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtTAdicional = New System.Windows.Forms.TextBox()
        Me.lblHTotales = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtDTotales = New System.Windows.Forms.TextBox()
        Me.lblTDiarios = New System.Windows.Forms.Label()
        Me.lblDtotales = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.pnlpxh = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.txtpxHora = New System.Windows.Forms.TextBox()
        Me.pnlObservacionesl = New System.Windows.Forms.Panel()
        Me.lblObservaciones = New System.Windows.Forms.Label()
        Me.CboMotivoS = New System.Windows.Forms.ComboBox()
        Me.cmdSuspender = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdPartidas = New System.Windows.Forms.DataGridView()
        Me.ASIGNA_T = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlRecursos = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblmaquina = New System.Windows.Forms.Label()
        Me.lblmolde = New System.Windows.Forms.Label()
        Me.cboMolde = New System.Windows.Forms.ComboBox()
        Me.txtMolde = New System.Windows.Forms.TextBox()
        Me.txtMaquina = New System.Windows.Forms.TextBox()
        Me.cboMaquina = New System.Windows.Forms.ComboBox()
        Me.pnlSemana = New System.Windows.Forms.Panel()
        Me.txtGturnos = New System.Windows.Forms.TextBox()
        Me.lblHorasT = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkNoLaboral = New System.Windows.Forms.CheckBox()
        Me.txtTurnoE = New System.Windows.Forms.TextBox()
        Me.txtturnos = New System.Windows.Forms.TextBox()
        Me.lblTExtra = New System.Windows.Forms.Label()
        Me.txtdSemana = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblTurnos = New System.Windows.Forms.Label()
        Me.lblDias = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlOrden = New System.Windows.Forms.Panel()
        Me.cboOrdenP = New System.Windows.Forms.ComboBox()
        Me.lblorden = New System.Windows.Forms.Label()
        Me.pnlEstado = New System.Windows.Forms.Panel()
        Me.rbtAceptado = New System.Windows.Forms.RadioButton()
        Me.rbtAsignar = New System.Windows.Forms.RadioButton()
        Me.pnlfechas = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.txtCantidadP = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.txtTurnoI = New System.Windows.Forms.TextBox()
        Me.txtProducir = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.lblProducir = New System.Windows.Forms.Label()
        Me.txtReservados = New System.Windows.Forms.TextBox()
        Me.lblTProducir = New System.Windows.Forms.Label()
        Me.txtTurnoF = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.lblTurnoF = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.lblTurnoI = New System.Windows.Forms.Label()
        Me.lblReservados = New System.Windows.Forms.Label()
        Me.lblFechaF = New System.Windows.Forms.Label()
        Me.lblTOrden = New System.Windows.Forms.Label()
        Me.lblFechaI = New System.Windows.Forms.Label()
        Me.chkTCambioM = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.pnlTiemposMuertos = New System.Windows.Forms.Panel()
        Me.dtpTiempoME = New System.Windows.Forms.DateTimePicker()
        Me.txtTotalTME = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboTiempoMuerto = New System.Windows.Forms.ComboBox()
        Me.txtTiempoME = New System.Windows.Forms.TextBox()
        Me.lblTituloTME = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dgvTiemposMuertos = New System.Windows.Forms.DataGridView()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tstMenuTM = New System.Windows.Forms.ToolStrip()
        Me.tstNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tstGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tstborrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalirTM = New System.Windows.Forms.ToolStripButton()
        Me.tabprincipal = New System.Windows.Forms.TabControl()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.txtDesConcep = New System.Windows.Forms.TextBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.btnProd = New System.Windows.Forms.Button()
        Me.txtCodConcep = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pnlAsigFech = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.txtTurnI2 = New System.Windows.Forms.TextBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.txtTurnF2 = New System.Windows.Forms.TextBox()
        Me.dtpFechF2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechI2 = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dgvRpt = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHoras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMotivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvidentpp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvidenttc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvtipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CCODIGOP01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CNOMBREP01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FINICIAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TINICIAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FFINAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TFINAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SERIE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDPRODU01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD_U = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RESERVADO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRODUCIR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTALPROD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MOLDE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAQUINA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BTCAMBIOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SUFIJO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDENT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ORDEN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FOLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BMANTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BNOLABORAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PXHORA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PROCESO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SECCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PADRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RECHUMANO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CTEXTOEX01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CIMPORTE01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANCEL_VIR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDPRODU01B = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRODUCTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFECHAEX01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DURHORAS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Horas_ext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CIDVALOR04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CIDMOVIM01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DIAS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TURNOS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TURNO_EX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SALIDA_ACT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GOP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Secuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MovDestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TMuerto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPODOC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        Me.pnlArchivos.SuspendLayout()
        Me.tabOP.SuspendLayout()
        Me.pnlSerie.SuspendLayout()
        Me.pnlFechaE.SuspendLayout()
        Me.pnlproduccion.SuspendLayout()
        Me.pnlpxh.SuspendLayout()
        Me.pnlObservacionesl.SuspendLayout()
        CType(Me.grdPartidas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRecursos.SuspendLayout()
        Me.pnlSemana.SuspendLayout()
        Me.pnlOrden.SuspendLayout()
        Me.pnlEstado.SuspendLayout()
        Me.pnlfechas.SuspendLayout()
        Me.pnlTiemposMuertos.SuspendLayout()
        CType(Me.dgvTiemposMuertos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.tstMenuTM.SuspendLayout()
        Me.tabprincipal.SuspendLayout()
        Me.pnlAsigFech.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = CType(rmwmzeytt.kbmvfdysg(-508456456), System.Windows.Forms.ImageLayout)
        Me.pnlMenu.Controls.Add(Me.mskAcceso)
        Me.pnlMenu.Controls.Add(Me.l12)
        Me.pnlMenu.Controls.Add(Me.Label4)
        Me.pnlMenu.Controls.Add(Me.lblEstadoM)
        Me.pnlMenu.Controls.Add(Me.lblEstado)
        Me.pnlMenu.Controls.Add(Me.ToolStrip1)
        Me.pnlMenu.Location = New System.Drawing.Point(qkwryqitl.qfczaleax(-774704017), usyfqvtun.hjcfynouq(1615621638))
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(fdyzikats.vadcbgeup(728657938), iraoqpexb.qhuvonmxn(-1885195462))
        Me.pnlMenu.TabIndex = hkyczvsil.oszobgsjq(-663923315)
        '
        'mskAcceso
        '
        Me.mskAcceso.BackColor = System.Drawing.Color.AliceBlue
        Me.mskAcceso.BorderStyle = CType(ishhkkcaz.lhltnukbr(1728244671), System.Windows.Forms.BorderStyle)
        Me.mskAcceso.Location = New System.Drawing.Point(zooulscnu.oxlrripkr(1436242929), pminguudz.gckpmwovb(1967761790))
        Me.mskAcceso.Name = "mskAcceso"
        Me.mskAcceso.PasswordChar = ChrW(fjcgwoszf.fhuxbfaga(1870152385))
        Me.mskAcceso.Size = New System.Drawing.Size(gegohrhmu.tqzpdwrxj(658301917), cgtelwjhp.ztopjsrwa(1654686985))
        Me.mskAcceso.TabIndex = cyztmlkwi.rhjtxcryb(-467027963)
        Me.mskAcceso.TextAlign = CType(aqvmbadwl.ulihbavez(-424346101), System.Windows.Forms.HorizontalAlignment)
        Me.mskAcceso.UseSystemPasswordChar = gwppfjxyr.bnuzfsvbs(378191689) <> 0
        '
        'l12
        '
        Me.l12.BorderStyle = CType(lickqikkb.rxjojqfgm(2058735780), System.Windows.Forms.BorderStyle)
        Me.l12.Location = New System.Drawing.Point(kngnayqka.icaolijmn(1345041334), pytdnaxrh.bstagbpio(-415995974))
        Me.l12.Name = "l12"
        Me.l12.Size = New System.Drawing.Size(ygtlissva.coetgspau(1334230733), xdgeowhfl.jkaqnveft(-1705517149))
        Me.l12.TabIndex = xdgeowhfl.jkaqnveft(-1705517208)
        '
        'Label4
        '
        Me.Label4.AutoSize = rgbzdlglu.wqeawviae(1008511721) <> 0
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(ypfozjagq.zxqudsvis(-1141490163), usyfqvtun.hjcfynouq(1615621647))
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(zooihptfx.jfavazaqv(-1682431740), shbqzqosw.ftfwgcxdk(1980270544))
        Me.Label4.TabIndex = pminguudz.gckpmwovb(1967761803)
        Me.Label4.Text = "Acceso"
        '
        'lblEstadoM
        '
        Me.lblEstadoM.AutoSize = pytdnaxrh.bstagbpio(-415996016) <> 0
        Me.lblEstadoM.BackColor = System.Drawing.Color.Transparent
        Me.lblEstadoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType(xeyntlekc.xidvhabkp(300797475), System.Drawing.FontStyle), CType(hndugjphd.qtecqtrso(13660317), System.Drawing.GraphicsUnit), CType(ishhkkcaz.lhltnukbr(1728244671), Byte))
        Me.lblEstadoM.ForeColor = System.Drawing.Color.Red
        Me.lblEstadoM.Location = New System.Drawing.Point(yqsjjmwcj.jgahqudth(1768943986), hehpvyadq.tdtsddlfc(-266541938))
        Me.lblEstadoM.Name = "lblEstadoM"
        Me.lblEstadoM.Size = New System.Drawing.Size(gyhfhztis.akbhrjovg(778014421), hkyczvsil.oszobgsjq(-663923367))
        Me.lblEstadoM.TabIndex = ttzgdebbm.pmerwxdqx(-176427801)
        Me.lblEstadoM.TextAlign = CType(enyrqfxnx.wtdszdmay(-1530033591), System.Drawing.ContentAlignment)
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = zooihptfx.jfavazaqv(-1682431638) <> 0
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(fkcuyphid.iqrplkqgt(-1887091258), System.Drawing.FontStyle), CType(zrdelbchs.xemmqopiq(765856678), System.Drawing.GraphicsUnit), CType(ztlgmfqzt.dadjpqgpa(1470719726), Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Blue
        Me.lblEstado.Location = New System.Drawing.Point(wzzyrgmmz.evoggrnms(961733177), iazawbref.rmfciayff(912553186))
        Me.lblEstado.MaximumSize = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887090950), ybjyfsxvj.soirotqrw(-760658538))
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(uigeejoyx.kcujcruas(1693078306), dubiwluin.ptufntlqk(-655807776))
        Me.lblEstado.TabIndex = wzzyrgmmz.evoggrnms(961732730)
        Me.lblEstado.Text = "Estado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = xeyntlekc.xidvhabkp(300797472) <> 0
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = CType(yptghjfhg.cayauceqa(-925947276), System.Windows.Forms.ImageLayout)
        Me.ToolStrip1.GripStyle = CType(npshqgdiq.qerpbwpkb(-1697580969), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(gwcxaoohe.uspwrozcm(-1767657626), qkwryqitl.qfczaleax(-774704055))
        Dim toolStripItems As System.Windows.Forms.ToolStripItemCollection = Me.ToolStrip1.Items
        Dim toolStripItemArray As System.Windows.Forms.ToolStripItem() = New System.Windows.Forms.ToolStripItem(kmfnqqauy.edkuklpgq(-1412999688) - 1) {}
        toolStripItemArray(kyvptfofd.tufzcbkyg(-615357106)) = Me.tstPlanear
        toolStripItemArray(pminguudz.gckpmwovb(1967761746)) = Me.tstSerie
        toolStripItemArray(twphkqrjj.ufsijbety(-1842954716)) = Me.TstEVirtual
        toolStripItemArray(cyztmlkwi.rhjtxcryb(-467027498)) = Me.tstBOrden
        toolStripItemArray(usyfqvtun.hjcfynouq(1615621635)) = Me.ToolStripSeparator1
        toolStripItemArray(hkyczvsil.oszobgsjq(-663923382)) = Me.tstMapa
        toolStripItemArray(bmmibyune.klwsjprpb(-1491481926)) = Me.tstGrafico
        toolStripItemArray(iupgjntqt.jefbrghqi(-81437813)) = Me.tstDocumentos
        toolStripItemArray(gwppfjxyr.bnuzfsvbs(378191696)) = Me.tstFormatos
        toolStripItemArray(gbyhyfvfp.jqasqtees(775117600)) = Me.ToolStripSeparator2
        toolStripItemArray(yqsjjmwcj.jgahqudth(1768944506)) = Me.Tstbitacora
        toolStripItemArray(ytbxanikz.jjcwbejoz(1722610810)) = Me.ToolStripButton1
        toolStripItemArray(vsabessao.pinbhzjnx(-662823087)) = Me.tstSalir
        toolStripItems.AddRange(toolStripItemArray)
        Me.ToolStrip1.LayoutStyle = CType(xdgeowhfl.jkaqnveft(-1705517149), System.Windows.Forms.ToolStripLayoutStyle)
        Me.ToolStrip1.Location = New System.Drawing.Point(gwppfjxyr.bnuzfsvbs(378191688), kwdepctcq.buqiowzgc(-890897427))
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(elaecckcb.mkheyhxby(1041979424), npshqgdiq.qerpbwpkb(-1697581015))
        Me.ToolStrip1.TabIndex = agkdwgdrj.bbllbjhff(536728308)
        Me.ToolStrip1.TabStop = elaecckcb.mkheyhxby(1041980272) <> 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tstPlanear
        '
        Me.tstPlanear.Image = My.Resources.Resources.planear
        Me.tstPlanear.ImageAlign = CType(zncolakzc.uyxyshhda(-2086212473), System.Drawing.ContentAlignment)
        Me.tstPlanear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstPlanear.Name = "tstPlanear"
        Me.tstPlanear.Size = New System.Drawing.Size(chcismzbv.cvghyngyd(-165766751), aijtxtbxh.ggrulbyao(655310771))
        Me.tstPlanear.Text = "Planear"
        Me.tstPlanear.TextAlign = CType(ykcndzuzj.kudzhoibe(1379053874), System.Drawing.ContentAlignment)
        Me.tstPlanear.TextImageRelation = CType(dmqjuzmzl.fcgpgfnpb(-400113130), System.Windows.Forms.TextImageRelation)
        '
        'tstSerie
        '
        Me.tstSerie.Image = My.Resources.Resources.dividir
        Me.tstSerie.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSerie.Name = "tstSerie"
        Me.tstSerie.Size = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887091328), nmsvoutmz.mpcauaset(1225170402))
        Me.tstSerie.Text = "Parc. Plan."
        Me.tstSerie.TextImageRelation = CType(lkuufbgcw.rkqvqqfqq(1347181870), System.Windows.Forms.TextImageRelation)
        Me.tstSerie.ToolTipText = "Parcialidades Planeación"
        '
        'TstEVirtual
        '
        Me.TstEVirtual.Image = My.Resources.Resources.Can_Pedido
        Me.TstEVirtual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TstEVirtual.Name = "TstEVirtual"
        Me.TstEVirtual.Size = New System.Drawing.Size(rykqojrez.hpftnsmwm(259892397), bmmibyune.klwsjprpb(-1491482039))
        Me.TstEVirtual.Text = "Virtual"
        Me.TstEVirtual.TextAlign = CType(snrktospe.hfrhdpcnj(688727480), System.Drawing.ContentAlignment)
        Me.TstEVirtual.TextImageRelation = CType(kmfnqqauy.edkuklpgq(-1412999708), System.Windows.Forms.TextImageRelation)
        Me.TstEVirtual.ToolTipText = "Eliminación Virtual"
        Me.TstEVirtual.Visible = gwppfjxyr.bnuzfsvbs(378191688) <> 0
        '
        'tstBOrden
        '
        Me.tstBOrden.BackColor = System.Drawing.Color.Transparent
        Me.tstBOrden.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstBOrden.Image = My.Resources.Resources.eliminar2
        Me.tstBOrden.ImageAlign = CType(trogghziu.vivbivcuf(881754049), System.Drawing.ContentAlignment)
        Me.tstBOrden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstBOrden.Name = "tstBOrden"
        Me.tstBOrden.Size = New System.Drawing.Size(uigeejoyx.kcujcruas(1693078318), uuwxrmrjp.xduvcsgqn(-1015850306))
        Me.tstBOrden.Text = "Orden"
        Me.tstBOrden.TextAlign = CType(tqgeethxt.qmoqubggu(-773507373), System.Drawing.ContentAlignment)
        Me.tstBOrden.TextImageRelation = CType(xdgeowhfl.jkaqnveft(-1705517149), System.Windows.Forms.TextImageRelation)
        Me.tstBOrden.ToolTipText = "Borrar Orden"
        Me.tstBOrden.Visible = zooulscnu.oxlrripkr(1436242998) <> 0
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(hkyczvsil.oszobgsjq(-663923381), iazawbref.rmfciayff(912553268))
        '
        'tstMapa
        '
        Me.tstMapa.Image = My.Resources.Resources.calendario
        Me.tstMapa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstMapa.Name = "tstMapa"
        Me.tstMapa.Size = New System.Drawing.Size(zooulscnu.oxlrripkr(1436242959), idpfxozoa.teazfctbz(2077938098))
        Me.tstMapa.Text = "Mapa"
        Me.tstMapa.TextAlign = CType(wsetlokwc.ycevuwuzx(-1408421621), System.Drawing.ContentAlignment)
        Me.tstMapa.TextImageRelation = CType(shbqzqosw.ftfwgcxdk(1980270556), System.Windows.Forms.TextImageRelation)
        Me.tstMapa.Visible = ttzgdebbm.pmerwxdqx(-176427754) <> 0
        '
        'tstGrafico
        '
        Me.tstGrafico.Image = My.Resources.Resources.nodo
        Me.tstGrafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGrafico.Name = "tstGrafico"
        Me.tstGrafico.Size = New System.Drawing.Size(qkwryqitl.qfczaleax(-774706263), yqsjjmwcj.jgahqudth(1768944557))
        Me.tstGrafico.Text = "Estructura"
        Me.tstGrafico.TextImageRelation = CType(rmwmzeytt.kbmvfdysg(-508456450), System.Windows.Forms.TextImageRelation)
        Me.tstGrafico.ToolTipText = "Estructura Gráfica del Producto"
        '
        'tstDocumentos
        '
        Dim dropDownItems As System.Windows.Forms.ToolStripItemCollection = Me.tstDocumentos.DropDownItems
        Dim dropDownItemArray As System.Windows.Forms.ToolStripItem() = New System.Windows.Forms.ToolStripItem(kyvptfofd.tufzcbkyg(-615357119) - 1) {}
        dropDownItemArray(aijtxtbxh.ggrulbyao(655310412)) = Me.TsmPorProducto
        dropDownItemArray(vzctcqygi.fbswqwork(-1024661596)) = Me.TsmAgrupado
        dropDownItemArray(hehpvyadq.tdtsddlfc(-266542218)) = Me.TsmAgrupadoComponentes
        dropDownItemArray(rykqojrez.hpftnsmwm(259892291)) = Me.TsmEtiquetasDeProductos
        dropDownItemArray(laqfajaig.wxeacymuk(-1240635962)) = Me.TsmEtiqueta
        dropDownItems.AddRange(dropDownItemArray)
        Me.tstDocumentos.Image = My.Resources.Resources.print2
        Me.tstDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstDocumentos.Name = "tstDocumentos"
        Me.tstDocumentos.Size = New System.Drawing.Size(meryshpus.qtgevcvhy(-1968411699), iazawbref.rmfciayff(912553271))
        Me.tstDocumentos.Text = "OP"
        Me.tstDocumentos.TextImageRelation = CType(npzudocoz.xugfvkhlc(-193033078), System.Windows.Forms.TextImageRelation)
        '
        'TsmPorProducto
        '
        Me.TsmPorProducto.Name = "TsmPorProducto"
        Me.TsmPorProducto.Size = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887091435), lofnaqyri.wzbkwtuov(-1770518826))
        Me.TsmPorProducto.Text = "Por Producto"
        '
        'TsmAgrupado
        '
        Me.TsmAgrupado.Name = "TsmAgrupado"
        Me.TsmAgrupado.Size = New System.Drawing.Size(whzzjuxqg.lwqakojyc(-218803810), lickqikkb.rxjojqfgm(2058735763))
        Me.TsmAgrupado.Text = "Agrupado Con MP"
        '
        'TsmAgrupadoComponentes
        '
        Me.TsmAgrupadoComponentes.Name = "TsmAgrupadoComponentes"
        Me.TsmAgrupadoComponentes.Size = New System.Drawing.Size(zooulscnu.oxlrripkr(1436243435), idpfxozoa.teazfctbz(2077938071))
        Me.TsmAgrupadoComponentes.Text = "Agrupado Componentes"
        '
        'TsmEtiquetasDeProductos
        '
        Me.TsmEtiquetasDeProductos.Name = "TsmEtiquetasDeProductos"
        Me.TsmEtiquetasDeProductos.Size = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887091435), kngnayqka.icaolijmn(1345040649))
        Me.TsmEtiquetasDeProductos.Text = "Etiqueta de Producto 1"
        '
        'TsmEtiqueta
        '
        Me.TsmEtiqueta.Name = "TsmEtiqueta"
        Me.TsmEtiqueta.Size = New System.Drawing.Size(chcismzbv.cvghyngyd(-165767164), aijtxtbxh.ggrulbyao(655310422))
        Me.TsmEtiqueta.Text = "Etiqueta de Producto 2"
        '
        'tstFormatos
        '
        Me.tstFormatos.Image = My.Resources.Resources.busca1
        Me.tstFormatos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstFormatos.Name = "tstFormatos"
        Me.tstFormatos.Size = New System.Drawing.Size(zncolakzc.uyxyshhda(-2086212405), zdvtejamj.aswkjhhaf(1992141080))
        Me.tstFormatos.Text = "Doc. Estruc"
        Me.tstFormatos.TextAlign = CType(nmsvoutmz.mpcauaset(1225169455), System.Drawing.ContentAlignment)
        Me.tstFormatos.TextImageRelation = CType(elaecckcb.mkheyhxby(1041980272), System.Windows.Forms.TextImageRelation)
        Me.tstFormatos.Visible = jxsdbyehp.ogsokovqt(-1011542909) <> 0
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(qrbkhswxc.nnvkfffoj(981906632), gegohrhmu.tqzpdwrxj(658301939))
        '
        'Tstbitacora
        '
        Me.Tstbitacora.Image = My.Resources.Resources.bitacora
        Me.Tstbitacora.ImageAlign = CType(ishhkkcaz.lhltnukbr(1728244657), System.Drawing.ContentAlignment)
        Me.Tstbitacora.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tstbitacora.Name = "Tstbitacora"
        Me.Tstbitacora.Size = New System.Drawing.Size(rgevveyxo.nnodjwwnm(971235148), fkcuyphid.iqrplkqgt(-1887091213))
        Me.Tstbitacora.Text = "Bitácora"
        Me.Tstbitacora.TextAlign = CType(zooihptfx.jfavazaqv(-1682431127), System.Drawing.ContentAlignment)
        Me.Tstbitacora.TextImageRelation = CType(zjnvdvwuc.vmvadbgzz(-1627185778), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.calendario1
        Me.ToolStripButton1.ImageAlign = CType(idpfxozoa.teazfctbz(2077938051), System.Drawing.ContentAlignment)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(lofnaqyri.wzbkwtuov(-1770519035), ytbxanikz.jjcwbejoz(1722611106))
        Me.ToolStripButton1.Text = "Asig. Fecha"
        Me.ToolStripButton1.TextAlign = CType(uuwxrmrjp.xduvcsgqn(-1015850803), System.Drawing.ContentAlignment)
        Me.ToolStripButton1.TextImageRelation = CType(myugogojf.cjsbwnqxs(160376493), System.Windows.Forms.TextImageRelation)
        '
        'tstSalir
        '
        Me.tstSalir.BackColor = System.Drawing.Color.Transparent
        Me.tstSalir.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = CType(zrdelbchs.xemmqopiq(765856677), System.Drawing.ContentAlignment)
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(hehpvyadq.tdtsddlfc(-266541928), enyrqfxnx.wtdszdmay(-1530033572))
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = CType(shbqzqosw.ftfwgcxdk(1980270047), System.Drawing.ContentAlignment)
        Me.tstSalir.TextImageRelation = CType(imrakrpmo.qvtpewkse(1127107970), System.Windows.Forms.TextImageRelation)
        '
        'Mensaje
        '
        Me.Mensaje.BackColor = System.Drawing.Color.Transparent
        Me.Mensaje.Image = My.Resources.Resources.information_white
        Me.Mensaje.Location = New System.Drawing.Point(cgtelwjhp.ztopjsrwa(1654686987), qkwryqitl.qfczaleax(-774704006))
        Me.Mensaje.Name = "Mensaje"
        Me.Mensaje.Size = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887091242), ygtlissva.coetgspau(1334230673))
        Me.Mensaje.SizeMode = CType(enyrqfxnx.wtdszdmay(-1530033553), System.Windows.Forms.PictureBoxSizeMode)
        Me.Mensaje.TabIndex = bmmibyune.klwsjprpb(-1491481938)
        Me.Mensaje.TabStop = yptghjfhg.cayauceqa(-925947273) <> 0
        Me.Mensaje.Visible = twphkqrjj.ufsijbety(-1842954714) <> 0
        '
        'Mensajes
        '
        Me.Mensajes.AutoSize = pxwutykyn.nqxfypvdc(556215393) <> 0
        Me.Mensajes.BackColor = System.Drawing.Color.Transparent
        Me.Mensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(myugogojf.cjsbwnqxs(160376493), System.Drawing.FontStyle), CType(fjcgwoszf.fhuxbfaga(1870152360), System.Drawing.GraphicsUnit), CType(yptghjfhg.cayauceqa(-925947273), Byte))
        Me.Mensajes.Location = New System.Drawing.Point(uigeejoyx.kcujcruas(1693078306), ishhkkcaz.lhltnukbr(1728244655))
        Me.Mensajes.Name = "Mensajes"
        Me.Mensajes.Size = New System.Drawing.Size(zrnuubnfo.hruzatmcl(-1650827509), yqsjjmwcj.jgahqudth(1768944503))
        Me.Mensajes.TabIndex = dmqjuzmzl.fcgpgfnpb(-400113108)
        '
        'pnlMsg
        '
        Me.pnlMsg.AutoSize = hehpvyadq.tdtsddlfc(-266542219) <> 0
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = CType(twphkqrjj.ufsijbety(-1842954715), System.Windows.Forms.ImageLayout)
        Me.pnlMsg.Controls.Add(Me.Mensajes)
        Me.pnlMsg.Controls.Add(Me.Mensaje)
        Me.pnlMsg.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-615357107), ybjyfsxvj.soirotqrw(-760658339))
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(tqgeethxt.qmoqubggu(-773507160), ygtlissva.coetgspau(1334230667))
        Me.pnlMsg.TabIndex = ybjyfsxvj.soirotqrw(-760658305)
        '
        'Label67
        '
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zooulscnu.oxlrripkr(1436242999), System.Drawing.FontStyle), CType(aijtxtbxh.ggrulbyao(655310403), System.Drawing.GraphicsUnit), CType(yptghjfhg.cayauceqa(-925947273), Byte))
        Me.Label67.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label67.Location = New System.Drawing.Point(ttzgdebbm.pmerwxdqx(-176427743), ytsgujnjf.iwhuxvmyb(2139484862))
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887091427), cyztmlkwi.rhjtxcryb(-467027509))
        Me.Label67.TabIndex = iupgjntqt.jefbrghqi(-81437727)
        Me.Label67.Text = "Documentos Asociados al Pedido"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType(whzzjuxqg.lwqakojyc(-218803893), System.Drawing.FontStyle), CType(snrktospe.hfrhdpcnj(688729013), System.Drawing.GraphicsUnit), CType(rgbzdlglu.wqeawviae(1008511638), Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button5.Location = New System.Drawing.Point(meryshpus.qtgevcvhy(-1968411804), htxtbqrpb.xomkorlwh(-727165971))
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(ybjyfsxvj.soirotqrw(-760658310), imrakrpmo.qvtpewkse(1127108018))
        Me.Button5.TabIndex = bmmibyune.klwsjprpb(-1491481931)
        Me.Button5.Text = "X"
        Me.Button5.TextAlign = CType(ttzgdebbm.pmerwxdqx(-176427736), System.Drawing.ContentAlignment)
        Me.Button5.UseVisualStyleBackColor = twphkqrjj.ufsijbety(-1842954714) <> 0
        '
        'ListView1
        '
        Me.ListView1.HideSelection = meryshpus.qtgevcvhy(-1968411747) <> 0
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(ttzgdebbm.pmerwxdqx(-176427736), npshqgdiq.qerpbwpkb(-1697580986))
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(laqfajaig.wxeacymuk(-1240636180), myugogojf.cjsbwnqxs(160376515))
        Me.ListView1.TabIndex = rgbzdlglu.wqeawviae(1008511638)
        Me.ListView1.UseCompatibleStateImageBehavior = vzctcqygi.fbswqwork(-1024661595) <> 0
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = CType(qrbkhswxc.nnvkfffoj(981906634), System.Windows.Forms.ColorDepth)
        Me.ImageList1.ImageSize = New System.Drawing.Size(meryshpus.qtgevcvhy(-1968411731), ykcndzuzj.kudzhoibe(1379054338))
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(xeyntlekc.xidvhabkp(300797475), System.Drawing.FontStyle), CType(whzzjuxqg.lwqakojyc(-218803900), System.Drawing.GraphicsUnit), CType(gbyhyfvfp.jqasqtees(775117625), Byte))
        Me.Label26.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label26.Location = New System.Drawing.Point(aqvmbadwl.ulihbavez(-424346109), enyrqfxnx.wtdszdmay(-1530033553))
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(iagzqmkzi.inkcqwfpq(-121536427), rgbzdlglu.wqeawviae(1008511716))
        Me.Label26.TabIndex = gbyhyfvfp.jqasqtees(775117768)
        Me.Label26.Text = "Documentos Asociados al Pedido"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType(ishhkkcaz.lhltnukbr(1728244671), System.Drawing.FontStyle), CType(hkyczvsil.oszobgsjq(-663923384), System.Drawing.GraphicsUnit), CType(zdvtejamj.aswkjhhaf(1992141293), Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button1.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915224), jxsdbyehp.ogsokovqt(-1011542909))
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(vsabessao.pinbhzjnx(-662823079), ygtlissva.coetgspau(1334230674))
        Me.Button1.TabIndex = lickqikkb.rxjojqfgm(2058735770)
        Me.Button1.Text = "X"
        Me.Button1.TextAlign = CType(zzaljqypb.zoqjpvjea(1750319268), System.Drawing.ContentAlignment)
        Me.Button1.UseVisualStyleBackColor = fdyzikats.vadcbgeup(728661795) <> 0
        '
        'ListView2
        '
        Me.ListView2.HideSelection = tqgeethxt.qmoqubggu(-773507885) <> 0
        Me.ListView2.LargeImageList = Me.ImageList1
        Me.ListView2.Location = New System.Drawing.Point(laqfajaig.wxeacymuk(-1240635964), elaecckcb.mkheyhxby(1041980160))
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(uigeejoyx.kcujcruas(1693078112), lkuufbgcw.rkqvqqfqq(1347181276))
        Me.ListView2.TabIndex = idpfxozoa.teazfctbz(2077938049)
        Me.ListView2.UseCompatibleStateImageBehavior = aijtxtbxh.ggrulbyao(655310412) <> 0
        '
        'pnlArchivos
        '
        Me.pnlArchivos.BorderStyle = CType(ypfozjagq.zxqudsvis(-1141490320), System.Windows.Forms.BorderStyle)
        Me.pnlArchivos.Controls.Add(Me.Label27)
        Me.pnlArchivos.Controls.Add(Me.Button2)
        Me.pnlArchivos.Controls.Add(Me.ListView3)
        Me.pnlArchivos.Location = New System.Drawing.Point(lickqikkb.rxjojqfgm(2058736450), ytsgujnjf.iwhuxvmyb(2139484872))
        Me.pnlArchivos.Name = "pnlArchivos"
        Me.pnlArchivos.Size = New System.Drawing.Size(zooulscnu.oxlrripkr(1436243398), dmqjuzmzl.fcgpgfnpb(-400113259))
        Me.pnlArchivos.TabIndex = ygtlissva.coetgspau(1334230879)
        Me.pnlArchivos.Visible = iazawbref.rmfciayff(912553194) <> 0
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ypfozjagq.zxqudsvis(-1141490320), System.Drawing.FontStyle), CType(bmmibyune.klwsjprpb(-1491481927), System.Drawing.GraphicsUnit), CType(imrakrpmo.qvtpewkse(1127107969), Byte))
        Me.Label27.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label27.Location = New System.Drawing.Point(twphkqrjj.ufsijbety(-1842954721), wzzyrgmmz.evoggrnms(961733070))
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(rmwmzeytt.kbmvfdysg(-508456390), chcismzbv.cvghyngyd(-165766715))
        Me.Label27.TabIndex = xdgeowhfl.jkaqnveft(-1705517229)
        Me.Label27.Text = "Documentos Asociados al Pedido"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType(wzzyrgmmz.evoggrnms(961733068), System.Drawing.FontStyle), CType(kngnayqka.icaolijmn(1345040758), System.Drawing.GraphicsUnit), CType(tqgeethxt.qmoqubggu(-773507885), Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button2.Location = New System.Drawing.Point(gbyhyfvfp.jqasqtees(775117328), laqfajaig.wxeacymuk(-1240635966))
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(ishhkkcaz.lhltnukbr(1728244643), gegohrhmu.tqzpdwrxj(658301742))
        Me.Button2.TabIndex = zrdelbchs.xemmqopiq(765856690)
        Me.Button2.Text = "X"
        Me.Button2.TextAlign = CType(vpnvhxyjy.xgigdsezk(989559387), System.Drawing.ContentAlignment)
        Me.Button2.UseVisualStyleBackColor = rytkzkahk.kzbkicogf(1200557369) <> 0
        '
        'ListView3
        '
        Me.ListView3.HideSelection = qrbkhswxc.nnvkfffoj(981906626) <> 0
        Me.ListView3.LargeImageList = Me.ImageList1
        Me.ListView3.Location = New System.Drawing.Point(htxtbqrpb.xomkorlwh(-727166061), iupgjntqt.jefbrghqi(-81437824))
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(dmqjuzmzl.fcgpgfnpb(-400113153), nmfwefmoy.jcuryqrdg(1869483301))
        Me.ListView3.TabIndex = rgevveyxo.nnodjwwnm(971234950)
        Me.ListView3.UseCompatibleStateImageBehavior = ypfozjagq.zxqudsvis(-1141490319) <> 0
        '
        'tabOP
        '
        Me.tabOP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabOP.Controls.Add(Me.dgvRpt)
        Me.tabOP.Controls.Add(Me.txtSerieDoc)
        Me.tabOP.Controls.Add(Me.Label23)
        Me.tabOP.Controls.Add(Me.rbtBuscar)
        Me.tabOP.Controls.Add(Me.Label19)
        Me.tabOP.Controls.Add(Me.TxtRecursoHumano)
        Me.tabOP.Controls.Add(Me.Label21)
        Me.tabOP.Controls.Add(Me.Label10)
        Me.tabOP.Controls.Add(Me.txtobservaciones)
        Me.tabOP.Controls.Add(Me.txtCantidadp_Ant)
        Me.tabOP.Controls.Add(Me.txtRH)
        Me.tabOP.Controls.Add(Me.txtDiaAdicional)
        Me.tabOP.Controls.Add(Me.txtIdGTurnos)
        Me.tabOP.Controls.Add(Me.txtMRP)
        Me.tabOP.Controls.Add(Me.cboMotivoHE)
        Me.tabOP.Controls.Add(Me.Label17)
        Me.tabOP.Controls.Add(Me.Label9)
        Me.tabOP.Controls.Add(Me.lblRequerimientos)
        Me.tabOP.Controls.Add(Me.Label8)
        Me.tabOP.Controls.Add(Me.Label13)
        Me.tabOP.Controls.Add(Me.Label7)
        Me.tabOP.Controls.Add(Me.Label16)
        Me.tabOP.Controls.Add(Me.Label15)
        Me.tabOP.Controls.Add(Me.Label12)
        Me.tabOP.Controls.Add(Me.rbtEmbarque)
        Me.tabOP.Controls.Add(Me.Label3)
        Me.tabOP.Controls.Add(Me.Label6)
        Me.tabOP.Controls.Add(Me.Label14)
        Me.tabOP.Controls.Add(Me.pnlSerie)
        Me.tabOP.Controls.Add(Me.pnlFechaE)
        Me.tabOP.Controls.Add(Me.pnlpxhl)
        Me.tabOP.Controls.Add(Me.pnlproduccion)
        Me.tabOP.Controls.Add(Me.pnlpxh)
        Me.tabOP.Controls.Add(Me.pnlObservacionesl)
        Me.tabOP.Controls.Add(Me.CboMotivoS)
        Me.tabOP.Controls.Add(Me.cmdSuspender)
        Me.tabOP.Controls.Add(Me.Label2)
        Me.tabOP.Controls.Add(Me.grdPartidas)
        Me.tabOP.Controls.Add(Me.pnlRecursos)
        Me.tabOP.Controls.Add(Me.pnlSemana)
        Me.tabOP.Controls.Add(Me.pnlOrden)
        Me.tabOP.Controls.Add(Me.pnlEstado)
        Me.tabOP.Controls.Add(Me.pnlfechas)
        Me.tabOP.Location = New System.Drawing.Point(iagzqmkzi.inkcqwfpq(-121535598), rmwmzeytt.kbmvfdysg(-508456565))
        Me.tabOP.Name = "tabOP"
        Me.tabOP.Padding = New System.Windows.Forms.Padding(eadcctgxl.beseeeywc(709271392))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
