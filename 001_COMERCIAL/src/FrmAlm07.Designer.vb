Partial Class FrmAlm07
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle531 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlm07))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        PnlRango = New Panel()
        Panel32 = New Panel()
        rdbLibre = New RadioButton()
        Panel31 = New Panel()
        rdbFecha = New RadioButton()
        Panel30 = New Panel()
        rdbFolio = New RadioButton()
        grb03 = New GroupBox()
        dgvDestino = New DataGridView()
        DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn13 = New DataGridViewTextBoxColumn()
        dgvFuente = New DataGridView()
        DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn()
        btnRegresaTodo = New Button()
        btnRegresaUno = New Button()
        btnAgregaTodo = New Button()
        btnAgregaUno = New Button()
        GroupBox1 = New GroupBox()
        Panel1 = New Panel()
        Label2 = New Label()
        dgvMateriaPrima = New DataGridView()
        idMP = New DataGridViewTextBoxColumn()
        codigoMP = New DataGridViewTextBoxColumn()
        nombreMP = New DataGridViewTextBoxColumn()
        almacenMP = New DataGridViewComboBoxColumn()
        cantidadMP = New DataGridViewTextBoxColumn()
        cConsumos = New DataGridViewTextBoxColumn()
        Sorden = New DataGridViewTextBoxColumn()
        grb02 = New GroupBox()
        Label21 = New Label()
        Label20 = New Label()
        dtpFechaF = New DateTimePicker()
        dtpFechaI = New DateTimePicker()
        grb01 = New GroupBox()
        cmbFolioFin = New ComboBox()
        Label19 = New Label()
        cmbFolioInicio = New ComboBox()
        Label13 = New Label()
        Panel13 = New Panel()
        Label47 = New Label()
        ToolStrip6 = New ToolStrip()
        tsbAceptarMovEnl = New ToolStripButton()
        tsbAnalizar = New ToolStripButton()
        ToolStripSeparator2 = New ToolStripSeparator()
        tsbCancelarMovEnl = New ToolStripButton()
        grbProrra = New GroupBox()
        Panel5 = New Panel()
        Label8 = New Label()
        Label9 = New Label()
        Label10 = New Label()
        dgvTotales = New DataGridView()
        codigoTotMp = New DataGridViewTextBoxColumn()
        nombreTotMP = New DataGridViewTextBoxColumn()
        entradaTotMP = New DataGridViewTextBoxColumn()
        cantidadTotMP = New DataGridViewTextBoxColumn()
        almacenTotMP = New DataGridViewTextBoxColumn()
        dgvDistribucion = New DataGridView()
        opPro = New DataGridViewTextBoxColumn()
        codigoProMP = New DataGridViewTextBoxColumn()
        productoProMP = New DataGridViewTextBoxColumn()
        entradaProMP = New DataGridViewTextBoxColumn()
        cantidadProMP = New DataGridViewTextBoxColumn()
        almacenProMP = New DataGridViewTextBoxColumn()
        identProMP = New DataGridViewTextBoxColumn()
        idProdProMP = New DataGridViewTextBoxColumn()
        idUMProMP = New DataGridViewTextBoxColumn()
        Panel12 = New Panel()
        lblMatPri = New Label()
        pnlMsg = New Panel()
        PicMsg = New PictureBox()
        LblInfo = New Label()
        pnlMenu = New Panel()
        ToolStrip1 = New ToolStrip()
        tsbNuevo = New ToolStripButton()
        tsbGuardar = New ToolStripButton()
        tsbEliminar = New ToolStripButton()
        tsbBuscar = New ToolStripButton()
        ToolStripSeparator1 = New ToolStripSeparator()
        tsbSalir = New ToolStripButton()
        grbDocto = New GroupBox()
        Label4 = New Label()
        dtpFecha = New DateTimePicker()
        Panel2 = New Panel()
        Label6 = New Label()
        txtDesConcep = New TextBox()
        Button2 = New Button()
        Panel3 = New Panel()
        Label7 = New Label()
        txtCodConcep = New TextBox()
        pnlMovCapas = New Panel()
        Label17 = New Label()
        Panel4 = New Panel()
        Label3 = New Label()
        Panel8 = New Panel()
        lblCapaSupr = New Label()
        lblCapa = New Label()
        ToolStrip2 = New ToolStrip()
        tsbAceptaLote = New ToolStripButton()
        tsbCancelaLote = New ToolStripButton()
        tsbAgregaCapa = New ToolStripButton()
        ToolStripSeparator5 = New ToolStripSeparator()
        GroupBox2 = New GroupBox()
        cmbAduana = New ComboBox()
        dtpFechaProd = New DateTimePicker()
        dgvCapas = New DataGridView()
        C01 = New DataGridViewTextBoxColumn()
        C02 = New DataGridViewTextBoxColumn()
        C03 = New DataGridViewTextBoxColumn()
        C04 = New DataGridViewTextBoxColumn()
        C05 = New DataGridViewTextBoxColumn()
        cIdCapa = New DataGridViewTextBoxColumn()
        DgvEntradas = New DataGridView()
        codigo = New DataGridViewTextBoxColumn()
        descrip = New DataGridViewTextBoxColumn()
        almacen = New DataGridViewTextBoxColumn()
        cant = New DataGridViewTextBoxColumn()
        Column5 = New DataGridViewTextBoxColumn()
        idProd1 = New DataGridViewTextBoxColumn()
        idAlm1 = New DataGridViewTextBoxColumn()
        idUnidad1 = New DataGridViewTextBoxColumn()
        lote2 = New DataGridViewTextBoxColumn()
        DocExt = New DataGridViewTextBoxColumn()
        cseries = New DataGridViewTextBoxColumn()
        Cproceso = New DataGridViewTextBoxColumn()
        cCosto = New DataGridViewTextBoxColumn()
        cCostoMP = New DataGridViewTextBoxColumn()
        cCostoServ = New DataGridViewTextBoxColumn()
        cObserv1 = New DataGridViewTextBoxColumn()
        Column4 = New DataGridViewTextBoxColumn()
        pnlCapasMulti = New Panel()
        Label22 = New Label()
        Panel11 = New Panel()
        lblTitCapa = New Label()
        ToolStrip4 = New ToolStrip()
        tsbAceptaMult = New ToolStripButton()
        tsbCancelarMult = New ToolStripButton()
        ToolStripButton7 = New ToolStripButton()
        GroupBox5 = New GroupBox()
        btnMulti = New Button()
        dgvCapaMulti = New DataGridView()
        cSerieM = New DataGridViewTextBoxColumn()
        cPedimentoM = New DataGridViewTextBoxColumn()
        cFechaM = New DataGridViewTextBoxColumn()
        cLoteM = New DataGridViewTextBoxColumn()
        cFabricacionM = New DataGridViewTextBoxColumn()
        cCaducidadM = New DataGridViewTextBoxColumn()
        cDisponibleM = New DataGridViewTextBoxColumn()
        cCantidadM = New DataGridViewTextBoxColumn()
        cIdCapaM = New DataGridViewTextBoxColumn()
        cFolioM = New DataGridViewTextBoxColumn()
        Label1 = New Label()
        PnlRango.SuspendLayout()
        Panel32.SuspendLayout()
        Panel31.SuspendLayout()
        Panel30.SuspendLayout()
        grb03.SuspendLayout()
        CType(dgvDestino, ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvFuente, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox1.SuspendLayout()
        Panel1.SuspendLayout()
        CType(dgvMateriaPrima, ComponentModel.ISupportInitialize).BeginInit()
        grb02.SuspendLayout()
        grb01.SuspendLayout()
        Panel13.SuspendLayout()
        ToolStrip6.SuspendLayout()
        grbProrra.SuspendLayout()
        Panel5.SuspendLayout()
        CType(dgvTotales, ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvDistribucion, ComponentModel.ISupportInitialize).BeginInit()
        Panel12.SuspendLayout()
        pnlMsg.SuspendLayout()
        CType(PicMsg, ComponentModel.ISupportInitialize).BeginInit()
        pnlMenu.SuspendLayout()
        ToolStrip1.SuspendLayout()
        grbDocto.SuspendLayout()
        pnlMovCapas.SuspendLayout()
        Panel4.SuspendLayout()
        ToolStrip2.SuspendLayout()
        GroupBox2.SuspendLayout()
        CType(dgvCapas, ComponentModel.ISupportInitialize).BeginInit()
        CType(DgvEntradas, ComponentModel.ISupportInitialize).BeginInit()
        pnlCapasMulti.SuspendLayout()
        Panel11.SuspendLayout()
        ToolStrip4.SuspendLayout()
        GroupBox5.SuspendLayout()
        CType(dgvCapaMulti, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' PnlRango
        ' 
        PnlRango.BorderStyle = BorderStyle.FixedSingle
        PnlRango.Controls.Add(Panel32)
        PnlRango.Controls.Add(Panel31)
        PnlRango.Controls.Add(Panel30)
        PnlRango.Controls.Add(grb03)
        PnlRango.Controls.Add(GroupBox1)
        PnlRango.Controls.Add(grb02)
        PnlRango.Controls.Add(grb01)
        PnlRango.Controls.Add(Panel13)
        PnlRango.Location = New Point(0, 45)
        PnlRango.Name = "PnlRango"
        PnlRango.Size = New Size(737, 676)
        PnlRango.TabIndex = 121
        PnlRango.Visible = False
        ' 
        ' Panel32
        ' 
        Panel32.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Panel32.BackColor = Color.WhiteSmoke
        Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Panel32.BackgroundImageLayout = ImageLayout.Stretch
        Panel32.Controls.Add(rdbLibre)
        Panel32.Location = New Point(2, 655)
        Panel32.Name = "Panel32"
        Panel32.Size = New Size(406, 20)
        Panel32.TabIndex = 3
        ' 
        ' rdbLibre
        ' 
        rdbLibre.BackColor = Color.Transparent
        rdbLibre.Checked = True
        rdbLibre.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        rdbLibre.ForeColor = Color.DarkGoldenrod
        rdbLibre.Location = New Point(4, 2)
        rdbLibre.Name = "rdbLibre"
        rdbLibre.Size = New Size(178, 17)
        rdbLibre.TabIndex = 3
        rdbLibre.TabStop = True
        rdbLibre.Text = "Selección libre"
        rdbLibre.UseVisualStyleBackColor = False
        ' 
        ' Panel31
        ' 
        Panel31.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Panel31.BackColor = Color.WhiteSmoke
        Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Panel31.BackgroundImageLayout = ImageLayout.Stretch
        Panel31.Controls.Add(rdbFecha)
        Panel31.Location = New Point(1, 623)
        Panel31.Name = "Panel31"
        Panel31.Size = New Size(262, 31)
        Panel31.TabIndex = 2
        ' 
        ' rdbFecha
        ' 
        rdbFecha.BackColor = Color.Transparent
        rdbFecha.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        rdbFecha.ForeColor = Color.DarkGoldenrod
        rdbFecha.Location = New Point(4, 8)
        rdbFecha.Name = "rdbFecha"
        rdbFecha.Size = New Size(249, 17)
        rdbFecha.TabIndex = 10
        rdbFecha.TabStop = False
        rdbFecha.Text = "Rango por Fecha"
        rdbFecha.UseVisualStyleBackColor = False
        ' 
        ' Panel30
        ' 
        Panel30.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Panel30.BackColor = Color.WhiteSmoke
        Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Panel30.BackgroundImageLayout = ImageLayout.Stretch
        Panel30.Controls.Add(rdbFolio)
        Panel30.Location = New Point(-5, 590)
        Panel30.Name = "Panel30"
        Panel30.Size = New Size(278, 33)
        Panel30.TabIndex = 1
        ' 
        ' rdbFolio
        ' 
        rdbFolio.BackColor = Color.Transparent
        rdbFolio.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        rdbFolio.ForeColor = Color.DarkGoldenrod
        rdbFolio.Location = New Point(3, 9)
        rdbFolio.Name = "rdbFolio"
        rdbFolio.Size = New Size(255, 17)
        rdbFolio.TabIndex = 10
        rdbFolio.TabStop = False
        rdbFolio.Text = "Rango de folios"
        rdbFolio.UseVisualStyleBackColor = False
        ' 
        ' grb03
        ' 
        grb03.Controls.Add(btnRegresaTodo)
        grb03.Controls.Add(btnRegresaUno)
        grb03.Controls.Add(btnAgregaTodo)
        grb03.Controls.Add(btnAgregaUno)
        grb03.Controls.Add(dgvDestino)
        grb03.Controls.Add(dgvFuente)
        grb03.Location = New Point(3, 411)
        grb03.Name = "grb03"
        grb03.Size = New Size(730, 172)
        grb03.TabIndex = 21
        grb03.TabStop = False
        ' 
        ' dgvDestino
        ' 
        dgvDestino.AllowUserToAddRows = False
        dgvDestino.AllowUserToDeleteRows = False
        dgvDestino.AllowUserToResizeColumns = False
        dgvDestino.AllowUserToResizeRows = False
        dgvDestino.BackgroundColor = SystemColors.ButtonHighlight
        dgvDestino.BorderStyle = BorderStyle.Fixed3D
        dgvDestino.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = SystemColors.Control
        DataGridViewCellStyle1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle1.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.True
        dgvDestino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        dgvDestino.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvDestino.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn12, DataGridViewTextBoxColumn13})
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = SystemColors.Window
        DataGridViewCellStyle2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle2.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
        dgvDestino.DefaultCellStyle = DataGridViewCellStyle2
        dgvDestino.Location = New Point(366, 17)
        dgvDestino.Name = "dgvDestino"
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = SystemColors.Control
        DataGridViewCellStyle5.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle5.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = DataGridViewTriState.True
        dgvDestino.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        dgvDestino.RowHeadersVisible = False
        dgvDestino.RowHeadersWidth = 20
        dgvDestino.Size = New Size(358, 154)
        dgvDestino.TabIndex = 347
        ' 
        ' DataGridViewTextBoxColumn12
        ' 
        DataGridViewTextBoxColumn12.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewTextBoxColumn12.DataPropertyName = "codigMC"
        DataGridViewTextBoxColumn12.HeaderText = "Destino"
        DataGridViewTextBoxColumn12.MinimumWidth = 70
        DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        ' 
        ' DataGridViewTextBoxColumn13
        ' 
        DataGridViewTextBoxColumn13.DataPropertyName = "nombrMC"
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle3
        DataGridViewTextBoxColumn13.HeaderText = "Cantidad"
        DataGridViewTextBoxColumn13.MinimumWidth = 80
        DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        DataGridViewTextBoxColumn13.ReadOnly = True
        DataGridViewTextBoxColumn13.Visible = False
        DataGridViewTextBoxColumn13.Width = 80
        ' 
        ' dgvFuente
        ' 
        dgvFuente.AllowUserToAddRows = False
        dgvFuente.AllowUserToDeleteRows = False
        dgvFuente.AllowUserToResizeColumns = False
        dgvFuente.AllowUserToResizeRows = False
        dgvFuente.BackgroundColor = SystemColors.ButtonHighlight
        dgvFuente.BorderStyle = BorderStyle.Fixed3D
        dgvFuente.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = SystemColors.Control
        DataGridViewCellStyle4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle4.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.True
        dgvFuente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        dgvFuente.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvFuente.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11})
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = SystemColors.Window
        DataGridViewCellStyle16.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle16.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = DataGridViewTriState.False
        dgvFuente.DefaultCellStyle = DataGridViewCellStyle16
        dgvFuente.Location = New Point(3, 16)
        dgvFuente.Name = "dgvFuente"
        DataGridViewCellStyle531.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle531.BackColor = SystemColors.Control
        DataGridViewCellStyle531.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle531.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle531.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle531.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle531.WrapMode = DataGridViewTriState.True
        dgvFuente.RowHeadersDefaultCellStyle = DataGridViewCellStyle531
        dgvFuente.RowHeadersVisible = False
        dgvFuente.RowHeadersWidth = 20
        dgvFuente.Size = New Size(358, 154)
        dgvFuente.TabIndex = 346
        ' 
        ' DataGridViewTextBoxColumn10
        ' 
        DataGridViewTextBoxColumn10.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewTextBoxColumn10.DataPropertyName = "codigMC"
        DataGridViewTextBoxColumn10.HeaderText = "Fuente"
        DataGridViewTextBoxColumn10.MinimumWidth = 55
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        ' 
        ' DataGridViewTextBoxColumn11
        ' 
        DataGridViewTextBoxColumn11.DataPropertyName = "nombrMC"
        DataGridViewCellStyle17.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle17
        DataGridViewTextBoxColumn11.HeaderText = "Cantidad"
        DataGridViewTextBoxColumn11.MinimumWidth = 85
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.ReadOnly = True
        DataGridViewTextBoxColumn11.Visible = False
        DataGridViewTextBoxColumn11.Width = 85
        ' 
        ' btnRegresaTodo
        ' 
        btnRegresaTodo.Image = CType(resources.GetObject("btnRegresaTodo.Image"), Image)
        btnRegresaTodo.Location = New Point(705, 105)
        btnRegresaTodo.Name = "btnRegresaTodo"
        btnRegresaTodo.Size = New Size(22, 20)
        btnRegresaTodo.TabIndex = 262
        btnRegresaTodo.UseVisualStyleBackColor = True
        ' 
        ' btnRegresaUno
        ' 
        btnRegresaUno.Image = CType(resources.GetObject("btnRegresaUno.Image"), Image)
        btnRegresaUno.Location = New Point(678, 89)
        btnRegresaUno.Name = "btnRegresaUno"
        btnRegresaUno.Size = New Size(22, 17)
        btnRegresaUno.TabIndex = 261
        btnRegresaUno.UseVisualStyleBackColor = True
        ' 
        ' btnAgregaTodo
        ' 
        btnAgregaTodo.Image = CType(resources.GetObject("btnAgregaTodo.Image"), Image)
        btnAgregaTodo.Location = New Point(705, 37)
        btnAgregaTodo.Name = "btnAgregaTodo"
        btnAgregaTodo.Size = New Size(22, 20)
        btnAgregaTodo.TabIndex = 260
        btnAgregaTodo.UseVisualStyleBackColor = True
        ' 
        ' btnAgregaUno
        ' 
        btnAgregaUno.Image = CType(resources.GetObject("btnAgregaUno.Image"), Image)
        btnAgregaUno.Location = New Point(678, 21)
        btnAgregaUno.Name = "btnAgregaUno"
        btnAgregaUno.Size = New Size(22, 17)
        btnAgregaUno.TabIndex = 259
        btnAgregaUno.UseVisualStyleBackColor = True
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(Panel1)
        GroupBox1.Controls.Add(dgvMateriaPrima)
        GroupBox1.Location = New Point(5, 191)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(728, 216)
        GroupBox1.TabIndex = 20
        GroupBox1.TabStop = False
        ' 
        ' Panel1
        ' 
        Panel1.BackColor = SystemColors.Info
        Panel1.BackgroundImage = My.Resources.Resources.degradado2
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(Label2)
        Panel1.Location = New Point(-40, 1)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(794, 29)
        Panel1.TabIndex = 271
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = Color.Transparent
        Label2.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = Color.Peru
        Label2.Location = New Point(600, 9)
        Label2.Name = "Label2"
        Label2.Size = New Size(103, 15)
        Label2.TabIndex = 3
        Label2.Text = "Materia Prima"
        ' 
        ' dgvMateriaPrima
        ' 
        dgvMateriaPrima.AllowUserToAddRows = False
        dgvMateriaPrima.AllowUserToDeleteRows = False
        dgvMateriaPrima.AllowUserToResizeColumns = False
        dgvMateriaPrima.AllowUserToResizeRows = False
        dgvMateriaPrima.BackgroundColor = SystemColors.ButtonHighlight
        dgvMateriaPrima.BorderStyle = BorderStyle.Fixed3D
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = SystemColors.Control
        DataGridViewCellStyle6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle6.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.True
        dgvMateriaPrima.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        dgvMateriaPrima.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvMateriaPrima.Columns.AddRange(New DataGridViewColumn() {idMP, codigoMP, nombreMP, almacenMP, cantidadMP, cConsumos, Sorden})
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = SystemColors.Window
        DataGridViewCellStyle7.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle7.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.False
        dgvMateriaPrima.DefaultCellStyle = DataGridViewCellStyle7
        dgvMateriaPrima.Location = New Point(3, 30)
        dgvMateriaPrima.Name = "dgvMateriaPrima"
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle8.BackColor = SystemColors.Control
        DataGridViewCellStyle8.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle8.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = DataGridViewTriState.True
        dgvMateriaPrima.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        dgvMateriaPrima.RowHeadersVisible = False
        dgvMateriaPrima.RowHeadersWidth = 20
        dgvMateriaPrima.Size = New Size(722, 186)
        dgvMateriaPrima.TabIndex = 263
        ' 
        ' idMP
        ' 
        idMP.DataPropertyName = "idMP"
        idMP.HeaderText = "Id MP"
        idMP.MinimumWidth = 55
        idMP.Name = "idMP"
        idMP.Visible = False
        idMP.Width = 55
        ' 
        ' codigoMP
        ' 
        codigoMP.DataPropertyName = "codigoMP"
        codigoMP.HeaderText = "Código"
        codigoMP.MinimumWidth = 80
        codigoMP.Name = "codigoMP"
        codigoMP.ReadOnly = True
        codigoMP.Width = 80
        ' 
        ' nombreMP
        ' 
        nombreMP.DataPropertyName = "nombreMP"
        DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleCenter
        nombreMP.DefaultCellStyle = DataGridViewCellStyle9
        nombreMP.HeaderText = "Materia Prima"
        nombreMP.MinimumWidth = 230
        nombreMP.Name = "nombreMP"
        nombreMP.ReadOnly = True
        nombreMP.Width = 230
        ' 
        ' almacenMP
        ' 
        almacenMP.DataPropertyName = "almacenMP"
        almacenMP.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        almacenMP.HeaderText = "Almacén"
        almacenMP.MinimumWidth = 90
        almacenMP.Name = "almacenMP"
        almacenMP.Width = 125
        ' 
        ' cantidadMP
        ' 
        cantidadMP.DataPropertyName = "cantidadMP"
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N3"
        DataGridViewCellStyle12.NullValue = Nothing
        cantidadMP.DefaultCellStyle = DataGridViewCellStyle12
        cantidadMP.HeaderText = "Cantidad"
        cantidadMP.MinimumWidth = 95
        cantidadMP.Name = "cantidadMP"
        ' 
        ' cConsumos
        ' 
        cConsumos.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleRight
        cConsumos.DefaultCellStyle = DataGridViewCellStyle13
        cConsumos.HeaderText = "Total Consumos"
        cConsumos.Name = "cConsumos"
        cConsumos.ReadOnly = True
        ' 
        ' Sorden
        ' 
        Sorden.HeaderText = "Orden"
        Sorden.Name = "Sorden"
        Sorden.Visible = False
        ' 
        ' grb02
        ' 
        grb02.Controls.Add(Label21)
        grb02.Controls.Add(Label20)
        grb02.Controls.Add(dtpFechaF)
        grb02.Controls.Add(dtpFechaI)
        grb02.Location = New Point(160, 104)
        grb02.Name = "grb02"
        grb02.Size = New Size(409, 87)
        grb02.TabIndex = 5
        grb02.TabStop = False
        ' 
        ' Label21
        ' 
        Label21.AutoSize = True
        Label21.BackColor = Color.Transparent
        Label21.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label21.ForeColor = SystemColors.ControlText
        Label21.Location = New Point(131, 68)
        Label21.Name = "Label21"
        Label21.Size = New Size(65, 13)
        Label21.TabIndex = 24
        Label21.Text = "Fecha final:"
        ' 
        ' Label20
        ' 
        Label20.AutoSize = True
        Label20.BackColor = Color.Transparent
        Label20.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label20.ForeColor = SystemColors.ControlText
        Label20.Location = New Point(121, 18)
        Label20.Name = "Label20"
        Label20.Size = New Size(75, 13)
        Label20.TabIndex = 23
        Label20.Text = "Fecha inicial:"
        ' 
        ' dtpFechaF
        ' 
        dtpFechaF.Format = DateTimePickerFormat.[Short]
        dtpFechaF.Location = New Point(211, 56)
        dtpFechaF.Name = "dtpFechaF"
        dtpFechaF.Size = New Size(86, 21)
        dtpFechaF.TabIndex = 1
        ' 
        ' dtpFechaI
        ' 
        dtpFechaI.Format = DateTimePickerFormat.[Short]
        dtpFechaI.Location = New Point(211, 10)
        dtpFechaI.Name = "dtpFechaI"
        dtpFechaI.Size = New Size(86, 21)
        dtpFechaI.TabIndex = 0
        ' 
        ' grb01
        ' 
        grb01.Controls.Add(cmbFolioFin)
        grb01.Controls.Add(Label19)
        grb01.Controls.Add(cmbFolioInicio)
        grb01.Controls.Add(Label13)
        grb01.Location = New Point(163, 16)
        grb01.Name = "grb01"
        grb01.Size = New Size(403, 86)
        grb01.TabIndex = 3
        grb01.TabStop = False
        ' 
        ' cmbFolioFin
        ' 
        cmbFolioFin.AutoCompleteMode = AutoCompleteMode.Suggest
        cmbFolioFin.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbFolioFin.DisplayMember = "folio"
        cmbFolioFin.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        cmbFolioFin.FormattingEnabled = True
        cmbFolioFin.Location = New Point(211, 55)
        cmbFolioFin.Name = "cmbFolioFin"
        cmbFolioFin.Size = New Size(86, 21)
        cmbFolioFin.TabIndex = 264
        ' 
        ' Label19
        ' 
        Label19.AutoSize = True
        Label19.BackColor = Color.Transparent
        Label19.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label19.ForeColor = SystemColors.ControlText
        Label19.Location = New Point(145, 58)
        Label19.Name = "Label19"
        Label19.Size = New Size(61, 13)
        Label19.TabIndex = 265
        Label19.Text = "Folio final:"
        ' 
        ' cmbFolioInicio
        ' 
        cmbFolioInicio.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbFolioInicio.DisplayMember = "folio"
        cmbFolioInicio.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        cmbFolioInicio.FormattingEnabled = True
        cmbFolioInicio.Location = New Point(210, 13)
        cmbFolioInicio.Name = "cmbFolioInicio"
        cmbFolioInicio.Size = New Size(86, 21)
        cmbFolioInicio.TabIndex = 234
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.BackColor = Color.Transparent
        Label13.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label13.ForeColor = SystemColors.ControlText
        Label13.Location = New Point(143, 16)
        Label13.Name = "Label13"
        Label13.Size = New Size(63, 13)
        Label13.TabIndex = 266
        Label13.Text = "Folio inicial:"
        ' 
        ' Panel13
        ' 
        Panel13.AutoSize = True
        Panel13.BackgroundImage = My.Resources.Resources.degradado2
        Panel13.BackgroundImageLayout = ImageLayout.Stretch
        Panel13.Controls.Add(Label47)
        Panel13.Controls.Add(ToolStrip6)
        Panel13.Location = New Point(2, -5)
        Panel13.Name = "Panel13"
        Panel13.Size = New Size(729, 26)
        Panel13.TabIndex = 0
        ' 
        ' Label47
        ' 
        Label47.BackColor = Color.Transparent
        Label47.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label47.ForeColor = Color.DarkGoldenrod
        Label47.Location = New Point(200, 7)
        Label47.Name = "Label47"
        Label47.Size = New Size(320, 15)
        Label47.TabIndex = 247
        Label47.Text = "Materia prima a distribuir"
        Label47.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' ToolStrip6
        ' 
        ToolStrip6.BackColor = Color.Transparent
        ToolStrip6.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip6.ImageScalingSize = New Size(32, 32)
        ToolStrip6.Items.AddRange(New ToolStripItem() {tsbAceptarMovEnl, tsbAnalizar, ToolStripSeparator2, tsbCancelarMovEnl})
        ToolStrip6.Location = New Point(0, 0)
        ToolStrip6.Name = "ToolStrip6"
        ToolStrip6.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ToolStrip6.Size = New Size(722, 31)
        ToolStrip6.TabIndex = 4
        ToolStrip6.Text = "ToolStrip6"
        ' 
        ' tsbAceptarMovEnl
        ' 
        tsbAceptarMovEnl.Image = My.Resources.Resources.si
        tsbAceptarMovEnl.ImageAlign = ContentAlignment.MiddleLeft
        tsbAceptarMovEnl.ImageScaling = ToolStripItemImageScaling.None
        tsbAceptarMovEnl.ImageTransparentColor = Color.Magenta
        tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        tsbAceptarMovEnl.Size = New Size(72, 20)
        tsbAceptarMovEnl.Text = "Aceptar"
        tsbAceptarMovEnl.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' tsbAnalizar
        ' 
        tsbAnalizar.Image = My.Resources.Resources.recur
        tsbAnalizar.ImageAlign = ContentAlignment.MiddleLeft
        tsbAnalizar.ImageScaling = ToolStripItemImageScaling.None
        tsbAnalizar.ImageTransparentColor = Color.Magenta
        tsbAnalizar.Name = "tsbAnalizar"
        tsbAnalizar.Size = New Size(99, 19)
        tsbAnalizar.Text = "Actualizar"
        tsbAnalizar.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' ToolStripSeparator2
        ' 
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New Size(6, 45)
        ' 
        ' tsbCancelarMovEnl
        ' 
        tsbCancelarMovEnl.Image = My.Resources.Resources.cross
        tsbCancelarMovEnl.ImageAlign = ContentAlignment.MiddleLeft
        tsbCancelarMovEnl.ImageScaling = ToolStripItemImageScaling.None
        tsbCancelarMovEnl.ImageTransparentColor = Color.Magenta
        tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        tsbCancelarMovEnl.Size = New Size(72, 21)
        tsbCancelarMovEnl.Text = "Cancelar"
        tsbCancelarMovEnl.TextAlign = ContentAlignment.MiddleRight
        tsbCancelarMovEnl.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' grbProrra
        ' 
        grbProrra.Controls.Add(Panel5)
        grbProrra.Controls.Add(dgvTotales)
        grbProrra.Controls.Add(dgvDistribucion)
        grbProrra.Controls.Add(Panel12)
        grbProrra.Location = New Point(170, 189)
        grbProrra.Name = "grbProrra"
        grbProrra.Size = New Size(731, 360)
        grbProrra.TabIndex = 14
        grbProrra.TabStop = False
        ' 
        ' Panel5
        ' 
        Panel5.BackColor = SystemColors.Info
        Panel5.BackgroundImage = My.Resources.Resources.degradado2
        Panel5.BackgroundImageLayout = ImageLayout.Stretch
        Panel5.BorderStyle = BorderStyle.Fixed3D
        Panel5.Controls.Add(Label8)
        Panel5.Controls.Add(Label9)
        Panel5.Controls.Add(Label10)
        Panel5.Location = New Point(-2, 0)
        Panel5.Name = "Panel5"
        Panel5.Size = New Size(789, 27)
        Panel5.TabIndex = 270
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.BackColor = Color.Transparent
        Label8.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label8.ForeColor = Color.Peru
        Label8.Location = New Point(677, 9)
        Label8.Name = "Label8"
        Label8.Size = New Size(36, 15)
        Label8.TabIndex = 3
        Label8.Text = "Total"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.BackColor = Color.Transparent
        Label9.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        Label9.ForeColor = Color.Peru
        Label9.Location = New Point(191, 8)
        Label9.Name = "Label9"
        Label9.Size = New Size(36, 15)
        Label9.TabIndex = 3
        Label9.Text = "Total"
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.BackColor = Color.Transparent
        Label10.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Underline Or FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        Label10.ForeColor = Color.Peru
        Label10.Location = New Point(-2, 2)
        Label10.Name = "Label10"
        Label10.Size = New Size(123, 15)
        Label10.TabIndex = 1
        Label10.Text = "Total a Distribuir"
        ' 
        ' dgvTotales
        ' 
        dgvTotales.AllowUserToAddRows = False
        dgvTotales.AllowUserToDeleteRows = False
        dgvTotales.AllowUserToResizeColumns = False
        dgvTotales.AllowUserToResizeRows = False
        dgvTotales.BackgroundColor = SystemColors.ButtonHighlight
        dgvTotales.BorderStyle = BorderStyle.FixedSingle
        DataGridViewCellStyle10.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = SystemColors.Control
        DataGridViewCellStyle10.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle10.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = DataGridViewTriState.True
        dgvTotales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        dgvTotales.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvTotales.Columns.AddRange(New DataGridViewColumn() {codigoTotMp, nombreTotMP, entradaTotMP, cantidadTotMP, almacenTotMP})
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = SystemColors.Window
        DataGridViewCellStyle11.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle11.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = DataGridViewTriState.False
        dgvTotales.DefaultCellStyle = DataGridViewCellStyle11
        dgvTotales.Location = New Point(187, 26)
        dgvTotales.Name = "dgvTotales"
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = SystemColors.Control
        DataGridViewCellStyle14.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle14.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = DataGridViewTriState.True
        dgvTotales.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        dgvTotales.RowHeadersVisible = False
        dgvTotales.RowHeadersWidth = 20
        dgvTotales.Size = New Size(542, 117)
        dgvTotales.TabIndex = 269
        ' 
        ' codigoTotMp
        ' 
        codigoTotMp.DataPropertyName = "codigoTotMP"
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleRight
        codigoTotMp.DefaultCellStyle = DataGridViewCellStyle15
        codigoTotMp.HeaderText = "Código"
        codigoTotMp.MinimumWidth = 75
        codigoTotMp.Name = "codigoTotMp"
        codigoTotMp.ReadOnly = True
        codigoTotMp.Width = 82
        ' 
        ' nombreTotMP
        ' 
        nombreTotMP.DataPropertyName = "nombreTotMP"
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleRight
        nombreTotMP.DefaultCellStyle = DataGridViewCellStyle18
        nombreTotMP.HeaderText = "Producto"
        nombreTotMP.MinimumWidth = 85
        nombreTotMP.Name = "nombreTotMP"
        nombreTotMP.ReadOnly = True
        nombreTotMP.Width = 197
        ' 
        ' entradaTotMP
        ' 
        entradaTotMP.DataPropertyName = "entradaTotMP"
        DataGridViewCellStyle19.Alignment = DataGridViewContentAlignment.MiddleRight
        entradaTotMP.DefaultCellStyle = DataGridViewCellStyle19
        entradaTotMP.HeaderText = "Consumos"
        entradaTotMP.MinimumWidth = 99
        entradaTotMP.Name = "entradaTotMP"
        entradaTotMP.ReadOnly = True
        entradaTotMP.Width = 99
        ' 
        ' cantidadTotMP
        ' 
        cantidadTotMP.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        cantidadTotMP.DataPropertyName = "cantidadTotMP"
        DataGridViewCellStyle20.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N3"
        DataGridViewCellStyle20.NullValue = Nothing
        cantidadTotMP.DefaultCellStyle = DataGridViewCellStyle20
        cantidadTotMP.HeaderText = "Cantidad Dist."
        cantidadTotMP.MinimumWidth = 99
        cantidadTotMP.Name = "cantidadTotMP"
        cantidadTotMP.ReadOnly = True
        ' 
        ' almacenTotMP
        ' 
        almacenTotMP.DataPropertyName = "almacenTotMP"
        almacenTotMP.HeaderText = "Almacén"
        almacenTotMP.MinimumWidth = 80
        almacenTotMP.Name = "almacenTotMP"
        almacenTotMP.Visible = False
        almacenTotMP.Width = 100
        ' 
        ' dgvDistribucion
        ' 
        dgvDistribucion.AllowUserToAddRows = False
        dgvDistribucion.AllowUserToDeleteRows = False
        dgvDistribucion.AllowUserToResizeColumns = False
        dgvDistribucion.AllowUserToResizeRows = False
        dgvDistribucion.BackgroundColor = SystemColors.ButtonHighlight
        dgvDistribucion.BorderStyle = BorderStyle.FixedSingle
        DataGridViewCellStyle21.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = SystemColors.Control
        DataGridViewCellStyle21.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle21.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = DataGridViewTriState.True
        dgvDistribucion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        dgvDistribucion.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgvDistribucion.Columns.AddRange(New DataGridViewColumn() {opPro, codigoProMP, productoProMP, entradaProMP, cantidadProMP, almacenProMP, identProMP, idProdProMP, idUMProMP})
        DataGridViewCellStyle22.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = SystemColors.Window
        DataGridViewCellStyle22.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle22.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = DataGridViewTriState.False
        dgvDistribucion.DefaultCellStyle = DataGridViewCellStyle22
        dgvDistribucion.Location = New Point(3, 17)
        dgvDistribucion.Name = "dgvDistribucion"
        DataGridViewCellStyle23.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = SystemColors.Control
        DataGridViewCellStyle23.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle23.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = DataGridViewTriState.True
        dgvDistribucion.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        dgvDistribucion.RowHeadersVisible = False
        dgvDistribucion.RowHeadersWidth = 20
        dgvDistribucion.Size = New Size(726, 339)
        dgvDistribucion.TabIndex = 258
        ' 
        ' opPro
        ' 
        opPro.DataPropertyName = "opPro"
        opPro.HeaderText = "Ord. de Producción"
        opPro.MinimumWidth = 70
        opPro.Name = "opPro"
        opPro.Width = 134
        ' 
        ' codigoProMP
        ' 
        codigoProMP.DataPropertyName = "codigoProMP"
        DataGridViewCellStyle24.Alignment = DataGridViewContentAlignment.MiddleRight
        codigoProMP.DefaultCellStyle = DataGridViewCellStyle24
        codigoProMP.HeaderText = "Código"
        codigoProMP.MinimumWidth = 75
        codigoProMP.Name = "codigoProMP"
        codigoProMP.ReadOnly = True
        codigoProMP.Width = 85
        ' 
        ' productoProMP
        ' 
        productoProMP.DataPropertyName = "productoProMP"
        DataGridViewCellStyle25.Alignment = DataGridViewContentAlignment.MiddleRight
        productoProMP.DefaultCellStyle = DataGridViewCellStyle25
        productoProMP.HeaderText = "Producto"
        productoProMP.MinimumWidth = 85
        productoProMP.Name = "productoProMP"
        productoProMP.ReadOnly = True
        productoProMP.Width = 228
        ' 
        ' entradaProMP
        ' 
        entradaProMP.DataPropertyName = "entradaProMP"
        DataGridViewCellStyle26.Alignment = DataGridViewContentAlignment.MiddleRight
        entradaProMP.DefaultCellStyle = DataGridViewCellStyle26
        entradaProMP.HeaderText = "Consumos"
        entradaProMP.MinimumWidth = 98
        entradaProMP.Name = "entradaProMP"
        entradaProMP.ReadOnly = True
        entradaProMP.Width = 98
        ' 
        ' cantidadProMP
        ' 
        cantidadProMP.DataPropertyName = "cantidadProMP"
        DataGridViewCellStyle27.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N3"
        DataGridViewCellStyle27.NullValue = Nothing
        cantidadProMP.DefaultCellStyle = DataGridViewCellStyle27
        cantidadProMP.HeaderText = "Cantidad Dist."
        cantidadProMP.MinimumWidth = 85
        cantidadProMP.Name = "cantidadProMP"
        cantidadProMP.ReadOnly = True
        cantidadProMP.Width = 110
        ' 
        ' almacenProMP
        ' 
        almacenProMP.DataPropertyName = "almacenProMP"
        DataGridViewCellStyle28.Alignment = DataGridViewContentAlignment.MiddleRight
        almacenProMP.DefaultCellStyle = DataGridViewCellStyle28
        almacenProMP.HeaderText = "Almacén"
        almacenProMP.MinimumWidth = 72
        almacenProMP.Name = "almacenProMP"
        almacenProMP.Width = 125
        ' 
        ' identProMP
        ' 
        identProMP.DataPropertyName = "identProMP"
        DataGridViewCellStyle29.Alignment = DataGridViewContentAlignment.MiddleRight
        identProMP.DefaultCellStyle = DataGridViewCellStyle29
        identProMP.HeaderText = "ident"
        identProMP.MinimumWidth = 40
        identProMP.Name = "identProMP"
        identProMP.Visible = False
        identProMP.Width = 70
        ' 
        ' idProdProMP
        ' 
        idProdProMP.DataPropertyName = "idProdProMP"
        idProdProMP.HeaderText = "idProducto"
        idProdProMP.MinimumWidth = 75
        idProdProMP.Name = "idProdProMP"
        idProdProMP.Visible = False
        idProdProMP.Width = 75
        ' 
        ' idUMProMP
        ' 
        idUMProMP.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        idUMProMP.DataPropertyName = "idUMProMP"
        idUMProMP.HeaderText = "idUM"
        idUMProMP.MinimumWidth = 50
        idUMProMP.Name = "idUMProMP"
        idUMProMP.Visible = False
        ' 
        ' Panel12
        ' 
        Panel12.BackColor = SystemColors.Info
        Panel12.BackgroundImage = My.Resources.Resources.degradado2
        Panel12.BackgroundImageLayout = ImageLayout.Stretch
        Panel12.BorderStyle = BorderStyle.None
        Panel12.Controls.Add(lblMatPri)
        Panel12.Location = New Point(-113, -10)
        Panel12.Name = "Panel12"
        Panel12.Size = New Size(815, 32)
        Panel12.TabIndex = 268
        ' 
        ' lblMatPri
        ' 
        lblMatPri.AutoSize = True
        lblMatPri.BackColor = Color.Transparent
        lblMatPri.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        lblMatPri.ForeColor = Color.Peru
        lblMatPri.Location = New Point(314, 8)
        lblMatPri.Name = "lblMatPri"
        lblMatPri.Size = New Size(166, 17)
        lblMatPri.TabIndex = 1
        lblMatPri.Text = "Cálculo de Prorrateo"
        ' 
        ' pnlMsg
        ' 
        pnlMsg.BackColor = Color.Transparent
        pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        pnlMsg.BackgroundImageLayout = ImageLayout.Stretch
        pnlMsg.Controls.Add(PicMsg)
        pnlMsg.Controls.Add(LblInfo)
        pnlMsg.Location = New Point(0, 45)
        pnlMsg.Name = "pnlMsg"
        pnlMsg.Size = New Size(541, 27)
        pnlMsg.TabIndex = 116
        ' 
        ' PicMsg
        ' 
        PicMsg.BackColor = Color.Transparent
        PicMsg.Image = My.Resources.Resources.Info
        PicMsg.Location = New Point(506, 2)
        PicMsg.Name = "PicMsg"
        PicMsg.Size = New Size(19, 18)
        PicMsg.SizeMode = PictureBoxSizeMode.StretchImage
        PicMsg.TabIndex = 0
        PicMsg.TabStop = False
        ' 
        ' LblInfo
        ' 
        LblInfo.AutoSize = True
        LblInfo.BackColor = Color.Transparent
        LblInfo.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LblInfo.ForeColor = Color.Tomato
        LblInfo.Location = New Point(-4, 4)
        LblInfo.Name = "LblInfo"
        LblInfo.Size = New Size(14, 16)
        LblInfo.TabIndex = 3
        LblInfo.Text = "a"
        ' 
        ' pnlMenu
        ' 
        pnlMenu.AutoSize = True
        pnlMenu.BorderStyle = BorderStyle.FixedSingle
        pnlMenu.Controls.Add(ToolStrip1)
        pnlMenu.Location = New Point(194, 0)
        pnlMenu.Name = "pnlMenu"
        pnlMenu.Size = New Size(760, 40)
        pnlMenu.TabIndex = 117
        ' 
        ' ToolStrip1
        ' 
        ToolStrip1.BackColor = SystemColors.ButtonHighlight
        ToolStrip1.BackgroundImage = My.Resources.Resources.BarraM
        ToolStrip1.BackgroundImageLayout = ImageLayout.Stretch
        ToolStrip1.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip1.ImageScalingSize = New Size(29, 29)
        ToolStrip1.Items.AddRange(New ToolStripItem() {tsbNuevo, tsbGuardar, tsbEliminar, tsbBuscar, ToolStripSeparator1, tsbSalir})
        ToolStrip1.Location = New Point(0, -2)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ToolStrip1.Size = New Size(757, 41)
        ToolStrip1.TabIndex = 69
        ToolStrip1.Text = "ToolStrip1"
        ' 
        ' tsbNuevo
        ' 
        tsbNuevo.Image = My.Resources.Resources.nuevo1
        tsbNuevo.ImageAlign = ContentAlignment.MiddleLeft
        tsbNuevo.ImageTransparentColor = Color.Magenta
        tsbNuevo.Name = "tsbNuevo"
        tsbNuevo.Size = New Size(51, 38)
        tsbNuevo.Text = "Nuevo"
        tsbNuevo.TextAlign = ContentAlignment.MiddleRight
        tsbNuevo.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tsbGuardar
        ' 
        tsbGuardar.Image = My.Resources.Resources.guardar1
        tsbGuardar.ImageTransparentColor = Color.Magenta
        tsbGuardar.Name = "tsbGuardar"
        tsbGuardar.Size = New Size(49, 38)
        tsbGuardar.Text = "Guardar"
        tsbGuardar.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' tsbEliminar
        ' 
        tsbEliminar.Image = My.Resources.Resources.cancelar
        tsbEliminar.ImageAlign = ContentAlignment.MiddleLeft
        tsbEliminar.ImageTransparentColor = Color.Magenta
        tsbEliminar.Name = "tsbEliminar"
        tsbEliminar.Size = New Size(75, 24)
        tsbEliminar.Text = "Cancelar"
        tsbEliminar.TextImageRelation = TextImageRelation.ImageAboveText
        tsbEliminar.Visible = False
        ' 
        ' tsbBuscar
        ' 
        tsbBuscar.Image = My.Resources.Resources.busca1
        tsbBuscar.ImageAlign = ContentAlignment.MiddleLeft
        tsbBuscar.ImageTransparentColor = Color.Magenta
        tsbBuscar.Name = "tsbBuscar"
        tsbBuscar.Size = New Size(64, 38)
        tsbBuscar.Text = "Buscar"
        tsbBuscar.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' ToolStripSeparator1
        ' 
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New Size(6, 39)
        ' 
        ' tsbSalir
        ' 
        tsbSalir.Image = My.Resources.Resources.salir
        tsbSalir.ImageAlign = ContentAlignment.MiddleLeft
        tsbSalir.ImageTransparentColor = Color.Magenta
        tsbSalir.Name = "tsbSalir"
        tsbSalir.Size = New Size(86, 38)
        tsbSalir.Text = "  Salir "
        tsbSalir.TextAlign = ContentAlignment.MiddleLeft
        tsbSalir.TextImageRelation = TextImageRelation.ImageAboveText
        ' 
        ' grbDocto
        ' 
        grbDocto.Controls.Add(Label4)
        grbDocto.Controls.Add(dtpFecha)
        grbDocto.Controls.Add(Panel2)
        grbDocto.Controls.Add(Label6)
        grbDocto.Controls.Add(txtDesConcep)
        grbDocto.Controls.Add(Button2)
        grbDocto.Controls.Add(Panel3)
        grbDocto.Controls.Add(Label7)
        grbDocto.Controls.Add(txtCodConcep)
        grbDocto.Location = New Point(0, 79)
        grbDocto.Name = "grbDocto"
        grbDocto.Size = New Size(936, 80)
        grbDocto.TabIndex = 118
        grbDocto.TabStop = False
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(496, 32)
        Label4.Name = "Label4"
        Label4.Size = New Size(39, 13)
        Label4.TabIndex = 113
        Label4.Text = "Fecha"
        ' 
        ' dtpFecha
        ' 
        dtpFecha.Format = DateTimePickerFormat.[Short]
        dtpFecha.Location = New Point(538, 13)
        dtpFecha.Name = "dtpFecha"
        dtpFecha.Size = New Size(86, 21)
        dtpFecha.TabIndex = 112
        ' 
        ' Panel2
        ' 
        Panel2.BorderStyle = BorderStyle.Fixed3D
        Panel2.Location = New Point(307, 11)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(190, 23)
        Panel2.TabIndex = 103
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(309, 59)
        Label6.Name = "Label6"
        Label6.Size = New Size(60, 13)
        Label6.TabIndex = 111
        Label6.Text = "Descripción"
        ' 
        ' txtDesConcep
        ' 
        txtDesConcep.BackColor = SystemColors.Control
        txtDesConcep.BorderStyle = BorderStyle.None
        txtDesConcep.CharacterCasing = CharacterCasing.Upper
        txtDesConcep.Location = New Point(370, 58)
        txtDesConcep.Name = "txtDesConcep"
        txtDesConcep.Size = New Size(117, 15)
        txtDesConcep.TabIndex = 110
        ' 
        ' Button2
        ' 
        Button2.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Button2.ImageAlign = ContentAlignment.MiddleLeft
        Button2.Location = New Point(229, 38)
        Button2.Name = "Button2"
        Button2.Size = New Size(69, 19)
        Button2.TabIndex = 107
        Button2.Text = "F3"
        Button2.TextAlign = ContentAlignment.MiddleRight
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Panel3
        ' 
        Panel3.BorderStyle = BorderStyle.None
        Panel3.Location = New Point(6, 20)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(86, 18)
        Panel3.TabIndex = 104
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(12, 38)
        Label7.Name = "Label7"
        Label7.Size = New Size(53, 13)
        Label7.TabIndex = 105
        Label7.Text = "Concepto"
        ' 
        ' txtCodConcep
        ' 
        txtCodConcep.BackColor = SystemColors.Control
        txtCodConcep.BorderStyle = BorderStyle.None
        txtCodConcep.Location = New Point(105, 22)
        txtCodConcep.Name = "txtCodConcep"
        txtCodConcep.Size = New Size(110, 15)
        txtCodConcep.TabIndex = 106
        ' 
        ' pnlMovCapas
        ' 
        pnlMovCapas.BorderStyle = BorderStyle.Fixed3D
        pnlMovCapas.Controls.Add(Label17)
        pnlMovCapas.Controls.Add(Panel4)
        pnlMovCapas.Controls.Add(GroupBox2)
        pnlMovCapas.Location = New Point(187, 174)
        pnlMovCapas.Name = "pnlMovCapas"
        pnlMovCapas.Size = New Size(757, 387)
        pnlMovCapas.TabIndex = 131
        pnlMovCapas.Visible = False
        ' 
        ' Label17
        ' 
        Label17.AutoSize = True
        Label17.BackColor = Color.Transparent
        Label17.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        Label17.ForeColor = Color.Red
        Label17.Location = New Point(219, 45)
        Label17.Name = "Label17"
        Label17.Size = New Size(30, 12)
        Label17.TabIndex = 247
        Label17.Text = "><"
        ' 
        ' Panel4
        ' 
        Panel4.AutoSize = True
        Panel4.BackgroundImage = My.Resources.Resources.degradado2
        Panel4.BackgroundImageLayout = ImageLayout.Stretch
        Panel4.Controls.Add(Label3)
        Panel4.Controls.Add(Panel8)
        Panel4.Controls.Add(lblCapaSupr)
        Panel4.Controls.Add(lblCapa)
        Panel4.Controls.Add(ToolStrip2)
        Panel4.Location = New Point(3, 12)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(747, 26)
        Panel4.TabIndex = 244
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.BackColor = Color.Transparent
        Label3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label3.ForeColor = Color.Red
        Label3.Location = New Point(555, 4)
        Label3.Name = "Label3"
        Label3.Size = New Size(100, 11)
        Label3.TabIndex = 115
        Label3.Text = "Lotes  caducados"
        ' 
        ' Panel8
        ' 
        Panel8.BackColor = Color.Red
        Panel8.Location = New Point(538, 3)
        Panel8.Name = "Panel8"
        Panel8.Size = New Size(12, 11)
        Panel8.TabIndex = 0
        ' 
        ' lblCapaSupr
        ' 
        lblCapaSupr.AutoSize = True
        lblCapaSupr.BackColor = Color.Transparent
        lblCapaSupr.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblCapaSupr.ForeColor = Color.Red
        lblCapaSupr.Location = New Point(108, 2)
        lblCapaSupr.Name = "lblCapaSupr"
        lblCapaSupr.Size = New Size(178, 14)
        lblCapaSupr.TabIndex = 0
        lblCapaSupr.Text = "<<Supr elimina registro seleccionado>>"
        lblCapaSupr.Visible = False
        ' 
        ' lblCapa
        ' 
        lblCapa.BackColor = Color.Transparent
        lblCapa.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblCapa.ForeColor = Color.SteelBlue
        lblCapa.Location = New Point(167, 5)
        lblCapa.Name = "lblCapa"
        lblCapa.Size = New Size(413, 24)
        lblCapa.TabIndex = 3
        lblCapa.Text = "Asignación de Lotes"
        lblCapa.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' ToolStrip2
        ' 
        ToolStrip2.BackColor = Color.Transparent
        ToolStrip2.Dock = DockStyle.Left
        ToolStrip2.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip2.ImageScalingSize = New Size(27, 27)
        ToolStrip2.Items.AddRange(New ToolStripItem() {tsbAceptaLote, tsbCancelaLote, tsbAgregaCapa, ToolStripSeparator5})
        ToolStrip2.Location = New Point(0, 0)
        ToolStrip2.Name = "ToolStrip2"
        ToolStrip2.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ToolStrip2.Size = New Size(468, 24)
        ToolStrip2.TabIndex = 246
        ToolStrip2.Text = "ToolStrip2"
        ' 
        ' tsbAceptaLote
        ' 
        tsbAceptaLote.Image = My.Resources.Resources.si
        tsbAceptaLote.ImageAlign = ContentAlignment.MiddleLeft
        tsbAceptaLote.ImageScaling = ToolStripItemImageScaling.None
        tsbAceptaLote.ImageTransparentColor = Color.Magenta
        tsbAceptaLote.Name = "tsbAceptaLote"
        tsbAceptaLote.Size = New Size(72, 21)
        tsbAceptaLote.Text = "Aceptar"
        tsbAceptaLote.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' tsbCancelaLote
        ' 
        tsbCancelaLote.Image = My.Resources.Resources.cross
        tsbCancelaLote.ImageAlign = ContentAlignment.MiddleLeft
        tsbCancelaLote.ImageScaling = ToolStripItemImageScaling.None
        tsbCancelaLote.ImageTransparentColor = Color.Magenta
        tsbCancelaLote.Name = "tsbCancelaLote"
        tsbCancelaLote.Size = New Size(96, 20)
        tsbCancelaLote.Text = "Cancelar"
        tsbCancelaLote.TextAlign = ContentAlignment.MiddleRight
        tsbCancelaLote.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' tsbAgregaCapa
        ' 
        tsbAgregaCapa.Image = My.Resources.Resources.cards_stack
        tsbAgregaCapa.ImageAlign = ContentAlignment.MiddleLeft
        tsbAgregaCapa.ImageScaling = ToolStripItemImageScaling.None
        tsbAgregaCapa.ImageTransparentColor = Color.Magenta
        tsbAgregaCapa.Name = "tsbAgregaCapa"
        tsbAgregaCapa.Size = New Size(85, 19)
        tsbAgregaCapa.Text = "Agregar"
        tsbAgregaCapa.TextAlign = ContentAlignment.MiddleLeft
        tsbAgregaCapa.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' ToolStripSeparator5
        ' 
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Size = New Size(6, 42)
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(cmbAduana)
        GroupBox2.Controls.Add(dtpFechaProd)
        GroupBox2.Controls.Add(dgvCapas)
        GroupBox2.Location = New Point(10, 65)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New Size(743, 316)
        GroupBox2.TabIndex = 128
        GroupBox2.TabStop = False
        ' 
        ' cmbAduana
        ' 
        cmbAduana.AutoCompleteMode = AutoCompleteMode.Suggest
        cmbAduana.AutoCompleteSource = AutoCompleteSource.ListItems
        cmbAduana.DisplayMember = "lote"
        cmbAduana.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        cmbAduana.FormattingEnabled = True
        cmbAduana.Location = New Point(260, 58)
        cmbAduana.Name = "cmbAduana"
        cmbAduana.Size = New Size(141, 21)
        cmbAduana.TabIndex = 221
        cmbAduana.Visible = False
        ' 
        ' dtpFechaProd
        ' 
        dtpFechaProd.Format = DateTimePickerFormat.[Short]
        dtpFechaProd.Location = New Point(187, 12)
        dtpFechaProd.Name = "dtpFechaProd"
        dtpFechaProd.Size = New Size(108, 21)
        dtpFechaProd.TabIndex = 220
        dtpFechaProd.Visible = False
        ' 
        ' dgvCapas
        ' 
        dgvCapas.AllowUserToAddRows = False
        dgvCapas.AllowUserToDeleteRows = False
        dgvCapas.AllowUserToResizeColumns = False
        dgvCapas.AllowUserToResizeRows = False
        dgvCapas.BackgroundColor = SystemColors.ButtonHighlight
        dgvCapas.BorderStyle = BorderStyle.Fixed3D
        DataGridViewCellStyle30.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = SystemColors.Control
        DataGridViewCellStyle30.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle30.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = DataGridViewTriState.True
        dgvCapas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        dgvCapas.ColumnHeadersHeight = 25
        dgvCapas.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvCapas.Columns.AddRange(New DataGridViewColumn() {C01, C02, C03, C04, C05, cIdCapa})
        DataGridViewCellStyle31.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = SystemColors.Window
        DataGridViewCellStyle31.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle31.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = DataGridViewTriState.False
        dgvCapas.DefaultCellStyle = DataGridViewCellStyle31
        dgvCapas.Location = New Point(3, 36)
        dgvCapas.Name = "dgvCapas"
        dgvCapas.RowHeadersVisible = False
        dgvCapas.RowHeadersWidth = 18
        dgvCapas.Size = New Size(735, 250)
        dgvCapas.TabIndex = 104
        ' 
        ' C01
        ' 
        C01.HeaderText = "Lote"
        C01.MinimumWidth = 85
        C01.Name = "C01"
        C01.ReadOnly = True
        C01.Resizable = DataGridViewTriState.[True]
        C01.SortMode = DataGridViewColumnSortMode.NotSortable
        C01.Width = 95
        ' 
        ' C02
        ' 
        C02.HeaderText = "Fabricación"
        C02.MinimumWidth = 75
        C02.Name = "C02"
        C02.ReadOnly = True
        C02.Resizable = DataGridViewTriState.[True]
        C02.SortMode = DataGridViewColumnSortMode.NotSortable
        C02.Width = 90
        ' 
        ' C03
        ' 
        DataGridViewCellStyle32.Alignment = DataGridViewContentAlignment.MiddleRight
        C03.DefaultCellStyle = DataGridViewCellStyle32
        C03.HeaderText = "Caducidad"
        C03.MinimumWidth = 70
        C03.Name = "C03"
        C03.ReadOnly = True
        C03.Width = 95
        ' 
        ' C04
        ' 
        DataGridViewCellStyle33.Alignment = DataGridViewContentAlignment.MiddleRight
        C04.DefaultCellStyle = DataGridViewCellStyle33
        C04.HeaderText = "Existencias"
        C04.MinimumWidth = 80
        C04.Name = "C04"
        C04.ReadOnly = True
        C04.Width = 85
        ' 
        ' C05
        ' 
        C05.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle34.Alignment = DataGridViewContentAlignment.MiddleCenter
        C05.DefaultCellStyle = DataGridViewCellStyle34
        C05.HeaderText = "Cantidad"
        C05.MinimumWidth = 70
        C05.Name = "C05"
        ' 
        ' cIdCapa
        ' 
        cIdCapa.HeaderText = "idCapa"
        cIdCapa.MinimumWidth = 70
        cIdCapa.Name = "cIdCapa"
        cIdCapa.Visible = False
        cIdCapa.Width = 70
        ' 
        ' DgvEntradas
        ' 
        DgvEntradas.AllowUserToAddRows = False
        DgvEntradas.AllowUserToDeleteRows = False
        DgvEntradas.AllowUserToResizeColumns = False
        DgvEntradas.AllowUserToResizeRows = False
        DgvEntradas.BackgroundColor = SystemColors.ControlLightLight
        DgvEntradas.BorderStyle = BorderStyle.Fixed3D
        DataGridViewCellStyle35.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = SystemColors.Control
        DataGridViewCellStyle35.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle35.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = DataGridViewTriState.True
        DgvEntradas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        DgvEntradas.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvEntradas.Columns.AddRange(New DataGridViewColumn() {codigo, descrip, almacen, cant, Column5, idProd1, idAlm1, idUnidad1, lote2, DocExt, cseries, Cproceso, cCosto, cCostoMP, cCostoServ, cObserv1, Column4})
        DataGridViewCellStyle36.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = SystemColors.Window
        DataGridViewCellStyle36.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle36.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = DataGridViewTriState.False
        DgvEntradas.DefaultCellStyle = DataGridViewCellStyle36
        DgvEntradas.Location = New Point(178, 481)
        DgvEntradas.Name = "DgvEntradas"
        DataGridViewCellStyle37.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = SystemColors.Control
        DataGridViewCellStyle37.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle37.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = DataGridViewTriState.True
        DgvEntradas.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        DgvEntradas.RowHeadersVisible = False
        DgvEntradas.RowHeadersWidth = 18
        DgvEntradas.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvEntradas.Size = New Size(864, 307)
        DgvEntradas.TabIndex = 235
        ' 
        ' codigo
        ' 
        codigo.HeaderText = "Código"
        codigo.MinimumWidth = 90
        codigo.Name = "codigo"
        codigo.ReadOnly = True
        codigo.Width = 90
        ' 
        ' descrip
        ' 
        descrip.HeaderText = "Producto"
        descrip.MinimumWidth = 85
        descrip.Name = "descrip"
        descrip.ReadOnly = True
        descrip.Width = 230
        ' 
        ' almacen
        ' 
        DataGridViewCellStyle57.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "N3"
        DataGridViewCellStyle57.NullValue = Nothing
        almacen.DefaultCellStyle = DataGridViewCellStyle57
        almacen.HeaderText = "Almacén"
        almacen.MinimumWidth = 6
        almacen.Name = "almacen"
        almacen.ReadOnly = True
        almacen.Width = 110
        ' 
        ' cant
        ' 
        DataGridViewCellStyle44.Alignment = DataGridViewContentAlignment.MiddleRight
        cant.DefaultCellStyle = DataGridViewCellStyle44
        cant.HeaderText = "Cantidad"
        cant.MinimumWidth = 95
        cant.Name = "cant"
        cant.ReadOnly = True
        cant.Width = 99
        ' 
        ' Column5
        ' 
        Column5.HeaderText = "Ord. Prod."
        Column5.MinimumWidth = 65
        Column5.Name = "Column5"
        Column5.ReadOnly = True
        Column5.Width = 75
        ' 
        ' idProd1
        ' 
        idProd1.HeaderText = "idProd"
        idProd1.MinimumWidth = 70
        idProd1.Name = "idProd1"
        idProd1.ReadOnly = True
        idProd1.Width = 70
        ' 
        ' idAlm1
        ' 
        idAlm1.HeaderText = "idAlm"
        idAlm1.MinimumWidth = 70
        idAlm1.Name = "idAlm1"
        idAlm1.ReadOnly = True
        idAlm1.Width = 70
        ' 
        ' idUnidad1
        ' 
        idUnidad1.HeaderText = "idUnidad"
        idUnidad1.MinimumWidth = 70
        idUnidad1.Name = "idUnidad1"
        idUnidad1.ReadOnly = True
        idUnidad1.Width = 70
        ' 
        ' lote2
        ' 
        lote2.HeaderText = "Lote"
        lote2.MinimumWidth = 85
        lote2.Name = "lote2"
        lote2.ReadOnly = True
        lote2.Width = 85
        ' 
        ' DocExt
        ' 
        DocExt.HeaderText = "DoctoExt"
        DocExt.MinimumWidth = 70
        DocExt.Name = "DocExt"
        DocExt.ReadOnly = True
        DocExt.Width = 85
        ' 
        ' cseries
        ' 
        cseries.HeaderText = "Series"
        cseries.MinimumWidth = 67
        cseries.Name = "cseries"
        cseries.ReadOnly = True
        cseries.Width = 103
        ' 
        ' Cproceso
        ' 
        Cproceso.HeaderText = "Proceso"
        Cproceso.MinimumWidth = 85
        Cproceso.Name = "Cproceso"
        Cproceso.ReadOnly = True
        Cproceso.Width = 85
        ' 
        ' cCosto
        ' 
        cCosto.HeaderText = "Costo"
        cCosto.MinimumWidth = 70
        cCosto.Name = "Costo"
        cCosto.ReadOnly = True
        cCosto.Width = 85
        ' 
        ' cCostoMP
        ' 
        cCostoMP.HeaderText = "Costo MP"
        cCostoMP.MinimumWidth = 70
        cCostoMP.Name = "cCostoMP"
        cCostoMP.ReadOnly = True
        cCostoMP.Width = 110
        ' 
        ' cCostoServ
        ' 
        cCostoServ.HeaderText = "Costo Serv"
        cCostoServ.MinimumWidth = 85
        cCostoServ.Name = "cCostoServ"
        cCostoServ.ReadOnly = True
        cCostoServ.Width = 85
        ' 
        ' cObserv1
        ' 
        cObserv1.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        cObserv1.HeaderText = "Observaciones"
        cObserv1.MinimumWidth = 70
        cObserv1.Name = "cobserv1"
        ' 
        ' Column4
        ' 
        Column4.HeaderText = "Id Externo"
        Column4.MinimumWidth = 75
        Column4.Name = "Column4"
        Column4.Visible = False
        Column4.Width = 75
        ' 
        ' pnlCapasMulti
        ' 
        pnlCapasMulti.BorderStyle = BorderStyle.FixedSingle
        pnlCapasMulti.Controls.Add(Label22)
        pnlCapasMulti.Controls.Add(Panel11)
        pnlCapasMulti.Controls.Add(GroupBox5)
        pnlCapasMulti.Location = New Point(349, 388)
        pnlCapasMulti.Name = "pnlCapasMulti"
        pnlCapasMulti.Size = New Size(698, 232)
        pnlCapasMulti.TabIndex = 260
        pnlCapasMulti.Visible = False
        ' 
        ' Label22
        ' 
        Label22.AutoSize = True
        Label22.BackColor = Color.Transparent
        Label22.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label22.ForeColor = Color.Red
        Label22.Location = New Point(0, -3)
        Label22.Name = "Label22"
        Label22.Size = New Size(18, 10)
        Label22.TabIndex = 251
        Label22.Text = ">>"
        ' 
        ' Panel11
        ' 
        Panel11.AutoSize = True
        Panel11.BackgroundImage = My.Resources.Resources.degradado2
        Panel11.BackgroundImageLayout = ImageLayout.Stretch
        Panel11.Controls.Add(lblTitCapa)
        Panel11.Controls.Add(ToolStrip4)
        Panel11.Location = New Point(7, 3)
        Panel11.Name = "Panel11"
        Panel11.Size = New Size(689, 29)
        Panel11.TabIndex = 240
        ' 
        ' lblTitCapa
        ' 
        lblTitCapa.BackColor = Color.Transparent
        lblTitCapa.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblTitCapa.ForeColor = Color.SteelBlue
        lblTitCapa.Location = New Point(179, 12)
        lblTitCapa.Name = "lblTitCapa"
        lblTitCapa.Size = New Size(436, 24)
        lblTitCapa.TabIndex = 3
        lblTitCapa.Text = "Asignación de Lotes DEV"
        lblTitCapa.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' ToolStrip4
        ' 
        ToolStrip4.BackColor = Color.Transparent
        ToolStrip4.ImageScalingSize = New Size(32, 32)
        ToolStrip4.Items.AddRange(New ToolStripItem() {tsbAceptaMult, tsbCancelarMult, ToolStripButton7})
        ToolStrip4.Location = New Point(0, 0)
        ToolStrip4.Name = "ToolStrip4"
        ToolStrip4.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ToolStrip4.Size = New Size(179, 25)
        ToolStrip4.TabIndex = 247
        ToolStrip4.Text = "ToolStrip4"
        ' 
        ' tsbAceptaMult
        ' 
        tsbAceptaMult.Image = My.Resources.Resources.si
        tsbAceptaMult.ImageAlign = ContentAlignment.MiddleLeft
        tsbAceptaMult.ImageScaling = ToolStripItemImageScaling.None
        tsbAceptaMult.ImageTransparentColor = Color.Magenta
        tsbAceptaMult.Name = "tsbAceptaMult"
        tsbAceptaMult.Size = New Size(72, 21)
        tsbAceptaMult.Text = "Aceptar"
        tsbAceptaMult.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' tsbCancelarMult
        ' 
        tsbCancelarMult.Image = My.Resources.Resources.cross
        tsbCancelarMult.ImageAlign = ContentAlignment.MiddleLeft
        tsbCancelarMult.ImageScaling = ToolStripItemImageScaling.None
        tsbCancelarMult.ImageTransparentColor = Color.Magenta
        tsbCancelarMult.Name = "tsbCancelarMult"
        tsbCancelarMult.Size = New Size(95, 20)
        tsbCancelarMult.Text = "Cancelar"
        tsbCancelarMult.TextAlign = ContentAlignment.MiddleRight
        tsbCancelarMult.TextImageRelation = TextImageRelation.ImageBeforeText
        ' 
        ' ToolStripButton7
        ' 
        ToolStripButton7.Image = My.Resources.Resources.cards_stack
        ToolStripButton7.ImageAlign = ContentAlignment.MiddleLeft
        ToolStripButton7.ImageScaling = ToolStripItemImageScaling.None
        ToolStripButton7.ImageTransparentColor = Color.Magenta
        ToolStripButton7.Name = "ToolStripButton7"
        ToolStripButton7.Size = New Size(86, 18)
        ToolStripButton7.Text = "Agregar"
        ToolStripButton7.TextAlign = ContentAlignment.MiddleLeft
        ToolStripButton7.TextImageRelation = TextImageRelation.ImageBeforeText
        ToolStripButton7.Visible = False
        ' 
        ' GroupBox5
        ' 
        GroupBox5.Controls.Add(btnMulti)
        GroupBox5.Controls.Add(dgvCapaMulti)
        GroupBox5.Location = New Point(3, 34)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New Size(695, 197)
        GroupBox5.TabIndex = 239
        GroupBox5.TabStop = False
        ' 
        ' btnMulti
        ' 
        btnMulti.Font = New Font("Microsoft Sans Serif", 6F, FontStyle.Italic, GraphicsUnit.Point, CByte(0))
        btnMulti.Image = CType(resources.GetObject("btnMulti.Image"), Image)
        btnMulti.ImageAlign = ContentAlignment.MiddleLeft
        btnMulti.Location = New Point(524, 171)
        btnMulti.Name = "btnMulti"
        btnMulti.Size = New Size(153, 15)
        btnMulti.TabIndex = 250
        btnMulti.UseVisualStyleBackColor = True
        ' 
        ' dgvCapaMulti
        ' 
        dgvCapaMulti.AllowUserToAddRows = False
        dgvCapaMulti.AllowUserToDeleteRows = False
        dgvCapaMulti.AllowUserToResizeColumns = False
        dgvCapaMulti.AllowUserToResizeRows = False
        dgvCapaMulti.BackgroundColor = SystemColors.ButtonHighlight
        dgvCapaMulti.BorderStyle = BorderStyle.Fixed3D
        DataGridViewCellStyle38.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = SystemColors.Control
        DataGridViewCellStyle38.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle38.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = DataGridViewTriState.True
        dgvCapaMulti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        dgvCapaMulti.ColumnHeadersHeight = 25
        dgvCapaMulti.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvCapaMulti.Columns.AddRange(New DataGridViewColumn() {cSerieM, cPedimentoM, cFechaM, cLoteM, cFabricacionM, cCaducidadM, cDisponibleM, cCantidadM, cIdCapaM, cFolioM})
        DataGridViewCellStyle39.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = SystemColors.Window
        DataGridViewCellStyle39.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle39.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = DataGridViewTriState.False
        dgvCapaMulti.DefaultCellStyle = DataGridViewCellStyle39
        dgvCapaMulti.Location = New Point(2, 11)
        dgvCapaMulti.Name = "dgvCapaMulti"
        dgvCapaMulti.RowHeadersVisible = False
        dgvCapaMulti.RowHeadersWidth = 25
        dgvCapaMulti.Size = New Size(679, 155)
        dgvCapaMulti.TabIndex = 104
        ' 
        ' cSerieM
        ' 
        cSerieM.HeaderText = "Serie"
        cSerieM.MinimumWidth = 70
        cSerieM.Name = "cSerieM"
        cSerieM.Resizable = DataGridViewTriState.[False]
        cSerieM.SortMode = DataGridViewColumnSortMode.NotSortable
        cSerieM.Width = 70
        ' 
        ' cPedimentoM
        ' 
        cPedimentoM.HeaderText = "Pedimento"
        cPedimentoM.MinimumWidth = 75
        cPedimentoM.Name = "cPedimentoM"
        cPedimentoM.ReadOnly = True
        cPedimentoM.Resizable = DataGridViewTriState.[True]
        cPedimentoM.SortMode = DataGridViewColumnSortMode.NotSortable
        cPedimentoM.Width = 75
        ' 
        ' cFechaM
        ' 
        cFechaM.HeaderText = "Fecha"
        cFechaM.MinimumWidth = 65
        cFechaM.Name = "cFechaM"
        cFechaM.ReadOnly = True
        cFechaM.Resizable = DataGridViewTriState.[True]
        cFechaM.SortMode = DataGridViewColumnSortMode.NotSortable
        cFechaM.Width = 65
        ' 
        ' cLoteM
        ' 
        DataGridViewCellStyle40.Alignment = DataGridViewContentAlignment.MiddleRight
        cLoteM.DefaultCellStyle = DataGridViewCellStyle40
        cLoteM.HeaderText = "Lote"
        cLoteM.MinimumWidth = 85
        cLoteM.Name = "cLoteM"
        cLoteM.ReadOnly = True
        cLoteM.Resizable = DataGridViewTriState.[True]
        cLoteM.SortMode = DataGridViewColumnSortMode.NotSortable
        cLoteM.Width = 85
        ' 
        ' cFabricacionM
        ' 
        DataGridViewCellStyle41.Alignment = DataGridViewContentAlignment.MiddleRight
        cFabricacionM.DefaultCellStyle = DataGridViewCellStyle41
        cFabricacionM.HeaderText = "Fabricación"
        cFabricacionM.MinimumWidth = 80
        cFabricacionM.Name = "cFabricacionM"
        cFabricacionM.ReadOnly = True
        cFabricacionM.Resizable = DataGridViewTriState.[True]
        cFabricacionM.SortMode = DataGridViewColumnSortMode.NotSortable
        cFabricacionM.Width = 85
        ' 
        ' cCaducidadM
        ' 
        cCaducidadM.HeaderText = "Caducidad"
        cCaducidadM.MinimumWidth = 85
        cCaducidadM.Name = "cCaducidadM"
        cCaducidadM.ReadOnly = True
        cCaducidadM.Resizable = DataGridViewTriState.[True]
        cCaducidadM.SortMode = DataGridViewColumnSortMode.NotSortable
        cCaducidadM.Width = 85
        ' 
        ' cDisponibleM
        ' 
        DataGridViewCellStyle42.Alignment = DataGridViewContentAlignment.MiddleRight
        cDisponibleM.DefaultCellStyle = DataGridViewCellStyle42
        cDisponibleM.HeaderText = "Disponible"
        cDisponibleM.MinimumWidth = 93
        cDisponibleM.Name = "cDisponibleM"
        cDisponibleM.ReadOnly = True
        cDisponibleM.Resizable = DataGridViewTriState.[True]
        cDisponibleM.SortMode = DataGridViewColumnSortMode.NotSortable
        cDisponibleM.Width = 95
        ' 
        ' cCantidadM
        ' 
        cCantidadM.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle43.Alignment = DataGridViewContentAlignment.MiddleCenter
        cCantidadM.DefaultCellStyle = DataGridViewCellStyle43
        cCantidadM.HeaderText = "Cantidad"
        cCantidadM.MinimumWidth = 6
        cCantidadM.Name = "cCantidadM"
        ' 
        ' cIdCapaM
        ' 
        cIdCapaM.HeaderText = "idCapa"
        cIdCapaM.MinimumWidth = 6
        cIdCapaM.Name = "cIdCapaM"
        cIdCapaM.Visible = False
        cIdCapaM.Width = 70
        ' 
        ' cFolioM
        ' 
        cFolioM.HeaderText = "folioDoc"
        cFolioM.MinimumWidth = 70
        cFolioM.Name = "cFolioM"
        cFolioM.Visible = False
        cFolioM.Width = 70
        ' 
        ' Label1
        ' 
        Label1.BackColor = Color.Transparent
        Label1.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Color.DarkRed
        Label1.Location = New Point(180, 571)
        Label1.Name = "Label1"
        Label1.Size = New Size(553, 16)
        Label1.TabIndex = 261
        Label1.Text = "No aplica para productos con criterio de control series (En todas sus categorías)"
        ' 
        ' FrmAlm07
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1049, 724)
        Controls.Add(pnlMovCapas)
        Controls.Add(Label1)
        Controls.Add(pnlCapasMulti)
        Controls.Add(PnlRango)
        Controls.Add(DgvEntradas)
        Controls.Add(grbProrra)
        Controls.Add(pnlMsg)
        Controls.Add(pnlMenu)
        Controls.Add(grbDocto)
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmAlm07"
        StartPosition = FormStartPosition.CenterScreen
        Text = "FrmAlm07"
        PnlRango.ResumeLayout(False)
        PnlRango.PerformLayout()
        Panel32.ResumeLayout(False)
        Panel31.ResumeLayout(False)
        Panel30.ResumeLayout(False)
        grb03.ResumeLayout(False)
        CType(dgvDestino, ComponentModel.ISupportInitialize).EndInit()
        CType(dgvFuente, ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(dgvMateriaPrima, ComponentModel.ISupportInitialize).EndInit()
        grb02.ResumeLayout(False)
        grb02.PerformLayout()
        grb01.ResumeLayout(False)
        grb01.PerformLayout()
        Panel13.ResumeLayout(False)
        Panel13.PerformLayout()
        ToolStrip6.ResumeLayout(False)
        ToolStrip6.PerformLayout()
        grbProrra.ResumeLayout(False)
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        CType(dgvTotales, ComponentModel.ISupportInitialize).EndInit()
        CType(dgvDistribucion, ComponentModel.ISupportInitialize).EndInit()
        Panel12.ResumeLayout(False)
        Panel12.PerformLayout()
        pnlMsg.ResumeLayout(False)
        pnlMsg.PerformLayout()
        CType(PicMsg, ComponentModel.ISupportInitialize).EndInit()
        pnlMenu.ResumeLayout(False)
        pnlMenu.PerformLayout()
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        grbDocto.ResumeLayout(False)
        grbDocto.PerformLayout()
        pnlMovCapas.ResumeLayout(False)
        pnlMovCapas.PerformLayout()
        Panel4.ResumeLayout(False)
        Panel4.PerformLayout()
        ToolStrip2.ResumeLayout(False)
        ToolStrip2.PerformLayout()
        GroupBox2.ResumeLayout(False)
        CType(dgvCapas, ComponentModel.ISupportInitialize).EndInit()
        CType(DgvEntradas, ComponentModel.ISupportInitialize).EndInit()
        pnlCapasMulti.ResumeLayout(False)
        pnlCapasMulti.PerformLayout()
        Panel11.ResumeLayout(False)
        Panel11.PerformLayout()
        ToolStrip4.ResumeLayout(False)
        ToolStrip4.PerformLayout()
        GroupBox5.ResumeLayout(False)
        CType(dgvCapaMulti, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
