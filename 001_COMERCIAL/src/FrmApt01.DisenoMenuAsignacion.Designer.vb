Partial Class FrmApt01
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmApt01))
        Dim cDisponibleM_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim cCantidadM_DefaultCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        cFabricacionM.Width = 217
        cCaducidadM.HeaderText = "Caducidad"
        cCaducidadM.MinimumWidth = 60
        cCaducidadM.Name = "cCaducidadM"
        cCaducidadM.ReadOnly = True
        cCaducidadM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        cCaducidadM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        cCaducidadM.Width = 217
        cDisponibleM_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        cDisponibleM.DefaultCellStyle = cDisponibleM_DefaultCellStyle
        cDisponibleM.HeaderText = "Disponible"
        cDisponibleM.MinimumWidth = 86
        cDisponibleM.Name = "cDisponibleM"
        cDisponibleM.ReadOnly = True
        cDisponibleM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        cDisponibleM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        cDisponibleM.Width = 86
        cCantidadM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        cCantidadM_DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        cCantidadM.DefaultCellStyle = cCantidadM_DefaultCellStyle
        cCantidadM.HeaderText = "Cantidad"
        cCantidadM.MinimumWidth = 90
        cCantidadM.Name = "cCantidadM"
        cIdCapaM.HeaderText = "idCapa"
        cIdCapaM.MinimumWidth = 135
        cIdCapaM.Name = "cIdCapaM"
        cIdCapaM.Visible = False
        cIdCapaM.Width = 255
        cFolioM.HeaderText = "folioDoc"
        cFolioM.MinimumWidth = 60
        cFolioM.Name = "cFolioM"
        cFolioM.Visible = False
        cFolioM.Width = 112
        cSelecMulti.HeaderText = "Select."
        cSelecMulti.Name = "cSelecMulti"
        cSelecMulti.Width = 86
        '
        'miniToolStrip
        '
        miniToolStrip.AccessibleName = "Selección de nuevo elemento"
        miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        miniToolStrip.AutoSize = False
        miniToolStrip.BackColor = System.Drawing.SystemColors.ButtonHighlight
        miniToolStrip.BackgroundImage = My.Resources.Resources.BarraM
        miniToolStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        miniToolStrip.CanOverflow = False
        miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        miniToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        miniToolStrip.Location = New System.Drawing.Point(20, 13)
        miniToolStrip.Name = "miniToolStrip"
        miniToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        miniToolStrip.Size = New System.Drawing.Size(1101, 41)
        miniToolStrip.TabIndex = 0
        '
        'tsbNuevo
        '
        tsbNuevo.Image = My.Resources.Resources.nuevo1
        tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        tsbNuevo.Name = "tsbNuevo"
        tsbNuevo.Size = New System.Drawing.Size(86, 36)
        tsbNuevo.Text = "Nuevo"
        tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tsbAgregar
        '
        tsbAgregar.Image = My.Resources.Resources.agregar
        tsbAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        tsbAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        tsbAgregar.Name = "tsbAgregar"
        tsbAgregar.Size = New System.Drawing.Size(84, 36)
        tsbAgregar.Text = "Agregar"
        tsbAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        tsbAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEliminar
        '
        tsbEliminar.Image = My.Resources.Resources.eliminar2
        tsbEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        tsbEliminar.Name = "tsbEliminar"
        tsbEliminar.Size = New System.Drawing.Size(83, 43)
        tsbEliminar.Text = "Eliminar"
        tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        tsbEliminar.Visible = False
        '
        'ToolStripSeparator4
        '
        ToolStripSeparator4.Name = "ToolStripSeparator4"
        ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tsbGuardar
        '
        tsbGuardar.Image = My.Resources.Resources.guardar1
        tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        tsbGuardar.Name = "tsbGuardar"
        tsbGuardar.Size = New System.Drawing.Size(87, 36)
        tsbGuardar.Text = "Guardar"
        tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCerrarOp
        '
        tsbCerrarOp.Image = My.Resources.Resources.candadoCerrado
        tsbCerrarOp.ImageTransparentColor = System.Drawing.Color.Magenta
        tsbCerrarOp.Name = "tsbCerrarOp"
        tsbCerrarOp.Size = New System.Drawing.Size(90, 50)
        tsbCerrarOp.Text = "Cerrar O.P."
        tsbCerrarOp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        tsbCerrarOp.ToolTipText = "Cerrar Orden de Producción"
        tsbCerrarOp.Visible = False
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripButton2
        '
        ToolStripButton2.Image = My.Resources.Resources.print2
        ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton2.Name = "ToolStripButton2"
        ToolStripButton2.Size = New System.Drawing.Size(95, 38)
        ToolStripButton2.Text = "Plan. vs Prod."
        ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripButton2.ToolTipText = "Planeado Vs, Producido"
        '
        'tsbSalir
        '
        tsbSalir.Image = My.Resources.Resources.salir
        tsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        tsbSalir.Name = "tsbSalir"
        tsbSalir.Size = New System.Drawing.Size(76, 37)
        tsbSalir.Text = "  Salir "
        tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'lblNombre
        '
        lblNombre.AutoSize = True
        lblNombre.Location = New System.Drawing.Point(6, 64)
        lblNombre.Name = "lblNombre"
        lblNombre.Size = New System.Drawing.Size(15, 13)
        lblNombre.TabIndex = 1
        lblNombre.Text = "L"
        lblNombre.Visible = False
        '
        'txtPwd
        '
        txtPwd.BackColor = System.Drawing.Color.WhiteSmoke
        txtPwd.Location = New System.Drawing.Point(480, 46)
        txtPwd.Name = "txtPwd"
        txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9)
        txtPwd.Size = New System.Drawing.Size(75, 20)
        txtPwd.TabIndex = 3
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.BackColor = System.Drawing.Color.Transparent
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.Color.Blue
        Label18.Location = New System.Drawing.Point(480, 24)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(44, 14)
        Label18.TabIndex = 1
        Label18.Text = "Acceso"
        '
        'Panel1
        '
        Panel1.AutoSize = True
        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel1.Controls.Add(Label18)
        Panel1.Controls.Add(txtPwd)
        Panel1.Controls.Add(lblNombre)
        Panel1.Controls.Add(tstMenu)
        Panel1.Location = New System.Drawing.Point(0, 38)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(609, 80)
        Panel1.TabIndex = 1
        '
        'tstMenu
        '
        tstMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        tstMenu.BackgroundImage = My.Resources.Resources.BarraM
        tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tstMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {tsbNuevo, ToolStripSeparator3, tsbAgregar, tsbEliminar, ToolStripSeparator4, tsbGuardar, tsbCerrarOp, ToolStripSeparator1, ToolStripButton2, tsbSalir})
        tstMenu.Location = New System.Drawing.Point(0, 0)
        tstMenu.Name = "tstMenu"
        tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        tstMenu.Size = New System.Drawing.Size(606, 39)
        tstMenu.TabIndex = 0
        tstMenu.Text = "ToolStrip1"
        '
        'GroupBox9
        '
        GroupBox9.Controls.Add(txtLoteCom)
        GroupBox9.Controls.Add(Label43)
        GroupBox9.Controls.Add(txtLoteProd)
        GroupBox9.Controls.Add(Label44)
        GroupBox9.Controls.Add(Label42)
        GroupBox9.Controls.Add(Label41)
        GroupBox9.Controls.Add(dtpCaducudad)
        GroupBox9.Controls.Add(dtpFabricacion)
        GroupBox9.Controls.Add(txtLoteMasivo)
        GroupBox9.Controls.Add(Label40)
        GroupBox9.Controls.Add(TextBox2)
        GroupBox9.Controls.Add(txtSerieInicio)
        GroupBox9.Controls.Add(Label38)
        GroupBox9.Controls.Add(txtTotalSerie)
        GroupBox9.Controls.Add(Label39)
        GroupBox9.Location = New System.Drawing.Point(630, 123)
        GroupBox9.Name = "GroupBox9"
        GroupBox9.Size = New System.Drawing.Size(554, 106)
        GroupBox9.TabIndex = 6
        GroupBox9.TabStop = False
        '
        'txtLoteCom
        '
        txtLoteCom.BackColor = System.Drawing.SystemColors.Control
        txtLoteCom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoteCom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtLoteCom.Location = New System.Drawing.Point(325, 61)
        txtLoteCom.MaxLength = 25
        txtLoteCom.Name = "txtLoteCom"
        txtLoteCom.Size = New System.Drawing.Size(213, 20)
        txtLoteCom.TabIndex = 21
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Location = New System.Drawing.Point(325, 45)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(83, 13)
        Label43.TabIndex = 44
        Label43.Text = "Lote comercial"
        '
        'txtLoteProd
        '
        txtLoteProd.BackColor = System.Drawing.SystemColors.Control
        txtLoteProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoteProd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtLoteProd.Location = New System.Drawing.Point(7, 61)
        txtLoteProd.MaxLength = 12
        txtLoteProd.Name = "txtLoteProd"
        txtLoteProd.Size = New System.Drawing.Size(135, 20)
        txtLoteProd.TabIndex = 19
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Location = New System.Drawing.Point(1, 44)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(89, 13)
        Label44.TabIndex = 43
        Label44.Text = "Lote Productivo"
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(2, 23)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(56, 13)
        Label42.TabIndex = 14
        Label42.Text = "Caducidad"
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(315, 22)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(72, 13)
        Label41.TabIndex = 12
        Label41.Text = "Fabricación"
        '
        'dtpCaducudad
        '
        dtpCaducudad.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        dtpCaducudad.Location = New System.Drawing.Point(440, 37)
        dtpCaducudad.Name = "dtpCaducudad"
        dtpCaducudad.Size = New System.Drawing.Size(98, 20)
        dtpCaducudad.TabIndex = 28
        '
        'dtpFabricacion
        '
        dtpFabricacion.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        dtpFabricacion.Location = New System.Drawing.Point(315, 38)
        dtpFabricacion.Name = "dtpFabricacion"
        dtpFabricacion.Size = New System.Drawing.Size(119, 20)
        dtpFabricacion.TabIndex = 20
        '
        'txtLoteMasivo
        '
        txtLoteMasivo.BackColor = System.Drawing.SystemColors.Control
        txtLoteMasivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoteMasivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        txtLoteMasivo.Location = New System.Drawing.Point(6, 38)
        txtLoteMasivo.MaxLength = 25
        txtLoteMasivo.Name = "txtLoteMasivo"
        txtLoteMasivo.Size = New System.Drawing.Size(300, 20)
        txtLoteMasivo.TabIndex = 18
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(6, 21)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(82, 13)
        Label40.TabIndex = 11
        Label40.Text = "Lote Operativo"
        '
        'TextBox2
        '
        TextBox2.BackColor = System.Drawing.SystemColors.Control
        TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        TextBox2.Location = New System.Drawing.Point(22, 107)
        TextBox2.MaxLength = 8
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New System.Drawing.Size(302, 20)
        TextBox2.TabIndex = 36
        TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        TextBox2.Visible = False
        '
        'txtSerieInicio
        '
        txtSerieInicio.BackColor = System.Drawing.SystemColors.Control
        txtSerieInicio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSerieInicio.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        txtSerieInicio.Location = New System.Drawing.Point(531, 77)
        txtSerieInicio.MaxLength = 25
        txtSerieInicio.Name = "txtSerieInicio"
        txtSerieInicio.Size = New System.Drawing.Size(7, 20)
        txtSerieInicio.TabIndex = 16
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Location = New System.Drawing.Point(6, 26)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(66, 13)
        Label38.TabIndex = 11
        Label38.Text = "Serie inicial"
        '
        'txtTotalSerie
        '
        txtTotalSerie.BackColor = System.Drawing.SystemColors.Control
        txtTotalSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTotalSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        txtTotalSerie.Location = New System.Drawing.Point(19, 79)
        txtTotalSerie.MaxLength = 10
        txtTotalSerie.Name = "txtTotalSerie"
        txtTotalSerie.Size = New System.Drawing.Size(89, 20)
        txtTotalSerie.TabIndex = 10
        txtTotalSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Location = New System.Drawing.Point(16, 63)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(49, 13)
        Label39.TabIndex = 44
        Label39.Text = "Cantidad"
        '
        'Panel27
        '
        Panel27.AutoSize = True
        Panel27.BackgroundImage = My.Resources.Resources.degradado2
        Panel27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Panel27.Controls.Add(Label37)
        Panel27.Controls.Add(ToolStrip12)
        Panel27.Location = New System.Drawing.Point(479, 1)
        Panel27.Name = "Panel27"
        Panel27.Size = New System.Drawing.Size(706, 26)
        Panel27.TabIndex = 5
        '
        'Label37
        '
        Label37.BackColor = System.Drawing.Color.Transparent
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.SteelBlue
        Label37.Location = New System.Drawing.Point(23, 6)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(357, 16)
        Label37.TabIndex = 18
        Label37.Text = "Generación masiva de series"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip12
        '
        ToolStrip12.BackColor = System.Drawing.Color.Transparent
        ToolStrip12.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        ToolStrip12.ImageScalingSize = New System.Drawing.Size(16, 16)
        ToolStrip12.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripButton18, ToolStripButton20})
        ToolStrip12.Location = New System.Drawing.Point(587, 18)
        ToolStrip12.Name = "ToolStrip12"
        ToolStrip12.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        ToolStrip12.Size = New System.Drawing.Size(39, 25)
        ToolStrip12.TabIndex = 13
        ToolStrip12.Text = "ToolStrip12"
        '
        'ToolStripButton18
        '
        ToolStripButton18.Image = My.Resources.Resources.si
        ToolStripButton18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripButton18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton18.Name = "ToolStripButton18"
        ToolStripButton18.Size = New System.Drawing.Size(86, 20)
        ToolStripButton18.Text = "Aceptar"
        ToolStripButton18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripButton20
        '
        ToolStripButton20.Image = My.Resources.Resources.cross
        ToolStripButton20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripButton20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton20.Name = "ToolStripButton20"
        ToolStripButton20.Size = New System.Drawing.Size(95, 19)
        ToolStripButton20.Text = "Cancelar"
        ToolStripButton20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ToolStripButton20.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'pnlAsignacionMasiva
        '
        pnlAsignacionMasiva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlAsignacionMasiva.Controls.Add(Panel27)
        pnlAsignacionMasiva.Controls.Add(GroupBox9)
        pnlAsignacionMasiva.Location = New System.Drawing.Point(609, 235)
        pnlAsignacionMasiva.Name = "pnlAsignacionMasiva"
        pnlAsignacionMasiva.Size = New System.Drawing.Size(1193, 232)
        pnlAsignacionMasiva.TabIndex = 156
        pnlAsignacionMasiva.Visible = False
        '
        'codigo
        '
        codigo.HeaderText = "Código"
        codigo.MinimumWidth = 120
        codigo.Name = "codigo"
        codigo.ReadOnly = True
        codigo.Width = 650
        '
        'descrip
        '
        descrip.HeaderText = "Producto"
        descrip.MinimumWidth = 160
        descrip.Name = "descrip"
        descrip.ReadOnly = True
        descrip.Width = 333
        '
        'almacen
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N3"
        DataGridViewCellStyle1.NullValue = Nothing
        almacen.DefaultCellStyle = DataGridViewCellStyle1
        almacen.HeaderText = "Almacén"
        almacen.MinimumWidth = 60
        almacen.Name = "almacen"
        almacen.ReadOnly = True
        almacen.Width = 310
        '
        'cant
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        cant.DefaultCellStyle = DataGridViewCellStyle2
        cant.HeaderText = "Cantidad"
        cant.MinimumWidth = 50
        cant.Name = "cant"
        cant.Width = 117
        '
        'Column5
        '
        Column5.HeaderText = "Ord. Prod."
        Column5.MinimumWidth = 60
        Column5.Name = "Column5"
        Column5.ReadOnly = True
        Column5.Width = 98
        '
        'idProd1
        '
        idProd1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        idProd1.HeaderText = "idProd"
        idProd1.MinimumWidth = 6
        idProd1.Name = "idProd1"
        idProd1.ReadOnly = True
        idProd1.Visible = False
        '
        'idAlm1
        '
        idAlm1.HeaderText = "idAlm"
        idAlm1.MinimumWidth = 6
        idAlm1.Name = "idAlm1"
        idAlm1.ReadOnly = True
        idAlm1.Visible = False
        idAlm1.Width = 112
        '
        'idUnidad1
        '
        idUnidad1.HeaderText = "idUnidad"
        idUnidad1.MinimumWidth = 6
        idUnidad1.Name = "idUnidad1"
        idUnidad1.ReadOnly = True
        idUnidad1.Visible = False
        idUnidad1.Width = 140
        '
        'lote2
        '
        lote2.HeaderText = "Lote"
        lote2.MinimumWidth = 90
        lote2.Name = "lote2"
        lote2.ReadOnly = True
        lote2.Visible = False
        lote2.Width = 164
        '
        'DocExt
        '
        DocExt.HeaderText = "DoctoExt"
        DocExt.MinimumWidth = 152
        DocExt.Name = "DocExt"
        DocExt.ReadOnly = True
        DocExt.Visible = False
        DocExt.Width = 232
        '
        'cseries
        '
        cseries.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        cseries.HeaderText = "Series"
        cseries.MinimumWidth = 36
        cseries.Name = "cseries"
        cseries.ReadOnly = True
        cseries.Visible = False
        '
        'Cproceso
        '
        Cproceso.HeaderText = "Proceso"
        Cproceso.MinimumWidth = 90
        Cproceso.Name = "Cproceso"
        Cproceso.ReadOnly = True
        Cproceso.Visible = False
        Cproceso.Width = 150
        '
        'cCosto
        '
        cCosto.HeaderText = "Costo"
        cCosto.MinimumWidth = 55
        cCosto.Name = "cCosto"
        cCosto.ReadOnly = True
        cCosto.Width = 76
        '
        'cCostoMP
        '
        cCostoMP.HeaderText = "Costo MP"
        cCostoMP.MinimumWidth = 70
        cCostoMP.Name = "cCostoMP"
        cCostoMP.ReadOnly = True
        cCostoMP.Visible = False
        cCostoMP.Width = 78
        '
        'cCostoServ
        '
        cCostoServ.HeaderText = "Costo Serv"
        cCostoServ.MinimumWidth = 90
        cCostoServ.Name = "cCostoServ"
        cCostoServ.ReadOnly = True
        cCostoServ.Visible = False
        cCostoServ.Width = 102
        '
        'cObserv1
        '
        cObserv1.HeaderText = "Observaciones"
        cObserv1.MinimumWidth = 90
        cObserv1.Name = "cObserv1"
        cObserv1.Width = 385
        '
        'Column4
        '
        Column4.HeaderText = "Devolución"
        Column4.MinimumWidth = 86
        Column4.Name = "Column4"
        Column4.Visible = False
        Column4.Width = 100
        '
        'FrmApt01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1813, 723)
        Me.Controls.Add(pnlAsignacionMasiva)
        Me.Controls.Add(pnlCapasMulti)
        Me.Controls.Add(pnlSeries)
        Me.Controls.Add(pnlSeguimiento)
        Me.Controls.Add(pnlSeriesDev)
        Me.Controls.Add(pnlMovCapas)
        Me.Controls.Add(pnlMovCapasDev)
        Me.Controls.Add(pnlSubProd)
        Me.Controls.Add(pnlAdmon)
        Me.Controls.Add(pnlAutoriza)
        Me.Controls.Add(pnlConcepto)
        Me.Controls.Add(dgvExtra)
        Me.Controls.Add(PnlMovAuto)
        Me.Controls.Add(Panel1)
        Me.Controls.Add(pnlMsg)
        Me.Controls.Add(grbEncabezado)
        Me.Controls.Add(grbDetalle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmApt01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lorrelin Soft S. de R.L de C.V.  :: <Selecciona  Movimiento...>"
        grbEncabezado.ResumeLayout(False)
        grbEncabezado.PerformLayout()
        pnlMovCapas.ResumeLayout(False)
        pnlMovCapas.PerformLayout()
        Panel20.ResumeLayout(False)
        Panel20.PerformLayout()
        ToolStrip5.ResumeLayout(False)
        ToolStrip5.PerformLayout()
        GroupBox4.ResumeLayout(False)
        CType(dgvCapas, System.ComponentModel.ISupportInitialize).EndInit()
        grbDetalle.ResumeLayout(False)
        CType(dgvEntradas2, System.ComponentModel.ISupportInitialize).EndInit()
        Panel10.ResumeLayout(False)
        Panel10.PerformLayout()
        CType(DgvEntradas, System.ComponentModel.ISupportInitialize).EndInit()
        pnlMsg.ResumeLayout(False)
        pnlMsg.PerformLayout()
        CType(PicMsg, System.ComponentModel.ISupportInitialize).EndInit()
        PnlMovAuto.ResumeLayout(False)
        PnlMovAuto.PerformLayout()
        Panel17.ResumeLayout(False)
        Panel17.PerformLayout()
        ToolStrip6.ResumeLayout(False)
        ToolStrip6.PerformLayout()
        GroupBox3.ResumeLayout(False)
        CType(dgvMovExtra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(dgvExtra, System.ComponentModel.ISupportInitialize).EndInit()
        pnlConcepto.ResumeLayout(False)
        pnlConcepto.PerformLayout()
        Panel14.ResumeLayout(False)
        Panel14.PerformLayout()
        ToolStrip2.ResumeLayout(False)
        ToolStrip2.PerformLayout()
        pnlAutoriza.ResumeLayout(False)
        pnlAutoriza.PerformLayout()
        Panel15.ResumeLayout(False)
        Panel15.PerformLayout()
        ToolStrip3.ResumeLayout(False)
        ToolStrip3.PerformLayout()
        pnlAdmon.ResumeLayout(False)
        pnlAdmon.PerformLayout()
        Panel16.ResumeLayout(False)
        Panel16.PerformLayout()
        pnlSeries.ResumeLayout(False)
        pnlSeries.PerformLayout()
        Panel22.ResumeLayout(False)
        Panel22.PerformLayout()
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        GroupBox1.ResumeLayout(False)
        pnlGenMasi.ResumeLayout(False)
        pnlGenMasi.PerformLayout()
        Panel23.ResumeLayout(False)
        Panel23.PerformLayout()
        ToolStrip7.ResumeLayout(False)
        ToolStrip7.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        CType(dgvSeries, System.ComponentModel.ISupportInitialize).EndInit()
        pnlSubProd.ResumeLayout(False)
        pnlSubProd.PerformLayout()
        Panel24.ResumeLayout(False)
        Panel24.PerformLayout()
        ToolStrip8.ResumeLayout(False)
        ToolStrip8.PerformLayout()
        GroupBox5.ResumeLayout(False)
        CType(dgvSubProd, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox6.ResumeLayout(False)
        CType(dgvCapasDev, System.ComponentModel.ISupportInitialize).EndInit()
        Panel28.ResumeLayout(False)
        Panel28.PerformLayout()
        ToolStrip9.ResumeLayout(False)
        ToolStrip9.PerformLayout()
        pnlMovCapasDev.ResumeLayout(False)
        pnlMovCapasDev.PerformLayout()
        pnlSeriesDev.ResumeLayout(False)
        pnlSeriesDev.PerformLayout()
        Panel29.ResumeLayout(False)
        Panel29.PerformLayout()
        ToolStrip10.ResumeLayout(False)
        ToolStrip10.PerformLayout()
        GroupBox7.ResumeLayout(False)
        GroupBox7.PerformLayout()
        CType(dgvSeriesDev, System.ComponentModel.ISupportInitialize).EndInit()
        pnlSeguimiento.ResumeLayout(False)
        CType(TreeGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        pnlCapasMulti.ResumeLayout(False)
        pnlCapasMulti.PerformLayout()
        Panel9.ResumeLayout(False)
        Panel9.PerformLayout()
        ToolStrip11.ResumeLayout(False)
        ToolStrip11.PerformLayout()
        GroupBox8.ResumeLayout(False)
        CType(dgvCapaMulti, System.ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        tstMenu.ResumeLayout(False)
        tstMenu.PerformLayout()
        GroupBox9.ResumeLayout(False)
        GroupBox9.PerformLayout()
        Panel27.ResumeLayout(False)
        Panel27.PerformLayout()
        ToolStrip12.ResumeLayout(False)
        ToolStrip12.PerformLayout()
        pnlAsignacionMasiva.ResumeLayout(False)
        pnlAsignacionMasiva.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
