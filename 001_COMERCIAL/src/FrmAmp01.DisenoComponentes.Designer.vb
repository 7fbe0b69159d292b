Partial Class FrmAmp01
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAmp01))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnMovimiento.TabIndex = 215
        Me.btnMovimiento.Text = "F3"
        Me.btnMovimiento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMovimiento.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(7442, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 23)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Tipo de Movimiento"
        '
        'TxtTipo
        '
        Me.TxtTipo.BackColor = System.Drawing.SystemColors.Control
        Me.TxtTipo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTipo.Location = New System.Drawing.Point(13660379, 103)
        Me.TxtTipo.Name = "TxtTipo"
        Me.TxtTipo.Size = New System.Drawing.Size(688, 16)
        Me.TxtTipo.TabIndex = 205
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14682706, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Fecha"
        '
        'CmbOrdPro
        '
        Me.CmbOrdPro.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbOrdPro.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbOrdPro.DisplayMember = "codigo"
        Me.CmbOrdPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOrdPro.FormattingEnabled = True
        Me.CmbOrdPro.Location = New System.Drawing.Point(778014, 155)
        Me.CmbOrdPro.Name = "CmbOrdPro"
        Me.CmbOrdPro.Size = New System.Drawing.Size(162, 23)
        Me.CmbOrdPro.TabIndex = 5
        Me.CmbOrdPro.Visible = False
        '
        'DgvComponente
        '
        Me.DgvComponente.AllowUserToAddRows = False
        Me.DgvComponente.AllowUserToDeleteRows = False
        Me.DgvComponente.AllowUserToResizeColumns = False
        Me.DgvComponente.AllowUserToResizeRows = False
        Me.DgvComponente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvComponente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvComponente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DgvComponente.ColumnHeadersHeight = 25
        Me.DgvComponente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvComponente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.CcmbAlm, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.CcodHijo, Me.sustituto, Me.cReserv, Me.cObserv})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvComponente.DefaultCellStyle = DataGridViewCellStyle11
        Me.DgvComponente.Location = New System.Drawing.Point(4, -165)
        Me.DgvComponente.Name = "DgvComponente"
        Me.DgvComponente.RowHeadersVisible = False
        Me.DgvComponente.RowHeadersWidth = 15
        Me.DgvComponente.Size = New System.Drawing.Size(159744, 71)
        Me.DgvComponente.TabIndex = 27
        '
        'Column8
        '
        Me.Column8.HeaderText = "Código"
        Me.Column8.MinimumWidth = 13
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 110
        '
        'Column9
        '
        Me.Column9.HeaderText = "Producto"
        Me.Column9.MinimumWidth = 13
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 350
        '
        'Column10
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column10.HeaderText = "Requerido"
        Me.Column10.MinimumWidth = 13
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 90
        '
        'Column11
        '
        Me.Column11.HeaderText = "Unid"
        Me.Column11.MinimumWidth = 10
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 50
        '
        'CcmbAlm
        '
        Me.CcmbAlm.DisplayStyleForCurrentCellOnly = True
        Me.CcmbAlm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CcmbAlm.HeaderText = "Almacén"
        Me.CcmbAlm.MinimumWidth = 25
        Me.CcmbAlm.Name = "CcmbAlm"
        Me.CcmbAlm.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CcmbAlm.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CcmbAlm.Width = 145
        '
        'Column13
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column13.HeaderText = "Existencias"
        Me.Column13.MinimumWidth = 13
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 90
        '
        'Column14
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column14.HeaderText = "Sugerido"
        Me.Column14.MinimumWidth = 13
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 90
        '
        'Column15
        '
        Me.Column15.HeaderText = "Ident Ext."
        Me.Column15.MinimumWidth = 13
        Me.Column15.Name = "Column15"
        Me.Column15.Visible = False
        Me.Column15.Width = 90
        '
        'Column16
        '
        Me.Column16.HeaderText = "IdProd"
        Me.Column16.MinimumWidth = 13
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Visible = False
        Me.Column16.Width = 90
        '
        'Column17
        '
        Me.Column17.HeaderText = "idUniAlm"
        Me.Column17.MinimumWidth = 13
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Visible = False
        Me.Column17.Width = 90
        '
        'CcodHijo
        '
        Me.CcodHijo.HeaderText = "Hijo"
        Me.CcodHijo.MinimumWidth = 13
        Me.CcodHijo.Name = "CcodHijo"
        Me.CcodHijo.Visible = False
        Me.CcodHijo.Width = 90
        '
        'sustituto
        '
        Me.sustituto.HeaderText = "sustitoto"
        Me.sustituto.MinimumWidth = 13
        Me.sustituto.Name = "sustituto"
        Me.sustituto.Visible = False
        Me.sustituto.Width = 90
        '
        'cReserv
        '
        Me.cReserv.HeaderText = "Reservado"
        Me.cReserv.MinimumWidth = 13
        Me.cReserv.Name = "cReserv"
        Me.cReserv.Visible = False
        Me.cReserv.Width = 90
        '
        'cObserv
        '
        Me.cObserv.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cObserv.HeaderText = "Observaciones"
        Me.cObserv.MinimumWidth = 100
        Me.cObserv.Name = "cObserv"
        '
        'grbDetalle
        '
        Me.grbDetalle.Controls.Add(Me.lblInsumo)
        Me.grbDetalle.Controls.Add(Me.pnlInsumo)
        Me.grbDetalle.Controls.Add(Me.btnAgregar)
        Me.grbDetalle.Controls.Add(Me.dgvCopia)
        Me.grbDetalle.Controls.Add(Me.Panel4)
        Me.grbDetalle.Controls.Add(Me.DgvEntradas)
        Me.grbDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grbDetalle.Location = New System.Drawing.Point(125, 125)
        Me.grbDetalle.Name = "grbDetalle"
        Me.grbDetalle.Size = New System.Drawing.Size(608433, 423)
        Me.grbDetalle.TabIndex = 300797515
        Me.grbDetalle.TabStop = False
        '
        'lblInsumo
        '
        Me.lblInsumo.AutoSize = True
        Me.lblInsumo.Location = New System.Drawing.Point(1728245168, 408)
        Me.lblInsumo.Name = "lblInsumo"
        Me.lblInsumo.Size = New System.Drawing.Size(63, 13)
        Me.lblInsumo.TabIndex = 383
        Me.lblInsumo.Text = "Insumo agregado"
        Me.lblInsumo.Visible = False
        '
        'pnlInsumo
        '
        Me.pnlInsumo.BackColor = System.Drawing.Color.Thistle
        Me.pnlInsumo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlInsumo.Location = New System.Drawing.Point(7441675, 123)
        Me.pnlInsumo.Name = "pnlInsumo"
        Me.pnlInsumo.Size = New System.Drawing.Size(241, 20)
        Me.pnlInsumo.TabIndex = 384
        Me.pnlInsumo.Visible = False
        '
        'btnAgregar
        '
        Me.btnAgregar.Image = Global.COMERCIAL.My.Resources.Resources.agregar
        Me.btnAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregar.Location = New System.Drawing.Point(14336111, 121)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(169, 30)
        Me.btnAgregar.TabIndex = 107
        Me.btnAgregar.Text = "Agregar insumos a la O.P."
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnAgregar.UseVisualStyleBackColor = True
        Me.btnAgregar.Visible = False
        '
        'dgvCopia
        '
        Me.dgvCopia.AllowUserToAddRows = False
        Me.dgvCopia.AllowUserToDeleteRows = False
        Me.dgvCopia.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvCopia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvCopia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCopia.Location = New System.Drawing.Point(14336096, 147)
        Me.dgvCopia.Name = "dgvCopia"
        Me.dgvCopia.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCopia.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvCopia.RowHeadersVisible = False
        Me.dgvCopia.RowHeadersWidth = 711
        Me.dgvCopia.Size = New System.Drawing.Size(216424, 189)
        Me.dgvCopia.TabIndex = 1750319352
        Me.dgvCopia.Visible = False
        '
        'Panel4
        '
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Location = New System.Drawing.Point(14336001, 49)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(171286, 28)
        Me.Panel4.TabIndex = 1750319291
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(1490410833, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Detalles de Documento"
        '
        'DgvEntradas
        '
        Me.DgvEntradas.AllowUserToAddRows = False
        Me.DgvEntradas.AllowUserToDeleteRows = False
        Me.DgvEntradas.AllowUserToResizeColumns = False
        Me.DgvEntradas.AllowUserToResizeRows = False
        Me.DgvEntradas.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvEntradas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEntradas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DgvEntradas.ColumnHeadersHeight = 30
        Me.DgvEntradas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvEntradas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.descrip, Me.cant, Me.Column4, Me.Column5, Me.Column6, Me.Column18, Me.almacen, Me.Column23, Me.ctipo, Me.cseries, Me.cReserv2, Me.cObserv1})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvEntradas.DefaultCellStyle = DataGridViewCellStyle17
        Me.DgvEntradas.Location = New System.Drawing.Point(4514379, 76)
        Me.DgvEntradas.Name = "DgvEntradas"
        Me.DgvEntradas.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEntradas.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DgvEntradas.RowHeadersVisible = False
        Me.DgvEntradas.RowHeadersWidth = 15
        Me.DgvEntradas.Size = New System.Drawing.Size(158974, 277)
        Me.DgvEntradas.TabIndex = 7441666
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.ProgressBar1)
        Me.pnlMsg.Controls.Add(Me.picMsg)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(14336098, 7441688)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(-273434, 221)
        Me.pnlMsg.TabIndex = 24600
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ProgressBar1.Location = New System.Drawing.Point(24603, 85)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(15970, 14)
        Me.ProgressBar1.TabIndex = 149
        Me.ProgressBar1.Visible = False
        '
        'picMsg
        '
        Me.picMsg.BackColor = System.Drawing.Color.Transparent
        Me.picMsg.Image = Global.COMERCIAL.My.Resources.Resources.Info
        Me.picMsg.Location = New System.Drawing.Point(-16725, 76)
        Me.picMsg.Name = "picMsg"
        Me.picMsg.Size = New System.Drawing.Size(8253, 153)
        Me.picMsg.TabIndex = 53
        Me.picMsg.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LblInfo.Location = New System.Drawing.Point(0, 73)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(17647, 20)
        Me.LblInfo.TabIndex = 71
        Me.LblInfo.Text = "a"
        '
        'PnlAgregaMp
        '
        Me.PnlAgregaMp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlAgregaMp.Controls.Add(Me.Panel2)
        Me.PnlAgregaMp.Controls.Add(Me.GroupBox3)
        Me.PnlAgregaMp.Location = New System.Drawing.Point(7441624, 28)
        Me.PnlAgregaMp.Name = "PnlAgregaMp"
        Me.PnlAgregaMp.Size = New System.Drawing.Size(334334, 158)
        Me.PnlAgregaMp.TabIndex = 208
        Me.PnlAgregaMp.Visible = False
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.ToolStrip6)
        Me.Panel2.Location = New System.Drawing.Point(1584990782, 91)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1890, 59)
        Me.Panel2.TabIndex = 1791518789
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label47.Location = New System.Drawing.Point(-121537503, 125)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(-121536385, 24)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Agregar Materia Prima a la Orden de Producción"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(9, 9)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarMovEnl, Me.tsbCancelarMovEnl, Me.ToolStripSeparator2, Me.ToolStripButton13})
        Me.ToolStrip6.Location = New System.Drawing.Point(-615357106, 25)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip6.Size = New System.Drawing.Size(1436493, 69)
        Me.ToolStrip6.TabIndex = 23341572
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'tsbAceptarMovEnl
        '
        Me.tsbAceptarMovEnl.Image = Global.COMERCIAL.My.Resources.Resources.si
        Me.tsbAceptarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAceptarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        Me.tsbAceptarMovEnl.Size = New System.Drawing.Size(971407, 152)
        Me.tsbAceptarMovEnl.Text = "Aceptar"
        Me.tsbAceptarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancelarMovEnl
        '
        Me.tsbCancelarMovEnl.Image = Global.COMERCIAL.My.Resources.Resources.cross
        Me.tsbCancelarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancelarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        Me.tsbCancelarMovEnl.Size = New System.Drawing.Size(-1842954641, 153)
        Me.tsbCancelarMovEnl.Text = "Cancelar"
        Me.tsbCancelarMovEnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 153)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(95, 23)
        Me.ToolStripButton13.Text = "  Salir "
        Me.ToolStripButton13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton13.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripButton13.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtMpDescrip)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtMpCant)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.cmbAlmMp)
        Me.GroupBox3.Controls.Add(Me.txtMpExis)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtDesMp)
        Me.GroupBox3.Controls.Add(Me.btnMp)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtCodMp)
        Me.GroupBox3.Location = New System.Drawing.Point(102, 139)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(-1887091142, 94)
        Me.GroupBox3.TabIndex = 139
        Me.GroupBox3.TabStop = False
        '
        'txtMpDescrip
        '
        Me.txtMpDescrip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMpDescrip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMpDescrip.Enabled = False
        Me.txtMpDescrip.Location = New System.Drawing.Point(-1697585256, 40)
        Me.txtMpDescrip.Name = "txtMpDescrip"
        Me.txtMpDescrip.Size = New System.Drawing.Size(1693078484, 22)
        Me.txtMpDescrip.TabIndex = 1750319345
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(-424346104, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1980270572, 19)
        Me.Label8.TabIndex = 912553232
        Me.Label8.Text = "Cantidad"
        '
        'txtMpCant
        '
        Me.txtMpCant.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMpCant.CharacterCasing = System.Windows.Forms.CharacterCasing.[Lower]
        Me.txtMpCant.Location = New System.Drawing.Point(971235117, 44)
        Me.txtMpCant.Name = "txtMpCant"
        Me.txtMpCant.Size = New System.Drawing.Size(-594934929, 19)
        Me.txtMpCant.TabIndex = 1614671618
        Me.txtMpCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(912552487, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(540507662, 15)
        Me.Label7.TabIndex = 169515218
        Me.Label7.Text = "Existencias"
        '
        'cmbAlmMp
        '
        Me.cmbAlmMp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmMp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmMp.DisplayMember = "lote"
        Me.cmbAlmMp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlmMp.FormattingEnabled = True
        Me.cmbAlmMp.Location = New System.Drawing.Point(912553234, 68)
        Me.cmbAlmMp.Name = "cmbAlmMp"
        Me.cmbAlmMp.Size = New System.Drawing.Size(1422003930, 55)
        Me.cmbAlmMp.TabIndex = 277709032
        '
        'txtMpExis
        '
        Me.txtMpExis.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMpExis.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMpExis.Enabled = False
        Me.txtMpExis.Location = New System.Drawing.Point(-364870971, -1697581053)
        Me.txtMpExis.Name = "txtMpExis"
        Me.txtMpExis.Size = New System.Drawing.Size(1379053788, 19)
        Me.txtMpExis.TabIndex = 169515650
        Me.txtMpExis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(-508456487, 15)
        Me.Label6.TabIndex = 169515210
        Me.Label6.Text = "Almacén"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13660369, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1828666625, 15)
        Me.Label5.TabIndex = 1750319348
        Me.Label5.Text = "Materia Prima"
        '
        'txtDesMp
        '
        Me.txtDesMp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDesMp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesMp.Enabled = False
        Me.txtDesMp.Location = New System.Drawing.Point(2077938456, 40)
        Me.txtDesMp.Name = "txtDesMp"
        Me.txtDesMp.Size = New System.Drawing.Size(1482849915, 22)
        Me.txtDesMp.TabIndex = 2077938456
        '
        'btnMp
        '
        Me.btnMp.Image = Global.COMERCIAL.My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnMp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMp.Location = New System.Drawing.Point(-218804121, 41)
        Me.btnMp.Name = "btnMp"
        Me.btnMp.Size = New System.Drawing.Size(-1968411724, 39)
        Me.btnMp.TabIndex = 149651403
        Me.btnMp.Text = "F3"
        Me.btnMp.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnMp.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(428661821, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1644678239, 19)
        Me.Label4.TabIndex = 1614671629
        Me.Label4.Text = "*Código"
        '
        'txtCodMp
        '
        Me.txtCodMp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCodMp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodMp.Location = New System.Drawing.Point(-2137020273, 41)
        Me.txtCodMp.Name = "txtCodMp"
        Me.txtCodMp.Size = New System.Drawing.Size(313706103, 23)
        Me.txtCodMp.TabIndex = 1750319365
        '
        'pnlMovCapas
        '
        Me.pnlMovCapas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMovCapas.Controls.Add(Me.Label17)
        Me.pnlMovCapas.Controls.Add(Me.Panel5)
        Me.pnlMovCapas.Controls.Add(Me.GroupBox1)
        Me.pnlMovCapas.Location = New System.Drawing.Point(24603750, 2375)
        Me.pnlMovCapas.Name = "pnlMovCapas"
        Me.pnlMovCapas.Size = New System.Drawing.Size(1378023, 494)
        Me.pnlMovCapas.TabIndex = 301
        Me.pnlMovCapas.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(0, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(720530855, 19)
        Me.Label17.TabIndex = 1750319369
        Me.Label17.Text = "><"
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.lblCapaSupr)
        Me.Panel5.Controls.Add(Me.lblCapa)
        Me.Panel5.Controls.Add(Me.ToolStrip2)
        Me.Panel5.Location = New System.Drawing.Point(138284494, 147)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1254149, 27)
        Me.Panel5.TabIndex = 138
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(1814050202, 131)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(135, 17)
        Me.Label21.TabIndex = 1614671727
        Me.Label21.Text = "Lotes  caducados"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Red
        Me.Panel8.Location = New System.Drawing.Point(-1243705930, 1549674837)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(16, 23)
        Me.Panel8.TabIndex = 81
        '
        'lblCapaSupr
        '
        Me.lblCapaSupr.AutoSize = True
        Me.lblCapaSupr.BackColor = System.Drawing.Color.Transparent
        Me.lblCapaSupr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapaSupr.ForeColor = System.Drawing.Color.Red
        Me.lblCapaSupr.Location = New System.Drawing.Point(-1682431560, 83)
        Me.lblCapaSupr.Name = "lblCapaSupr"
        Me.lblCapaSupr.Size = New System.Drawing.Size(-2049331655, 29)
        Me.lblCapaSupr.TabIndex = 1763357381
        Me.lblCapaSupr.Text = "<<Supr elimina registro seleccionado>>"
        Me.lblCapaSupr.Visible = False
        '
        'lblCapa
        '
        Me.lblCapa.BackColor = System.Drawing.Color.Transparent
        Me.lblCapa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapa.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblCapa.Location = New System.Drawing.Point(-465027630, 137)
        Me.lblCapa.Name = "lblCapa"
        Me.lblCapa.Size = New System.Drawing.Size(1917587983, 32)
        Me.lblCapa.TabIndex = 1
        Me.lblCapa.Text = "Asignación de Lotes"
        Me.lblCapa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(22, 12)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.tsbAgregaCapa, Me.ToolStripSeparator5})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip2.Size = New System.Drawing.Size(-2111712530, 39)
        Me.ToolStrip2.TabIndex = 1750319350
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.COMERCIAL.My.Resources.Resources.si
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(663923409, 58)
        Me.ToolStripButton1.Text = "Aceptar"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.COMERCIAL.My.Resources.Resources.cross
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(663923400, 55)
        Me.ToolStripButton2.Text = "Cancelar"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbAgregaCapa
        '
        Me.tsbAgregaCapa.Image = Global.COMERCIAL.My.Resources.Resources.cards_stack
        Me.tsbAgregaCapa.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.tsbAgregaCapa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAgregaCapa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAgregaCapa.Name = "tsbAgregaCapa"
        Me.tsbAgregaCapa.Size = New System.Drawing.Size(2447997, 58)
        Me.tsbAgregaCapa.Text = "Agregar"
        Me.tsbAgregaCapa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbAgregaCapa.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 58)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbAduana)
        Me.GroupBox1.Controls.Add(Me.dtpFechaProd)
        Me.GroupBox1.Controls.Add(Me.dgvCapas)
        Me.GroupBox1.Location = New System.Drawing.Point(1709213857, 56)
    End Sub

End Class
