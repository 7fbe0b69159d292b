Partial Class FrmUti02
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tstAnalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.pnlBuscaProd = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgbTablas = New System.Windows.Forms.ProgressBar()
        Me.pgbProceso = New System.Windows.Forms.ProgressBar()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdF3P = New System.Windows.Forms.Button()
        Me.txtCodigoP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlConfig = New System.Windows.Forms.Panel()
        Me.chk30 = New System.Windows.Forms.CheckBox()
        Me.chk29 = New System.Windows.Forms.CheckBox()
        Me.chk28 = New System.Windows.Forms.CheckBox()
        Me.chk27 = New System.Windows.Forms.CheckBox()
        Me.chk26 = New System.Windows.Forms.CheckBox()
        Me.chk25 = New System.Windows.Forms.CheckBox()
        Me.chk24 = New System.Windows.Forms.CheckBox()
        Me.chk23 = New System.Windows.Forms.CheckBox()
        Me.chk22 = New System.Windows.Forms.CheckBox()
        Me.chk21 = New System.Windows.Forms.CheckBox()
        Me.chk20 = New System.Windows.Forms.CheckBox()
        Me.chk19 = New System.Windows.Forms.CheckBox()
        Me.chk18 = New System.Windows.Forms.CheckBox()
        Me.chk17 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chk05 = New System.Windows.Forms.CheckBox()
        Me.chk04 = New System.Windows.Forms.CheckBox()
        Me.chk03 = New System.Windows.Forms.CheckBox()
        Me.chk02 = New System.Windows.Forms.CheckBox()
        Me.chk16 = New System.Windows.Forms.CheckBox()
        Me.chk15 = New System.Windows.Forms.CheckBox()
        Me.chk14 = New System.Windows.Forms.CheckBox()
        Me.chk13 = New System.Windows.Forms.CheckBox()
        Me.chk12 = New System.Windows.Forms.CheckBox()
        Me.chk11 = New System.Windows.Forms.CheckBox()
        Me.chk10 = New System.Windows.Forms.CheckBox()
        Me.chk09 = New System.Windows.Forms.CheckBox()
        Me.chk08 = New System.Windows.Forms.CheckBox()
        Me.chk07 = New System.Windows.Forms.CheckBox()
        Me.chk06 = New System.Windows.Forms.CheckBox()
        Me.chk01 = New System.Windows.Forms.CheckBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarObserv = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarObserv = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBuscaProd.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlConfig.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.ToolStrip1)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(800, 50)
        Me.pnlMenu.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstAnalizar, Me.ToolStripButton1, Me.tstSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(797, 43)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tstAnalizar
        '
        Me.tstAnalizar.Image = My.Resources.Resources.agregar
        Me.tstAnalizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstAnalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAnalizar.Name = "tstAnalizar"
        Me.tstAnalizar.Size = New System.Drawing.Size(92, 40)
        Me.tstAnalizar.Text = "Importar"
        Me.tstAnalizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstAnalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.tstAnalizar.ToolTipText = "Importar"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.configuracion
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(102, 40)
        Me.ToolStripButton1.Text = "Configurar"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolStripButton1.ToolTipText = "Importar"
        '
        'tstSalir
        '
        Me.tstSalir.BackColor = System.Drawing.Color.Transparent
        Me.tstSalir.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(83, 40)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'pnlMsg
        '
        Me.pnlMsg.AutoSize = True
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.lblinfo)
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(-1, 50)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(802, 28)
        Me.pnlMsg.TabIndex = 3
        '
        'lblinfo
        '
        Me.lblinfo.AutoSize = True
        Me.lblinfo.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo.Location = New System.Drawing.Point(45, 5)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(5, 13)
        Me.lblinfo.TabIndex = 3
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.information_white
        Me.picMensajes.Location = New System.Drawing.Point(11, 3)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(25, 20)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMensajes.TabIndex = 5
        Me.picMensajes.TabStop = False
        Me.picMensajes.Visible = False
        '
        'pnlBuscaProd
        '
        Me.pnlBuscaProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlBuscaProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBuscaProd.Controls.Add(Me.Panel3)
        Me.pnlBuscaProd.Controls.Add(Me.txtRuta)
        Me.pnlBuscaProd.Controls.Add(Me.Panel1)
        Me.pnlBuscaProd.Controls.Add(Me.Panel5)
        Me.pnlBuscaProd.Controls.Add(Me.Label3)
        Me.pnlBuscaProd.Controls.Add(Me.cmdF3P)
        Me.pnlBuscaProd.Controls.Add(Me.txtCodigoP)
        Me.pnlBuscaProd.Controls.Add(Me.Label21)
        Me.pnlBuscaProd.Location = New System.Drawing.Point(3, 82)
        Me.pnlBuscaProd.Name = "pnlBuscaProd"
        Me.pnlBuscaProd.Size = New System.Drawing.Size(800, 62)
        Me.pnlBuscaProd.TabIndex = 140
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.pgbTablas)
        Me.Panel3.Controls.Add(Me.pgbProceso)
        Me.Panel3.Location = New System.Drawing.Point(381, 487)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(40, 121)
        Me.Panel3.TabIndex = 169
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Goldenrod
        Me.Label1.Location = New System.Drawing.Point(-112, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 19)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Importando..."
        '
        'pgbTablas
        '
        Me.pgbTablas.Location = New System.Drawing.Point(257, 76)
        Me.pgbTablas.Name = "pgbTablas"
        Me.pgbTablas.Size = New System.Drawing.Size(257, 23)
        Me.pgbTablas.TabIndex = 14
        '
        'pgbProceso
        '
        Me.pgbProceso.Location = New System.Drawing.Point(150, 386)
        Me.pgbProceso.Name = "pgbProceso"
        Me.pgbProceso.Size = New System.Drawing.Size(494, 23)
        Me.pgbProceso.TabIndex = 15
        '
        'txtRuta
        '
        Me.txtRuta.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRuta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRuta.Enabled = False
        Me.txtRuta.Location = New System.Drawing.Point(543, 36)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(245, 21)
        Me.txtRuta.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(495, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(293, 1)
        Me.Panel1.TabIndex = 135
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(-164, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(458, 23)
        Me.Panel2.TabIndex = 81
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(324, 27)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(124, 39)
        Me.Panel5.TabIndex = 132
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(324, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Ruta"
        '
        'cmdF3P
        '
        Me.cmdF3P.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF3P.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdF3P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdF3P.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3P.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3P.Location = New System.Drawing.Point(447, 27)
        Me.cmdF3P.Name = "cmdF3P"
        Me.cmdF3P.Size = New System.Drawing.Size(32, 39)
        Me.cmdF3P.TabIndex = 3
        Me.cmdF3P.Text = "F3"
        Me.cmdF3P.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3P.UseVisualStyleBackColor = False
        '
        'txtCodigoP
        '
        Me.txtCodigoP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodigoP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodigoP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoP.Location = New System.Drawing.Point(40, 27)
        Me.txtCodigoP.Name = "txtCodigoP"
        Me.txtCodigoP.Size = New System.Drawing.Size(378, 21)
        Me.txtCodigoP.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(43, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Empresa"
        '
        'pnlConfig
        '
        Me.pnlConfig.AutoScroll = True
        Me.pnlConfig.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pnlConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConfig.Controls.Add(Me.chk30)
        Me.pnlConfig.Controls.Add(Me.chk29)
        Me.pnlConfig.Controls.Add(Me.chk28)
        Me.pnlConfig.Controls.Add(Me.chk27)
        Me.pnlConfig.Controls.Add(Me.chk26)
        Me.pnlConfig.Controls.Add(Me.chk25)
        Me.pnlConfig.Controls.Add(Me.chk24)
        Me.pnlConfig.Controls.Add(Me.chk23)
        Me.pnlConfig.Controls.Add(Me.chk22)
        Me.pnlConfig.Controls.Add(Me.chk21)
        Me.pnlConfig.Controls.Add(Me.chk20)
        Me.pnlConfig.Controls.Add(Me.chk19)
        Me.pnlConfig.Controls.Add(Me.chk18)
        Me.pnlConfig.Controls.Add(Me.chk17)
        Me.pnlConfig.Controls.Add(Me.Label8)
        Me.pnlConfig.Controls.Add(Me.Label7)
        Me.pnlConfig.Controls.Add(Me.Label6)
        Me.pnlConfig.Controls.Add(Me.Label5)
        Me.pnlConfig.Controls.Add(Me.Label4)
        Me.pnlConfig.Controls.Add(Me.chk05)
        Me.pnlConfig.Controls.Add(Me.chk04)
        Me.pnlConfig.Controls.Add(Me.chk03)
        Me.pnlConfig.Controls.Add(Me.chk02)
        Me.pnlConfig.Controls.Add(Me.chk16)
        Me.pnlConfig.Controls.Add(Me.chk15)
        Me.pnlConfig.Controls.Add(Me.chk14)
        Me.pnlConfig.Controls.Add(Me.chk13)
        Me.pnlConfig.Controls.Add(Me.chk12)
        Me.pnlConfig.Controls.Add(Me.chk11)
        Me.pnlConfig.Controls.Add(Me.chk10)
        Me.pnlConfig.Controls.Add(Me.chk09)
        Me.pnlConfig.Controls.Add(Me.chk08)
        Me.pnlConfig.Controls.Add(Me.chk07)
        Me.pnlConfig.Controls.Add(Me.chk06)
        Me.pnlConfig.Controls.Add(Me.chk01)
        Me.pnlConfig.Controls.Add(Me.ToolStrip5)
        Me.pnlConfig.Controls.Add(Me.Label2)
        Me.pnlConfig.Location = New System.Drawing.Point(381, 144)
        Me.pnlConfig.Name = "pnlConfig"
        Me.pnlConfig.Size = New System.Drawing.Size(457, 366)
        Me.pnlConfig.TabIndex = 168
        Me.pnlConfig.Visible = False
        '
        'chk30
        '
        Me.chk30.AutoSize = True
        Me.chk30.Checked = True
        Me.chk30.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk30.Location = New System.Drawing.Point(419, 176)
        Me.chk30.Name = "chk30"
        Me.chk30.Size = New System.Drawing.Size(89, 17)
        Me.chk30.TabIndex = 54
        Me.chk30.Text = "conceptos"
        Me.chk30.UseVisualStyleBackColor = True
        Me.chk30.Visible = False
        '
        'chk29
        '
        Me.chk29.AutoSize = True
        Me.chk29.Checked = True
        Me.chk29.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk29.Location = New System.Drawing.Point(253, 311)
        Me.chk29.Name = "chk29"
        Me.chk29.Size = New System.Drawing.Size(56, 17)
        Me.chk29.TabIndex = 51
        Me.chk29.Text = "config"
        Me.chk29.UseVisualStyleBackColor = True
        Me.chk29.Visible = False
        '
        'chk28
        '
        Me.chk28.AutoSize = True
        Me.chk28.Location = New System.Drawing.Point(147, 370)
        Me.chk28.Name = "chk28"
        Me.chk28.Size = New System.Drawing.Size(91, 17)
        Me.chk28.TabIndex = 50
        Me.chk28.Text = "Accesos Directos"
        Me.chk28.UseVisualStyleBackColor = True
        '
        'chk27
        '
        Me.chk27.AutoSize = True
        Me.chk27.Location = New System.Drawing.Point(370, 119)
        Me.chk27.Name = "chk27"
        Me.chk27.Size = New System.Drawing.Size(62, 17)
        Me.chk27.TabIndex = 48
        Me.chk27.Text = "Permisos"
        Me.chk27.UseVisualStyleBackColor = True
        '
        'chk26
        '
        Me.chk26.AutoSize = True
        Me.chk26.Location = New System.Drawing.Point(11, 119)
        Me.chk26.Name = "chk26"
        Me.chk26.Size = New System.Drawing.Size(62, 17)
        Me.chk26.TabIndex = 46
        Me.chk26.Text = "Usuarios"
        Me.chk26.UseVisualStyleBackColor = True
        '
        'chk25
        '
        Me.chk25.AutoSize = True
        Me.chk25.Location = New System.Drawing.Point(255, 306)
        Me.chk25.Name = "chk25"
        Me.chk25.Size = New System.Drawing.Size(130, 17)
        Me.chk25.TabIndex = 44
        Me.chk25.Text = "Calendario Destajo"
        Me.chk25.UseVisualStyleBackColor = True
        '
        'chk24
        '
        Me.chk24.AutoSize = True
        Me.chk24.Location = New System.Drawing.Point(158, 339)
        Me.chk24.Name = "chk24"
        Me.chk24.Size = New System.Drawing.Size(180, 17)
        Me.chk24.TabIndex = 42
        Me.chk24.Text = "Configuración de Etiqueta"
        Me.chk24.UseVisualStyleBackColor = True
        '
        'chk23
        '
        Me.chk23.AutoSize = True
        Me.chk23.Location = New System.Drawing.Point(255, 278)
        Me.chk23.Name = "chk23"
        Me.chk23.Size = New System.Drawing.Size(180, 17)
        Me.chk23.TabIndex = 41
        Me.chk23.Text = "Gastos Extras de Producción"
        Me.chk23.UseVisualStyleBackColor = True
        '
        'chk22
        '
        Me.chk22.AutoSize = True
        Me.chk22.Location = New System.Drawing.Point(35, 311)
        Me.chk22.Name = "chk22"
        Me.chk22.Size = New System.Drawing.Size(73, 17)
        Me.chk22.TabIndex = 39
        Me.chk22.Text = "Fórmulas"
        Me.chk22.UseVisualStyleBackColor = True
        '
        'chk21
        '
        Me.chk21.AutoSize = True
        Me.chk21.Location = New System.Drawing.Point(340, 278)
        Me.chk21.Name = "chk21"
        Me.chk21.Size = New System.Drawing.Size(92, 17)
        Me.chk21.TabIndex = 37
        Me.chk21.Text = "Factor de Distribución de Gastos"
        Me.chk21.UseVisualStyleBackColor = True
        '
        'chk20
        '
        Me.chk20.AutoSize = True
        Me.chk20.Location = New System.Drawing.Point(179, 78)
        Me.chk20.Name = "chk20"
        Me.chk20.Size = New System.Drawing.Size(124, 17)
        Me.chk20.TabIndex = 36
        Me.chk20.Text = "Departamentos"
        Me.chk20.UseVisualStyleBackColor = True
        '
        'chk19
        '
        Me.chk19.AutoSize = True
        Me.chk19.Location = New System.Drawing.Point(13, 80)
        Me.chk19.Name = "chk19"
        Me.chk19.Size = New System.Drawing.Size(149, 17)
        Me.chk19.TabIndex = 34
        Me.chk19.Text = "Conceptos Improductivos"
        Me.chk19.UseVisualStyleBackColor = True
        '
        'chk18
        '
        Me.chk18.AutoSize = True
        Me.chk18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk18.Location = New System.Drawing.Point(296, 344)
        Me.chk18.Name = "chk18"
        Me.chk18.Size = New System.Drawing.Size(103, 17)
        Me.chk18.TabIndex = 17
        Me.chk18.Text = "Subproductos"
        Me.chk18.UseVisualStyleBackColor = True
        '
        'chk17
        '
        Me.chk17.AutoSize = True
        Me.chk17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk17.Location = New System.Drawing.Point(19, 341)
        Me.chk17.Name = "chk17"
        Me.chk17.Size = New System.Drawing.Size(114, 17)
        Me.chk17.TabIndex = 15
        Me.chk17.Text = "Sustitución Múltiple"
        Me.chk17.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(369, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 28)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "*"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(110, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 28)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "*"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(7, 310)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 28)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "*"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(292, 273)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 28)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "*"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(0, 340)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 28)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "*"
        '
        'chk05
        '
        Me.chk05.AutoSize = True
        Me.chk05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk05.Location = New System.Drawing.Point(21, 59)
        Me.chk05.Name = "chk05"
        Me.chk05.Size = New System.Drawing.Size(62, 17)
        Me.chk05.TabIndex = 12
        Me.chk05.Text = "Grupos"
        Me.chk05.UseVisualStyleBackColor = True
        '
        'chk04
        '
        Me.chk04.AutoSize = True
        Me.chk04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk04.Location = New System.Drawing.Point(179, 180)
        Me.chk04.Name = "chk04"
        Me.chk04.Size = New System.Drawing.Size(116, 17)
        Me.chk04.TabIndex = 18
        Me.chk04.Text = "Jornada Productiva"
        Me.chk04.UseVisualStyleBackColor = True
        '
        'chk03
        '
        Me.chk03.AutoSize = True
        Me.chk03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk03.Location = New System.Drawing.Point(4, 176)
        Me.chk03.Name = "chk03"
        Me.chk03.Size = New System.Drawing.Size(131, 17)
        Me.chk03.TabIndex = 28
        Me.chk03.Text = "Centros de Trabajo"
        Me.chk03.UseVisualStyleBackColor = True
        '
        'chk02
        '
        Me.chk02.AutoSize = True
        Me.chk02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk02.Location = New System.Drawing.Point(203, 16)
        Me.chk02.Name = "chk02"
        Me.chk02.Size = New System.Drawing.Size(88, 17)
        Me.chk02.TabIndex = 2
        Me.chk02.Text = "Operaciones"
        Me.chk02.UseVisualStyleBackColor = True
        '
        'chk16
        '
        Me.chk16.AutoSize = True
        Me.chk16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk16.Location = New System.Drawing.Point(147, 214)
        Me.chk16.Name = "chk16"
        Me.chk16.Size = New System.Drawing.Size(249, 17)
        Me.chk16.TabIndex = 13
        Me.chk16.Text = "Asignación de Ciclos de Producción"
        Me.chk16.UseVisualStyleBackColor = True
        '
        'chk15
        '
        Me.chk15.AutoSize = True
        Me.chk15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk15.Location = New System.Drawing.Point(16, 407)
        Me.chk15.Name = "chk15"
        Me.chk15.Size = New System.Drawing.Size(127, 17)
        Me.chk15.TabIndex = 28
        Me.chk15.Text = "Costo Estándar"
        Me.chk15.UseVisualStyleBackColor = True
        '
        'chk14
        '
        Me.chk14.AutoSize = True
        Me.chk14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk14.Location = New System.Drawing.Point(57, 243)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(171, 17)
        Me.chk14.TabIndex = 6
        Me.chk14.Text = "Estructura de Producto"
        Me.chk14.UseVisualStyleBackColor = True
        '
        'chk13
        '
        Me.chk13.AutoSize = True
        Me.chk13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk13.Location = New System.Drawing.Point(210, 50)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(135, 17)
        Me.chk13.TabIndex = 3
        Me.chk13.Text = "Unidades de Embarque"
        Me.chk13.UseVisualStyleBackColor = True
        '
        'chk12
        '
        Me.chk12.AutoSize = True
        Me.chk12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk12.Location = New System.Drawing.Point(147, 146)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(100, 17)
        Me.chk12.TabIndex = 20
        Me.chk12.Text = "Lista de Precios"
        Me.chk12.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk11.Location = New System.Drawing.Point(177, 111)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(124, 17)
        Me.chk11.TabIndex = 10
        Me.chk11.Text = "Días no Laborales"
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk10.Location = New System.Drawing.Point(8, 276)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(179, 17)
        Me.chk10.TabIndex = 21
        Me.chk10.Text = "Asignación de Actividades"
        Me.chk10.UseVisualStyleBackColor = True
        '
        'chk09
        '
        Me.chk09.AutoSize = True
        Me.chk09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk09.Location = New System.Drawing.Point(4, 310)
        Me.chk09.Name = "chk09"
        Me.chk09.Size = New System.Drawing.Size(94, 17)
        Me.chk09.TabIndex = 49
        Me.chk09.Text = "Actividades"
        Me.chk09.UseVisualStyleBackColor = True
        '
        'chk08
        '
        Me.chk08.AutoSize = True
        Me.chk08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk08.Location = New System.Drawing.Point(158, 210)
        Me.chk08.Name = "chk08"
        Me.chk08.Size = New System.Drawing.Size(77, 17)
        Me.chk08.TabIndex = 22
        Me.chk08.Text = "Operarios"
        Me.chk08.UseVisualStyleBackColor = True
        '
        'chk07
        '
        Me.chk07.AutoSize = True
        Me.chk07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk07.Location = New System.Drawing.Point(146, 245)
        Me.chk07.Name = "chk07"
        Me.chk07.Size = New System.Drawing.Size(132, 17)
        Me.chk07.TabIndex = 38
        Me.chk07.Text = "Factor de Conversión"
        Me.chk07.UseVisualStyleBackColor = True
        '
        'chk06
        '
        Me.chk06.AutoSize = True
        Me.chk06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk06.Location = New System.Drawing.Point(147, 277)
        Me.chk06.Name = "chk06"
        Me.chk06.Size = New System.Drawing.Size(165, 17)
        Me.chk06.TabIndex = 40
        Me.chk06.Text = "Materia Prima Sustituta"
        Me.chk06.UseVisualStyleBackColor = True
        '
        'chk01
        '
        Me.chk01.AutoSize = True
        Me.chk01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk01.Location = New System.Drawing.Point(314, 301)
        Me.chk01.Name = "chk01"
        Me.chk01.Size = New System.Drawing.Size(77, 17)
        Me.chk01.TabIndex = 50
        Me.chk01.Text = "Proceso"
        Me.chk01.UseVisualStyleBackColor = True
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip5.BackgroundImage = My.Resources.Resources.BarraM
        Me.ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarObserv, Me.tsbCancelarObserv})
        Me.ToolStrip5.Location = New System.Drawing.Point(1, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip5.Size = New System.Drawing.Size(453, 49)
        Me.ToolStrip5.TabIndex = 433
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'tsbAceptarObserv
        '
        Me.tsbAceptarObserv.Image = My.Resources.Resources.si
        Me.tsbAceptarObserv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarObserv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarObserv.Name = "tsbAceptarObserv"
        Me.tsbAceptarObserv.Size = New System.Drawing.Size(80, 46)
        Me.tsbAceptarObserv.Text = "Aceptar"
        Me.tsbAceptarObserv.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbCancelarObserv
        '
        Me.tsbCancelarObserv.Image = My.Resources.Resources.cross
        Me.tsbCancelarObserv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarObserv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarObserv.Name = "tsbCancelarObserv"
        Me.tsbCancelarObserv.Size = New System.Drawing.Size(89, 46)
        Me.tsbCancelarObserv.Text = "Cancelar"
        Me.tsbCancelarObserv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbCancelarObserv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(80, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "* Son necesarios los catálogos de clientes y productos"
        '
        'FrmUti02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 484)
        Me.Controls.Add(Me.pnlConfig)
        Me.Controls.Add(Me.pnlBuscaProd)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmUti02"
        Me.Text = "FrmUti02"
        Me.pnlMenu.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBuscaProd.ResumeLayout(False)
        Me.pnlBuscaProd.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlConfig.ResumeLayout(False)
        Me.pnlConfig.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
