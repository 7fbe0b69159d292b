Partial Class FrmGen29
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ChartEstadisticas = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.rdoPorcentaje = New System.Windows.Forms.RadioButton()
        Me.rdoEntregas = New System.Windows.Forms.RadioButton()
        Me.rdoConsumos = New System.Windows.Forms.RadioButton()
        Me.rdoEstatus = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudAnio = New System.Windows.Forms.NumericUpDown()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.pnlFiltro = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudAnio2 = New System.Windows.Forms.NumericUpDown()
        Me.cmbMes2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtClaveProceso2 = New System.Windows.Forms.TextBox()
        Me.txtClaveProceso = New System.Windows.Forms.TextBox()
        Me.btnProcFin = New System.Windows.Forms.Button()
        Me.txtProcFin = New System.Windows.Forms.TextBox()
        Me.btnProcIni = New System.Windows.Forms.Button()
        Me.rdbProc = New System.Windows.Forms.RadioButton()
        Me.txtProcIni = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnProdFin = New System.Windows.Forms.Button()
        Me.txtProdFin = New System.Windows.Forms.TextBox()
        Me.btnProdIni = New System.Windows.Forms.Button()
        Me.rdbProd = New System.Windows.Forms.RadioButton()
        Me.txtProdIni = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOrdFin = New System.Windows.Forms.Button()
        Me.txtOrdFin = New System.Windows.Forms.TextBox()
        Me.btnOrdIni = New System.Windows.Forms.Button()
        Me.rdbOrdProd = New System.Windows.Forms.RadioButton()
        Me.txtOrdIni = New System.Windows.Forms.TextBox()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.tsbaceptar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancela = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlGrafico = New System.Windows.Forms.Panel()
        Me.dgvProceso = New System.Windows.Forms.DataGridView()
        Me.cColo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvGrafico = New System.Windows.Forms.DataGridView()
        Me.OrdproDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcesoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AvanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CantidadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EntregadoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtsReportes = New COMERCIAL.DtsReportes()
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
        CType(Me.ChartEstadisticas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltro.SuspendLayout()
        CType(Me.nudAnio2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.pnlGrafico.SuspendLayout()
        CType(Me.dgvProceso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGrafico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtsReportes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartEstadisticas
        '
        ChartArea1.Name = "ChartArea1"
        Me.ChartEstadisticas.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.ChartEstadisticas.Legends.Add(Legend1)
        Me.ChartEstadisticas.Location = New System.Drawing.Point(300, 80)
        Me.ChartEstadisticas.Name = "ChartEstadisticas"
        Me.ChartEstadisticas.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Me.ChartEstadisticas.Size = New System.Drawing.Size(740, 380)
        Me.ChartEstadisticas.TabIndex = 0
        Me.ChartEstadisticas.Text = "Chart1"
        Me.ChartEstadisticas.Visible = False
        '
        'pnlMenu
        '
        Me.pnlMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMenu.Controls.Add(Me.lblTitulo)
        Me.pnlMenu.Controls.Add(Me.RadioButton1)
        Me.pnlMenu.Controls.Add(Me.rdoPorcentaje)
        Me.pnlMenu.Controls.Add(Me.rdoEntregas)
        Me.pnlMenu.Controls.Add(Me.rdoConsumos)
        Me.pnlMenu.Controls.Add(Me.rdoEstatus)
        Me.pnlMenu.Controls.Add(Me.Label1)
        Me.pnlMenu.Controls.Add(Me.nudAnio)
        Me.pnlMenu.Controls.Add(Me.cmbMes)
        Me.pnlMenu.Location = New System.Drawing.Point(24, 20)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1080, 50)
        Me.pnlMenu.TabIndex = 23
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(501, 10)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(44, 30)
        Me.lblTitulo.TabIndex = 38
        Me.lblTitulo.Text = "Mes"
        '
        'RadioButton1
        '
        Me.RadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioButton1.Image = My.Resources.Resources.salir
        Me.RadioButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton1.Location = New System.Drawing.Point(1016, 13)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(52, 29)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "Salir"
        Me.RadioButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'rdoPorcentaje
        '
        Me.rdoPorcentaje.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoPorcentaje.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rdoPorcentaje.Image = My.Resources.Resources.programado
        Me.rdoPorcentaje.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoPorcentaje.Location = New System.Drawing.Point(1226, 1)
        Me.rdoPorcentaje.Name = "rdoPorcentaje"
        Me.rdoPorcentaje.Size = New System.Drawing.Size(130, 36)
        Me.rdoPorcentaje.TabIndex = 6
        Me.rdoPorcentaje.Text = "% de avance por proceso"
        Me.rdoPorcentaje.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoPorcentaje.UseVisualStyleBackColor = False
        '
        'rdoEntregas
        '
        Me.rdoEntregas.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoEntregas.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rdoEntregas.Image = My.Resources.Resources.montaCarga
        Me.rdoEntregas.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoEntregas.Location = New System.Drawing.Point(830, 1)
        Me.rdoEntregas.Name = "rdoEntregas"
        Me.rdoEntregas.Size = New System.Drawing.Size(122, 36)
        Me.rdoEntregas.TabIndex = 5
        Me.rdoEntregas.Text = "Entrega sub-prod. y P.T"
        Me.rdoEntregas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoEntregas.UseVisualStyleBackColor = False
        '
        'rdoConsumos
        '
        Me.rdoConsumos.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoConsumos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rdoConsumos.Image = My.Resources.Resources.MatPri
        Me.rdoConsumos.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoConsumos.Location = New System.Drawing.Point(615, 10)
        Me.rdoConsumos.Name = "rdoConsumos"
        Me.rdoConsumos.Size = New System.Drawing.Size(202, 36)
        Me.rdoConsumos.TabIndex = 4
        Me.rdoConsumos.Text = "Consumo de materia prima"
        Me.rdoConsumos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoConsumos.UseVisualStyleBackColor = False
        '
        'rdoEstatus
        '
        Me.rdoEstatus.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoEstatus.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rdoEstatus.Image = My.Resources.Resources.modif_datos
        Me.rdoEstatus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoEstatus.Location = New System.Drawing.Point(406, 10)
        Me.rdoEstatus.Name = "rdoEstatus"
        Me.rdoEstatus.Size = New System.Drawing.Size(196, 36)
        Me.rdoEstatus.TabIndex = 3
        Me.rdoEstatus.Text = "Estatus de la orden"
        Me.rdoEstatus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoEstatus.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 27)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Año"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudAnio
        '
        Me.nudAnio.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAnio.Location = New System.Drawing.Point(49, 11)
        Me.nudAnio.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudAnio.Name = "nudAnio"
        Me.nudAnio.Size = New System.Drawing.Size(177, 31)
        Me.nudAnio.TabIndex = 1
        Me.nudAnio.Value = New Decimal(New Integer() {2016, 0, 0, 0})
        '
        'cmbMes
        '
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Location = New System.Drawing.Point(233, 108)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(121, 21)
        Me.cmbMes.TabIndex = 2
        Me.cmbMes.Visible = False
        '
        'pnlFiltro
        '
        Me.pnlFiltro.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlFiltro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFiltro.Controls.Add(Me.Label3)
        Me.pnlFiltro.Controls.Add(Me.Label2)
        Me.pnlFiltro.Controls.Add(Me.nudAnio2)
        Me.pnlFiltro.Controls.Add(Me.cmbMes2)
        Me.pnlFiltro.Controls.Add(Me.GroupBox3)
        Me.pnlFiltro.Controls.Add(Me.GroupBox2)
        Me.pnlFiltro.Controls.Add(Me.GroupBox1)
        Me.pnlFiltro.Controls.Add(Me.ToolStrip7)
        Me.pnlFiltro.Location = New System.Drawing.Point(14, 13)
        Me.pnlFiltro.Name = "pnlFiltro"
        Me.pnlFiltro.Size = New System.Drawing.Size(1100, 104)
        Me.pnlFiltro.TabIndex = 43
        Me.pnlFiltro.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(382, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 19)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Mes"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 21)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Año"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudAnio2
        '
        Me.nudAnio2.AutoSize = True
        Me.nudAnio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAnio2.Location = New System.Drawing.Point(61, 8)
        Me.nudAnio2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudAnio2.Name = "nudAnio2"
        Me.nudAnio2.Size = New System.Drawing.Size(255, 27)
        Me.nudAnio2.TabIndex = 13
        Me.nudAnio2.Value = New Decimal(New Integer() {2016, 0, 0, 0})
        '
        'cmbMes2
        '
        Me.cmbMes2.FormattingEnabled = True
        Me.cmbMes2.Location = New System.Drawing.Point(117, 11)
        Me.cmbMes2.Name = "cmbMes2"
        Me.cmbMes2.Size = New System.Drawing.Size(158, 21)
        Me.cmbMes2.TabIndex = 12
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtClaveProceso2)
        Me.GroupBox3.Controls.Add(Me.txtClaveProceso)
        Me.GroupBox3.Controls.Add(Me.btnProcFin)
        Me.GroupBox3.Controls.Add(Me.txtProcFin)
        Me.GroupBox3.Controls.Add(Me.btnProcIni)
        Me.GroupBox3.Controls.Add(Me.rdbProc)
        Me.GroupBox3.Controls.Add(Me.txtProcIni)
        Me.GroupBox3.Location = New System.Drawing.Point(554, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(388, 92)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        '
        'txtClaveProceso2
        '
        Me.txtClaveProceso2.Enabled = False
        Me.txtClaveProceso2.Location = New System.Drawing.Point(132, 32)
        Me.txtClaveProceso2.Name = "txtClaveProceso2"
        Me.txtClaveProceso2.Size = New System.Drawing.Size(159, 20)
        Me.txtClaveProceso2.TabIndex = 36
        Me.txtClaveProceso2.Visible = False
        '
        'txtClaveProceso
        '
        Me.txtClaveProceso.Enabled = False
        Me.txtClaveProceso.Location = New System.Drawing.Point(229, 146)
        Me.txtClaveProceso.Name = "txtClaveProceso"
        Me.txtClaveProceso.Size = New System.Drawing.Size(156, 20)
        Me.txtClaveProceso.TabIndex = 29
        Me.txtClaveProceso.Visible = False
        '
        'btnProcFin
        '
        Me.btnProcFin.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnProcFin.Enabled = False
        Me.btnProcFin.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnProcFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcFin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnProcFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProcFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcFin.Location = New System.Drawing.Point(307, 55)
        Me.btnProcFin.Name = "btnProcFin"
        Me.btnProcFin.Size = New System.Drawing.Size(18, 22)
        Me.btnProcFin.TabIndex = 9
        Me.btnProcFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProcFin.UseVisualStyleBackColor = False
        '
        'txtProcFin
        '
        Me.txtProcFin.Enabled = False
        Me.txtProcFin.Location = New System.Drawing.Point(17, 57)
        Me.txtProcFin.Name = "txtProcFin"
        Me.txtProcFin.Size = New System.Drawing.Size(259, 20)
        Me.txtProcFin.TabIndex = 7
        '
        'btnProcIni
        '
        Me.btnProcIni.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnProcIni.Enabled = False
        Me.btnProcIni.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnProcIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcIni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnProcIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProcIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcIni.Location = New System.Drawing.Point(306, 10)
        Me.btnProcIni.Name = "btnProcIni"
        Me.btnProcIni.Size = New System.Drawing.Size(21, 22)
        Me.btnProcIni.TabIndex = 24
        Me.btnProcIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProcIni.UseVisualStyleBackColor = False
        '
        'rdbProc
        '
        Me.rdbProc.AutoCheck = False
        Me.rdbProc.Location = New System.Drawing.Point(10, 13)
        Me.rdbProc.Name = "rdbProc"
        Me.rdbProc.Size = New System.Drawing.Size(91, 18)
        Me.rdbProc.TabIndex = 1
        Me.rdbProc.Text = "Procesos"
        Me.rdbProc.UseVisualStyleBackColor = True
        '
        'txtProcIni
        '
        Me.txtProcIni.Enabled = False
        Me.txtProcIni.Location = New System.Drawing.Point(16, 13)
        Me.txtProcIni.Name = "txtProcIni"
        Me.txtProcIni.Size = New System.Drawing.Size(259, 20)
        Me.txtProcIni.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnProdFin)
        Me.GroupBox2.Controls.Add(Me.txtProdFin)
        Me.GroupBox2.Controls.Add(Me.btnProdIni)
        Me.GroupBox2.Controls.Add(Me.rdbProd)
        Me.GroupBox2.Controls.Add(Me.txtProdIni)
        Me.GroupBox2.Location = New System.Drawing.Point(27, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(339, 44)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        '
        'btnProdFin
        '
        Me.btnProdFin.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnProdFin.Enabled = False
        Me.btnProdFin.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnProdFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProdFin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnProdFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProdFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProdFin.Location = New System.Drawing.Point(306, 14)
        Me.btnProdFin.Name = "btnProdFin"
        Me.btnProdFin.Size = New System.Drawing.Size(20, 22)
        Me.btnProdFin.TabIndex = 5
        Me.btnProdFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdFin.UseVisualStyleBackColor = False
        '
        'txtProdFin
        '
        Me.txtProdFin.Enabled = False
        Me.txtProdFin.Location = New System.Drawing.Point(14, 14)
        Me.txtProdFin.Name = "txtProdFin"
        Me.txtProdFin.Size = New System.Drawing.Size(259, 20)
        Me.txtProdFin.TabIndex = 3
        '
        'btnProdIni
        '
        Me.btnProdIni.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnProdIni.Enabled = False
        Me.btnProdIni.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnProdIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProdIni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnProdIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProdIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProdIni.Location = New System.Drawing.Point(306, 10)
        Me.btnProdIni.Name = "btnProdIni"
        Me.btnProdIni.Size = New System.Drawing.Size(21, 22)
        Me.btnProdIni.TabIndex = 23
        Me.btnProdIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdIni.UseVisualStyleBackColor = False
        '
        'rdbProd
        '
        Me.rdbProd.AutoCheck = False
        Me.rdbProd.Location = New System.Drawing.Point(3, 10)
        Me.rdbProd.Name = "rdbProd"
        Me.rdbProd.Size = New System.Drawing.Size(75, 20)
        Me.rdbProd.TabIndex = 1
        Me.rdbProd.Text = "Producto"
        Me.rdbProd.UseVisualStyleBackColor = True
        '
        'txtProdIni
        '
        Me.txtProdIni.Enabled = False
        Me.txtProdIni.Location = New System.Drawing.Point(15, 14)
        Me.txtProdIni.Name = "txtProdIni"
        Me.txtProdIni.Size = New System.Drawing.Size(262, 20)
        Me.txtProdIni.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOrdFin)
        Me.GroupBox1.Controls.Add(Me.txtOrdFin)
        Me.GroupBox1.Controls.Add(Me.btnOrdIni)
        Me.GroupBox1.Controls.Add(Me.rdbOrdProd)
        Me.GroupBox1.Controls.Add(Me.txtOrdIni)
        Me.GroupBox1.Location = New System.Drawing.Point(372, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(175, 92)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        '
        'btnOrdFin
        '
        Me.btnOrdFin.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnOrdFin.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnOrdFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrdFin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnOrdFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnOrdFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrdFin.Location = New System.Drawing.Point(133, 61)
        Me.btnOrdFin.Name = "btnOrdFin"
        Me.btnOrdFin.Size = New System.Drawing.Size(16, 23)
        Me.btnOrdFin.TabIndex = 22
        Me.btnOrdFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOrdFin.UseVisualStyleBackColor = False
        '
        'txtOrdFin
        '
        Me.txtOrdFin.Location = New System.Drawing.Point(3, 61)
        Me.txtOrdFin.Name = "txtOrdFin"
        Me.txtOrdFin.Size = New System.Drawing.Size(130, 20)
        Me.txtOrdFin.TabIndex = 21
        '
        'btnOrdIni
        '
        Me.btnOrdIni.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnOrdIni.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnOrdIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrdIni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnOrdIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnOrdIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrdIni.Location = New System.Drawing.Point(133, 10)
        Me.btnOrdIni.Name = "btnOrdIni"
        Me.btnOrdIni.Size = New System.Drawing.Size(17, 23)
        Me.btnOrdIni.TabIndex = 17
        Me.btnOrdIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOrdIni.UseVisualStyleBackColor = False
        '
        'rdbOrdProd
        '
        Me.rdbOrdProd.AutoCheck = False
        Me.rdbOrdProd.Checked = True
        Me.rdbOrdProd.Location = New System.Drawing.Point(17, 13)
        Me.rdbOrdProd.Name = "rdbOrdProd"
        Me.rdbOrdProd.Size = New System.Drawing.Size(136, 19)
        Me.rdbOrdProd.TabIndex = 1
        Me.rdbOrdProd.Text = "Orden de producción"
        Me.rdbOrdProd.UseVisualStyleBackColor = True
        '
        'txtOrdIni
        '
        Me.txtOrdIni.Location = New System.Drawing.Point(6, 11)
        Me.txtOrdIni.Name = "txtOrdIni"
        Me.txtOrdIni.Size = New System.Drawing.Size(128, 20)
        Me.txtOrdIni.TabIndex = 0
        '
        'ToolStrip7
        '
        Me.ToolStrip7.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip7.BackgroundImage = My.Resources.Resources.degradado2
        Me.ToolStrip7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(24, 23)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbaceptar, Me.tsbCancela, Me.ToolStripSeparator8})
        Me.ToolStrip7.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Padding = New System.Windows.Forms.Padding(4, 0, 5, 0)
        Me.ToolStrip7.Size = New System.Drawing.Size(327, 31)
        Me.ToolStrip7.TabIndex = 19
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'tsbaceptar
        '
        Me.tsbaceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsbaceptar.Image = My.Resources.Resources.si
        Me.tsbaceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbaceptar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbaceptar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbaceptar.Name = "tsbaceptar"
        Me.tsbaceptar.Size = New System.Drawing.Size(86, 20)
        Me.tsbaceptar.Text = "Aceptar"
        Me.tsbaceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancela
        '
        Me.tsbCancela.Image = My.Resources.Resources.cross
        Me.tsbCancela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancela.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancela.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancela.Name = "tsbCancela"
        Me.tsbCancela.Size = New System.Drawing.Size(89, 20)
        Me.tsbCancela.Text = "Cancelar"
        Me.tsbCancela.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'pnlGrafico
        '
        Me.pnlGrafico.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlGrafico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrafico.Controls.Add(Me.dgvProceso)
        Me.pnlGrafico.Controls.Add(Me.dgvGrafico)
        Me.pnlGrafico.Location = New System.Drawing.Point(28, 146)
        Me.pnlGrafico.Name = "pnlGrafico"
        Me.pnlGrafico.Size = New System.Drawing.Size(1072, 296)
        Me.pnlGrafico.TabIndex = 44
        Me.pnlGrafico.Visible = False
        '
        'dgvProceso
        '
        Me.dgvProceso.AllowUserToAddRows = False
        Me.dgvProceso.AllowUserToDeleteRows = False
        Me.dgvProceso.AllowUserToResizeColumns = False
        Me.dgvProceso.AllowUserToResizeRows = False
        Me.dgvProceso.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvProceso.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProceso.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProceso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProceso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cColo, Me.cProceso, Me.cNada})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvProceso.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvProceso.Location = New System.Drawing.Point(1, 11)
        Me.dgvProceso.Name = "dgvProceso"
        Me.dgvProceso.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProceso.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvProceso.RowHeadersVisible = False
        Me.dgvProceso.RowHeadersWidth = 51
        Me.dgvProceso.Size = New System.Drawing.Size(1070, 277)
        Me.dgvProceso.TabIndex = 1
        '
        'cColo
        '
        Me.cColo.HeaderText = ""
        Me.cColo.MinimumWidth = 6
        Me.cColo.Name = "cColo"
        Me.cColo.ReadOnly = True
        Me.cColo.Width = 210
        '
        'cProceso
        '
        Me.cProceso.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cProceso.HeaderText = "Proceso"
        Me.cProceso.MinimumWidth = 6
        Me.cProceso.Name = "cProceso"
        Me.cProceso.ReadOnly = True
        '
        'cNada
        '
        Me.cNada.HeaderText = "Nada"
        Me.cNada.MinimumWidth = 6
        Me.cNada.Name = "cNada"
        Me.cNada.ReadOnly = True
        Me.cNada.Visible = False
        Me.cNada.Width = 79
        '
        'dgvGrafico
        '
        Me.dgvGrafico.AllowUserToAddRows = False
        Me.dgvGrafico.AllowUserToDeleteRows = False
        Me.dgvGrafico.AllowUserToResizeColumns = False
        Me.dgvGrafico.AllowUserToResizeRows = False
        Me.dgvGrafico.AutoGenerateColumns = False
        Me.dgvGrafico.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvGrafico.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGrafico.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGrafico.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGrafico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrafico.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OrdproDataGridViewTextBoxColumn, Me.CodigoDataGridViewTextBoxColumn, Me.ProductoDataGridViewTextBoxColumn, Me.ProcesoDataGridViewTextBoxColumn, Me.AvanceDataGridViewTextBoxColumn, Me.CantidadDataGridViewTextBoxColumn, Me.EntregadoDataGridViewTextBoxColumn, Me.EstatusDataGridViewTextBoxColumn, Me.texto})
        Me.dgvGrafico.DataSource = Me.BindingSource
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGrafico.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvGrafico.Location = New System.Drawing.Point(1, 10)
        Me.dgvGrafico.Name = "dgvGrafico"
        Me.dgvGrafico.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGrafico.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvGrafico.RowHeadersVisible = False
        Me.dgvGrafico.RowHeadersWidth = 51
        Me.dgvGrafico.RowTemplate.Height = 29
        Me.dgvGrafico.Size = New System.Drawing.Size(1067, 273)
        Me.dgvGrafico.TabIndex = 0
        '
        'OrdproDataGridViewTextBoxColumn
        '
        Me.OrdproDataGridViewTextBoxColumn.DataPropertyName = "ordpro"
        Me.OrdproDataGridViewTextBoxColumn.HeaderText = "Ord Prod"
        Me.OrdproDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.OrdproDataGridViewTextBoxColumn.Name = "OrdproDataGridViewTextBoxColumn"
        Me.OrdproDataGridViewTextBoxColumn.ReadOnly = True
        Me.OrdproDataGridViewTextBoxColumn.Width = 126
        '
        'CodigoDataGridViewTextBoxColumn
        '
        Me.CodigoDataGridViewTextBoxColumn.DataPropertyName = "codigo"
        Me.CodigoDataGridViewTextBoxColumn.HeaderText = "Código"
        Me.CodigoDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.CodigoDataGridViewTextBoxColumn.Name = "CodigoDataGridViewTextBoxColumn"
        Me.CodigoDataGridViewTextBoxColumn.ReadOnly = True
        Me.CodigoDataGridViewTextBoxColumn.Width = 125
        '
        'ProductoDataGridViewTextBoxColumn
        '
        Me.ProductoDataGridViewTextBoxColumn.DataPropertyName = "producto"
        Me.ProductoDataGridViewTextBoxColumn.HeaderText = "Producto"
        Me.ProductoDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.ProductoDataGridViewTextBoxColumn.Name = "ProductoDataGridViewTextBoxColumn"
        Me.ProductoDataGridViewTextBoxColumn.ReadOnly = True
        Me.ProductoDataGridViewTextBoxColumn.Width = 124
        '
        'ProcesoDataGridViewTextBoxColumn
        '
        Me.ProcesoDataGridViewTextBoxColumn.DataPropertyName = "proceso"
        Me.ProcesoDataGridViewTextBoxColumn.HeaderText = "proceso"
        Me.ProcesoDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.ProcesoDataGridViewTextBoxColumn.Name = "ProcesoDataGridViewTextBoxColumn"
        Me.ProcesoDataGridViewTextBoxColumn.ReadOnly = True
        Me.ProcesoDataGridViewTextBoxColumn.Visible = False
        Me.ProcesoDataGridViewTextBoxColumn.Width = 125
        '
        'AvanceDataGridViewTextBoxColumn
        '
        Me.AvanceDataGridViewTextBoxColumn.DataPropertyName = "avance"
        Me.AvanceDataGridViewTextBoxColumn.HeaderText = "Avance"
        Me.AvanceDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.AvanceDataGridViewTextBoxColumn.Name = "AvanceDataGridViewTextBoxColumn"
        Me.AvanceDataGridViewTextBoxColumn.ReadOnly = True
        Me.AvanceDataGridViewTextBoxColumn.Width = 125
        '
        'CantidadDataGridViewTextBoxColumn
        '
        Me.CantidadDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CantidadDataGridViewTextBoxColumn.DataPropertyName = "cantidad"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CantidadDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.CantidadDataGridViewTextBoxColumn.HeaderText = "Porcentaje"
        Me.CantidadDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.CantidadDataGridViewTextBoxColumn.Name = "CantidadDataGridViewTextBoxColumn"
        Me.CantidadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EntregadoDataGridViewTextBoxColumn
        '
        Me.EntregadoDataGridViewTextBoxColumn.DataPropertyName = "entregado"
        Me.EntregadoDataGridViewTextBoxColumn.HeaderText = "entregado"
        Me.EntregadoDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.EntregadoDataGridViewTextBoxColumn.Name = "EntregadoDataGridViewTextBoxColumn"
        Me.EntregadoDataGridViewTextBoxColumn.ReadOnly = True
        Me.EntregadoDataGridViewTextBoxColumn.Visible = False
        Me.EntregadoDataGridViewTextBoxColumn.Width = 124
        '
        'EstatusDataGridViewTextBoxColumn
        '
        Me.EstatusDataGridViewTextBoxColumn.DataPropertyName = "estatus"
        Me.EstatusDataGridViewTextBoxColumn.HeaderText = "estatus"
        Me.EstatusDataGridViewTextBoxColumn.MinimumWidth = 6
        Me.EstatusDataGridViewTextBoxColumn.Name = "EstatusDataGridViewTextBoxColumn"
        Me.EstatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.EstatusDataGridViewTextBoxColumn.Visible = False
        Me.EstatusDataGridViewTextBoxColumn.Width = 125
        '
        'texto
        '
        Me.texto.DataPropertyName = "estatus"
        Me.texto.HeaderText = "texto"
        Me.texto.Name = "texto"
        Me.texto.ReadOnly = True
        Me.texto.Visible = False
        '
        'BindingSource
        '
        Me.BindingSource.DataMember = "Data"
        Me.BindingSource.DataSource = Me.DtsReportes
        '
        'DtsReportes
        '
        Me.DtsReportes.DataSetName = "DtsReportes"
        Me.DtsReportes.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 210
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Proceso"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ordpro"
        Me.DataGridViewTextBoxColumn3.HeaderText = "ordpro"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 125
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "codigo"
        Me.DataGridViewTextBoxColumn4.HeaderText = "codigo"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 125
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "producto"
        Me.DataGridViewTextBoxColumn5.HeaderText = "producto"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 125
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "proceso"
        Me.DataGridViewTextBoxColumn6.HeaderText = "proceso"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 125
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "avance"
        Me.DataGridViewTextBoxColumn7.HeaderText = "avance"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 125
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "cantidad"
        Me.DataGridViewTextBoxColumn8.HeaderText = "cantidad"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 125
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "entregado"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn9.HeaderText = "entregado"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "estatus"
        Me.DataGridViewTextBoxColumn10.HeaderText = "estatus"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 125
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "estatus"
        Me.DataGridViewTextBoxColumn11.HeaderText = "estatus"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 79
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "estatus"
        Me.DataGridViewTextBoxColumn12.HeaderText = "texto"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'FrmGen29
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1120, 456)
        Me.Controls.Add(Me.pnlGrafico)
        Me.Controls.Add(Me.pnlFiltro)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.ChartEstadisticas)
        Me.Name = "FrmGen29"
        Me.Text = "FrmGen29"
        CType(Me.ChartEstadisticas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltro.ResumeLayout(False)
        Me.pnlFiltro.PerformLayout()
        CType(Me.nudAnio2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.pnlGrafico.ResumeLayout(False)
        CType(Me.dgvProceso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGrafico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtsReportes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
