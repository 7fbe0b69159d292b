Partial Class FrmAmp01
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAmp01))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbagregar = New System.Windows.Forms.ToolStripButton()
        Me.tsbElimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbAcumulados = New System.Windows.Forms.ToolStripButton()
        Me.tsbAutoriza = New System.Windows.Forms.ToolStripButton()
        Me.tstConsolidado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.grbMovMp = New System.Windows.Forms.GroupBox()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.btnOrdPro = New System.Windows.Forms.Button()
        Me.txtOrdProd = New System.Windows.Forms.TextBox()
        Me.txtSerieDoc = New System.Windows.Forms.TextBox()
        Me.dtpfechaMov = New System.Windows.Forms.DateTimePicker()
        Me.btnPlanea2 = New System.Windows.Forms.Button()
        Me.btnPlanea = New System.Windows.Forms.Button()
        Me.txtDescComp = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSeriePla = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtDesConcep = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnProd = New System.Windows.Forms.Button()
        Me.txtCodConcep = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtObservDoc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblSerieDoc = New System.Windows.Forms.Label()
        Me.chkPlanea = New System.Windows.Forms.CheckBox()
        Me.txtUnidMed = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCant = New System.Windows.Forms.TextBox()
        Me.btnComponente = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.TxtFecha = New System.Windows.Forms.TextBox()
        Me.btnMovimiento = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtTipo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbOrdPro = New System.Windows.Forms.ComboBox()
        Me.DgvComponente = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CcmbAlm = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CcodHijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sustituto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReserv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObserv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbDetalle = New System.Windows.Forms.GroupBox()
        Me.lblInsumo = New System.Windows.Forms.Label()
        Me.pnlInsumo = New System.Windows.Forms.Panel()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.dgvCopia = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DgvEntradas = New System.Windows.Forms.DataGridView()
        Me.bkwMovAlmacen = New System.ComponentModel.BackgroundWorker()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.picMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.PnlAgregaMp = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtMpDescrip = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMpCant = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbAlmMp = New System.Windows.Forms.ComboBox()
        Me.txtMpExis = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDesMp = New System.Windows.Forms.TextBox()
        Me.btnMp = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodMp = New System.Windows.Forms.TextBox()
        Me.pnlMovCapas = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblCapaSupr = New System.Windows.Forms.Label()
        Me.lblCapa = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbAgregaCapa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbAduana = New System.Windows.Forms.ComboBox()
        Me.dtpFechaProd = New System.Windows.Forms.DateTimePicker()
        Me.dgvCapas = New System.Windows.Forms.DataGridView()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdCapa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSeries = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.tsbAgregarSerie = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblSerieSupr = New System.Windows.Forms.Label()
        Me.btnSelecTodo = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCantidadSerie = New System.Windows.Forms.TextBox()
        Me.dgvSeries = New System.Windows.Forms.DataGridView()
        Me.cSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSelec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ccosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfolioDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlDevLotes = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblDevCapas = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarDevLotes = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarDevLotes = New System.Windows.Forms.ToolStripButton()
        Me.tsbAgregarDevLotes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmbAduanaDev = New System.Windows.Forms.ComboBox()
        Me.dtpFechaDev = New System.Windows.Forms.DateTimePicker()
        Me.dgvDevCapas = New System.Windows.Forms.DataGridView()
        Me.CIDMOVIMIENTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CNUMEROLOTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COSTO_LOTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFECHAFABRICACION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFECHACADUCIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CONSUMIDO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DEVUELTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CCOSTOESPECIFICO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CCANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CIDCAPADEV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFOLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodigo = New AdvancedDataGridView.TreeGridColumn()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlSeguimiento = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TreeGridView1 = New AdvancedDataGridView.TreeGridView()
        Me.cCodigo1 = New AdvancedDataGridView.TreeGridColumn()
        Me.cDescrip1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cConsumo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEntregas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label19 = New System.Windows.Forms.Label()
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
        Me.cDescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cConsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEntrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlCapasMulti = New System.Windows.Forms.Panel()
        Me.btnCapaMulti = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtCantMulti = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lblTitCapa = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnMulti = New System.Windows.Forms.Button()
        Me.dgvCapaMulti = New System.Windows.Forms.DataGridView()
        Me.cSerieM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPedimentoM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFechaM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLoteM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFabricacionM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCaducidadM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDisponibleM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCantidadM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdCapaM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFolioM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CSeleccion = New System.Windows.Forms.DataGridViewImageColumn()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.almacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cseries = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReserv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObserv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.grbMovMp.SuspendLayout()
        CType(Me.DgvComponente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDetalle.SuspendLayout()
        CType(Me.dgvCopia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.DgvEntradas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlAgregaMp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlMovCapas.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCapas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSeries.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDevLotes.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvDevCapas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSeguimiento.SuspendLayout()
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCapasMulti.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvCapaMulti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = False
        Me.Panel1.Controls.Add(Me.tstMenu)
        Me.Panel1.Location = New System.Drawing.Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1090, 50)
        Me.Panel1.TabIndex = 1
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tstMenu.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraM
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(15, 15)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.ToolStripSeparator3, Me.tsbagregar, Me.tsbElimina, Me.ToolStripSeparator4, Me.tsbGuardar, Me.tsbAcumulados, Me.tsbAutoriza, Me.tstConsolidado, Me.ToolStripSeparator1, Me.ToolStripButton8})
        Me.tstMenu.Location = New System.Drawing.Point(1, 8)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tstMenu.Size = New System.Drawing.Size(687, 32)
        Me.tstMenu.TabIndex = 9
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = Global.COMERCIAL.My.Resources.Resources.nuevo1
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(59, 29)
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 32)
        '
        'tsbagregar
        '
        Me.tsbagregar.Image = Global.COMERCIAL.My.Resources.Resources.agregar
        Me.tsbagregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbagregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbagregar.Name = "tsbagregar"
        Me.tsbagregar.Size = New System.Drawing.Size(72, 29)
        Me.tsbagregar.Text = "Agregar"
        Me.tsbagregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbagregar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbElimina
        '
        Me.tsbElimina.Image = Global.COMERCIAL.My.Resources.Resources.eliminar2
        Me.tsbElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbElimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbElimina.Name = "tsbElimina"
        Me.tsbElimina.Size = New System.Drawing.Size(77, 29)
        Me.tsbElimina.Text = "Eliminar "
        Me.tsbElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 32)
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = Global.COMERCIAL.My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(66, 29)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbAcumulados
        '
        Me.tsbAcumulados.Image = Global.COMERCIAL.My.Resources.Resources.print2
        Me.tsbAcumulados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAcumulados.Name = "tsbAcumulados"
        Me.tsbAcumulados.Size = New System.Drawing.Size(87, 29)
        Me.tsbAcumulados.Text = "Acumulados"
        Me.tsbAcumulados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAcumulados.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.tsbAcumulados.Visible = False
        '
        'tsbAutoriza
        '
        Me.tsbAutoriza.Image = Global.COMERCIAL.My.Resources.Resources.ACTIVAR
        Me.tsbAutoriza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoriza.Name = "tsbAutoriza"
        Me.tsbAutoriza.Size = New System.Drawing.Size(110, 29)
        Me.tsbAutoriza.Text = "Aut. Excedentes"
        Me.tsbAutoriza.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tstConsolidado
        '
        Me.tstConsolidado.Image = Global.COMERCIAL.My.Resources.Resources.bitacora
        Me.tstConsolidado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstConsolidado.Name = "tstConsolidado"
        Me.tstConsolidado.Size = New System.Drawing.Size(117, 29)
        Me.tstConsolidado.Text = "Consolidado"
        Me.tstConsolidado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstConsolidado.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = Global.COMERCIAL.My.Resources.Resources.salir
        Me.ToolStripButton8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(74, 30)
        Me.ToolStripButton8.Text = "  Salir "
        Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'grbMovMp
        '
        Me.grbMovMp.BackColor = System.Drawing.SystemColors.Control
        Me.grbMovMp.Controls.Add(Me.btnGrid)
        Me.grbMovMp.Controls.Add(Me.btnOrdPro)
        Me.grbMovMp.Controls.Add(Me.txtOrdProd)
        Me.grbMovMp.Controls.Add(Me.txtSerieDoc)
        Me.grbMovMp.Controls.Add(Me.dtpfechaMov)
        Me.grbMovMp.Controls.Add(Me.btnPlanea2)
        Me.grbMovMp.Controls.Add(Me.btnPlanea)
        Me.grbMovMp.Controls.Add(Me.txtDescComp)
        Me.grbMovMp.Controls.Add(Me.Label16)
        Me.grbMovMp.Controls.Add(Me.txtSeriePla)
        Me.grbMovMp.Controls.Add(Me.Panel13)
        Me.grbMovMp.Controls.Add(Me.txtDesConcep)
        Me.grbMovMp.Controls.Add(Me.Panel3)
        Me.grbMovMp.Controls.Add(Me.btnProd)
        Me.grbMovMp.Controls.Add(Me.txtCodConcep)
        Me.grbMovMp.Controls.Add(Me.Label15)
        Me.grbMovMp.Controls.Add(Me.txtObservDoc)
        Me.grbMovMp.Controls.Add(Me.Label14)
        Me.grbMovMp.Controls.Add(Me.lblSerieDoc)
        Me.grbMovMp.Controls.Add(Me.chkPlanea)
        Me.grbMovMp.Controls.Add(Me.txtUnidMed)
        Me.grbMovMp.Controls.Add(Me.Panel7)
        Me.grbMovMp.Controls.Add(Me.Label2)
        Me.grbMovMp.Controls.Add(Me.txtCant)
        Me.grbMovMp.Controls.Add(Me.btnComponente)
        Me.grbMovMp.Controls.Add(Me.Label12)
        Me.grbMovMp.Controls.Add(Me.TxtCodigo)
        Me.grbMovMp.Controls.Add(Me.Label1)
        Me.grbMovMp.Controls.Add(Me.CheckBox1)
        Me.grbMovMp.Controls.Add(Me.Panel16)
        Me.grbMovMp.Controls.Add(Me.TxtFecha)
        Me.grbMovMp.Controls.Add(Me.btnMovimiento)
        Me.grbMovMp.Controls.Add(Me.Label11)
        Me.grbMovMp.Controls.Add(Me.TxtTipo)
        Me.grbMovMp.Controls.Add(Me.Label10)
        Me.grbMovMp.Controls.Add(Me.CmbOrdPro)
        Me.grbMovMp.Controls.Add(Me.DgvComponente)
        Me.grbMovMp.Location = New System.Drawing.Point(564, 286)
        Me.grbMovMp.Name = "grbMovMp"
        Me.grbMovMp.Size = New System.Drawing.Size(523, 379)
        Me.grbMovMp.TabIndex = 115
        Me.grbMovMp.TabStop = False
        '
        'btnGrid
        '
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGrid.Location = New System.Drawing.Point(1019, 259)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(19, 19)
        Me.btnGrid.TabIndex = 886
        Me.btnGrid.UseVisualStyleBackColor = True
        Me.btnGrid.Visible = False
        '
        'btnOrdPro
        '
        Me.btnOrdPro.Image = Global.COMERCIAL.My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnOrdPro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrdPro.Location = New System.Drawing.Point(473, 48)
        Me.btnOrdPro.Name = "btnOrdPro"
        Me.btnOrdPro.Size = New System.Drawing.Size(24, 27)
        Me.btnOrdPro.TabIndex = 781
        Me.btnOrdPro.Text = "F3"
        Me.btnOrdPro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOrdPro.UseVisualStyleBackColor = True
        '
        'txtOrdProd
        '
        Me.txtOrdProd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtOrdProd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrdProd.Location = New System.Drawing.Point(1767, 136)
        Me.txtOrdProd.Name = "txtOrdProd"
        Me.txtOrdProd.Size = New System.Drawing.Size(247, 21)
        Me.txtOrdProd.TabIndex = 239
        '
        'txtSerieDoc
        '
        Me.txtSerieDoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSerieDoc.Enabled = True
        Me.txtSerieDoc.Location = New System.Drawing.Point(385, 17)
        Me.txtSerieDoc.Name = "txtSerieDoc"
        Me.txtSerieDoc.Size = New System.Drawing.Size(112, 18)
        Me.txtSerieDoc.TabIndex = 333
        '
        'dtpfechaMov
        '
        Me.dtpfechaMov.Enabled = True
        Me.dtpfechaMov.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfechaMov.Location = New System.Drawing.Point(302, 351)
        Me.dtpfechaMov.Name = "dtpfechaMov"
        Me.dtpfechaMov.Size = New System.Drawing.Size(195, 22)
        Me.dtpfechaMov.TabIndex = 895
        Me.dtpfechaMov.Value = New Date(2014, 3, 13, 14, 31, 49, 984)
        '
        'btnPlanea2
        '
        Me.btnPlanea2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlanea2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlanea2.Location = New System.Drawing.Point(516, 302)
        Me.btnPlanea2.Name = "btnPlanea2"
        Me.btnPlanea2.Size = New System.Drawing.Size(24, 21)
        Me.btnPlanea2.TabIndex = 621
        Me.btnPlanea2.Text = ">>"
        Me.btnPlanea2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPlanea2.UseVisualStyleBackColor = True
        '
        'btnPlanea
        '
        Me.btnPlanea.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlanea.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlanea.Location = New System.Drawing.Point(1138, 285)
        Me.btnPlanea.Name = "btnPlanea"
        Me.btnPlanea.Size = New System.Drawing.Size(27, 19)
        Me.btnPlanea.TabIndex = 620
        Me.btnPlanea.Text = ">>"
        Me.btnPlanea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPlanea.UseVisualStyleBackColor = True
        '
        'txtDescComp
        '
        Me.txtDescComp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDescComp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescComp.Enabled = True
        Me.txtDescComp.Location = New System.Drawing.Point(124, 95)
        Me.txtDescComp.Name = "txtDescComp"
        Me.txtDescComp.Size = New System.Drawing.Size(370, 15)
        Me.txtDescComp.TabIndex = 249
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(-813, -97)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(200, 16)
        Me.Label16.TabIndex = 252
        Me.Label16.Text = "Parcialidades de Planeación"
        '
        'txtSeriePla
        '
        Me.txtSeriePla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSeriePla.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSeriePla.Enabled = False
        Me.txtSeriePla.Location = New System.Drawing.Point(1786, 48)
        Me.txtSeriePla.Name = "txtSeriePla"
        Me.txtSeriePla.Size = New System.Drawing.Size(206, 21)
        Me.txtSeriePla.TabIndex = 253
        Me.txtSeriePla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Panel13.Location = New System.Drawing.Point(-816, 347)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(676, 28)
        Me.Panel13.TabIndex = 234
        '
        'txtDesConcep
        '
        Me.txtDesConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesConcep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesConcep.Location = New System.Drawing.Point(149, 26)
        Me.txtDesConcep.Name = "txtDesConcep"
        Me.txtDesConcep.Size = New System.Drawing.Size(346, 15)
        Me.txtDesConcep.TabIndex = 210
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(121, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(374, 19)
        Me.Panel3.TabIndex = 170
        '
        'btnProd
        '
        Me.btnProd.Image = Global.COMERCIAL.My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProd.Location = New System.Drawing.Point(-861, 289)
        Me.btnProd.Name = "btnProd"
        Me.btnProd.Size = New System.Drawing.Size(24, 27)
        Me.btnProd.TabIndex = 136
        Me.btnProd.Text = "F3"
        Me.btnProd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProd.UseVisualStyleBackColor = True
        '
        'txtCodConcep
        '
        Me.txtCodConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodConcep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodConcep.Location = New System.Drawing.Point(42, 27)
        Me.txtCodConcep.Name = "txtCodConcep"
        Me.txtCodConcep.Size = New System.Drawing.Size(75, 15)
        Me.txtCodConcep.TabIndex = 206
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(-220, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 18)
        Me.Label15.TabIndex = 245
        Me.Label15.Text = "Concepto"
        '
        'txtObservDoc
        '
        Me.txtObservDoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtObservDoc.Location = New System.Drawing.Point(18, 145)
        Me.txtObservDoc.Multiline = True
        Me.txtObservDoc.Name = "txtObservDoc"
        Me.txtObservDoc.Size = New System.Drawing.Size(477, 95)
        Me.txtObservDoc.TabIndex = 778
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(-1055, 497)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(745, 22)
        Me.Label14.TabIndex = 784
        Me.Label14.Text = "Observaciones"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSerieDoc
        '
        Me.lblSerieDoc.AutoSize = True
        Me.lblSerieDoc.BackColor = System.Drawing.Color.Transparent
        Me.lblSerieDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerieDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSerieDoc.Location = New System.Drawing.Point(6, 18)
        Me.lblSerieDoc.Name = "lblSerieDoc"
        Me.lblSerieDoc.Size = New System.Drawing.Size(49, 49)
        Me.lblSerieDoc.TabIndex = 40
        Me.lblSerieDoc.Text = "Serie"
        '
        'chkPlanea
        '
        Me.chkPlanea.Location = New System.Drawing.Point(1744, 304)
        Me.chkPlanea.Name = "chkPlanea"
        Me.chkPlanea.Size = New System.Drawing.Size(146, 20)
        Me.chkPlanea.TabIndex = 888
        Me.chkPlanea.Text = "Solo Planeadas"
        Me.chkPlanea.UseVisualStyleBackColor = False
        '
        'txtUnidMed
        '
        Me.txtUnidMed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtUnidMed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUnidMed.Enabled = True
        Me.txtUnidMed.Location = New System.Drawing.Point(1567, 285)
        Me.txtUnidMed.Name = "txtUnidMed"
        Me.txtUnidMed.Size = New System.Drawing.Size(215, 21)
        Me.txtUnidMed.TabIndex = 627
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(-365, 250)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1202, 27)
        Me.Panel7.TabIndex = 139
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(-709, -46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 49)
        Me.Label2.TabIndex = 670
        Me.Label2.Text = "Cantidad"
        '
        'txtCant
        '
        Me.txtCant.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCant.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCant.Enabled = False
        Me.txtCant.Location = New System.Drawing.Point(657, 123)
        Me.txtCant.Name = "txtCant"
        Me.txtCant.Size = New System.Drawing.Size(306, 21)
        Me.txtCant.TabIndex = 669
        Me.txtCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnComponente
        '
        Me.btnComponente.Image = Global.COMERCIAL.My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnComponente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnComponente.Location = New System.Drawing.Point(-624, 72)
        Me.btnComponente.Name = "btnComponente"
        Me.btnComponente.Size = New System.Drawing.Size(24, 27)
        Me.btnComponente.TabIndex = 138
        Me.btnComponente.Text = "F3"
        Me.btnComponente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnComponente.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(-1307, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1086, 23)
        Me.Label12.TabIndex = 640
        Me.Label12.Text = "Componente"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigo.Location = New System.Drawing.Point(-95, 48)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.Size = New System.Drawing.Size(88, 21)
        Me.TxtCodigo.TabIndex = 139
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Ord.  Prod."
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(2903, -2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(121, 22)
        Me.CheckBox1.TabIndex = 300
        Me.CheckBox1.Text = "Integrar MP"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(2902, 23)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(124, 24)
        Me.Panel16.TabIndex = 231
        '
        'TxtFecha
        '
        Me.TxtFecha.BackColor = System.Drawing.SystemColors.Control
        Me.TxtFecha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtFecha.Enabled = True
        Me.TxtFecha.Location = New System.Drawing.Point(2919, 26)
        Me.TxtFecha.Multiline = False
        Me.TxtFecha.Name = "TxtFecha"
        Me.TxtFecha.Size = New System.Drawing.Size(90, 15)
        Me.TxtFecha.TabIndex = 229
        '
        'btnMovimiento
        '
        Me.btnMovimiento.Image = Global.COMERCIAL.My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnMovimiento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMovimiento.Location = New System.Drawing.Point(-846, 509)
        Me.btnMovimiento.Name = "btnMovimiento"
        Me.btnMovimiento.Size = New System.Drawing.Size(22, 19)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
