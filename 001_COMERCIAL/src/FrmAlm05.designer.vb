Partial Class FrmAlm05
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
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
Me.pnlMsg = New System.Windows.Forms.Panel()
Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
Me.picMsg = New System.Windows.Forms.PictureBox()
Me.LblInfo = New System.Windows.Forms.Label()
Me.pnlMenu = New System.Windows.Forms.Panel()
Me.tstMenu = New System.Windows.Forms.ToolStrip()
Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
Me.tsbExisten = New System.Windows.Forms.ToolStripButton()
Me.tsbGenera = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
Me.tsbAcumulados = New System.Windows.Forms.ToolStripButton()
Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
Me.grbMovimientos = New System.Windows.Forms.GroupBox()
Me.Panel3 = New System.Windows.Forms.Panel()
Me.txtOrdNom = New System.Windows.Forms.TextBox()
Me.btnOrdProd = New System.Windows.Forms.Button()
Me.Panel1 = New System.Windows.Forms.Panel()
Me.txtOrdProd = New System.Windows.Forms.TextBox()
Me.dgvComponente = New System.Windows.Forms.DataGridView()
Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cSelec = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cExist = New System.Windows.Forms.DataGridViewImageColumn()
Me.cCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cReque = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cSolic = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cSelecMov = New System.Windows.Forms.DataGridViewImageColumn()
Me.CidProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cBanExis = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Panel14 = New System.Windows.Forms.Panel()
Me.txtDesConcep = New System.Windows.Forms.TextBox()
Me.btnConcep = New System.Windows.Forms.Button()
Me.Panel7 = New System.Windows.Forms.Panel()
Me.txtCodConcep = New System.Windows.Forms.TextBox()
Me.Label38 = New System.Windows.Forms.Label()
Me.Label13 = New System.Windows.Forms.Label()
Me.dtpfechaMov = New System.Windows.Forms.DateTimePicker()
Me.Label8 = New System.Windows.Forms.Label()
Me.Panel2 = New System.Windows.Forms.Panel()
Me.Label7 = New System.Windows.Forms.Label()
Me.Panel32 = New System.Windows.Forms.Panel()
Me.Label6 = New System.Windows.Forms.Label()
Me.Button2 = New System.Windows.Forms.Button()
Me.Label4 = New System.Windows.Forms.Label()
Me.txtAlmSal = New System.Windows.Forms.TextBox()
Me.Button3 = New System.Windows.Forms.Button()
Me.Label5 = New System.Windows.Forms.Label()
Me.txtAlmEnt = New System.Windows.Forms.TextBox()
Me.GroupBox1 = New System.Windows.Forms.GroupBox()
Me.pnlTransac = New System.Windows.Forms.Panel()
Me.Label10 = New System.Windows.Forms.Label()
Me.Label9 = New System.Windows.Forms.Label()
Me.pgbSalidas = New System.Windows.Forms.ProgressBar()
Me.pgbEntradas = New System.Windows.Forms.ProgressBar()
Me.Label2 = New System.Windows.Forms.Label()
Me.Button1 = New System.Windows.Forms.Button()
Me.Label3 = New System.Windows.Forms.Label()
Me.txtConcepSal = New System.Windows.Forms.TextBox()
Me.btnComponente = New System.Windows.Forms.Button()
Me.Label12 = New System.Windows.Forms.Label()
Me.txtConcepEnt = New System.Windows.Forms.TextBox()
Me.CmbOrdPro = New System.Windows.Forms.ComboBox()
Me.Label1 = New System.Windows.Forms.Label()
Me.chkPlanea = New System.Windows.Forms.CheckBox()
Me.bkwMovAlmacen = New System.ComponentModel.BackgroundWorker()
Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DgvSalidas = New System.Windows.Forms.DataGridView()
Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.descrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cant = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column4S = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.almacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.ctipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cseries = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cReserv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cObserv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DgvEntradas = New System.Windows.Forms.DataGridView()
Me.CodigoAuto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.ProductoAuto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.AlmacenAuto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.CantAuto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column5Auto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.idProd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.idAlm1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.idUnidad1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.lote2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DocExt = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.CseriesAuto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Cproceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cCostoMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cCostoServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cObserv1Auto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.pnlExistencias = New System.Windows.Forms.Panel()
Me.lblSusti = New System.Windows.Forms.Label()
Me.pnlSusti = New System.Windows.Forms.Panel()
Me.lblExist = New System.Windows.Forms.Label()
Me.plnExist = New System.Windows.Forms.Panel()
Me.Panel9 = New System.Windows.Forms.Panel()
Me.Label11 = New System.Windows.Forms.Label()
Me.btnAceptar = New System.Windows.Forms.Button()
Me.GroupBox3 = New System.Windows.Forms.GroupBox()
Me.dgvExistencias = New System.Windows.Forms.DataGridView()
Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cSustituto = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.cPos = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.pnlMsg.SuspendLayout()
CType(Me.picMsg, System.ComponentModel.ISupportInitialize).BeginInit()
Me.pnlMenu.SuspendLayout()
Me.tstMenu.SuspendLayout()
Me.grbMovimientos.SuspendLayout()
CType(Me.dgvComponente, System.ComponentModel.ISupportInitialize).BeginInit()
Me.Panel2.SuspendLayout()
Me.Panel32.SuspendLayout()
Me.GroupBox1.SuspendLayout()
Me.pnlTransac.SuspendLayout()
CType(Me.DgvSalidas, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.DgvEntradas, System.ComponentModel.ISupportInitialize).BeginInit()
Me.pnlExistencias.SuspendLayout()
Me.Panel9.SuspendLayout()
Me.GroupBox3.SuspendLayout()
CType(Me.dgvExistencias, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'pnlMsg
'
Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
Me.pnlMsg.Controls.Add(Me.ProgressBar1)
Me.pnlMsg.Controls.Add(Me.picMsg)
Me.pnlMsg.Controls.Add(Me.LblInfo)
Me.pnlMsg.Location = New System.Drawing.Point(2, 119)
Me.pnlMsg.Name = "pnlMsg"
Me.pnlMsg.Size = New System.Drawing.Size(542, 21)
Me.pnlMsg.TabIndex = 499
'
'ProgressBar1
'
Me.ProgressBar1.BackColor = System.Drawing.SystemColors.ButtonFace
Me.ProgressBar1.Location = New System.Drawing.Point(321, 4)
Me.ProgressBar1.Name = "ProgressBar1"
Me.ProgressBar1.Size = New System.Drawing.Size(209, 16)
Me.ProgressBar1.TabIndex = 265
Me.ProgressBar1.Visible = False
'
'picMsg
'
Me.picMsg.BackColor = System.Drawing.Color.Transparent
Me.picMsg.Image = My.Resources.Resources.Info
Me.picMsg.Location = New System.Drawing.Point(300, 7)
Me.picMsg.Name = "picMsg"
Me.picMsg.Size = New System.Drawing.Size(15, 15)
Me.picMsg.TabIndex = 7
Me.picMsg.TabStop = False
'
'LblInfo
'
Me.LblInfo.AutoSize = True
Me.LblInfo.BackColor = System.Drawing.Color.Transparent
Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.LblInfo.ForeColor = System.Drawing.SystemColors.ActiveCaption
Me.LblInfo.Location = New System.Drawing.Point(1, 4)
Me.LblInfo.Name = "LblInfo"
Me.LblInfo.Size = New System.Drawing.Size(12, 15)
Me.LblInfo.TabIndex = 0
Me.LblInfo.Text = "a"
'
'pnlMenu
'
Me.pnlMenu.AutoSize = True
Me.pnlMenu.Controls.Add(Me.tstMenu)
Me.pnlMenu.Location = New System.Drawing.Point(4, 3)
Me.pnlMenu.Name = "pnlMenu"
Me.pnlMenu.Size = New System.Drawing.Size(1125, 34)
Me.pnlMenu.TabIndex = 462
'
'tstMenu
'
Me.tstMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
Me.tstMenu.BackgroundImage = My.Resources.Resources.BarraM
Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
Me.tstMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.ToolStripSeparator3, Me.tsbExisten, Me.tsbGenera, Me.ToolStripSeparator4, Me.tsbGuardar, Me.tsbAcumulados, Me.ToolStripButton8})
Me.tstMenu.Location = New System.Drawing.Point(0, 0)
Me.tstMenu.Name = "tstMenu"
Me.tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
Me.tstMenu.Size = New System.Drawing.Size(1125, 30)
Me.tstMenu.TabIndex = 464
Me.tstMenu.Text = "ToolStrip1"
'
'tsbNuevo
'
Me.tsbNuevo.Image = My.Resources.Resources.nuevo1
Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbNuevo.Name = "tsbNuevo"
Me.tsbNuevo.Size = New System.Drawing.Size(63, 27)
Me.tsbNuevo.Text = "Nuevo"
Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
'
'ToolStripSeparator3
'
Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 30)
'
'tsbExisten
'
Me.tsbExisten.Image = My.Resources.Resources.ACTIVAR
Me.tsbExisten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
Me.tsbExisten.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbExisten.Name = "tsbExisten"
Me.tsbExisten.Size = New System.Drawing.Size(111, 27)
Me.tsbExisten.Text = "Checar Exist."
Me.tsbExisten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.tsbExisten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
'
'tsbGenera
'
Me.tsbGenera.Image = My.Resources.Resources.Generar
Me.tsbGenera.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.tsbGenera.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbGenera.Name = "tsbGenera"
Me.tsbGenera.Size = New System.Drawing.Size(95, 27)
Me.tsbGenera.Text = "Gen. Mov"
Me.tsbGenera.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
Me.tsbGenera.ToolTipText = "Generar Movimiento"
'
'ToolStripSeparator4
'
Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 30)
'
'tsbGuardar
'
Me.tsbGuardar.Image = My.Resources.Resources.guardar1
Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbGuardar.Name = "tsbGuardar"
Me.tsbGuardar.Size = New System.Drawing.Size(95, 27)
Me.tsbGuardar.Text = "Guardar"
Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
Me.tsbGuardar.Visible = False
'
'tsbAcumulados
'
Me.tsbAcumulados.Image = My.Resources.Resources.print2
Me.tsbAcumulados.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbAcumulados.Name = "tsbAcumulados"
Me.tsbAcumulados.Size = New System.Drawing.Size(127, 27)
Me.tsbAcumulados.Text = "Acumulados"
Me.tsbAcumulados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.tsbAcumulados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
Me.tsbAcumulados.Visible = False
'
'ToolStripButton8
'
Me.ToolStripButton8.Image = My.Resources.Resources.salir
Me.ToolStripButton8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
Me.ToolStripButton8.Name = "ToolStripButton8"
Me.ToolStripButton8.Size = New System.Drawing.Size(71, 27)
Me.ToolStripButton8.Text = "  Salir "
Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
'
'grbMovimientos
'
Me.grbMovimientos.Controls.Add(Me.Panel3)
Me.grbMovimientos.Controls.Add(Me.txtOrdNom)
Me.grbMovimientos.Controls.Add(Me.btnOrdProd)
Me.grbMovimientos.Controls.Add(Me.Panel1)
Me.grbMovimientos.Controls.Add(Me.txtOrdProd)
Me.grbMovimientos.Controls.Add(Me.dgvComponente)
Me.grbMovimientos.Controls.Add(Me.Panel14)
Me.grbMovimientos.Controls.Add(Me.txtDesConcep)
Me.grbMovimientos.Controls.Add(Me.btnConcep)
Me.grbMovimientos.Controls.Add(Me.Panel7)
Me.grbMovimientos.Controls.Add(Me.txtCodConcep)
Me.grbMovimientos.Controls.Add(Me.Label38)
Me.grbMovimientos.Controls.Add(Me.Label13)
Me.grbMovimientos.Controls.Add(Me.dtpfechaMov)
Me.grbMovimientos.Controls.Add(Me.Label8)
Me.grbMovimientos.Controls.Add(Me.Panel2)
Me.grbMovimientos.Controls.Add(Me.Panel32)
Me.grbMovimientos.Controls.Add(Me.Button2)
Me.grbMovimientos.Controls.Add(Me.Label4)
Me.grbMovimientos.Controls.Add(Me.txtAlmSal)
Me.grbMovimientos.Controls.Add(Me.Button3)
Me.grbMovimientos.Controls.Add(Me.Label5)
Me.grbMovimientos.Controls.Add(Me.txtAlmEnt)
Me.grbMovimientos.Controls.Add(Me.GroupBox1)
Me.grbMovimientos.Controls.Add(Me.Button1)
Me.grbMovimientos.Controls.Add(Me.Label3)
Me.grbMovimientos.Controls.Add(Me.txtConcepSal)
Me.grbMovimientos.Controls.Add(Me.btnComponente)
Me.grbMovimientos.Controls.Add(Me.Label12)
Me.grbMovimientos.Controls.Add(Me.txtConcepEnt)
Me.grbMovimientos.Controls.Add(Me.CmbOrdPro)
Me.grbMovimientos.Controls.Add(Me.Label1)
Me.grbMovimientos.Controls.Add(Me.chkPlanea)
Me.grbMovimientos.Location = New System.Drawing.Point(6, 115)
Me.grbMovimientos.Name = "grbMovimientos"
Me.grbMovimientos.Size = New System.Drawing.Size(1126, 656)
Me.grbMovimientos.TabIndex = 430
Me.grbMovimientos.TabStop = False
Me.grbMovimientos.Text = " "
'
'Panel3
'
Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Panel3.Location = New System.Drawing.Point(534, 533)
Me.Panel3.Name = "Panel3"
Me.Panel3.Size = New System.Drawing.Size(588, 1)
Me.Panel3.TabIndex = 4533
'
'txtOrdNom
'
Me.txtOrdNom.BackColor = System.Drawing.SystemColors.Control
Me.txtOrdNom.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.txtOrdNom.Location = New System.Drawing.Point(537, 16)
Me.txtOrdNom.Name = "txtOrdNom"
Me.txtOrdNom.Size = New System.Drawing.Size(471, 13)
Me.txtOrdNom.TabIndex = 4535
'
'btnOrdProd
'
Me.btnOrdProd.BackColor = System.Drawing.SystemColors.ControlLight
Me.btnOrdProd.FlatAppearance.BorderColor = System.Drawing.Color.White
Me.btnOrdProd.ForeColor = System.Drawing.SystemColors.WindowText
Me.btnOrdProd.Image = My.Resources.Resources.magnifier_zoom_actual_equal
Me.btnOrdProd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.btnOrdProd.Location = New System.Drawing.Point(1008, 12)
Me.btnOrdProd.Name = "btnOrdProd"
Me.btnOrdProd.Size = New System.Drawing.Size(100, 20)
Me.btnOrdProd.TabIndex = 4534
Me.btnOrdProd.Text = "F3"
Me.btnOrdProd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.btnOrdProd.UseVisualStyleBackColor = False
'
'Panel1
'
Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Panel1.Location = New System.Drawing.Point(10, 31)
Me.Panel1.Name = "Panel1"
Me.Panel1.Size = New System.Drawing.Size(1113, 1)
Me.Panel1.TabIndex = 4532
'
'txtOrdProd
'
Me.txtOrdProd.BackColor = System.Drawing.SystemColors.Control
Me.txtOrdProd.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.txtOrdProd.Location = New System.Drawing.Point(8, 72)
Me.txtOrdProd.Name = "txtOrdProd"
Me.txtOrdProd.Size = New System.Drawing.Size(989, 13)
Me.txtOrdProd.TabIndex = 4531
'
'dgvComponente
'
Me.dgvComponente.AllowUserToAddRows = False
Me.dgvComponente.AllowUserToDeleteRows = False
Me.dgvComponente.AllowUserToResizeColumns = False
Me.dgvComponente.AllowUserToResizeRows = False
Me.dgvComponente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
Me.dgvComponente.BorderStyle = System.Windows.Forms.BorderStyle.None
DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.dgvComponente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
Me.dgvComponente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.dgvComponente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn31, Me.cSelec, Me.DataGridViewTextBoxColumn36, Me.cExist, Me.cCodigo, Me.cEstado, Me.cCantidad, Me.cReque, Me.cSolic, Me.cSelecMov, Me.CidProd, Me.cBanExis, Me.Column1})
DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.dgvComponente.DefaultCellStyle = DataGridViewCellStyle2
Me.dgvComponente.Location = New System.Drawing.Point(0, 119)
Me.dgvComponente.MultiSelect = False
Me.dgvComponente.Name = "dgvComponente"
Me.dgvComponente.RowHeadersVisible = False
Me.dgvComponente.RowHeadersWidth = 30
Me.dgvComponente.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
Me.dgvComponente.Size = New System.Drawing.Size(502, 104)
Me.dgvComponente.TabIndex = 4530
'
'DataGridViewTextBoxColumn31
'
DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle3
Me.DataGridViewTextBoxColumn31.HeaderText = "Componente"
Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
Me.DataGridViewTextBoxColumn31.ReadOnly = True
Me.DataGridViewTextBoxColumn31.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
Me.DataGridViewTextBoxColumn31.Width = 500
'
'cSelec
'
Me.cSelec.FillWeight = 141.1765!
Me.cSelec.HeaderText = "Proceso"
Me.cSelec.Name = "cSelec"
Me.cSelec.ReadOnly = True
Me.cSelec.Width = 500
'
'DataGridViewTextBoxColumn36
'
Me.DataGridViewTextBoxColumn36.HeaderText = "ident"
Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
Me.DataGridViewTextBoxColumn36.Visible = False
'
'cExist
'
Me.cExist.FillWeight = 58.82353!
Me.cExist.HeaderText = "Exist."
Me.cExist.MinimumWidth = 20
Me.cExist.Name = "cExist"
Me.cExist.ReadOnly = True
Me.cExist.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
Me.cExist.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
Me.cExist.Width = 42
'
'cCodigo
'
Me.cCodigo.HeaderText = "Código"
Me.cCodigo.Name = "cCodigo"
Me.cCodigo.Visible = False
'
'cEstado
'
Me.cEstado.HeaderText = "Estado"
Me.cEstado.Name = "cEstado"
Me.cEstado.Visible = False
'
'cCantidad
'
DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
Me.cCantidad.DefaultCellStyle = DataGridViewCellStyle4
Me.cCantidad.HeaderText = "Cantidad"
Me.cCantidad.Name = "cCantidad"
Me.cCantidad.ReadOnly = True
Me.cCantidad.Width = 90
'
'cReque
'
DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
Me.cReque.DefaultCellStyle = DataGridViewCellStyle5
Me.cReque.HeaderText = "Requerido"
Me.cReque.Name = "cReque"
Me.cReque.ReadOnly = True
Me.cReque.Width = 87
'
'cSolic
'
DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
Me.cSolic.DefaultCellStyle = DataGridViewCellStyle6
Me.cSolic.HeaderText = "Cant. Solicitada"
Me.cSolic.Name = "cSolic"
Me.cSolic.ReadOnly = True
Me.cSolic.Width = 80
'
'cSelecMov
'
Me.cSelecMov.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.cSelecMov.HeaderText = "Selec"
Me.cSelecMov.Name = "cSelecMov"
Me.cSelecMov.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
Me.cSelecMov.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
'
'CidProd
'
Me.CidProd.HeaderText = "idprodu"
Me.CidProd.Name = "CidProd"
Me.CidProd.Visible = False
'
'cBanExis
'
Me.cBanExis.HeaderText = "existencia"
Me.cBanExis.Name = "cBanExis"
Me.cBanExis.Visible = False
'
'Column1
'
Me.Column1.HeaderText = "Column1"
Me.Column1.Name = "Column1"
Me.Column1.Visible = False
'
'Panel14
'
Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Panel14.Location = New System.Drawing.Point(116, 91)
Me.Panel14.Name = "Panel14"
Me.Panel14.Size = New System.Drawing.Size(725, 1)
Me.Panel14.TabIndex = 4529
'
'txtDesConcep
'
Me.txtDesConcep.BackColor = System.Drawing.SystemColors.Control
Me.txtDesConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.txtDesConcep.Location = New System.Drawing.Point(118, 98)
Me.txtDesConcep.Name = "txtDesConcep"
Me.txtDesConcep.Size = New System.Drawing.Size(721, 13)
Me.txtDesConcep.TabIndex = 4528
'
'btnConcep
'
Me.btnConcep.BackColor = System.Drawing.SystemColors.ControlLight
Me.btnConcep.FlatAppearance.BorderColor = System.Drawing.Color.White
Me.btnConcep.ForeColor = System.Drawing.SystemColors.WindowText
Me.btnConcep.Image = My.Resources.Resources.magnifier_zoom_actual_equal
Me.btnConcep.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.btnConcep.Location = New System.Drawing.Point(838, 90)
Me.btnConcep.Name = "btnConcep"
Me.btnConcep.Size = New System.Drawing.Size(100, 20)
Me.btnConcep.TabIndex = 4526
Me.btnConcep.Text = "F3"
Me.btnConcep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.btnConcep.UseVisualStyleBackColor = False
'
'Panel7
'
Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Panel7.Location = New System.Drawing.Point(9, 90)
Me.Panel7.Name = "Panel7"
Me.Panel7.Size = New System.Drawing.Size(106, 21)
Me.Panel7.TabIndex = 4527
'
'txtCodConcep
'
Me.txtCodConcep.BackColor = System.Drawing.SystemColors.Control
Me.txtCodConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.txtCodConcep.Location = New System.Drawing.Point(11, 97)
Me.txtCodConcep.Name = "txtCodConcep"
Me.txtCodConcep.Size = New System.Drawing.Size(101, 13)
Me.txtCodConcep.TabIndex = 4525
'
'Label38
'
Me.Label38.AutoSize = True
Me.Label38.BackColor = System.Drawing.SystemColors.Control
Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
Me.Label38.Location = New System.Drawing.Point(6, 80)
Me.Label38.Name = "Label38"
Me.Label38.Size = New System.Drawing.Size(54, 13)
Me.Label38.TabIndex = 4524
Me.Label38.Text = "Concepto"
'
'Label13
'
Me.Label13.BackColor = System.Drawing.Color.Transparent
Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label13.ForeColor = System.Drawing.Color.DarkRed
Me.Label13.Location = New System.Drawing.Point(534, 14)
Me.Label13.Name = "Label13"
Me.Label13.Size = New System.Drawing.Size(300, 19)
Me.Label13.TabIndex = 4411
Me.Label13.Text = "No aplica para productos con criterio de control (Lotes, Pedimentos, Series y Car" &
    "acterísticas)"
'
'dtpfechaMov
'
Me.dtpfechaMov.Enabled = False
Me.dtpfechaMov.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
Me.dtpfechaMov.Location = New System.Drawing.Point(537, 65)
Me.dtpfechaMov.Name = "dtpfechaMov"
Me.dtpfechaMov.Size = New System.Drawing.Size(155, 19)
Me.dtpfechaMov.TabIndex = 4400
'
'Label8
'
Me.Label8.AutoSize = True
Me.Label8.Location = New System.Drawing.Point(534, 50)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(37, 13)
Me.Label8.TabIndex = 4398
Me.Label8.Text = "Fecha"
'
'Panel2
'
Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
Me.Panel2.BackgroundImage = My.Resources.Resources.degradado2
Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.Panel2.Controls.Add(Me.Label7)
Me.Panel2.Location = New System.Drawing.Point(6, 383)
Me.Panel2.Name = "Panel2"
Me.Panel2.Size = New System.Drawing.Size(1112, 20)
Me.Panel2.TabIndex = 4395
'
'Label7
'
Me.Label7.BackColor = System.Drawing.Color.Transparent
Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.Color.Maroon
Me.Label7.Location = New System.Drawing.Point(5, 1)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(1107, 19)
Me.Label7.TabIndex = 4386
Me.Label7.Text = "Salidas"
Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Panel32
'
Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.Panel32.Controls.Add(Me.Label6)
Me.Panel32.Location = New System.Drawing.Point(0, 168)
Me.Panel32.Name = "Panel32"
Me.Panel32.Size = New System.Drawing.Size(1110, 21)
Me.Panel32.TabIndex = 4394
'
'Label6
'
Me.Label6.BackColor = System.Drawing.Color.Transparent
Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.Color.Maroon
Me.Label6.Location = New System.Drawing.Point(5, 0)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(1100, 21)
Me.Label6.TabIndex = 4386
Me.Label6.Text = "Entradas"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Button2
'
Me.Button2.Image = My.Resources.Resources.magnifier_zoom_actual_equal
Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Button2.Location = New System.Drawing.Point(312, 136)
Me.Button2.Name = "Button2"
Me.Button2.Size = New System.Drawing.Size(100, 20)
Me.Button2.TabIndex = 25
Me.Button2.Text = "F3"
Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Button2.UseVisualStyleBackColor = False
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(108, 154)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(43, 13)
Me.Label4.TabIndex = 15
Me.Label4.Text = "Almacén "
'
'txtAlmSal
'
Me.txtAlmSal.BackColor = System.Drawing.Color.WhiteSmoke
Me.txtAlmSal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.txtAlmSal.Location = New System.Drawing.Point(117, 137)
Me.txtAlmSal.Name = "txtAlmSal"
Me.txtAlmSal.Size = New System.Drawing.Size(193, 19)
Me.txtAlmSal.TabIndex = 20
'
'Button3
'
Me.Button3.Image = My.Resources.Resources.magnifier_zoom_actual_equal
Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.Button3.Location = New System.Drawing.Point(310, 164)
Me.Button3.Name = "Button3"
Me.Button3.Size = New System.Drawing.Size(102, 20)
Me.Button3.TabIndex = 31
Me.Button3.Text = "F3"
Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Button3.UseVisualStyleBackColor = True
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(313, 149)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(43, 13)
Me.Label5.TabIndex = 30
Me.Label5.Text = "Almacén"
'
'txtAlmEnt
'
Me.txtAlmEnt.BackColor = System.Drawing.Color.WhiteSmoke
Me.txtAlmEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.txtAlmEnt.Location = New System.Drawing.Point(505, 178)
Me.txtAlmEnt.Name = "txtAlmEnt"
Me.txtAlmEnt.Size = New System.Drawing.Size(25, 19)
Me.txtAlmEnt.TabIndex = 35
'
'GroupBox1
'
Me.GroupBox1.Controls.Add(Me.pnlTransac)
Me.GroupBox1.Location = New System.Drawing.Point(537, 437)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(585, 90)
Me.GroupBox1.TabIndex = 4403
Me.GroupBox1.TabStop = False
'
'pnlTransac
'
Me.pnlTransac.BackColor = System.Drawing.Color.White
Me.pnlTransac.Controls.Add(Me.Label10)
Me.pnlTransac.Controls.Add(Me.Label9)
Me.pnlTransac.Controls.Add(Me.pgbSalidas)
Me.pnlTransac.Controls.Add(Me.pgbEntradas)
Me.pnlTransac.Controls.Add(Me.Label2)
Me.pnlTransac.Location = New System.Drawing.Point(8, 10)
Me.pnlTransac.Name = "pnlTransac"
Me.pnlTransac.Size = New System.Drawing.Size(568, 70)
Me.pnlTransac.TabIndex = 5
'
'Label10
'
Me.Label10.BackColor = System.Drawing.Color.Transparent
Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
Me.Label10.Location = New System.Drawing.Point(307, 17)
Me.Label10.Name = "Label10"
Me.Label10.Size = New System.Drawing.Size(257, 17)
Me.Label10.TabIndex = 13
Me.Label10.Text = "Proceso Salidas"
Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label9
'
Me.Label9.BackColor = System.Drawing.Color.Transparent
Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
Me.Label9.Location = New System.Drawing.Point(13, 17)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(263, 17)
Me.Label9.TabIndex = 3
Me.Label9.Text = "Proceso Entradas"
Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'pgbSalidas
'
Me.pgbSalidas.Location = New System.Drawing.Point(307, 38)
Me.pgbSalidas.Name = "pgbSalidas"
Me.pgbSalidas.Size = New System.Drawing.Size(252, 19)
Me.pgbSalidas.TabIndex = 5
'
'pgbEntradas
'
Me.pgbEntradas.Location = New System.Drawing.Point(2, 38)
Me.pgbEntradas.Name = "pgbEntradas"
Me.pgbEntradas.Size = New System.Drawing.Size(558, 19)
Me.pgbEntradas.TabIndex = 1
'
'Label2
'
Me.Label2.BackColor = System.Drawing.Color.SteelBlue
Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.Color.White
Me.Label2.Location = New System.Drawing.Point(1, 3)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(552, 21)
Me.Label2.TabIndex = 0
Me.Label2.Text = "Proceso"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Button1
'
Me.Button1.Image = My.Resources.Resources.magnifier_zoom_actual_equal
Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.Button1.Location = New System.Drawing.Point(749, 151)
Me.Button1.Name = "Button1"
Me.Button1.Size = New System.Drawing.Size(90, 20)
Me.Button1.TabIndex = 4401
Me.Button1.Text = "F3"
Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Button1.UseVisualStyleBackColor = True
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(3, 137)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(54, 13)
Me.Label3.TabIndex = 4399
Me.Label3.Text = "Concepto"
'
'txtConcepSal
'
Me.txtConcepSal.BackColor = System.Drawing.Color.WhiteSmoke
Me.txtConcepSal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.txtConcepSal.Location = New System.Drawing.Point(537, 152)
Me.txtConcepSal.Name = "txtConcepSal"
Me.txtConcepSal.Size = New System.Drawing.Size(211, 19)
Me.txtConcepSal.TabIndex = 4404
'
'btnComponente
'
Me.btnComponente.Image = My.Resources.Resources.magnifier_zoom_actual_equal
Me.btnComponente.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.btnComponente.Location = New System.Drawing.Point(1057, 75)
Me.btnComponente.Name = "btnComponente"
Me.btnComponente.Size = New System.Drawing.Size(98, 20)
Me.btnComponente.TabIndex = 4521
Me.btnComponente.Text = "F3"
Me.btnComponente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.btnComponente.UseVisualStyleBackColor = True
'
'Label12
'
Me.Label12.AutoSize = True
Me.Label12.BackColor = System.Drawing.Color.Transparent
Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label12.Location = New System.Drawing.Point(378, 184)
Me.Label12.Name = "Label12"
Me.Label12.Size = New System.Drawing.Size(54, 13)
Me.Label12.TabIndex = 14
Me.Label12.Text = "Concepto"
'
'txtConcepEnt
'
Me.txtConcepEnt.BackColor = System.Drawing.Color.WhiteSmoke
Me.txtConcepEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.txtConcepEnt.Location = New System.Drawing.Point(812, 202)
Me.txtConcepEnt.Name = "txtConcepEnt"
Me.txtConcepEnt.Size = New System.Drawing.Size(225, 19)
Me.txtConcepEnt.TabIndex = 1
'
'CmbOrdPro
'
Me.CmbOrdPro.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
Me.CmbOrdPro.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
Me.CmbOrdPro.DisplayMember = "lote"
Me.CmbOrdPro.Enabled = False
Me.CmbOrdPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CmbOrdPro.FormattingEnabled = True
Me.CmbOrdPro.Location = New System.Drawing.Point(4, 55)
Me.CmbOrdPro.Name = "CmbOrdPro"
Me.CmbOrdPro.Size = New System.Drawing.Size(223, 21)
Me.CmbOrdPro.TabIndex = 3
Me.CmbOrdPro.Visible = False
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.BackColor = System.Drawing.Color.Transparent
Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(12, 19)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(67, 13)
Me.Label1.TabIndex = 3
Me.Label1.Text = "Ord.  Prod."
'
'chkPlanea
'
Me.chkPlanea.Location = New System.Drawing.Point(460, 53)
Me.chkPlanea.Name = "chkPlanea"
Me.chkPlanea.Size = New System.Drawing.Size(183, 24)
Me.chkPlanea.TabIndex = 0
Me.chkPlanea.Text = "Sólo Planeadas"
Me.chkPlanea.UseVisualStyleBackColor = True
'
'bkwMovAlmacen
'
'
'DataGridViewTextBoxColumn1
'
DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
Me.DataGridViewTextBoxColumn1.HeaderText = "Componente"
Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
Me.DataGridViewTextBoxColumn1.ReadOnly = True
Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
Me.DataGridViewTextBoxColumn1.Width = 500
'
'DataGridViewTextBoxColumn2
'
Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.DataGridViewTextBoxColumn2.FillWeight = 141.1765!
Me.DataGridViewTextBoxColumn2.HeaderText = "Proceso"
Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
'
'DataGridViewTextBoxColumn3
'
Me.DataGridViewTextBoxColumn3.HeaderText = "ident"
Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
Me.DataGridViewTextBoxColumn3.Visible = False
'
'DgvSalidas
'
Me.DgvSalidas.AllowUserToAddRows = False
Me.DgvSalidas.AllowUserToDeleteRows = False
Me.DgvSalidas.AllowUserToResizeColumns = False
Me.DgvSalidas.AllowUserToResizeRows = False
Me.DgvSalidas.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
Me.DgvSalidas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DgvSalidas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
Me.DgvSalidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.DgvSalidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.descrip, Me.cant, Me.Column4S, Me.Column5, Me.Column6, Me.Column18, Me.almacen, Me.Column23, Me.ctipo, Me.cseries, Me.cReserv2, Me.cObserv1})
DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.DgvSalidas.DefaultCellStyle = DataGridViewCellStyle9
Me.DgvSalidas.Location = New System.Drawing.Point(8, 189)
Me.DgvSalidas.Name = "DgvSalidas"
Me.DgvSalidas.ReadOnly = True
DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DgvSalidas.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
Me.DgvSalidas.RowHeadersVisible = False
Me.DgvSalidas.RowHeadersWidth = 77
Me.DgvSalidas.Size = New System.Drawing.Size(529, 196)
Me.DgvSalidas.TabIndex = 12
'
'codigo
'
Me.codigo.HeaderText = "Código"
Me.codigo.Name = "codigo"
Me.codigo.ReadOnly = True
Me.codigo.Width = 60
'
'descrip
'
Me.descrip.FillWeight = 210.0!
Me.descrip.HeaderText = "Producto"
Me.descrip.Name = "descrip"
Me.descrip.ReadOnly = True
Me.descrip.Width = 180
'
'cant
'
DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
DataGridViewCellStyle11.Format = "N3"
DataGridViewCellStyle11.NullValue = Nothing
Me.cant.DefaultCellStyle = DataGridViewCellStyle11
Me.cant.HeaderText = "Cantidad"
Me.cant.Name = "cant"
Me.cant.ReadOnly = True
Me.cant.Width = 70
'
'Column4S
'
Me.Column4S.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.Column4S.HeaderText = "Id Externo"
Me.Column4S.Name = "Column4"
Me.Column4S.ReadOnly = True
'
'Column5
'
Me.Column5.HeaderText = "Ord. Prod."
Me.Column5.Name = "Column5"
Me.Column5.ReadOnly = True
Me.Column5.Width = 60
'
'Column6
'
Me.Column6.HeaderText = "IdProd"
Me.Column6.Name = "Column6"
Me.Column6.ReadOnly = True
Me.Column6.Width = 70
'
'Column18
'
Me.Column18.HeaderText = "idUnidad"
Me.Column18.Name = "Column18"
Me.Column18.ReadOnly = True
'
'almacen
'
Me.almacen.HeaderText = "idAlm"
Me.almacen.Name = "almacen"
Me.almacen.ReadOnly = True
'
'Column23
'
Me.Column23.HeaderText = "Ord. Prod."
Me.Column23.Name = "Column23"
Me.Column23.ReadOnly = True
Me.Column23.Width = 160
'
'ctipo
'
Me.ctipo.HeaderText = "Tipo"
Me.ctipo.Name = "ctipo"
Me.ctipo.ReadOnly = True
'
'cseries
'
Me.cseries.HeaderText = "Series"
Me.cseries.Name = "cseries"
Me.cseries.ReadOnly = True
Me.cseries.Width = 50
'
'cReserv2
'
Me.cReserv2.HeaderText = "Reservado"
Me.cReserv2.Name = "cReserv2"
Me.cReserv2.ReadOnly = True
'
'cObserv1
'
Me.cObserv1.HeaderText = "Observaciones"
Me.cObserv1.Name = "cobserv1"
Me.cObserv1.ReadOnly = True
'
'DgvEntradas
'
Me.DgvEntradas.AllowUserToAddRows = False
Me.DgvEntradas.AllowUserToDeleteRows = False
Me.DgvEntradas.AllowUserToResizeColumns = False
Me.DgvEntradas.AllowUserToResizeRows = False
Me.DgvEntradas.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
Me.DgvEntradas.BorderStyle = System.Windows.Forms.BorderStyle.None
DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DgvEntradas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
Me.DgvEntradas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.DgvEntradas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoAuto, Me.ProductoAuto, Me.AlmacenAuto, Me.CantAuto, Me.Column5Auto, Me.idProd1, Me.idAlm1, Me.idUnidad1, Me.lote2, Me.DocExt, Me.CseriesAuto, Me.Cproceso, Me.cCosto, Me.cCostoMP, Me.cCostoServ, Me.cObserv1Auto, Me.Column4})
DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.DgvEntradas.DefaultCellStyle = DataGridViewCellStyle13
Me.DgvEntradas.Location = New System.Drawing.Point(1, 9)
Me.DgvEntradas.Name = "DgvEntradas"
Me.DgvEntradas.ReadOnly = True
DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DgvEntradas.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
Me.DgvEntradas.RowHeadersVisible = False
Me.DgvEntradas.RowHeadersWidth = 51
Me.DgvEntradas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
Me.DgvEntradas.Size = New System.Drawing.Size(1200, 129)
Me.DgvEntradas.TabIndex = 31
'
'CodigoAuto
'
Me.CodigoAuto.HeaderText = "Código"
Me.CodigoAuto.Name = "CodigoAuto"
Me.CodigoAuto.ReadOnly = True
Me.CodigoAuto.Width = 60
'
'ProductoAuto
'
Me.ProductoAuto.HeaderText = "Producto"
Me.ProductoAuto.Name = "ProductoAuto"
Me.ProductoAuto.ReadOnly = True
Me.ProductoAuto.Width = 180
'
'AlmacenAuto
'
DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
DataGridViewCellStyle15.Format = "N3"
DataGridViewCellStyle15.NullValue = Nothing
Me.AlmacenAuto.DefaultCellStyle = DataGridViewCellStyle15
Me.AlmacenAuto.HeaderText = "Almacén"
Me.AlmacenAuto.Name = "AlmacenAuto"
Me.AlmacenAuto.ReadOnly = True
Me.AlmacenAuto.Width = 70
'
'CantAuto
'
DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
Me.CantAuto.DefaultCellStyle = DataGridViewCellStyle16
Me.CantAuto.HeaderText = "Cantidad"
Me.CantAuto.Name = "CantAuto"
Me.CantAuto.ReadOnly = True
Me.CantAuto.Width = 70
'
'Column5Auto
'
Me.Column5Auto.HeaderText = "Ord. Prod."
Me.Column5Auto.Name = "Column5Auto"
Me.Column5Auto.ReadOnly = True
'
'idProd1
'
Me.idProd1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.idProd1.HeaderText = "idProd"
Me.idProd1.Name = "idProd1"
Me.idProd1.ReadOnly = True
'
'idAlm1
'
Me.idAlm1.HeaderText = "idAlm"
Me.idAlm1.Name = "idAlm1"
Me.idAlm1.ReadOnly = True
'
'idUnidad1
'
Me.idUnidad1.HeaderText = "idUnidad"
Me.idUnidad1.Name = "idUnidad1"
Me.idUnidad1.ReadOnly = True
'
'lote2
'
Me.lote2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
Me.lote2.HeaderText = "Lote"
Me.lote2.Name = "lote2"
Me.lote2.ReadOnly = True
'
'DocExt
'
Me.DocExt.HeaderText = "DoctoExt"
Me.DocExt.Name = "DocExt"
Me.DocExt.ReadOnly = True
Me.DocExt.Width = 70
'
'CseriesAuto
'
Me.CseriesAuto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.CseriesAuto.HeaderText = "Series"
Me.CseriesAuto.Name = "CseriesAuto"
Me.CseriesAuto.ReadOnly = True
'
'Cproceso
'
Me.Cproceso.HeaderText = "Proceso"
Me.Cproceso.Name = "Cproceso"
Me.Cproceso.ReadOnly = True
'
'cCosto
'
Me.cCosto.HeaderText = "Costo"
Me.cCosto.Name = "Costo"
Me.cCosto.ReadOnly = True
'
'cCostoMP
'
Me.cCostoMP.HeaderText = "Costo MP"
Me.cCostoMP.Name = "cCostoMP"
Me.cCostoMP.ReadOnly = True
'
'cCostoServ
'
Me.cCostoServ.HeaderText = "Costo Serv"
Me.cCostoServ.Name = "cCostoServ"
Me.cCostoServ.ReadOnly = True
'
'cObserv1Auto
'
Me.cObserv1Auto.HeaderText = "Observaciones"
Me.cObserv1Auto.Name = "cobserv1Auto"
Me.cObserv1Auto.ReadOnly = True
'
'Column4
'
Me.Column4.HeaderText = "Dev"
Me.Column4.Name = "Column4"
Me.Column4.ReadOnly = True
Me.Column4.Visible = False
'
'pnlExistencias
'
Me.pnlExistencias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.pnlExistencias.Controls.Add(Me.lblSusti)
Me.pnlExistencias.Controls.Add(Me.pnlSusti)
Me.pnlExistencias.Controls.Add(Me.lblExist)
Me.pnlExistencias.Controls.Add(Me.plnExist)
Me.pnlExistencias.Controls.Add(Me.Panel9)
Me.pnlExistencias.Controls.Add(Me.GroupBox3)
Me.pnlExistencias.Location = New System.Drawing.Point(193, 67)
Me.pnlExistencias.Name = "pnlExistencias"
Me.pnlExistencias.Size = New System.Drawing.Size(770, 363)
Me.pnlExistencias.TabIndex = 4448
Me.pnlExistencias.Visible = False
'
'lblSusti
'
Me.lblSusti.BackColor = System.Drawing.Color.Transparent
Me.lblSusti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSusti.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSusti.Location = New System.Drawing.Point(280, 178)
Me.lblSusti.Name = "lblSusti"
Me.lblSusti.Size = New System.Drawing.Size(210, 18)
Me.lblSusti.TabIndex = 0
Me.lblSusti.Text = "Materia prima sustituta"
'
'pnlSusti
'
Me.pnlSusti.BackColor = System.Drawing.Color.LightBlue
Me.pnlSusti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.pnlSusti.Location = New System.Drawing.Point(227, 173)
Me.pnlSusti.Name = "pnlSusti"
Me.pnlSusti.Size = New System.Drawing.Size(33, 21)
Me.pnlSusti.TabIndex = 1
'
'lblExist
'
Me.lblExist.BackColor = System.Drawing.Color.Transparent
Me.lblExist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblExist.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblExist.Location = New System.Drawing.Point(6, 205)
Me.lblExist.Name = "lblExist"
Me.lblExist.Size = New System.Drawing.Size(368, 13)
Me.lblExist.TabIndex = 28
Me.lblExist.Text = "La existencia es menor a lo requerido... No se puede realizar los movimientos"
'
'plnExist
'
Me.plnExist.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.plnExist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.plnExist.Location = New System.Drawing.Point(9, 223)
Me.plnExist.Name = "plnExist"
Me.plnExist.Size = New System.Drawing.Size(757, 19)
Me.plnExist.TabIndex = 14
'
'Panel9
'
Me.Panel9.AutoSize = True
Me.Panel9.BackgroundImage = My.Resources.Resources.degradado2
Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.Panel9.Controls.Add(Me.Label11)
Me.Panel9.Controls.Add(Me.btnAceptar)
Me.Panel9.Location = New System.Drawing.Point(0, 1)
Me.Panel9.Name = "Panel9"
Me.Panel9.Size = New System.Drawing.Size(755, 47)
Me.Panel9.TabIndex = 13
'
'Label11
'
Me.Label11.BackColor = System.Drawing.Color.Transparent
Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
Me.Label11.Location = New System.Drawing.Point(7, 11)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(617, 28)
Me.Label11.TabIndex = 0
Me.Label11.Text = "Existencias de los insumos utilizados"
Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'btnAceptar
'
Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.btnAceptar.Image = My.Resources.Resources.si
Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
Me.btnAceptar.Location = New System.Drawing.Point(637, 12)
Me.btnAceptar.Name = "btnAceptar"
Me.btnAceptar.Size = New System.Drawing.Size(107, 22)
Me.btnAceptar.TabIndex = 20
Me.btnAceptar.Text = "Aceptar"
Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.btnAceptar.UseVisualStyleBackColor = True
'
'GroupBox3
'
Me.GroupBox3.Controls.Add(Me.dgvExistencias)
Me.GroupBox3.Location = New System.Drawing.Point(6, 78)
Me.GroupBox3.Name = "GroupBox3"
Me.GroupBox3.Size = New System.Drawing.Size(757, 94)
Me.GroupBox3.TabIndex = 5
Me.GroupBox3.TabStop = False
'
'dgvExistencias
'
Me.dgvExistencias.AllowUserToAddRows = False
Me.dgvExistencias.AllowUserToDeleteRows = False
Me.dgvExistencias.AllowUserToResizeColumns = False
Me.dgvExistencias.AllowUserToResizeRows = False
Me.dgvExistencias.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
Me.dgvExistencias.BorderStyle = System.Windows.Forms.BorderStyle.None
DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.dgvExistencias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
Me.dgvExistencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
Me.dgvExistencias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.cSustituto, Me.cPos})
DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
Me.dgvExistencias.DefaultCellStyle = DataGridViewCellStyle18
Me.dgvExistencias.Location = New System.Drawing.Point(2, 16)
Me.dgvExistencias.MultiSelect = False
Me.dgvExistencias.Name = "dgvExistencias"
Me.dgvExistencias.RowHeadersVisible = False
Me.dgvExistencias.RowHeadersWidth = 47
Me.dgvExistencias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
Me.dgvExistencias.Size = New System.Drawing.Size(753, 68)
Me.dgvExistencias.TabIndex = 5
'
'DataGridViewTextBoxColumn4
'
DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle19
Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
Me.DataGridViewTextBoxColumn4.ReadOnly = True
Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
'
'DataGridViewTextBoxColumn5
'
Me.DataGridViewTextBoxColumn5.FillWeight = 141.1765!
Me.DataGridViewTextBoxColumn5.HeaderText = "Descripción"
Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
Me.DataGridViewTextBoxColumn5.Width = 500
'
'DataGridViewTextBoxColumn6
'
Me.DataGridViewTextBoxColumn6.HeaderText = "Existencias"
Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
Me.DataGridViewTextBoxColumn6.Width = 75
'
'DataGridViewTextBoxColumn7
'
Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.DataGridViewTextBoxColumn7.HeaderText = "Requerido"
Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
'
'cSustituto
'
Me.cSustituto.HeaderText = "Mp Sustituta"
Me.cSustituto.Name = "cSustituto"
Me.cSustituto.Visible = False
'
'cPos
'
Me.cPos.HeaderText = "Posicion"
Me.cPos.Name = "cPos"
Me.cPos.Visible = False
'
'FrmAlm05
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(1139, 776)
Me.Controls.Add(Me.pnlExistencias)
Me.Controls.Add(Me.pnlMsg)
Me.Controls.Add(Me.pnlMenu)
Me.Controls.Add(Me.grbMovimientos)
Me.Controls.Add(Me.DgvEntradas)
Me.Controls.Add(Me.DgvSalidas)
Me.Name = "FrmAlm05"
Me.Text = "FrmAlm05"
Me.pnlMsg.ResumeLayout(False)
Me.pnlMsg.PerformLayout()
CType(Me.picMsg, System.ComponentModel.ISupportInitialize).EndInit()
Me.pnlMenu.ResumeLayout(False)
Me.pnlMenu.PerformLayout()
Me.tstMenu.ResumeLayout(False)
Me.tstMenu.PerformLayout()
Me.grbMovimientos.ResumeLayout(False)
Me.grbMovimientos.PerformLayout()
CType(Me.dgvComponente, System.ComponentModel.ISupportInitialize).EndInit()
Me.Panel2.ResumeLayout(False)
Me.Panel32.ResumeLayout(False)
Me.GroupBox1.ResumeLayout(False)
Me.pnlTransac.ResumeLayout(False)
CType(Me.DgvSalidas, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.DgvEntradas, System.ComponentModel.ISupportInitialize).EndInit()
Me.pnlExistencias.ResumeLayout(False)
Me.pnlExistencias.PerformLayout()
Me.Panel9.ResumeLayout(False)
Me.GroupBox3.ResumeLayout(False)
CType(Me.dgvExistencias, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub

End Class
