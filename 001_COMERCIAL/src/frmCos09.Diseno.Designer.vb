Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        RuntimeSetup.Initialize()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.PicMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbCerrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.grbproceso = New System.Windows.Forms.GroupBox()
        Me.grb03 = New System.Windows.Forms.GroupBox()
        Me.btnRegresaTodo = New System.Windows.Forms.Button()
        Me.btnRegresaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodo = New System.Windows.Forms.Button()
        Me.btnAgregaUno = New System.Windows.Forms.Button()
        Me.lsbDestino = New System.Windows.Forms.ListBox()
        Me.lsbFuente = New System.Windows.Forms.ListBox()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.rdbLibre = New System.Windows.Forms.RadioButton()
        Me.grb02 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.rdbFecha = New System.Windows.Forms.RadioButton()
        Me.grb01 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbFolioFin = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbFolioInicio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.rdbFolio = New System.Windows.Forms.RadioButton()
        Me.pnlProceso = New System.Windows.Forms.Panel()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgbProceso2 = New System.Windows.Forms.ProgressBar()
        Me.pgbProceso1 = New System.Windows.Forms.ProgressBar()
        Me.pnlAbrir = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbLibreAct = New System.Windows.Forms.RadioButton()
        Me.btnQuitaTodos = New System.Windows.Forms.Button()
        Me.btnQuitaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodos = New System.Windows.Forms.Button()
        Me.btnAgregaUnoSolo = New System.Windows.Forms.Button()
        Me.ltbDestino = New System.Windows.Forms.ListBox()
        Me.ltbFuente = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpFechaAct2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaAct1 = New System.Windows.Forms.DateTimePicker()
        Me.rdbFechaAct = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.rdbFolioAct = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbAbrir2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbAbrir1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdbMov = New System.Windows.Forms.RadioButton()
        Me.rdbReal = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnActivar = New System.Windows.Forms.Button()
        Me.btnDesactivar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnAbrir = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.btnTerminar = New System.Windows.Forms.Button()
        Me.pnlMsg.SuspendLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.grbproceso.SuspendLayout()
        Me.grb03.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.grb01.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.pnlProceso.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlAbrir.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = CType(Constants01.Decode(1722610802), System.Windows.Forms.ImageLayout)
        Me.pnlMsg.Controls.Add(Me.PicMsg)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(Constants02.Decode(-165766672), Constants03.Decode(912553261))
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(Constants04.Decode(-1359514198), Constants05.Decode(-1682431740))
        Me.pnlMsg.TabIndex = Constants06.Decode(-890897464)
        '
        'PicMsg
        '
        Me.PicMsg.BackColor = System.Drawing.Color.Transparent
        Me.PicMsg.Image = My.Resources.Resources.Info
        Me.PicMsg.Location = New System.Drawing.Point(Constants07.Decode(-1887091235), Constants08.Decode(-400113122))
        Me.PicMsg.Name = "PicMsg"
        Me.PicMsg.Size = New System.Drawing.Size(Constants09.Decode(1041980171), Constants10.Decode(2058735757))
        Me.PicMsg.SizeMode = CType(Constants11.Decode(881754049), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicMsg.TabIndex = Constants12.Decode(-218803884)
        Me.PicMsg.TabStop = Constants13.Decode(971234950) <> 0
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = Constants09.Decode(1041980272) <> 0
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(Constants14.Decode(259892318), System.Drawing.FontStyle), CType(Constants04.Decode(-1359512723), System.Drawing.GraphicsUnit), CByte(Constants06.Decode(-890897427)))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(Constants15.Decode(-760658359), Constants16.Decode(1436242986))
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(Constants17.Decode(-1847870160), Constants18.Decode(13660298))
        Me.LblInfo.TabIndex = Constants19.Decode(-1530033537)
        Me.LblInfo.Text = "a"
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = Constants20.Decode(985642726) <> 0
        Me.pnlMenu.BorderStyle = CType(Constants20.Decode(985642713), System.Windows.Forms.BorderStyle)
        Me.pnlMenu.Controls.Add(Me.tsMenu)
        Me.pnlMenu.Location = New System.Drawing.Point(Constants21.Decode(658302066), Constants22.Decode(1615621639))
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(Constants23.Decode(1869483671), Constants24.Decode(961732630))
        Me.pnlMenu.TabIndex = Constants17.Decode(-1847869758)
        '
        'tsMenu
        '
        Me.tsMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tsMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.tsMenu.BackgroundImageLayout = CType(Constants25.Decode(1693078343), System.Windows.Forms.ImageLayout)
        Me.tsMenu.Dock = CType(Constants26.Decode(1127107969), System.Windows.Forms.DockStyle)
        Me.tsMenu.GripStyle = CType(Constants27.Decode(-1650827509), System.Windows.Forms.ToolStripGripStyle)
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(Constants17.Decode(-1847869760), Constants28.Decode(1870152395))
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.tsbCerrar, Me.ToolStripButton1, Me.tsbSalir})
        Me.tsMenu.Location = New System.Drawing.Point(Constants21.Decode(658301753), Constants29.Decode(300797472))
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.RenderMode = CType(Constants30.Decode(-663923378), System.Windows.Forms.ToolStripRenderMode)
        Me.tsMenu.Size = New System.Drawing.Size(Constants31.Decode(-1885196175), Constants32.Decode(-615357136))
        Me.tsMenu.TabIndex = Constants04.Decode(-1359512714)
        Me.tsMenu.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.cerrar
        Me.ToolStripButton2.ImageAlign = CType(Constants33.Decode(1654686994), System.Drawing.ContentAlignment)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(Constants34.Decode(378191775), Constants28.Decode(1870152408))
        Me.ToolStripButton2.Text = "Terminar O.P"
        Me.ToolStripButton2.TextAlign = CType(Constants05.Decode(-1682431127), System.Drawing.ContentAlignment)
        Me.ToolStripButton2.TextImageRelation = CType(Constants27.Decode(-1650827510), System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton2.ToolTipText = "Terminar O.P sin realizar cálculo de costo"
        '
        'tsbCerrar
        '
        Me.tsbCerrar.Image = My.Resources.Resources.cerrar
        Me.tsbCerrar.ImageAlign = CType(Constants35.Decode(-1968411757), System.Drawing.ContentAlignment)
        Me.tsbCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCerrar.Name = "tsbCerrar"
        Me.tsbCerrar.RightToLeftAutoMirrorImage = Constants36.Decode(-1412999708) <> 0
        Me.tsbCerrar.Size = New System.Drawing.Size(Constants37.Decode(-1015850359), Constants34.Decode(378191739))
        Me.tsbCerrar.Text = "Cerrar O.P."
        Me.tsbCerrar.TextAlign = CType(Constants38.Decode(-925944713), System.Drawing.ContentAlignment)
        Me.tsbCerrar.TextImageRelation = CType(Constants37.Decode(-1015850292), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.liberar2
        Me.ToolStripButton1.ImageAlign = CType(Constants39.Decode(160376494), System.Drawing.ContentAlignment)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(Constants24.Decode(961732617), Constants40.Decode(-176427813))
        Me.ToolStripButton1.Text = "Abrir O.P"
        Me.ToolStripButton1.TextAlign = CType(Constants29.Decode(300789792), System.Drawing.ContentAlignment)
        Me.ToolStripButton1.TextImageRelation = CType(Constants41.Decode(-508456450), System.Windows.Forms.TextImageRelation)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = CType(Constants42.Decode(-415996015), System.Drawing.ContentAlignment)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(Constants25.Decode(1693078304), Constants43.Decode(-727166048))
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = CType(Constants44.Decode(709267813), System.Drawing.ContentAlignment)
        Me.tsbSalir.TextImageRelation = CType(Constants45.Decode(1470719727), System.Windows.Forms.TextImageRelation)
        '
        'grbproceso
        '
        Me.grbproceso.Controls.Add(Me.grb03)
        Me.grbproceso.Controls.Add(Me.grb02)
        Me.grbproceso.Controls.Add(Me.grb01)
        Me.grbproceso.Location = New System.Drawing.Point(Constants06.Decode(-890897431), Constants46.Decode(-1705517286))
        Me.grbproceso.Name = "grbproceso"
        Me.grbproceso.Size = New System.Drawing.Size(Constants34.Decode(378191608), Constants47.Decode(1008505885))
        Me.grbproceso.TabIndex = Constants48.Decode(-364870899)
        Me.grbproceso.TabStop = Constants49.Decode(1200557369) <> 0
        '
        'grb03
        '
        Me.grb03.Controls.Add(Me.btnRegresaTodo)
        Me.grb03.Controls.Add(Me.btnRegresaUno)
        Me.grb03.Controls.Add(Me.btnAgregaTodo)
        Me.grb03.Controls.Add(Me.btnAgregaUno)
        Me.grb03.Controls.Add(Me.lsbDestino)
        Me.grb03.Controls.Add(Me.lsbFuente)
        Me.grb03.Controls.Add(Me.Panel32)
        Me.grb03.Location = New System.Drawing.Point(Constants34.Decode(378191702), Constants13.Decode(971235321))
        Me.grb03.Name = "grb03"
        Me.grb03.Size = New System.Drawing.Size(Constants24.Decode(961733539), Constants50.Decode(-1141490683))
        Me.grb03.TabIndex = Constants51.Decode(-2086212387)
        Me.grb03.TabStop = Constants03.Decode(912553194) <> 0
        '
        'btnRegresaTodo
        '
        Me.btnRegresaTodo.Image = My.Resources.Resources.devolverTodo
        Me.btnRegresaTodo.Location = New System.Drawing.Point(Constants08.Decode(-400113189), Constants32.Decode(-615357016))
        Me.btnRegresaTodo.Name = "btnRegresaTodo"
        Me.btnRegresaTodo.Size = New System.Drawing.Size(Constants52.Decode(-594934817), Constants34.Decode(378191725))
        Me.btnRegresaTodo.TabIndex = Constants22.Decode(1615621642)
        Me.btnRegresaTodo.UseVisualStyleBackColor = Constants53.Decode(-193033078) <> 0
        '
        'btnRegresaUno
        '
        Me.btnRegresaUno.Image = My.Resources.Resources.devolverUno
        Me.btnRegresaUno.Location = New System.Drawing.Point(Constants02.Decode(-165767155), Constants54.Decode(1345040881))
        Me.btnRegresaUno.Name = "btnRegresaUno"
        Me.btnRegresaUno.Size = New System.Drawing.Size(Constants27.Decode(-1650827477), Constants55.Decode(728661766))
        Me.btnRegresaUno.TabIndex = Constants18.Decode(13660310)
        Me.btnRegresaUno.UseVisualStyleBackColor = Constants56.Decode(556215393) <> 0
        '
        'btnAgregaTodo
        '
        Me.btnAgregaTodo.Image = My.Resources.Resources.agregarTodo
        Me.btnAgregaTodo.Location = New System.Drawing.Point(Constants57.Decode(-1240636280), Constants58.Decode(-662823780))
        Me.btnAgregaTodo.Name = "btnAgregaTodo"
        Me.btnAgregaTodo.Size = New System.Drawing.Size(Constants08.Decode(-400113103), Constants12.Decode(-218803922))
        Me.btnAgregaTodo.TabIndex = Constants29.Decode(300797533)
        Me.btnAgregaTodo.UseVisualStyleBackColor = Constants100.Decode(1750319269) <> 0
        '
        'btnAgregaUno
        '
        Me.btnAgregaUno.Image = My.Resources.Resources.AgregarUno
        Me.btnAgregaUno.Location = New System.Drawing.Point(Constants59.Decode(2077937735), Constants50.Decode(-1141490525))
        Me.btnAgregaUno.Name = "btnAgregaUno"
        Me.btnAgregaUno.Size = New System.Drawing.Size(Constants60.Decode(1379054354), Constants41.Decode(-508456574))
        Me.btnAgregaUno.TabIndex = Constants44.Decode(709271403)
        Me.btnAgregaUno.UseVisualStyleBackColor = Constants100.Decode(1750319269) <> 0
        '
        'lsbDestino
        '
        Me.lsbDestino.FormattingEnabled = Constants61.Decode(-1627185778) <> 0
        Me.lsbDestino.Location = New System.Drawing.Point(Constants62.Decode(655310680), Constants04.Decode(-1359512752))
        Me.lsbDestino.Name = "lsbDestino"
        Me.lsbDestino.Size = New System.Drawing.Size(Constants26.Decode(1127107851), Constants60.Decode(1379053714))
        Me.lsbDestino.TabIndex = Constants33.Decode(1654686993)
        '
        'lsbFuente
        '
        Me.lsbFuente.FormattingEnabled = Constants63.Decode(775117624) <> 0
        Me.lsbFuente.Location = New System.Drawing.Point(Constants64.Decode(-2118915539), Constants34.Decode(378191734))
        Me.lsbFuente.Name = "lsbFuente"
        Me.lsbFuente.Size = New System.Drawing.Size(Constants65.Decode(677336849), Constants06.Decode(-890897331))
        Me.lsbFuente.TabIndex = Constants66.Decode(1967761745)
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(Constants60.Decode(1379054349), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = CType(Constants67.Decode(989559386), System.Windows.Forms.ImageLayout)
        Me.Panel32.Controls.Add(Me.rdbLibre)
        Me.Panel32.Location = New System.Drawing.Point(Constants62.Decode(655310414), Constants63.Decode(775117625))
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(Constants09.Decode(1041980061), Constants10.Decode(2058735763))
        Me.Panel32.TabIndex = Constants68.Decode(-1697580970)
        '
        'rdbLibre
        '
        Me.rdbLibre.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants01.Decode(1722610800), System.Drawing.FontStyle), CType(Constants49.Decode(1200557372), System.Drawing.GraphicsUnit), CByte(Constants04.Decode(-1359512726)))
        Me.rdbLibre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibre.Location = New System.Drawing.Point(Constants69.Decode(1980270551), Constants33.Decode(1654686994))
        Me.rdbLibre.Name = "rdbLibre"
        Me.rdbLibre.Size = New System.Drawing.Size(Constants56.Decode(556215963), Constants47.Decode(1008511739))
        Me.rdbLibre.TabIndex = Constants14.Decode(259892291)
        Me.rdbLibre.TabStop = Constants28.Decode(1870152362) <> 0
        Me.rdbLibre.Text = "Selección libre"
        Me.rdbLibre.UseVisualStyleBackColor = Constants70.Decode(1225169967) <> 0
        '
        'grb02
        '
        Me.grb02.Controls.Add(Me.Label21)
        Me.grb02.Controls.Add(Me.Label20)
        Me.grb02.Controls.Add(Me.dtpFechaF)
        Me.grb02.Controls.Add(Me.dtpFechaI)
        Me.grb02.Controls.Add(Me.Panel31)
        Me.grb02.Location = New System.Drawing.Point(Constants100.Decode(1750319272), Constants100.Decode(1750319354))
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(Constants62.Decode(655309856), Constants03.Decode(912553249))
        Me.grb02.TabIndex = Constants32.Decode(-615357129)
        Me.grb02.TabStop = Constants71.Decode(1728244671) <> 0
        '
        'Label21
        '
        Me.Label21.AutoSize = Constants72.Decode(-424346101) <> 0
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants73.Decode(-266542220), System.Drawing.FontStyle), CType(Constants63.Decode(775117606), System.Drawing.GraphicsUnit), CByte(Constants49.Decode(1200557369)))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(Constants14.Decode(259893088), Constants27.Decode(-1650827460))
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(Constants28.Decode(1870152413), Constants43.Decode(-727166050))
        Me.Label21.TabIndex = Constants44.Decode(709271549)
        Me.Label21.Text = "Fecha Fin"
        '
        'Label20
        '
        Me.Label20.AutoSize = Constants04.Decode(-1359512725) <> 0
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants74.Decode(1347181869), System.Drawing.FontStyle), CType(Constants75.Decode(562154406), System.Drawing.GraphicsUnit), CByte(Constants62.Decode(655310412)))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(Constants31.Decode(-1885195423), Constants76.Decode(-2137020229))
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(Constants21.Decode(658301950), Constants05.Decode(-1682431642))
        Me.Label20.TabIndex = Constants21.Decode(658301872)
        Me.Label20.Text = "Fecha Inicio"
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = CType(Constants48.Decode(-364870841), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaF.Location = New System.Drawing.Point(Constants60.Decode(1379054059), Constants26.Decode(1127108009))
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(Constants13.Decode(971235124), Constants77.Decode(688728964))
        Me.dtpFechaF.TabIndex = Constants23.Decode(1869483293)
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = CType(Constants02.Decode(-165766671), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaI.Location = New System.Drawing.Point(Constants78.Decode(-773507983), Constants09.Decode(1041980187))
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(Constants09.Decode(1041980389), Constants79.Decode(778014369))
        Me.dtpFechaI.TabIndex = Constants01.Decode(1722611180)
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType(Constants64.Decode(-2118915532), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = CType(Constants52.Decode(-594934848), System.Windows.Forms.ImageLayout)
        Me.Panel31.Controls.Add(Me.rdbFecha)
        Me.Panel31.Location = New System.Drawing.Point(Constants74.Decode(1347181907), Constants41.Decode(-508456451))
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(Constants80.Decode(-864547573), Constants19.Decode(-1530033549))
        Me.Panel31.TabIndex = Constants08.Decode(-400113130)
        '
        'rdbFecha
        '
        Me.rdbFecha.BackColor = System.Drawing.Color.Transparent
        Me.rdbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants81.Decode(1768944483), System.Drawing.FontStyle), CType(Constants05.Decode(-1682431636), System.Drawing.GraphicsUnit), CByte(Constants48.Decode(-364870843)))
        Me.rdbFecha.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFecha.Location = New System.Drawing.Point(Constants82.Decode(-1842954722), Constants83.Decode(-1408418039))
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(Constants45.Decode(1470718976), Constants31.Decode(-1885195431))
        Me.rdbFecha.TabIndex = Constants37.Decode(-1015850290)
        Me.rdbFecha.TabStop = Constants03.Decode(912553193) <> 0
        Me.rdbFecha.Text = "Rango por Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = Constants57.Decode(-1240635966) <> 0
        '
        'grb01
        '
        Me.grb01.Controls.Add(Me.Label18)
        Me.grb01.Controls.Add(Me.cmbFolioFin)
        Me.grb01.Controls.Add(Me.Label19)
        Me.grb01.Controls.Add(Me.cmbFolioInicio)
        Me.grb01.Controls.Add(Me.Label7)
        Me.grb01.Controls.Add(Me.Label13)
        Me.grb01.Controls.Add(Me.Panel30)
        Me.grb01.Location = New System.Drawing.Point(Constants29.Decode(300797478), Constants11.Decode(881754057))
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(Constants76.Decode(-2137019599), Constants05.Decode(-1682431706))
        Me.grb01.TabIndex = Constants31.Decode(-1885195462)
        Me.grb01.TabStop = Constants82.Decode(-1842954714) <> 0
        '
        'Label18
        '
        Me.Label18.AutoSize = Constants84.Decode(-655807756) <> 0
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants51.Decode(-2086212475), System.Drawing.FontStyle), CType(Constants05.Decode(-1682431636), System.Drawing.GraphicsUnit), CByte(Constants85.Decode(-467027499)))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(Constants74.Decode(1347181172), Constants18.Decode(13660332))
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(Constants86.Decode(-1011542976), Constants42.Decode(-415996028))
        Me.Label18.TabIndex = Constants26.Decode(1127107937)
        Me.Label18.Text = "Ord. de Prod"
        '
        'cmbFolioFin
        '
        Me.cmbFolioFin.AutoCompleteMode = CType(Constants28.Decode(1870152360), System.Windows.Forms.AutoCompleteMode)
        Me.cmbFolioFin.AutoCompleteSource = CType(Constants51.Decode(-2086211707), System.Windows.Forms.AutoCompleteSource)
        Me.cmbFolioFin.DisplayMember = "folio"
        Me.cmbFolioFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants41.Decode(-508456451), System.Drawing.FontStyle), CType(Constants08.Decode(-400113132), System.Drawing.GraphicsUnit), CByte(Constants26.Decode(1127107969)))
        Me.cmbFolioFin.FormattingEnabled = Constants24.Decode(961733071) <> 0
        Me.cmbFolioFin.Location = New System.Drawing.Point(Constants23.Decode(1869483759), Constants60.Decode(1379053795))
        Me.cmbFolioFin.Name = "cmbFolioFin"
        Me.cmbFolioFin.Size = New System.Drawing.Size(Constants86.Decode(-1011543023), Constants10.Decode(2058735760))
        Me.cmbFolioFin.TabIndex = Constants16.Decode(1436243029)
        '
        'Label19
        '
        Me.Label19.AutoSize = Constants36.Decode(-1412999708) <> 0
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants12.Decode(-218803893), System.Drawing.FontStyle), CType(Constants06.Decode(-890897432), System.Drawing.GraphicsUnit), CByte(Constants05.Decode(-1682431639)))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(Constants86.Decode(-1011542599), Constants83.Decode(-1408417814))
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(Constants72.Decode(-424346066), Constants53.Decode(-193032970))
        Me.Label19.TabIndex = Constants53.Decode(-193033179)
        Me.Label19.Text = "Hasta:"
        '
        'cmbFolioInicio
        '
        Me.cmbFolioInicio.AutoCompleteMode = CType(Constants09.Decode(1041980286), System.Windows.Forms.AutoCompleteMode)
        Me.cmbFolioInicio.DisplayMember = "folio"
        Me.cmbFolioInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants42.Decode(-415996009), System.Drawing.FontStyle), CType(Constants82.Decode(-1842954715), System.Drawing.GraphicsUnit), CByte(Constants100.Decode(1750319266)))
        Me.cmbFolioInicio.FormattingEnabled = Constants87.Decode(-1767657657) <> 0
        Me.cmbFolioInicio.Location = New System.Drawing.Point(Constants81.Decode(1768944587), Constants43.Decode(-727166017))
        Me.cmbFolioInicio.Name = "cmbFolioInicio"
        Me.cmbFolioInicio.Size = New System.Drawing.Size(Constants47.Decode(1008511768), Constants18.Decode(13660303))
        Me.cmbFolioInicio.TabIndex = Constants45.Decode(1470719808)
        '
        'Label7
        '
        Me.Label7.AutoSize = Constants51.Decode(-2086212474) <> 0
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants81.Decode(1768944480), System.Drawing.FontStyle), CType(Constants24.Decode(961733057), System.Drawing.GraphicsUnit), CByte(Constants56.Decode(556215398)))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(Constants60.Decode(1379054351), Constants04.Decode(-1359512741))
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(Constants88.Decode(-81437748), Constants41.Decode(-508456462))
        Me.Label7.TabIndex = Constants06.Decode(-890897530)
        Me.Label7.Text = "Ord. de Prod."
        '
        'Label13
        '
        Me.Label13.AutoSize = Constants35.Decode(-1968411748) <> 0
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants86.Decode(-1011542909), System.Drawing.FontStyle), CType(Constants30.Decode(-663923384), System.Drawing.GraphicsUnit), CByte(Constants48.Decode(-364870843)))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(Constants85.Decode(-467027506), Constants89.Decode(1992141069))
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(Constants10.Decode(2058736508), Constants38.Decode(-925947254))
        Me.Label13.TabIndex = Constants51.Decode(-2086212355)
        Me.Label13.Text = "Desde:"
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType(Constants47.Decode(1008511717), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = CType(Constants53.Decode(-193033080), System.Windows.Forms.ImageLayout)
        Me.Panel30.Controls.Add(Me.rdbFolio)
        Me.Panel30.Location = New System.Drawing.Point(Constants37.Decode(-1015850253), Constants36.Decode(-1412999705))
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(Constants89.Decode(1992141703), Constants18.Decode(13660303))
        Me.Panel30.TabIndex = Constants85.Decode(-467027499)
        '
        'rdbFolio
        '
        Me.rdbFolio.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolio.Checked = Constants65.Decode(677336986) <> 0
        Me.rdbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants37.Decode(-1015850292), System.Drawing.FontStyle), CType(Constants28.Decode(1870152360), System.Drawing.GraphicsUnit), CByte(Constants100.Decode(1750319266)))
        Me.rdbFolio.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolio.Location = New System.Drawing.Point(Constants08.Decode(-400113127), Constants22.Decode(1615621638))
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Size = New System.Drawing.Size(Constants13.Decode(971219169), Constants25.Decode(1693078327))
        Me.rdbFolio.TabIndex = Constants20.Decode(985642726)
        Me.rdbFolio.TabStop = Constants18.Decode(13660315) <> 0
        Me.rdbFolio.Text = "Rango de folios"
        Me.rdbFolio.UseVisualStyleBackColor = Constants26.Decode(1127107969) <> 0
        '
        'pnlProceso
        '
        Me.pnlProceso.BorderStyle = CType(Constants64.Decode(-2118915584), System.Windows.Forms.BorderStyle)
        Me.pnlProceso.Controls.Add(Me.Panel47)
        Me.pnlProceso.Controls.Add(Me.GroupBox4)
        Me.pnlProceso.Location = New System.Drawing.Point(Constants64.Decode(-2118915125), Constants44.Decode(709271457))
        Me.pnlProceso.Name = "pnlProceso"
        Me.pnlProceso.Size = New System.Drawing.Size(Constants07.Decode(-1887091066), Constants12.Decode(-218803752))
        Me.pnlProceso.TabIndex = Constants19.Decode(-1530033578)
        Me.pnlProceso.Visible = Constants40.Decode(-176427754) <> 0
        '
        'Panel47
        '
        Me.Panel47.AutoSize = Constants87.Decode(-1767657657) <> 0
        Me.Panel47.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel47.BackgroundImageLayout = CType(Constants28.Decode(1870152360), System.Windows.Forms.ImageLayout)
        Me.Panel47.Controls.Add(Me.Label76)
        Me.Panel47.Location = New System.Drawing.Point(Constants16.Decode(1436242998), Constants46.Decode(-1705517149))
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(Constants69.Decode(1980269718), Constants35.Decode(-1968411722))
        Me.Panel47.TabIndex = Constants48.Decode(-364870866)
        '
        'Label76
        '
        Me.Label76.AutoSize = Constants90.Decode(-1770518837) <> 0
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType(Constants61.Decode(-1627185778), System.Drawing.FontStyle), CType(Constants22.Decode(1615621636), System.Drawing.GraphicsUnit), CByte(Constants66.Decode(1967761757)))
        Me.Label76.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label76.Location = New System.Drawing.Point(Constants74.Decode(1347181843), Constants44.Decode(709271403))
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(Constants50.Decode(-1141490628), Constants74.Decode(1347181881))
        Me.Label76.TabIndex = Constants52.Decode(-594934861)
        Me.Label76.Text = "Proceso de Recosteo"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblTotal)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.lblContador)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.pgbProceso2)
        Me.GroupBox4.Controls.Add(Me.pgbProceso1)
        Me.GroupBox4.Location = New System.Drawing.Point(Constants54.Decode(1345040759), Constants90.Decode(-1770519000))
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(Constants07.Decode(-1887091059), Constants76.Decode(-2137020172))
        Me.GroupBox4.TabIndex = Constants100.Decode(1750319301)
        Me.GroupBox4.TabStop = Constants67.Decode(989559385) <> 0
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = Constants19.Decode(-1530033554) <> 0
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(Constants91.Decode(-774704018), System.Drawing.FontStyle), CType(Constants41.Decode(-508456456), System.Drawing.GraphicsUnit), CByte(Constants55.Decode(728661795)))
        Me.lblTotal.ForeColor = System.Drawing.Color.Maroon
        Me.lblTotal.Location = New System.Drawing.Point(Constants36.Decode(-1413002581), Constants01.Decode(1722611084))
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(Constants75.Decode(562154443), Constants92.Decode(-1024661547))
        Me.lblTotal.TabIndex = Constants09.Decode(1041980375)
        Me.lblTotal.Text = "99"
        '
        'Label3
        '
        Me.Label3.AutoSize = Constants44.Decode(709271394) <> 0
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(Constants17.Decode(-1847870175), System.Drawing.FontStyle), CType(Constants11.Decode(881754054), System.Drawing.GraphicsUnit), CByte(Constants66.Decode(1967761757)))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(Constants35.Decode(-1968411868), Constants87.Decode(-1767657621))
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(Constants48.Decode(-364870879), Constants74.Decode(1347181885))
        Me.Label3.TabIndex = Constants50.Decode(-1141490538)
        Me.Label3.Text = "De"
        '
        'lblContador
        '
        Me.lblContador.AutoSize = Constants88.Decode(-81437807) <> 0
        Me.lblContador.BackColor = System.Drawing.Color.Transparent
        Me.lblContador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(Constants33.Decode(1654687005), System.Drawing.FontStyle), CType(Constants92.Decode(-1024661598), System.Drawing.GraphicsUnit), CByte(Constants53.Decode(-193033077)))
        Me.lblContador.ForeColor = System.Drawing.Color.Maroon
        Me.lblContador.Location = New System.Drawing.Point(Constants63.Decode(775117757), Constants93.Decode(-1491481941))
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(Constants94.Decode(1334230681), Constants67.Decode(989559465))
        Me.lblContador.TabIndex = Constants39.Decode(160376534)
        Me.lblContador.Text = "01"
        '
        'Label1
        '
        Me.Label1.AutoSize = Constants79.Decode(778014422) <> 0
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(Constants33.Decode(1654687005), System.Drawing.FontStyle), CType(Constants03.Decode(912553191), System.Drawing.GraphicsUnit), CByte(Constants58.Decode(-662823091)))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(Constants95.Decode(981906568), Constants03.Decode(912553173))
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(Constants39.Decode(160376574), Constants50.Decode(-1141490367))
        Me.Label1.TabIndex = Constants61.Decode(-1627186122)
        Me.Label1.Text = "Orden"
        '
        'pgbProceso2
        '
        Me.pgbProceso2.Location = New System.Drawing.Point(Constants68.Decode(-1697580985), Constants55.Decode(728661884))
        Me.pgbProceso2.Name = "pgbProceso2"
        Me.pgbProceso2.Size = New System.Drawing.Size(Constants91.Decode(-774706307), Constants59.Decode(2077938068))
        Me.pgbProceso2.TabIndex = Constants69.Decode(1980270552)
        '
        'pgbProceso1
        '
        Me.pgbProceso1.Location = New System.Drawing.Point(Constants91.Decode(-774704007), Constants22.Decode(1615621676))
        Me.pgbProceso1.Name = "pgbProceso1"
        Me.pgbProceso1.Size = New System.Drawing.Size(Constants04.Decode(-1359512962), Constants83.Decode(-1408417818))
        Me.pgbProceso1.TabIndex = Constants17.Decode(-1847870172)
        '
        'pnlAbrir
        '
        Me.pnlAbrir.BorderStyle = CType(Constants03.Decode(912553193), System.Windows.Forms.BorderStyle)
        Me.pnlAbrir.Controls.Add(Me.GroupBox1)
        Me.pnlAbrir.Location = New System.Drawing.Point(Constants89.Decode(1992140994), Constants73.Decode(-266541854))
        Me.pnlAbrir.Name = "pnlAbrir"
        Me.pnlAbrir.Size = New System.Drawing.Size(Constants29.Decode(300797906), Constants79.Decode(778010702))
        Me.pnlAbrir.TabIndex = Constants32.Decode(-615357132)
        Me.pnlAbrir.Visible = Constants90.Decode(-1770518836) <> 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbLibreAct)
        Me.GroupBox1.Controls.Add(Me.btnQuitaTodos)
        Me.GroupBox1.Controls.Add(Me.btnQuitaUno)
        Me.GroupBox1.Controls.Add(Me.btnAgregaTodos)
        Me.GroupBox1.Controls.Add(Me.btnAgregaUnoSolo)
        Me.GroupBox1.Controls.Add(Me.ltbDestino)
        Me.GroupBox1.Controls.Add(Me.ltbFuente)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.dtpFechaAct2)
        Me.GroupBox1.Controls.Add(Me.dtpFechaAct1)
        Me.GroupBox1.Controls.Add(Me.rdbFechaAct)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.rdbFolioAct)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbAbrir2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbAbrir1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(Constants76.Decode(-2137020077), Constants87.Decode(-1767657661))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(Constants81.Decode(1768943866), Constants08.Decode(-400113522))
        Me.GroupBox1.TabIndex = Constants89.Decode(1992141076)
        Me.GroupBox1.TabStop = Constants48.Decode(-364870843) <> 0
        '
        'rdbLibreAct
        '
        Me.rdbLibreAct.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibreAct.BackgroundImage = My.Resources.Resources.degradado2
        Me.rdbLibreAct.BackgroundImageLayout = CType(Constants41.Decode(-508456456), System.Windows.Forms.ImageLayout)
        Me.rdbLibreAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants63.Decode(775117624), System.Drawing.FontStyle), CType(Constants92.Decode(-1024661598), System.Drawing.GraphicsUnit), CByte(Constants13.Decode(971234950)))
        Me.rdbLibreAct.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibreAct.Location = New System.Drawing.Point(Constants64.Decode(-2118915583), Constants05.Decode(-1682431588))
        Me.rdbLibreAct.Name = "rdbLibreAct"
        Me.rdbLibreAct.Size = New System.Drawing.Size(Constants58.Decode(-662823468), Constants73.Decode(-266541945))
        Me.rdbLibreAct.TabIndex = Constants21.Decode(658301884)
        Me.rdbLibreAct.TabStop = Constants81.Decode(1768944483) <> 0
        Me.rdbLibreAct.Text = "Selección libre"
        Me.rdbLibreAct.UseVisualStyleBackColor = Constants53.Decode(-193033077) <> 0
        '
        'btnQuitaTodos
        '
        Me.btnQuitaTodos.Image = My.Resources.Resources.devolverTodo
        Me.btnQuitaTodos.Location = New System.Drawing.Point(Constants55.Decode(728661998), Constants68.Decode(-1697585378))
        Me.btnQuitaTodos.Name = "btnQuitaTodos"
        Me.btnQuitaTodos.Size = New System.Drawing.Size(Constants68.Decode(-1697581001), Constants60.Decode(1379054365))
        Me.btnQuitaTodos.TabIndex = Constants39.Decode(160376366)
        Me.btnQuitaTodos.UseVisualStyleBackColor = Constants89.Decode(1992141290) <> 0
        '
        'btnQuitaUno
        '
        Me.btnQuitaUno.Image = My.Resources.Resources.devolverUno
        Me.btnQuitaUno.Location = New System.Drawing.Point(Constants90.Decode(-1770518601), Constants91.Decode(-774706362))
        Me.btnQuitaUno.Name = "btnQuitaUno"
        Me.btnQuitaUno.Size = New System.Drawing.Size(Constants36.Decode(-1412999737), Constants82.Decode(-1842954741))
        Me.btnQuitaUno.TabIndex = Constants59.Decode(2077937664)
        Me.btnQuitaUno.UseVisualStyleBackColor = Constants02.Decode(-165766672) <> 0
        '
        'btnAgregaTodos
        '
        Me.btnAgregaTodos.Image = My.Resources.Resources.agregarTodo
        Me.btnAgregaTodos.Location = New System.Drawing.Point(Constants49.Decode(1200557442), Constants68.Decode(-1697585299))
        Me.btnAgregaTodos.Name = "btnAgregaTodos"
        Me.btnAgregaTodos.Size = New System.Drawing.Size(Constants65.Decode(677337019), Constants73.Decode(-266541935))
        Me.btnAgregaTodos.TabIndex = Constants27.Decode(-1650828149)
        Me.btnAgregaTodos.UseVisualStyleBackColor = Constants88.Decode(-81437807) <> 0
        '
        'btnAgregaUnoSolo
        '
        Me.btnAgregaUnoSolo.Image = My.Resources.Resources.AgregarUno
        Me.btnAgregaUnoSolo.Location = New System.Drawing.Point(Constants35.Decode(-1968411840), Constants08.Decode(-400113170))
        Me.btnAgregaUnoSolo.Name = "btnAgregaUnoSolo"
        Me.btnAgregaUnoSolo.Size = New System.Drawing.Size(Constants16.Decode(1436242966), Constants54.Decode(1345040656))
        Me.btnAgregaUnoSolo.TabIndex = Constants93.Decode(-1491482107)
        Me.btnAgregaUnoSolo.UseVisualStyleBackColor = Constants46.Decode(-1705517149) <> 0
        '
        'ltbDestino
        '
        Me.ltbDestino.FormattingEnabled = Constants24.Decode(961733071) <> 0
        Me.ltbDestino.Location = New System.Drawing.Point(Constants60.Decode(1379053600), Constants42.Decode(-415997760))
        Me.ltbDestino.Name = "ltbDestino"
        Me.ltbDestino.Size = New System.Drawing.Size(Constants06.Decode(-890897321), Constants21.Decode(658301849))
        Me.ltbDestino.TabIndex = Constants19.Decode(-1530033173)
        '
        'ltbFuente
        '
        Me.ltbFuente.FormattingEnabled = Constants55.Decode(728661794) <> 0
        Me.ltbFuente.Location = New System.Drawing.Point(Constants96.Decode(536728199), Constants15.Decode(-760658265))
        Me.ltbFuente.Name = "ltbFuente"
        Me.ltbFuente.Size = New System.Drawing.Size(Constants96.Decode(536728322), Constants82.Decode(-1842954618))
        Me.ltbFuente.TabIndex = Constants22.Decode(1615622042)
        '
        'Label2
        '
        Me.Label2.AutoSize = Constants08.Decode(-400113130) <> 0
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants37.Decode(-1015850291), System.Drawing.FontStyle), CType(Constants71.Decode(1728244658), System.Drawing.GraphicsUnit), CByte(Constants29.Decode(300797472)))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(Constants15.Decode(-760658269), Constants37.Decode(-1015850409))
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(Constants48.Decode(-364870901), Constants79.Decode(778014426))
        Me.Label2.TabIndex = Constants40.Decode(-176427886)
        Me.Label2.Text = "Fecha Fin"
        '
        'Label10
        '
        Me.Label10.AutoSize = Constants72.Decode(-424346101) <> 0
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants92.Decode(-1024661595), System.Drawing.FontStyle), CType(Constants81.Decode(1768944509), System.Drawing.GraphicsUnit), CByte(Constants14.Decode(259892318)))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(Constants55.Decode(728661795), Constants44.Decode(709271451))
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(Constants05.Decode(-1682431702), Constants89.Decode(1992141310))
        Me.Label10.TabIndex = Constants11.Decode(881752158)
        Me.Label10.Text = "Fecha Inicio"
        '
        'dtpFechaAct2
        '
        Me.dtpFechaAct2.Format = CType(Constants32.Decode(-615357108), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaAct2.Location = New System.Drawing.Point(Constants21.Decode(658301969), Constants30.Decode(-663923237))
        Me.dtpFechaAct2.Name = "dtpFechaAct2"
        Me.dtpFechaAct2.Size = New System.Drawing.Size(Constants85.Decode(-467027925), Constants23.Decode(1869483395))
        Me.dtpFechaAct2.TabIndex = Constants50.Decode(-1141490441)
        '
        'dtpFechaAct1
        '
        Me.dtpFechaAct1.Format = CType(Constants11.Decode(881754049), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaAct1.Location = New System.Drawing.Point(Constants43.Decode(-727166144), Constants56.Decode(556215711))
        Me.dtpFechaAct1.Name = "dtpFechaAct1"
        Me.dtpFechaAct1.Size = New System.Drawing.Size(Constants76.Decode(-2137020168), Constants72.Decode(-424346056))
        Me.dtpFechaAct1.TabIndex = Constants55.Decode(728661930)
        '
        'rdbFechaAct
        '
        Me.rdbFechaAct.BackColor = System.Drawing.Color.Transparent
        Me.rdbFechaAct.BackgroundImage = My.Resources.Resources.degradado2
        Me.rdbFechaAct.BackgroundImageLayout = CType(Constants96.Decode(536728315), System.Windows.Forms.ImageLayout)
        Me.rdbFechaAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants75.Decode(562154404), System.Drawing.FontStyle), CType(Constants25.Decode(1693078343), System.Drawing.GraphicsUnit), CByte(Constants31.Decode(-1885195404)))
        Me.rdbFechaAct.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFechaAct.Location = New System.Drawing.Point(Constants80.Decode(-864547157), Constants01.Decode(1722611188))
        Me.rdbFechaAct.Name = "rdbFechaAct"
        Me.rdbFechaAct.Size = New System.Drawing.Size(Constants29.Decode(300797862), Constants92.Decode(-1024661550))
        Me.rdbFechaAct.TabIndex = Constants90.Decode(-1770518937)
        Me.rdbFechaAct.TabStop = Constants97.Decode(765856676) <> 0
        Me.rdbFechaAct.Text = "Rango por Fecha"
        Me.rdbFechaAct.UseVisualStyleBackColor = Constants56.Decode(556215398) <> 0
        '
        'Panel2
        '
        Me.Panel2.AutoSize = Constants04.Decode(-1359512725) <> 0
        Me.Panel2.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel2.BackgroundImageLayout = CType(Constants10.Decode(2058735782), System.Windows.Forms.ImageLayout)
        Me.Panel2.Controls.Add(Me.lblTitulo)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Location = New System.Drawing.Point(Constants04.Decode(-1359512730), Constants92.Decode(-1024661598))
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(Constants82.Decode(-1842954343), Constants98.Decode(-121535553))
        Me.Panel2.TabIndex = Constants32.Decode(-615356958)
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType(Constants27.Decode(-1650827510), System.Drawing.FontStyle), CType(Constants18.Decode(13660317), System.Drawing.GraphicsUnit), CByte(Constants62.Decode(655310412)))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(Constants48.Decode(-364870697), Constants90.Decode(-1770518837))
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(Constants21.Decode(658302022), Constants33.Decode(1654687029))
        Me.lblTitulo.TabIndex = Constants50.Decode(-1141490499)
        Me.lblTitulo.Text = "Abrir Órdenes de Producción"
        Me.lblTitulo.TextAlign = CType(Constants58.Decode(-662823763), System.Drawing.ContentAlignment)
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = CType(Constants42.Decode(-415996009), System.Windows.Forms.FlatStyle)
        Me.Button1.Image = My.Resources.Resources.si
        Me.Button1.ImageAlign = CType(Constants32.Decode(-615357108), System.Drawing.ContentAlignment)
        Me.Button1.Location = New System.Drawing.Point(Constants99.Decode(2139484855), Constants47.Decode(1008511723))
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(Constants12.Decode(-218803920), Constants84.Decode(-655807716))
        Me.Button1.TabIndex = Constants72.Decode(-424345621)
        Me.Button1.Text = "Aceptar"
        Me.Button1.TextAlign = CType(Constants95.Decode(981907138), System.Drawing.ContentAlignment)
        Me.Button1.UseVisualStyleBackColor = Constants64.Decode(-2118915581) <> 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = CType(Constants84.Decode(-655807753), System.Windows.Forms.FlatStyle)
        Me.Button2.Image = My.Resources.Resources.cross
        Me.Button2.ImageAlign = CType(Constants99.Decode(2139484862), System.Drawing.ContentAlignment)
        Me.Button2.Location = New System.Drawing.Point(Constants48.Decode(-364870887), Constants68.Decode(-1697580972))
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(Constants98.Decode(-121535574), Constants49.Decode(1200557334))
        Me.Button2.TabIndex = Constants59.Decode(2077938147)
        Me.Button2.Text = "Cancelar"
        Me.Button2.TextAlign = CType(Constants07.Decode(-1887090746), System.Drawing.ContentAlignment)
        Me.Button2.TextImageRelation = CType(Constants38.Decode(-925947274), System.Windows.Forms.TextImageRelation)
        Me.Button2.UseVisualStyleBackColor = Constants77.Decode(688729016) <> 0
        '
        'rdbFolioAct
        '
        Me.rdbFolioAct.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolioAct.BackgroundImage = My.Resources.Resources.degradado2
        Me.rdbFolioAct.BackgroundImageLayout = CType(Constants93.Decode(-1491481927), System.Windows.Forms.ImageLayout)
        Me.rdbFolioAct.Checked = Constants30.Decode(-663923378) <> 0
        Me.rdbFolioAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants33.Decode(1654687005), System.Drawing.FontStyle), CType(Constants80.Decode(-864547163), System.Drawing.GraphicsUnit), CByte(Constants31.Decode(-1885195404)))
        Me.rdbFolioAct.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolioAct.Location = New System.Drawing.Point(Constants33.Decode(1654686994), Constants19.Decode(-1530033584))
        Me.rdbFolioAct.Name = "rdbFolioAct"
        Me.rdbFolioAct.Size = New System.Drawing.Size(Constants39.Decode(160376105), Constants49.Decode(1200557356))
        Me.rdbFolioAct.TabIndex = Constants24.Decode(961732705)
        Me.rdbFolioAct.TabStop = Constants87.Decode(-1767657657) <> 0
        Me.rdbFolioAct.Text = "Rango de folios"
        Me.rdbFolioAct.UseVisualStyleBackColor = Constants97.Decode(765856675) <> 0
        '
        'Label4
        '
        Me.Label4.AutoSize = Constants36.Decode(-1412999708) <> 0
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants30.Decode(-663923379), System.Drawing.FontStyle), CType(Constants52.Decode(-594934848), System.Drawing.GraphicsUnit), CByte(Constants17.Decode(-1847870176)))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(Constants67.Decode(989559616), Constants49.Decode(1200557544))
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(Constants16.Decode(1436243057), Constants78.Decode(-773507904))
        Me.Label4.TabIndex = Constants37.Decode(-1015850387)
        Me.Label4.Text = "Ord. de Prod"
        '
        'cmbAbrir2
        '
        Me.cmbAbrir2.AutoCompleteMode = CType(Constants79.Decode(778014416), System.Windows.Forms.AutoCompleteMode)
        Me.cmbAbrir2.AutoCompleteSource = CType(Constants42.Decode(-415997801), System.Windows.Forms.AutoCompleteSource)
        Me.cmbAbrir2.DisplayMember = "folio"
        Me.cmbAbrir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants24.Decode(961733068), System.Drawing.FontStyle), CType(Constants86.Decode(-1011542912), System.Drawing.GraphicsUnit), CByte(Constants37.Decode(-1015850291)))
        Me.cmbAbrir2.FormattingEnabled = Constants05.Decode(-1682431638) <> 0
        Me.cmbAbrir2.Location = New System.Drawing.Point(Constants23.Decode(1869483342), Constants95.Decode(981906594))
        Me.cmbAbrir2.Name = "cmbAbrir2"
        Me.cmbAbrir2.Size = New System.Drawing.Size(Constants44.Decode(709271462), Constants51.Decode(-2086212422))
        Me.cmbAbrir2.TabIndex = Constants88.Decode(-81437901)
        '
        'Label5
        '
        Me.Label5.AutoSize = Constants53.Decode(-193033078) <> 0
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants11.Decode(881754051), System.Drawing.FontStyle), CType(Constants44.Decode(709271392), System.Drawing.GraphicsUnit), CByte(Constants95.Decode(981906626)))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(Constants13.Decode(971235283), Constants57.Decode(-1240636399))
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(Constants12.Decode(-218803935), Constants47.Decode(1008511717))
        Me.Label5.TabIndex = Constants43.Decode(-727166129)
        Me.Label5.Text = "Hasta:"
        '
        'cmbAbrir1
        '
        Me.cmbAbrir1.AutoCompleteMode = CType(Constants19.Decode(-1530033556), System.Windows.Forms.AutoCompleteMode)
        Me.cmbAbrir1.DisplayMember = "folio"
        Me.cmbAbrir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants30.Decode(-663923379), System.Drawing.FontStyle), CType(Constants19.Decode(-1530033556), System.Drawing.GraphicsUnit), CByte(Constants06.Decode(-890897427)))
        Me.cmbAbrir1.FormattingEnabled = Constants25.Decode(1693078361) <> 0
        Me.cmbAbrir1.Location = New System.Drawing.Point(Constants75.Decode(562154407), Constants54.Decode(1345040851))
        Me.cmbAbrir1.Name = "cmbAbrir1"
        Me.cmbAbrir1.Size = New System.Drawing.Size(Constants18.Decode(13660199), Constants88.Decode(-81437699))
        Me.cmbAbrir1.TabIndex = Constants60.Decode(1379053784)
        '
        'Label6
        '
        Me.Label6.AutoSize = Constants71.Decode(1728244656) <> 0
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants47.Decode(1008511638), System.Drawing.FontStyle), CType(Constants17.Decode(-1847870173), System.Drawing.GraphicsUnit), CByte(Constants02.Decode(-165766669)))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(Constants70.Decode(1225170404), Constants63.Decode(775117802))
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(Constants93.Decode(-1491481990), Constants99.Decode(2139484851))
        Me.Label6.TabIndex = Constants06.Decode(-890897530)
        Me.Label6.Text = "Ord. de Prod."
        '
        'Label8
        '
        Me.Label8.AutoSize = Constants17.Decode(-1847870175) <> 0
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(Constants39.Decode(160376492), System.Drawing.FontStyle), CType(Constants63.Decode(775117606), System.Drawing.GraphicsUnit), CByte(Constants73.Decode(-266542220)))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(Constants97.Decode(765856693), Constants27.Decode(-1650828072))
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(Constants54.Decode(1345040668), Constants22.Decode(1615621642))
        Me.Label8.TabIndex = Constants08.Decode(-400113047)
        Me.Label8.Text = "Desde:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(Constants02.Decode(-165766716), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel1.BackgroundImageLayout = CType(Constants98.Decode(-121535597), System.Windows.Forms.ImageLayout)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.rdbMov)
        Me.Panel1.Controls.Add(Me.rdbReal)
        Me.Panel1.Location = New System.Drawing.Point(Constants38.Decode(-925947276), Constants32.Decode(-615356955))
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(Constants20.Decode(985642033), Constants84.Decode(-655807767))
        Me.Panel1.TabIndex = Constants85.Decode(-467027938)
        '
        'Label9
        '
        Me.Label9.AutoSize = Constants85.Decode(-467027500) <> 0
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants79.Decode(778014422), System.Drawing.FontStyle), CType(Constants27.Decode(-1650827500), System.Drawing.GraphicsUnit), CByte(Constants20.Decode(985642727)))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(Constants51.Decode(-2086212424), Constants69.Decode(1980270554))
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(Constants47.Decode(1008511798), Constants85.Decode(-467027510))
        Me.Label9.TabIndex = Constants32.Decode(-615357163)
        Me.Label9.Text = "Tipo de cierre"
        '
        'rdbMov
        '
        Me.rdbMov.BackColor = System.Drawing.Color.Transparent
        Me.rdbMov.Checked = Constants68.Decode(-1697580970) <> 0
        Me.rdbMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants80.Decode(-864547161), System.Drawing.FontStyle), CType(Constants69.Decode(1980270554), System.Drawing.GraphicsUnit), CByte(Constants70.Decode(1225169967)))
        Me.rdbMov.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbMov.Location = New System.Drawing.Point(Constants28.Decode(1870152642), Constants57.Decode(-1240635964))
        Me.rdbMov.Name = "rdbMov"
        Me.rdbMov.Size = New System.Drawing.Size(Constants81.Decode(1768944609), Constants56.Decode(556215315))
        Me.rdbMov.TabIndex = Constants76.Decode(-2137020076)
        Me.rdbMov.TabStop = Constants58.Decode(-662823094) <> 0
        Me.rdbMov.Text = "Por movimiento"
        Me.rdbMov.UseVisualStyleBackColor = Constants20.Decode(985642727) <> 0
        '
        'rdbReal
        '
        Me.rdbReal.BackColor = System.Drawing.Color.Transparent
        Me.rdbReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(Constants11.Decode(881754048), System.Drawing.FontStyle), CType(Constants25.Decode(1693078343), System.Drawing.GraphicsUnit), CByte(Constants57.Decode(-1240635966)))
        Me.rdbReal.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbReal.Location = New System.Drawing.Point(Constants83.Decode(-1408421866), Constants20.Decode(985642713))
        Me.rdbReal.Name = "rdbReal"
        Me.rdbReal.Size = New System.Drawing.Size(Constants46.Decode(-1705517214), Constants74.Decode(1347181880))
        Me.rdbReal.TabIndex = Constants36.Decode(-1412999708)
        Me.rdbReal.Text = "Actual"
        Me.rdbReal.UseVisualStyleBackColor = Constants57.Decode(-1240635966) <> 0
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = My.Resources.Resources.BarraM
        Me.Panel3.BackgroundImageLayout = CType(Constants09.Decode(1041980286), System.Windows.Forms.ImageLayout)
        Me.Panel3.BorderStyle = CType(Constants63.Decode(775117624), System.Windows.Forms.BorderStyle)
        Me.Panel3.Controls.Add(Me.btnActivar)
        Me.Panel3.Controls.Add(Me.btnDesactivar)
        Me.Panel3.Controls.Add(Me.btnSalir)
        Me.Panel3.Controls.Add(Me.btnAbrir)
        Me.Panel3.Controls.Add(Me.btnCerrar)
        Me.Panel3.Controls.Add(Me.btnTerminar)
        Me.Panel3.Location = New System.Drawing.Point(Constants66.Decode(1967761747), Constants06.Decode(-890897427))
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(Constants37.Decode(-1015850183), Constants19.Decode(-1530033580))
        Me.Panel3.TabIndex = Constants91.Decode(-774704043)
        '
        'btnActivar
        '
        Me.btnActivar.BackColor = System.Drawing.Color.Transparent
        Me.btnActivar.FlatStyle = CType(Constants96.Decode(536728309), System.Windows.Forms.FlatStyle)
        Me.btnActivar.Image = My.Resources.Resources.liberar2
        Me.btnActivar.ImageAlign = CType(Constants40.Decode(-176427736), System.Drawing.ContentAlignment)
        Me.btnActivar.Location = New System.Drawing.Point(Constants87.Decode(-1767658423), Constants21.Decode(658301758))
        Me.btnActivar.Name = "btnActivar"
        Me.btnActivar.Size = New System.Drawing.Size(Constants56.Decode(556215356), Constants65.Decode(677336996))
        Me.btnActivar.TabIndex = Constants85.Decode(-467027504)
        Me.btnActivar.Text = "Activar"
        Me.btnActivar.TextAlign = CType(Constants63.Decode(775117113), System.Drawing.ContentAlignment)
        Me.btnActivar.UseVisualStyleBackColor = Constants18.Decode(13660314) <> 0
        '
        'btnDesactivar
        '
        Me.btnDesactivar.BackColor = System.Drawing.Color.Transparent
        Me.btnDesactivar.FlatStyle = CType(Constants98.Decode(-121535599), System.Windows.Forms.FlatStyle)
        Me.btnDesactivar.Image = My.Resources.Resources.cerrar
        Me.btnDesactivar.ImageAlign = CType(Constants66.Decode(1967761747), System.Drawing.ContentAlignment)
        Me.btnDesactivar.Location = New System.Drawing.Point(Constants04.Decode(-1359512874), Constants27.Decode(-1650827510))
        Me.btnDesactivar.Name = "btnDesactivar"
        Me.btnDesactivar.Size = New System.Drawing.Size(Constants43.Decode(-727166127), Constants58.Decode(-662823804))
        Me.btnDesactivar.TabIndex = Constants93.Decode(-1491481928)
        Me.btnDesactivar.Text = "Desactivar"
        Me.btnDesactivar.TextAlign = CType(Constants85.Decode(-467026987), System.Drawing.ContentAlignment)
        Me.btnDesactivar.UseVisualStyleBackColor = Constants47.Decode(1008511638) <> 0
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.Transparent
        Me.btnSalir.FlatStyle = CType(Constants03.Decode(912553193), System.Windows.Forms.FlatStyle)
        Me.btnSalir.Image = My.Resources.Resources.salir
        Me.btnSalir.ImageAlign = CType(Constants73.Decode(-266542218), System.Drawing.ContentAlignment)
        Me.btnSalir.Location = New System.Drawing.Point(Constants43.Decode(-727166786), Constants78.Decode(-773507876))
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(Constants85.Decode(-467027938), Constants70.Decode(1225170406))
        Me.btnSalir.TabIndex = Constants50.Decode(-1141490354)
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = CType(Constants01.Decode(1722612343), System.Drawing.ContentAlignment)
        Me.btnSalir.UseVisualStyleBackColor = Constants27.Decode(-1650827509) <> 0
        '
        'btnAbrir
        '
        Me.btnAbrir.BackColor = System.Drawing.Color.Transparent
        Me.btnAbrir.FlatStyle = CType(Constants73.Decode(-266542219), System.Windows.Forms.FlatStyle)
        Me.btnAbrir.Image = My.Resources.Resources.liberar2
        Me.btnAbrir.ImageAlign = CType(Constants10.Decode(2058735783), System.Drawing.ContentAlignment)
        Me.btnAbrir.Location = New System.Drawing.Point(Constants100.Decode(1750319382), Constants50.Decode(-1141490320))
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Size = New System.Drawing.Size(Constants60.Decode(1379053796), Constants97.Decode(765856746))
        Me.btnAbrir.TabIndex = Constants42.Decode(-415996015)
        Me.btnAbrir.Text = "Abrir"
        Me.btnAbrir.TextAlign = CType(Constants53.Decode(-193032565), System.Drawing.ContentAlignment)
        Me.btnAbrir.UseVisualStyleBackColor = Constants55.Decode(728661795) <> 0
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.Transparent
        Me.btnCerrar.FlatStyle = CType(Constants18.Decode(13660315), System.Windows.Forms.FlatStyle)
        Me.btnCerrar.Image = My.Resources.Resources.cerrar
        Me.btnCerrar.ImageAlign = CType(Constants99.Decode(2139484862), System.Drawing.ContentAlignment)
        Me.btnCerrar.Location = New System.Drawing.Point(Constants67.Decode(989559429), Constants84.Decode(-655807756))
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(Constants30.Decode(-663923333), Constants41.Decode(-508456540))
        Me.btnCerrar.TabIndex = Constants61.Decode(-1627185778)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.TextAlign = CType(Constants40.Decode(-176427242), System.Drawing.ContentAlignment)
        Me.btnCerrar.UseVisualStyleBackColor = Constants09.Decode(1041980275) <> 0
        '
        'btnTerminar
        '
        Me.btnTerminar.BackColor = System.Drawing.Color.Transparent
        Me.btnTerminar.FlatStyle = CType(Constants02.Decode(-165766672), System.Windows.Forms.FlatStyle)
        Me.btnTerminar.Image = My.Resources.Resources.cerrar
        Me.btnTerminar.ImageAlign = CType(Constants61.Decode(-1627185777), System.Drawing.ContentAlignment)
        Me.btnTerminar.Location = New System.Drawing.Point(Constants50.Decode(-1141490320), Constants60.Decode(1379054385))
        Me.btnTerminar.Name = "btnTerminar"
        Me.btnTerminar.Size = New System.Drawing.Size(Constants04.Decode(-1359512798), Constants56.Decode(556215359))
        Me.btnTerminar.TabIndex = Constants47.Decode(1008511638)
        Me.btnTerminar.Text = "Terminar"
        Me.btnTerminar.TextAlign = CType(Constants21.Decode(658302265), System.Drawing.ContentAlignment)
        Me.btnTerminar.UseVisualStyleBackColor = Constants21.Decode(658301753) <> 0
        '
        'frmCos09
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = CType(Constants41.Decode(-508456450), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(Constants64.Decode(-2118916024), Constants64.Decode(-2118916079))
        Me.Controls.Add(Me.pnlAbrir)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlProceso)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.grbproceso)
        Me.Controls.Add(Me.pnlMenu)
        Me.MaximizeBox = Constants05.Decode(-1682431639) <> 0
        Me.MinimizeBox = Constants42.Decode(-415996009) <> 0
        Me.Name = "frmCos09"
        Me.StartPosition = CType(Constants11.Decode(881754048), System.Windows.Forms.FormStartPosition)
        Me.Text = "Form2"
        Me.pnlMsg.ResumeLayout(Constants81.Decode(1768944480) <> 0)
        Me.pnlMsg.PerformLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(Constants18.Decode(13660314) <> 0)
        Me.pnlMenu.PerformLayout()
        Me.tsMenu.ResumeLayout(Constants89.Decode(1992141293) <> 0)
        Me.tsMenu.PerformLayout()
        Me.grbproceso.ResumeLayout(Constants76.Decode(-2137020074) <> 0)
        Me.grb03.ResumeLayout(Constants47.Decode(1008511638) <> 0)
        Me.Panel32.ResumeLayout(Constants99.Decode(2139484860) <> 0)
        Me.grb02.ResumeLayout(Constants51.Decode(-2086212475) <> 0)
        Me.grb02.PerformLayout()
        Me.Panel31.ResumeLayout(Constants45.Decode(1470719726) <> 0)
        Me.grb01.ResumeLayout(Constants82.Decode(-1842954714) <> 0)
        Me.grb01.PerformLayout()
        Me.Panel30.ResumeLayout(Constants03.Decode(912553194) <> 0)
        Me.pnlProceso.ResumeLayout(Constants67.Decode(989559385) <> 0)
        Me.pnlProceso.PerformLayout()
        Me.Panel47.ResumeLayout(Constants05.Decode(-1682431639) <> 0)
        Me.Panel47.PerformLayout()
        Me.GroupBox4.ResumeLayout(Constants90.Decode(-1770518836) <> 0)
        Me.GroupBox4.PerformLayout()
        Me.pnlAbrir.ResumeLayout(Constants49.Decode(1200557369) <> 0)
        Me.GroupBox1.ResumeLayout(Constants90.Decode(-1770518836) <> 0)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(Constants11.Decode(881754051) <> 0)
        Me.Panel1.ResumeLayout(Constants87.Decode(-1767657658) <> 0)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(Constants95.Decode(981906626) <> 0)
        Me.ResumeLayout(Constants41.Decode(-508456451) <> 0)
        Me.PerformLayout()

    End Sub

End Class
