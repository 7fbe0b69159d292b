Partial Class FrmVts07
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVts07))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbFactura = New System.Windows.Forms.ToolStripButton()
        Me.TsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbVer = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmbarques = New System.Windows.Forms.ToolStripButton()
        Me.tsbPedido = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.grb02 = New System.Windows.Forms.GroupBox()
        Me.cmbAgente = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.cmbMonedas = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.bdi = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dgvFacturasP = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Cfolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Dt1 = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtObserv = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnSig = New System.Windows.Forms.Button()
        Me.pnlGli = New System.Windows.Forms.Panel()
        Me.lblGli3 = New System.Windows.Forms.Label()
        Me.lblGli2 = New System.Windows.Forms.Label()
        Me.lblGli1 = New System.Windows.Forms.Label()
        Me.chkGli = New System.Windows.Forms.CheckBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblCont = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.txtSub = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtIdAg = New System.Windows.Forms.TextBox()
        Me.txtCodCli = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtrfc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtDir = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtCli = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtserie = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.lblSerie = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvDocumento = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Idmov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.almacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idemb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txt1 = New System.Windows.Forms.TextBox()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dgvFacturasP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.Dt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.pnlGli.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackgroundImage = My.Resources.Resources.BarraM
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(1, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1111, 73)
        Me.Panel1.TabIndex = 11
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFactura, Me.TsbGuardar, Me.ToolStripSeparator1, Me.tsbVer, Me.tsbEmbarques, Me.tsbPedido, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(1, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(1107, 71)
        Me.ToolStrip1.TabIndex = 222
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbFactura
        '
        Me.tsbFactura.Image = My.Resources.Resources.nuevo1
        Me.tsbFactura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbFactura.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFactura.Name = "tsbFactura"
        Me.tsbFactura.Size = New System.Drawing.Size(78, 68)
        Me.tsbFactura.Text = "Crear Factura"
        Me.tsbFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbFactura.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbFactura.ToolTipText = "Ver Facturas"
        '
        'TsbGuardar
        '
        Me.TsbGuardar.Enabled = False
        Me.TsbGuardar.Image = My.Resources.Resources.guardar1
        Me.TsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbGuardar.Name = "TsbGuardar"
        Me.TsbGuardar.Size = New System.Drawing.Size(73, 68)
        Me.TsbGuardar.Text = "Guardar"
        Me.TsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 71)
        '
        'tsbVer
        '
        Me.tsbVer.Image = My.Resources.Resources.Ver
        Me.tsbVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVer.Name = "tsbVer"
        Me.tsbVer.Size = New System.Drawing.Size(78, 68)
        Me.tsbVer.Text = "Ver Facturas"
        Me.tsbVer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEmbarques
        '
        Me.tsbEmbarques.Image = My.Resources.Resources.tranporte1
        Me.tsbEmbarques.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbEmbarques.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmbarques.Name = "tsbEmbarques"
        Me.tsbEmbarques.Size = New System.Drawing.Size(120, 68)
        Me.tsbEmbarques.Text = " Hoja Embarque"
        Me.tsbEmbarques.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbEmbarques.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbPedido
        '
        Me.tsbPedido.Image = My.Resources.Resources.insertar
        Me.tsbPedido.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbPedido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPedido.Name = "tsbPedido"
        Me.tsbPedido.Size = New System.Drawing.Size(65, 68)
        Me.tsbPedido.Text = "Pedido"
        Me.tsbPedido.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbPedido.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(61, 68)
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'grb02
        '
        Me.grb02.BackColor = System.Drawing.SystemColors.Control
        Me.grb02.Controls.Add(Me.cmbAgente)
        Me.grb02.Controls.Add(Me.Label17)
        Me.grb02.Controls.Add(Me.cmbTipo)
        Me.grb02.Controls.Add(Me.cmbMonedas)
        Me.grb02.Controls.Add(Me.Panel8)
        Me.grb02.Controls.Add(Me.Label14)
        Me.grb02.Controls.Add(Me.dgvFacturasP)
        Me.grb02.Controls.Add(Me.Label15)
        Me.grb02.Location = New System.Drawing.Point(1, 144)
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(1114, 314)
        Me.grb02.TabIndex = 12
        Me.grb02.TabStop = False
        '
        'cmbAgente
        '
        Me.cmbAgente.BackColor = System.Drawing.SystemColors.Control
        Me.cmbAgente.DisplayMember = "Cnombrea01"
        Me.cmbAgente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAgente.FormattingEnabled = True
        Me.cmbAgente.Location = New System.Drawing.Point(567, 112)
        Me.cmbAgente.Name = "cmbAgente"
        Me.cmbAgente.Size = New System.Drawing.Size(355, 21)
        Me.cmbAgente.TabIndex = 226
        Me.cmbAgente.ValueMember = "Ccodigoa01"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(498, 116)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 225
        Me.Label17.Text = "Agente"
        '
        'cmbTipo
        '
        Me.cmbTipo.BackColor = System.Drawing.SystemColors.Control
        Me.cmbTipo.DisplayMember = "Cnombrec01"
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Location = New System.Drawing.Point(567, 72)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(355, 21)
        Me.cmbTipo.TabIndex = 223
        Me.cmbTipo.ValueMember = "Cidconce01"
        '
        'cmbMonedas
        '
        Me.cmbMonedas.BackColor = System.Drawing.SystemColors.Control
        Me.cmbMonedas.DisplayMember = "Cnombrem01"
        Me.cmbMonedas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonedas.FormattingEnabled = True
        Me.cmbMonedas.Items.AddRange(New Object() {"Nada"})
        Me.cmbMonedas.Location = New System.Drawing.Point(74, 72)
        Me.cmbMonedas.Name = "cmbMonedas"
        Me.cmbMonedas.Size = New System.Drawing.Size(338, 21)
        Me.cmbMonedas.TabIndex = 222
        Me.cmbMonedas.ValueMember = "Cidmoneda"
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.bdi)
        Me.Panel8.Location = New System.Drawing.Point(316, 13)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(503, 29)
        Me.Panel8.TabIndex = 221
        '
        'bdi
        '
        Me.bdi.AutoSize = True
        Me.bdi.BackColor = System.Drawing.Color.Transparent
        Me.bdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bdi.ForeColor = System.Drawing.Color.SteelBlue
        Me.bdi.Location = New System.Drawing.Point(9, 8)
        Me.bdi.Name = "lblPestaña"
        Me.bdi.Size = New System.Drawing.Size(167, 13)
        Me.bdi.TabIndex = 0
        Me.bdi.Text = "Embarques Para Facturar"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(7, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Moneda"
        '
        'dgvFacturasP
        '
        Me.dgvFacturasP.AllowUserToAddRows = False
        Me.dgvFacturasP.AllowUserToDeleteRows = False
        Me.dgvFacturasP.AllowUserToResizeColumns = False
        Me.dgvFacturasP.AllowUserToResizeRows = False
        Me.dgvFacturasP.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvFacturasP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFacturasP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvFacturasP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFacturasP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column14, Me.Column16, Me.Column4, Me.Cfolio})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFacturasP.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvFacturasP.Location = New System.Drawing.Point(4, 109)
        Me.dgvFacturasP.Name = "dgvFacturasP"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFacturasP.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvFacturasP.RowHeadersVisible = False
        Me.dgvFacturasP.RowHeadersWidth = 51
        Me.dgvFacturasP.Size = New System.Drawing.Size(1109, 201)
        Me.dgvFacturasP.TabIndex = 48
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "pedido"
        Me.Column1.HeaderText = "Pedido"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 150
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "nombre"
        Me.Column14.HeaderText = "Transporte"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 500
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "elaboro"
        Me.Column16.HeaderText = "Elaboro"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 300
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column4.DataPropertyName = "estatus"
        Me.Column4.HeaderText = "Selec."
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Cfolio
        '
        Me.Cfolio.HeaderText = "Folio"
        Me.Cfolio.Name = "Cfolio"
        Me.Cfolio.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(537, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Tipo"
        '
        'BackgroundWorker1
        '
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Dt1)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtObserv)
        Me.Panel3.Controls.Add(Me.Panel16)
        Me.Panel3.Controls.Add(Me.Panel15)
        Me.Panel3.Controls.Add(Me.Panel14)
        Me.Panel3.Controls.Add(Me.Panel13)
        Me.Panel3.Controls.Add(Me.Panel12)
        Me.Panel3.Controls.Add(Me.Panel10)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.dgvDocumento)
        Me.Panel3.Controls.Add(Me.Panel18)
        Me.Panel3.Controls.Add(Me.Panel17)
        Me.Panel3.Location = New System.Drawing.Point(0, 145)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(969, 525)
        Me.Panel3.TabIndex = 43
        Me.Panel3.Visible = False
        '
        'Dt1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dt1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.Dt1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dt1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Dt1.Location = New System.Drawing.Point(35, 56)
        Me.Dt1.Name = "Dt1"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dt1.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.Dt1.Size = New System.Drawing.Size(845, 368)
        Me.Dt1.TabIndex = 524
        Me.Dt1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(334, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 205
        Me.Label9.Text = "Observaciones"
        '
        'txtObserv
        '
        Me.txtObserv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObserv.Location = New System.Drawing.Point(425, 79)
        Me.txtObserv.Multiline = True
        Me.txtObserv.Name = "txtObserv"
        Me.txtObserv.Size = New System.Drawing.Size(455, 19)
        Me.txtObserv.TabIndex = 0
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Location = New System.Drawing.Point(8, 474)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(956, 40)
        Me.Panel18.TabIndex = 458
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Location = New System.Drawing.Point(486, 2)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(479, 422)
        Me.Panel17.TabIndex = 451
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(4, 2)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(1, 39)
        Me.Panel16.TabIndex = 458
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Location = New System.Drawing.Point(565, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(1, 39)
        Me.Panel15.TabIndex = 457
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(491, 11)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(1, 314)
        Me.Panel14.TabIndex = 451
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Location = New System.Drawing.Point(672, 21)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1, 242)
        Me.Panel13.TabIndex = 453
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.btnAtras)
        Me.Panel12.Controls.Add(Me.Button2)
        Me.Panel12.Controls.Add(Me.btnSig)
        Me.Panel12.Controls.Add(Me.pnlGli)
        Me.Panel12.Controls.Add(Me.lblTotal)
        Me.Panel12.Controls.Add(Me.Label11)
        Me.Panel12.Controls.Add(Me.lblCont)
        Me.Panel12.Controls.Add(Me.Label8)
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.PictureBox4)
        Me.Panel12.Controls.Add(Me.PictureBox3)
        Me.Panel12.Controls.Add(Me.PictureBox1)
        Me.Panel12.Location = New System.Drawing.Point(5, 460)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(962, 54)
        Me.Panel12.TabIndex = 456
        '
        'btnAtras
        '
        Me.btnAtras.BackColor = System.Drawing.Color.Transparent
        Me.btnAtras.BackgroundImage = My.Resources.Resources.degradado2
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAtras.Image = CType(resources.GetObject("btnAtras.Image"), System.Drawing.Image)
        Me.btnAtras.Location = New System.Drawing.Point(405, 9)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(50, 47)
        Me.btnAtras.TabIndex = 63
        Me.btnAtras.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Image = My.Resources.Resources.salir
        Me.Button2.Location = New System.Drawing.Point(884, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 47)
        Me.Button2.TabIndex = 462
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnSig
        '
        Me.btnSig.BackColor = System.Drawing.Color.Transparent
        Me.btnSig.BackgroundImage = My.Resources.Resources.degradado2
        Me.btnSig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSig.Image = CType(resources.GetObject("btnSig.Image"), System.Drawing.Image)
        Me.btnSig.Location = New System.Drawing.Point(449, 3)
        Me.btnSig.Name = "btnSig"
        Me.btnSig.Size = New System.Drawing.Size(50, 47)
        Me.btnSig.TabIndex = 64
        Me.btnSig.UseVisualStyleBackColor = False
        '
        'pnlGli
        '
        Me.pnlGli.BackColor = System.Drawing.Color.Transparent
        Me.pnlGli.Controls.Add(Me.lblGli3)
        Me.pnlGli.Controls.Add(Me.lblGli2)
        Me.pnlGli.Controls.Add(Me.lblGli1)
        Me.pnlGli.Controls.Add(Me.chkGli)
        Me.pnlGli.Location = New System.Drawing.Point(140, 21)
        Me.pnlGli.Name = "pnlGli"
        Me.pnlGli.Size = New System.Drawing.Size(237, 21)
        Me.pnlGli.TabIndex = 479
        Me.pnlGli.Visible = False
        '
        'lblGli3
        '
        Me.lblGli3.AutoSize = True
        Me.lblGli3.Location = New System.Drawing.Point(276, 5)
        Me.lblGli3.Name = "lblGli3"
        Me.lblGli3.Size = New System.Drawing.Size(79, 13)
        Me.lblGli3.TabIndex = 3
        Me.lblGli3.Text = "VENDEDOR 3BX"
        '
        'lblGli2
        '
        Me.lblGli2.AutoSize = True
        Me.lblGli2.Location = New System.Drawing.Point(39, 9)
        Me.lblGli2.Name = "lblGli2"
        Me.lblGli2.Size = New System.Drawing.Size(110, 13)
        Me.lblGli2.TabIndex = 530
        Me.lblGli2.Text = "REF. IVA 2673/14/PT "
        '
        'lblGli1
        '
        Me.lblGli1.AutoSize = True
        Me.lblGli1.Location = New System.Drawing.Point(167, 3)
        Me.lblGli1.Name = "lblGli1"
        Me.lblGli1.Size = New System.Drawing.Size(95, 13)
        Me.lblGli1.TabIndex = 1
        Me.lblGli1.Text = "D. FINAL 2000 "
        '
        'chkGli
        '
        Me.chkGli.AutoSize = True
        Me.chkGli.Location = New System.Drawing.Point(14, 8)
        Me.chkGli.Name = "chkGli"
        Me.chkGli.Size = New System.Drawing.Size(36, 17)
        Me.chkGli.TabIndex = 0
        Me.chkGli.Text = "GLi"
        Me.chkGli.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Tomato
        Me.lblTotal.Location = New System.Drawing.Point(634, 8)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(38, 17)
        Me.lblTotal.TabIndex = 434
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Tomato
        Me.Label11.Location = New System.Drawing.Point(772, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 17)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "de"
        '
        'lblCont
        '
        Me.lblCont.AutoSize = True
        Me.lblCont.BackColor = System.Drawing.Color.Transparent
        Me.lblCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCont.ForeColor = System.Drawing.Color.Tomato
        Me.lblCont.Location = New System.Drawing.Point(678, 8)
        Me.lblCont.Name = "lblCont"
        Me.lblCont.Size = New System.Drawing.Size(0, 17)
        Me.lblCont.TabIndex = 446
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Tomato
        Me.Label8.Location = New System.Drawing.Point(548, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 17)
        Me.Label8.TabIndex = 444
        Me.Label8.Text = "Factura"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(854, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 440
        Me.Label7.Text = "Siguiente"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(407, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 436
        Me.Label6.Text = "atras"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(892, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Salir"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox4.Image = My.Resources.Resources.salir
        Me.PictureBox4.Location = New System.Drawing.Point(779, 5)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(77, 34)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 2
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(493, 5)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 31)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(145, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 34)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 433
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.txtTotal)
        Me.Panel10.Controls.Add(Me.txtIva)
        Me.Panel10.Controls.Add(Me.txtSub)
        Me.Panel10.Controls.Add(Me.Label13)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Location = New System.Drawing.Point(506, 328)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(442, 125)
        Me.Panel10.TabIndex = 457
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotal.Location = New System.Drawing.Point(321, 43)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(112, 22)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIva
        '
        Me.txtIva.BackColor = System.Drawing.SystemColors.Control
        Me.txtIva.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIva.Location = New System.Drawing.Point(189, 26)
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(105, 22)
        Me.txtIva.TabIndex = 1
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSub
        '
        Me.txtSub.BackColor = System.Drawing.SystemColors.Control
        Me.txtSub.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSub.Location = New System.Drawing.Point(38, 5)
        Me.txtSub.Name = "txtSub"
        Me.txtSub.Size = New System.Drawing.Size(257, 22)
        Me.txtSub.TabIndex = 0
        Me.txtSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(336, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Total"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(155, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Iva"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Sub-Total"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtIdAg)
        Me.Panel4.Controls.Add(Me.txtCodCli)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.txtrfc)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.txtDir)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.txtCli)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(951, 110)
        Me.Panel4.TabIndex = 420
        '
        'txtIdAg
        '
        Me.txtIdAg.Location = New System.Drawing.Point(607, 72)
        Me.txtIdAg.Name = "txtIdAg"
        Me.txtIdAg.Size = New System.Drawing.Size(207, 20)
        Me.txtIdAg.TabIndex = 274
        Me.txtIdAg.Visible = False
        '
        'txtCodCli
        '
        Me.txtCodCli.Location = New System.Drawing.Point(25, 21)
        Me.txtCodCli.Name = "txtCodCli"
        Me.txtCodCli.Size = New System.Drawing.Size(112, 20)
        Me.txtCodCli.TabIndex = 266
        Me.txtCodCli.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Location = New System.Drawing.Point(422, 52)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(248, 1)
        Me.Panel7.TabIndex = 0
        '
        'txtrfc
        '
        Me.txtrfc.BackColor = System.Drawing.SystemColors.Control
        Me.txtrfc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtrfc.Location = New System.Drawing.Point(544, 52)
        Me.txtrfc.Name = "txtrfc"
        Me.txtrfc.Size = New System.Drawing.Size(126, 20)
        Me.txtrfc.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "RFC"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(25, 51)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(394, 22)
        Me.Panel6.TabIndex = 2
        '
        'txtDir
        '
        Me.txtDir.BackColor = System.Drawing.SystemColors.Control
        Me.txtDir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDir.Location = New System.Drawing.Point(186, 52)
        Me.txtDir.Name = "txtDir"
        Me.txtDir.Size = New System.Drawing.Size(231, 20)
        Me.txtDir.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dirección"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Location = New System.Drawing.Point(186, 21)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(603, 1)
        Me.Panel9.TabIndex = 3
        '
        'txtCli
        '
        Me.txtCli.BackColor = System.Drawing.SystemColors.Control
        Me.txtCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCli.Location = New System.Drawing.Point(186, 24)
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(359, 19)
        Me.txtCli.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.txtserie)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.lblFolio)
        Me.Panel5.Controls.Add(Me.lblSerie)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Location = New System.Drawing.Point(789, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(156, 41)
        Me.Panel5.TabIndex = 4
        '
        'txtserie
        '
        Me.txtserie.BackColor = System.Drawing.SystemColors.Control
        Me.txtserie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtserie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtserie.ForeColor = System.Drawing.Color.Red
        Me.txtserie.Location = New System.Drawing.Point(89, 22)
        Me.txtserie.Name = "txtserie"
        Me.txtserie.Size = New System.Drawing.Size(60, 11)
        Me.txtserie.TabIndex = 278
        Me.txtserie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(59, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 15)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Serie"
        '
        'lblFolio
        '
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.ForeColor = System.Drawing.Color.Red
        Me.lblFolio.Location = New System.Drawing.Point(88, 4)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(64, 10)
        Me.lblFolio.TabIndex = 2
        Me.lblFolio.Text = "?"
        Me.lblFolio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSerie
        '
        Me.lblSerie.AutoSize = True
        Me.lblSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerie.ForeColor = System.Drawing.Color.Red
        Me.lblSerie.Location = New System.Drawing.Point(7, 12)
        Me.lblSerie.Name = "lblSerie"
        Me.lblSerie.Size = New System.Drawing.Size(0, 17)
        Me.lblSerie.TabIndex = 1
        Me.lblSerie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(45, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Folio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(172, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        '
        'dgvDocumento
        '
        Me.dgvDocumento.AllowUserToAddRows = False
        Me.dgvDocumento.AllowUserToDeleteRows = False
        Me.dgvDocumento.AllowUserToResizeColumns = False
        Me.dgvDocumento.AllowUserToResizeRows = False
        Me.dgvDocumento.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvDocumento.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Single
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDocumento.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDocumento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.codigo, Me.descrip, Me.cant, Me.precio, Me.importe, Me.Idmov, Me.Column6, Me.almacen, Me.folio, Me.idemb})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDocumento.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDocumento.Location = New System.Drawing.Point(14, 144)
        Me.dgvDocumento.Name = "dgvDocumento"
        Me.dgvDocumento.ReadOnly = True
        Me.dgvDocumento.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDocumento.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDocumento.RowHeadersVisible = False
        Me.dgvDocumento.RowHeadersWidth = 51
        Me.dgvDocumento.Size = New System.Drawing.Size(944, 317)
        Me.dgvDocumento.TabIndex = 456
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cfolio"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Part."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 45
        '
        'codigo
        '
        Me.codigo.DataPropertyName = "Crazonso01"
        Me.codigo.HeaderText = "Código"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigo.Width = 145
        '
        'descrip
        '
        Me.descrip.DataPropertyName = "Ciddocum01"
        Me.descrip.HeaderText = "Descripción"
        Me.descrip.Name = "descrip"
        Me.descrip.ReadOnly = True
        Me.descrip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descrip.Width = 350
        '
        'cant
        '
        Me.cant.DataPropertyName = "Ctextoex01"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cant.DefaultCellStyle = DataGridViewCellStyle4
        Me.cant.HeaderText = "Cantidad"
        Me.cant.Name = "cant"
        Me.cant.ReadOnly = True
        Me.cant.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cant.Width = 83
        '
        'precio
        '
        Me.precio.DataPropertyName = "Cidclien01"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.precio.DefaultCellStyle = DataGridViewCellStyle5
        Me.precio.HeaderText = "P. Unitario"
        Me.precio.Name = "precio"
        Me.precio.ReadOnly = True
        Me.precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.precio.Width = 78
        '
        'importe
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.importe.DefaultCellStyle = DataGridViewCellStyle6
        Me.importe.HeaderText = "Total"
        Me.importe.Name = "importe"
        Me.importe.ReadOnly = True
        Me.importe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.importe.Width = 74
        '
        'Idmov
        '
        Me.Idmov.HeaderText = "Idmov"
        Me.Idmov.Name = "idmov"
        Me.Idmov.ReadOnly = True
        Me.Idmov.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Idmov.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "idProd"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Visible = False
        '
        'almacen
        '
        Me.almacen.HeaderText = "IdAlm"
        Me.almacen.Name = "almacen"
        Me.almacen.ReadOnly = True
        Me.almacen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.almacen.Visible = False
        '
        'folio
        '
        Me.folio.HeaderText = "PedCli"
        Me.folio.Name = "folio"
        Me.folio.ReadOnly = True
        Me.folio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.folio.Visible = False
        '
        'idemb
        '
        Me.idemb.HeaderText = "idemb"
        Me.idemb.Name = "idemb"
        Me.idemb.ReadOnly = True
        Me.idemb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idemb.Visible = False
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.PictureBox2)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 541)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(1113, 31)
        Me.pnlMsg.TabIndex = 16
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Image = My.Resources.Resources.loading
        Me.PictureBox2.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(26, 6)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(16, 16)
        Me.LblInfo.TabIndex = 489
        Me.LblInfo.Text = "asde"
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.txt1)
        Me.Panel11.Location = New System.Drawing.Point(101, 91)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(907, 29)
        Me.Panel11.TabIndex = 28
        Me.Panel11.Visible = False
        '
        'txt1
        '
        Me.txt1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt1.Location = New System.Drawing.Point(480, 4)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(404, 20)
        Me.txt1.TabIndex = 0
        Me.txt1.Visible = False
        '
        'BackgroundWorker2
        '
        '
        'FrmVts07
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1114, 672)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grb02)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVts07"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmVts07"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grb02.ResumeLayout(False)
        Me.grb02.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dgvFacturasP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.Dt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.pnlGli.ResumeLayout(False)
        Me.pnlGli.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
