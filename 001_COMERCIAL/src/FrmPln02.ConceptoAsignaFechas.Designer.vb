Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTiemposMuertos.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvTiemposMuertos.RowHeadersVisible = False
        Me.dgvTiemposMuertos.RowHeadersWidth = 30
        Me.dgvTiemposMuertos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTiemposMuertos.Size = New System.Drawing.Size(913, 161)
        Me.dgvTiemposMuertos.StandardTab = True
        Me.dgvTiemposMuertos.TabIndex = 4
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = My.Resources.Resources.BarraM
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel9.Controls.Add(Me.tstMenuTM)
        Me.Panel9.Location = New System.Drawing.Point(2, 473)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(163, 58)
        Me.Panel9.TabIndex = 19
        '
        'tstMenuTM
        '
        Me.tstMenuTM.AllowMerge = False
        Me.tstMenuTM.AutoSize = False
        Me.tstMenuTM.BackColor = System.Drawing.Color.Transparent
        Me.tstMenuTM.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tstMenuTM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstNuevo, Me.tstGuardar, Me.tstborrar, Me.ToolStripSeparator5, Me.tstSalirTM})
        Me.tstMenuTM.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tstMenuTM.Location = New System.Drawing.Point(2, 0)
        Me.tstMenuTM.Name = "tstMenuTM"
        Me.tstMenuTM.Size = New System.Drawing.Size(157, 57)
        Me.tstMenuTM.TabIndex = 0
        Me.tstMenuTM.TabStop = True
        Me.tstMenuTM.Text = "ToolStrip3"
        '
        'tstNuevo
        '
        Me.tstNuevo.BackColor = System.Drawing.Color.Transparent
        Me.tstNuevo.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstNuevo.Image = My.Resources.Resources.nuevo1
        Me.tstNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstNuevo.Name = "tstNuevo"
        Me.tstNuevo.Size = New System.Drawing.Size(60, 54)
        Me.tstNuevo.Text = "Nuevo"
        Me.tstNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tstNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstGuardar
        '
        Me.tstGuardar.Image = My.Resources.Resources.guardar1
        Me.tstGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGuardar.Name = "tstGuardar"
        Me.tstGuardar.Size = New System.Drawing.Size(60, 54)
        Me.tstGuardar.Text = "Guardar"
        Me.tstGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tstGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstborrar
        '
        Me.tstborrar.BackColor = System.Drawing.Color.Transparent
        Me.tstborrar.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstborrar.Image = My.Resources.Resources.eliminar2
        Me.tstborrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstborrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstborrar.Name = "tstborrar"
        Me.tstborrar.Size = New System.Drawing.Size(70, 54)
        Me.tstborrar.Text = "Borrar"
        Me.tstborrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tstborrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstborrar.ToolTipText = "Borrar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 57)
        '
        'tstSalirTM
        '
        Me.tstSalirTM.BackColor = System.Drawing.Color.Transparent
        Me.tstSalirTM.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstSalirTM.Image = My.Resources.Resources.salir
        Me.tstSalirTM.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstSalirTM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalirTM.Name = "tstSalirTM"
        Me.tstSalirTM.Size = New System.Drawing.Size(60, 54)
        Me.tstSalirTM.Text = "Salir"
        Me.tstSalirTM.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tstSalirTM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tabprincipal
        '
        Me.tabprincipal.Controls.Add(Me.tabOP)
        Me.tabprincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabprincipal.HotTrack = True
        Me.tabprincipal.Location = New System.Drawing.Point(5, 6)
        Me.tabprincipal.Name = "tabprincipal"
        Me.tabprincipal.SelectedIndex = 0
        Me.tabprincipal.Size = New System.Drawing.Size(913, 461)
        Me.tabprincipal.TabIndex = 0
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Location = New System.Drawing.Point(5, 101)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(893, 86)
        Me.Panel19.TabIndex = 31
        '
        'txtDesConcep
        '
        Me.txtDesConcep.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtDesConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesConcep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesConcep.Location = New System.Drawing.Point(293, 38)
        Me.txtDesConcep.Name = "txtDesConcep"
        Me.txtDesConcep.Size = New System.Drawing.Size(593, 20)
        Me.txtDesConcep.TabIndex = 2
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Location = New System.Drawing.Point(178, 34)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(710, 29)
        Me.Panel26.TabIndex = 32
        '
        'btnProd
        '
        Me.btnProd.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProd.Location = New System.Drawing.Point(478, 38)
        Me.btnProd.Name = "btnProd"
        Me.btnProd.Size = New System.Drawing.Size(47, 25)
        Me.btnProd.TabIndex = 163
        Me.btnProd.Text = "F3"
        Me.btnProd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProd.UseVisualStyleBackColor = False
        '
        'txtCodConcep
        '
        Me.txtCodConcep.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtCodConcep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodConcep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodConcep.Location = New System.Drawing.Point(178, 49)
        Me.txtCodConcep.Name = "txtCodConcep"
        Me.txtCodConcep.Size = New System.Drawing.Size(109, 20)
        Me.txtCodConcep.TabIndex = 161
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label24.Location = New System.Drawing.Point(185, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 13)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Concepto"
        '
        'pnlAsigFech
        '
        Me.pnlAsigFech.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlAsigFech.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAsigFech.Controls.Add(Me.Panel28)
        Me.pnlAsigFech.Controls.Add(Me.GroupBox2)
        Me.pnlAsigFech.Location = New System.Drawing.Point(363, 27)
        Me.pnlAsigFech.Name = "pnlAsigFech"
        Me.pnlAsigFech.Size = New System.Drawing.Size(200, 197)
        Me.pnlAsigFech.TabIndex = 373
        Me.pnlAsigFech.Visible = False
        '
        'Panel28
        '
        Me.Panel28.AutoSize = True
        Me.Panel28.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel28.Controls.Add(Me.Label25)
        Me.Panel28.Controls.Add(Me.ToolStrip2)
        Me.Panel28.Location = New System.Drawing.Point(0, -1)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(196, 50)
        Me.Panel28.TabIndex = 66
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label25.Location = New System.Drawing.Point(16, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(168, 22)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Asignación de Fechas"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator6})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip2.Size = New System.Drawing.Size(196, 25)
        Me.ToolStrip2.TabIndex = 4
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.si
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(109, 24)
        Me.ToolStripButton4.Text = "Aceptar"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.cross
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripButton5.Text = "Cancelar"
        Me.ToolStripButton5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox2.Controls.Add(Me.Panel29)
        Me.GroupBox2.Controls.Add(Me.txtTurnI2)
        Me.GroupBox2.Controls.Add(Me.Panel30)
        Me.GroupBox2.Controls.Add(Me.txtTurnF2)
        Me.GroupBox2.Controls.Add(Me.dtpFechF2)
        Me.GroupBox2.Controls.Add(Me.dtpFechI2)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Location = New System.Drawing.Point(23, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 127)
        Me.GroupBox2.TabIndex = 76
        Me.GroupBox2.TabStop = False
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Location = New System.Drawing.Point(70, 71)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(74, 23)
        Me.Panel29.TabIndex = 74
        '
        'txtTurnI2
        '
        Me.txtTurnI2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTurnI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTurnI2.Enabled = False
        Me.txtTurnI2.Location = New System.Drawing.Point(71, 13)
        Me.txtTurnI2.MaxLength = 2
        Me.txtTurnI2.Name = "txtTurnI2"
        Me.txtTurnI2.Size = New System.Drawing.Size(44, 22)
        Me.txtTurnI2.TabIndex = 79
        Me.txtTurnI2.Text = "1"
        Me.txtTurnI2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Location = New System.Drawing.Point(69, 14)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(78, 1)
        Me.Panel30.TabIndex = 68
        '
        'txtTurnF2
        '
        Me.txtTurnF2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTurnF2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTurnF2.Location = New System.Drawing.Point(71, 72)
        Me.txtTurnF2.Name = "txtTurnF2"
        Me.txtTurnF2.Size = New System.Drawing.Size(41, 22)
        Me.txtTurnF2.TabIndex = 75
        Me.txtTurnF2.Text = "0"
        Me.txtTurnF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpFechF2
        '
        Me.dtpFechF2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechF2.Location = New System.Drawing.Point(6, 101)
        Me.dtpFechF2.Name = "dtpFechF2"
        Me.dtpFechF2.Size = New System.Drawing.Size(139, 22)
        Me.dtpFechF2.TabIndex = 78
        '
        'dtpFechI2
        '
        Me.dtpFechI2.Enabled = False
        Me.dtpFechI2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechI2.Location = New System.Drawing.Point(6, 41)
        Me.dtpFechI2.MinDate = New Date(2013, 1, 1, 0, 0, 0, 0)
        Me.dtpFechI2.Name = "dtpFechI2"
        Me.dtpFechI2.Size = New System.Drawing.Size(139, 22)
        Me.dtpFechI2.TabIndex = 71
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 74)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 13)
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "Ciclo Final"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(10, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 13)
        Me.Label30.TabIndex = 69
        Me.Label30.Text = "Ciclo Inicial"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(2, 85)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 13)
        Me.Label31.TabIndex = 73
        Me.Label31.Text = "Fecha Final"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(1, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 13)
        Me.Label32.TabIndex = 67
        Me.Label32.Text = "Fecha Inicial"
        '
        'DataGridViewCellStyle12
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRpt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvRpt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRpt.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvRpt.Location = New System.Drawing.Point(5, 8)
        Me.dgvRpt.Name = "dgvRpt"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRpt.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvRpt.Size = New System.Drawing.Size(913, 455)
        Me.dgvRpt.TabIndex = 369
        Me.dgvRpt.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CCODIGOP01"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 77
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "CNOMBREP01"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 84
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "FINICIAL"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fecha Ini"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "TINICIAL"
        Me.DataGridViewTextBoxColumn4.HeaderText = "C Ini"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 46
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "FFINAL"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Fecha Fin"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "TFINAL"
        Me.DataGridViewTextBoxColumn6.HeaderText = "C Fin"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 44
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "SERIE"
        Me.DataGridViewTextBoxColumn7.HeaderText = "SERIE"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "IDPRODU01"
        Me.DataGridViewTextBoxColumn8.HeaderText = "IDPRODU01"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 79
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "CANTIDAD"
        Me.DataGridViewTextBoxColumn9.HeaderText = "CANTIDAD"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 72
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "CANTIDAD_U"
        Me.DataGridViewTextBoxColumn10.HeaderText = "CANTIDAD_U"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "RESERVADO"
        Me.DataGridViewTextBoxColumn11.HeaderText = "RESERVADO"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 80
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "PRODUCIR"
        Me.DataGridViewTextBoxColumn12.HeaderText = "PRODUCIR"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 70
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "TOTALPROD"
        Me.DataGridViewTextBoxColumn13.HeaderText = "TOTALPROD"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "MOLDE"
        Me.DataGridViewTextBoxColumn14.HeaderText = "MOLDE"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "MAQUINA"
        Me.DataGridViewTextBoxColumn15.HeaderText = "MAQUINA"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "BTCAMBIOM"
        Me.DataGridViewTextBoxColumn16.HeaderText = "BTCAMBIOM"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "SUFIJO"
        Me.DataGridViewTextBoxColumn17.HeaderText = "SUFIJO"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "IDENT"
        Me.DataGridViewTextBoxColumn18.HeaderText = "IDENT"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "CODIGO"
        Me.DataGridViewTextBoxColumn19.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "ORDEN"
        Me.DataGridViewTextBoxColumn20.HeaderText = "ORDEN"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "FOLIO"
        Me.DataGridViewTextBoxColumn21.HeaderText = "FOLIO"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "BMANTO"
        Me.DataGridViewTextBoxColumn22.HeaderText = "BMANTO"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "BNOLABORAL"
        Me.DataGridViewTextBoxColumn23.HeaderText = "BNOLABORAL"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "PXHORA"
        Me.DataGridViewTextBoxColumn24.HeaderText = "PXHORA"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "PROCESO"
        Me.DataGridViewTextBoxColumn25.HeaderText = "PROCESO"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Visible = False
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "SECCION"
        Me.DataGridViewTextBoxColumn26.HeaderText = "SECCION"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "UNIDAD"
        Me.DataGridViewTextBoxColumn27.HeaderText = "UNIDAD"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Visible = False
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "PADRE"
        Me.DataGridViewTextBoxColumn28.HeaderText = "PADRE"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Visible = False
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "RECHUMANO"
        Me.DataGridViewTextBoxColumn29.HeaderText = "RECHUMANO"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Visible = False
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "MRP"
        Me.DataGridViewTextBoxColumn30.HeaderText = "MRP"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Visible = False
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "CTEXTOEX01"
        Me.DataGridViewTextBoxColumn31.HeaderText = "CTEXTOEX01"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Visible = False
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "CIMPORTE01"
        Me.DataGridViewTextBoxColumn32.HeaderText = "CIMPORTE01"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Visible = False
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "CANCEL_VIR"
        Me.DataGridViewTextBoxColumn33.HeaderText = "CANCEL_VIR"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Visible = False
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "IDPRODU01B"
        Me.DataGridViewTextBoxColumn34.HeaderText = "IDPRODU01B"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Visible = False
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "PRODUCTO"
        Me.DataGridViewTextBoxColumn35.HeaderText = "PRODUCTO"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "CFECHAEX01"
        Me.DataGridViewTextBoxColumn36.HeaderText = "CFECHAEX01"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "DURHORAS"
        Me.DataGridViewTextBoxColumn37.HeaderText = "DURHORAS"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "Horas_ext"
        Me.DataGridViewTextBoxColumn38.HeaderText = "Horas_ext"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Visible = False
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "CIDVALOR04"
        Me.DataGridViewTextBoxColumn39.HeaderText = "CIDVALOR04"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Visible = False
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "CIDMOVIM01"
        Me.DataGridViewTextBoxColumn40.HeaderText = "CIDMOVIM01"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Visible = False
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.DataPropertyName = "DIAS"
        Me.DataGridViewTextBoxColumn41.HeaderText = "DIAS"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Visible = False
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.DataPropertyName = "TURNOS"
        Me.DataGridViewTextBoxColumn42.HeaderText = "TURNOS"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Visible = False
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.DataPropertyName = "TURNO_EX"
        Me.DataGridViewTextBoxColumn43.HeaderText = "TURNO_EX"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.Visible = False
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.DataPropertyName = "SALIDA_ACT"
        Me.DataGridViewTextBoxColumn44.HeaderText = "SALIDA_ACT"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.Visible = False
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.DataPropertyName = "GOP"
        Me.DataGridViewTextBoxColumn45.HeaderText = "GOP"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.Visible = False
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.DataPropertyName = "Secuencia"
        Me.DataGridViewTextBoxColumn46.HeaderText = "Secuencia"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = True
        Me.DataGridViewTextBoxColumn46.Visible = False
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.DataPropertyName = "MovDestino"
        Me.DataGridViewTextBoxColumn47.HeaderText = "MovDestino"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.ReadOnly = True
        Me.DataGridViewTextBoxColumn47.Visible = False
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.DataPropertyName = "GOP"
        Me.DataGridViewTextBoxColumn48.HeaderText = "GOP"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.ReadOnly = True
        Me.DataGridViewTextBoxColumn48.Visible = False
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.DataPropertyName = "ZSecuencia"
        Me.DataGridViewTextBoxColumn49.HeaderText = "Secuencia"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.ReadOnly = True
        Me.DataGridViewTextBoxColumn49.Visible = False
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.DataPropertyName = "MovDestino"
        Me.DataGridViewTextBoxColumn50.HeaderText = "MovDestino"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        Me.DataGridViewTextBoxColumn50.Visible = False
        Me.DataGridViewTextBoxColumn50.Width = 69
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn51.DataPropertyName = "SALIDA_ACT"
        Me.DataGridViewTextBoxColumn51.HeaderText = "SALIDA_ACT"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.ReadOnly = True
        Me.DataGridViewTextBoxColumn51.Visible = False
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn52.DataPropertyName = "GOP"
        Me.DataGridViewTextBoxColumn52.HeaderText = "GOP"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.ReadOnly = True
        Me.DataGridViewTextBoxColumn52.Visible = False
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.DataPropertyName = "ZSecuencia"
        Me.DataGridViewTextBoxColumn53.HeaderText = "Secuencia"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.ReadOnly = True
        Me.DataGridViewTextBoxColumn53.Visible = False
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.DataPropertyName = "MovDestino"
        Me.DataGridViewTextBoxColumn54.HeaderText = "MovDestino"
    End Sub
End Class
