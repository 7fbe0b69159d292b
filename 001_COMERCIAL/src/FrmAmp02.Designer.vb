Partial Class FrmAmp02
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAmp02))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdF3Produccion = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtCProduccion = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvComponentes = New System.Windows.Forms.DataGridView()
        Me.codigoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMP = New System.Windows.Forms.DataGridView()
        Me.codigoMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMPS = New System.Windows.Forms.DataGridView()
        Me.codigoMPS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreMPS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.lblEdo = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstSustituir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.dgvMezclas = New System.Windows.Forms.DataGridView()
        Me.codigoM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlOrdenProd = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvExplosion = New System.Windows.Forms.DataGridView()
        Me.grdProceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdCodigo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdNombreP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdDisponible = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdReservado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdIdprodu01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdPadre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdCantidad_u = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdComp_mt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_unidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdRH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdSufijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdCimporte02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPRESERVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SALIDA_ACT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDADADMIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipoServ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLoteRes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvComponentes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMezclas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOrdenProd.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvExplosion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdF3Produccion
        '
        Me.cmdF3Produccion.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3Produccion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3Produccion.Location = New System.Drawing.Point(536, 11)
        Me.cmdF3Produccion.Name = "cmdF3Produccion"
        Me.cmdF3Produccion.Size = New System.Drawing.Size(68, 22)
        Me.cmdF3Produccion.TabIndex = 58
        Me.cmdF3Produccion.Text = "F3"
        Me.cmdF3Produccion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3Produccion.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(-1, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(480, 1)
        Me.Panel4.TabIndex = 92
        '
        'txtCProduccion
        '
        Me.txtCProduccion.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCProduccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCProduccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCProduccion.Location = New System.Drawing.Point(311, 11)
        Me.txtCProduccion.Name = "txtCProduccion"
        Me.txtCProduccion.Size = New System.Drawing.Size(222, 22)
        Me.txtCProduccion.TabIndex = 57
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(262, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 14)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Código:"
        '
        'dgvComponentes
        '
        Me.dgvComponentes.AllowUserToAddRows = False
        Me.dgvComponentes.AllowUserToDeleteRows = False
        Me.dgvComponentes.AllowUserToResizeColumns = False
        Me.dgvComponentes.AllowUserToResizeRows = False
        Me.dgvComponentes.BackgroundColor = System.Drawing.Color.White
        Me.dgvComponentes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComponentes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvComponentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComponentes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoC, Me.nombreC})
        Me.dgvComponentes.Location = New System.Drawing.Point(338, 39)
        Me.dgvComponentes.MultiSelect = False
        Me.dgvComponentes.Name = "dgvComponentes"
        Me.dgvComponentes.ReadOnly = True
        Me.dgvComponentes.RowHeadersVisible = False
        Me.dgvComponentes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvComponentes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComponentes.Size = New System.Drawing.Size(319, 86)
        Me.dgvComponentes.StandardTab = True
        Me.dgvComponentes.TabIndex = 2
        '
        'codigoC
        '
        Me.codigoC.DataPropertyName = "codigoC"
        Me.codigoC.HeaderText = "Código"
        Me.codigoC.Name = "codigoC"
        Me.codigoC.ReadOnly = True
        Me.codigoC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoC.Width = 75
        '
        'nombreC
        '
        Me.nombreC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreC.DataPropertyName = "nombreC"
        Me.nombreC.HeaderText = "Nombre"
        Me.nombreC.Name = "nombreC"
        Me.nombreC.ReadOnly = True
        Me.nombreC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvMP
        '
        Me.dgvMP.AllowUserToAddRows = False
        Me.dgvMP.AllowUserToDeleteRows = False
        Me.dgvMP.AllowUserToResizeColumns = False
        Me.dgvMP.AllowUserToResizeRows = False
        Me.dgvMP.BackgroundColor = System.Drawing.Color.White
        Me.dgvMP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvMP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoMP, Me.nombreMP})
        Me.dgvMP.Location = New System.Drawing.Point(8, 154)
        Me.dgvMP.MultiSelect = False
        Me.dgvMP.Name = "dgvMP"
        Me.dgvMP.ReadOnly = True
        Me.dgvMP.RowHeadersVisible = False
        Me.dgvMP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMP.Size = New System.Drawing.Size(323, 108)
        Me.dgvMP.StandardTab = True
        Me.dgvMP.TabIndex = 72
        '
        'codigoMP
        '
        Me.codigoMP.DataPropertyName = "codigoM"
        Me.codigoMP.HeaderText = "Código"
        Me.codigoMP.Name = "codigoMP"
        Me.codigoMP.ReadOnly = True
        Me.codigoMP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoMP.Width = 75
        '
        'nombreMP
        '
        Me.nombreMP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreMP.DataPropertyName = "nombreM"
        Me.nombreMP.HeaderText = "Nombre"
        Me.nombreMP.Name = "nombreMP"
        Me.nombreMP.ReadOnly = True
        Me.nombreMP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvMPS
        '
        Me.dgvMPS.AllowUserToAddRows = False
        Me.dgvMPS.AllowUserToDeleteRows = False
        Me.dgvMPS.AllowUserToResizeColumns = False
        Me.dgvMPS.AllowUserToResizeRows = False
        Me.dgvMPS.BackgroundColor = System.Drawing.Color.White
        Me.dgvMPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMPS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvMPS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMPS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoMPS, Me.nombreMPS})
        Me.dgvMPS.Location = New System.Drawing.Point(338, 154)
        Me.dgvMPS.MultiSelect = False
        Me.dgvMPS.Name = "dgvMPS"
        Me.dgvMPS.ReadOnly = True
        Me.dgvMPS.RowHeadersVisible = False
        Me.dgvMPS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMPS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMPS.Size = New System.Drawing.Size(320, 105)
        Me.dgvMPS.StandardTab = True
        Me.dgvMPS.TabIndex = 73
        '
        'codigoMPS
        '
        Me.codigoMPS.DataPropertyName = "codigoMPS"
        Me.codigoMPS.HeaderText = "Código"
        Me.codigoMPS.Name = "codigoMPS"
        Me.codigoMPS.ReadOnly = True
        Me.codigoMPS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoMPS.Width = 80
        '
        'nombreMPS
        '
        Me.nombreMPS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreMPS.DataPropertyName = "nombreMPS"
        Me.nombreMPS.HeaderText = "Nombre"
        Me.nombreMPS.Name = "nombreMPS"
        Me.nombreMPS.ReadOnly = True
        Me.nombreMPS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.lblEdo)
        Me.pnlMenu.Controls.Add(Me.lblEstado)
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(1, 1)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(605, 35)
        Me.pnlMenu.TabIndex = 15
        '
        'lblEdo
        '
        Me.lblEdo.AutoSize = True
        Me.lblEdo.BackColor = System.Drawing.Color.Transparent
        Me.lblEdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdo.ForeColor = System.Drawing.Color.Blue
        Me.lblEdo.Location = New System.Drawing.Point(394, 13)
        Me.lblEdo.MaximumSize = New System.Drawing.Size(100, 13)
        Me.lblEdo.Name = "lblEdo"
        Me.lblEdo.Size = New System.Drawing.Size(52, 13)
        Me.lblEdo.TabIndex = 18
        Me.lblEdo.Text = "Estado"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Red
        Me.lblEstado.Location = New System.Drawing.Point(449, 8)
        Me.lblEstado.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(62, 18)
        Me.lblEstado.TabIndex = 12
        Me.lblEstado.Text = "prueba"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstSustituir, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(220, 47)
        Me.tstMenu.TabIndex = 0
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstSustituir
        '
        Me.tstSustituir.AutoToolTip = False
        Me.tstSustituir.Image = My.Resources.Resources.aceptar
        Me.tstSustituir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSustituir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSustituir.Name = "tstSustituir"
        Me.tstSustituir.Size = New System.Drawing.Size(87, 44)
        Me.tstSustituir.Text = "Sustituir"
        Me.tstSustituir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSustituir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoToolTip = False
        Me.ToolStripButton1.Image = My.Resources.Resources.expExcel
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(74, 40)
        Me.ToolStripButton1.Text = "Exportar"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 47)
        '
        'tstSalir
        '
        Me.tstSalir.AutoToolTip = False
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(56, 44)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(2, 263)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(395, 21)
        Me.pnlMsg.TabIndex = 26
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(2, 2)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(20, 18)
        Me.picMensajes.TabIndex = 7
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(24, 3)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(15, 15)
        Me.lblMensajes.TabIndex = 9
        Me.lblMensajes.Text = "a"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerSupportsCancellation = True
        '
        'dgvMezclas
        '
        Me.dgvMezclas.AllowUserToAddRows = False
        Me.dgvMezclas.AllowUserToDeleteRows = False
        Me.dgvMezclas.AllowUserToResizeColumns = False
        Me.dgvMezclas.AllowUserToResizeRows = False
        Me.dgvMezclas.BackgroundColor = System.Drawing.Color.White
        Me.dgvMezclas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMezclas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvMezclas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMezclas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoM, Me.nombreM})
        Me.dgvMezclas.Location = New System.Drawing.Point(8, 364)
        Me.dgvMezclas.MultiSelect = False
        Me.dgvMezclas.Name = "dgvMezclas"
        Me.dgvMezclas.ReadOnly = True
        Me.dgvMezclas.RowHeadersVisible = False
        Me.dgvMezclas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMezclas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMezclas.Size = New System.Drawing.Size(612, 150)
        Me.dgvMezclas.StandardTab = True
        Me.dgvMezclas.TabIndex = 102
        '
        'codigoM
        '
        Me.codigoM.DataPropertyName = "codigoM"
        Me.codigoM.HeaderText = "Código"
        Me.codigoM.Name = "codigoM"
        Me.codigoM.ReadOnly = True
        Me.codigoM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoM.Width = 104
        '
        'nombreM
        '
        Me.nombreM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreM.DataPropertyName = "nombreM"
        Me.nombreM.HeaderText = "Nombre"
        Me.nombreM.Name = "nombreM"
        Me.nombreM.ReadOnly = True
        Me.nombreM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pnlOrdenProd
        '
        Me.pnlOrdenProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlOrdenProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOrdenProd.Controls.Add(Me.cmdF3Produccion)
        Me.pnlOrdenProd.Controls.Add(Me.Panel4)
        Me.pnlOrdenProd.Controls.Add(Me.txtCProduccion)
        Me.pnlOrdenProd.Controls.Add(Me.Label9)
        Me.pnlOrdenProd.Location = New System.Drawing.Point(121, 287)
        Me.pnlOrdenProd.Name = "pnlOrdenProd"
        Me.pnlOrdenProd.Size = New System.Drawing.Size(604, 71)
        Me.pnlOrdenProd.TabIndex = 104
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(9, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 14)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Orden de Producción"
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(129, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(199, 23)
        Me.Panel1.TabIndex = 115
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(15, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 15)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Componentes"
        '
        'Panel2
        '
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(2890, 282)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(168, 23)
        Me.Panel2.TabIndex = 116
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(9, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Materia Prima Sustituta"
        '
        'Panel3
        '
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(2890, 131)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(149, 23)
        Me.Panel3.TabIndex = 117
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(9, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Materia Prima"
        '
        'Panel5
        '
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Location = New System.Drawing.Point(2621, 371)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(244, 22)
        Me.Panel5.TabIndex = 118
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(9, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Mezcla"
        '
        'dgvExplosion
        '
        Me.dgvExplosion.AllowUserToAddRows = False
        Me.dgvExplosion.AllowUserToDeleteRows = False
        Me.dgvExplosion.AllowUserToResizeColumns = False
        Me.dgvExplosion.AllowUserToResizeRows = False
        Me.dgvExplosion.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvExplosion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgvExplosion.CausesValidation = False
        Me.dgvExplosion.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExplosion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvExplosion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExplosion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.grdProceso, Me.grdCodigo2, Me.grdNombreP, Me.grdUnidad, Me.grdCantidad, Me.GrdDisponible, Me.GrdReservado, Me.GrdSaldo, Me.GrdIdprodu01, Me.GrdPadre, Me.Grd_Codigo, Me.GrdCantidad_u, Me.GrdComp_mt, Me.Grd_unidad, Me.GrdRH, Me.GrdSufijo, Me.GrdProducto, Me.GrdCimporte02, Me.MPRESERVA, Me.SALIDA_ACT, Me.ident, Me.UNIDADADMIN, Me.cTipoServ, Me.cLoteRes})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvExplosion.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvExplosion.Location = New System.Drawing.Point(15, 399)
        Me.dgvExplosion.Name = "dgvExplosion"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExplosion.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvExplosion.RowHeadersVisible = False
        Me.dgvExplosion.RowHeadersWidth = 10
        Me.dgvExplosion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExplosion.ShowCellErrors = False
        Me.dgvExplosion.Size = New System.Drawing.Size(11059, 137)
        Me.dgvExplosion.StandardTab = True
        Me.dgvExplosion.TabIndex = 122
        Me.dgvExplosion.Visible = False
        '
        'grdProceso
        '
        Me.grdProceso.DataPropertyName = "PROCESO"
        Me.grdProceso.HeaderText = "Proc"
        Me.grdProceso.Name = "grdProceso"
        Me.grdProceso.ReadOnly = True
        Me.grdProceso.Width = 40
        '
        'grdCodigo2
        '
        Me.grdCodigo2.DataPropertyName = "CCODIGOP01"
        Me.grdCodigo2.HeaderText = "Código"
        Me.grdCodigo2.Name = "grdCodigo2"
        Me.grdCodigo2.ReadOnly = True
        Me.grdCodigo2.Width = 90
        '
        'grdNombreP
        '
        Me.grdNombreP.DataPropertyName = "CNOMBREP01"
        Me.grdNombreP.HeaderText = "Nombre"
        Me.grdNombreP.Name = "grdNombreP"
        Me.grdNombreP.ReadOnly = True
        Me.grdNombreP.Width = 350
        '
        'grdUnidad
        '
        Me.grdUnidad.DataPropertyName = "CDESPLIE01"
        Me.grdUnidad.HeaderText = "Unidad"
        Me.grdUnidad.Name = "grdUnidad"
        Me.grdUnidad.ReadOnly = True
        Me.grdUnidad.Width = 90
        '
        'grdCantidad
        '
        Me.grdCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N5"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.grdCantidad.DefaultCellStyle = DataGridViewCellStyle21
        Me.grdCantidad.HeaderText = "Requerido"
        Me.grdCantidad.Name = "grdCantidad"
        Me.grdCantidad.ReadOnly = True
        '
        'GrdDisponible
        '
        Me.GrdDisponible.DataPropertyName = "DISPONIBLE"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Format = "N5"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.GrdDisponible.DefaultCellStyle = DataGridViewCellStyle22
        Me.GrdDisponible.HeaderText = "Disponible"
        Me.GrdDisponible.Name = "GrdDisponible"
        Me.GrdDisponible.ReadOnly = True
        '
        'GrdReservado
        '
        Me.GrdReservado.DataPropertyName = "RESERVADO"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N5"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.GrdReservado.DefaultCellStyle = DataGridViewCellStyle23
        Me.GrdReservado.HeaderText = "Reservado"
        Me.GrdReservado.Name = "GrdReservado"
        '
        'GrdSaldo
        '
        Me.GrdSaldo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.GrdSaldo.DataPropertyName = "SALDO"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle26.Format = "N5"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.GrdSaldo.DefaultCellStyle = DataGridViewCellStyle26
        Me.GrdSaldo.HeaderText = "Saldo"
        Me.GrdSaldo.Name = "GrdSaldo"
        Me.GrdSaldo.ReadOnly = True
        '
        'GrdIdprodu01
        '
        Me.GrdIdprodu01.DataPropertyName = "IDPRODU01"
        Me.GrdIdprodu01.HeaderText = "Idprodu01"
        Me.GrdIdprodu01.Name = "GrdIdprodu01"
        Me.GrdIdprodu01.Visible = False
        '
        'GrdPadre
        '
        Me.GrdPadre.DataPropertyName = "PADRE"
        Me.GrdPadre.HeaderText = "Padre"
        Me.GrdPadre.Name = "GrdPadre"
        Me.GrdPadre.Visible = False
        '
        'Grd_Codigo
        '
        Me.Grd_Codigo.DataPropertyName = "CODIGO"
        Me.Grd_Codigo.HeaderText = "Codigo"
        Me.Grd_Codigo.Name = "Grd_Codigo"
        Me.Grd_Codigo.Visible = False
        '
        'GrdCantidad_u
        '
        Me.GrdCantidad_u.DataPropertyName = "CANTIDAD_U"
        Me.GrdCantidad_u.HeaderText = "Cantidad_u"
        Me.GrdCantidad_u.Name = "GrdCantidad_u"
        Me.GrdCantidad_u.Visible = False
        '
        'GrdComp_mt
        '
        Me.GrdComp_mt.DataPropertyName = "COMP_MT"
        Me.GrdComp_mt.HeaderText = "Comp_mt"
        Me.GrdComp_mt.Name = "GrdComp_mt"
        Me.GrdComp_mt.Visible = False
        '
        'Grd_unidad
        '
        Me.Grd_unidad.DataPropertyName = "UNIDAD"
        Me.Grd_unidad.HeaderText = "unidad"
        Me.Grd_unidad.Name = "Grd_unidad"
        Me.Grd_unidad.Visible = False
        '
        'GrdRH
        '
        Me.GrdRH.DataPropertyName = "RH"
        Me.GrdRH.HeaderText = "RH"
        Me.GrdRH.Name = "GrdRH"
        Me.GrdRH.Visible = False
        '
        'GrdSufijo
        '
        Me.GrdSufijo.DataPropertyName = "SUFIJO"
        Me.GrdSufijo.HeaderText = "Sufijo"
        Me.GrdSufijo.Name = "GrdSufijo"
        Me.GrdSufijo.Visible = False
        '
        'GrdProducto
        '
        Me.GrdProducto.DataPropertyName = "PRODUCTO"
        Me.GrdProducto.HeaderText = "Producto"
        Me.GrdProducto.Name = "GrdProducto"
        Me.GrdProducto.Visible = False
        '
        'GrdCimporte02
        '
        Me.GrdCimporte02.DataPropertyName = "Cimporte02"
        Me.GrdCimporte02.HeaderText = "Cimporte02"
        Me.GrdCimporte02.Name = "GrdCimporte02"
        Me.GrdCimporte02.Visible = False
        '
        'MPRESERVA
        '
        Me.MPRESERVA.DataPropertyName = "Cimporte02"
        DataGridViewCellStyle27.Format = "N0"
        DataGridViewCellStyle27.NullValue = "0"
        Me.MPRESERVA.DefaultCellStyle = DataGridViewCellStyle27
        Me.MPRESERVA.HeaderText = "MPRESERVA"
        Me.MPRESERVA.Name = "MPRESERVA"
        Me.MPRESERVA.Visible = False
        Me.MPRESERVA.Width = 90
        '
        'SALIDA_ACT
        '
        Me.SALIDA_ACT.DataPropertyName = "SALIDA_ACT"
        DataGridViewCellStyle28.Format = "N0"
        DataGridViewCellStyle28.NullValue = "0"
        Me.SALIDA_ACT.DefaultCellStyle = DataGridViewCellStyle28
        Me.SALIDA_ACT.HeaderText = "SALIDA_ACT"
        Me.SALIDA_ACT.Name = "SALIDA_ACT"
        Me.SALIDA_ACT.Visible = False
        '
        'ident
        '
        Me.ident.DataPropertyName = "IDENT"
        Me.ident.HeaderText = "Ident"
        Me.ident.Name = "ident"
        Me.ident.Visible = False
        '
        'UNIDADADMIN
        '
        Me.UNIDADADMIN.DataPropertyName = "UNIDADADMIN"
        Me.UNIDADADMIN.HeaderText = "UNIDADADMIN"
        Me.UNIDADADMIN.Name = "UNIDADADMIN"
        Me.UNIDADADMIN.Visible = False
        '
        'cTipoServ
        '
        Me.cTipoServ.DataPropertyName = "SERVICIO"
        Me.cTipoServ.HeaderText = "Tipo Serv"
        Me.cTipoServ.Name = "cTipoServ"
        Me.cTipoServ.Visible = False
        '
        'cLoteRes
        '
        Me.cLoteRes.HeaderText = "Lotes Resevados"
        Me.cLoteRes.Name = "cLoteRes"
        Me.cLoteRes.Visible = False
        '
        'FrmAmp02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1000, 590)
        Me.Controls.Add(Me.dgvExplosion)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvMPS)
        Me.Controls.Add(Me.dgvMP)
        Me.Controls.Add(Me.dgvMezclas)
        Me.Controls.Add(Me.dgvComponentes)
        Me.Controls.Add(Me.pnlOrdenProd)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.MinimizeBox = False
        Me.Name = "FrmAmp02"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sustitución de Materia Prima"
        CType(Me.dgvComponentes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMezclas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOrdenProd.ResumeLayout(False)
        Me.pnlOrdenProd.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvExplosion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
