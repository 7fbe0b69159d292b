Partial Class FrmGen08
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.rdbClasif3.Text = "Clasificación 3"
        Me.rdbClasif3.UseVisualStyleBackColor = True
        Me.rdbClasif2.Location = New System.Drawing.Point(124, 28)
        Me.rdbClasif2.Name = "rdbClasif2"
        Me.rdbClasif2.Size = New System.Drawing.Size(72, 17)
        Me.rdbClasif2.TabIndex = 4
        Me.rdbClasif2.TabStop = True
        Me.rdbClasif2.Text = "Clasificación 2"
        Me.rdbClasif2.UseVisualStyleBackColor = True
        Me.rdbClasif1.Location = New System.Drawing.Point(6, 28)
        Me.rdbClasif1.Name = "rdbClasif1"
        Me.rdbClasif1.Size = New System.Drawing.Size(72, 17)
        Me.rdbClasif1.TabIndex = 3
        Me.rdbClasif1.TabStop = True
        Me.rdbClasif1.Text = "Clasificación 1"
        Me.rdbClasif1.UseVisualStyleBackColor = True
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel51.Location = New System.Drawing.Point(6, 60)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(64, 1)
        Me.Panel51.TabIndex = 6
        Me.Panel51.Visible = False
        Me.chkCierreCosto.AutoSize = True
        Me.chkCierreCosto.Location = New System.Drawing.Point(6, 29)
        Me.chkCierreCosto.Name = "chkCierreCosto"
        Me.chkCierreCosto.Size = New System.Drawing.Size(233, 17)
        Me.chkCierreCosto.TabIndex = 3
        Me.chkCierreCosto.Text = "Cierre de orden de producción por recosteo"
        Me.chkCierreCosto.UseVisualStyleBackColor = True
        Me.Panel34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel34.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel34.Controls.Add(Me.Label37)
        Me.Panel34.Controls.Add(Me.ptbOpc5)
        Me.Panel34.Location = New System.Drawing.Point(-2, 0)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(367, 22)
        Me.Panel34.TabIndex = 1
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(6, 3)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(50, 15)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Costos"
        Me.ptbOpc5.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc5.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc5.Location = New System.Drawing.Point(343, 1)
        Me.ptbOpc5.Name = "ptbOpc5"
        Me.ptbOpc5.Size = New System.Drawing.Size(24, 24)
        Me.ptbOpc5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc5.TabIndex = 2
        Me.ptbOpc5.TabStop = False
        Me.grb06.Controls.Add(Me.chkAnexo20)
        Me.grb06.Controls.Add(Me.Panel37)
        Me.grb06.Location = New System.Drawing.Point(3, 644)
        Me.grb06.Margin = New System.Windows.Forms.Padding(2)
        Me.grb06.Name = "grb06"
        Me.grb06.Size = New System.Drawing.Size(368, 50)
        Me.grb06.TabIndex = 5
        Me.grb06.TabStop = False
        Me.chkAnexo20.AutoSize = True
        Me.chkAnexo20.Location = New System.Drawing.Point(6, 28)
        Me.chkAnexo20.Name = "chkAnexo20"
        Me.chkAnexo20.Size = New System.Drawing.Size(69, 17)
        Me.chkAnexo20.TabIndex = 2
        Me.chkAnexo20.Text = "Anexo 20"
        Me.chkAnexo20.UseVisualStyleBackColor = True
        Me.Panel37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel37.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel37.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel37.Controls.Add(Me.Label40)
        Me.Panel37.Controls.Add(Me.ptbOpc6)
        Me.Panel37.Location = New System.Drawing.Point(-2, 0)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(369, 22)
        Me.Panel37.TabIndex = 1
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label40.Location = New System.Drawing.Point(6, 3)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(117, 15)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "Validar anexo 20"
        Me.ptbOpc6.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc6.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc6.Location = New System.Drawing.Point(343, 1)
        Me.ptbOpc6.Name = "ptbOpc6"
        Me.ptbOpc6.Size = New System.Drawing.Size(24, 24)
        Me.ptbOpc6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc6.TabIndex = 2
        Me.ptbOpc6.TabStop = False
        Me.grb07.Controls.Add(Me.Label71)
        Me.grb07.Controls.Add(Me.Panel50)
        Me.grb07.Controls.Add(Me.txtPorcentaje)
        Me.grb07.Controls.Add(Me.Label72)
        Me.grb07.Controls.Add(Me.Label70)
        Me.grb07.Controls.Add(Me.Label68)
        Me.grb07.Controls.Add(Me.Panel48)
        Me.grb07.Controls.Add(Me.txtDiaExpira)
        Me.grb07.Controls.Add(Me.Label69)
        Me.grb07.Controls.Add(Me.Label52)
        Me.grb07.Controls.Add(Me.Label53)
        Me.grb07.Controls.Add(Me.Label54)
        Me.grb07.Controls.Add(Me.Label55)
        Me.grb07.Controls.Add(Me.Label56)
        Me.grb07.Controls.Add(Me.Label57)
        Me.grb07.Controls.Add(Me.Label58)
        Me.grb07.Controls.Add(Me.txtComidaJue)
        Me.grb07.Controls.Add(Me.txtComidaDom)
        Me.grb07.Controls.Add(Me.txtComidaMir)
        Me.grb07.Controls.Add(Me.txtComidaSab)
        Me.grb07.Controls.Add(Me.txtComidaMar)
        Me.grb07.Controls.Add(Me.txtComidaVir)
        Me.grb07.Controls.Add(Me.txtComidaLun)
        Me.grb07.Controls.Add(Me.Label59)
        Me.grb07.Controls.Add(Me.Label51)
        Me.grb07.Controls.Add(Me.Label50)
        Me.grb07.Controls.Add(Me.Label49)
        Me.grb07.Controls.Add(Me.Label48)
        Me.grb07.Controls.Add(Me.Label47)
        Me.grb07.Controls.Add(Me.Label46)
        Me.grb07.Controls.Add(Me.Label45)
        Me.grb07.Controls.Add(Me.txtJornadaJue)
        Me.grb07.Controls.Add(Me.txtJornadaDom)
        Me.grb07.Controls.Add(Me.txtJornadaMir)
        Me.grb07.Controls.Add(Me.txtJornadaSab)
        Me.grb07.Controls.Add(Me.txtJornadaMar)
        Me.grb07.Controls.Add(Me.txtJornadaVir)
        Me.grb07.Controls.Add(Me.txtJornadaLun)
        Me.grb07.Controls.Add(Me.Label44)
        Me.grb07.Controls.Add(Me.Label43)
        Me.grb07.Controls.Add(Me.Panel39)
        Me.grb07.Controls.Add(Me.TxtUltFolCupones)
        Me.grb07.Controls.Add(Me.Label42)
        Me.grb07.Controls.Add(Me.Panel40)
        Me.grb07.Controls.Add(Me.TxtFolCupones)
        Me.grb07.Controls.Add(Me.Label41)
        Me.grb07.Controls.Add(Me.Panel38)
        Me.grb07.Location = New System.Drawing.Point(3, 698)
        Me.grb07.Margin = New System.Windows.Forms.Padding(2)
        Me.grb07.Name = "grb07"
        Me.grb07.Size = New System.Drawing.Size(368, 395)
        Me.grb07.TabIndex = 6
        Me.grb07.TabStop = False
        Me.grb07.Visible = False
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label71.Location = New System.Drawing.Point(3, 337)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(162, 15)
        Me.Label71.TabIndex = 146
        Me.Label71.Text = "Incremento en muestras"
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel50.Location = New System.Drawing.Point(70, 372)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(90, 1)
        Me.Panel50.TabIndex = 145
        Me.txtPorcentaje.BackColor = System.Drawing.SystemColors.Control
        Me.txtPorcentaje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPorcentaje.Location = New System.Drawing.Point(70, 358)
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.Size = New System.Drawing.Size(90, 13)
        Me.txtPorcentaje.TabIndex = 144
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(4, 360)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(58, 13)
        Me.Label72.TabIndex = 143
        Me.Label72.Text = "Porcentaje"
        Me.Label70.ForeColor = System.Drawing.Color.Red
        Me.Label70.Location = New System.Drawing.Point(160, 312)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(200, 13)
        Me.Label70.TabIndex = 142
        Me.Label70.Text = "99 ->> No aplica días de expiración"
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label68.Location = New System.Drawing.Point(3, 289)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(290, 15)
        Me.Label68.TabIndex = 141
        Me.Label68.Text = "Total de días para la expiración de cupnes"
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Location = New System.Drawing.Point(58, 324)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(90, 1)
        Me.Panel48.TabIndex = 140
        Me.txtDiaExpira.BackColor = System.Drawing.SystemColors.Control
        Me.txtDiaExpira.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDiaExpira.Location = New System.Drawing.Point(58, 310)
        Me.txtDiaExpira.Name = "txtDiaExpira"
        Me.txtDiaExpira.Size = New System.Drawing.Size(90, 13)
        Me.txtDiaExpira.TabIndex = 139
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(4, 312)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(31, 13)
        Me.Label69.TabIndex = 138
        Me.Label69.Text = "Dias:"
        Me.Label52.Location = New System.Drawing.Point(184, 250)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(49, 14)
        Me.Label52.TabIndex = 137
        Me.Label52.Text = "Domingo"
        Me.Label53.Location = New System.Drawing.Point(92, 250)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(47, 14)
        Me.Label53.TabIndex = 136
        Me.Label53.Text = "Sábado"
        Me.Label54.Location = New System.Drawing.Point(0, 250)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 14)
        Me.Label54.TabIndex = 135
        Me.Label54.Text = "Viernes"
        Me.Label55.Location = New System.Drawing.Point(274, 216)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(49, 14)
        Me.Label55.TabIndex = 134
        Me.Label55.Text = "Jueves"
        Me.Label56.Location = New System.Drawing.Point(182, 216)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(72, 14)
        Me.Label56.TabIndex = 133
        Me.Label56.Text = "Miécoles"
        Me.Label57.Location = New System.Drawing.Point(92, 216)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(47, 14)
        Me.Label57.TabIndex = 132
        Me.Label57.Text = "Martes"
        Me.Label58.Location = New System.Drawing.Point(1, 216)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(47, 14)
        Me.Label58.TabIndex = 131
        Me.Label58.Text = "Lunes"
        Me.txtComidaJue.Location = New System.Drawing.Point(274, 230)
        Me.txtComidaJue.Name = "txtComidaJue"
        Me.txtComidaJue.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaJue.TabIndex = 118
        Me.txtComidaJue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComidaDom.Location = New System.Drawing.Point(182, 264)
        Me.txtComidaDom.Name = "txtComidaDom"
        Me.txtComidaDom.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaDom.TabIndex = 121
        Me.txtComidaDom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComidaMir.Location = New System.Drawing.Point(182, 230)
        Me.txtComidaMir.Name = "txtComidaMir"
        Me.txtComidaMir.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaMir.TabIndex = 117
        Me.txtComidaMir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComidaSab.Location = New System.Drawing.Point(92, 264)
        Me.txtComidaSab.Name = "txtComidaSab"
        Me.txtComidaSab.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaSab.TabIndex = 120
        Me.txtComidaSab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComidaMar.Location = New System.Drawing.Point(92, 230)
        Me.txtComidaMar.Name = "txtComidaMar"
        Me.txtComidaMar.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaMar.TabIndex = 116
        Me.txtComidaMar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComidaVir.Location = New System.Drawing.Point(2, 264)
        Me.txtComidaVir.Name = "txtComidaVir"
        Me.txtComidaVir.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaVir.TabIndex = 119
        Me.txtComidaVir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComidaLun.Location = New System.Drawing.Point(2, 230)
        Me.txtComidaLun.Name = "txtComidaLun"
        Me.txtComidaLun.Size = New System.Drawing.Size(87, 20)
        Me.txtComidaLun.TabIndex = 115
        Me.txtComidaLun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label59.Location = New System.Drawing.Point(3, 200)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(211, 15)
        Me.Label59.TabIndex = 123
        Me.Label59.Text = "Minutos de Comida por semana"
        Me.Label51.Location = New System.Drawing.Point(184, 163)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(49, 14)
        Me.Label51.TabIndex = 122
        Me.Label51.Text = "Domingo"
        Me.Label50.Location = New System.Drawing.Point(92, 163)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(47, 14)
        Me.Label50.TabIndex = 121
        Me.Label50.Text = "Sábado"
        Me.Label49.Location = New System.Drawing.Point(0, 163)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(47, 14)
        Me.Label49.TabIndex = 120
        Me.Label49.Text = "Viernes"
        Me.Label48.Location = New System.Drawing.Point(274, 129)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(49, 14)
        Me.Label48.TabIndex = 119
        Me.Label48.Text = "Jueves"
        Me.Label47.Location = New System.Drawing.Point(182, 129)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 14)
        Me.Label47.TabIndex = 118
        Me.Label47.Text = "Miécoles"
        Me.Label46.Location = New System.Drawing.Point(92, 129)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(47, 14)
        Me.Label46.TabIndex = 117
        Me.Label46.Text = "Martes"
        Me.Label45.Location = New System.Drawing.Point(1, 129)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(47, 14)
        Me.Label45.TabIndex = 116
        Me.Label45.Text = "Lunes"
        Me.txtJornadaJue.Location = New System.Drawing.Point(274, 143)
        Me.txtJornadaJue.Name = "txtJornadaJue"
        Me.txtJornadaJue.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaJue.TabIndex = 111
        Me.txtJornadaJue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtJornadaDom.Location = New System.Drawing.Point(182, 177)
        Me.txtJornadaDom.Name = "txtJornadaDom"
        Me.txtJornadaDom.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaDom.TabIndex = 114
        Me.txtJornadaDom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtJornadaMir.Location = New System.Drawing.Point(182, 143)
        Me.txtJornadaMir.Name = "txtJornadaMir"
        Me.txtJornadaMir.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaMir.TabIndex = 110
        Me.txtJornadaMir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtJornadaSab.Location = New System.Drawing.Point(92, 177)
        Me.txtJornadaSab.Name = "txtJornadaSab"
        Me.txtJornadaSab.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaSab.TabIndex = 113
        Me.txtJornadaSab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtJornadaMar.Location = New System.Drawing.Point(92, 143)
        Me.txtJornadaMar.Name = "txtJornadaMar"
        Me.txtJornadaMar.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaMar.TabIndex = 109
        Me.txtJornadaMar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtJornadaVir.Location = New System.Drawing.Point(2, 177)
        Me.txtJornadaVir.Name = "txtJornadaVir"
        Me.txtJornadaVir.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaVir.TabIndex = 112
        Me.txtJornadaVir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtJornadaLun.Location = New System.Drawing.Point(2, 143)
        Me.txtJornadaLun.Name = "txtJornadaLun"
        Me.txtJornadaLun.Size = New System.Drawing.Size(87, 20)
        Me.txtJornadaLun.TabIndex = 108
        Me.txtJornadaLun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label44.Location = New System.Drawing.Point(3, 113)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(247, 15)
        Me.Label44.TabIndex = 86
        Me.Label44.Text = "Minutos Jornada Laboral por semana"
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label43.Location = New System.Drawing.Point(1, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(140, 15)
        Me.Label43.TabIndex = 85
        Me.Label43.Text = "Foliador de Cupones"
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Location = New System.Drawing.Point(254, 59)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(90, 1)
        Me.Panel39.TabIndex = 84
        Me.TxtUltFolCupones.BackColor = System.Drawing.SystemColors.Control
        Me.TxtUltFolCupones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtUltFolCupones.Enabled = False
        Me.TxtUltFolCupones.Location = New System.Drawing.Point(254, 45)
        Me.TxtUltFolCupones.Name = "TxtUltFolCupones"
        Me.TxtUltFolCupones.Size = New System.Drawing.Size(90, 13)
        Me.TxtUltFolCupones.TabIndex = 83
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(188, 47)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(61, 13)
        Me.Label42.TabIndex = 82
        Me.Label42.Text = "Ultimo folio:"
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Location = New System.Drawing.Point(58, 59)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(90, 1)
        Me.Panel40.TabIndex = 81
        Me.TxtFolCupones.BackColor = System.Drawing.SystemColors.Control
        Me.TxtFolCupones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtFolCupones.Location = New System.Drawing.Point(58, 45)
        Me.TxtFolCupones.Name = "TxtFolCupones"
        Me.TxtFolCupones.Size = New System.Drawing.Size(90, 13)
        Me.TxtFolCupones.TabIndex = 80
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(4, 47)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Iniciar en:"
        Me.Panel38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel38.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel38.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel38.Controls.Add(Me.Label19)
        Me.Panel38.Controls.Add(Me.ptbOpc7)
        Me.Panel38.Location = New System.Drawing.Point(-2, 0)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(367, 22)
        Me.Panel38.TabIndex = 1
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(6, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 15)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Destajos"
        Me.ptbOpc7.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc7.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc7.Location = New System.Drawing.Point(343, 1)
        Me.ptbOpc7.Name = "ptbOpc7"
        Me.ptbOpc7.Size = New System.Drawing.Size(24, 24)
        Me.ptbOpc7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc7.TabIndex = 2
        Me.ptbOpc7.TabStop = False
        Me.GroupBox3.Controls.Add(Me.dgvUsuarios)
        Me.GroupBox3.Controls.Add(Me.Panel53)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 1097)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(368, 148)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.dgvUsuarios.AllowUserToAddRows = False
        Me.dgvUsuarios.AllowUserToDeleteRows = False
        Me.dgvUsuarios.AllowUserToResizeColumns = False
        Me.dgvUsuarios.AllowUserToResizeRows = False
        Me.dgvUsuarios.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUsuarios.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvUsuarios.ColumnHeadersHeight = 29
        Me.dgvUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvUsuarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn50, Me.DataGridViewImageColumn4, Me.DataGridViewTextBoxColumn53, Me.iduser})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUsuarios.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvUsuarios.Location = New System.Drawing.Point(3, 30)
        Me.dgvUsuarios.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvUsuarios.Name = "dgvUsuarios"
        Me.dgvUsuarios.RowHeadersVisible = False
        Me.dgvUsuarios.RowHeadersWidth = 4
        Me.dgvUsuarios.Size = New System.Drawing.Size(354, 114)
        Me.dgvUsuarios.TabIndex = 63
        Me.DataGridViewTextBoxColumn50.HeaderText = "Usuario"
        Me.DataGridViewTextBoxColumn50.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        Me.DataGridViewTextBoxColumn50.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn50.Width = 310
        Me.DataGridViewImageColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewImageColumn4.HeaderText = "Selec."
        Me.DataGridViewImageColumn4.MinimumWidth = 8
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn53.HeaderText = "Select"
        Me.DataGridViewTextBoxColumn53.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.Visible = False
        Me.DataGridViewTextBoxColumn53.Width = 150
        Me.iduser.HeaderText = "cIdUser"
        Me.iduser.MinimumWidth = 8
        Me.iduser.Name = "iduser"
        Me.iduser.Visible = False
        Me.iduser.Width = 150
        Me.Panel53.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel53.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel53.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel53.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel53.Controls.Add(Me.Label76)
        Me.Panel53.Controls.Add(Me.PictureBox1)
        Me.Panel53.Location = New System.Drawing.Point(-2, 0)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(369, 22)
        Me.Panel53.TabIndex = 1
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label76.Location = New System.Drawing.Point(6, 3)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(208, 15)
        Me.Label76.TabIndex = 4
        Me.Label76.Text = "Ventana de visualizador gráfico"
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.ExpanderDown
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(343, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.chkPedido)
        Me.Panel29.Controls.Add(Me.Label31)
        Me.Panel29.Controls.Add(Me.Label33)
        Me.Panel29.Controls.Add(Me.chkEstrucMismoProd)
        Me.Panel29.Location = New System.Drawing.Point(7, 9)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(389, 60)
        Me.Panel29.TabIndex = 3
        Me.chkPedido.AutoSize = True
        Me.chkPedido.Location = New System.Drawing.Point(203, 36)
        Me.chkPedido.Name = "chkPedido"
        Me.chkPedido.Size = New System.Drawing.Size(15, 14)
        Me.chkPedido.TabIndex = 3
        Me.chkPedido.UseVisualStyleBackColor = True
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(2, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Utilizar Pedido"
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(2, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(164, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Estructura con mismos Productos"
        Me.chkEstrucMismoProd.AutoSize = True
        Me.chkEstrucMismoProd.Location = New System.Drawing.Point(203, 8)
        Me.chkEstrucMismoProd.Name = "chkEstrucMismoProd"
        Me.chkEstrucMismoProd.Size = New System.Drawing.Size(15, 14)
        Me.chkEstrucMismoProd.TabIndex = 1
        Me.chkEstrucMismoProd.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.tbpFuncionalidad)
        Me.TabControl1.Controls.Add(Me.tbpVentas)
        Me.TabControl1.Controls.Add(Me.tbpPlaneacion)
        Me.TabControl1.Controls.Add(Me.tbpIngenieria)
        Me.TabControl1.Controls.Add(Me.tbpAlmacenes)
        Me.TabControl1.Controls.Add(Me.tbpTesoreria)
        Me.TabControl1.Controls.Add(Me.tbpGenerales)
        Me.TabControl1.Controls.Add(Me.tbpPermisoa)
        Me.TabControl1.Location = New System.Drawing.Point(4, 104)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(412, 431)
        Me.TabControl1.TabIndex = 1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 537)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlMenu)
        Me.Name = "FrmGen08"
        Me.Text = "Configuración general"
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.cmseliminar.ResumeLayout(False)
        Me.tbpPermisoa.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.grb08.ResumeLayout(False)
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        CType(Me.ptbOpc8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb09.ResumeLayout(False)
        CType(Me.dgvEntregas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel46.ResumeLayout(False)
        Me.Panel46.PerformLayout()
        CType(Me.ptbOpc9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb10.ResumeLayout(False)
        CType(Me.dgvConsumos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel49.ResumeLayout(False)
        Me.Panel49.PerformLayout()
        CType(Me.ptbOpc10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb11.ResumeLayout(False)
        CType(Me.dgvDevoluciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel47.ResumeLayout(False)
        Me.Panel47.PerformLayout()
        CType(Me.ptbOpc11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb12.ResumeLayout(False)
        Me.grb12.PerformLayout()
        Me.Panel64.ResumeLayout(False)
        Me.Panel64.PerformLayout()
        Me.Panel67.ResumeLayout(False)
        Me.Panel67.PerformLayout()
        Me.Panel61.ResumeLayout(False)
        Me.Panel61.PerformLayout()
        Me.Panel60.ResumeLayout(False)
        Me.Panel60.PerformLayout()
        Me.Panel59.ResumeLayout(False)
        Me.Panel59.PerformLayout()
        CType(Me.ptbOpc12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        Me.Panel43.ResumeLayout(False)
        Me.Panel43.PerformLayout()
        Me.tbpGenerales.ResumeLayout(False)
        Me.tbpGenerales.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.dgvCatGDNLaborales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCatGenerales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpTesoreria.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvCatTesoreria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAlmacenes.ResumeLayout(False)
        Me.tbpAlmacenes.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.dgvCatAlmacenes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCatAConcep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpIngenieria.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.nuddecimales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCatIngenieria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCatIMoldes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPlaneacion.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.dgvCatPlaneacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.tbpVentas.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.dgvCatVCierreP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCatVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFuncionalidad.ResumeLayout(False)
        Me.stackPanel1.ResumeLayout(False)
        Me.grb01.ResumeLayout(False)
        Me.grb01.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        CType(Me.ptbOpc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb02.ResumeLayout(False)
        Me.grb02.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        CType(Me.ptbOpc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb03.ResumeLayout(False)
        Me.grb03.PerformLayout()
        Me.pnlSeries.ResumeLayout(False)
        Me.pnlSeries.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvSeries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        CType(Me.ptbOpc3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb04.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        CType(Me.ptbOpc4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb05.ResumeLayout(False)
        Me.grb05.PerformLayout()
        CType(Me.dgvValorClasif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        CType(Me.ptbOpc5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb06.ResumeLayout(False)
        Me.grb06.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        CType(Me.ptbOpc6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb07.ResumeLayout(False)
        Me.grb07.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        CType(Me.ptbOpc7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel53.ResumeLayout(False)
        Me.Panel53.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
