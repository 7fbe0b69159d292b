Partial Class FrmCos13
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle138 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle139 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle140 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle141 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle142 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle143 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle144 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle145 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle146 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle147 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle148 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle149 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle150 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle151 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle152 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle153 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle154 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbExisten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.grbMovimientos = New System.Windows.Forms.GroupBox()
        Me.rdbVariable = New System.Windows.Forms.RadioButton()
        Me.rdbFijo = New System.Windows.Forms.RadioButton()
        Me.dgvExportar = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMonto1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCtaAbono = New System.Windows.Forms.TextBox()
        Me.dgvMontos = New System.Windows.Forms.DataGridView()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudAnio = New System.Windows.Forms.NumericUpDown()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpfechaMov = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDescrip = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCtaCargo = New System.Windows.Forms.TextBox()
        Me.btnComponente = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlExporta = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtHoja = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAnio = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdbAmbos = New System.Windows.Forms.RadioButton()
        Me.rdbPresupuestado = New System.Windows.Forms.RadioButton()
        Me.rdbReal = New System.Windows.Forms.RadioButton()
        Me.txtMes = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCodDup = New System.Windows.Forms.TextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnAcetDupEst = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelDup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSelec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CctaAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMonto2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.cTipoG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.grbMovimientos.SuspendLayout()
        CType(Me.dgvExportar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMontos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExporta.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.picMsg)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 640)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(953, 28)
        Me.pnlMsg.TabIndex = 1
        '
        'picMsg
        '
        Me.picMsg.BackColor = System.Drawing.Color.Transparent
        Me.picMsg.Image = Global.COMERCIAL.My.Resources.Resources.Info
        Me.picMsg.Location = New System.Drawing.Point(6, 5)
        Me.picMsg.Name = "picMsg"
        Me.picMsg.Size = New System.Drawing.Size(18, 18)
        Me.picMsg.TabIndex = 3
        Me.picMsg.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LblInfo.Location = New System.Drawing.Point(28, 8)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(14, 16)
        Me.LblInfo.TabIndex = 0
        Me.LblInfo.Text = "a"
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(953, 34)
        Me.pnlMenu.TabIndex = 5
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tstMenu.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraM
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(15, 15)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbGuardar, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.tsbExisten, Me.ToolStripButton8})
        Me.tstMenu.Location = New System.Drawing.Point(0, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tstMenu.Size = New System.Drawing.Size(767, 28)
        Me.tstMenu.TabIndex = 10
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = Global.COMERCIAL.My.Resources.Resources.nuevo1
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(65, 25)
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = Global.COMERCIAL.My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(73, 25)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.COMERCIAL.My.Resources.Resources.eliminar2
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(83, 25)
        Me.ToolStripButton2.Text = "Eliminar"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.COMERCIAL.My.Resources.Resources.ImportarExc
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(85, 25)
        Me.ToolStripButton1.Text = "Importar"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbExisten
        '
        Me.tsbExisten.Image = Global.COMERCIAL.My.Resources.Resources.ExportarExc
        Me.tsbExisten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbExisten.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExisten.Name = "tsbExisten"
        Me.tsbExisten.Size = New System.Drawing.Size(83, 25)
        Me.tsbExisten.Text = "Exportar"
        Me.tsbExisten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbExisten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = Global.COMERCIAL.My.Resources.Resources.salir
        Me.ToolStripButton8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(66, 25)
        Me.ToolStripButton8.Text = "  Salir "
        Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'grbMovimientos
        '
        Me.grbMovimientos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.grbMovimientos.Controls.Add(Me.Label14)
        Me.grbMovimientos.Controls.Add(Me.rdbVariable)
        Me.grbMovimientos.Controls.Add(Me.rdbFijo)
        Me.grbMovimientos.Controls.Add(Me.dgvExportar)
        Me.grbMovimientos.Controls.Add(Me.Label7)
        Me.grbMovimientos.Controls.Add(Me.txtMonto1)
        Me.grbMovimientos.Controls.Add(Me.Panel1)
        Me.grbMovimientos.Controls.Add(Me.Label2)
        Me.grbMovimientos.Controls.Add(Me.txtCtaAbono)
        Me.grbMovimientos.Controls.Add(Me.dgvMontos)
        Me.grbMovimientos.Controls.Add(Me.Panel32)
        Me.grbMovimientos.Controls.Add(Me.Label1)
        Me.grbMovimientos.Controls.Add(Me.txtMonto)
        Me.grbMovimientos.Controls.Add(Me.Label13)
        Me.grbMovimientos.Controls.Add(Me.dtpfechaMov)
        Me.grbMovimientos.Controls.Add(Me.Label8)
        Me.grbMovimientos.Controls.Add(Me.Label5)
        Me.grbMovimientos.Controls.Add(Me.TxtDescrip)
        Me.grbMovimientos.Controls.Add(Me.Label3)
        Me.grbMovimientos.Controls.Add(Me.txtCtaCargo)
        Me.grbMovimientos.Controls.Add(Me.btnComponente)
        Me.grbMovimientos.Controls.Add(Me.Label12)
        Me.grbMovimientos.Controls.Add(Me.txtCodigo)
        Me.grbMovimientos.Location = New System.Drawing.Point(0, 36)
        Me.grbMovimientos.Name = "grbMovimientos"
        Me.grbMovimientos.Size = New System.Drawing.Size(953, 600)
        Me.grbMovimientos.TabIndex = 0
        Me.grbMovimientos.TabStop = False
        Me.grbMovimientos.Text = " "
        '
        'rdbVariable
        '
        Me.rdbVariable.AutoSize = True
        Me.rdbVariable.Location = New System.Drawing.Point(190, 51)
        Me.rdbVariable.Name = "rdbVariable"
        Me.rdbVariable.Size = New System.Drawing.Size(61, 17)
        Me.rdbVariable.TabIndex = 23
        Me.rdbVariable.Text = "Variable"
        Me.rdbVariable.UseVisualStyleBackColor = True
        '
        'rdbFijo
        '
        Me.rdbFijo.AutoSize = True
        Me.rdbFijo.Checked = True
        Me.rdbFijo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFijo.Location = New System.Drawing.Point(122, 50)
        Me.rdbFijo.Name = "rdbFijo"
        Me.rdbFijo.Size = New System.Drawing.Size(46, 20)
        Me.rdbFijo.TabIndex = 22
        Me.rdbFijo.TabStop = True
        Me.rdbFijo.Text = "Fijo"
        Me.rdbFijo.UseVisualStyleBackColor = True
        '
        'dgvExportar
        '
        Me.dgvExportar.AllowUserToAddRows = False
        Me.dgvExportar.AllowUserToDeleteRows = False
        Me.dgvExportar.AllowUserToResizeColumns = False
        Me.dgvExportar.AllowUserToResizeRows = False
        Me.dgvExportar.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvExportar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle138.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle138.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle138.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle138.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle138.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle138.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExportar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle138
        Me.dgvExportar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExportar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.cTipoG})
        DataGridViewCellStyle139.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle139.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle139.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle139.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle139.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle139.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvExportar.DefaultCellStyle = DataGridViewCellStyle139
        Me.dgvExportar.Location = New System.Drawing.Point(5, 145)
        Me.dgvExportar.MultiSelect = False
        Me.dgvExportar.Name = "dgvExportar"
        Me.dgvExportar.RowHeadersVisible = False
        Me.dgvExportar.RowHeadersWidth = 50
        Me.dgvExportar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExportar.Size = New System.Drawing.Size(941, 445)
        Me.dgvExportar.TabIndex = 21
        Me.dgvExportar.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(230, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 18)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Monto presupuestado"
        '
        'txtMonto1
        '
        Me.txtMonto1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMonto1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMonto1.Location = New System.Drawing.Point(360, 80)
        Me.txtMonto1.Name = "txtMonto1"
        Me.txtMonto1.Size = New System.Drawing.Size(121, 21)
        Me.txtMonto1.TabIndex = 18
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(940, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 1)
        Me.Panel1.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(410, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Cuenta abono"
        '
        'txtCtaAbono
        '
        Me.txtCtaAbono.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCtaAbono.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCtaAbono.Location = New System.Drawing.Point(480, 50)
        Me.txtCtaAbono.Name = "txtCtaAbono"
        Me.txtCtaAbono.Size = New System.Drawing.Size(143, 21)
        Me.txtCtaAbono.TabIndex = 25
        '
        'dgvMontos
        '
        Me.dgvMontos.AllowUserToAddRows = False
        Me.dgvMontos.AllowUserToDeleteRows = False
        Me.dgvMontos.AllowUserToResizeColumns = False
        Me.dgvMontos.AllowUserToResizeRows = False
        Me.dgvMontos.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvMontos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle140.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle140.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle140.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle140.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle140.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle140.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle140.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMontos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle140
        Me.dgvMontos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMontos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn31, Me.cSelec, Me.cCodigo, Me.CctaAbono, Me.cEstado, Me.cMonto2, Me.cDiferencia, Me.cTipo})
        DataGridViewCellStyle141.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle141.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle141.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle141.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle141.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle141.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMontos.DefaultCellStyle = DataGridViewCellStyle141
        Me.dgvMontos.Location = New System.Drawing.Point(5, 145)
        Me.dgvMontos.MultiSelect = False
        Me.dgvMontos.Name = "dgvMontos"
        Me.dgvMontos.RowHeadersVisible = False
        Me.dgvMontos.RowHeadersWidth = 50
        Me.dgvMontos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMontos.Size = New System.Drawing.Size(941, 445)
        Me.dgvMontos.TabIndex = 20
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel32.Controls.Add(Me.Label4)
        Me.Panel32.Controls.Add(Me.nudAnio)
        Me.Panel32.Controls.Add(Me.cmbMes)
        Me.Panel32.Controls.Add(Me.Label6)
        Me.Panel32.Location = New System.Drawing.Point(0, 110)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(941, 29)
        Me.Panel32.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(748, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 14)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Año"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudAnio
        '
        Me.nudAnio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.nudAnio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAnio.Location = New System.Drawing.Point(783, 3)
        Me.nudAnio.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudAnio.Name = "nudAnio"
        Me.nudAnio.ReadOnly = True
        Me.nudAnio.Size = New System.Drawing.Size(152, 24)
        Me.nudAnio.TabIndex = 7
        Me.nudAnio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbMes
        '
        Me.cmbMes.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbMes.DisplayMember = "Nombre"
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.ItemHeight = 13
        Me.cmbMes.Location = New System.Drawing.Point(72, 5)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(671, 21)
        Me.cmbMes.TabIndex = 6
        Me.cmbMes.ValueMember = "id_pross"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(4, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(217, 14)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Asignación de montos mensual"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Monto real"
        '
        'txtMonto
        '
        Me.txtMonto.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMonto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMonto.Location = New System.Drawing.Point(80, 80)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(138, 21)
        Me.txtMonto.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(490, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(450, 19)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "No aplica para productos con criterio de control (Lotes, Pedimentos, Series y Car" &
    "acterísticas)"
        '
        'dtpfechaMov
        '
        Me.dtpfechaMov.Enabled = False
        Me.dtpfechaMov.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfechaMov.Location = New System.Drawing.Point(306, 50)
        Me.dtpfechaMov.Name = "dtpfechaMov"
        Me.dtpfechaMov.Size = New System.Drawing.Size(96, 20)
        Me.dtpfechaMov.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(268, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Fecha"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(300, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Descripción"
        '
        'TxtDescrip
        '
        Me.TxtDescrip.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtDescrip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDescrip.Location = New System.Drawing.Point(370, 18)
        Me.TxtDescrip.Name = "TxtDescrip"
        Me.TxtDescrip.Size = New System.Drawing.Size(300, 21)
        Me.TxtDescrip.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(630, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Cuenta cargo"
        '
        'txtCtaCargo
        '
        Me.txtCtaCargo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCtaCargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCtaCargo.Location = New System.Drawing.Point(725, 50)
        Me.txtCtaCargo.Name = "txtCtaCargo"
        Me.txtCtaCargo.Size = New System.Drawing.Size(147, 21)
        Me.txtCtaCargo.TabIndex = 24
        '
        'btnComponente
        '
        Me.btnComponente.Image = Global.COMERCIAL.My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnComponente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnComponente.Location = New System.Drawing.Point(264, 17)
        Me.btnComponente.Name = "btnComponente"
        Me.btnComponente.Size = New System.Drawing.Size(28, 23)
        Me.btnComponente.TabIndex = 12
        Me.btnComponente.Text = "F3"
        Me.btnComponente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnComponente.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(7, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "Código"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(58, 18)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(200, 21)
        Me.txtCodigo.TabIndex = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle142.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle142
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 93
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.FillWeight = 141.1765!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 135
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cuenta Contable"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 129
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle143.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle143
        Me.DataGridViewTextBoxColumn4.HeaderText = "Monto"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle144.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle144
        Me.DataGridViewTextBoxColumn5.HeaderText = "Monto"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle145.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle145
        Me.DataGridViewTextBoxColumn6.HeaderText = "Monto presupuestado"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle146.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle146
        Me.DataGridViewTextBoxColumn7.HeaderText = "Diferencia"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'pnlExporta
        '
        Me.pnlExporta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlExporta.Controls.Add(Me.Panel21)
        Me.pnlExporta.Controls.Add(Me.Panel20)
        Me.pnlExporta.Location = New System.Drawing.Point(28, 103)
        Me.pnlExporta.Name = "pnlExporta"
        Me.pnlExporta.Size = New System.Drawing.Size(897, 359)
        Me.pnlExporta.TabIndex = 67
        Me.pnlExporta.Visible = False
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Controls.Add(Me.Label11)
        Me.Panel21.Controls.Add(Me.txtHoja)
        Me.Panel21.Controls.Add(Me.Label10)
        Me.Panel21.Controls.Add(Me.txtAnio)
        Me.Panel21.Controls.Add(Me.Label9)
        Me.Panel21.Controls.Add(Me.rdbAmbos)
        Me.Panel21.Controls.Add(Me.rdbPresupuestado)
        Me.Panel21.Controls.Add(Me.rdbReal)
        Me.Panel21.Controls.Add(Me.txtMes)
        Me.Panel21.Controls.Add(Me.Label25)
        Me.Panel21.Controls.Add(Me.txtCodDup)
        Me.Panel21.Location = New System.Drawing.Point(140, 40)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(618, 244)
        Me.Panel21.TabIndex = 62
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(313, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "Nombre hoja"
        Me.Label11.Visible = False
        '
        'txtHoja
        '
        Me.txtHoja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHoja.Location = New System.Drawing.Point(389, 200)
        Me.txtHoja.Name = "txtHoja"
        Me.txtHoja.Size = New System.Drawing.Size(204, 23)
        Me.txtHoja.TabIndex = 47
        Me.txtHoja.Text = "Hoja1"
        Me.txtHoja.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(219, 177)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Año a importar"
        '
        'txtAnio
        '
        Me.txtAnio.Enabled = False
        Me.txtAnio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnio.Location = New System.Drawing.Point(316, 173)
        Me.txtAnio.Name = "txtAnio"
        Me.txtAnio.Size = New System.Drawing.Size(277, 23)
        Me.txtAnio.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(189, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(239, 19)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Es la información correcta"
        '
        'rdbAmbos
        '
        Me.rdbAmbos.AutoSize = True
        Me.rdbAmbos.Location = New System.Drawing.Point(384, 144)
        Me.rdbAmbos.Name = "rdbAmbos"
        Me.rdbAmbos.Size = New System.Drawing.Size(57, 17)
        Me.rdbAmbos.TabIndex = 7
        Me.rdbAmbos.TabStop = True
        Me.rdbAmbos.Text = "Ambos"
        Me.rdbAmbos.UseVisualStyleBackColor = True
        '
        'rdbPresupuestado
        '
        Me.rdbPresupuestado.AutoSize = True
        Me.rdbPresupuestado.Location = New System.Drawing.Point(186, 120)
        Me.rdbPresupuestado.Name = "rdbPresupuestado"
        Me.rdbPresupuestado.Size = New System.Drawing.Size(134, 17)
        Me.rdbPresupuestado.TabIndex = 6
        Me.rdbPresupuestado.TabStop = True
        Me.rdbPresupuestado.Text = "Monto presupuestado"
        Me.rdbPresupuestado.UseVisualStyleBackColor = True
        '
        'rdbReal
        '
        Me.rdbReal.AutoSize = True
        Me.rdbReal.Checked = True
        Me.rdbReal.Location = New System.Drawing.Point(114, 96)
        Me.rdbReal.Name = "rdbReal"
        Me.rdbReal.Size = New System.Drawing.Size(80, 17)
        Me.rdbReal.TabIndex = 4
        Me.rdbReal.TabStop = True
        Me.rdbReal.Text = "Monto real"
        Me.rdbReal.UseVisualStyleBackColor = True
        '
        'txtMes
        '
        Me.txtMes.Enabled = False
        Me.txtMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMes.Location = New System.Drawing.Point(325, 62)
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(268, 23)
        Me.txtMes.TabIndex = 4
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(219, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 13)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "Mes a importar"
        '
        'txtCodDup
        '
        Me.txtCodDup.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodDup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodDup.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodDup.Location = New System.Drawing.Point(221, 36)
        Me.txtCodDup.Name = "txtCodDup"
        Me.txtCodDup.Size = New System.Drawing.Size(383, 23)
        Me.txtCodDup.TabIndex = 0
        '
        'Panel20
        '
        Me.Panel20.AutoSize = True
        Me.Panel20.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel20.Controls.Add(Me.ToolStrip3)
        Me.Panel20.Location = New System.Drawing.Point(0, 5)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(888, 31)
        Me.Panel20.TabIndex = 59
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAcetDupEst, Me.btnCancelDup, Me.ToolStripButton3})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip3.Size = New System.Drawing.Size(204, 39)
        Me.ToolStrip3.TabIndex = 15
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnAcetDupEst
        '
        Me.btnAcetDupEst.Image = Global.COMERCIAL.My.Resources.Resources.si
        Me.btnAcetDupEst.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAcetDupEst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAcetDupEst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAcetDupEst.Name = "btnAcetDupEst"
        Me.btnAcetDupEst.Size = New System.Drawing.Size(85, 36)
        Me.btnAcetDupEst.Text = "Aceptar"
        Me.btnAcetDupEst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnCancelDup
        '
        Me.btnCancelDup.Image = Global.COMERCIAL.My.Resources.Resources.cross
        Me.btnCancelDup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelDup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCancelDup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelDup.Name = "btnCancelDup"
        Me.btnCancelDup.Size = New System.Drawing.Size(90, 36)
        Me.btnCancelDup.Text = "Cancelar"
        Me.btnCancelDup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = Global.COMERCIAL.My.Resources.Resources.Ayuda
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(33, 36)
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Característica del costo"
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewCellStyle147.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle147
        Me.DataGridViewTextBoxColumn31.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn31.Width = 94
        '
        'cSelec
        '
        Me.cSelec.FillWeight = 141.1765!
        Me.cSelec.HeaderText = "Descripción"
        Me.cSelec.Name = "cSelec"
        Me.cSelec.ReadOnly = True
        Me.cSelec.Width = 135
        '
        'cCodigo
        '
        Me.cCodigo.HeaderText = "Cuenta Cargo"
        Me.cCodigo.Name = "cCodigo"
        Me.cCodigo.Width = 97
        '
        'CctaAbono
        '
        Me.CctaAbono.HeaderText = "Cuenta abono"
        Me.CctaAbono.Name = "CctaAbono"
        Me.CctaAbono.Width = 95
        '
        'cEstado
        '
        DataGridViewCellStyle148.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cEstado.DefaultCellStyle = DataGridViewCellStyle148
        Me.cEstado.HeaderText = "Monto real"
        Me.cEstado.Name = "cEstado"
        Me.cEstado.Width = 213
        '
        'cMonto2
        '
        DataGridViewCellStyle149.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cMonto2.DefaultCellStyle = DataGridViewCellStyle149
        Me.cMonto2.HeaderText = "Monto presup."
        Me.cMonto2.Name = "cMonto2"
        Me.cMonto2.Width = 104
        '
        'cDiferencia
        '
        DataGridViewCellStyle150.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cDiferencia.DefaultCellStyle = DataGridViewCellStyle150
        Me.cDiferencia.HeaderText = "Diferencia"
        Me.cDiferencia.Name = "cDiferencia"
        Me.cDiferencia.Width = 190
        '
        'cTipo
        '
        Me.cTipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cTipo.HeaderText = "Carac. del costo"
        Me.cTipo.Name = "cTipo"
        Me.cTipo.ToolTipText = "Características del costo"
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle151.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle151
        Me.DataGridViewTextBoxColumn8.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 100
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.FillWeight = 141.1765!
        Me.DataGridViewTextBoxColumn9.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 135
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Cuenta Cargo"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cuenta abono"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle152.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle152
        Me.DataGridViewTextBoxColumn12.HeaderText = "Monto real"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 104
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle153.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle153
        Me.DataGridViewTextBoxColumn13.HeaderText = "Monto presup."
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 99
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle154.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle154
        Me.DataGridViewTextBoxColumn14.HeaderText = "Diferencia"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Año"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Mes"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'cTipoG
        '
        Me.cTipoG.HeaderText = "Característica de costo"
        Me.cTipoG.Name = "cTipoG"
        '
        'FrmCos13
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(953, 705)
        Me.Controls.Add(Me.pnlExporta)
        Me.Controls.Add(Me.grbMovimientos)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlMenu)
        Me.Name = "FrmCos13"
        Me.Text = "FrmCos13"
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.grbMovimientos.ResumeLayout(False)
        Me.grbMovimientos.PerformLayout()
        CType(Me.dgvExportar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMontos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExporta.ResumeLayout(False)
        Me.pnlExporta.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
