Partial Class FrmPln06
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPln06))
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
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.pnlOpciones = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.grbEncabezado = New System.Windows.Forms.GroupBox()
        Me.chkMuestra = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.comboTurnos = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtObservOp = New System.Windows.Forms.TextBox()
        Me.dtpFechaPed = New System.Windows.Forms.DateTimePicker()
        Me.bttnCodigo = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Txtserie = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnFolio = New System.Windows.Forms.Button()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TxtRfc = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grbDetalle = New System.Windows.Forms.GroupBox()
        Me.nudAnio = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbPeriodo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDivProd = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.dtpFechaProd = New System.Windows.Forms.DateTimePicker()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DgvPedidos = New System.Windows.Forms.DataGridView()
        Me.Ccodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cnombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Calmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ccantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cunidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Csegcont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cobserv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CidMov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObserv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.txtTotalProd = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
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
        Me.pnlDivCap = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.tsbCanDiv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnAcepDiv = New System.Windows.Forms.Button()
        Me.rdbDivOrd = New System.Windows.Forms.RadioButton()
        Me.rdbPzaOrd = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtDivCant = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtDivPart = New System.Windows.Forms.TextBox()
        Me.dgvDivPart = New System.Windows.Forms.DataGridView()
        Me.Iclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Idescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlFormulas = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvValorFormula = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.grbEncabezado.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.grbDetalle.SuspendLayout()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.DgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotales.SuspendLayout()
        Me.pnlDivCap.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvDivPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFormulas.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvValorFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(680, 20)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(549, 25)
        Me.pnlMsg.TabIndex = 4
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(-180, 2)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(20, 20)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMensajes.TabIndex = 5
        Me.picMensajes.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(13, 5)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(17, 16)
        Me.LblInfo.TabIndex = 2
        Me.LblInfo.Text = " "
        '
        'pnlOpciones
        '
        Me.pnlOpciones.AutoSize = True
        Me.pnlOpciones.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlOpciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlOpciones.Controls.Add(Me.Label2)
        Me.pnlOpciones.Controls.Add(Me.lblEstado)
        Me.pnlOpciones.Controls.Add(Me.ToolStrip1)
        Me.pnlOpciones.Location = New System.Drawing.Point(0, 0)
        Me.pnlOpciones.Name = "pnlOpciones"
        Me.pnlOpciones.Size = New System.Drawing.Size(652, 64)
        Me.pnlOpciones.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(391, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Estado"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Red
        Me.lblEstado.Location = New System.Drawing.Point(464, 48)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(68, 20)
        Me.lblEstado.TabIndex = 4
        Me.lblEstado.Text = "Estado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbNuevo, Me.ToolStripSeparator1, Me.tsbEliminar, Me.tsbCancelar, Me.tsbGuardar, Me.tsbPrint, Me.ToolStripSeparator2, Me.TsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(39, 4)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(590, 47)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsbNuevo
        '
        Me.TsbNuevo.Image = My.Resources.Resources.nuevo1
        Me.TsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbNuevo.Name = "TsbNuevo"
        Me.TsbNuevo.Size = New System.Drawing.Size(89, 44)
        Me.TsbNuevo.Text = "Nuevo"
        Me.TsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 47)
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = My.Resources.Resources.eliminar2
        Me.tsbEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(92, 44)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = My.Resources.Resources.cancelar
        Me.tsbCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(101, 44)
        Me.tsbCancelar.Text = "Cancelar"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCancelar.ToolTipText = "Cancelar"
        Me.tsbCancelar.Visible = False
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(97, 44)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print2
        Me.tsbPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(114, 44)
        Me.tsbPrint.Text = "Imprimir"
        Me.tsbPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbPrint.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 47)
        '
        'TsbSalir
        '
        Me.TsbSalir.Image = My.Resources.Resources.salir
        Me.TsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSalir.Name = "TsbSalir"
        Me.TsbSalir.Size = New System.Drawing.Size(79, 44)
        Me.TsbSalir.Text = "  Salir "
        Me.TsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'grbEncabezado
        '
        Me.grbEncabezado.Controls.Add(Me.chkMuestra)
        Me.grbEncabezado.Controls.Add(Me.Label11)
        Me.grbEncabezado.Controls.Add(Me.comboTurnos)
        Me.grbEncabezado.Controls.Add(Me.Label7)
        Me.grbEncabezado.Controls.Add(Me.txtObservOp)
        Me.grbEncabezado.Controls.Add(Me.dtpFechaPed)
        Me.grbEncabezado.Controls.Add(Me.bttnCodigo)
        Me.grbEncabezado.Controls.Add(Me.Panel6)
        Me.grbEncabezado.Controls.Add(Me.Panel3)
        Me.grbEncabezado.Controls.Add(Me.Label6)
        Me.grbEncabezado.Controls.Add(Me.Panel12)
        Me.grbEncabezado.Controls.Add(Me.TxtRfc)
        Me.grbEncabezado.Controls.Add(Me.Panel11)
        Me.grbEncabezado.Controls.Add(Me.TxtNombre)
        Me.grbEncabezado.Controls.Add(Me.Panel10)
        Me.grbEncabezado.Controls.Add(Me.TxtCodigo)
        Me.grbEncabezado.Controls.Add(Me.Label5)
        Me.grbEncabezado.Controls.Add(Me.Label4)
        Me.grbEncabezado.Controls.Add(Me.Label3)
        Me.grbEncabezado.Location = New System.Drawing.Point(10, 66)
        Me.grbEncabezado.Name = "grbEncabezado"
        Me.grbEncabezado.Size = New System.Drawing.Size(1690, 205)
        Me.grbEncabezado.TabIndex = 0
        Me.grbEncabezado.TabStop = False
        '
        'chkMuestra
        '
        Me.chkMuestra.AutoSize = True
        Me.chkMuestra.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMuestra.Location = New System.Drawing.Point(1757, 13)
        Me.chkMuestra.Name = "chkMuestra"
        Me.chkMuestra.Size = New System.Drawing.Size(86, 16)
        Me.chkMuestra.TabIndex = 31
        Me.chkMuestra.Text = "OP Muestra"
        Me.chkMuestra.UseVisualStyleBackColor = True
        Me.chkMuestra.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(156, 162)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Jornada Productiva"
        Me.Label11.Visible = False
        '
        'comboTurnos
        '
        Me.comboTurnos.FormattingEnabled = True
        Me.comboTurnos.Location = New System.Drawing.Point(102, 13)
        Me.comboTurnos.Name = "comboTurnos"
        Me.comboTurnos.Size = New System.Drawing.Size(150, 21)
        Me.comboTurnos.TabIndex = 13
        Me.comboTurnos.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(1352, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Observaciones"
        '
        'txtObservOp
        '
        Me.txtObservOp.BackColor = System.Drawing.SystemColors.Control
        Me.txtObservOp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtObservOp.Location = New System.Drawing.Point(1352, 51)
        Me.txtObservOp.Multiline = True
        Me.txtObservOp.Name = "txtObservOp"
        Me.txtObservOp.Size = New System.Drawing.Size(329, 140)
        Me.txtObservOp.TabIndex = 7
        '
        'dtpFechaPed
        '
        Me.dtpFechaPed.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPed.Location = New System.Drawing.Point(28, 32)
        Me.dtpFechaPed.Name = "dtpFechaPed"
        Me.dtpFechaPed.Size = New System.Drawing.Size(224, 20)
        Me.dtpFechaPed.TabIndex = 4
        '
        'bttnCodigo
        '
        Me.bttnCodigo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.bttnCodigo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bttnCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.bttnCodigo.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.bttnCodigo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnCodigo.Location = New System.Drawing.Point(471, 124)
        Me.bttnCodigo.Name = "bttnCodigo"
        Me.bttnCodigo.Size = New System.Drawing.Size(46, 30)
        Me.bttnCodigo.TabIndex = 3
        Me.bttnCodigo.Text = "F3"
        Me.bttnCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bttnCodigo.UseVisualStyleBackColor = False
        Me.bttnCodigo.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel6.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(654, 951)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(373, 27)
        Me.Panel6.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Orden de Producción"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Txtserie)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.btnFolio)
        Me.Panel3.Controls.Add(Me.txtFolio)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Location = New System.Drawing.Point(260, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(317, 100)
        Me.Panel3.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(471, 41)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(152, 54)
        Me.Panel4.TabIndex = 33
        '
        'Txtserie
        '
        Me.Txtserie.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Txtserie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtserie.Location = New System.Drawing.Point(473, 61)
        Me.Txtserie.MaxLength = 100
        Me.Txtserie.Name = "Txtserie"
        Me.Txtserie.Size = New System.Drawing.Size(148, 13)
        Me.Txtserie.TabIndex = 34
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(471, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Serie"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(0, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Folio"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(10, 29)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(460, 63)
        Me.Panel5.TabIndex = 25
        '
        'btnFolio
        '
        Me.btnFolio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFolio.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFolio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnFolio.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolio.Location = New System.Drawing.Point(20, 56)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(46, 30)
        Me.btnFolio.TabIndex = 23
        Me.btnFolio.Text = "F3"
        Me.btnFolio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFolio.UseVisualStyleBackColor = False
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolio.Location = New System.Drawing.Point(73, 63)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(218, 13)
        Me.txtFolio.TabIndex = 1
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(1104, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "RFC"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(615, 112)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(471, 1)
        Me.Panel12.TabIndex = 23
        '
        'TxtRfc
        '
        Me.TxtRfc.BackColor = System.Drawing.SystemColors.Control
        Me.TxtRfc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtRfc.Enabled = False
        Me.TxtRfc.Location = New System.Drawing.Point(637, 130)
        Me.TxtRfc.Name = "TxtRfc"
        Me.TxtRfc.Size = New System.Drawing.Size(426, 13)
        Me.TxtRfc.TabIndex = 12
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(613, 40)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(626, 42)
        Me.Panel11.TabIndex = 22
        '
        'TxtNombre
        '
        Me.TxtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNombre.Enabled = False
        Me.TxtNombre.Location = New System.Drawing.Point(613, 51)
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Size = New System.Drawing.Size(603, 13)
        Me.TxtNombre.TabIndex = 6
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(110, 119)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(365, 1)
        Me.Panel10.TabIndex = 17
        '
        'TxtCodigo
        '
        Me.TxtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.TxtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtCodigo.Enabled = False
        Me.TxtCodigo.Location = New System.Drawing.Point(124, 131)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.Size = New System.Drawing.Size(336, 13)
        Me.TxtCodigo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(615, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Nombre"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(112, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Código"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(10, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Fecha"
        '
        'grbDetalle
        '
        Me.grbDetalle.Controls.Add(Me.nudAnio)
        Me.grbDetalle.Controls.Add(Me.Label14)
        Me.grbDetalle.Controls.Add(Me.Label13)
        Me.grbDetalle.Controls.Add(Me.cmbPeriodo)
        Me.grbDetalle.Controls.Add(Me.Label8)
        Me.grbDetalle.Controls.Add(Me.btnDivProd)
        Me.grbDetalle.Controls.Add(Me.Label65)
        Me.grbDetalle.Controls.Add(Me.dtpFechaProd)
        Me.grbDetalle.Controls.Add(Me.btnGrid)
        Me.grbDetalle.Controls.Add(Me.Panel8)
        Me.grbDetalle.Controls.Add(Me.DgvPedidos)
        Me.grbDetalle.Location = New System.Drawing.Point(10, 280)
        Me.grbDetalle.Name = "grbDetalle"
        Me.grbDetalle.Size = New System.Drawing.Size(1690, 640)
        Me.grbDetalle.TabIndex = 11
        Me.grbDetalle.TabStop = False
        '
        'nudAnio
        '
        Me.nudAnio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.nudAnio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAnio.Location = New System.Drawing.Point(1521, 20)
        Me.nudAnio.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudAnio.Name = "nudAnio"
        Me.nudAnio.ReadOnly = True
        Me.nudAnio.Size = New System.Drawing.Size(124, 19)
        Me.nudAnio.TabIndex = 64
        Me.nudAnio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAnio.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(1411, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "Ejercicio"
        Me.Label14.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(1264, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Periodo"
        Me.Label13.Visible = False
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.FormattingEnabled = True
        Me.cmbPeriodo.Location = New System.Drawing.Point(1322, 13)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(88, 21)
        Me.cmbPeriodo.TabIndex = 61
        Me.cmbPeriodo.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(1300, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "División por capacidad"
        '
        'btnDivProd
        '
        Me.btnDivProd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDivProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDivProd.Image = CType(resources.GetObject("btnDivProd.Image"), System.Drawing.Image)
        Me.btnDivProd.Location = New System.Drawing.Point(1450, 17)
        Me.btnDivProd.Name = "btnDivProd"
        Me.btnDivProd.Size = New System.Drawing.Size(75, 25)
        Me.btnDivProd.TabIndex = 23
        Me.btnDivProd.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Red
        Me.Label65.Location = New System.Drawing.Point(1520, 45)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(154, 13)
        Me.Label65.TabIndex = 57
        Me.Label65.Text = "Supr. Elimina registro"
        '
        'dtpFechaProd
        '
        Me.dtpFechaProd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaProd.Location = New System.Drawing.Point(728, 40)
        Me.dtpFechaProd.Name = "dtpFechaProd"
        Me.dtpFechaProd.Size = New System.Drawing.Size(224, 20)
        Me.dtpFechaProd.TabIndex = 56
        Me.dtpFechaProd.Visible = False
        '
        'btnGrid
        '
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnGrid.Location = New System.Drawing.Point(37, 32)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(26, 21)
        Me.btnGrid.TabIndex = 5
        Me.btnGrid.UseVisualStyleBackColor = True
        Me.btnGrid.Visible = False
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(600, 17)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(467, 33)
        Me.Panel8.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(17, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(206, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Detalles de Documento"
        '
        'DgvPedidos
        '
        Me.DgvPedidos.AllowUserToAddRows = False
        Me.DgvPedidos.AllowUserToDeleteRows = False
        Me.DgvPedidos.AllowUserToResizeColumns = False
        Me.DgvPedidos.AllowUserToResizeRows = False
        Me.DgvPedidos.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvPedidos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPedidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ccodigo, Me.Cnombre, Me.Calmacen, Me.Ccantidad, Me.Cunidad, Me.Csegcont, Me.Cobserv, Me.CidMov, Me.cObserv1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvPedidos.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvPedidos.Location = New System.Drawing.Point(1, 61)
        Me.DgvPedidos.Name = "DgvPedidos"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvPedidos.RowHeadersVisible = False
        Me.DgvPedidos.RowHeadersWidth = 51
        Me.DgvPedidos.Size = New System.Drawing.Size(1680, 570)
        Me.DgvPedidos.TabIndex = 6
        '
        'Ccodigo
        '
        Me.Ccodigo.HeaderText = "Código"
        Me.Ccodigo.Name = "Ccodigo"
        Me.Ccodigo.Width = 140
        '
        'Cnombre
        '
        Me.Cnombre.HeaderText = "Nombre"
        Me.Cnombre.Name = "Cnombre"
        Me.Cnombre.ReadOnly = True
        Me.Cnombre.Width = 317
        '
        'Calmacen
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Calmacen.DefaultCellStyle = DataGridViewCellStyle4
        Me.Calmacen.HeaderText = "Almacén"
        Me.Calmacen.Name = "Calmacen"
        Me.Calmacen.Width = 95
        '
        'Ccantidad
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ccantidad.DefaultCellStyle = DataGridViewCellStyle5
        Me.Ccantidad.HeaderText = "Cantidad"
        Me.Ccantidad.Name = "Ccantidad"
        Me.Ccantidad.Width = 97
        '
        'Cunidad
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Cunidad.DefaultCellStyle = DataGridViewCellStyle6
        Me.Cunidad.HeaderText = "Unidad"
        Me.Cunidad.Name = "Cunidad"
        Me.Cunidad.Width = 110
        '
        'Csegcont
        '
        Me.Csegcont.HeaderText = "Seg. Cont."
        Me.Csegcont.Name = "Csegcont"
        Me.Csegcont.Visible = False
        '
        'Cobserv
        '
        Me.Cobserv.HeaderText = "Observ."
        Me.Cobserv.Name = "Cobserv"
        Me.Cobserv.Visible = False
        '
        'CidMov
        '
        Me.CidMov.HeaderText = "idMov"
        Me.CidMov.Name = "CidMov"
        Me.CidMov.Visible = False
        '
        'cObserv1
        '
        Me.cObserv1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cObserv1.HeaderText = "Observaciones"
        Me.cObserv1.Name = "cObserv1"
        '
        'pnlTotales
        '
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTotales.Controls.Add(Me.Panel36)
        Me.pnlTotales.Controls.Add(Me.txtTotalProd)
        Me.pnlTotales.Controls.Add(Me.Label60)
        Me.pnlTotales.Location = New System.Drawing.Point(830, 930)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(851, 49)
        Me.pnlTotales.TabIndex = 13
        '
        'Panel36
        '
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Location = New System.Drawing.Point(217, 4)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(627, 42)
        Me.Panel36.TabIndex = 20
        '
        'txtTotalProd
        '
        Me.txtTotalProd.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalProd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalProd.Enabled = False
        Me.txtTotalProd.Location = New System.Drawing.Point(219, 18)
        Me.txtTotalProd.Name = "txtTotalProd"
        Me.txtTotalProd.Size = New System.Drawing.Size(603, 13)
        Me.txtTotalProd.TabIndex = 12
        Me.txtTotalProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(3, 8)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(220, 26)
        Me.Label60.TabIndex = 30
        Me.Label60.Text = "Total de productos"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 146
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 317
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn3.HeaderText = "Almacén"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 91
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 77
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn5.HeaderText = "Unidad"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Existencia"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "Precio"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 85
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 88
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DataGridViewTextBoxColumn9.HeaderText = "Seg. Cont."
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Observ."
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "idMov"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'pnlDivCap
        '
        Me.pnlDivCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDivCap.Controls.Add(Me.Panel21)
        Me.pnlDivCap.Controls.Add(Me.GroupBox5)
        Me.pnlDivCap.Location = New System.Drawing.Point(260, 300)
        Me.pnlDivCap.Name = "pnlDivCap"
        Me.pnlDivCap.Size = New System.Drawing.Size(1165, 262)
        Me.pnlDivCap.TabIndex = 23
        Me.pnlDivCap.Visible = False
        '
        'Panel21
        '
        Me.Panel21.AutoSize = True
        Me.Panel21.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel21.Controls.Add(Me.Label41)
        Me.Panel21.Controls.Add(Me.ToolStrip8)
        Me.Panel21.Location = New System.Drawing.Point(1, 1)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(1159, 38)
        Me.Panel21.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label41.Location = New System.Drawing.Point(135, 2)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(166, 27)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "Div. por Capacidad"
        '
        'ToolStrip8
        '
        Me.ToolStrip8.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip8.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.tsbCanDiv, Me.ToolStripSeparator9, Me.ToolStripButton1})
        Me.ToolStrip8.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(120, 33)
        Me.ToolStrip8.TabIndex = 5
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripButton9.Enabled = False
        Me.ToolStripButton9.Image = My.Resources.Resources.si
        Me.ToolStripButton9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(78, 31)
        Me.ToolStripButton9.Text = "Aceptar"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tsbCanDiv
        '
        Me.tsbCanDiv.Image = My.Resources.Resources.cross
        Me.tsbCanDiv.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tsbCanDiv.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCanDiv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCanDiv.Name = "tsbCanDiv"
        Me.tsbCanDiv.Size = New System.Drawing.Size(92, 31)
        Me.tsbCanDiv.Text = "Cancelar"
        Me.tsbCanDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbCanDiv.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 33)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.White
        Me.GroupBox5.Controls.Add(Me.btnAcepDiv)
        Me.GroupBox5.Controls.Add(Me.rdbDivOrd)
        Me.GroupBox5.Controls.Add(Me.rdbPzaOrd)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.txtDivCant)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.txtDivPart)
        Me.GroupBox5.Controls.Add(Me.dgvDivPart)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 46)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1157, 211)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        '
        'btnAcepDiv
        '
        Me.btnAcepDiv.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnAcepDiv.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAcepDiv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnAcepDiv.Image = CType(resources.GetObject("btnAcepDiv.Image"), System.Drawing.Image)
        Me.btnAcepDiv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAcepDiv.Location = New System.Drawing.Point(998, 15)
        Me.btnAcepDiv.Name = "btnAcepDiv"
        Me.btnAcepDiv.Size = New System.Drawing.Size(129, 38)
        Me.btnAcepDiv.TabIndex = 20
        Me.btnAcepDiv.Text = "Calcular"
        Me.btnAcepDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAcepDiv.UseVisualStyleBackColor = False
        '
        'rdbDivOrd
        '
        Me.rdbDivOrd.AutoSize = True
        Me.rdbDivOrd.Location = New System.Drawing.Point(105, 73)
        Me.rdbDivOrd.Name = "rdbDivOrd"
        Me.rdbDivOrd.Size = New System.Drawing.Size(116, 17)
        Me.rdbDivOrd.TabIndex = 14
        Me.rdbDivOrd.Text = "División de orden"
        Me.rdbDivOrd.UseVisualStyleBackColor = True
        '
        'rdbPzaOrd
        '
        Me.rdbPzaOrd.AutoSize = True
        Me.rdbPzaOrd.Checked = True
        Me.rdbPzaOrd.Location = New System.Drawing.Point(9, 72)
        Me.rdbPzaOrd.Name = "rdbPzaOrd"
        Me.rdbPzaOrd.Size = New System.Drawing.Size(99, 17)
        Me.rdbPzaOrd.TabIndex = 17
        Me.rdbPzaOrd.TabStop = True
        Me.rdbPzaOrd.Text = "Piezas por orden"
        Me.rdbPzaOrd.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label42.Location = New System.Drawing.Point(6, 54)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 13)
        Me.Label42.TabIndex = 11
        Me.Label42.Text = "Unidades"
        '
        'txtDivCant
        '
        Me.txtDivCant.Enabled = False
        Me.txtDivCant.Location = New System.Drawing.Point(105, 37)
        Me.txtDivCant.Name = "txtDivCant"
        Me.txtDivCant.Size = New System.Drawing.Size(88, 20)
        Me.txtDivCant.TabIndex = 6
        Me.txtDivCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label40.Location = New System.Drawing.Point(105, 21)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 13)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "Cantidad"
        '
        'txtDivPart
        '
        Me.txtDivPart.Location = New System.Drawing.Point(909, 26)
        Me.txtDivPart.Name = "txtDivPart"
        Me.txtDivPart.Size = New System.Drawing.Size(69, 20)
        Me.txtDivPart.TabIndex = 5
        Me.txtDivPart.Text = "1"
        Me.txtDivPart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvDivPart
        '
        Me.dgvDivPart.AllowUserToAddRows = False
        Me.dgvDivPart.AllowUserToDeleteRows = False
        Me.dgvDivPart.AllowUserToResizeColumns = False
        Me.dgvDivPart.AllowUserToResizeRows = False
        Me.dgvDivPart.BackgroundColor = System.Drawing.Color.White
        Me.dgvDivPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDivPart.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvDivPart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDivPart.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Iclave, Me.Idescrip, Me.Iident})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDivPart.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvDivPart.Location = New System.Drawing.Point(270, 55)
        Me.dgvDivPart.MultiSelect = False
        Me.dgvDivPart.Name = "dgvDivPart"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDivPart.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvDivPart.RowHeadersVisible = False
        Me.dgvDivPart.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgvDivPart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDivPart.Size = New System.Drawing.Size(883, 148)
        Me.dgvDivPart.StandardTab = True
        Me.dgvDivPart.TabIndex = 12
        '
        'Iclave
        '
        Me.Iclave.DataPropertyName = "clave"
        Me.Iclave.HeaderText = "Partidas"
        Me.Iclave.Name = "Iclave"
        Me.Iclave.ReadOnly = True
        Me.Iclave.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Iclave.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Iclave.Width = 131
        '
        'Idescrip
        '
        Me.Idescrip.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Idescrip.DataPropertyName = "descrip"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Idescrip.DefaultCellStyle = DataGridViewCellStyle15
        Me.Idescrip.HeaderText = "Cantidad"
        Me.Idescrip.Name = "Idescrip"
        Me.Idescrip.ReadOnly = True
        Me.Idescrip.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Idescrip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iident
        '
        Me.Iident.DataPropertyName = "ident"
        Me.Iident.HeaderText = "ident"
        Me.Iident.Name = "Iident"
        Me.Iident.Visible = False
        '
        'pnlFormulas
        '
        Me.pnlFormulas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFormulas.Controls.Add(Me.Panel2)
        Me.pnlFormulas.Controls.Add(Me.GroupBox1)
        Me.pnlFormulas.Location = New System.Drawing.Point(1100, 301)
        Me.pnlFormulas.Name = "pnlFormulas"
        Me.pnlFormulas.Size = New System.Drawing.Size(589, 587)
        Me.pnlFormulas.TabIndex = 14
        Me.pnlFormulas.Visible = False
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Location = New System.Drawing.Point(0, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(575, 30)
        Me.Panel2.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(116, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(332, 25)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Modificar valores de las fómulas"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(110, 23)
        Me.ToolStrip2.TabIndex = 5
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripButton2.Image = My.Resources.Resources.si
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(74, 20)
        Me.ToolStripButton2.Text = "Aceptar"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.cross
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(86, 20)
        Me.ToolStripButton3.Text = "Cancelar"
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(86, 20)
        Me.ToolStripButton4.Text = "ToolStripButton1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.dgvValorFormula)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(573, 531)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'dgvValorFormula
        '
        Me.dgvValorFormula.AllowUserToAddRows = False
        Me.dgvValorFormula.AllowUserToDeleteRows = False
        Me.dgvValorFormula.AllowUserToResizeColumns = False
        Me.dgvValorFormula.AllowUserToResizeRows = False
        Me.dgvValorFormula.BackgroundColor = System.Drawing.Color.White
        Me.dgvValorFormula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValorFormula.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvValorFormula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvValorFormula.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValorFormula.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvValorFormula.Location = New System.Drawing.Point(2, 5)
        Me.dgvValorFormula.MultiSelect = False
        Me.dgvValorFormula.Name = "dgvValorFormula"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvValorFormula.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvValorFormula.RowHeadersVisible = False
        Me.dgvValorFormula.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvValorFormula.Size = New System.Drawing.Size(569, 522)
        Me.dgvValorFormula.StandardTab = True
        Me.dgvValorFormula.TabIndex = 8
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 180
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "descrip"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn13.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 359
        '
        'FrmPln06
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1710, 990)
        Me.Controls.Add(Me.pnlFormulas)
        Me.Controls.Add(Me.pnlDivCap)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.grbDetalle)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlOpciones)
        Me.Controls.Add(Me.grbEncabezado)
        Me.Name = "FrmPln06"
        Me.Text = "FrmPln06"
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpciones.ResumeLayout(False)
        Me.pnlOpciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grbEncabezado.ResumeLayout(False)
        Me.grbEncabezado.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grbDetalle.ResumeLayout(False)
        Me.grbDetalle.PerformLayout()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.DgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.pnlDivCap.ResumeLayout(False)
        Me.pnlDivCap.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.dgvDivPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFormulas.ResumeLayout(False)
        Me.pnlFormulas.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvValorFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
