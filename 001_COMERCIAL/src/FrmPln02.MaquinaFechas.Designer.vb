Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlRecursos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecursos.Controls.Add(Me.Panel5)
        Me.pnlRecursos.Controls.Add(Me.Panel4)
        Me.pnlRecursos.Controls.Add(Me.lblmaquina)
        Me.pnlRecursos.Controls.Add(Me.lblmolde)
        Me.pnlRecursos.Controls.Add(Me.cboMolde)
        Me.pnlRecursos.Controls.Add(Me.txtMolde)
        Me.pnlRecursos.Controls.Add(Me.txtMaquina)
        Me.pnlRecursos.Controls.Add(Me.cboMaquina)
        Me.pnlRecursos.Location = New System.Drawing.Point(3, 201)
        Me.pnlRecursos.Name = "pnlRecursos"
        Me.pnlRecursos.Size = New System.Drawing.Size(625, 139)
        Me.pnlRecursos.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Location = New System.Drawing.Point(-93, 35)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(401, 5)
        Me.Panel5.TabIndex = 20
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(-6, -20)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(433, 23)
        Me.Panel4.TabIndex = 4
        '
        'lblmaquina
        '
        Me.lblmaquina.AutoSize = True
        Me.lblmaquina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaquina.Location = New System.Drawing.Point(7, -2)
        Me.lblmaquina.Name = "lblmaquina"
        Me.lblmaquina.Size = New System.Drawing.Size(108, 14)
        Me.lblmaquina.TabIndex = 17
        Me.lblmaquina.Text = "Centro de Trabajo"
        '
        'lblmolde
        '
        Me.lblmolde.AutoSize = True
        Me.lblmolde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmolde.Location = New System.Drawing.Point(-119, 6)
        Me.lblmolde.Name = "lblmolde"
        Me.lblmolde.Size = New System.Drawing.Size(77, 14)
        Me.lblmolde.TabIndex = 19
        Me.lblmolde.Text = "Operación"
        '
        'cboMolde
        '
        Me.cboMolde.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMolde.BackColor = System.Drawing.SystemColors.Window
        Me.cboMolde.DropDownWidth = 50
        Me.cboMolde.Location = New System.Drawing.Point(-87, 28)
        Me.cboMolde.MaxDropDownItems = 5
        Me.cboMolde.Name = "cboMolde"
        Me.cboMolde.Size = New System.Drawing.Size(161, 21)
        Me.cboMolde.TabIndex = 0
        '
        'txtMolde
        '
        Me.txtMolde.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMolde.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMolde.Enabled = False
        Me.txtMolde.Location = New System.Drawing.Point(79, 69)
        Me.txtMolde.Name = "txtMolde"
        Me.txtMolde.ReadOnly = True
        Me.txtMolde.Size = New System.Drawing.Size(120, 13)
        Me.txtMolde.TabIndex = 15
        '
        'txtMaquina
        '
        Me.txtMaquina.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMaquina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMaquina.Enabled = False
        Me.txtMaquina.Location = New System.Drawing.Point(161, 13)
        Me.txtMaquina.Name = "txtMaquina"
        Me.txtMaquina.ReadOnly = True
        Me.txtMaquina.Size = New System.Drawing.Size(260, 13)
        Me.txtMaquina.TabIndex = 13
        '
        'cboMaquina
        '
        Me.cboMaquina.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMaquina.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMaquina.DisplayMember = "CLAVE_MAQ"
        Me.cboMaquina.DropDownWidth = 50
        Me.cboMaquina.Location = New System.Drawing.Point(-665, 39)
        Me.cboMaquina.MaxDropDownItems = 4
        Me.cboMaquina.Name = "cboMaquina"
        Me.cboMaquina.Size = New System.Drawing.Size(410, 21)
        Me.cboMaquina.TabIndex = 4
        Me.cboMaquina.ValueMember = "CLAVE_MAQ"
        '
        'pnlSemana
        '
        Me.pnlSemana.AutoSize = True
        Me.pnlSemana.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlSemana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSemana.Controls.Add(Me.txtGturnos)
        Me.pnlSemana.Controls.Add(Me.lblHorasT)
        Me.pnlSemana.Controls.Add(Me.Panel1)
        Me.pnlSemana.Controls.Add(Me.chkNoLaboral)
        Me.pnlSemana.Controls.Add(Me.txtTurnoE)
        Me.pnlSemana.Controls.Add(Me.txtturnos)
        Me.pnlSemana.Controls.Add(Me.lblTExtra)
        Me.pnlSemana.Controls.Add(Me.txtdSemana)
        Me.pnlSemana.Controls.Add(Me.Panel7)
        Me.pnlSemana.Controls.Add(Me.lblTurnos)
        Me.pnlSemana.Controls.Add(Me.lblDias)
        Me.pnlSemana.Controls.Add(Me.Panel6)
        Me.pnlSemana.Controls.Add(Me.Panel2)
        Me.pnlSemana.Location = New System.Drawing.Point(635, 2)
        Me.pnlSemana.Name = "pnlSemana"
        Me.pnlSemana.Size = New System.Drawing.Size(315, 196)
        Me.pnlSemana.TabIndex = 2
        '
        'txtGturnos
        '
        Me.txtGturnos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGturnos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtGturnos.Enabled = False
        Me.txtGturnos.Location = New System.Drawing.Point(162, 65)
        Me.txtGturnos.Name = "txtGturnos"
        Me.txtGturnos.ReadOnly = True
        Me.txtGturnos.Size = New System.Drawing.Size(140, 13)
        Me.txtGturnos.TabIndex = 9
        Me.txtGturnos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHorasT
        '
        Me.lblHorasT.AutoSize = True
        Me.lblHorasT.BackColor = System.Drawing.Color.Transparent
        Me.lblHorasT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHorasT.Location = New System.Drawing.Point(-337, 43)
        Me.lblHorasT.Name = "lblHorasT"
        Me.lblHorasT.Size = New System.Drawing.Size(87, 14)
        Me.lblHorasT.TabIndex = 8
        Me.lblHorasT.Text = "Grupo de ciclo"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(249, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(374, 2)
        Me.Panel1.TabIndex = 10
        '
        'chkNoLaboral
        '
        Me.chkNoLaboral.AutoSize = True
        Me.chkNoLaboral.BackColor = System.Drawing.Color.Transparent
        Me.chkNoLaboral.Location = New System.Drawing.Point(-158, 85)
        Me.chkNoLaboral.Name = "chkNoLaboral"
        Me.chkNoLaboral.Size = New System.Drawing.Size(178, 18)
        Me.chkNoLaboral.TabIndex = 11
        Me.chkNoLaboral.Text = "Utilizar días no Laborales"
        Me.chkNoLaboral.UseVisualStyleBackColor = False
        '
        'txtTurnoE
        '
        Me.txtTurnoE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTurnoE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTurnoE.Location = New System.Drawing.Point(-303, 96)
        Me.txtTurnoE.Name = "txtTurnoE"
        Me.txtTurnoE.Size = New System.Drawing.Size(398, 14)
        Me.txtTurnoE.TabIndex = 6
        Me.txtTurnoE.Text = "0"
        Me.txtTurnoE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtturnos
        '
        Me.txtturnos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtturnos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtturnos.Enabled = False
        Me.txtturnos.Location = New System.Drawing.Point(799, 116)
        Me.txtturnos.Name = "txtturnos"
        Me.txtturnos.Size = New System.Drawing.Size(32, 13)
        Me.txtturnos.TabIndex = 3
        Me.txtturnos.Text = "0"
        Me.txtturnos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTExtra
        '
        Me.lblTExtra.AutoSize = True
        Me.lblTExtra.BackColor = System.Drawing.Color.Transparent
        Me.lblTExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTExtra.Location = New System.Drawing.Point(792, 138)
        Me.lblTExtra.Name = "lblTExtra"
        Me.lblTExtra.Size = New System.Drawing.Size(80, 14)
        Me.lblTExtra.TabIndex = 10
        Me.lblTExtra.Text = "Ciclo Extra"
        '
        'txtdSemana
        '
        Me.txtdSemana.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtdSemana.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdSemana.Location = New System.Drawing.Point(75, -16)
        Me.txtdSemana.Name = "txtdSemana"
        Me.txtdSemana.Size = New System.Drawing.Size(429, 14)
        Me.txtdSemana.TabIndex = 0
        Me.txtdSemana.Text = "0"
        Me.txtdSemana.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Location = New System.Drawing.Point(302, 125)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(335, 2)
        Me.Panel7.TabIndex = 5
        '
        'lblTurnos
        '
        Me.lblTurnos.AutoSize = True
        Me.lblTurnos.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnos.Location = New System.Drawing.Point(-280, 121)
        Me.lblTurnos.Name = "lblTurnos"
        Me.lblTurnos.Size = New System.Drawing.Size(125, 14)
        Me.lblTurnos.TabIndex = 1
        Me.lblTurnos.Text = "Ciclos de Producción"
        '
        'lblDias
        '
        Me.lblDias.AutoSize = True
        Me.lblDias.BackColor = System.Drawing.Color.Transparent
        Me.lblDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.Location = New System.Drawing.Point(3, 38)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(39, 14)
        Me.lblDias.TabIndex = 0
        Me.lblDias.Text = "Días"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(18, 55)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(164, 14)
        Me.Panel6.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(615, 121)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(459, 23)
        Me.Panel2.TabIndex = 7
        '
        'pnlOrden
        '
        Me.pnlOrden.BackColor = System.Drawing.Color.Transparent
        Me.pnlOrden.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOrden.Controls.Add(Me.cboOrdenP)
        Me.pnlOrden.Controls.Add(Me.lblorden)
        Me.pnlOrden.Location = New System.Drawing.Point(268, 2)
        Me.pnlOrden.Name = "pnlOrden"
        Me.pnlOrden.Size = New System.Drawing.Size(368, 20)
        Me.pnlOrden.TabIndex = 0
        '
        'cboOrdenP
        '
        Me.cboOrdenP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOrdenP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOrdenP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cboOrdenP.DisplayMember = "lote"
        Me.cboOrdenP.DropDownWidth = 375
        Me.cboOrdenP.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cboOrdenP.Location = New System.Drawing.Point(35, 3)
        Me.cboOrdenP.MaxDropDownItems = 6
        Me.cboOrdenP.Name = "cboOrdenP"
        Me.cboOrdenP.Size = New System.Drawing.Size(328, 21)
        Me.cboOrdenP.TabIndex = 0
        Me.cboOrdenP.ValueMember = "IDENT"
        '
        'lblorden
        '
        Me.lblorden.BackColor = System.Drawing.Color.Transparent
        Me.lblorden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblorden.Location = New System.Drawing.Point(-105, 2)
        Me.lblorden.Name = "lblorden"
        Me.lblorden.Size = New System.Drawing.Size(115, 13)
        Me.lblorden.TabIndex = 2
        Me.lblorden.Text = "Orden de Producción"
        '
        'pnlEstado
        '
        Me.pnlEstado.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlEstado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEstado.Controls.Add(Me.rbtAceptado)
        Me.pnlEstado.Controls.Add(Me.rbtAsignar)
        Me.pnlEstado.Location = New System.Drawing.Point(19, -20)
        Me.pnlEstado.Name = "pnlEstado"
        Me.pnlEstado.Size = New System.Drawing.Size(606, 27)
        Me.pnlEstado.TabIndex = 0
        '
        'rbtAceptado
        '
        Me.rbtAceptado.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtAceptado.BackColor = System.Drawing.Color.AliceBlue
        Me.rbtAceptado.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtAceptado.Image = Global.COMERCIAL.My.Resources.Resources.programado
        Me.rbtAceptado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtAceptado.Location = New System.Drawing.Point(1, 12)
        Me.rbtAceptado.Name = "rbtAceptado"
        Me.rbtAceptado.Size = New System.Drawing.Size(163, 24)
        Me.rbtAceptado.TabIndex = 4
        Me.rbtAceptado.TabStop = True
        Me.rbtAceptado.Text = "Programado"
        Me.rbtAceptado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtAceptado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbtAceptado.UseVisualStyleBackColor = True
        '
        'rbtAsignar
        '
        Me.rbtAsignar.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtAsignar.BackColor = System.Drawing.Color.AliceBlue
        Me.rbtAsignar.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtAsignar.Image = Global.COMERCIAL.My.Resources.Resources.listaMt1
        Me.rbtAsignar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtAsignar.Location = New System.Drawing.Point(2, 4)
        Me.rbtAsignar.Name = "rbtAsignar"
        Me.rbtAsignar.Size = New System.Drawing.Size(196, 36)
        Me.rbtAsignar.TabIndex = 0
        Me.rbtAsignar.TabStop = True
        Me.rbtAsignar.Text = "Asignar Recursos"
        Me.rbtAsignar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtAsignar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbtAsignar.UseVisualStyleBackColor = False
        '
        'pnlfechas
        '
        Me.pnlfechas.AutoSize = True
        Me.pnlfechas.BackColor = System.Drawing.Color.Transparent
        Me.pnlfechas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlfechas.Controls.Add(Me.Panel10)
        Me.pnlfechas.Controls.Add(Me.txtCantidadP)
        Me.pnlfechas.Controls.Add(Me.Panel3)
        Me.pnlfechas.Controls.Add(Me.Panel23)
        Me.pnlfechas.Controls.Add(Me.txtTurnoI)
        Me.pnlfechas.Controls.Add(Me.txtProducir)
        Me.pnlfechas.Controls.Add(Me.Panel24)
        Me.pnlfechas.Controls.Add(Me.Panel22)
        Me.pnlfechas.Controls.Add(Me.lblProducir)
        Me.pnlfechas.Controls.Add(Me.txtReservados)
        Me.pnlfechas.Controls.Add(Me.lblTProducir)
        Me.pnlfechas.Controls.Add(Me.txtTurnoF)
        Me.pnlfechas.Controls.Add(Me.Panel18)
        Me.pnlfechas.Controls.Add(Me.Panel21)
        Me.pnlfechas.Controls.Add(Me.dtpFechaF)
        Me.pnlfechas.Controls.Add(Me.TxtTotal)
        Me.pnlfechas.Controls.Add(Me.dtpFechaI)
        Me.pnlfechas.Controls.Add(Me.lblTurnoF)
        Me.pnlfechas.Controls.Add(Me.Panel20)
        Me.pnlfechas.Controls.Add(Me.lblTurnoI)
        Me.pnlfechas.Controls.Add(Me.lblReservados)
        Me.pnlfechas.Controls.Add(Me.lblFechaF)
        Me.pnlfechas.Controls.Add(Me.lblTOrden)
        Me.pnlfechas.Controls.Add(Me.lblFechaI)
        Me.pnlfechas.Controls.Add(Me.chkTCambioM)
        Me.pnlfechas.Controls.Add(Me.CheckBox2)
        Me.pnlfechas.Location = New System.Drawing.Point(0, 42)
        Me.pnlfechas.Name = "pnlfechas"
        Me.pnlfechas.Size = New System.Drawing.Size(629, 112)
        Me.pnlfechas.TabIndex = 3
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(-351, 2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(612, 22)
        Me.Panel10.TabIndex = 27
        '
        'txtCantidadP
        '
        Me.txtCantidadP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCantidadP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCantidadP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCantidadP.Location = New System.Drawing.Point(-349, 64)
        Me.txtCantidadP.MaxLength = 255
        Me.txtCantidadP.Name = "txtCantidadP"
        Me.txtCantidadP.Size = New System.Drawing.Size(610, 14)
        Me.txtCantidadP.TabIndex = 7
        Me.txtCantidadP.Text = "0"
        Me.txtCantidadP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(185, 55)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(356, 13)
        Me.Panel3.TabIndex = 20
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Location = New System.Drawing.Point(-652, -4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(1309, 2)
        Me.Panel23.TabIndex = 8
        '
        'txtTurnoI
        '
        Me.txtTurnoI.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTurnoI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTurnoI.Location = New System.Drawing.Point(356, 24)
        Me.txtTurnoI.MaxLength = 100
        Me.txtTurnoI.Name = "txtTurnoI"
        Me.txtTurnoI.Size = New System.Drawing.Size(206, 13)
        Me.txtTurnoI.TabIndex = 4
        Me.txtTurnoI.Text = "1"
        Me.txtTurnoI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProducir
        '
        Me.txtProducir.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtProducir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProducir.Enabled = False
        Me.txtProducir.Location = New System.Drawing.Point(-296, 26)
        Me.txtProducir.Name = "txtProducir"
        Me.txtProducir.ReadOnly = True
        Me.txtProducir.Size = New System.Drawing.Size(104, 14)
        Me.txtProducir.TabIndex = 12
        Me.txtProducir.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Location = New System.Drawing.Point(20, 43)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1345, 24)
        Me.Panel24.TabIndex = 23
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Location = New System.Drawing.Point(-652, 73)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(304, 27)
        Me.Panel22.TabIndex = 21
        '
        'lblProducir
        '
        Me.lblProducir.AutoSize = True
        Me.lblProducir.BackColor = System.Drawing.Color.Transparent
        Me.lblProducir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducir.Location = New System.Drawing.Point(-294, 9)
        Me.lblProducir.Name = "lblProducir"
        Me.lblProducir.Size = New System.Drawing.Size(49, 14)
        Me.lblProducir.TabIndex = 11
        Me.lblProducir.Text = "Producir"
        '
        'txtReservados
        '
        Me.txtReservados.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtReservados.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtReservados.Enabled = False
        Me.txtReservados.Location = New System.Drawing.Point(492, 86)
        Me.txtReservados.Name = "txtReservados"
        Me.txtReservados.ReadOnly = True
        Me.txtReservados.Size = New System.Drawing.Size(404, 13)
        Me.txtReservados.TabIndex = 9
        Me.txtReservados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTProducir
        '
        Me.lblTProducir.AutoSize = True
        Me.lblTProducir.BackColor = System.Drawing.Color.Transparent
        Me.lblTProducir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTProducir.Location = New System.Drawing.Point(-49, 6)
        Me.lblTProducir.Name = "lblTProducir"
        Me.lblTProducir.Size = New System.Drawing.Size(136, 14)
        Me.lblTProducir.TabIndex = 14
        Me.lblTProducir.Text = "Pendiente a Producir"
        '
        'txtTurnoF
        '
        Me.txtTurnoF.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTurnoF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTurnoF.Location = New System.Drawing.Point(-67, 45)
        Me.txtTurnoF.Name = "txtTurnoF"
        Me.txtTurnoF.Size = New System.Drawing.Size(433, 13)
        Me.txtTurnoF.TabIndex = 7
        Me.txtTurnoF.Text = "0"
        Me.txtTurnoF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Location = New System.Drawing.Point(105, 22)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(473, 20)
        Me.Panel18.TabIndex = 1
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Location = New System.Drawing.Point(432, 64)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(1010, 26)
        Me.Panel21.TabIndex = 32
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaF.Location = New System.Drawing.Point(-55, 66)
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(91, 20)
        Me.dtpFechaF.TabIndex = 5
        '
        'TxtTotal
        '
        Me.TxtTotal.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTotal.Enabled = False
        Me.TxtTotal.Location = New System.Drawing.Point(189, 99)
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.ReadOnly = True
        Me.TxtTotal.Size = New System.Drawing.Size(408, 14)
        Me.TxtTotal.TabIndex = 17
        Me.TxtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaI.Location = New System.Drawing.Point(2, 21)
        Me.dtpFechaI.MinDate = New Date(2018, 8, 9, 0, 0, 0, 0)
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(100, 20)
        Me.dtpFechaI.TabIndex = 0
        '
        'lblTurnoF
        '
        Me.lblTurnoF.AutoSize = True
        Me.lblTurnoF.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnoF.Location = New System.Drawing.Point(-245, 44)
        Me.lblTurnoF.Name = "lblTurnoF"
        Me.lblTurnoF.Size = New System.Drawing.Size(69, 14)
        Me.lblTurnoF.TabIndex = 6
        Me.lblTurnoF.Text = "Ciclo Final"
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Location = New System.Drawing.Point(529, 67)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(391, 2)
        Me.Panel20.TabIndex = 4
        '
        'lblTurnoI
        '
        Me.lblTurnoI.AutoSize = True
        Me.lblTurnoI.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnoI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnoI.Location = New System.Drawing.Point(265, 23)
        Me.lblTurnoI.Name = "lblTurnoI"
        Me.lblTurnoI.Size = New System.Drawing.Size(73, 13)
        Me.lblTurnoI.TabIndex = 3
        Me.lblTurnoI.Text = "Ciclo Inicial"
        '
        'lblReservados
        '
        Me.lblReservados.AutoSize = True
        Me.lblReservados.BackColor = System.Drawing.Color.Transparent
        Me.lblReservados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservados.Location = New System.Drawing.Point(493, 74)
        Me.lblReservados.Name = "lblReservados"
        Me.lblReservados.Size = New System.Drawing.Size(70, 14)
        Me.lblReservados.TabIndex = 8
        Me.lblReservados.Text = "Reservado"
        '
        'lblFechaF
        '
        Me.lblFechaF.AutoSize = True
        Me.lblFechaF.BackColor = System.Drawing.Color.Transparent
        Me.lblFechaF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaF.Location = New System.Drawing.Point(108, 47)
        Me.lblFechaF.Name = "lblFechaF"
        Me.lblFechaF.Size = New System.Drawing.Size(76, 14)
        Me.lblFechaF.TabIndex = 5
        Me.lblFechaF.Text = "Fecha Final"
        '
        'lblTOrden
        '
        Me.lblTOrden.AutoSize = True
        Me.lblTOrden.BackColor = System.Drawing.Color.Transparent
        Me.lblTOrden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOrden.Location = New System.Drawing.Point(-396, 101)
        Me.lblTOrden.Name = "lblTOrden"
        Me.lblTOrden.Size = New System.Drawing.Size(108, 14)
        Me.lblTOrden.TabIndex = 16
        Me.lblTOrden.Text = "Total de la Orden"
        '
        'lblFechaI
        '
        Me.lblFechaI.AutoSize = True
        Me.lblFechaI.BackColor = System.Drawing.Color.Transparent
        Me.lblFechaI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaI.Location = New System.Drawing.Point(105, 2)
        Me.lblFechaI.Name = "lblFechaI"
        Me.lblFechaI.Size = New System.Drawing.Size(79, 14)
        Me.lblFechaI.TabIndex = 4
        Me.lblFechaI.Text = "Fecha Inicial"
        '
        'chkTCambioM
        '
        Me.chkTCambioM.AutoSize = True
        Me.chkTCambioM.BackColor = System.Drawing.Color.Transparent
        Me.chkTCambioM.Location = New System.Drawing.Point(419, -10)
        Me.chkTCambioM.Name = "chkTCambioM"
        Me.chkTCambioM.Size = New System.Drawing.Size(200, 18)
        Me.chkTCambioM.TabIndex = 2
        Me.chkTCambioM.Text = "Tiempo Cambio de Operación"
        Me.chkTCambioM.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(707, 32)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(132, 18)
        Me.CheckBox2.TabIndex = 17
        Me.CheckBox2.Text = "Paquete de Purga"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'pnlTiemposMuertos
        '
        Me.pnlTiemposMuertos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlTiemposMuertos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTiemposMuertos.Controls.Add(Me.dtpTiempoME)
        Me.pnlTiemposMuertos.Controls.Add(Me.txtTotalTME)
        Me.pnlTiemposMuertos.Controls.Add(Me.Panel13)
        Me.pnlTiemposMuertos.Controls.Add(Me.Label22)
        Me.pnlTiemposMuertos.Controls.Add(Me.cboTiempoMuerto)
        Me.pnlTiemposMuertos.Controls.Add(Me.txtTiempoME)
        Me.pnlTiemposMuertos.Controls.Add(Me.lblTituloTME)
        Me.pnlTiemposMuertos.Controls.Add(Me.Panel11)
        Me.pnlTiemposMuertos.Controls.Add(Me.Label18)
        Me.pnlTiemposMuertos.Controls.Add(Me.dgvTiemposMuertos)
        Me.pnlTiemposMuertos.Controls.Add(Me.Panel9)
        Me.pnlTiemposMuertos.Location = New System.Drawing.Point(639, 90)
        Me.pnlTiemposMuertos.Name = "pnlTiemposMuertos"
        Me.pnlTiemposMuertos.Size = New System.Drawing.Size(631, 97)
        Me.pnlTiemposMuertos.TabIndex = 5
        Me.pnlTiemposMuertos.Visible = False
        '
        'dtpTiempoME
        '
        Me.dtpTiempoME.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTiempoME.Location = New System.Drawing.Point(7, 41)
        Me.dtpTiempoME.MinDate = New Date(2017, 2, 20, 0, 50, 0, 0)
        Me.dtpTiempoME.Name = "dtpTiempoME"
        Me.dtpTiempoME.Size = New System.Drawing.Size(98, 20)
        Me.dtpTiempoME.TabIndex = 28
        '
        'txtTotalTME
        '
        Me.txtTotalTME.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTotalTME.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalTME.Enabled = False
        Me.txtTotalTME.Location = New System.Drawing.Point(-678, -17)
        Me.txtTotalTME.Name = "txtTotalTME"
        Me.txtTotalTME.Size = New System.Drawing.Size(1308, 14)
        Me.txtTotalTME.TabIndex = 24
        Me.txtTotalTME.Text = "0,00"
        Me.txtTotalTME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Location = New System.Drawing.Point(-710, -227)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1343, 1)
        Me.Panel13.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(-142, 2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 14)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Total Horas"
        '
        'cboTiempoMuerto
        '
        Me.cboTiempoMuerto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTiempoMuerto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTiempoMuerto.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cboTiempoMuerto.DisplayMember = "Descrip"
        Me.cboTiempoMuerto.DropDownWidth = 404
        Me.cboTiempoMuerto.Location = New System.Drawing.Point(334, 26)
        Me.cboTiempoMuerto.MaxDropDownItems = 5
        Me.cboTiempoMuerto.Name = "cboTiempoMuerto"
        Me.cboTiempoMuerto.Size = New System.Drawing.Size(298, 21)
        Me.cboTiempoMuerto.TabIndex = 31
        Me.cboTiempoMuerto.ValueMember = "IDENT"
        '
        'txtTiempoME
        '
        Me.txtTiempoME.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTiempoME.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTiempoME.Location = New System.Drawing.Point(-4, 28)
        Me.txtTiempoME.Name = "txtTiempoME"
        Me.txtTiempoME.Size = New System.Drawing.Size(335, 13)
        Me.txtTiempoME.TabIndex = 26
        Me.txtTiempoME.Text = "0.00"
        Me.txtTiempoME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTituloTME
        '
        Me.lblTituloTME.AutoSize = True
        Me.lblTituloTME.BackColor = System.Drawing.Color.Transparent
        Me.lblTituloTME.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloTME.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblTituloTME.Location = New System.Drawing.Point(11, 3)
        Me.lblTituloTME.Name = "lblTituloTME"
        Me.lblTituloTME.Size = New System.Drawing.Size(0, 17)
        Me.lblTituloTME.TabIndex = 27
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Location = New System.Drawing.Point(-860, -18)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1509, 3)
        Me.Panel11.TabIndex = 29
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(253, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 14)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Motivo"
        '
        'dgvTiemposMuertos
        '
        Me.dgvTiemposMuertos.AllowUserToAddRows = False
        Me.dgvTiemposMuertos.AllowUserToDeleteRows = False
        Me.dgvTiemposMuertos.AllowUserToOrderColumns = True
        Me.dgvTiemposMuertos.AllowUserToResizeColumns = False
        Me.dgvTiemposMuertos.AllowUserToResizeRows = False
        Me.dgvTiemposMuertos.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvTiemposMuertos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvTiemposMuertos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTiemposMuertos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTiemposMuertos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTiemposMuertos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvFecha, Me.dgvHoras, Me.dgvMotivo, Me.dgvident, Me.dgvidentpp, Me.dgvidenttc, Me.dgvtipo})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTiemposMuertos.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTiemposMuertos.Location = New System.Drawing.Point(-299, 23)
        Me.dgvTiemposMuertos.MultiSelect = False
        Me.dgvTiemposMuertos.Name = "dgvTiemposMuertos"
        Me.dgvTiemposMuertos.ReadOnly = True
    End Sub

End Class
