Partial Class FrmCos01
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCos01))
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlOpciones = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.TsbCalcular = New System.Windows.Forms.ToolStripButton()
        Me.TsbGastos = New System.Windows.Forms.ToolStripButton()
        Me.tsbExporta = New System.Windows.Forms.ToolStripButton()
        Me.tsbGrafico = New System.Windows.Forms.ToolStripButton()
        Me.tsbAfecta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEstandar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCatGastos = New System.Windows.Forms.ToolStripButton()
        Me.tsbOtroGasto = New System.Windows.Forms.ToolStripButton()
        Me.tsbProrrateo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.TabCostos = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvComodin = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblMatEmp = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblMatPri = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblComponentes = New System.Windows.Forms.Label()
        Me.dgvEmpaque = New System.Windows.Forms.DataGridView()
        Me.cME01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cME02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cME03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cME04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cME05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cME06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMateriaPrima = New System.Windows.Forms.DataGridView()
        Me.cMP01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvComponentes = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cnombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Calmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ccantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cunidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cexistencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cprecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cneto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cdescuento1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cdescuento2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cproceso2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EncProducto = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBuscaProd = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtPorVariable = New System.Windows.Forms.TextBox()
        Me.rdbVariable = New System.Windows.Forms.RadioButton()
        Me.rdbEstructura = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtNombreP = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdF3P = New System.Windows.Forms.Button()
        Me.txtCodigoP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CmbOrd2 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ChkRango = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpFechaCorte = New System.Windows.Forms.DateTimePicker()
        Me.TxtUnid = New System.Windows.Forms.TextBox()
        Me.txtTotalProd = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbOrdPro = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.dtvPlanea = New AdvancedDataGridView.TreeGridView()
        Me.CcodigoMp = New AdvancedDataGridView.TreeGridColumn()
        Me.CnombreMp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CuniMedMp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Csalida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CcostoMp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CimportMp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Ccodigo = New AdvancedDataGridView.TreeGridColumn()
        Me.Cdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cfactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Copera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAsignado = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkUltimo = New System.Windows.Forms.CheckBox()
        Me.chkPromedio = New System.Windows.Forms.CheckBox()
        Me.chkEstandar = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDecimal = New System.Windows.Forms.TextBox()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.rdbCostotekno = New System.Windows.Forms.RadioButton()
        Me.rdbCostoAdmin = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.rdbProyectado = New System.Windows.Forms.RadioButton()
        Me.rdbComercial = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.txtCostoDir = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.txtGastoOp = New System.Windows.Forms.TextBox()
        Me.txtCostoProd = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dgvMO = New System.Windows.Forms.DataGridView()
        Me.cProceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.pnlEstructura = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btnAceptarEstru = New System.Windows.Forms.ToolStripButton()
        Me.btnCanEstruc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.dgvEstructura = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlOpciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCostos.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvComodin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvEmpaque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMateriaPrima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvComponentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EncProducto.SuspendLayout()
        Me.pnlBuscaProd.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dtvPlanea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEstructura.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.dgvEstructura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlOpciones
        '
        Me.pnlOpciones.AutoSize = True
        Me.pnlOpciones.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlOpciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlOpciones.Controls.Add(Me.ToolStrip1)
        Me.pnlOpciones.Location = New System.Drawing.Point(0, 0)
        Me.pnlOpciones.Name = "pnlOpciones"
        Me.pnlOpciones.Size = New System.Drawing.Size(870, 30)
        Me.pnlOpciones.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.TsbCalcular, Me.TsbGastos, Me.tsbExporta, Me.tsbGrafico, Me.tsbAfecta, Me.ToolStripSeparator1, Me.tsbEstandar, Me.tsbCatGastos, Me.tsbOtroGasto, Me.tsbProrrateo, Me.ToolStripSeparator2, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(47, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(693, 29)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = My.Resources.Resources.nuevo1
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(101, 24)
        Me.tsbNuevo.Text = "  Nuevo"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'TsbCalcular
        '
        Me.TsbCalcular.Image = My.Resources.Resources.calcular
        Me.TsbCalcular.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbCalcular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbCalcular.Name = "TsbCalcular"
        Me.TsbCalcular.Size = New System.Drawing.Size(96, 24)
        Me.TsbCalcular.Text = "Calcular"
        Me.TsbCalcular.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbCalcular.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TsbCalcular.ToolTipText = "Calcular Costo"
        '
        'TsbGastos
        '
        Me.TsbGastos.Image = My.Resources.Resources.costosInd
        Me.TsbGastos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbGastos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbGastos.Name = "TsbGastos"
        Me.TsbGastos.Size = New System.Drawing.Size(134, 24)
        Me.TsbGastos.Text = "Hoj. Indirecto"
        Me.TsbGastos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbGastos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TsbGastos.ToolTipText = "Gastos Indirectos"
        '
        'tsbExporta
        '
        Me.tsbExporta.Image = My.Resources.Resources.expExcel
        Me.tsbExporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbExporta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExporta.Name = "tsbExporta"
        Me.tsbExporta.Size = New System.Drawing.Size(107, 24)
        Me.tsbExporta.Text = "Exportar"
        Me.tsbExporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbExporta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbExporta.ToolTipText = "Gastos Indirectos"
        '
        'tsbGrafico
        '
        Me.tsbGrafico.Image = My.Resources.Resources.nodo
        Me.tsbGrafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGrafico.Name = "tsbGrafico"
        Me.tsbGrafico.Size = New System.Drawing.Size(103, 24)
        Me.tsbGrafico.Text = "Gráfico"
        Me.tsbGrafico.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbAfecta
        '
        Me.tsbAfecta.Image = My.Resources.Resources.iconocomercial1
        Me.tsbAfecta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAfecta.Name = "tsbAfecta"
        Me.tsbAfecta.Size = New System.Drawing.Size(94, 24)
        Me.tsbAfecta.Text = "Afectar"
        Me.tsbAfecta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbAfecta.ToolTipText = "Afectar Costo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'tsbEstandar
        '
        Me.tsbEstandar.Image = My.Resources.Resources.MatPri
        Me.tsbEstandar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEstandar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEstandar.Name = "tsbEstandar"
        Me.tsbEstandar.Size = New System.Drawing.Size(131, 24)
        Me.tsbEstandar.Text = "Cost. Estándar"
        Me.tsbEstandar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbEstandar.ToolTipText = "Costo Estándar de Materia Prima"
        '
        'tsbCatGastos
        '
        Me.tsbCatGastos.Image = My.Resources.Resources.catalogoInd
        Me.tsbCatGastos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatGastos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatGastos.Name = "tsbCatGastos"
        Me.tsbCatGastos.Size = New System.Drawing.Size(95, 24)
        Me.tsbCatGastos.Text = "Cat. Ind."
        Me.tsbCatGastos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbCatGastos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbCatGastos.ToolTipText = "Catálogo de Gastos"
        '
        'tsbOtroGasto
        '
        Me.tsbOtroGasto.Image = My.Resources.Resources.CentroCostos
        Me.tsbOtroGasto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbOtroGasto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOtroGasto.Name = "tsbOtroGasto"
        Me.tsbOtroGasto.Size = New System.Drawing.Size(109, 24)
        Me.tsbOtroGasto.Text = "Montos a Ind."
        Me.tsbOtroGasto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbOtroGasto.ToolTipText = "Otros Gastos"
        '
        'tsbProrrateo
        '
        Me.tsbProrrateo.Image = My.Resources.Resources.centroCos
        Me.tsbProrrateo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProrrateo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProrrateo.Name = "tsbProrrateo"
        Me.tsbProrrateo.Size = New System.Drawing.Size(147, 24)
        Me.tsbProrrateo.Text = "Prorr. Indirectos"
        Me.tsbProrrateo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbProrrateo.ToolTipText = "Prorrateo Indirectos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(87, 24)
        Me.tsbSalir.Text = "  Salir"
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.Button1)
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 510)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(870, 28)
        Me.pnlMsg.TabIndex = 84
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(691, 246)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(6, 5)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(18, 18)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMensajes.TabIndex = 12
        Me.picMensajes.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(28, 8)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(2, 18)
        Me.LblInfo.TabIndex = 7
        Me.LblInfo.Text = " "
        '
        'TabCostos
        '
        Me.TabCostos.Controls.Add(Me.TabPage1)
        Me.TabCostos.Controls.Add(Me.TabPage2)
        Me.TabCostos.Location = New System.Drawing.Point(1, 33)
        Me.TabCostos.Name = "TabCostos"
        Me.TabCostos.SelectedIndex = 0
        Me.TabCostos.Size = New System.Drawing.Size(865, 345)
        Me.TabCostos.TabIndex = 85
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvComodin)
        Me.TabPage1.Controls.Add(Me.Panel7)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.dgvEmpaque)
        Me.TabPage1.Controls.Add(Me.dgvMateriaPrima)
        Me.TabPage1.Controls.Add(Me.DgvComponentes)
        Me.TabPage1.Controls.Add(Me.EncProducto)
        Me.TabPage1.Controls.Add(Me.pnlBuscaProd)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(857, 319)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Costo Estandar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvComodin
        '
        Me.dgvComodin.AllowUserToAddRows = False
        Me.dgvComodin.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComodin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvComodin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComodin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Cantidad})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComodin.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvComodin.Location = New System.Drawing.Point(-122, 301)
        Me.dgvComodin.Name = "dgvComodin"
        Me.dgvComodin.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComodin.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvComodin.RowHeadersVisible = False
        Me.dgvComodin.Size = New System.Drawing.Size(531, 17)
        Me.dgvComodin.TabIndex = 7676
        Me.dgvComodin.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Código"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Descripción"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Factor"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Horas Totales"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Importe Consumo"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Cantidad
        '
        Me.Cantidad.HeaderText = "cantidad"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Info
        Me.Panel7.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.lblMatEmp)
        Me.Panel7.Location = New System.Drawing.Point(573, 78)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(280, 22)
        Me.Panel7.TabIndex = 7675
        '
        'lblMatEmp
        '
        Me.lblMatEmp.AutoSize = True
        Me.lblMatEmp.BackColor = System.Drawing.Color.Transparent
        Me.lblMatEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatEmp.ForeColor = System.Drawing.Color.Peru
        Me.lblMatEmp.Location = New System.Drawing.Point(5, 4)
        Me.lblMatEmp.Name = "lblMatEmp"
        Me.lblMatEmp.Size = New System.Drawing.Size(184, 15)
        Me.lblMatEmp.TabIndex = 1
        Me.lblMatEmp.Text = "Material de Empaque"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Info
        Me.Panel6.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.lblMatPri)
        Me.Panel6.Location = New System.Drawing.Point(288, 78)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(280, 22)
        Me.Panel6.TabIndex = 7673
        '
        'lblMatPri
        '
        Me.lblMatPri.AutoSize = True
        Me.lblMatPri.BackColor = System.Drawing.Color.Transparent
        Me.lblMatPri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatPri.ForeColor = System.Drawing.Color.Peru
        Me.lblMatPri.Location = New System.Drawing.Point(5, 4)
        Me.lblMatPri.Name = "lblMatPri"
        Me.lblMatPri.Size = New System.Drawing.Size(199, 15)
        Me.lblMatPri.TabIndex = 1
        Me.lblMatPri.Text = "Materia Prima y Servicios"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblComponentes)
        Me.Panel1.Location = New System.Drawing.Point(3, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 22)
        Me.Panel1.TabIndex = 7674
        '
        'lblComponentes
        '
        Me.lblComponentes.AutoSize = True
        Me.lblComponentes.BackColor = System.Drawing.Color.Transparent
        Me.lblComponentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponentes.ForeColor = System.Drawing.Color.Peru
        Me.lblComponentes.Location = New System.Drawing.Point(5, 4)
        Me.lblComponentes.Name = "lblComponentes"
        Me.lblComponentes.Size = New System.Drawing.Size(178, 15)
        Me.lblComponentes.TabIndex = 1
        Me.lblComponentes.Text = "Componentes del Producto"
        '
        'dgvEmpaque
        '
        Me.dgvEmpaque.AllowUserToAddRows = False
        Me.dgvEmpaque.AllowUserToDeleteRows = False
        Me.dgvEmpaque.AllowUserToResizeColumns = False
        Me.dgvEmpaque.AllowUserToResizeRows = False
        Me.dgvEmpaque.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvEmpaque.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmpaque.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEmpaque.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmpaque.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cME01, Me.cME02, Me.cME03, Me.cME04, Me.cME05, Me.cME06})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEmpaque.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEmpaque.Location = New System.Drawing.Point(573, 100)
        Me.dgvEmpaque.Name = "dgvEmpaque"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmpaque.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvEmpaque.RowHeadersVisible = False
        Me.dgvEmpaque.RowHeadersWidth = 25
        Me.dgvEmpaque.Size = New System.Drawing.Size(280, 195)
        Me.dgvEmpaque.TabIndex = 7672
        '
        'cME01
        '
        Me.cME01.DataPropertyName = "codigEC"
        Me.cME01.HeaderText = "Código"
        Me.cME01.Name = "cME01"
        Me.cME01.Width = 175
        '
        'cME02
        '
        Me.cME02.DataPropertyName = "nombEmC"
        Me.cME02.HeaderText = "Nombre"
        Me.cME02.Name = "cME02"
        Me.cME02.ReadOnly = True
        Me.cME02.Width = 200
        '
        'cME03
        '
        Me.cME03.DataPropertyName = "factoEC"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cME03.DefaultCellStyle = DataGridViewCellStyle7
        Me.cME03.HeaderText = "Factor"
        Me.cME03.Name = "cME03"
        Me.cME03.Width = 45
        '
        'cME04
        '
        Me.cME04.DataPropertyName = "unimeEC"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cME04.DefaultCellStyle = DataGridViewCellStyle8
        Me.cME04.HeaderText = "U. Medida"
        Me.cME04.Name = "cME04"
        Me.cME04.Width = 60
        '
        'cME05
        '
        Me.cME05.DataPropertyName = "CostoEC"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cME05.DefaultCellStyle = DataGridViewCellStyle9
        Me.cME05.HeaderText = "Costo"
        Me.cME05.Name = "cME05"
        Me.cME05.ReadOnly = True
        Me.cME05.Width = 55
        '
        'cME06
        '
        Me.cME06.DataPropertyName = "imporEC"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cME06.DefaultCellStyle = DataGridViewCellStyle10
        Me.cME06.HeaderText = "Importe M.P."
        Me.cME06.Name = "cME06"
        Me.cME06.Width = 85
        '
        'dgvMateriaPrima
        '
        Me.dgvMateriaPrima.AllowUserToAddRows = False
        Me.dgvMateriaPrima.AllowUserToDeleteRows = False
        Me.dgvMateriaPrima.AllowUserToResizeColumns = False
        Me.dgvMateriaPrima.AllowUserToResizeRows = False
        Me.dgvMateriaPrima.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvMateriaPrima.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMateriaPrima.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvMateriaPrima.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMateriaPrima.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cMP01, Me.cMP02, Me.cMP03, Me.cMP04, Me.cMP05, Me.cMP06})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMateriaPrima.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvMateriaPrima.Location = New System.Drawing.Point(288, 100)
        Me.dgvMateriaPrima.Name = "dgvMateriaPrima"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMateriaPrima.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvMateriaPrima.RowHeadersVisible = False
        Me.dgvMateriaPrima.RowHeadersWidth = 30
        Me.dgvMateriaPrima.Size = New System.Drawing.Size(280, 195)
        Me.dgvMateriaPrima.TabIndex = 7671
        '
        'cMP01
        '
        Me.cMP01.DataPropertyName = "codigMC"
        Me.cMP01.HeaderText = "Código"
        Me.cMP01.Name = "cMP01"
        Me.cMP01.Width = 85
        '
        'cMP02
        '
        Me.cMP02.DataPropertyName = "nombrMC"
        Me.cMP02.HeaderText = "Nombre"
        Me.cMP02.Name = "cMP02"
        Me.cMP02.ReadOnly = True
        Me.cMP02.Width = 255
        '
        'cMP03
        '
        Me.cMP03.DataPropertyName = "factoMC"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Format = "N3"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.cMP03.DefaultCellStyle = DataGridViewCellStyle14
        Me.cMP03.HeaderText = "Factor"
        Me.cMP03.Name = "cMP03"
        Me.cMP03.Width = 45
        '
        'cMP04
        '
        Me.cMP04.DataPropertyName = "unimeMC"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cMP04.DefaultCellStyle = DataGridViewCellStyle15
        Me.cMP04.HeaderText = "U. Medida"
        Me.cMP04.Name = "cMP04"
        Me.cMP04.Width = 75
        '
        'cMP05
        '
        Me.cMP05.DataPropertyName = "CostoMC"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cMP05.DefaultCellStyle = DataGridViewCellStyle16
        Me.cMP05.HeaderText = "Costo"
        Me.cMP05.Name = "cMP05"
        Me.cMP05.ReadOnly = True
        Me.cMP05.Width = 74
        '
        'cMP06
        '
        Me.cMP06.DataPropertyName = "imporMC"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cMP06.DefaultCellStyle = DataGridViewCellStyle17
        Me.cMP06.HeaderText = "Importe M.P."
        Me.cMP06.Name = "cMP06"
        Me.cMP06.Width = 99
        '
        'DgvComponentes
        '
        Me.DgvComponentes.AllowUserToAddRows = False
        Me.DgvComponentes.AllowUserToDeleteRows = False
        Me.DgvComponentes.AllowUserToResizeColumns = False
        Me.DgvComponentes.AllowUserToResizeRows = False
        Me.DgvComponentes.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvComponentes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvComponentes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DgvComponentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvComponentes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Cnombre, Me.Calmacen, Me.Ccantidad, Me.Cunidad, Me.Cexistencias, Me.Cprecio, Me.Cneto, Me.Cdescuento1, Me.Cdescuento2, Me.Cproceso2})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvComponentes.DefaultCellStyle = DataGridViewCellStyle19
        Me.DgvComponentes.Location = New System.Drawing.Point(3, 100)
        Me.DgvComponentes.Name = "DgvComponentes"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvComponentes.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DgvComponentes.RowHeadersVisible = False
        Me.DgvComponentes.RowHeadersWidth = 7
        Me.DgvComponentes.Size = New System.Drawing.Size(280, 195)
        Me.DgvComponentes.TabIndex = 7669
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "codigoC12"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 125
        '
        'Cnombre
        '
        Me.Cnombre.DataPropertyName = "nombreC"
        Me.Cnombre.HeaderText = "Nombre"
        Me.Cnombre.Name = "Cnombre"
        Me.Cnombre.ReadOnly = True
        Me.Cnombre.Width = 200
        '
        'Calmacen
        '
        Me.Calmacen.DataPropertyName = "pesoGrC"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "N3"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.Calmacen.DefaultCellStyle = DataGridViewCellStyle21
        Me.Calmacen.HeaderText = "Peso grs."
        Me.Calmacen.Name = "Calmacen"
        Me.Calmacen.Width = 64
        '
        'Ccantidad
        '
        Me.Ccantidad.DataPropertyName = "pesoMrC"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ccantidad.DefaultCellStyle = DataGridViewCellStyle22
        Me.Ccantidad.HeaderText = "Peso Merma"
        Me.Ccantidad.Name = "Ccantidad"
        Me.Ccantidad.Width = 125
        '
        'Cunidad
        '
        Me.Cunidad.DataPropertyName = "porMerC"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cunidad.DefaultCellStyle = DataGridViewCellStyle23
        Me.Cunidad.HeaderText = "% de Merma"
        Me.Cunidad.Name = "Cunidad"
        Me.Cunidad.ReadOnly = True
        Me.Cunidad.Width = 99
        '
        'Cexistencias
        '
        Me.Cexistencias.DataPropertyName = "prodHrC"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cexistencias.DefaultCellStyle = DataGridViewCellStyle24
        Me.Cexistencias.HeaderText = "Prod. x Hora"
        Me.Cexistencias.Name = "Cexistencias"
        '
        'Cprecio
        '
        Me.Cprecio.DataPropertyName = "uniProC"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cprecio.DefaultCellStyle = DataGridViewCellStyle25
        Me.Cprecio.HeaderText = "Unid. de Producción"
        Me.Cprecio.Name = "Cprecio"
        Me.Cprecio.Width = 131
        '
        'Cneto
        '
        Me.Cneto.DataPropertyName = "cicloPC"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Cneto.DefaultCellStyle = DataGridViewCellStyle26
        Me.Cneto.HeaderText = "Ciclo"
        Me.Cneto.Name = "Cneto"
        Me.Cneto.ReadOnly = True
        Me.Cneto.Width = 60
        '
        'Cdescuento1
        '
        Me.Cdescuento1.DataPropertyName = "recHumC"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cdescuento1.DefaultCellStyle = DataGridViewCellStyle27
        Me.Cdescuento1.HeaderText = "R.H."
        Me.Cdescuento1.Name = "Cdescuento1"
        Me.Cdescuento1.Width = 55
        '
        'Cdescuento2
        '
        Me.Cdescuento2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Cdescuento2.DataPropertyName = "pzaEmpC"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cdescuento2.DefaultCellStyle = DataGridViewCellStyle28
        Me.Cdescuento2.HeaderText = "Pza. x Emp"
        Me.Cdescuento2.Name = "Cdescuento2"
        '
        'Cproceso2
        '
        Me.Cproceso2.HeaderText = "Proceso"
        Me.Cproceso2.Name = "Cproceso2"
        Me.Cproceso2.Visible = False
        '
        'EncProducto
        '
        Me.EncProducto.BackColor = System.Drawing.SystemColors.Info
        Me.EncProducto.BackgroundImage = My.Resources.Resources.degradado2
        Me.EncProducto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EncProducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EncProducto.Controls.Add(Me.Label1)
        Me.EncProducto.Location = New System.Drawing.Point(3, 298)
        Me.EncProducto.Name = "EncProducto"
        Me.EncProducto.Size = New System.Drawing.Size(850, 17)
        Me.EncProducto.TabIndex = 7677
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(2, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Producto"
        '
        'pnlBuscaProd
        '
        Me.pnlBuscaProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlBuscaProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBuscaProd.Controls.Add(Me.GroupBox4)
        Me.pnlBuscaProd.Controls.Add(Me.Label4)
        Me.pnlBuscaProd.Controls.Add(Me.Panel4)
        Me.pnlBuscaProd.Controls.Add(Me.txtNombreP)
        Me.pnlBuscaProd.Controls.Add(Me.txtCantidad)
        Me.pnlBuscaProd.Controls.Add(Me.Panel5)
        Me.pnlBuscaProd.Controls.Add(Me.Label3)
        Me.pnlBuscaProd.Controls.Add(Me.cmdF3P)
        Me.pnlBuscaProd.Controls.Add(Me.txtCodigoP)
        Me.pnlBuscaProd.Controls.Add(Me.Label21)
        Me.pnlBuscaProd.Location = New System.Drawing.Point(3, 3)
        Me.pnlBuscaProd.Name = "pnlBuscaProd"
        Me.pnlBuscaProd.Size = New System.Drawing.Size(850, 72)
        Me.pnlBuscaProd.TabIndex = 7663
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtPorVariable)
        Me.GroupBox4.Controls.Add(Me.rdbVariable)
        Me.GroupBox4.Controls.Add(Me.rdbEstructura)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(150, 28)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(443, 40)
        Me.GroupBox4.TabIndex = 7688
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Merma de materia prima"
        '
        'txtPorVariable
        '
        Me.txtPorVariable.Location = New System.Drawing.Point(250, 13)
        Me.txtPorVariable.Name = "txtPorVariable"
        Me.txtPorVariable.Size = New System.Drawing.Size(82, 19)
        Me.txtPorVariable.TabIndex = 7683
        Me.txtPorVariable.Text = "0"
        Me.txtPorVariable.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPorVariable.Visible = False
        '
        'rdbVariable
        '
        Me.rdbVariable.AutoSize = True
        Me.rdbVariable.Location = New System.Drawing.Point(150, 15)
        Me.rdbVariable.Name = "rdbVariable"
        Me.rdbVariable.Size = New System.Drawing.Size(23, 17)
        Me.rdbVariable.TabIndex = 7684
        Me.rdbVariable.TabStop = True
        Me.rdbVariable.Text = "% Variable"
        Me.rdbVariable.UseVisualStyleBackColor = True
        Me.rdbVariable.Visible = False
        '
        'rdbEstructura
        '
        Me.rdbEstructura.AutoSize = True
        Me.rdbEstructura.Location = New System.Drawing.Point(10, 15)
        Me.rdbEstructura.Name = "rdbEstructura"
        Me.rdbEstructura.Size = New System.Drawing.Size(97, 17)
        Me.rdbEstructura.TabIndex = 1
        Me.rdbEstructura.TabStop = True
        Me.rdbEstructura.Text = "% Por estructura"
        Me.rdbEstructura.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(340, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(5, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 1225
        Me.Label4.Text = "Cantidad"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(0, 30)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(850, 1)
        Me.Panel4.TabIndex = 8
        '
        'txtNombreP
        '
        Me.txtNombreP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNombreP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNombreP.Enabled = False
        Me.txtNombreP.Location = New System.Drawing.Point(315, 5)
        Me.txtNombreP.Name = "txtNombreP"
        Me.txtNombreP.Size = New System.Drawing.Size(527, 17)
        Me.txtNombreP.TabIndex = 45
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(55, 34)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(80, 19)
        Me.txtCantidad.TabIndex = 3
        Me.txtCantidad.Text = "0"
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(0, 70)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(850, 1)
        Me.Panel5.TabIndex = 7686
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(262, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Nombre"
        '
        'cmdF3P
        '
        Me.cmdF3P.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF3P.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdF3P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdF3P.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3P.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3P.Location = New System.Drawing.Point(210, 3)
        Me.cmdF3P.Name = "cmdF3P"
        Me.cmdF3P.Size = New System.Drawing.Size(44, 23)
        Me.cmdF3P.TabIndex = 5
        Me.cmdF3P.Text = "F3"
        Me.cmdF3P.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3P.UseVisualStyleBackColor = False
        '
        'txtCodigoP
        '
        Me.txtCodigoP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodigoP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigoP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoP.Location = New System.Drawing.Point(55, 5)
        Me.txtCodigoP.Name = "txtCodigoP"
        Me.txtCodigoP.Size = New System.Drawing.Size(150, 18)
        Me.txtCodigoP.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(5, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 1157
        Me.Label21.Text = "Código"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(857, 319)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Costo Real"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CmbOrd2)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.ChkRango)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpFechaCorte)
        Me.GroupBox1.Controls.Add(Me.TxtUnid)
        Me.GroupBox1.Controls.Add(Me.txtTotalProd)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CmbOrdPro)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(850, 47)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'CmbOrd2
        '
        Me.CmbOrd2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbOrd2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbOrd2.DisplayMember = "lote"
        Me.CmbOrd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOrd2.FormattingEnabled = True
        Me.CmbOrd2.Location = New System.Drawing.Point(265, 17)
        Me.CmbOrd2.Name = "CmbOrd2"
        Me.CmbOrd2.Size = New System.Drawing.Size(122, 21)
        Me.CmbOrd2.TabIndex = 4672
        Me.CmbOrd2.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(245, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "A:"
        Me.Label11.Visible = False
        '
        'ChkRango
        '
        Me.ChkRango.AutoSize = True
        Me.ChkRango.Location = New System.Drawing.Point(395, 19)
        Me.ChkRango.Name = "ChkRango"
        Me.ChkRango.Size = New System.Drawing.Size(58, 17)
        Me.ChkRango.TabIndex = 7663
        Me.ChkRango.Text = "Rango"
        Me.ChkRango.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(705, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 275
        Me.Label7.Text = "Fecha corte"
        '
        'dtpFechaCorte
        '
        Me.dtpFechaCorte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaCorte.Location = New System.Drawing.Point(765, 17)
        Me.dtpFechaCorte.Name = "dtpFechaCorte"
        Me.dtpFechaCorte.Size = New System.Drawing.Size(80, 20)
        Me.dtpFechaCorte.TabIndex = 306
        '
        'TxtUnid
        '
        Me.TxtUnid.Enabled = False
        Me.TxtUnid.Location = New System.Drawing.Point(640, 17)
        Me.TxtUnid.Name = "TxtUnid"
        Me.TxtUnid.Size = New System.Drawing.Size(60, 19)
        Me.TxtUnid.TabIndex = 7668
        Me.TxtUnid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalProd
        '
        Me.txtTotalProd.Location = New System.Drawing.Point(555, 17)
        Me.txtTotalProd.Name = "txtTotalProd"
        Me.txtTotalProd.Size = New System.Drawing.Size(80, 20)
        Me.txtTotalProd.TabIndex = 79
        Me.txtTotalProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(460, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Total a Producir"
        '
        'CmbOrdPro
        '
        Me.CmbOrdPro.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbOrdPro.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbOrdPro.DisplayMember = "lote"
        Me.CmbOrdPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOrdPro.FormattingEnabled = True
        Me.CmbOrdPro.Location = New System.Drawing.Point(115, 17)
        Me.CmbOrdPro.Name = "CmbOrdPro"
        Me.CmbOrdPro.Size = New System.Drawing.Size(122, 21)
        Me.CmbOrdPro.TabIndex = 95
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 7654
        Me.Label5.Text = "Orden de Producción"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.dtvPlanea)
        Me.GroupBox7.Controls.Add(Me.Panel8)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 53)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(850, 260)
        Me.GroupBox7.TabIndex = 310
        Me.GroupBox7.TabStop = False
        '
        'dtvPlanea
        '
        Me.dtvPlanea.AllowUserToAddRows = False
        Me.dtvPlanea.AllowUserToDeleteRows = False
        Me.dtvPlanea.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dtvPlanea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtvPlanea.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtvPlanea.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.dtvPlanea.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CcodigoMp, Me.CnombreMp, Me.CuniMedMp, Me.Csalida, Me.CcostoMp, Me.CimportMp})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtvPlanea.DefaultCellStyle = DataGridViewCellStyle30
        Me.dtvPlanea.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dtvPlanea.ImageList = Nothing
        Me.dtvPlanea.Location = New System.Drawing.Point(5, 18)
        Me.dtvPlanea.MultiSelect = False
        Me.dtvPlanea.Name = "dtvPlanea"
        Me.dtvPlanea.ReadOnly = True
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtvPlanea.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dtvPlanea.RowHeadersVisible = False
        Me.dtvPlanea.RowHeadersWidth = 19
        Me.dtvPlanea.Size = New System.Drawing.Size(840, 236)
        Me.dtvPlanea.TabIndex = 6496
        '
        'CcodigoMp
        '
        Me.CcodigoMp.DefaultNodeImage = Nothing
        Me.CcodigoMp.HeaderText = "Código"
        Me.CcodigoMp.Name = "CcodigoMp"
        Me.CcodigoMp.ReadOnly = True
        Me.CcodigoMp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CcodigoMp.Width = 145
        '
        'CnombreMp
        '
        Me.CnombreMp.HeaderText = "Nombre"
        Me.CnombreMp.Name = "CnombreMp"
        Me.CnombreMp.ReadOnly = True
        Me.CnombreMp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CnombreMp.Width = 184
        '
        'CuniMedMp
        '
        Me.CuniMedMp.HeaderText = "U. Medida"
        Me.CuniMedMp.Name = "CuniMedMp"
        Me.CuniMedMp.ReadOnly = True
        Me.CuniMedMp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Csalida
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Csalida.DefaultCellStyle = DataGridViewCellStyle32
        Me.Csalida.HeaderText = "Salidas"
        Me.Csalida.Name = "Csalida"
        Me.Csalida.ReadOnly = True
        Me.Csalida.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'CcostoMp
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CcostoMp.DefaultCellStyle = DataGridViewCellStyle33
        Me.CcostoMp.HeaderText = "Costo"
        Me.CcostoMp.Name = "CcostoMp"
        Me.CcostoMp.ReadOnly = True
        Me.CcostoMp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CimportMp
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CimportMp.DefaultCellStyle = DataGridViewCellStyle34
        Me.CimportMp.HeaderText = "Importe M.P."
        Me.CimportMp.Name = "CimportMp"
        Me.CimportMp.ReadOnly = True
        Me.CimportMp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Location = New System.Drawing.Point(5, 10)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(840, 9)
        Me.Panel8.TabIndex = 6497
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(1010, -687)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 116
        '
        'Ccodigo
        '
        Me.Ccodigo.DefaultNodeImage = Nothing
        Me.Ccodigo.HeaderText = "Código"
        Me.Ccodigo.Name = "Ccodigo"
        Me.Ccodigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Cdescrip
        '
        Me.Cdescrip.HeaderText = "Descripción"
        Me.Cdescrip.Name = "Cdescrip"
        Me.Cdescrip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Cfactor
        '
        Me.Cfactor.HeaderText = "Factor"
        Me.Cfactor.Name = "Cfactor"
        Me.Cfactor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Copera
        '
        Me.Copera.HeaderText = "Operaciones"
        Me.Copera.Name = "Copera"
        Me.Copera.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Crh
        '
        Me.Crh.HeaderText = "Rec. Humanos"
        Me.Crh.Name = "Crh"
        Me.Crh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkAsignado)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.chkUltimo)
        Me.GroupBox2.Controls.Add(Me.chkPromedio)
        Me.GroupBox2.Controls.Add(Me.chkEstandar)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtDecimal)
        Me.GroupBox2.Controls.Add(Me.dtpFecha)
        Me.GroupBox2.Controls.Add(Me.rdbCostotekno)
        Me.GroupBox2.Controls.Add(Me.rdbCostoAdmin)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 380)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 125)
        Me.GroupBox2.TabIndex = 93
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Costo de materia prima"
        '
        'chkAsignado
        '
        Me.chkAsignado.AutoSize = True
        Me.chkAsignado.Location = New System.Drawing.Point(10, 18)
        Me.chkAsignado.Name = "chkAsignado"
        Me.chkAsignado.Size = New System.Drawing.Size(354, 17)
        Me.chkAsignado.TabIndex = 42
        Me.chkAsignado.Text = "Costo configurado en el sistema Comercial/AdminPaq"
        Me.chkAsignado.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(300, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 1)
        Me.Panel2.TabIndex = 46
        '
        'chkUltimo
        '
        Me.chkUltimo.AutoSize = True
        Me.chkUltimo.Location = New System.Drawing.Point(10, 40)
        Me.chkUltimo.Name = "chkUltimo"
        Me.chkUltimo.Size = New System.Drawing.Size(82, 17)
        Me.chkUltimo.TabIndex = 49
        Me.chkUltimo.Text = "Ultimo Costo"
        Me.chkUltimo.UseVisualStyleBackColor = True
        '
        'chkPromedio
        '
        Me.chkPromedio.AutoSize = True
        Me.chkPromedio.Location = New System.Drawing.Point(110, 40)
        Me.chkPromedio.Name = "chkPromedio"
        Me.chkPromedio.Size = New System.Drawing.Size(69, 17)
        Me.chkPromedio.TabIndex = 48
        Me.chkPromedio.Text = "Promedio"
        Me.chkPromedio.UseVisualStyleBackColor = True
        '
        'chkEstandar
        '
        Me.chkEstandar.AutoSize = True
        Me.chkEstandar.Checked = True
        Me.chkEstandar.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkEstandar.Location = New System.Drawing.Point(210, 40)
        Me.chkEstandar.Name = "chkEstandar"
        Me.chkEstandar.Size = New System.Drawing.Size(65, 17)
        Me.chkEstandar.TabIndex = 47
        Me.chkEstandar.Text = "Estandar"
        Me.chkEstandar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(10, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(291, 15)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "No decimal que se utilizan para el calculo"
        '
        'txtDecimal
        '
        Me.txtDecimal.Location = New System.Drawing.Point(305, 92)
        Me.txtDecimal.Name = "txtDecimal"
        Me.txtDecimal.Size = New System.Drawing.Size(27, 19)
        Me.txtDecimal.TabIndex = 28
        Me.txtDecimal.Text = "2"
        Me.txtDecimal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtpFecha
        '
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(440, 92)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(97, 20)
        Me.dtpFecha.TabIndex = 7
        '
        'rdbCostotekno
        '
        Me.rdbCostotekno.AutoSize = True
        Me.rdbCostotekno.Location = New System.Drawing.Point(10, 65)
        Me.rdbCostotekno.Name = "rdbCostotekno"
        Me.rdbCostotekno.Size = New System.Drawing.Size(211, 17)
        Me.rdbCostotekno.TabIndex = 45
        Me.rdbCostotekno.Text = "LORLEREL i® PRODUCCION"
        Me.rdbCostotekno.UseVisualStyleBackColor = True
        '
        'rdbCostoAdmin
        '
        Me.rdbCostoAdmin.AutoSize = True
        Me.rdbCostoAdmin.Checked = True
        Me.rdbCostoAdmin.Location = New System.Drawing.Point(230, 65)
        Me.rdbCostoAdmin.Name = "rdbCostoAdmin"
        Me.rdbCostoAdmin.Size = New System.Drawing.Size(306, 17)
        Me.rdbCostoAdmin.TabIndex = 44
        Me.rdbCostoAdmin.TabStop = True
        Me.rdbCostoAdmin.Text = "LORLEREL i® COMERCIAL/ADMINPAQ"
        Me.rdbCostoAdmin.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(340, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(177, 13)
        Me.Label8.TabIndex = 36
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.rdbProyectado)
        Me.GroupBox3.Controls.Add(Me.rdbComercial)
        Me.GroupBox3.Location = New System.Drawing.Point(-511, 146)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(169, 45)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo de Cambio"
        Me.GroupBox3.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(296, 149)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(257, 19)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = "0"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdbProyectado
        '
        Me.rdbProyectado.AutoSize = True
        Me.rdbProyectado.Location = New System.Drawing.Point(-57, 15)
        Me.rdbProyectado.Name = "rdbProyectado"
        Me.rdbProyectado.Size = New System.Drawing.Size(79, 17)
        Me.rdbProyectado.TabIndex = 4
        Me.rdbProyectado.TabStop = True
        Me.rdbProyectado.Text = "Proyectado"
        Me.rdbProyectado.UseVisualStyleBackColor = True
        '
        'rdbComercial
        '
        Me.rdbComercial.AutoSize = True
        Me.rdbComercial.Location = New System.Drawing.Point(388, 20)
        Me.rdbComercial.Name = "rdbComercial"
        Me.rdbComercial.Size = New System.Drawing.Size(70, 17)
        Me.rdbComercial.TabIndex = 5
        Me.rdbComercial.TabStop = True
        Me.rdbComercial.Text = "Comercial"
        Me.rdbComercial.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.TextBox8)
        Me.GroupBox5.Controls.Add(Me.txtCostoDir)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Controls.Add(Me.txtGastoOp)
        Me.GroupBox5.Controls.Add(Me.txtCostoProd)
        Me.GroupBox5.Location = New System.Drawing.Point(565, 380)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(300, 60)
        Me.GroupBox5.TabIndex = 53
        Me.GroupBox5.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(1009, 65)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "C. Total Int."
        Me.Label17.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(-755, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "C. Directo"
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(-753, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Costo Total"
        Me.Label15.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(-1306, -13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "G. de Operación"
        Me.Label14.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(-306, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "C. de Producción"
        Me.Label13.Visible = False
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(-1005, 35)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(280, 19)
        Me.TextBox8.TabIndex = 61
        Me.TextBox8.Text = "0"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox8.Visible = False
        '
        'txtCostoDir
        '
        Me.txtCostoDir.Enabled = False
        Me.txtCostoDir.Location = New System.Drawing.Point(1125, 15)
        Me.txtCostoDir.Name = "txtCostoDir"
        Me.txtCostoDir.Size = New System.Drawing.Size(181, 19)
        Me.txtCostoDir.TabIndex = 60
        Me.txtCostoDir.Text = "0"
        Me.txtCostoDir.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCostoDir.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(454, 17)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(126, 20)
        Me.TextBox7.TabIndex = 59
        Me.TextBox7.Text = "0"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox7.Visible = False
        '
        'txtGastoOp
        '
        Me.txtGastoOp.Enabled = False
        Me.txtGastoOp.Location = New System.Drawing.Point(-1240, -8)
        Me.txtGastoOp.Name = "txtGastoOp"
        Me.txtGastoOp.Size = New System.Drawing.Size(256, 20)
        Me.txtGastoOp.TabIndex = 58
        Me.txtGastoOp.Text = "0"
        Me.txtGastoOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtGastoOp.Visible = False
        '
        'txtCostoProd
        '
        Me.txtCostoProd.Enabled = False
        Me.txtCostoProd.Location = New System.Drawing.Point(-535, 10)
        Me.txtCostoProd.Name = "txtCostoProd"
        Me.txtCostoProd.Size = New System.Drawing.Size(211, 20)
        Me.txtCostoProd.TabIndex = 53
        Me.txtCostoProd.Text = "0"
        Me.txtCostoProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostoProd.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dgvMO)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.TextBox12)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.TextBox5)
        Me.GroupBox6.Controls.Add(Me.TextBox10)
        Me.GroupBox6.Controls.Add(Me.TextBox11)
        Me.GroupBox6.Location = New System.Drawing.Point(565, 442)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(300, 63)
        Me.GroupBox6.TabIndex = 83
        Me.GroupBox6.TabStop = False
        '
        'dgvMO
        '
        Me.dgvMO.AllowUserToAddRows = False
        Me.dgvMO.AllowUserToDeleteRows = False
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvMO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cProceso, Me.cMO, Me.Column6, Me.Column7, Me.Column8})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMO.DefaultCellStyle = DataGridViewCellStyle36
        Me.dgvMO.Location = New System.Drawing.Point(-604, -65)
        Me.dgvMO.Name = "dgvMO"
        Me.dgvMO.ReadOnly = True
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMO.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvMO.RowHeadersVisible = False
        Me.dgvMO.Size = New System.Drawing.Size(1228, 224)
        Me.dgvMO.TabIndex = 548
        Me.dgvMO.Visible = False
        '
        'cProceso
        '
        Me.cProceso.HeaderText = "Proceso"
        Me.cProceso.Name = "cProceso"
        Me.cProceso.ReadOnly = True
        '
        'cMO
        '
        Me.cMO.HeaderText = "Mano de Obra"
        Me.cMO.Name = "cMO"
        Me.cMO.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "Idmolde"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 99
        '
        'Column7
        '
        Me.Column7.HeaderText = "IdProd"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 85
        '
        'Column8
        '
        Me.Column8.HeaderText = "ToltalHrs"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 80
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(1376, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "Hora C. T."
        Me.Label22.Visible = False
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(-802, 9)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(85, 20)
        Me.TextBox12.TabIndex = 547
        Me.TextBox12.Text = "0"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBox12.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(-1707, -21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 118
        Me.Label18.Text = "Margen Total"
        Me.Label18.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(-2143, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 546
        Me.Label19.Text = "Margen Interno"
        Me.Label19.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(-603, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 13)
        Me.Label20.TabIndex = 120
        Me.Label20.Text = "Precio de venta"
        Me.Label20.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(-72, -48)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(143, 18)
        Me.TextBox5.TabIndex = 124
        Me.TextBox5.Text = "0"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox5.Visible = False
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(1100, -27)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(79, 17)
        Me.TextBox10.TabIndex = 544
        Me.TextBox10.Text = "0"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox10.Visible = False
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(-179, 17)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(151, 20)
        Me.TextBox11.TabIndex = 545
        Me.TextBox11.Text = "0"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox11.Visible = False
        '
        'DataGridView1
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridView1.Location = New System.Drawing.Point(1103, -665)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridView1.Size = New System.Drawing.Size(621, 100)
        Me.DataGridView1.TabIndex = 85
        Me.DataGridView1.Visible = False
        '
        'pnlEstructura
        '
        Me.pnlEstructura.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlEstructura.Controls.Add(Me.Panel15)
        Me.pnlEstructura.Controls.Add(Me.GroupBox8)
        Me.pnlEstructura.Location = New System.Drawing.Point(-115, -4)
        Me.pnlEstructura.Name = "pnlEstructura"
        Me.pnlEstructura.Size = New System.Drawing.Size(600, 131)
        Me.pnlEstructura.TabIndex = 7662
        Me.pnlEstructura.Visible = False
        '
        'Panel15
        '
        Me.Panel15.AutoSize = True
        Me.Panel15.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel15.Controls.Add(Me.Label12)
        Me.Panel15.Controls.Add(Me.ToolStrip4)
        Me.Panel15.Location = New System.Drawing.Point(5, 5)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(568, 29)
        Me.Panel15.TabIndex = 86
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(2, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(478, 16)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Estructuras que pertenecen al producto"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAceptarEstru, Me.btnCanEstruc, Me.ToolStripSeparator4, Me.ToolStripButton9})
        Me.ToolStrip4.Location = New System.Drawing.Point(1, 1)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip4.Size = New System.Drawing.Size(564, 22)
        Me.ToolStrip4.TabIndex = 30
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnAceptarEstru
        '
        Me.btnAceptarEstru.Image = My.Resources.Resources.si
        Me.btnAceptarEstru.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptarEstru.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAceptarEstru.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAceptarEstru.Name = "btnAceptarEstru"
        Me.btnAceptarEstru.Size = New System.Drawing.Size(220, 20)
        Me.btnAceptarEstru.Text = "Aceptar"
        Me.btnAceptarEstru.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnCanEstruc
        '
        Me.btnCanEstruc.Image = My.Resources.Resources.cross
        Me.btnCanEstruc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCanEstruc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCanEstruc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCanEstruc.Name = "btnCanEstruc"
        Me.btnCanEstruc.Size = New System.Drawing.Size(85, 20)
        Me.btnCanEstruc.Text = "Cancelar"
        Me.btnCanEstruc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCanEstruc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCanEstruc.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 22)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(91, 18)
        Me.ToolStripButton9.Text = "  Salir"
        Me.ToolStripButton9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolStripButton9.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.dgvEstructura)
        Me.GroupBox8.Location = New System.Drawing.Point(5, 36)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(569, 90)
        Me.GroupBox8.TabIndex = 87
        Me.GroupBox8.TabStop = False
        '
        'dgvEstructura
        '
        Me.dgvEstructura.AllowUserToAddRows = False
        Me.dgvEstructura.AllowUserToDeleteRows = False
        Me.dgvEstructura.AllowUserToResizeColumns = False
        Me.dgvEstructura.AllowUserToResizeRows = False
        Me.dgvEstructura.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvEstructura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEstructura.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvEstructura.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEstructura.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn67, Me.DataGridViewTextBoxColumn68, Me.DataGridViewTextBoxColumn69, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn77, Me.DataGridViewTextBoxColumn78, Me.DataGridViewTextBoxColumn79})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEstructura.DefaultCellStyle = DataGridViewCellStyle42
        Me.dgvEstructura.Location = New System.Drawing.Point(5, 15)
        Me.dgvEstructura.MultiSelect = False
        Me.dgvEstructura.Name = "dgvEstructura"
        Me.dgvEstructura.ReadOnly = True
        Me.dgvEstructura.RowHeadersVisible = False
        Me.dgvEstructura.RowHeadersWidth = 16
        Me.dgvEstructura.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvEstructura.Size = New System.Drawing.Size(559, 70)
        Me.dgvEstructura.TabIndex = 7660
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.Frozen = True
        Me.DataGridViewTextBoxColumn67.HeaderText = "Cód. Operación"
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.ReadOnly = True
        Me.DataGridViewTextBoxColumn67.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn67.Width = 80
        '
        'DataGridViewTextBoxColumn68
        '
        Me.DataGridViewTextBoxColumn68.Frozen = True
        Me.DataGridViewTextBoxColumn68.HeaderText = "Operaciones"
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.ReadOnly = True
        Me.DataGridViewTextBoxColumn68.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn68.Width = 153
        '
        'DataGridViewTextBoxColumn69
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn69.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn69.Frozen = True
        Me.DataGridViewTextBoxColumn69.HeaderText = "Cód. Proceso"
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        Me.DataGridViewTextBoxColumn69.ReadOnly = True
        Me.DataGridViewTextBoxColumn69.Width = 85
        '
        'DataGridViewTextBoxColumn70
        '
        Me.DataGridViewTextBoxColumn70.Frozen = True
        Me.DataGridViewTextBoxColumn70.HeaderText = "Procesos"
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.ReadOnly = True
        Me.DataGridViewTextBoxColumn70.Width = 235
        '
        'DataGridViewTextBoxColumn76
        '
        Me.DataGridViewTextBoxColumn76.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn76.HeaderText = "Selec."
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.ReadOnly = True
        Me.DataGridViewTextBoxColumn76.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn76.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn77
        '
        Me.DataGridViewTextBoxColumn77.HeaderText = "ValSel"
        Me.DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        Me.DataGridViewTextBoxColumn77.ReadOnly = True
        Me.DataGridViewTextBoxColumn77.Visible = False
        '
        'DataGridViewTextBoxColumn78
        '
        Me.DataGridViewTextBoxColumn78.HeaderText = "idMolde"
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.ReadOnly = True
        Me.DataGridViewTextBoxColumn78.Visible = False
        '
        'DataGridViewTextBoxColumn79
        '
        Me.DataGridViewTextBoxColumn79.HeaderText = "idMovimiento"
        Me.DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        Me.DataGridViewTextBoxColumn79.ReadOnly = True
        Me.DataGridViewTextBoxColumn79.Visible = False
        '
        'FrmCos01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 540)
        Me.Controls.Add(Me.pnlEstructura)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TabCostos)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlOpciones)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Name = "FrmCos01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlOpciones.ResumeLayout(False)
        Me.pnlOpciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCostos.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvComodin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvEmpaque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMateriaPrima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvComponentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EncProducto.ResumeLayout(False)
        Me.EncProducto.PerformLayout()
        Me.pnlBuscaProd.ResumeLayout(False)
        Me.pnlBuscaProd.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.dtvPlanea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.dgvMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEstructura.ResumeLayout(False)
        Me.pnlEstructura.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.dgvEstructura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
