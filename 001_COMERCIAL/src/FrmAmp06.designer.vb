Partial Class FrmAmp06
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbagregar = New System.Windows.Forms.ToolStripButton()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.btnMovimiento = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtTipo = New System.Windows.Forms.TextBox()
        Me.cmbAlmacenes = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvConsolidadoExplosion = New System.Windows.Forms.DataGridView()
        Me.TxtFecha = New System.Windows.Forms.TextBox()
        Me.DgvEntradas = New System.Windows.Forms.DataGridView()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.almacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cseries = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReserv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObserv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnDesde = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDesde = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnHasta = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHasta = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdCodigo2C = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdNombrePC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdUnidadC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdCantidadC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdDisponibleC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdSaldoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrdCantidad_uC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSeleccionC = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        CType(Me.dgvConsolidadoExplosion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvEntradas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.tstMenu)
        Me.Panel1.Location = New System.Drawing.Point(-2, -2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(788, 27)
        Me.Panel1.TabIndex = 5
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tstMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbagregar, Me.tsbNuevo, Me.tsbGuardar, Me.ToolStripSeparator1, Me.ToolStripButton8})
        Me.tstMenu.Location = New System.Drawing.Point(12, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.tstMenu.Size = New System.Drawing.Size(762, 29)
        Me.tstMenu.TabIndex = 11
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tsbagregar
        '
        Me.tsbagregar.Image = My.Resources.Resources.duplicar
        Me.tsbagregar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbagregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbagregar.Name = "tsbagregar"
        Me.tsbagregar.Size = New System.Drawing.Size(76, 26)
        Me.tsbagregar.Text = "Ejecutar"
        Me.tsbagregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbagregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = My.Resources.Resources.actualizar2
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(83, 26)
        Me.tsbNuevo.Text = "Reordenar"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(75, 26)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.salir
        Me.ToolStripButton8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(56, 26)
        Me.ToolStripButton8.Text = "  Salir "
        Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(5, 28)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(773, 1)
        Me.Panel16.TabIndex = 6
        '
        'btnMovimiento
        '
        Me.btnMovimiento.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnMovimiento.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMovimiento.Location = New System.Drawing.Point(753, 62)
        Me.btnMovimiento.Name = "btnMovimiento"
        Me.btnMovimiento.Size = New System.Drawing.Size(27, 21)
        Me.btnMovimiento.TabIndex = 118
        Me.btnMovimiento.Text = "F3"
        Me.btnMovimiento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMovimiento.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(538, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 13)
        Me.Label11.TabIndex = 182
        Me.Label11.Text = "Tipo de Movimiento"
        '
        'TxtTipo
        '
        Me.TxtTipo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtTipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTipo.Location = New System.Drawing.Point(576, 60)
        Me.TxtTipo.Name = "TxtTipo"
        Me.TxtTipo.Size = New System.Drawing.Size(171, 21)
        Me.TxtTipo.TabIndex = 181
        '
        'cmbAlmacenes
        '
        Me.cmbAlmacenes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbAlmacenes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAlmacenes.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlmacenes.DisplayMember = "CNOMBREALMACEN"
        Me.cmbAlmacenes.DropDownWidth = 171
        Me.cmbAlmacenes.FormattingEnabled = True
        Me.cmbAlmacenes.Location = New System.Drawing.Point(130, 61)
        Me.cmbAlmacenes.Name = "cmbAlmacenes"
        Me.cmbAlmacenes.Size = New System.Drawing.Size(404, 23)
        Me.cmbAlmacenes.TabIndex = 112
        Me.cmbAlmacenes.ValueMember = "CIDALMACEN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 15)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Almacén"
        '
        'dgvConsolidadoExplosion
        '
        Me.dgvConsolidadoExplosion.AllowUserToAddRows = False
        Me.dgvConsolidadoExplosion.AllowUserToDeleteRows = False
        Me.dgvConsolidadoExplosion.AllowUserToResizeColumns = False
        Me.dgvConsolidadoExplosion.AllowUserToResizeRows = False
        Me.dgvConsolidadoExplosion.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvConsolidadoExplosion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvConsolidadoExplosion.CausesValidation = False
        Me.dgvConsolidadoExplosion.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConsolidadoExplosion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvConsolidadoExplosion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvConsolidadoExplosion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.grdCodigo2C, Me.grdNombrePC, Me.grdUnidadC, Me.grdCantidadC, Me.GrdDisponibleC, Me.GrdSaldoC, Me.GrdCantidad_uC, Me.cSeleccionC, Me.cOrden, Me.cSerie, Me.cIdent})
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvConsolidadoExplosion.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgvConsolidadoExplosion.Location = New System.Drawing.Point(12, 108)
        Me.dgvConsolidadoExplosion.Name = "dgvConsolidadoExplosion"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConsolidadoExplosion.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvConsolidadoExplosion.RowHeadersVisible = True
        Me.dgvConsolidadoExplosion.RowHeadersWidth = 8
        Me.dgvConsolidadoExplosion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConsolidadoExplosion.ShowCellErrors = False
        Me.dgvConsolidadoExplosion.Size = New System.Drawing.Size(765, 238)
        Me.dgvConsolidadoExplosion.StandardTab = True
        Me.dgvConsolidadoExplosion.TabIndex = 12
        '
        'TxtFecha
        '
        Me.TxtFecha.BackColor = System.Drawing.SystemColors.Control
        Me.TxtFecha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtFecha.Enabled = False
        Me.TxtFecha.Location = New System.Drawing.Point(355, 35)
        Me.TxtFecha.Multiline = True
        Me.TxtFecha.Name = "TxtFecha"
        Me.TxtFecha.Size = New System.Drawing.Size(179, 19)
        Me.TxtFecha.TabIndex = 183
        '
        'DgvEntradas
        '
        Me.DgvEntradas.AllowUserToAddRows = False
        Me.DgvEntradas.AllowUserToDeleteRows = False
        Me.DgvEntradas.AllowUserToResizeColumns = True
        Me.DgvEntradas.AllowUserToResizeRows = False
        Me.DgvEntradas.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvEntradas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEntradas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DgvEntradas.ColumnHeadersHeight = 22
        Me.DgvEntradas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvEntradas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.descrip, Me.cant, Me.Column4, Me.Column5, Me.Column6, Me.Column18, Me.almacen, Me.Column23, Me.ctipo, Me.cseries, Me.cReserv2, Me.cObserv1})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvEntradas.DefaultCellStyle = DataGridViewCellStyle26
        Me.DgvEntradas.Location = New System.Drawing.Point(785, 131)
        Me.DgvEntradas.Name = "DgvEntradas"
        Me.DgvEntradas.ReadOnly = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEntradas.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DgvEntradas.RowHeadersVisible = False
        Me.DgvEntradas.RowHeadersWidth = 118
        Me.DgvEntradas.Size = New System.Drawing.Size(790, 234)
        Me.DgvEntradas.TabIndex = 184
        Me.DgvEntradas.Visible = False
        '
        'codigo
        '
        Me.codigo.HeaderText = "Código"
        Me.codigo.MinimumWidth = 6
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.Width = 100
        '
        'descrip
        '
        Me.descrip.FillWeight = 210.0!
        Me.descrip.HeaderText = "Producto"
        Me.descrip.MinimumWidth = 6
        Me.descrip.Name = "descrip"
        Me.descrip.ReadOnly = True
        Me.descrip.Width = 225
        '
        'cant
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.Format = "N3"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.cant.DefaultCellStyle = DataGridViewCellStyle28
        Me.cant.HeaderText = "Cantidad"
        Me.cant.MinimumWidth = 6
        Me.cant.Name = "cant"
        Me.cant.ReadOnly = True
        Me.cant.Width = 77
        '
        'Column4
        '
        Me.Column4.HeaderText = "Id Externo"
        Me.Column4.MinimumWidth = 6
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 140
        '
        'Column5
        '
        Me.Column5.HeaderText = "Ord. Prod."
        Me.Column5.MinimumWidth = 6
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 139
        '
        'Column6
        '
        Me.Column6.HeaderText = "IdProd"
        Me.Column6.MinimumWidth = 6
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 96
        '
        'Column18
        '
        Me.Column18.HeaderText = "idUnidad"
        Me.Column18.MinimumWidth = 6
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 85
        '
        'almacen
        '
        Me.almacen.HeaderText = "idAlm"
        Me.almacen.MinimumWidth = 6
        Me.almacen.Name = "almacen"
        Me.almacen.ReadOnly = True
        Me.almacen.Width = 105
        '
        'Column23
        '
        Me.Column23.HeaderText = "Ord. Prod."
        Me.Column23.MinimumWidth = 6
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 139
        '
        'ctipo
        '
        Me.ctipo.HeaderText = "Tipo"
        Me.ctipo.MinimumWidth = 6
        Me.ctipo.Name = "ctipo"
        Me.ctipo.ReadOnly = True
        Me.ctipo.Width = 50
        '
        'cseries
        '
        Me.cseries.HeaderText = "Series"
        Me.cseries.MinimumWidth = 6
        Me.cseries.Name = "cseries"
        Me.cseries.ReadOnly = True
        Me.cseries.Width = 125
        '
        'cReserv2
        '
        Me.cReserv2.HeaderText = "Reservado"
        Me.cReserv2.MinimumWidth = 6
        Me.cReserv2.Name = "cReserv2"
        Me.cReserv2.ReadOnly = True
        Me.cReserv2.Width = 85
        '
        'cObserv1
        '
        Me.cObserv1.HeaderText = "Observaciones"
        Me.cObserv1.MinimumWidth = 6
        Me.cObserv1.Name = "cObserv1"
        Me.cObserv1.ReadOnly = True
        Me.cObserv1.Width = 190
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CCODIGOP01"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 99
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "CNOMBREP01"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 164
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CDESPLIE01"
        Me.DataGridViewTextBoxColumn3.HeaderText = "UM"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 62
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.Format = "N5"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn4.HeaderText = "Requerido"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 98
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "DISPONIBLE"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "N5"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn5.HeaderText = "Disponible"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 102
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "SALDO"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Format = "N5"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn6.HeaderText = "Saldo"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 73
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "CANTIDAD_U"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Cantidad_u"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 75
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn8.HeaderText = "Orden"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Serie"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 100
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.FillWeight = 210.0!
        Me.DataGridViewTextBoxColumn12.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 225
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.Format = "N3"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 77
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Id Externo"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 140
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Ord. Prod."
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 139
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "IdProd"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 96
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "idUnidad"
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 85
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "idAlm"
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 105
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Ord. Prod."
        Me.DataGridViewTextBoxColumn19.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 139
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn20.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Width = 50
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Series"
        Me.DataGridViewTextBoxColumn21.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 125
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Reservado"
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Width = 85
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Width = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(315, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 186
        Me.Label2.Text = "Fecha"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(12, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(289, 19)
        Me.Panel2.TabIndex = 206
        '
        'btnDesde
        '
        Me.btnDesde.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnDesde.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDesde.Location = New System.Drawing.Point(276, 38)
        Me.btnDesde.Name = "btnDesde"
        Me.btnDesde.Size = New System.Drawing.Size(24, 15)
        Me.btnDesde.TabIndex = 209
        Me.btnDesde.Text = "F3"
        Me.btnDesde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesde.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(238, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 208
        Me.Label3.Text = "Desde"
        '
        'txtDesde
        '
        Me.txtDesde.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDesde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesde.Location = New System.Drawing.Point(9, 14)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(292, 21)
        Me.txtDesde.TabIndex = 207
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(352, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(184, 19)
        Me.Panel3.TabIndex = 213
        '
        'btnHasta
        '
        Me.btnHasta.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnHasta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHasta.Location = New System.Drawing.Point(537, 17)
        Me.btnHasta.Name = "btnHasta"
        Me.btnHasta.Size = New System.Drawing.Size(22, 15)
        Me.btnHasta.TabIndex = 212
        Me.btnHasta.Text = "F3"
        Me.btnHasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHasta.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(499, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 211
        Me.Label4.Text = "Hasta"
        '
        'txtHasta
        '
        Me.txtHasta.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHasta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHasta.Location = New System.Drawing.Point(352, 13)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(185, 21)
        Me.txtHasta.TabIndex = 210
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(583, 87)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton1.TabIndex = 214
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Selec. todos"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(687, 87)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(101, 17)
        Me.RadioButton2.TabIndex = 215
        Me.RadioButton2.Text = "Selec. ninguno"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Red
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(144, 347)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(19, 11)
        Me.Panel4.TabIndex = 230
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Orange
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(141, 360)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(22, 11)
        Me.Panel5.TabIndex = 231
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(168, 343)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 15)
        Me.Label5.TabIndex = 232
        Me.Label5.Text = "Sin existencias"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(168, 357)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(240, 13)
        Me.Label6.TabIndex = 233
        Me.Label6.Text = "Existencia menor a lo requerido"
        '
        'grdCodigo2C
        '
        Me.grdCodigo2C.DataPropertyName = "CCODIGOP01"
        Me.grdCodigo2C.HeaderText = "Código"
        Me.grdCodigo2C.MinimumWidth = 6
        Me.grdCodigo2C.Name = "grdCodigo2C"
        Me.grdCodigo2C.ReadOnly = True
        Me.grdCodigo2C.Width = 100
        '
        'grdNombrePC
        '
        Me.grdNombrePC.DataPropertyName = "CNOMBREP01"
        Me.grdNombrePC.HeaderText = "Nombre"
        Me.grdNombrePC.MinimumWidth = 6
        Me.grdNombrePC.Name = "grdNombrePC"
        Me.grdNombrePC.ReadOnly = True
        Me.grdNombrePC.Width = 164
        '
        'grdUnidadC
        '
        Me.grdUnidadC.DataPropertyName = "CDESPLIE01"
        Me.grdUnidadC.HeaderText = "UM"
        Me.grdUnidadC.MinimumWidth = 6
        Me.grdUnidadC.Name = "grdUnidadC"
        Me.grdUnidadC.ReadOnly = True
        Me.grdUnidadC.Width = 62
        '
        'grdCantidadC
        '
        Me.grdCantidadC.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Format = "N5"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.grdCantidadC.DefaultCellStyle = DataGridViewCellStyle33
        Me.grdCantidadC.HeaderText = "Requerido"
        Me.grdCantidadC.MinimumWidth = 6
        Me.grdCantidadC.Name = "grdCantidadC"
        Me.grdCantidadC.ReadOnly = True
        Me.grdCantidadC.Width = 98
        '
        'GrdDisponibleC
        '
        Me.GrdDisponibleC.DataPropertyName = "DISPONIBLE"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N5"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.GrdDisponibleC.DefaultCellStyle = DataGridViewCellStyle34
        Me.GrdDisponibleC.HeaderText = "Disponible"
        Me.GrdDisponibleC.MinimumWidth = 6
        Me.GrdDisponibleC.Name = "GrdDisponibleC"
        Me.GrdDisponibleC.ReadOnly = True
        Me.GrdDisponibleC.Width = 102
        '
        'GrdSaldoC
        '
        Me.GrdSaldoC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GrdSaldoC.DataPropertyName = "SALDO"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.Format = "N5"
        DataGridViewCellStyle35.NullValue = Nothing
        Me.GrdSaldoC.DefaultCellStyle = DataGridViewCellStyle35
        Me.GrdSaldoC.HeaderText = "Sugerido"
        Me.GrdSaldoC.MinimumWidth = 6
        Me.GrdSaldoC.Name = "GrdSaldoC"
        Me.GrdSaldoC.ReadOnly = True
        Me.GrdSaldoC.Width = 73
        '
        'GrdCantidad_uC
        '
        Me.GrdCantidad_uC.DataPropertyName = "CANTIDAD_U"
        Me.GrdCantidad_uC.HeaderText = "Cantidad_u"
        Me.GrdCantidad_uC.MinimumWidth = 6
        Me.GrdCantidad_uC.Name = "GrdCantidad_uC"
        Me.GrdCantidad_uC.Visible = False
        Me.GrdCantidad_uC.Width = 75
        '
        'cSeleccionC
        '
        Me.cSeleccionC.HeaderText = "Sel."
        Me.cSeleccionC.Name = "cSeleccionC"
        Me.cSeleccionC.Visible = False
        Me.cSeleccionC.Width = 25
        '
        'cOrden
        '
        Me.cOrden.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cOrden.HeaderText = "Orden"
        Me.cOrden.Name = "cOrden"
        '
        'cSerie
        '
        Me.cSerie.HeaderText = "Serie"
        Me.cSerie.Name = "cSerie"
        Me.cSerie.Visible = False
        '
        'cIdent
        '
        Me.cIdent.HeaderText = "Ident"
        Me.cIdent.Name = "cIdent"
        Me.cIdent.Visible = False
        '
        'FrmAmp06
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(788, 376)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnHasta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtHasta)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnDesde)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDesde)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DgvEntradas)
        Me.Controls.Add(Me.TxtFecha)
        Me.Controls.Add(Me.dgvConsolidadoExplosion)
        Me.Controls.Add(Me.cmbAlmacenes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.btnMovimiento)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtTipo)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmAmp06"
        Me.Text = "FrmAmp06"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        CType(Me.dgvConsolidadoExplosion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvEntradas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
