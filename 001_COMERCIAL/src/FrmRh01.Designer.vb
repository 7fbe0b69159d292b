<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRh01
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'Do not modify it using the code editor.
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRh01))
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmbTurnos = New System.Windows.Forms.ComboBox()
		Me.dtpDiaNoLaboral = New System.Windows.Forms.DateTimePicker()
		Me.cmbConcepto = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.pnlMaquinas = New System.Windows.Forms.Panel()
		Me.cmdF3 = New System.Windows.Forms.Button()
		Me.Panel13 = New System.Windows.Forms.Panel()
		Me.txtNombreM = New System.Windows.Forms.TextBox()
		Me.Panel14 = New System.Windows.Forms.Panel()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtCodigoM = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.dgvDiasNoLab = New System.Windows.Forms.DataGridView()
		Me.nfecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nturno = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nmaquina = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nnombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nconcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nidtblconce = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nidtblturno = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.pnlMenu = New System.Windows.Forms.Panel()
		Me.tstMenu = New System.Windows.Forms.ToolStrip()
		Me.tstNuevo = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.tstGuardar = New System.Windows.Forms.ToolStripButton()
		Me.tstEliminar = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.tstSalir = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.pnlMsg = New System.Windows.Forms.Panel()
		Me.picMensajes = New System.Windows.Forms.PictureBox()
		Me.lblMensajes = New System.Windows.Forms.Label()
		Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
		Me.dgvTurnosNoLab = New System.Windows.Forms.DataGridView()
		Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.turno = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.idturno = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.Panel8 = New System.Windows.Forms.Panel()
		Me.Label9 = New System.Windows.Forms.Label()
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
		Me.pnlMaquinas.SuspendLayout()
		CType(Me.dgvDiasNoLab, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlMenu.SuspendLayout()
		Me.tstMenu.SuspendLayout()
		Me.pnlMsg.SuspendLayout()
		CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvTurnosNoLab, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.Panel5.SuspendLayout()
		Me.Panel8.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(4, 59)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(260, 19)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Ciclo de Producción No Laboral"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Location = New System.Drawing.Point(188, 127)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(76, 13)
		Me.Label1.TabIndex = 19
		Me.Label1.Text = "Día no laboral"
		'
		'cmbTurnos
		'
		Me.cmbTurnos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTurnos.FormattingEnabled = True
		Me.cmbTurnos.ItemHeight = 13
		Me.cmbTurnos.Location = New System.Drawing.Point(779, 32)
		Me.cmbTurnos.Name = "cmbTurnos"
		Me.cmbTurnos.Size = New System.Drawing.Size(312, 21)
		Me.cmbTurnos.TabIndex = 5
		'
		'dtpDiaNoLaboral
		'
		Me.dtpDiaNoLaboral.CustomFormat = "dd/MM/yyyy"
		Me.dtpDiaNoLaboral.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpDiaNoLaboral.Location = New System.Drawing.Point(0, 0)
		Me.dtpDiaNoLaboral.Name = "dtpDiaNoLaboral"
		Me.dtpDiaNoLaboral.Size = New System.Drawing.Size(104, 20)
		Me.dtpDiaNoLaboral.TabIndex = 21
		'
		'cmbConcepto
		'
		Me.cmbConcepto.DisplayMember = "descrip"
		Me.cmbConcepto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbConcepto.FormattingEnabled = True
		Me.cmbConcepto.ItemHeight = 13
		Me.cmbConcepto.Location = New System.Drawing.Point(85, 3)
		Me.cmbConcepto.Name = "cmbConcepto"
		Me.cmbConcepto.Size = New System.Drawing.Size(334, 21)
		Me.cmbConcepto.TabIndex = 1
		Me.cmbConcepto.ValueMember = "ident"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Location = New System.Drawing.Point(10, 7)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(54, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Concepto"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Location = New System.Drawing.Point(664, 36)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(109, 13)
		Me.Label6.TabIndex = 0
		Me.Label6.Text = "Centros de Trabajo"
		'
		'pnlMaquinas
		'
		Me.pnlMaquinas.BackColor = System.Drawing.SystemColors.Control
		Me.pnlMaquinas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlMaquinas.Controls.Add(Me.cmdF3)
		Me.pnlMaquinas.Controls.Add(Me.txtNombreM)
		Me.pnlMaquinas.Controls.Add(Me.Panel13)
		Me.pnlMaquinas.Controls.Add(Me.Label2)
		Me.pnlMaquinas.Controls.Add(Me.cmbTurnos)
		Me.pnlMaquinas.Controls.Add(Me.txtCodigoM)
		Me.pnlMaquinas.Controls.Add(Me.Panel14)
		Me.pnlMaquinas.Controls.Add(Me.Label7)
		Me.pnlMaquinas.Controls.Add(Me.Label8)
		Me.pnlMaquinas.Location = New System.Drawing.Point(2, 87)
		Me.pnlMaquinas.Name = "pnlMaquinas"
		Me.pnlMaquinas.Size = New System.Drawing.Size(1096, 65)
		Me.pnlMaquinas.TabIndex = 14
		'
		'cmdF3
		'
		Me.cmdF3.Image = My.Resources.Resources.magnifier_zoom_actual_equal
		Me.cmdF3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdF3.Location = New System.Drawing.Point(255, 3)
		Me.cmdF3.Name = "cmdF3"
		Me.cmdF3.Size = New System.Drawing.Size(59, 29)
		Me.cmdF3.TabIndex = 55
		Me.cmdF3.Text = "F3"
		Me.cmdF3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.cmdF3.UseVisualStyleBackColor = True
		'
		'Panel13
		'
		Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel13.Location = New System.Drawing.Point(779, 4)
		Me.Panel13.Name = "Panel13"
		Me.Panel13.Size = New System.Drawing.Size(314, 21)
		Me.Panel13.TabIndex = 53
		'
		'txtNombreM
		'
		Me.txtNombreM.BackColor = System.Drawing.SystemColors.Control
		Me.txtNombreM.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtNombreM.Enabled = False
		Me.txtNombreM.Location = New System.Drawing.Point(780, 5)
		Me.txtNombreM.Name = "txtNombreM"
		Me.txtNombreM.ReadOnly = True
		Me.txtNombreM.Size = New System.Drawing.Size(299, 14)
		Me.txtNombreM.TabIndex = 4
		'
		'Panel14
		'
		Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel14.Location = New System.Drawing.Point(177, 4)
		Me.Panel14.Name = "Panel14"
		Me.Panel14.Size = New System.Drawing.Size(73, 21)
		Me.Panel14.TabIndex = 52
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label7.Location = New System.Drawing.Point(725, 9)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(41, 13)
		Me.Label7.TabIndex = 4
		Me.Label7.Text = "Nombre"
		'
		'txtCodigoM
		'
		Me.txtCodigoM.BackColor = System.Drawing.SystemColors.Control
		Me.txtCodigoM.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtCodigoM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.txtCodigoM.Location = New System.Drawing.Point(178, 5)
		Me.txtCodigoM.Name = "txtCodigoM"
		Me.txtCodigoM.Size = New System.Drawing.Size(71, 14)
		Me.txtCodigoM.TabIndex = 0
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label8.Location = New System.Drawing.Point(119, 9)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(40, 13)
		Me.Label8.TabIndex = 2
		Me.Label8.Text = "Código"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
		'
		'dgvDiasNoLab
		'
		Me.dgvDiasNoLab.AllowUserToAddRows = False
		Me.dgvDiasNoLab.AllowUserToDeleteRows = False
		Me.dgvDiasNoLab.AllowUserToResizeColumns = False
		Me.dgvDiasNoLab.AllowUserToResizeRows = False
		Me.dgvDiasNoLab.BackgroundColor = System.Drawing.Color.White
		Me.dgvDiasNoLab.BorderStyle = System.Windows.Forms.BorderStyle.None
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvDiasNoLab.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dgvDiasNoLab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvDiasNoLab.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nfecha, Me.nturno, Me.nmaquina, Me.nnombre, Me.nconcepto, Me.nidtblconce, Me.nidtblturno})
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvDiasNoLab.DefaultCellStyle = DataGridViewCellStyle2
		Me.dgvDiasNoLab.Location = New System.Drawing.Point(187, 150)
		Me.dgvDiasNoLab.MultiSelect = False
		Me.dgvDiasNoLab.Name = "dgvDiasNoLab"
		Me.dgvDiasNoLab.ReadOnly = True
		Me.dgvDiasNoLab.RowHeadersVisible = False
		Me.dgvDiasNoLab.RowHeadersWidth = 20
		Me.dgvDiasNoLab.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.dgvDiasNoLab.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvDiasNoLab.Size = New System.Drawing.Size(1096, 498)
		Me.dgvDiasNoLab.TabIndex = 4
		'
		'nfecha
		'
		Me.nfecha.DataPropertyName = "fecha"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.nfecha.DefaultCellStyle = DataGridViewCellStyle3
		Me.nfecha.HeaderText = "Fecha"
		Me.nfecha.Name = "nfecha"
		Me.nfecha.ReadOnly = True
		Me.nfecha.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.nfecha.Width = 110
		'
		'nturno
		'
		Me.nturno.DataPropertyName = "Turno"
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.nturno.DefaultCellStyle = DataGridViewCellStyle4
		Me.nturno.HeaderText = "Ciclo de Producción"
		Me.nturno.Name = "nturno"
		Me.nturno.ReadOnly = True
		Me.nturno.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.nturno.Width = 145
		'
		'nmaquina
		'
		Me.nmaquina.DataPropertyName = "maquina"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.nmaquina.DefaultCellStyle = DataGridViewCellStyle5
		Me.nmaquina.HeaderText = "Clave CT. "
		Me.nmaquina.Name = "nmaquina"
		Me.nmaquina.ReadOnly = True
		Me.nmaquina.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.nmaquina.Width = 110
		'
		'nnombre
		'
		Me.nnombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		Me.nnombre.DataPropertyName = "nombre"
		Me.nnombre.HeaderText = "Centro de Trabajo / Nombre del Ciclo de Producción"
		Me.nnombre.Name = "nnombre"
		Me.nnombre.ReadOnly = True
		Me.nnombre.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		'
		'nconcepto
		'
		Me.nconcepto.DataPropertyName = "concepto"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.nconcepto.DefaultCellStyle = DataGridViewCellStyle6
		Me.nconcepto.HeaderText = "Concepto"
		Me.nconcepto.Name = "nconcepto"
		Me.nconcepto.ReadOnly = True
		Me.nconcepto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.nconcepto.Width = 145
		'
		'nidtblconce
		'
		Me.nidtblconce.DataPropertyName = "idtblconce"
		Me.nidtblconce.HeaderText = "idtblconce"
		Me.nidtblconce.Name = "nidtblconce"
		Me.nidtblconce.ReadOnly = True
		Me.nidtblconce.Visible = False
		'
		'nidtblturno
		'
		Me.nidtblturno.DataPropertyName = "idtblturno"
		Me.nidtblturno.HeaderText = "idtblturno"
		Me.nidtblturno.Name = "nidtblturno"
		Me.nidtblturno.ReadOnly = True
		Me.nidtblturno.Visible = False
		'
		'pnlMenu
		'
		Me.pnlMenu.AutoSize = True
		Me.pnlMenu.BackColor = System.Drawing.SystemColors.Control
		Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
		Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.pnlMenu.Controls.Add(Me.tstMenu)
		Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
		Me.pnlMenu.Name = "pnlMenu"
		Me.pnlMenu.Size = New System.Drawing.Size(1184, 56)
		Me.pnlMenu.TabIndex = 31
		'
		'tstMenu
		'
		Me.tstMenu.BackColor = System.Drawing.Color.Transparent
		Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.tstMenu.ImageScalingSize = New System.Drawing.Size(25, 25)
		Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstNuevo, Me.ToolStripSeparator5, Me.tstGuardar, Me.tstEliminar, Me.ToolStripSeparator6, Me.tstSalir})
		Me.tstMenu.Location = New System.Drawing.Point(4, 4)
		Me.tstMenu.Name = "tstMenu"
		Me.tstMenu.Size = New System.Drawing.Size(339, 49)
		Me.tstMenu.TabIndex = 4
		Me.tstMenu.TabStop = True
		Me.tstMenu.Text = "ToolStrip1"
		'
		'tstNuevo
		'
		Me.tstNuevo.Image = My.Resources.Resources.nuevo1
		Me.tstNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.tstNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tstNuevo.Name = "tstNuevo"
		Me.tstNuevo.Size = New System.Drawing.Size(77, 46)
		Me.tstNuevo.Text = "Nuevo"
		Me.tstNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.tstNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 54)
		'
		'tstGuardar
		'
		Me.tstGuardar.Image = My.Resources.Resources.guardar1
		Me.tstGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.tstGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tstGuardar.Name = "tstGuardar"
		Me.tstGuardar.Size = New System.Drawing.Size(86, 46)
		Me.tstGuardar.Text = "Guardar"
		Me.tstGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.tstGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		'
		'tstEliminar
		'
		Me.tstEliminar.Image = My.Resources.Resources.eliminar2
		Me.tstEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.tstEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tstEliminar.Name = "tstEliminar"
		Me.tstEliminar.Size = New System.Drawing.Size(81, 46)
		Me.tstEliminar.Text = "Eliminar"
		Me.tstEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.tstEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 54)
		'
		'tstSalir
		'
		Me.tstSalir.Image = My.Resources.Resources.salir
		Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tstSalir.Name = "tstSalir"
		Me.tstSalir.Size = New System.Drawing.Size(62, 46)
		Me.tstSalir.Text = "Salir"
		Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
		'
		'pnlMsg
		'
		Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
		Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
		Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.pnlMsg.Controls.Add(Me.picMensajes)
		Me.pnlMsg.Controls.Add(Me.lblMensajes)
		Me.pnlMsg.Location = New System.Drawing.Point(187, 56)
		Me.pnlMsg.Name = "pnlMsg"
		Me.pnlMsg.Size = New System.Drawing.Size(1097, 30)
		Me.pnlMsg.TabIndex = 33
		'
		'picMensajes
		'
		Me.picMensajes.BackColor = System.Drawing.Color.Transparent
		Me.picMensajes.Image = My.Resources.Resources.Info
		Me.picMensajes.Location = New System.Drawing.Point(6, 7)
		Me.picMensajes.Name = "picMensajes"
		Me.picMensajes.Size = New System.Drawing.Size(17, 17)
		Me.picMensajes.TabIndex = 7
		Me.picMensajes.TabStop = False
		'
		'lblMensajes
		'
		Me.lblMensajes.AutoSize = True
		Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
		Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblMensajes.Location = New System.Drawing.Point(29, 8)
		Me.lblMensajes.Name = "lblMensajes"
		Me.lblMensajes.Size = New System.Drawing.Size(10, 15)
		Me.lblMensajes.TabIndex = 12
		Me.lblMensajes.Text = "a"
		'
		'dgvTurnosNoLab
		'
		Me.dgvTurnosNoLab.AllowUserToAddRows = False
		Me.dgvTurnosNoLab.AllowUserToDeleteRows = False
		Me.dgvTurnosNoLab.AllowUserToResizeColumns = False
		Me.dgvTurnosNoLab.AllowUserToResizeRows = False
		Me.dgvTurnosNoLab.BackgroundColor = System.Drawing.Color.White
		Me.dgvTurnosNoLab.BorderStyle = System.Windows.Forms.BorderStyle.None
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvTurnosNoLab.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
		Me.dgvTurnosNoLab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvTurnosNoLab.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fecha, Me.turno, Me.nombre, Me.idturno})
		Me.dgvTurnosNoLab.Location = New System.Drawing.Point(575, 263)
		Me.dgvTurnosNoLab.MultiSelect = False
		Me.dgvTurnosNoLab.Name = "dgvTurnosNoLab"
		Me.dgvTurnosNoLab.ReadOnly = True
		Me.dgvTurnosNoLab.RowHeadersVisible = False
		Me.dgvTurnosNoLab.RowHeadersWidth = 25
		Me.dgvTurnosNoLab.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.dgvTurnosNoLab.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgvTurnosNoLab.Size = New System.Drawing.Size(605, 297)
		Me.dgvTurnosNoLab.TabIndex = 56
		'
		'fecha
		'
		Me.fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.fecha.DefaultCellStyle = DataGridViewCellStyle8
		Me.fecha.HeaderText = "Fecha"
		Me.fecha.Name = "fecha"
		Me.fecha.ReadOnly = True
		Me.fecha.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.fecha.Width = 93
		'
		'turno
		'
		Me.turno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.turno.DefaultCellStyle = DataGridViewCellStyle9
		Me.turno.HeaderText = "Ciclo de Producción"
		Me.turno.Name = "turno"
		Me.turno.ReadOnly = True
		Me.turno.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.turno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.turno.Width = 122
		'
		'nombre
		'
		Me.nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		Me.nombre.HeaderText = "Nombre del Ciclo de Producción"
		Me.nombre.Name = "nombre"
		Me.nombre.ReadOnly = True
		Me.nombre.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'idturno
		'
		Me.idturno.HeaderText = "idturno"
		Me.idturno.Name = "idturno"
		Me.idturno.ReadOnly = True
		Me.idturno.Visible = False
		Me.idturno.Width = 50
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.SystemColors.Control
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.cmbConcepto)
		Me.Panel1.Location = New System.Drawing.Point(745, 34)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(421, 27)
		Me.Panel1.TabIndex = 59
		'
		'Panel5
		'
		Me.Panel5.BackColor = System.Drawing.SystemColors.Control
		Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel5.Controls.Add(Me.dtpDiaNoLaboral)
		Me.Panel5.Location = New System.Drawing.Point(313, 119)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(106, 22)
		Me.Panel5.TabIndex = 60
		'
		'Panel8
		'
		Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Panel8.BackColor = System.Drawing.Color.Transparent
		Me.Panel8.BackgroundImage = My.Resources.Resources.pestana
		Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Panel8.Controls.Add(Me.Label9)
		Me.Panel8.Location = New System.Drawing.Point(575, 560)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Size = New System.Drawing.Size(605, 35)
		Me.Panel8.TabIndex = 62
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
		Me.Label9.Location = New System.Drawing.Point(6, 12)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(122, 15)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "Ciclo de Producción"
		'
		'DataGridViewTextBoxColumn1
		'
		Me.DataGridViewTextBoxColumn1.DataPropertyName = "fecha"
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
		Me.DataGridViewTextBoxColumn1.HeaderText = "Fecha"
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn1.Width = 115
		'
		'DataGridViewTextBoxColumn2
		'
		Me.DataGridViewTextBoxColumn2.DataPropertyName = "Turno"
		DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
		Me.DataGridViewTextBoxColumn2.HeaderText = "Ciclo de Producción"
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn2.Width = 145
		'
		'DataGridViewTextBoxColumn3
		'
		Me.DataGridViewTextBoxColumn3.DataPropertyName = "maquina"
		DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
		Me.DataGridViewTextBoxColumn3.HeaderText = "Clave CT. "
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn3.Width = 65
		'
		'DataGridViewTextBoxColumn4
		'
		Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		Me.DataGridViewTextBoxColumn4.DataPropertyName = "nombre"
		Me.DataGridViewTextBoxColumn4.HeaderText = "Centro de Trabajo / Nombre del Ciclo de Producción"
		Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
		Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		'
		'DataGridViewTextBoxColumn5
		'
		Me.DataGridViewTextBoxColumn5.DataPropertyName = "concepto"
		DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle13
		Me.DataGridViewTextBoxColumn5.HeaderText = "Concepto"
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn5.Width = 145
		'
		'DataGridViewTextBoxColumn6
		'
		Me.DataGridViewTextBoxColumn6.DataPropertyName = "idtblconce"
		Me.DataGridViewTextBoxColumn6.HeaderText = "idtblconce"
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		Me.DataGridViewTextBoxColumn6.Visible = False
		'
		'DataGridViewTextBoxColumn7
		'
		Me.DataGridViewTextBoxColumn7.DataPropertyName = "idtblturno"
		Me.DataGridViewTextBoxColumn7.HeaderText = "idtblturno"
		Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
		Me.DataGridViewTextBoxColumn7.Visible = False
		'
		'DataGridViewTextBoxColumn8
		'
		Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle14
		Me.DataGridViewTextBoxColumn8.HeaderText = "Fecha"
		Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
		Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn8.Width = 93
		'
		'DataGridViewTextBoxColumn9
		'
		Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle15
		Me.DataGridViewTextBoxColumn9.HeaderText = "Ciclo de Producción"
		Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
		Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn9.Width = 122
		'
		'DataGridViewTextBoxColumn10
		'
		Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		Me.DataGridViewTextBoxColumn10.HeaderText = "Nombre del Ciclo de Producción"
		Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
		Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn11
		'
		Me.DataGridViewTextBoxColumn11.HeaderText = "idturno"
		Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
		Me.DataGridViewTextBoxColumn11.Visible = False
		Me.DataGridViewTextBoxColumn11.Width = 50
		'
		'FrmRh01
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1312, 751)
		Me.Controls.Add(Me.Panel8)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Panel5)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.dgvTurnosNoLab)
		Me.Controls.Add(Me.dgvDiasNoLab)
		Me.Controls.Add(Me.pnlMsg)
		Me.Controls.Add(Me.pnlMenu)
		Me.Controls.Add(Me.pnlMaquinas)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "FrmRh01"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Dias no laborales"
		Me.pnlMaquinas.ResumeLayout(False)
		Me.pnlMaquinas.PerformLayout()
		CType(Me.dgvDiasNoLab, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlMenu.ResumeLayout(False)
		Me.pnlMenu.PerformLayout()
		Me.tstMenu.ResumeLayout(False)
		Me.tstMenu.PerformLayout()
		Me.pnlMsg.ResumeLayout(False)
		Me.pnlMsg.PerformLayout()
		CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvTurnosNoLab, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.Panel5.ResumeLayout(False)
		Me.Panel8.ResumeLayout(False)
		Me.Panel8.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents pnlMaquinas As System.Windows.Forms.Panel
	Friend WithEvents cmdF3 As Button
	Friend WithEvents Panel13 As Panel
	Friend WithEvents txtNombreM As TextBox
	Friend WithEvents Panel14 As Panel
	Friend WithEvents Label7 As Label
	Friend WithEvents txtCodigoM As TextBox
	Friend WithEvents Label8 As Label
	Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
	Friend WithEvents Label6 As Label
	Friend WithEvents cmbConcepto As ComboBox
	Friend WithEvents dtpDiaNoLaboral As DateTimePicker
	Friend WithEvents Label2 As Label
	Friend WithEvents Label1 As Label
	Friend WithEvents cmbTurnos As ComboBox
	Friend WithEvents dgvDiasNoLab As DataGridView
	Friend WithEvents pnlMenu As Panel
	Friend WithEvents tstMenu As ToolStrip
	Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
	Friend WithEvents tstNuevo As ToolStripButton
	Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
	Friend WithEvents tstGuardar As ToolStripButton
	Friend WithEvents tstEliminar As ToolStripButton
	Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
	Friend WithEvents tstSalir As ToolStripButton
	Friend WithEvents lblMensajes As Label
	Friend WithEvents picMensajes As PictureBox
	Friend WithEvents pnlMsg As Panel
	Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
	Friend WithEvents dgvTurnosNoLab As DataGridView
	Friend WithEvents fecha As DataGridViewTextBoxColumn
	Friend WithEvents turno As DataGridViewTextBoxColumn
	Friend WithEvents nombre As DataGridViewTextBoxColumn
	Friend WithEvents idturno As DataGridViewTextBoxColumn
	Friend WithEvents Panel1 As Panel
	Friend WithEvents Panel5 As Panel
	Friend WithEvents nfecha As DataGridViewTextBoxColumn
	Friend WithEvents nturno As DataGridViewTextBoxColumn
	Friend WithEvents nmaquina As DataGridViewTextBoxColumn
	Friend WithEvents nnombre As DataGridViewTextBoxColumn
	Friend WithEvents nconcepto As DataGridViewTextBoxColumn
	Friend WithEvents nidtblconce As DataGridViewTextBoxColumn
	Friend WithEvents nidtblturno As DataGridViewTextBoxColumn
	Friend WithEvents Panel8 As Panel
	Friend WithEvents Label9 As Label
	Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
End Class
