Partial Class FrmVts03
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvPedidos = New System.Windows.Forms.DataGridView()
        Me.folioP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtPObserva = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtPCliente = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtPPCliente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPFCliente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtPFecha = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvDetallesP = New System.Windows.Forms.DataGridView()
        Me.folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigoD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unidD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaplan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlDPartida = New System.Windows.Forms.Panel()
        Me.txtUMedida1 = New System.Windows.Forms.TextBox()
        Me.txtUMedida2 = New System.Windows.Forms.TextBox()
        Me.dtpDFechaEN = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpDFechaEP = New System.Windows.Forms.DateTimePicker()
        Me.dtpDFechaCliN = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtDPrecio = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtDCantPar = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtDCantSur = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDObserva = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtDFechaEnt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtDFechaCli = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.dgvEntregasP = New System.Windows.Forms.DataGridView()
        Me.cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechanue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidadr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.dtpFechaCam = New System.Windows.Forms.DateTimePicker()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.mskAcceso = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblEdo = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstGuardarCambiosP = New System.Windows.Forms.ToolStripButton()
        Me.tstEntregasP = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tstCrearEP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstEliminarEP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstGuardarCambiosEP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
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
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvDetallesP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDPartida.SuspendLayout()
        CType(Me.dgvEntregasP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvPedidos
        '
        Me.dgvPedidos.AllowUserToAddRows = False
        Me.dgvPedidos.AllowUserToDeleteRows = False
        Me.dgvPedidos.AllowUserToResizeColumns = False
        Me.dgvPedidos.AllowUserToResizeRows = False
        Me.dgvPedidos.BackgroundColor = System.Drawing.Color.White
        Me.dgvPedidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPedidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.folioP, Me.nombreP})
        Me.dgvPedidos.Location = New System.Drawing.Point(252, 95)
        Me.dgvPedidos.MultiSelect = False
        Me.dgvPedidos.Name = "dgvPedidos"
        Me.dgvPedidos.ReadOnly = True
        Me.dgvPedidos.RowHeadersVisible = False
        Me.dgvPedidos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedidos.Size = New System.Drawing.Size(335, 339)
        Me.dgvPedidos.StandardTab = True
        Me.dgvPedidos.TabIndex = 1
        '
        'folioP
        '
        Me.folioP.DataPropertyName = "folioP"
        Me.folioP.HeaderText = "Código"
        Me.folioP.Name = "folioP"
        Me.folioP.ReadOnly = True
        Me.folioP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.folioP.Width = 75
        '
        'nombreP
        '
        Me.nombreP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nombreP.DataPropertyName = "nombreP"
        Me.nombreP.HeaderText = "Nombre"
        Me.nombreP.Name = "nombreP"
        Me.nombreP.ReadOnly = True
        Me.nombreP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtPObserva)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.txtPCliente)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.txtPPCliente)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.txtPFCliente)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.txtPFecha)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Location = New System.Drawing.Point(593, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(679, 295)
        Me.Panel2.TabIndex = 10001
        '
        'txtPObserva
        '
        Me.txtPObserva.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPObserva.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPObserva.Location = New System.Drawing.Point(295, 31)
        Me.txtPObserva.Multiline = True
        Me.txtPObserva.Name = "txtPObserva"
        Me.txtPObserva.Size = New System.Drawing.Size(362, 33)
        Me.txtPObserva.TabIndex = 7
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(296, 29)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(370, 37)
        Me.Panel6.TabIndex = 21
        '
        'txtPCliente
        '
        Me.txtPCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtPCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPCliente.Location = New System.Drawing.Point(70, 30)
        Me.txtPCliente.Name = "txtPCliente"
        Me.txtPCliente.ReadOnly = True
        Me.txtPCliente.Size = New System.Drawing.Size(202, 13)
        Me.txtPCliente.TabIndex = 5
        Me.txtPCliente.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(295, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(362, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Observaciones del Pedido"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(70, 83)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(227, 1)
        Me.Panel3.TabIndex = 19
        '
        'txtPPCliente
        '
        Me.txtPPCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtPPCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPPCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPPCliente.Location = New System.Drawing.Point(80, 90)
        Me.txtPPCliente.Name = "txtPPCliente"
        Me.txtPPCliente.Size = New System.Drawing.Size(225, 14)
        Me.txtPPCliente.TabIndex = 2
        Me.txtPPCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(66, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Pedido del Cliente"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(70, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(202, 1)
        Me.Panel1.TabIndex = 17
        '
        'txtPFCliente
        '
        Me.txtPFCliente.BackColor = System.Drawing.SystemColors.Control
        Me.txtPFCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPFCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPFCliente.Location = New System.Drawing.Point(80, 29)
        Me.txtPFCliente.Name = "txtPFCliente"
        Me.txtPFCliente.ReadOnly = True
        Me.txtPFCliente.Size = New System.Drawing.Size(143, 14)
        Me.txtPFCliente.TabIndex = 8
        Me.txtPFCliente.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(69, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Cliente"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(70, 15)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(202, 1)
        Me.Panel4.TabIndex = 6
        '
        'txtPFecha
        '
        Me.txtPFecha.BackColor = System.Drawing.SystemColors.Control
        Me.txtPFecha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPFecha.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPFecha.Location = New System.Drawing.Point(80, 31)
        Me.txtPFecha.Name = "txtPFecha"
        Me.txtPFecha.ReadOnly = True
        Me.txtPFecha.Size = New System.Drawing.Size(83, 13)
        Me.txtPFecha.TabIndex = 13
        Me.txtPFecha.TabStop = False
        Me.txtPFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(252, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Fecha"
        '
        'dgvDetallesP
        '
        Me.dgvDetallesP.AllowUserToAddRows = False
        Me.dgvDetallesP.AllowUserToDeleteRows = False
        Me.dgvDetallesP.AllowUserToResizeColumns = False
        Me.dgvDetallesP.AllowUserToResizeRows = False
        Me.dgvDetallesP.BackgroundColor = System.Drawing.Color.White
        Me.dgvDetallesP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetallesP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetallesP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetallesP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.folio, Me.codigoD, Me.nombreD, Me.unidD, Me.fechaplan, Me.FechaD})
        Me.dgvDetallesP.Location = New System.Drawing.Point(958, 483)
        Me.dgvDetallesP.MultiSelect = False
        Me.dgvDetallesP.Name = "dgvDetallesP"
        Me.dgvDetallesP.ReadOnly = True
        Me.dgvDetallesP.RowHeadersVisible = False
        Me.dgvDetallesP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDetallesP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetallesP.Size = New System.Drawing.Size(1313, 241)
        Me.dgvDetallesP.StandardTab = True
        Me.dgvDetallesP.TabIndex = 10003
        '
        'folio
        '
        Me.folio.DataPropertyName = "folio"
        Me.folio.HeaderText = "Orden"
        Me.folio.Name = "folio"
        Me.folio.ReadOnly = True
        Me.folio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'codigoD
        '
        Me.codigoD.DataPropertyName = "codigoD"
        Me.codigoD.HeaderText = "Código"
        Me.codigoD.Name = "codigoD"
        Me.codigoD.ReadOnly = True
        Me.codigoD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoD.Width = 75
        '
        'nombreD
        '
        Me.nombreD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nombreD.DataPropertyName = "nombreD"
        Me.nombreD.HeaderText = "Nombre"
        Me.nombreD.Name = "nombreD"
        Me.nombreD.ReadOnly = True
        Me.nombreD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'unidD
        '
        Me.unidD.DataPropertyName = "unidD"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.unidD.DefaultCellStyle = DataGridViewCellStyle3
        Me.unidD.HeaderText = "Unidades"
        Me.unidD.Name = "unidD"
        Me.unidD.ReadOnly = True
        Me.unidD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fechaplan
        '
        Me.fechaplan.DataPropertyName = "fechaplan"
        Me.fechaplan.HeaderText = "Fecha Planeación"
        Me.fechaplan.Name = "fechaplan"
        Me.fechaplan.ReadOnly = True
        Me.fechaplan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FechaD
        '
        Me.FechaD.DataPropertyName = "fechaD"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FechaD.DefaultCellStyle = DataGridViewCellStyle4
        Me.FechaD.HeaderText = "Fecha de Entrega"
        Me.FechaD.Name = "fechaD"
        Me.FechaD.ReadOnly = True
        Me.FechaD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pnlDPartida
        '
        Me.pnlDPartida.BackColor = System.Drawing.SystemColors.Control
        Me.pnlDPartida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDPartida.Controls.Add(Me.txtUMedida1)
        Me.pnlDPartida.Controls.Add(Me.txtUMedida2)
        Me.pnlDPartida.Controls.Add(Me.dtpDFechaEN)
        Me.pnlDPartida.Controls.Add(Me.Label17)
        Me.pnlDPartida.Controls.Add(Me.dtpDFechaEP)
        Me.pnlDPartida.Controls.Add(Me.dtpDFechaCliN)
        Me.pnlDPartida.Controls.Add(Me.Label12)
        Me.pnlDPartida.Controls.Add(Me.Panel16)
        Me.pnlDPartida.Controls.Add(Me.txtDPrecio)
        Me.pnlDPartida.Controls.Add(Me.Label16)
        Me.pnlDPartida.Controls.Add(Me.Panel14)
        Me.pnlDPartida.Controls.Add(Me.txtDCantPar)
        Me.pnlDPartida.Controls.Add(Me.Label14)
        Me.pnlDPartida.Controls.Add(Me.Panel9)
        Me.pnlDPartida.Controls.Add(Me.txtDCantSur)
        Me.pnlDPartida.Controls.Add(Me.Label11)
        Me.pnlDPartida.Controls.Add(Me.txtDObserva)
        Me.pnlDPartida.Controls.Add(Me.Label6)
        Me.pnlDPartida.Controls.Add(Me.Label7)
        Me.pnlDPartida.Controls.Add(Me.Panel11)
        Me.pnlDPartida.Controls.Add(Me.txtDFechaEnt)
        Me.pnlDPartida.Controls.Add(Me.Label8)
        Me.pnlDPartida.Controls.Add(Me.Panel12)
        Me.pnlDPartida.Controls.Add(Me.txtDFechaCli)
        Me.pnlDPartida.Controls.Add(Me.Label10)
        Me.pnlDPartida.Location = New System.Drawing.Point(1278, 97)
        Me.pnlDPartida.Name = "pnlDPartida"
        Me.pnlDPartida.Size = New System.Drawing.Size(993, 384)
        Me.pnlDPartida.TabIndex = 3
        '
        'txtUMedida1
        '
        Me.txtUMedida1.BackColor = System.Drawing.SystemColors.Control
        Me.txtUMedida1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUMedida1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUMedida1.Enabled = False
        Me.txtUMedida1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMedida1.Location = New System.Drawing.Point(655, 29)
        Me.txtUMedida1.Name = "txtUMedida1"
        Me.txtUMedida1.Size = New System.Drawing.Size(202, 16)
        Me.txtUMedida1.TabIndex = 3
        Me.txtUMedida1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUMedida2
        '
        Me.txtUMedida2.BackColor = System.Drawing.SystemColors.Control
        Me.txtUMedida2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUMedida2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUMedida2.Enabled = False
        Me.txtUMedida2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMedida2.Location = New System.Drawing.Point(655, 93)
        Me.txtUMedida2.Name = "txtUMedida2"
        Me.txtUMedida2.Size = New System.Drawing.Size(298, 13)
        Me.txtUMedida2.TabIndex = 11
        Me.txtUMedida2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtpDFechaEN
        '
        Me.dtpDFechaEN.CustomFormat = "dd/MM/yyyy"
        Me.dtpDFechaEN.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDFechaEN.Location = New System.Drawing.Point(425, 108)
        Me.dtpDFechaEN.Name = "dtpDFechaEN"
        Me.dtpDFechaEN.Size = New System.Drawing.Size(205, 19)
        Me.dtpDFechaEN.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(423, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(106, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Fecha Entrega Nueva"
        '
        'dtpDFechaEP
        '
        Me.dtpDFechaEP.CustomFormat = "dd/MM/yyyy"
        Me.dtpDFechaEP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDFechaEP.Location = New System.Drawing.Point(134, 143)
        Me.dtpDFechaEP.Name = "dtpDFechaEP"
        Me.dtpDFechaEP.Size = New System.Drawing.Size(235, 19)
        Me.dtpDFechaEP.TabIndex = 13
        '
        'dtpDFechaCliN
        '
        Me.dtpDFechaCliN.CustomFormat = "dd/MM/yyyy"
        Me.dtpDFechaCliN.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDFechaCliN.Location = New System.Drawing.Point(425, 171)
        Me.dtpDFechaCliN.Name = "dtpDFechaCliN"
        Me.dtpDFechaCliN.Size = New System.Drawing.Size(204, 19)
        Me.dtpDFechaCliN.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(656, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Fecha Cliente Nueva"
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(656, 174)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(295, 17)
        Me.Panel16.TabIndex = 19000
        '
        'txtDPrecio
        '
        Me.txtDPrecio.BackColor = System.Drawing.SystemColors.Control
        Me.txtDPrecio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDPrecio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDPrecio.Location = New System.Drawing.Point(367, 185)
        Me.txtDPrecio.Name = "txtDPrecio"
        Me.txtDPrecio.ReadOnly = True
        Me.txtDPrecio.Size = New System.Drawing.Size(272, 15)
        Me.txtDPrecio.TabIndex = 21
        Me.txtDPrecio.TabStop = False
        Me.txtDPrecio.Text = "0"
        Me.txtDPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(135, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Precio"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(136, 186)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(225, 1)
        Me.Panel14.TabIndex = 25000
        '
        'txtDCantPar
        '
        Me.txtDCantPar.BackColor = System.Drawing.SystemColors.Control
        Me.txtDCantPar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDCantPar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDCantPar.Location = New System.Drawing.Point(255, 216)
        Me.txtDCantPar.Name = "txtDCantPar"
        Me.txtDCantPar.Size = New System.Drawing.Size(148, 13)
        Me.txtDCantPar.TabIndex = 252
        Me.txtDCantPar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(137, 222)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Cantidad Parcial"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(133, 215)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(272, 15)
        Me.Panel9.TabIndex = 21
        '
        'txtDCantSur
        '
        Me.txtDCantSur.BackColor = System.Drawing.SystemColors.Control
        Me.txtDCantSur.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDCantSur.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDCantSur.Location = New System.Drawing.Point(133, 183)
        Me.txtDCantSur.Name = "txtDCantSur"
        Me.txtDCantSur.ReadOnly = True
        Me.txtDCantSur.Size = New System.Drawing.Size(271, 21)
        Me.txtDCantSur.TabIndex = 8
        Me.txtDCantSur.TabStop = False
        Me.txtDCantSur.Text = "0"
        Me.txtDCantSur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(136, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Cantidad Pendiente por Surtir"
        '
        'txtDObserva
        '
        Me.txtDObserva.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDObserva.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDObserva.Location = New System.Drawing.Point(135, 260)
        Me.txtDObserva.Multiline = True
        Me.txtDObserva.Name = "txtDObserva"
        Me.txtDObserva.Size = New System.Drawing.Size(751, 116)
        Me.txtDObserva.TabIndex = 958
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(133, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(236, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Observaciones de la Partida:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(134, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Fecha para Entrega Parcial"
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(132, 143)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(272, 8)
        Me.Panel11.TabIndex = 10001
        '
        'txtDFechaEnt
        '
        Me.txtDFechaEnt.BackColor = System.Drawing.SystemColors.Control
        Me.txtDFechaEnt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDFechaEnt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDFechaEnt.Location = New System.Drawing.Point(425, 143)
        Me.txtDFechaEnt.Name = "txtDFechaEnt"
        Me.txtDFechaEnt.ReadOnly = True
        Me.txtDFechaEnt.Size = New System.Drawing.Size(204, 13)
        Me.txtDFechaEnt.TabIndex = 5
        Me.txtDFechaEnt.TabStop = False
        Me.txtDFechaEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(425, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Fecha Entrega"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(425, 40)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(226, 14)
        Me.Panel12.TabIndex = 19000
        '
        'txtDFechaCli
        '
        Me.txtDFechaCli.BackColor = System.Drawing.SystemColors.Control
        Me.txtDFechaCli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDFechaCli.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDFechaCli.Location = New System.Drawing.Point(426, 40)
        Me.txtDFechaCli.Name = "txtDFechaCli"
        Me.txtDFechaCli.ReadOnly = True
        Me.txtDFechaCli.Size = New System.Drawing.Size(225, 13)
        Me.txtDFechaCli.TabIndex = 10
        Me.txtDFechaCli.TabStop = False
        Me.txtDFechaCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(656, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Fecha Cliente"
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerReportsProgress = True
        '
        'dgvEntregasP
        '
        Me.dgvEntregasP.AllowUserToAddRows = False
        Me.dgvEntregasP.AllowUserToDeleteRows = False
        Me.dgvEntregasP.AllowUserToResizeColumns = False
        Me.dgvEntregasP.AllowUserToResizeRows = False
        Me.dgvEntregasP.BackgroundColor = System.Drawing.Color.White
        Me.dgvEntregasP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEntregasP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEntregasP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntregasP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cantidad, Me.fechanue, Me.observa, Me.fechar, Me.cantidadr})
        Me.dgvEntregasP.Location = New System.Drawing.Point(601, 398)
        Me.dgvEntregasP.MultiSelect = False
        Me.dgvEntregasP.Name = "dgvEntregasP"
        Me.dgvEntregasP.ReadOnly = True
        Me.dgvEntregasP.RowHeadersVisible = False
        Me.dgvEntregasP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvEntregasP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntregasP.Size = New System.Drawing.Size(671, 76)
        Me.dgvEntregasP.StandardTab = True
        Me.dgvEntregasP.TabIndex = 21
        '
        'cantidad
        '
        Me.cantidad.DataPropertyName = "cantidad"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = "0"
        Me.cantidad.DefaultCellStyle = DataGridViewCellStyle6
        Me.cantidad.HeaderText = "Cantidad"
        Me.cantidad.Name = "cantidad"
        Me.cantidad.ReadOnly = True
        Me.cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fechanue
        '
        Me.fechanue.DataPropertyName = "fechanue"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fechanue.DefaultCellStyle = DataGridViewCellStyle7
        Me.fechanue.HeaderText = "Entrega Parcial"
        Me.fechanue.Name = "fechanue"
        Me.fechanue.ReadOnly = True
        Me.fechanue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'observa
        '
        Me.observa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.observa.DataPropertyName = "observa"
        Me.observa.HeaderText = "Observaciones"
        Me.observa.Name = "observa"
        Me.observa.ReadOnly = True
        Me.observa.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.observa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fechar
        '
        Me.fechar.DataPropertyName = "fechar"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fechar.DefaultCellStyle = DataGridViewCellStyle8
        Me.fechar.HeaderText = "Fecha Original"
        Me.fechar.Name = "fechar"
        Me.fechar.ReadOnly = True
        Me.fechar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fechar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cantidadr
        '
        Me.cantidadr.DataPropertyName = "cantidadr"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cantidadr.DefaultCellStyle = DataGridViewCellStyle15
        Me.cantidadr.HeaderText = "Cantidad Pendiente"
        Me.cantidadr.Name = "cantidadr"
        Me.cantidadr.ReadOnly = True
        Me.cantidadr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cantidadr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cantidadr.Width = 90
        '
        'BackgroundWorker3
        '
        Me.BackgroundWorker3.WorkerReportsProgress = True
        '
        'dtpFechaCam
        '
        Me.dtpFechaCam.CustomFormat = ""
        Me.dtpFechaCam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaCam.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaCam.Location = New System.Drawing.Point(70, 66)
        Me.dtpFechaCam.Name = "dtpFechaCam"
        Me.dtpFechaCam.Size = New System.Drawing.Size(226, 24)
        Me.dtpFechaCam.TabIndex = 6
        Me.dtpFechaCam.TabStop = False
        Me.dtpFechaCam.Value = New Date(2009, 3, 11, 0, 0, 0, 0)
        Me.dtpFechaCam.Visible = False
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.Panel10)
        Me.pnlMenu.Controls.Add(Me.mskAcceso)
        Me.pnlMenu.Controls.Add(Me.Label13)
        Me.pnlMenu.Controls.Add(Me.lblEdo)
        Me.pnlMenu.Controls.Add(Me.lblEstado)
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(155, 12)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1611, 46)
        Me.pnlMenu.TabIndex = 22000
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(676, 31)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(169, 1)
        Me.Panel10.TabIndex = 8
        '
        'mskAcceso
        '
        Me.mskAcceso.BackColor = System.Drawing.Color.WhiteSmoke
        Me.mskAcceso.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.mskAcceso.Location = New System.Drawing.Point(678, 33)
        Me.mskAcceso.Name = "mskAcceso"
        Me.mskAcceso.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.mskAcceso.Size = New System.Drawing.Size(165, 13)
        Me.mskAcceso.TabIndex = 7
        Me.mskAcceso.UseSystemPasswordChar = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(1264, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Acceso"
        '
        'lblEdo
        '
        Me.lblEdo.AutoSize = True
        Me.lblEdo.BackColor = System.Drawing.Color.Transparent
        Me.lblEdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdo.ForeColor = System.Drawing.Color.Blue
        Me.lblEdo.Location = New System.Drawing.Point(841, 33)
        Me.lblEdo.MaximumSize = New System.Drawing.Size(692, 13)
        Me.lblEdo.Name = "lblEdo"
        Me.lblEdo.Size = New System.Drawing.Size(47, 13)
        Me.lblEdo.TabIndex = 3
        Me.lblEdo.Text = "Estado"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Red
        Me.lblEstado.Location = New System.Drawing.Point(6, 30)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(893, 22)
        Me.lblEstado.TabIndex = 21
        Me.lblEstado.Text = "prueba"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstGuardarCambiosP, Me.tstEntregasP, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(1160, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(429, 29)
        Me.tstMenu.TabIndex = 6
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstGuardarCambiosP
        '
        Me.tstGuardarCambiosP.AutoToolTip = False
        Me.tstGuardarCambiosP.Image = My.Resources.Resources.guardar1
        Me.tstGuardarCambiosP.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tstGuardarCambiosP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGuardarCambiosP.Name = "tstGuardarCambiosP"
        Me.tstGuardarCambiosP.Size = New System.Drawing.Size(140, 26)
        Me.tstGuardarCambiosP.Text = "Guardar"
        Me.tstGuardarCambiosP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstGuardarCambiosP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tstEntregasP
        '
        Me.tstEntregasP.AutoToolTip = True
        Me.tstEntregasP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstCrearEP, Me.tstEliminarEP, Me.tstGuardarCambiosEP})
        Me.tstEntregasP.Image = My.Resources.Resources.tranporte1
        Me.tstEntregasP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstEntregasP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstEntregasP.Name = "tstEntregasP"
        Me.tstEntregasP.Size = New System.Drawing.Size(153, 26)
        Me.tstEntregasP.Text = "Entregas Parciales"
        Me.tstEntregasP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstEntregasP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tstCrearEP
        '
        Me.tstCrearEP.Name = "tstCrearEP"
        Me.tstCrearEP.Size = New System.Drawing.Size(181, 22)
        Me.tstCrearEP.Text = "Crear Entrega Parcial"
        '
        'tstEliminarEP
        '
        Me.tstEliminarEP.Name = "tstEliminarEP"
        Me.tstEliminarEP.Size = New System.Drawing.Size(181, 22)
        Me.tstEliminarEP.Text = "Eliminar Entrega Parcial"
        '
        'tstGuardarCambiosEP
        '
        Me.tstGuardarCambiosEP.Name = "tstGuardarCambiosEP"
        Me.tstGuardarCambiosEP.Size = New System.Drawing.Size(181, 22)
        Me.tstGuardarCambiosEP.Text = "Guardar Entregas Parciales"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'tstSalir
        '
        Me.tstSalir.AutoToolTip = False
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(72, 26)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(-8, 6)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(157, 52)
        Me.pnlMsg.TabIndex = 22999
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(12, 0)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(32, 31)
        Me.picMensajes.TabIndex = 4
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(47, 7)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(11, 16)
        Me.lblMensajes.TabIndex = 3
        Me.lblMensajes.Text = "a"
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Location = New System.Drawing.Point(1332, 79)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1288, 16)
        Me.Panel8.TabIndex = 20999
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label18.Location = New System.Drawing.Point(1178, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Pedidos"
        '
        'Panel5
        '
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Location = New System.Drawing.Point(1288, 406)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1288, 22)
        Me.Panel5.TabIndex = 22999
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(1147, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Detalles del Pedido"
        '
        'Panel7
        '
        Me.Panel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel7.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Location = New System.Drawing.Point(580, 376)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(692, 24)
        Me.Panel7.TabIndex = 10003
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(252, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Entregas Parciales"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "folioP"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nombreP"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "folio"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Orden"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "codigoD"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 75
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "nombreD"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "unidD"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn6.HeaderText = "Unidades"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "fechaplan"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Fecha Planeación"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "FechaD"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn8.HeaderText = "Fecha de Entrega"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "cantidad"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "N3"
        DataGridViewCellStyle18.NullValue = "0"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn9.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "fechanue"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn10.HeaderText = "Entrega Parcial"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "observa"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "fechar"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn12.HeaderText = "Fecha Original"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "cantidadr"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cantidad Pendiente"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 90
        '
        'FrmVts03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1933, 673)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.dtpFechaCam)
        Me.Controls.Add(Me.dgvEntregasP)
        Me.Controls.Add(Me.pnlDPartida)
        Me.Controls.Add(Me.dgvDetallesP)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.dgvPedidos)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmVts03"
        Me.Text = "Envíos Parciales de Productos"
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvDetallesP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDPartida.ResumeLayout(False)
        Me.pnlDPartida.PerformLayout()
        CType(Me.dgvEntregasP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
