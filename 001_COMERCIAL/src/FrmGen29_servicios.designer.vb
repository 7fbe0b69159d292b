Partial Class FrmGen29_servicios
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        pnlMenuStrip = New Panel
        lblTitulo = New Label
        lblEstadoM = New Label
        tlsMenuServ = New ToolStrip
        tstNuevo = New ToolStripButton
        tstguardar = New ToolStripButton
        tstEliminar = New ToolStripButton
        ToolStripSeparator1 = New ToolStripSeparator
        tstServOrd = New ToolStripButton
        tstServUnid = New ToolStripButton
        tstSalir = New ToolStripButton
        pnlOrden = New Panel
        txtOrdenProd = New TextBox
        btnProd = New Button
        txtOrden = New TextBox
        lblOrd = New Label
        dgvServicios = New DataGridView
        colProdID = New DataGridViewTextBoxColumn
        colCodig = New DataGridViewTextBoxColumn
        colNombre = New DataGridViewTextBoxColumn
        colUnid = New DataGridViewTextBoxColumn
        colRequer = New DataGridViewTextBoxColumn
        colCodServicio = New DataGridViewTextBoxColumn
        colSubGr = New DataGridViewTextBoxColumn
        colIdent = New DataGridViewTextBoxColumn
        colCodPad = New DataGridViewTextBoxColumn
        colProduc = New DataGridViewTextBoxColumn
        colGrup = New DataGridViewTextBoxColumn
        colTipo = New DataGridViewTextBoxColumn
        pnlServicios = New Panel
        Panel14 = New Panel
        lblServicio = New Label
        ToolStrip5 = New ToolStrip
        tlbAceptar = New ToolStripButton
        tlbCancel = New ToolStripButton
        GroupBox5 = New GroupBox
        Panel16 = New Panel
        Label12 = New Label
        txtUnidad = New TextBox
        Panel18 = New Panel
        Label14 = New Label
        txtCantidadServ = New TextBox
        txtIdProdServ = New TextBox
        Panel20 = New Panel
        Label15 = New Label
        txtMonto = New TextBox
        Panel21 = New Panel
        Panel22 = New Panel
        Panel23 = New Panel
        btnConcepto = New Button
        Label17 = New Label
        Label22 = New Label
        Label23 = New Label
        TxtUnidMed = New TextBox
        TxtDescrip = New TextBox
        txtCodMon = New TextBox
        rdbProduccion = New RadioButton
        rdbComercial = New RadioButton
        Mensaje = New PictureBox
        Mensajes = New Label
        pnlMensaje = New Panel
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn8 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn9 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn
        pnlMenuStrip.SuspendLayout()
        tlsMenuServ.SuspendLayout()
        pnlOrden.SuspendLayout()
        CType(dgvServicios, ComponentModel.ISupportInitialize).BeginInit()
        pnlServicios.SuspendLayout()
        Panel14.SuspendLayout()
        ToolStrip5.SuspendLayout()
        GroupBox5.SuspendLayout()
        CType(Mensaje, ComponentModel.ISupportInitialize).BeginInit()
        pnlMensaje.SuspendLayout()
        SuspendLayout()

        ' 
        ' pnlMenuStrip
        ' 
        pnlMenuStrip.BackgroundImage = My.Resources.Resources.BarraM
        pnlMenuStrip.BackgroundImageLayout = ImageLayout.Stretch
        pnlMenuStrip.Controls.Add(lblTitulo)
        pnlMenuStrip.Controls.Add(lblEstadoM)
        pnlMenuStrip.Controls.Add(tlsMenuServ)
        pnlMenuStrip.Location = New Point(1, -3)
        pnlMenuStrip.Name = "pnlMenuStrip"
        pnlMenuStrip.Size = New Size(1022, 555)
        pnlMenuStrip.TabIndex = 0
        ' 
        ' lblTitulo
        ' 
        lblTitulo.BackColor = Color.Transparent
        lblTitulo.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        lblTitulo.ForeColor = Color.RoyalBlue
        lblTitulo.Location = New Point(300, 18)
        lblTitulo.Name = "lblTitulo"
        lblTitulo.Size = New Size(420, 23)
        lblTitulo.TabIndex = 46
        lblTitulo.Text = "Agregar servicios a la orden de producción"
        lblTitulo.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' lblEstadoM
        ' 
        lblEstadoM.AutoSize = True
        lblEstadoM.BackColor = Color.Transparent
        lblEstadoM.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        lblEstadoM.ForeColor = Color.Red
        lblEstadoM.Location = New Point(740, 20)
        lblEstadoM.Name = "lblEstadoM"
        lblEstadoM.Size = New Size(0, 20)
        lblEstadoM.TabIndex = 24
        lblEstadoM.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' tlsMenuServ
        ' 
        tlsMenuServ.BackColor = Color.Transparent
        tlsMenuServ.BackgroundImageLayout = ImageLayout.None
        tlsMenuServ.Dock = DockStyle.None
        tlsMenuServ.GripStyle = ToolStripGripStyle.Hidden
        tlsMenuServ.ImageScalingSize = New Size(20, 20)
        tlsMenuServ.Items.AddRange(New ToolStripItem() {tstNuevo, tstguardar, tstEliminar, ToolStripSeparator1, tstServOrd, tstServUnid, tstSalir})
        tlsMenuServ.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
        tlsMenuServ.Location = New Point(3, 0)
        tlsMenuServ.Name = "tlsMenuServ"
        tlsMenuServ.Size = New Size(285, 42)
        tlsMenuServ.TabIndex = 45
        tlsMenuServ.TabStop = True
        tlsMenuServ.Text = "ToolStrip1"
        ' 
        ' tstNuevo
        ' 
        tstNuevo.Image = My.Resources.Resources.nuevo1
        tstNuevo.ImageAlign = ContentAlignment.MiddleLeft
        tstNuevo.ImageTransparentColor = Color.Magenta
        tstNuevo.Name = "tstNuevo"
        tstNuevo.Size = New Size(46, 39)
        tstNuevo.Text = "Nuevo"
        tstNuevo.TextAlign = ContentAlignment.MiddleRight
        tstNuevo.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tstguardar
        ' 
        tstguardar.BackColor = Color.Transparent
        tstguardar.ForeColor = SystemColors.InfoText
        tstguardar.Image = My.Resources.Resources.guardar1
        tstguardar.ImageAlign = ContentAlignment.MiddleLeft
        tstguardar.ImageTransparentColor = Color.Magenta
        tstguardar.Name = "tstguardar"
        tstguardar.Size = New Size(53, 39)
        tstguardar.Text = "Guardar"
        tstguardar.TextAlign = ContentAlignment.MiddleRight
        tstguardar.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tstEliminar
        ' 
        tstEliminar.Image = My.Resources.Resources.eliminar2
        tstEliminar.ImageTransparentColor = Color.Magenta
        tstEliminar.Name = "tstEliminar"
        tstEliminar.Size = New Size(54, 39)
        tstEliminar.Text = "Eliminar"
        tstEliminar.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' ToolStripSeparator1
        ' 
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New Size(6, 42)
        ' 
        ' tstServOrd
        ' 
        tstServOrd.ForeColor = SystemColors.InfoText
        tstServOrd.Image = My.Resources.Resources.Embalaje
        tstServOrd.ImageAlign = ContentAlignment.MiddleCenter
        tstServOrd.ImageTransparentColor = Color.Magenta
        tstServOrd.Name = "tstServOrd"
        tstServOrd.Size = New Size(44, 39)
        tstServOrd.Text = "Orden"
        tstServOrd.TextAlign = ContentAlignment.MiddleLeft
        tstServOrd.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tstServUnid
        ' 
        tstServUnid.ForeColor = SystemColors.InfoText
        tstServUnid.Image = My.Resources.Resources.Analizar
        tstServUnid.ImageAlign = ContentAlignment.MiddleRight
        tstServUnid.ImageTransparentColor = Color.Magenta
        tstServUnid.Name = "tstServUnid"
        tstServUnid.Size = New Size(47, 39)
        tstServUnid.Text = "Unidad"
        tstServUnid.TextAlign = ContentAlignment.MiddleRight
        tstServUnid.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tstSalir
        ' 
        tstSalir.BackColor = Color.Transparent
        tstSalir.ForeColor = SystemColors.InfoText
        tstSalir.Image = My.Resources.Resources.salir
        tstSalir.ImageAlign = ContentAlignment.MiddleRight
        tstSalir.ImageTransparentColor = Color.Magenta
        tstSalir.Name = "tstSalir"
        tstSalir.Size = New Size(33, 39)
        tstSalir.Text = "Salir"
        tstSalir.TextAlign = ContentAlignment.MiddleCenter
        tstSalir.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' pnlOrden
        ' 
        pnlOrden.BorderStyle = BorderStyle.FixedSingle
        pnlOrden.Controls.Add(txtOrdenProd)
        pnlOrden.Controls.Add(btnProd)
        pnlOrden.Controls.Add(txtOrden)
        pnlOrden.Controls.Add(lblOrd)
        pnlOrden.Location = New Point(8, 66)
        pnlOrden.Name = "pnlOrden"
        pnlOrden.Size = New Size(204, 27)
        pnlOrden.TabIndex = 36
        ' 
        ' txtOrdenProd
        ' 
        txtOrdenProd.Location = New Point(57, 2)
        txtOrdenProd.Name = "txtOrdenProd"
        txtOrdenProd.ReadOnly = True
        txtOrdenProd.Size = New Size(84, 20)
        txtOrdenProd.TabIndex = 45
        txtOrdenProd.Visible = False
        ' 
        ' btnProd
        ' 
        btnProd.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        btnProd.ImageAlign = ContentAlignment.MiddleRight
        btnProd.Location = New Point(172, 2)
        btnProd.Name = "btnProd"
        btnProd.Size = New Size(24, 20)
        btnProd.TabIndex = 45
        btnProd.Text = "F3"
        btnProd.TextAlign = ContentAlignment.MiddleLeft
        btnProd.UseVisualStyleBackColor = True
        ' 
        ' txtOrden
        ' 
        txtOrden.BackColor = SystemColors.Control
        txtOrden.BorderStyle = BorderStyle.FixedSingle
        txtOrden.Location = New Point(57, 2)
        txtOrden.Name = "txtOrden"
        txtOrden.Size = New Size(110, 20)
        txtOrden.TabIndex = 1
        ' 
        ' lblOrd
        ' 
        lblOrd.AutoSize = True
        lblOrd.Location = New Point(3, 6)
        lblOrd.Name = "lblOrd"
        lblOrd.Size = New Size(51, 13)
        lblOrd.TabIndex = 0
        lblOrd.Text = "Ord. Prod."
        ' 
        ' dgvServicios
        ' 
        dgvServicios.AllowUserToAddRows = False
        dgvServicios.AllowUserToDeleteRows = False
        dgvServicios.AllowUserToResizeColumns = False
        dgvServicios.AllowUserToResizeRows = False
        dgvServicios.BackgroundColor = SystemColors.ControlLightLight
        dgvServicios.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvServicios.Columns.AddRange(New DataGridViewColumn() {colProdID, colCodig, colNombre, colUnid, colRequer, colCodServicio, colSubGr, colIdent, colCodPad, colProduc, colGrup, colTipo})
        dgvServicios.Location = New Point(1, 100)
        dgvServicios.Name = "dgvServicios"
        dgvServicios.RowHeadersVisible = False
        dgvServicios.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvServicios.Size = New Size(1018, 415)
        dgvServicios.StandardTab = True
        dgvServicios.TabIndex = 46
        ' 
        ' colProdID
        ' 
        colProdID.HeaderText = "IDProductos"
        colProdID.Name = "colProdID"
        colProdID.ReadOnly = True
        colProdID.Visible = False
        ' 
        ' colCodig
        ' 
        colCodig.HeaderText = "Código"
        colCodig.Name = "colCodig"
        colCodig.ReadOnly = True
        colCodig.Width = 100
        ' 
        ' colNombre
        ' 
        colNombre.HeaderText = "Nombre"
        colNombre.Name = "colNombre"
        colNombre.ReadOnly = True
        colNombre.Width = 150
        ' 
        ' colUnid
        ' 
        colUnid.HeaderText = "Unidad"
        colUnid.Name = "colUnid"
        colUnid.ReadOnly = True
        colUnid.Width = 50
        ' 
        ' colRequer
        ' 
        colRequer.HeaderText = "Requerido"
        colRequer.Name = "colRequer"
        colRequer.Width = 70
        ' 
        ' colCodServicio
        ' 
        colCodServicio.HeaderText = "CodigoServ"
        colCodServicio.Name = "colCodServicio"
        colCodServicio.Visible = False
        ' 
        ' colSubGr
        ' 
        colSubGr.HeaderText = "SubGrupo"
        colSubGr.Name = "colSubGr"
        colSubGr.ReadOnly = True
        colSubGr.Visible = False
        ' 
        ' colIdent
        ' 
        colIdent.HeaderText = "Ident"
        colIdent.Name = "colIdent"
        colIdent.ReadOnly = True
        colIdent.Visible = False
        ' 
        ' colCodPad
        ' 
        colCodPad.HeaderText = "CodigoPadre"
        colCodPad.Name = "colCodPad"
        colCodPad.Visible = False
        ' 
        ' colProduc
        ' 
        colProduc.HeaderText = "Producto"
        colProduc.Name = "colProduc"
        colProduc.Visible = False
        ' 
        ' colGrup
        ' 
        colGrup.HeaderText = "Grupo"
        colGrup.Name = "colGrup"
        colGrup.Visible = False
        ' 
        ' colTipo
        ' 
        colTipo.HeaderText = "Tipo servicio"
        colTipo.Name = "colTipo"
        colTipo.ReadOnly = True
        colTipo.Width = 100
        ' 
        ' pnlServicios
        ' 
        pnlServicios.BorderStyle = BorderStyle.FixedSingle
        pnlServicios.Controls.Add(Panel14)
        pnlServicios.Controls.Add(GroupBox5)
        pnlServicios.Location = New Point(383, 110)
        pnlServicios.Name = "pnlServicios"
        pnlServicios.Size = New Size(252, 380)
        pnlServicios.TabIndex = 47
        pnlServicios.Visible = False
        ' 
        ' Panel14
        ' 
        Panel14.AutoSize = True
        Panel14.BackgroundImage = My.Resources.Resources.degradado2
        Panel14.BackgroundImageLayout = ImageLayout.Stretch
        Panel14.Controls.Add(lblServicio)
        Panel14.Controls.Add(ToolStrip5)
        Panel14.Location = New Point(-1, -1)
        Panel14.Name = "Panel14"
        Panel14.Size = New Size(252, 46)
        Panel14.TabIndex = 904
        ' 
        ' lblServicio
        ' 
        lblServicio.AutoSize = True
        lblServicio.BackColor = Color.Transparent
        lblServicio.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        lblServicio.ForeColor = Color.SteelBlue
        lblServicio.Location = New Point(160, 17)
        lblServicio.Name = "lblServicio"
        lblServicio.Size = New Size(64, 16)
        lblServicio.TabIndex = 2
        lblServicio.Text = "Servicio"
        ' 
        ' ToolStrip5
        ' 
        ToolStrip5.BackColor = Color.Transparent
        ToolStrip5.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip5.ImageScalingSize = New Size(24, 24)
        ToolStrip5.Items.AddRange(New ToolStripItem() {tlbAceptar, tlbCancel})
        ToolStrip5.Location = New Point(0, 0)
        ToolStrip5.Name = "ToolStrip5"
        ToolStrip5.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ToolStrip5.Size = New Size(252, 46)
        ToolStrip5.TabIndex = 9
        ToolStrip5.Text = "ToolStrip5"
        ' 
        ' tlbAceptar
        ' 
        tlbAceptar.Image = My.Resources.Resources.si
        tlbAceptar.ImageAlign = ContentAlignment.MiddleLeft
        tlbAceptar.ImageScaling = ToolStripItemImageScaling.None
        tlbAceptar.ImageTransparentColor = Color.Magenta
        tlbAceptar.Name = "tlbAceptar"
        tlbAceptar.Size = New Size(52, 43)
        tlbAceptar.Text = "Aceptar"
        tlbAceptar.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tlbCancel
        ' 
        tlbCancel.Image = My.Resources.Resources.cross
        tlbCancel.ImageAlign = ContentAlignment.MiddleRight
        tlbCancel.ImageScaling = ToolStripItemImageScaling.None
        tlbCancel.ImageTransparentColor = Color.Magenta
        tlbCancel.Name = "tlbCancel"
        tlbCancel.Size = New Size(57, 43)
        tlbCancel.Text = "Cancelar"
        tlbCancel.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' GroupBox5
        ' 
        GroupBox5.BackColor = SystemColors.Control
        GroupBox5.Controls.Add(Panel16)
        GroupBox5.Controls.Add(Label12)
        GroupBox5.Controls.Add(txtUnidad)
        GroupBox5.Controls.Add(Panel18)
        GroupBox5.Controls.Add(Label14)
        GroupBox5.Controls.Add(txtCantidadServ)
        GroupBox5.Controls.Add(txtIdProdServ)
        GroupBox5.Controls.Add(Panel20)
        GroupBox5.Controls.Add(Label15)
        GroupBox5.Controls.Add(txtMonto)
        GroupBox5.Controls.Add(Panel21)
        GroupBox5.Controls.Add(Panel22)
        GroupBox5.Controls.Add(Panel23)
        GroupBox5.Controls.Add(btnConcepto)
        GroupBox5.Controls.Add(Label17)
        GroupBox5.Controls.Add(Label22)
        GroupBox5.Controls.Add(Label23)
        GroupBox5.Controls.Add(TxtUnidMed)
        GroupBox5.Controls.Add(TxtDescrip)
        GroupBox5.Controls.Add(txtCodMon)
        GroupBox5.Controls.Add(rdbProduccion)
        GroupBox5.Controls.Add(rdbComercial)
        GroupBox5.Location = New Point(3, 50)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New Size(244, 325)
        GroupBox5.TabIndex = 700
        GroupBox5.TabStop = True
        ' 
        ' Panel16
        ' 
        Panel16.BorderStyle = BorderStyle.FixedSingle
        Panel16.Location = New Point(8, 262)
        Panel16.Name = "Panel16"
        Panel16.Size = New Size(226, 56)
        Panel16.TabIndex = 526
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Location = New Point(176, 145)
        Label12.Name = "Label12"
        Label12.Size = New Size(35, 13)
        Label12.TabIndex = 81
        Label12.Text = "Unidad"
        ' 
        ' txtUnidad
        ' 
        txtUnidad.BackColor = SystemColors.Control
        txtUnidad.BorderStyle = BorderStyle.None
        txtUnidad.Location = New Point(178, 163)
        txtUnidad.Name = "txtUnidad"
        txtUnidad.Size = New Size(56, 13)
        txtUnidad.TabIndex = 21
        txtUnidad.TextAlign = HorizontalAlignment.Center
        ' 
        ' Panel18
        ' 
        Panel18.BorderStyle = BorderStyle.FixedSingle
        Panel18.Location = New Point(10, 178)
        Panel18.Name = "Panel18"
        Panel18.Size = New Size(154, 1)
        Panel18.TabIndex = 536
        ' 
        ' Label14
        ' 
        Label14.AutoSize = True
        Label14.Location = New Point(10, 190)
        Label14.Name = "Label14"
        Label14.Size = New Size(40, 13)
        Label14.TabIndex = 92
        Label14.Text = "Monto"
        ' 
        ' txtCantidadServ
        ' 
        txtCantidadServ.BackColor = SystemColors.Control
        txtCantidadServ.BorderStyle = BorderStyle.None
        txtCantidadServ.Location = New Point(12, 208)
        txtCantidadServ.Name = "txtCantidadServ"
        txtCantidadServ.Size = New Size(100, 13)
        txtCantidadServ.TabIndex = 30
        txtCantidadServ.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtIdProdServ
        ' 
        txtIdProdServ.BackColor = SystemColors.ButtonHighlight
        txtIdProdServ.BorderStyle = BorderStyle.None
        txtIdProdServ.Location = New Point(12, 235)
        txtIdProdServ.Name = "txtIdProdServ"
        txtIdProdServ.Size = New Size(100, 13)
        txtIdProdServ.TabIndex = 43
        txtIdProdServ.Visible = False
        ' 
        ' Panel20
        ' 
        Panel20.BorderStyle = BorderStyle.None
        Panel20.Location = New Point(176, 178)
        Panel20.Name = "Panel20"
        Panel20.Size = New Size(60, 1)
        Panel20.TabIndex = 537
        ' 
        ' Label15
        ' 
        Label15.AutoSize = True
        Label15.Location = New Point(120, 190)
        Label15.Name = "Label15"
        Label15.Size = New Size(81, 13)
        Label15.TabIndex = 93
        Label15.Text = "Costo Unitario"
        ' 
        ' txtMonto
        ' 
        txtMonto.BackColor = SystemColors.Control
        txtMonto.BorderStyle = BorderStyle.None
        txtMonto.Enabled = False
        txtMonto.Location = New Point(122, 208)
        txtMonto.Name = "txtMonto"
        txtMonto.Size = New Size(100, 13)
        txtMonto.TabIndex = 38
        txtMonto.TextAlign = HorizontalAlignment.Right
        ' 
        ' Panel21
        ' 
        Panel21.BorderStyle = BorderStyle.FixedSingle
        Panel21.Location = New Point(120, 235)
        Panel21.Name = "Panel21"
        Panel21.Size = New Size(57, 18)
        Panel21.TabIndex = 412
        ' 
        ' Panel22
        ' 
        Panel22.BorderStyle = BorderStyle.FixedSingle
        Panel22.Location = New Point(10, 223)
        Panel22.Name = "Panel22"
        Panel22.Size = New Size(104, 1)
        Panel22.TabIndex = 415
        ' 
        ' Panel23
        ' 
        Panel23.BorderStyle = BorderStyle.FixedSingle
        Panel23.Location = New Point(180, 235)
        Panel23.Name = "Panel23"
        Panel23.Size = New Size(54, 17)
        Panel23.TabIndex = 13
        ' 
        ' btnConcepto
        ' 
        btnConcepto.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        btnConcepto.ImageAlign = ContentAlignment.BottomCenter
        btnConcepto.Location = New Point(170, 75)
        btnConcepto.Name = "btnConcepto"
        btnConcepto.Size = New Size(24, 20)
        btnConcepto.TabIndex = 80
        btnConcepto.Text = "F3"
        btnConcepto.TextAlign = ContentAlignment.MiddleLeft
        btnConcepto.UseVisualStyleBackColor = True
        ' 
        ' Label17
        ' 
        Label17.AutoSize = True
        Label17.Location = New Point(10, 145)
        Label17.Name = "Label17"
        Label17.Size = New Size(77, 13)
        Label17.TabIndex = 89
        Label17.Text = "Unidad Medida"
        ' 
        ' Label22
        ' 
        Label22.AutoSize = True
        Label22.Location = New Point(10, 102)
        Label22.Name = "Label22"
        Label22.Size = New Size(63, 13)
        Label22.TabIndex = 100
        Label22.Text = "Descripción"
        ' 
        ' Label23
        ' 
        Label23.AutoSize = True
        Label23.Location = New Point(10, 62)
        Label23.Name = "Label23"
        Label23.Size = New Size(37, 13)
        Label23.TabIndex = 99
        Label23.Text = "Código"
        ' 
        ' TxtUnidMed
        ' 
        TxtUnidMed.BackColor = SystemColors.Control
        TxtUnidMed.BorderStyle = BorderStyle.None
        TxtUnidMed.Enabled = False
        TxtUnidMed.Location = New Point(12, 163)
        TxtUnidMed.Name = "TxtUnidMed"
        TxtUnidMed.Size = New Size(150, 13)
        TxtUnidMed.TabIndex = 109
        ' 
        ' TxtDescrip
        ' 
        TxtDescrip.BackColor = SystemColors.Control
        TxtDescrip.BorderStyle = BorderStyle.None
        TxtDescrip.CharacterCasing = CharacterCasing.Upper
        TxtDescrip.Enabled = False
        TxtDescrip.Location = New Point(12, 120)
        TxtDescrip.Name = "TxtDescrip"
        TxtDescrip.Size = New Size(218, 13)
        TxtDescrip.TabIndex = 13
        ' 
        ' txtCodMon
        ' 
        txtCodMon.BackColor = SystemColors.Control
        txtCodMon.BorderStyle = BorderStyle.None
        txtCodMon.Location = New Point(12, 80)
        txtCodMon.Name = "txtCodMon"
        txtCodMon.Size = New Size(150, 13)
        txtCodMon.TabIndex = 30
        ' 
        ' rdbProduccion
        ' 
        rdbProduccion.AutoSize = True
        rdbProduccion.Checked = True
        rdbProduccion.Location = New Point(10, 16)
        rdbProduccion.Name = "rdbProduccion"
        rdbProduccion.Size = New Size(170, 17)
        rdbProduccion.TabIndex = 34
        rdbProduccion.TabStop = True
        rdbProduccion.Text = "LORLEREL i® PRODUCCION"
        rdbProduccion.UseVisualStyleBackColor = True
        ' 
        ' rdbComercial
        ' 
        rdbComercial.AutoSize = True
        rdbComercial.Location = New Point(10, 37)
        rdbComercial.Name = "rdbComercial"
        rdbComercial.Size = New Size(163, 17)
        rdbComercial.TabIndex = 25
        rdbComercial.Text = "LORLEREL i® COMERCIAL"
        rdbComercial.UseVisualStyleBackColor = True
        ' 
        ' Mensaje
        ' 
        Mensaje.BackColor = Color.Transparent
        Mensaje.Image = My.Resources.Resources.information_white
        Mensaje.Location = New Point(3, 3)
        Mensaje.Name = "Mensaje"
        Mensaje.Size = New Size(16, 16)
        Mensaje.SizeMode = PictureBoxSizeMode.StretchImage
        Mensaje.TabIndex = 192
        Mensaje.TabStop = False
        Mensaje.Visible = False
        ' 
        ' Mensajes
        ' 
        Mensajes.AutoSize = True
        Mensajes.BackColor = Color.Transparent
        Mensajes.Location = New Point(22, 5)
        Mensajes.Name = "Mensajes"
        Mensajes.Size = New Size(0, 13)
        Mensajes.TabIndex = 174
        ' 
        ' pnlMensaje
        ' 
        pnlMensaje.BackgroundImage = My.Resources.Resources.BarraI
        pnlMensaje.BackgroundImageLayout = ImageLayout.None
        pnlMensaje.Controls.Add(Mensaje)
        pnlMensaje.Controls.Add(Mensajes)
        pnlMensaje.Location = New Point(1, 520)
        pnlMensaje.Name = "pnlMensaje"
        pnlMensaje.Size = New Size(1018, 24)
        pnlMensaje.TabIndex = 11
        ' 
        ' DataGridViewTextBoxColumn1
        ' 
        DataGridViewTextBoxColumn1.HeaderText = "Código"
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        DataGridViewTextBoxColumn1.ReadOnly = True
        DataGridViewTextBoxColumn1.Visible = False
        ' 
        ' DataGridViewTextBoxColumn2
        ' 
        DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        DataGridViewTextBoxColumn2.ReadOnly = True
        DataGridViewTextBoxColumn2.Width = 150
        ' 
        ' DataGridViewTextBoxColumn3
        ' 
        DataGridViewTextBoxColumn3.HeaderText = "Unidad"
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.ReadOnly = True
        DataGridViewTextBoxColumn3.Width = 50
        ' 
        ' DataGridViewTextBoxColumn4
        ' 
        DataGridViewTextBoxColumn4.HeaderText = "Costo"
        DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        DataGridViewTextBoxColumn4.ReadOnly = True
        DataGridViewTextBoxColumn4.Width = 50
        ' 
        ' DataGridViewTextBoxColumn5
        ' 
        DataGridViewTextBoxColumn5.HeaderText = "Requerido"
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.Width = 40
        ' 
        ' DataGridViewTextBoxColumn6
        ' 
        DataGridViewTextBoxColumn6.HeaderText = "Requerido"
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        DataGridViewTextBoxColumn6.ReadOnly = True
        DataGridViewTextBoxColumn6.Visible = False
        DataGridViewTextBoxColumn6.Width = 25
        ' 
        ' DataGridViewTextBoxColumn7
        ' 
        DataGridViewTextBoxColumn7.HeaderText = "SubGrupo"
        DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        DataGridViewTextBoxColumn7.ReadOnly = True
        DataGridViewTextBoxColumn7.Visible = False
        ' 
        ' DataGridViewTextBoxColumn8
        ' 
        DataGridViewTextBoxColumn8.HeaderText = "Ident"
        DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        DataGridViewTextBoxColumn8.ReadOnly = True
        DataGridViewTextBoxColumn8.Visible = False
        ' 
        ' DataGridViewTextBoxColumn9
        ' 
        DataGridViewTextBoxColumn9.HeaderText = "CodigoPadre"
        DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        DataGridViewTextBoxColumn9.Visible = False
        ' 
        ' DataGridViewTextBoxColumn10
        ' 
        DataGridViewTextBoxColumn10.HeaderText = "Producto"
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.Visible = False
        ' 
        ' DataGridViewTextBoxColumn11
        ' 
        DataGridViewTextBoxColumn11.HeaderText = "Grupo"
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.Visible = False
        ' 
        ' DataGridViewTextBoxColumn12
        ' 
        DataGridViewTextBoxColumn12.HeaderText = "Tipo servicio"
        DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        DataGridViewTextBoxColumn12.ReadOnly = True
        DataGridViewTextBoxColumn12.Width = 100
        ' 
        ' FrmGen29_servicios
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1020, 550)
        Controls.Add(pnlServicios)
        Controls.Add(pnlMensaje)
        Controls.Add(pnlOrden)
        Controls.Add(dgvServicios)
        Controls.Add(pnlMenuStrip)
        MaximumSize = New Size(1036, 589)
        MinimumSize = New Size(1036, 589)
        Name = "FrmGen29_servicios"
        Text = "FrmAgrServ"
        pnlMenuStrip.ResumeLayout(False)
        pnlMenuStrip.PerformLayout()
        tlsMenuServ.ResumeLayout(False)
        tlsMenuServ.PerformLayout()
        pnlOrden.ResumeLayout(False)
        pnlOrden.PerformLayout()
        CType(dgvServicios, ComponentModel.ISupportInitialize).EndInit()
        pnlServicios.ResumeLayout(False)
        pnlServicios.PerformLayout()
        Panel14.ResumeLayout(False)
        Panel14.PerformLayout()
        ToolStrip5.ResumeLayout(False)
        ToolStrip5.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        CType(Mensaje, ComponentModel.ISupportInitialize).EndInit()
        pnlMensaje.ResumeLayout(False)
        pnlMensaje.PerformLayout()
        ResumeLayout(False)
    End Sub
End Class
