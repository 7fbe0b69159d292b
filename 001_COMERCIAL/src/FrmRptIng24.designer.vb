Partial Class FrmRptIng24
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRptIng24))
        Me.PnlRango = New System.Windows.Forms.Panel()
        Me.grb01 = New System.Windows.Forms.GroupBox()
        Me.cmbFolioInicio = New System.Windows.Forms.ComboBox()
        Me.cmbFolioFin = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.rdbFolio = New System.Windows.Forms.RadioButton()
        Me.grb02 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.rdbFecha = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvDestino = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.movid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFuente = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idmov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvReporte = New System.Windows.Forms.DataGridView()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRegresaTodo = New System.Windows.Forms.Button()
        Me.btnRegresaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodo = New System.Windows.Forms.Button()
        Me.btnAgregaUno = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbLibre = New System.Windows.Forms.RadioButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PnlRango.SuspendLayout()
        Me.grb01.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlRango
        '
        Me.PnlRango.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlRango.Controls.Add(Me.grb01)
        Me.PnlRango.Controls.Add(Me.grb02)
        Me.PnlRango.Controls.Add(Me.GroupBox1)
        Me.PnlRango.Controls.Add(Me.Panel13)
        Me.PnlRango.Location = New System.Drawing.Point(355, 235)
        Me.PnlRango.Name = "PnlRango"
        Me.PnlRango.Size = New System.Drawing.Size(658, 493)
        Me.PnlRango.TabIndex = 22
        Me.PnlRango.Visible = False
        '
        'grb01
        '
        Me.grb01.Controls.Add(Me.cmbFolioInicio)
        Me.grb01.Controls.Add(Me.cmbFolioFin)
        Me.grb01.Controls.Add(Me.Label18)
        Me.grb01.Controls.Add(Me.Label19)
        Me.grb01.Controls.Add(Me.Label7)
        Me.grb01.Controls.Add(Me.Label13)
        Me.grb01.Controls.Add(Me.Panel30)
        Me.grb01.Location = New System.Drawing.Point(2, 35)
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(639, 85)
        Me.grb01.TabIndex = 6
        Me.grb01.TabStop = False
        '
        'cmbFolioInicio
        '
        Me.cmbFolioInicio.DisplayMember = "folio"
        Me.cmbFolioInicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolioInicio.FormattingEnabled = True
        Me.cmbFolioInicio.Location = New System.Drawing.Point(67, 29)
        Me.cmbFolioInicio.Name = "cmbFolioInicio"
        Me.cmbFolioInicio.Size = New System.Drawing.Size(297, 24)
        Me.cmbFolioInicio.TabIndex = 3
        '
        'cmbFolioFin
        '
        Me.cmbFolioFin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFolioFin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFolioFin.DisplayMember = "folio"
        Me.cmbFolioFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolioFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFolioFin.FormattingEnabled = True
        Me.cmbFolioFin.Location = New System.Drawing.Point(67, 56)
        Me.cmbFolioFin.Name = "cmbFolioFin"
        Me.cmbFolioFin.Size = New System.Drawing.Size(297, 24)
        Me.cmbFolioFin.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(370, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 67
        Me.Label18.Text = "Ord. de Prod"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(20, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 65
        Me.Label19.Text = "Hasta:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(370, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Ord. de Prod."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(18, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Desde:"
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel30.Controls.Add(Me.rdbFolio)
        Me.Panel30.Location = New System.Drawing.Point(3, 0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(315, 24)
        Me.Panel30.TabIndex = 0
        '
        'rdbFolio
        '
        Me.rdbFolio.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFolio.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolio.Location = New System.Drawing.Point(6, 2)
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Size = New System.Drawing.Size(225, 19)
        Me.rdbFolio.TabIndex = 0
        Me.rdbFolio.TabStop = True
        Me.rdbFolio.Text = "Rango de folios"
        Me.rdbFolio.UseVisualStyleBackColor = False
        '
        'grb02
        '
        Me.grb02.Controls.Add(Me.Label21)
        Me.grb02.Controls.Add(Me.Label20)
        Me.grb02.Controls.Add(Me.dtpFechaF)
        Me.grb02.Controls.Add(Me.dtpFechaI)
        Me.grb02.Controls.Add(Me.Panel31)
        Me.grb02.Location = New System.Drawing.Point(8, 122)
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(639, 80)
        Me.grb02.TabIndex = 7
        Me.grb02.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(360, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Fecha Fin"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(20, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Fecha Inicio"
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaF.Location = New System.Drawing.Point(419, 45)
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(203, 21)
        Me.dtpFechaF.TabIndex = 1
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaI.Location = New System.Drawing.Point(91, 46)
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(203, 21)
        Me.dtpFechaI.TabIndex = 1
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel31.Controls.Add(Me.rdbFecha)
        Me.Panel31.Location = New System.Drawing.Point(3, 0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(340, 24)
        Me.Panel31.TabIndex = 2
        '
        'rdbFecha
        '
        Me.rdbFecha.BackColor = System.Drawing.Color.Transparent
        Me.rdbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFecha.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFecha.Location = New System.Drawing.Point(6, 2)
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(230, 19)
        Me.rdbFecha.TabIndex = 0
        Me.rdbFecha.TabStop = True
        Me.rdbFecha.Text = "Rango por Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvDestino)
        Me.GroupBox1.Controls.Add(Me.dgvFuente)
        Me.GroupBox1.Controls.Add(Me.dgvReporte)
        Me.GroupBox1.Controls.Add(Me.btnRegresaTodo)
        Me.GroupBox1.Controls.Add(Me.btnRegresaUno)
        Me.GroupBox1.Controls.Add(Me.btnAgregaTodo)
        Me.GroupBox1.Controls.Add(Me.btnAgregaUno)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 207)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(637, 276)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'dgvDestino
        '
        Me.dgvDestino.AllowUserToAddRows = False
        Me.dgvDestino.AllowUserToDeleteRows = False
        Me.dgvDestino.AllowUserToResizeColumns = False
        Me.dgvDestino.AllowUserToResizeRows = False
        Me.dgvDestino.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvDestino.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvDestino.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDestino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDestino.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDestino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.movid})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDestino.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDestino.Location = New System.Drawing.Point(323, 70)
        Me.dgvDestino.Name = "dgvDestino"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDestino.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDestino.RowHeadersVisible = False
        Me.dgvDestino.RowHeadersWidth = 37
        Me.dgvDestino.Size = New System.Drawing.Size(300, 199)
        Me.dgvDestino.TabIndex = 13
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Destino"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 250
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "nombrMC"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 45
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 82
        '
        'movid
        '
        Me.movid.HeaderText = "Detalle"
        Me.movid.MinimumWidth = 2
        Me.movid.Name = "movid"
        Me.movid.Visible = False
        Me.movid.Width = 2
        '
        'dgvFuente
        '
        Me.dgvFuente.AllowUserToAddRows = False
        Me.dgvFuente.AllowUserToDeleteRows = False
        Me.dgvFuente.AllowUserToResizeColumns = False
        Me.dgvFuente.AllowUserToResizeRows = False
        Me.dgvFuente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvFuente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvFuente.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFuente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFuente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFuente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.idmov})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFuente.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFuente.Location = New System.Drawing.Point(10, 29)
        Me.dgvFuente.Name = "dgvFuente"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFuente.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFuente.RowHeadersVisible = False
        Me.dgvFuente.RowHeadersWidth = 16
        Me.dgvFuente.Size = New System.Drawing.Size(265, 242)
        Me.dgvFuente.TabIndex = 2
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "folio"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Fuente"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ident"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 60
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 81
        '
        'idmov
        '
        Me.idmov.HeaderText = "Movimiento"
        Me.idmov.MinimumWidth = 2
        Me.idmov.Name = "idmov"
        Me.idmov.Visible = False
        Me.idmov.Width = 2
        '
        'dgvReporte
        '
        Me.dgvReporte.AllowUserToAddRows = False
        Me.dgvReporte.AllowUserToDeleteRows = False
        Me.dgvReporte.AllowUserToResizeColumns = False
        Me.dgvReporte.AllowUserToResizeRows = False
        Me.dgvReporte.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvReporte.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvReporte.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReporte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvReporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C01, Me.C02, Me.C03, Me.C04, Me.C05, Me.C06, Me.C07, Me.C08, Me.C09, Me.C10, Me.C11, Me.C12, Me.C13, Me.C14, Me.C15, Me.C16, Me.C17, Me.C18, Me.C19, Me.C20, Me.C21, Me.C23, Me.C24, Me.C25, Me.C26, Me.C22})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvReporte.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvReporte.Location = New System.Drawing.Point(4, 410)
        Me.dgvReporte.Name = "dgvReporte"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReporte.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvReporte.RowHeadersVisible = False
        Me.dgvReporte.RowHeadersWidth = 148
        Me.dgvReporte.Size = New System.Drawing.Size(629, 300)
        Me.dgvReporte.TabIndex = 14
        Me.dgvReporte.Visible = False
        '
        'C01
        '
        Me.C01.DataPropertyName = "codigMC"
        Me.C01.HeaderText = "Codigo"
        Me.C01.Name = "C01"
        Me.C01.Width = 52
        '
        'C02
        '
        Me.C02.DataPropertyName = "nombrMC"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C02.DefaultCellStyle = DataGridViewCellStyle11
        Me.C02.HeaderText = "Producto"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        Me.C02.Width = 87
        '
        'C03
        '
        Me.C03.HeaderText = "Fecha"
        Me.C03.Name = "C03"
        '
        'C04
        '
        Me.C04.HeaderText = "Documento"
        Me.C04.Name = "C04"
        '
        'C05
        '
        Me.C05.HeaderText = "Proceso"
        Me.C05.Name = "C05"
        Me.C05.Visible = False
        '
        'C06
        '
        Me.C06.HeaderText = "Nombre P"
        Me.C06.Name = "C06"
        '
        'C07
        '
        Me.C07.HeaderText = "Maquina"
        Me.C07.Name = "C07"
        '
        'C08
        '
        Me.C08.HeaderText = "Nombre M"
        Me.C08.Name = "C08"
        '
        'C09
        '
        Me.C09.HeaderText = "Cantidad"
        Me.C09.Name = "C09"
        '
        'C10
        '
        Me.C10.HeaderText = "Unidad"
        Me.C10.Name = "C10"
        '
        'C11
        '
        Me.C11.HeaderText = "Costo"
        Me.C11.Name = "C11"
        '
        'C12
        '
        Me.C12.HeaderText = "total"
        Me.C12.Name = "C12"
        '
        'C13
        '
        Me.C13.HeaderText = "C13"
        Me.C13.Name = "C13"
        '
        'C14
        '
        Me.C14.HeaderText = "C14"
        Me.C14.Name = "C14"
        Me.C14.Visible = False
        '
        'C15
        '
        Me.C15.HeaderText = "C15"
        Me.C15.Name = "C15"
        Me.C15.Visible = False
        '
        'C16
        '
        Me.C16.HeaderText = "C16"
        Me.C16.Name = "C16"
        '
        'C17
        '
        Me.C17.HeaderText = "C17"
        Me.C17.Name = "C17"
        '
        'C18
        '
        Me.C18.HeaderText = "C18"
        Me.C18.Name = "C18"
        '
        'C19
        '
        Me.C19.HeaderText = "C19"
        Me.C19.Name = "C19"
        '
        'C20
        '
        Me.C20.HeaderText = "Serie Documento"
        Me.C20.Name = "C20"
        Me.C20.Visible = False
        '
        'C21
        '
        Me.C21.HeaderText = "Observaciones"
        Me.C21.Name = "C21"
        Me.C21.Visible = False
        '
        'C23
        '
        Me.C23.HeaderText = "C23"
        Me.C23.Name = "C23"
        Me.C23.Visible = False
        '
        'C24
        '
        Me.C24.HeaderText = "C24"
        Me.C24.Name = "C24"
        Me.C24.Visible = False
        '
        'C25
        '
        Me.C25.HeaderText = "C25"
        Me.C25.Name = "C25"
        Me.C25.Visible = False
        '
        'C26
        '
        Me.C26.HeaderText = "C26"
        Me.C26.Name = "C26"
        Me.C26.Visible = False
        '
        'C22
        '
        Me.C22.HeaderText = "Parcialidad de Planeación"
        Me.C22.Name = "C22"
        '
        'btnRegresaTodo
        '
        Me.btnRegresaTodo.Image = CType(resources.GetObject("btnRegresaTodo.Image"), System.Drawing.Image)
        Me.btnRegresaTodo.Location = New System.Drawing.Point(282, 164)
        Me.btnRegresaTodo.Name = "btnRegresaTodo"
        Me.btnRegresaTodo.Size = New System.Drawing.Size(35, 24)
        Me.btnRegresaTodo.TabIndex = 10
        Me.btnRegresaTodo.UseVisualStyleBackColor = True
        '
        'btnRegresaUno
        '
        Me.btnRegresaUno.Image = CType(resources.GetObject("btnRegresaUno.Image"), System.Drawing.Image)
        Me.btnRegresaUno.Location = New System.Drawing.Point(282, 132)
        Me.btnRegresaUno.Name = "btnRegresaUno"
        Me.btnRegresaUno.Size = New System.Drawing.Size(35, 24)
        Me.btnRegresaUno.TabIndex = 11
        Me.btnRegresaUno.UseVisualStyleBackColor = True
        '
        'btnAgregaTodo
        '
        Me.btnAgregaTodo.Image = CType(resources.GetObject("btnAgregaTodo.Image"), System.Drawing.Image)
        Me.btnAgregaTodo.Location = New System.Drawing.Point(282, 101)
        Me.btnAgregaTodo.Name = "btnAgregaTodo"
        Me.btnAgregaTodo.Size = New System.Drawing.Size(35, 25)
        Me.btnAgregaTodo.TabIndex = 10
        Me.btnAgregaTodo.UseVisualStyleBackColor = True
        '
        'btnAgregaUno
        '
        Me.btnAgregaUno.Image = CType(resources.GetObject("btnAgregaUno.Image"), System.Drawing.Image)
        Me.btnAgregaUno.Location = New System.Drawing.Point(282, 70)
        Me.btnAgregaUno.Name = "btnAgregaUno"
        Me.btnAgregaUno.Size = New System.Drawing.Size(35, 29)
        Me.btnAgregaUno.TabIndex = 12
        Me.btnAgregaUno.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.rdbLibre)
        Me.Panel1.Location = New System.Drawing.Point(3, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(314, 24)
        Me.Panel1.TabIndex = 1
        '
        'rdbLibre
        '
        Me.rdbLibre.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLibre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibre.Location = New System.Drawing.Point(6, 2)
        Me.rdbLibre.Name = "rdbLibre"
        Me.rdbLibre.Size = New System.Drawing.Size(228, 19)
        Me.rdbLibre.TabIndex = 0
        Me.rdbLibre.TabStop = True
        Me.rdbLibre.Text = "Selección libre"
        Me.rdbLibre.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.AutoSize = True
        Me.Panel13.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.lblTitulo)
        Me.Panel13.Controls.Add(Me.ToolStrip6)
        Me.Panel13.Location = New System.Drawing.Point(36, 9)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(587, 20)
        Me.Panel13.TabIndex = 6
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(138, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(307, 22)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Orden de producción para seguimiento"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarMovEnl, Me.tsbCancelarMovEnl, Me.ToolStripSeparator2})
        Me.ToolStrip6.Location = New System.Drawing.Point(13, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip6.Size = New System.Drawing.Size(571, 25)
        Me.ToolStrip6.TabIndex = 1
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'tsbAceptarMovEnl
        '
        Me.tsbAceptarMovEnl.Image = My.Resources.Resources.si
        Me.tsbAceptarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAceptarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        Me.tsbAceptarMovEnl.Size = New System.Drawing.Size(78, 22)
        Me.tsbAceptarMovEnl.Text = "Aceptar"
        Me.tsbAceptarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbCancelarMovEnl
        '
        Me.tsbCancelarMovEnl.Image = My.Resources.Resources.cross
        Me.tsbCancelarMovEnl.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.tsbCancelarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancelarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        Me.tsbCancelarMovEnl.Size = New System.Drawing.Size(92, 22)
        Me.tsbCancelarMovEnl.Text = "Cancelar"
        Me.tsbCancelarMovEnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'FrmRptIng24
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1343, 797)
        Me.Controls.Add(Me.PnlRango)
        Me.Name = "FrmRptIng24"
        Me.Text = "FrmRptIng24"
        Me.PnlRango.ResumeLayout(False)
        Me.PnlRango.PerformLayout()
        Me.grb01.ResumeLayout(False)
        Me.grb01.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.grb02.ResumeLayout(False)
        Me.grb02.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
