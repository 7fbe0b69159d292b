<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVts02
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.mskAcceso = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstCerrarPedido = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.dgvCerrarPedido = New System.Windows.Forms.DataGridView()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.cmbMotivoC = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfolioProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.crazonso01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctotalun01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cunidade01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.serie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        CType(Me.dgvCerrarPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.Panel10)
        Me.pnlMenu.Controls.Add(Me.mskAcceso)
        Me.pnlMenu.Controls.Add(Me.Label13)
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(794, 31)
        Me.pnlMenu.TabIndex = 8
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(-1, 1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(425, 24)
        Me.Panel10.TabIndex = 2
        '
        'mskAcceso
        '
        Me.mskAcceso.BackColor = System.Drawing.Color.WhiteSmoke
        Me.mskAcceso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAcceso.Location = New System.Drawing.Point(698, 8)
        Me.mskAcceso.Name = "mskAcceso"
        Me.mskAcceso.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.mskAcceso.Size = New System.Drawing.Size(90, 13)
        Me.mskAcceso.TabIndex = 0
        Me.mskAcceso.UseSystemPasswordChar = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(649, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Acceso"
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstCerrarPedido, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(424, 9)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(221, 45)
        Me.tstMenu.TabIndex = 5
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstCerrarPedido
        '
        Me.tstCerrarPedido.Image = My.Resources.Resources.candadoCerrado
        Me.tstCerrarPedido.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tstCerrarPedido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCerrarPedido.Name = "tstCerrarPedido"
        Me.tstCerrarPedido.Size = New System.Drawing.Size(219, 17)
        Me.tstCerrarPedido.Text = "Cerrar Pedido"
        Me.tstCerrarPedido.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.tstCerrarPedido.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 20)
        '
        'tstSalir
        '
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(97, 17)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'dgvCerrarPedido
        '
        Me.dgvCerrarPedido.AllowUserToAddRows = False
        Me.dgvCerrarPedido.AllowUserToDeleteRows = False
        Me.dgvCerrarPedido.AllowUserToResizeColumns = False
        Me.dgvCerrarPedido.AllowUserToResizeRows = False
        Me.dgvCerrarPedido.BackgroundColor = System.Drawing.Color.White
        Me.dgvCerrarPedido.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvCerrarPedido.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCerrarPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCerrarPedido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfolio, Me.cfolioProd, Me.crazonso01, Me.ctotalun01, Me.cunidade01, Me.tipodoc, Me.serie})
        Me.dgvCerrarPedido.Location = New System.Drawing.Point(2, 132)
        Me.dgvCerrarPedido.MultiSelect = False
        Me.dgvCerrarPedido.Name = "dgvCerrarPedido"
        Me.dgvCerrarPedido.ReadOnly = True
        Me.dgvCerrarPedido.RowHeadersVisible = False
        Me.dgvCerrarPedido.RowHeadersWidth = 20
        Me.dgvCerrarPedido.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvCerrarPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCerrarPedido.Size = New System.Drawing.Size(789, 399)
        Me.dgvCerrarPedido.TabIndex = 2
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(2, 557)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(791, 27)
        Me.pnlMsg.TabIndex = 17
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(2, -2)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(25, 28)
        Me.picMensajes.TabIndex = 19
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(22, 3)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(12, 16)
        Me.lblMensajes.TabIndex = 10
        Me.lblMensajes.Text = "a"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'BackgroundWorker2
        '
        '
        'cmbMotivoC
        '
        Me.cmbMotivoC.DisplayMember = "descrip"
        Me.cmbMotivoC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotivoC.FormattingEnabled = True
        Me.cmbMotivoC.ItemHeight = 13
        Me.cmbMotivoC.Location = New System.Drawing.Point(3, 3)
        Me.cmbMotivoC.Name = "cmbMotivoC"
        Me.cmbMotivoC.Size = New System.Drawing.Size(253, 21)
        Me.cmbMotivoC.TabIndex = 115
        Me.cmbMotivoC.ValueMember = "ident"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 13)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Motivo del Cierre del Pedido:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbMotivoC)
        Me.Panel1.Location = New System.Drawing.Point(261, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(260, 28)
        Me.Panel1.TabIndex = 117
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(0, 111)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(793, 18)
        Me.Panel8.TabIndex = 292
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(328, -1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 16)
        Me.Label9.TabIndex = 153
        Me.Label9.Text = "Pedidos Disponibles para Cerrar"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cfolio"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.HeaderText = "Folio"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "cfolioProd"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Folio"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "crazonso01"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cliente"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ctotalun01"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N3"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Solicitadas"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 95
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "cunidade01"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.HeaderText = "Pendientes"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 90
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "tipodoc"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "serie"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'cfolio
        '
        Me.cfolio.DataPropertyName = "cfolio"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = Nothing
        Me.cfolio.DefaultCellStyle = DataGridViewCellStyle5
        Me.cfolio.HeaderText = "Folio"
        Me.cfolio.Name = "cfolio"
        Me.cfolio.ReadOnly = True
        Me.cfolio.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cfolio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cfolio.Width = 60
        '
        'cfolioProd
        '
        Me.cfolioProd.DataPropertyName = "cfolioProd"
        Me.cfolioProd.HeaderText = "Folio"
        Me.cfolioProd.Name = "cfolioProd"
        Me.cfolioProd.ReadOnly = True
        '
        'crazonso01
        '
        Me.crazonso01.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.crazonso01.DataPropertyName = "crazonso01"
        Me.crazonso01.HeaderText = "Cliente"
        Me.crazonso01.Name = "crazonso01"
        Me.crazonso01.ReadOnly = True
        Me.crazonso01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ctotalun01
        '
        Me.ctotalun01.DataPropertyName = "ctotalun01"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.ctotalun01.DefaultCellStyle = DataGridViewCellStyle6
        Me.ctotalun01.HeaderText = "Solicitadas"
        Me.ctotalun01.Name = "ctotalun01"
        Me.ctotalun01.ReadOnly = True
        Me.ctotalun01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ctotalun01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ctotalun01.Width = 95
        '
        'cunidade01
        '
        Me.cunidade01.DataPropertyName = "cunidade01"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cunidade01.DefaultCellStyle = DataGridViewCellStyle7
        Me.cunidade01.HeaderText = "Pendientes"
        Me.cunidade01.Name = "cunidade01"
        Me.cunidade01.ReadOnly = True
        Me.cunidade01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cunidade01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cunidade01.Width = 90
        '
        'tipodoc
        '
        Me.tipodoc.DataPropertyName = "tipodoc"
        Me.tipodoc.HeaderText = "tipodoc"
        Me.tipodoc.Name = "tipodoc"
        Me.tipodoc.ReadOnly = True
        Me.tipodoc.Visible = False
        '
        'serie
        '
        Me.serie.DataPropertyName = "serie"
        Me.serie.HeaderText = "serie"
        Me.serie.Name = "serie"
        Me.serie.ReadOnly = True
        Me.serie.Visible = False
        '
        'FrmVts02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 584)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvCerrarPedido)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlMenu)
        Me.Name = "FrmVts02"
        Me.Text = "Cerrar Pedidos"
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        CType(Me.dgvCerrarPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents tstMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents lblMensajes As System.Windows.Forms.Label
    Friend WithEvents dgvCerrarPedido As System.Windows.Forms.DataGridView
    Friend WithEvents tstCerrarPedido As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cmbMotivoC As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents mskAcceso As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfolioProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents crazonso01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctotalun01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cunidade01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents serie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
