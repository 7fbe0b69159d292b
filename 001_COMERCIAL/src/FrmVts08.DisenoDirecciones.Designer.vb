Partial Class FrmVts08
    Inherits System.Windows.Forms.Form


    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVts08))
        Me.ToolStripButton10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.Image = My.Resources.Resources.si
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(82, 21)
        Me.ToolStripButton5.Text = "Aceptar"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.cross
        Me.ToolStripButton6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(88, 21)
        Me.ToolStripButton6.Text = "Cancelar"
        Me.ToolStripButton6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 24)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(93, 21)
        Me.ToolStripButton7.Text = "  Salir "
        Me.ToolStripButton7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton7.Visible = False
        '
        'grbdirEnv
        '
        Me.grbdirEnv.Controls.Add(Me.Button3)
        Me.grbdirEnv.Controls.Add(Me.Label64)
        Me.grbdirEnv.Controls.Add(Me.Panel40)
        Me.grbdirEnv.Controls.Add(Me.txtPag)
        Me.grbdirEnv.Controls.Add(Me.Label63)
        Me.grbdirEnv.Controls.Add(Me.Panel39)
        Me.grbdirEnv.Controls.Add(Me.txtCorreo)
        Me.grbdirEnv.Controls.Add(Me.Label62)
        Me.grbdirEnv.Controls.Add(Me.Panel38)
        Me.grbdirEnv.Controls.Add(Me.txtTel4)
        Me.grbdirEnv.Controls.Add(Me.Label61)
        Me.grbdirEnv.Controls.Add(Me.Panel37)
        Me.grbdirEnv.Controls.Add(Me.txtTel3)
        Me.grbdirEnv.Controls.Add(Me.Label20)
        Me.grbdirEnv.Controls.Add(Me.Panel22)
        Me.grbdirEnv.Controls.Add(Me.txtTel2)
        Me.grbdirEnv.Controls.Add(Me.Label57)
        Me.grbdirEnv.Controls.Add(Me.Label56)
        Me.grbdirEnv.Controls.Add(Me.Label55)
        Me.grbdirEnv.Controls.Add(Me.Label54)
        Me.grbdirEnv.Controls.Add(Me.Label53)
        Me.grbdirEnv.Controls.Add(Me.Label52)
        Me.grbdirEnv.Controls.Add(Me.Label51)
        Me.grbdirEnv.Controls.Add(Me.Label50)
        Me.grbdirEnv.Controls.Add(Me.Label49)
        Me.grbdirEnv.Controls.Add(Me.Panel32)
        Me.grbdirEnv.Controls.Add(Me.txtTel1)
        Me.grbdirEnv.Controls.Add(Me.Panel33)
        Me.grbdirEnv.Controls.Add(Me.txtpais)
        Me.grbdirEnv.Controls.Add(Me.Panel31)
        Me.grbdirEnv.Controls.Add(Me.txtCiudad)
        Me.grbdirEnv.Controls.Add(Me.Panel30)
        Me.grbdirEnv.Controls.Add(Me.txtedo)
        Me.grbdirEnv.Controls.Add(Me.Panel29)
        Me.grbdirEnv.Controls.Add(Me.txtMunip)
        Me.grbdirEnv.Controls.Add(Me.Panel27)
        Me.grbdirEnv.Controls.Add(Me.Panel26)
        Me.grbdirEnv.Controls.Add(Me.txtCp)
        Me.grbdirEnv.Controls.Add(Me.txtNumInt)
        Me.grbdirEnv.Controls.Add(Me.Panel28)
        Me.grbdirEnv.Controls.Add(Me.txtColonia)
        Me.grbdirEnv.Controls.Add(Me.Panel25)
        Me.grbdirEnv.Controls.Add(Me.txtNumExt)
        Me.grbdirEnv.Controls.Add(Me.Panel24)
        Me.grbdirEnv.Controls.Add(Me.txtCalle)
        Me.grbdirEnv.Controls.Add(Me.Label48)
        Me.grbdirEnv.Location = New System.Drawing.Point(3, 281)
        Me.grbdirEnv.Name = "grbdirEnv"
        Me.grbdirEnv.Size = New System.Drawing.Size(757, 177)
        Me.grbdirEnv.TabIndex = 2
        Me.grbdirEnv.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button3.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(16, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(1287, 22)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "F3"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label64.Location = New System.Drawing.Point(563, 154)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(111, 13)
        Me.Label64.TabIndex = 61
        Me.Label64.Text = "Página de Internet"
        '
        'Panel40
        '
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Location = New System.Drawing.Point(692, 148)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(226, 1)
        Me.Panel40.TabIndex = 60
        '
        'txtPag
        '
        Me.txtPag.BackColor = System.Drawing.SystemColors.Control
        Me.txtPag.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPag.Location = New System.Drawing.Point(695, 151)
        Me.txtPag.Name = "txtPag"
        Me.txtPag.Size = New System.Drawing.Size(220, 13)
        Me.txtPag.TabIndex = 59
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label63.Location = New System.Drawing.Point(184, 155)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(102, 13)
        Me.Label63.TabIndex = 58
        Me.Label63.Text = "Correo Eléctronico"
        '
        'Panel39
        '
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Location = New System.Drawing.Point(289, 149)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(258, 25)
        Me.Panel39.TabIndex = 57
        '
        'txtCorreo
        '
        Me.txtCorreo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCorreo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCorreo.Location = New System.Drawing.Point(291, 152)
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Size = New System.Drawing.Size(252, 13)
        Me.txtCorreo.TabIndex = 56
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label62.Location = New System.Drawing.Point(563, 136)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(94, 13)
        Me.Label62.TabIndex = 54
        Me.Label62.Text = "Teléfono Núm 4"
        '
        'Panel38
        '
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Location = New System.Drawing.Point(692, 130)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(226, 1)
        Me.Panel38.TabIndex = 53
        '
        'txtTel4
        '
        Me.txtTel4.BackColor = System.Drawing.SystemColors.Control
        Me.txtTel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTel4.Location = New System.Drawing.Point(694, 133)
        Me.txtTel4.Name = "txtTel4"
        Me.txtTel4.Size = New System.Drawing.Size(220, 13)
        Me.txtTel4.TabIndex = 52
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label61.Location = New System.Drawing.Point(183, 136)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(94, 13)
        Me.Label61.TabIndex = 50
        Me.Label61.Text = "Teléfono Núm 3"
        '
        'Panel37
        '
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Location = New System.Drawing.Point(294, 130)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(247, 25)
        Me.Panel37.TabIndex = 49
        '
        'txtTel3
        '
        Me.txtTel3.BackColor = System.Drawing.SystemColors.Control
        Me.txtTel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTel3.Location = New System.Drawing.Point(296, 133)
        Me.txtTel3.Name = "txtTel3"
        Me.txtTel3.Size = New System.Drawing.Size(241, 13)
        Me.txtTel3.TabIndex = 48
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label20.Location = New System.Drawing.Point(11, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 13)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "Teléfono Núm 2"
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Location = New System.Drawing.Point(123, 111)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(194, 25)
        Me.Panel22.TabIndex = 45
        '
        'txtTel2
        '
        Me.txtTel2.BackColor = System.Drawing.SystemColors.Control
        Me.txtTel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTel2.Location = New System.Drawing.Point(125, 114)
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.Size = New System.Drawing.Size(188, 13)
        Me.txtTel2.TabIndex = 44
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label57.Location = New System.Drawing.Point(8, 97)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(94, 13)
        Me.Label57.TabIndex = 40
        Me.Label57.Text = "Teléfono Núm 1"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label56.Location = New System.Drawing.Point(866, 20)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(30, 13)
        Me.Label56.TabIndex = 35
        Me.Label56.Text = "País"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label55.Location = New System.Drawing.Point(857, 62)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(39, 13)
        Me.Label55.TabIndex = 33
        Me.Label55.Text = "Ciudad"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label54.Location = New System.Drawing.Point(545, 21)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 13)
        Me.Label54.TabIndex = 31
        Me.Label54.Text = "Estado"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label53.Location = New System.Drawing.Point(616, 62)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 13)
        Me.Label53.TabIndex = 29
        Me.Label53.Text = "Municipio"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Location = New System.Drawing.Point(811, 104)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(19, 13)
        Me.Label52.TabIndex = 26
        Me.Label52.Text = "CP"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label51.Location = New System.Drawing.Point(477, 105)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(47, 13)
        Me.Label51.TabIndex = 24
        Me.Label51.Text = "Colonia"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label50.Location = New System.Drawing.Point(574, 146)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(43, 13)
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "Núm int"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label49.Location = New System.Drawing.Point(288, 146)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(45, 13)
        Me.Label49.TabIndex = 20
        Me.Label49.Text = "Núm ext"
        '
        'Panel32
        '
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Location = New System.Drawing.Point(510, 140)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(52, 1)
        Me.Panel32.TabIndex = 16
        '
        'txtTel1
        '
        Me.txtTel1.BackColor = System.Drawing.SystemColors.Control
        Me.txtTel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTel1.Location = New System.Drawing.Point(512, 142)
        Me.txtTel1.Name = "txtTel1"
        Me.txtTel1.Size = New System.Drawing.Size(48, 13)
        Me.txtTel1.TabIndex = 14
        '
        'Panel33
        '
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Location = New System.Drawing.Point(660, 97)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(61, 24)
        Me.Panel33.TabIndex = 20
        '
        'txtpais
        '
        Me.txtpais.BackColor = System.Drawing.SystemColors.Control
        Me.txtpais.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpais.Location = New System.Drawing.Point(662, 100)
        Me.txtpais.Name = "txtpais"
        Me.txtpais.Size = New System.Drawing.Size(55, 13)
        Me.txtpais.TabIndex = 18
        '
        'Panel31
        '
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Location = New System.Drawing.Point(609, 38)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(241, 24)
        Me.Panel31.TabIndex = 16
        '
        'txtCiudad
        '
        Me.txtCiudad.BackColor = System.Drawing.SystemColors.Control
        Me.txtCiudad.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCiudad.Location = New System.Drawing.Point(611, 41)
        Me.txtCiudad.Name = "txtCiudad"
        Me.txtCiudad.Size = New System.Drawing.Size(235, 13)
        Me.txtCiudad.TabIndex = 14
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Location = New System.Drawing.Point(435, 15)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(108, 24)
        Me.Panel30.TabIndex = 12
        '
        'txtedo
        '
        Me.txtedo.BackColor = System.Drawing.SystemColors.Control
        Me.txtedo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtedo.Location = New System.Drawing.Point(437, 18)
        Me.txtedo.Name = "txtedo"
        Me.txtedo.Size = New System.Drawing.Size(104, 13)
        Me.txtedo.TabIndex = 10
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Location = New System.Drawing.Point(689, 56)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(145, 1)
        Me.Panel29.TabIndex = 8
        '
        'txtMunip
        '
        Me.txtMunip.BackColor = System.Drawing.SystemColors.Control
        Me.txtMunip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMunip.Location = New System.Drawing.Point(691, 59)
        Me.txtMunip.Name = "txtMunip"
        Me.txtMunip.Size = New System.Drawing.Size(141, 13)
        Me.txtMunip.TabIndex = 6
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Location = New System.Drawing.Point(465, 139)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(103, 1)
        Me.Panel27.TabIndex = 4
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Location = New System.Drawing.Point(294, 97)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(195, 1)
        Me.Panel26.TabIndex = 2
        '
        'txtCp
        '
        Me.txtCp.BackColor = System.Drawing.SystemColors.Control
        Me.txtCp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCp.Location = New System.Drawing.Point(829, 107)
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(65, 13)
        Me.txtCp.TabIndex = 76
        '
        'txtNumInt
        '
        Me.txtNumInt.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumInt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumInt.Location = New System.Drawing.Point(610, 142)
        Me.txtNumInt.Name = "txtNumInt"
        Me.txtNumInt.Size = New System.Drawing.Size(74, 22)
        Me.txtNumInt.TabIndex = 77
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Location = New System.Drawing.Point(87, 13)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(87, 81)
        Me.Panel28.TabIndex = 78
        '
        'txtColonia
        '
        Me.txtColonia.BackColor = System.Drawing.SystemColors.Control
        Me.txtColonia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtColonia.Location = New System.Drawing.Point(89, 15)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(83, 14)
        Me.txtColonia.TabIndex = 79
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Location = New System.Drawing.Point(68, 97)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(180, 1)
        Me.Panel25.TabIndex = 80
        '
        'txtNumExt
        '
        Me.txtNumExt.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumExt.Location = New System.Drawing.Point(292, 139)
        Me.txtNumExt.Name = "txtNumExt"
        Me.txtNumExt.Size = New System.Drawing.Size(171, 22)
        Me.txtNumExt.TabIndex = 81
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Location = New System.Drawing.Point(10, 14)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(72, 1)
        Me.Panel24.TabIndex = 82
        '
        'txtCalle
        '
        Me.txtCalle.BackColor = System.Drawing.SystemColors.Control
        Me.txtCalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalle.Location = New System.Drawing.Point(66, 17)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(509, 14)
        Me.txtCalle.TabIndex = 83
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label48.Location = New System.Drawing.Point(12, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(34, 13)
        Me.Label48.TabIndex = 84
        Me.Label48.Text = "Calle"
        '
        'pnlArchivos
        '
        Me.pnlArchivos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlArchivos.Controls.Add(Me.Label67)
        Me.pnlArchivos.Controls.Add(Me.Button5)
        Me.pnlArchivos.Controls.Add(Me.lswDoctos)
        Me.pnlArchivos.Location = New System.Drawing.Point(183, 312)
        Me.pnlArchivos.Name = "pnlArchivos"
        Me.pnlArchivos.Size = New System.Drawing.Size(1286, 121)
        Me.pnlArchivos.TabIndex = 14
        Me.pnlArchivos.Visible = False
        '
        'Label67
        '
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label67.Location = New System.Drawing.Point(4, 2)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(1288, 15)
        Me.Label67.TabIndex = 12
        Me.Label67.Text = "Documentos Asociados al Pedido  <Supr. Elim.>"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button5.Location = New System.Drawing.Point(1269, 1)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(16, 15)
        Me.Button5.TabIndex = 236
        Me.Button5.Text = "X"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'lswDoctos
        '
        Me.lswDoctos.HideSelection = False
        Me.lswDoctos.LargeImageList = Me.ImageList1
        Me.lswDoctos.Location = New System.Drawing.Point(8, 20)
        Me.lswDoctos.Name = "lswDoctos"
        Me.lswDoctos.Size = New System.Drawing.Size(1274, 98)
        Me.lswDoctos.TabIndex = 0
        Me.lswDoctos.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(64, 15)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlObserv
        '
        Me.pnlObserv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlObserv.Controls.Add(Me.Label69)
        Me.pnlObserv.Controls.Add(Me.Label68)
        Me.pnlObserv.Controls.Add(Me.ToolStrip5)
        Me.pnlObserv.Controls.Add(Me.txtObservDet)
        Me.pnlObserv.Location = New System.Drawing.Point(157, 239)
        Me.pnlObserv.Name = "pnlObserv"
        Me.pnlObserv.Size = New System.Drawing.Size(1312, 176)
        Me.pnlObserv.TabIndex = 4
        Me.pnlObserv.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label69.Location = New System.Drawing.Point(1073, 1)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(241, 13)
        Me.Label69.TabIndex = 5
        Me.Label69.Text = "Insert aceptar / Esc. cancelar"
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label68.Location = New System.Drawing.Point(417, 18)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(494, 17)
        Me.Label68.TabIndex = 3
        Me.Label68.Text = "Observaciones"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip5.BackgroundImage = My.Resources.Resources.BarraM
        Me.ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarObserv, Me.tsbCancelarObserv})
        Me.ToolStrip5.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip5.Size = New System.Drawing.Size(1304, 19)
        Me.ToolStrip5.TabIndex = 1
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'tsbAceptarObserv
        '
        Me.tsbAceptarObserv.Image = My.Resources.Resources.tick
        Me.tsbAceptarObserv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarObserv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarObserv.Name = "tsbAceptarObserv"
        Me.tsbAceptarObserv.Size = New System.Drawing.Size(82, 16)
        Me.tsbAceptarObserv.Text = "Aceptar"
        Me.tsbAceptarObserv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancelarObserv
        '
        Me.tsbCancelarObserv.Image = My.Resources.Resources.cross
        Me.tsbCancelarObserv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarObserv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarObserv.Name = "tsbCancelarObserv"
        Me.tsbCancelarObserv.Size = New System.Drawing.Size(88, 16)
        Me.tsbCancelarObserv.Text = "Cancelar"
        Me.tsbCancelarObserv.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.tsbCancelarObserv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtObservDet
        '
        Me.txtObservDet.Location = New System.Drawing.Point(138, 34)
        Me.txtObservDet.Multiline = True
        Me.txtObservDet.Name = "txtObservDet"
        Me.txtObservDet.Size = New System.Drawing.Size(1037, 130)
        Me.txtObservDet.TabIndex = 0
        '
        'PnlEnvio
        '
        Me.PnlEnvio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlEnvio.Controls.Add(Me.Label77)
        Me.PnlEnvio.Controls.Add(Me.Panel17)
        Me.PnlEnvio.Controls.Add(Me.GroupBox2)
        Me.PnlEnvio.Controls.Add(Me.GroupBox1)
        Me.PnlEnvio.Location = New System.Drawing.Point(248, 355)
        Me.PnlEnvio.Name = "PnlEnvio"
        Me.PnlEnvio.Size = New System.Drawing.Size(1221, 87)
        Me.PnlEnvio.TabIndex = 11
        Me.PnlEnvio.Visible = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label77.Location = New System.Drawing.Point(831, 5)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(361, 13)
        Me.Label77.TabIndex = 142
        Me.Label77.Text = "NOTA: Tiene el mismo funcionamiento que la DIRECCION FISCAL"
        '
        'Panel17
        '
        Me.Panel17.AutoSize = True
        Me.Panel17.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel17.Controls.Add(Me.Label47)
        Me.Panel17.Controls.Add(Me.ToolStrip6)
        Me.Panel17.Location = New System.Drawing.Point(183, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(1030, 18)
        Me.Panel17.TabIndex = 52
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label47.Location = New System.Drawing.Point(95, -1)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(145, 18)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Dirección de Envio"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripSeparator4, Me.ToolStripButton13})
        Me.ToolStrip6.Location = New System.Drawing.Point(2, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip6.Size = New System.Drawing.Size(1023, 18)
        Me.ToolStrip6.TabIndex = 0
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(116, 18)
        Me.ToolStripButton2.Text = "Reestablecer"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.si
        Me.ToolStripButton11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(79, 19)
        Me.ToolStripButton11.Text = "Aceptar"
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.cross
        Me.ToolStripButton12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(85, 19)
        Me.ToolStripButton12.Text = "Cancelar"
        Me.ToolStripButton12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 18)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(90, 19)
        Me.ToolStripButton13.Text = "  Salir "
        Me.ToolStripButton13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton13.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Label96)
        Me.GroupBox2.Controls.Add(Me.TextBox27)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.Label97)
        Me.GroupBox2.Controls.Add(Me.Label98)
        Me.GroupBox2.Controls.Add(Me.TextBox28)
        Me.GroupBox2.Controls.Add(Me.Label99)
        Me.GroupBox2.Controls.Add(Me.TextBox29)
        Me.GroupBox2.Controls.Add(Me.Label100)
        Me.GroupBox2.Controls.Add(Me.TextBox30)
        Me.GroupBox2.Controls.Add(Me.Label101)
        Me.GroupBox2.Controls.Add(Me.TextBox31)
        Me.GroupBox2.Controls.Add(Me.Label102)
        Me.GroupBox2.Controls.Add(Me.TextBox32)
        Me.GroupBox2.Location = New System.Drawing.Point(183, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1030, 51)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button4.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(823, 13)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(479, 22)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "F3"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label96.Location = New System.Drawing.Point(607, 3)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(59, 13)
        Me.Label96.TabIndex = 28
        Me.Label96.Text = "Destinatario"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(404, 13)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(413, 22)
        Me.TextBox27.TabIndex = 13
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(98, 31)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(83, 22)
        Me.DateTimePicker1.TabIndex = 58
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.SystemColors.Control
        Me.Label97.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label97.Location = New System.Drawing.Point(11, 35)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(36, 13)
        Me.Label97.TabIndex = 23
        Me.Label97.Text = "Fecha"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.SystemColors.Control
        Me.Label98.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label98.Location = New System.Drawing.Point(186, 35)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(78, 13)
        Me.Label98.TabIndex = 22
        Me.Label98.Text = "Peso del envío"
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(273, 31)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(128, 22)
        Me.TextBox28.TabIndex = 20
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.SystemColors.Control
        Me.Label99.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label99.Location = New System.Drawing.Point(413, 35)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(197, 13)
        Me.Label99.TabIndex = 19
        Me.Label99.Text = "Número de cuenta de la Mensajería"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(616, 31)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(201, 22)
        Me.TextBox29.TabIndex = 18
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label100.Location = New System.Drawing.Point(823, 35)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(104, 13)
        Me.Label100.TabIndex = 17
        Me.Label100.Text = "Número de Cajas"
    End Sub

End Class
