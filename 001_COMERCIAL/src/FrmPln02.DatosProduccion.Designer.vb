Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabOP.Size = New System.Drawing.Size(499, 355)
        Me.tabOP.TabIndex = 20
        Me.tabOP.Text = "Orden de Producción"
        '
        'txtSerieDoc
        '
        Me.txtSerieDoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSerieDoc.Location = New System.Drawing.Point(83, 130)
        Me.txtSerieDoc.Name = "txtSerieDoc"
        Me.txtSerieDoc.Size = New System.Drawing.Size(140, 20)
        Me.txtSerieDoc.TabIndex = 321
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1, 132)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(76, 18)
        Me.Label23.TabIndex = 320
        Me.Label23.Text = "Serie documento"
        '
        'rbtBuscar
        '
        Me.rbtBuscar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.rbtBuscar.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.rbtBuscar.Location = New System.Drawing.Point(243, 130)
        Me.rbtBuscar.Name = "rbtBuscar"
        Me.rbtBuscar.Size = New System.Drawing.Size(47, 22)
        Me.rbtBuscar.TabIndex = 319
        Me.rbtBuscar.Text = "Buscar"
        Me.rbtBuscar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rbtBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rbtBuscar.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(200, 259)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 318
        Me.Label19.Text = "RH"
        Me.Label19.Visible = False
        '
        'TxtRecursoHumano
        '
        Me.TxtRecursoHumano.Location = New System.Drawing.Point(221, 257)
        Me.TxtRecursoHumano.Name = "TxtRecursoHumano"
        Me.TxtRecursoHumano.Size = New System.Drawing.Size(87, 20)
        Me.TxtRecursoHumano.TabIndex = 317
        Me.TxtRecursoHumano.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(170, 364)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(115, 13)
        Me.Label21.TabIndex = 313
        Me.Label21.Text = "Tiempo Extra"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(208, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 13)
        Me.Label10.TabIndex = 312
        Me.Label10.Text = "Motivo de Reprogramación"
        '
        'txtobservaciones
        '
        Me.txtobservaciones.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtobservaciones.Enabled = False
        Me.txtobservaciones.Location = New System.Drawing.Point(350, 150)
        Me.txtobservaciones.Multiline = True
        Me.txtobservaciones.Name = "txtobservaciones"
        Me.txtobservaciones.ReadOnly = True
        Me.txtobservaciones.Size = New System.Drawing.Size(146, 33)
        Me.txtobservaciones.TabIndex = 311
        '
        'TxtcantidadP_Ant
        '
        Me.txtCantidadp_Ant.Location = New System.Drawing.Point(422, 364)
        Me.txtCantidadp_Ant.Name = "txtCantidadp_Ant"
        Me.txtCantidadp_Ant.Size = New System.Drawing.Size(57, 20)
        Me.txtCantidadp_Ant.TabIndex = 299
        Me.txtCantidadp_Ant.Visible = False
        '
        'Txtrh
        '
        Me.txtRH.Location = New System.Drawing.Point(196, 168)
        Me.txtRH.Name = "txtRH"
        Me.txtRH.Size = New System.Drawing.Size(53, 20)
        Me.txtRH.TabIndex = 306
        Me.txtRH.Visible = False
        '
        'txtDiaAdicional
        '
        Me.txtDiaAdicional.Location = New System.Drawing.Point(170, 156)
        Me.txtDiaAdicional.Name = "txtDiaAdicional"
        Me.txtDiaAdicional.Size = New System.Drawing.Size(60, 20)
        Me.txtDiaAdicional.TabIndex = 300
        Me.txtDiaAdicional.Visible = False
        '
        'txtIdGTurnos
        '
        Me.txtIdGTurnos.Location = New System.Drawing.Point(263, 86)
        Me.txtIdGTurnos.Name = "txtIdGTurnos"
        Me.txtIdGTurnos.Size = New System.Drawing.Size(63, 20)
        Me.txtIdGTurnos.TabIndex = 304
        Me.txtIdGTurnos.Text = "0"
        Me.txtIdGTurnos.Visible = False
        '
        'txtMRP
        '
        Me.txtMRP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMRP.Enabled = False
        Me.txtMRP.Location = New System.Drawing.Point(64, 345)
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.ReadOnly = True
        Me.txtMRP.Size = New System.Drawing.Size(60, 20)
        Me.txtMRP.TabIndex = 298
        '
        'cboMotivoHE
        '
        Me.cboMotivoHE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboMotivoHE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMotivoHE.BackColor = System.Drawing.SystemColors.Window
        Me.cboMotivoHE.CausesValidation = False
        Me.cboMotivoHE.DisplayMember = "Descrip"
        Me.cboMotivoHE.DropDownWidth = 80
        Me.cboMotivoHE.Location = New System.Drawing.Point(221, 301)
        Me.cboMotivoHE.MaxDropDownItems = 25
        Me.cboMotivoHE.Name = "cboMotivoHE"
        Me.cboMotivoHE.Size = New System.Drawing.Size(141, 21)
        Me.cboMotivoHE.TabIndex = 296
        Me.cboMotivoHE.ValueMember = "Ident"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(170, 303)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 13)
        Me.Label17.TabIndex = 295
        Me.Label17.Text = "Tiempo Muerto"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(214, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 293
        Me.Label9.Text = "Tiempo Requerido"
        '
        'lblRequerimientos
        '
        Me.lblRequerimientos.AutoSize = True
        Me.lblRequerimientos.BackColor = System.Drawing.Color.Transparent
        Me.lblRequerimientos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequerimientos.Location = New System.Drawing.Point(150, 241)
        Me.lblRequerimientos.Name = "lblRequerimientos"
        Me.lblRequerimientos.Size = New System.Drawing.Size(115, 13)
        Me.lblRequerimientos.TabIndex = 292
        Me.lblRequerimientos.Text = "Requerimientos"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(150, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 13)
        Me.Label8.TabIndex = 291
        Me.Label8.Text = "Asignación de Fechas"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(155, 365)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 307
        Me.Label13.Text = "Producirp_ant"
        Me.Label13.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 218)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 288
        Me.Label7.Text = "Producción"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(180, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 13)
        Me.Label16.TabIndex = 303
        Me.Label16.Text = "DiaAdicional"
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(205, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 302
        Me.Label15.Text = "IdGTurnos"
        Me.Label15.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(171, 290)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 294
        Me.Label12.Text = "RH"
        Me.Label12.Visible = False
        '
        'rbtEmbarque
        '
        Me.rbtEmbarque.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtEmbarque.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtEmbarque.Checked = True
        Me.rbtEmbarque.Image = My.Resources.Resources.Embarque
        Me.rbtEmbarque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtEmbarque.Location = New System.Drawing.Point(171, 4)
        Me.rbtEmbarque.Name = "rbtEmbarque"
        Me.rbtEmbarque.Size = New System.Drawing.Size(65, 26)
        Me.rbtEmbarque.TabIndex = 277
        Me.rbtEmbarque.TabStop = True
        Me.rbtEmbarque.Text = "Embarque"
        Me.rbtEmbarque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtEmbarque.UseVisualStyleBackColor = True
        Me.rbtEmbarque.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(251, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 290
        Me.Label3.Text = "Datos de la semana"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(147, 335)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 284
        Me.Label6.Text = "Recursos"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(32, 347)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 297
        Me.Label14.Text = "MRP"
        '
        'pnlSerie
        '
        Me.pnlSerie.BackColor = System.Drawing.Color.Transparent
        Me.pnlSerie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSerie.Controls.Add(Me.txtSerie)
        Me.pnlSerie.Controls.Add(Me.Panel27)
        Me.pnlSerie.Controls.Add(Me.txtSufijo)
        Me.pnlSerie.Controls.Add(Me.Label11)
        Me.pnlSerie.Controls.Add(Me.Label5)
        Me.pnlSerie.Location = New System.Drawing.Point(2, 47)
        Me.pnlSerie.Name = "pnlSerie"
        Me.pnlSerie.Size = New System.Drawing.Size(114, 35)
        Me.pnlSerie.TabIndex = 310
        '
        'txtSerie
        '
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(34, 13)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(43, 20)
        Me.txtSerie.TabIndex = 259
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Location = New System.Drawing.Point(74, 1)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(38, 31)
        Me.Panel27.TabIndex = 289
        '
        'txtSufijo
        '
        Me.txtSufijo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSufijo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSufijo.Enabled = False
        Me.txtSufijo.Location = New System.Drawing.Point(75, 10)
        Me.txtSufijo.Name = "txtSufijo"
        Me.txtSufijo.ReadOnly = True
        Me.txtSufijo.Size = New System.Drawing.Size(33, 16)
        Me.txtSufijo.TabIndex = 148
        Me.txtSufijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(76, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Sufijo"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(32, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 11)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Parc. Planeadas"
        '
        'pnlFechaE
        '
        Me.pnlFechaE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlFechaE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFechaE.Controls.Add(Me.Panel25)
        Me.pnlFechaE.Controls.Add(Me.lblFechaE)
        Me.pnlFechaE.Controls.Add(Me.txtFechaE)
        Me.pnlFechaE.Location = New System.Drawing.Point(116, 1)
        Me.pnlFechaE.Name = "pnlFechaE"
        Me.pnlFechaE.Size = New System.Drawing.Size(96, 70)
        Me.pnlFechaE.TabIndex = 286
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Location = New System.Drawing.Point(49, 1)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(44, 65)
        Me.Panel25.TabIndex = 290
        '
        'lblFechaE
        '
        Me.lblFechaE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblFechaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaE.Location = New System.Drawing.Point(4, 18)
        Me.lblFechaE.Name = "lblFechaE"
        Me.lblFechaE.Size = New System.Drawing.Size(40, 47)
        Me.lblFechaE.TabIndex = 289
        Me.lblFechaE.Text = "Fecha de Entrega"
        '
        'txtFechaE
        '
        Me.txtFechaE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFechaE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFechaE.Enabled = False
        Me.txtFechaE.Location = New System.Drawing.Point(-75, 30)
        Me.txtFechaE.Name = "txtFechaE"
        Me.txtFechaE.ReadOnly = True
        Me.txtFechaE.Size = New System.Drawing.Size(47, 30)
        Me.txtFechaE.TabIndex = 142
        Me.txtFechaE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlpxhl
        '
        Me.pnlpxhl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlpxhl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlpxhl.Location = New System.Drawing.Point(327, 135)
        Me.pnlpxhl.Name = "pnlpxhl"
        Me.pnlpxhl.Size = New System.Drawing.Size(199, 23)
        Me.pnlpxhl.TabIndex = 305
        Me.pnlpxhl.Visible = False
        '
        'pnlproduccion
        '
        Me.pnlproduccion.AutoSize = True
        Me.pnlproduccion.BackColor = System.Drawing.Color.Transparent
        Me.pnlproduccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlproduccion.Controls.Add(Me.cmdF3TE)
        Me.pnlproduccion.Controls.Add(Me.txtextra)
        Me.pnlproduccion.Controls.Add(Me.Label20)
        Me.pnlproduccion.Controls.Add(Me.Panel8)
        Me.pnlproduccion.Controls.Add(Me.cmdF3TM)
        Me.pnlproduccion.Controls.Add(Me.txtTMuerto)
        Me.pnlproduccion.Controls.Add(Me.lblHExtras)
        Me.pnlproduccion.Controls.Add(Me.txtHTotales)
        Me.pnlproduccion.Controls.Add(Me.Panel17)
        Me.pnlproduccion.Controls.Add(Me.txtTAdicional)
        Me.pnlproduccion.Controls.Add(Me.lblHTotales)
        Me.pnlproduccion.Controls.Add(Me.Panel16)
        Me.pnlproduccion.Controls.Add(Me.txtDTotales)
        Me.pnlproduccion.Controls.Add(Me.lblTDiarios)
        Me.pnlproduccion.Controls.Add(Me.lblDtotales)
        Me.pnlproduccion.Controls.Add(Me.Panel12)
        Me.pnlproduccion.Controls.Add(Me.Panel14)
        Me.pnlproduccion.Location = New System.Drawing.Point(3, 21)
        Me.pnlproduccion.Name = "pnlproduccion"
        Me.pnlproduccion.Size = New System.Drawing.Size(494, 52)
        Me.pnlproduccion.TabIndex = 287
        '
        'cmdF3TE
        '
        Me.cmdF3TE.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF3TE.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdF3TE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdF3TE.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3TE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3TE.Location = New System.Drawing.Point(359, 53)
        Me.cmdF3TE.Name = "cmdF3TE"
        Me.cmdF3TE.Size = New System.Drawing.Size(42, 28)
        Me.cmdF3TE.TabIndex = 276
        Me.cmdF3TE.Text = "F3"
        Me.cmdF3TE.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cmdF3TE.UseVisualStyleBackColor = True
        Me.cmdF3TE.Visible = False
        '
        'txtextra
        '
        Me.txtextra.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtextra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtextra.Enabled = False
        Me.txtextra.Location = New System.Drawing.Point(362, 23)
        Me.txtextra.Name = "txtextra"
        Me.txtextra.Size = New System.Drawing.Size(39, 30)
        Me.txtextra.TabIndex = 265
        Me.txtextra.Text = "0"
        Me.txtextra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtextra.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(344, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 263
        Me.Label20.Text = "Tiempo Extra"
        Me.Label20.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(324, 18)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(164, 62)
        Me.Panel8.TabIndex = 266
        '
        'cmdF3TM
        '
        Me.cmdF3TM.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF3TM.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdF3TM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdF3TM.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3TM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3TM.Location = New System.Drawing.Point(122, 20)
        Me.cmdF3TM.Name = "cmdF3TM"
        Me.cmdF3TM.Size = New System.Drawing.Size(36, 26)
        Me.cmdF3TM.TabIndex = 323
        Me.cmdF3TM.Text = "F3"
        Me.cmdF3TM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3TM.UseVisualStyleBackColor = True
        '
        'txtTMuerto
        '
        Me.txtTMuerto.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTMuerto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTMuerto.Enabled = False
        Me.txtTMuerto.Location = New System.Drawing.Point(162, 12)
        Me.txtTMuerto.Name = "txtTMuerto"
        Me.txtTMuerto.Size = New System.Drawing.Size(54, 30)
        Me.txtTMuerto.TabIndex = 322
        Me.txtTMuerto.Text = "0"
        Me.txtTMuerto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHExtras
        '
        Me.lblHExtras.AutoSize = True
        Me.lblHExtras.BackColor = System.Drawing.Color.Transparent
        Me.lblHExtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHExtras.Location = New System.Drawing.Point(129, 0)
        Me.lblHExtras.Name = "lblHExtras"
        Me.lblHExtras.Size = New System.Drawing.Size(91, 13)
        Me.lblHExtras.TabIndex = 255
        Me.lblHExtras.Text = "Tiempo Muerto"
        '
        'txtHTotales
        '
        Me.txtHTotales.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHTotales.Enabled = False
        Me.txtHTotales.Location = New System.Drawing.Point(241, 13)
        Me.txtHTotales.Name = "txtHTotales"
        Me.txtHTotales.Size = New System.Drawing.Size(86, 30)
        Me.txtHTotales.TabIndex = 254
        Me.txtHTotales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Location = New System.Drawing.Point(219, 18)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(107, 62)
        Me.Panel17.TabIndex = 257
        '
        'txtTAdicional
        '
        Me.txtTAdicional.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTAdicional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAdicional.Enabled = False
        Me.txtTAdicional.Location = New System.Drawing.Point(8, 25)
        Me.txtTAdicional.Name = "txtTAdicional"
        Me.txtTAdicional.ReadOnly = True
        Me.txtTAdicional.Size = New System.Drawing.Size(64, 32)
        Me.txtTAdicional.TabIndex = 264
        Me.txtTAdicional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHTotales
        '
        Me.lblHTotales.AutoSize = True
        Me.lblHTotales.BackColor = System.Drawing.Color.Transparent
        Me.lblHTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHTotales.Location = New System.Drawing.Point(258, 3)
        Me.lblHTotales.Name = "lblHTotales"
        Me.lblHTotales.Size = New System.Drawing.Size(83, 11)
        Me.lblHTotales.TabIndex = 262
        Me.lblHTotales.Text = "Horas Totales"
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(9, 14)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(122, 65)
        Me.Panel16.TabIndex = 269
        '
        'txtDTotales
        '
        Me.txtDTotales.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDTotales.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDTotales.Enabled = False
        Me.txtDTotales.Location = New System.Drawing.Point(12, 45)
        Me.txtDTotales.Name = "txtDTotales"
        Me.txtDTotales.ReadOnly = True
        Me.txtDTotales.Size = New System.Drawing.Size(104, 18)
        Me.txtDTotales.TabIndex = 253
        Me.txtDTotales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTDiarios
        '
        Me.lblTDiarios.AutoSize = True
        Me.lblTDiarios.BackColor = System.Drawing.Color.Transparent
        Me.lblTDiarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDiarios.Location = New System.Drawing.Point(8, 3)
        Me.lblTDiarios.Name = "lblTDiarios"
        Me.lblTDiarios.Size = New System.Drawing.Size(103, 13)
        Me.lblTDiarios.TabIndex = 251
        Me.lblTDiarios.Text = "Ciclos Adicionales"
        '
        'lblDtotales
        '
        Me.lblDtotales.AutoSize = True
        Me.lblDtotales.BackColor = System.Drawing.Color.Transparent
        Me.lblDtotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtotales.Location = New System.Drawing.Point(42, 32)
        Me.lblDtotales.Name = "lblDtotales"
        Me.lblDtotales.Size = New System.Drawing.Size(71, 13)
        Me.lblDtotales.TabIndex = 259
        Me.lblDtotales.Text = "Días Totales"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(5, 20)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(137, 47)
        Me.Panel12.TabIndex = 268
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(214, 18)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(116, 31)
        Me.Panel14.TabIndex = 261
        '
        'pnlpxh
        '
        Me.pnlpxh.AutoSize = True
        Me.pnlpxh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlpxh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlpxh.Controls.Add(Me.Label1)
        Me.pnlpxh.Controls.Add(Me.Panel15)
        Me.pnlpxh.Controls.Add(Me.txtpxHora)
        Me.pnlpxh.Location = New System.Drawing.Point(208, 1)
        Me.pnlpxh.Name = "pnlpxh"
        Me.pnlpxh.Size = New System.Drawing.Size(142, 54)
        Me.pnlpxh.TabIndex = 300
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Piezas X Hora"
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Location = New System.Drawing.Point(4, 13)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(137, 37)
        Me.Panel15.TabIndex = 77
        '
        'txtpxHora
        '
        Me.txtpxHora.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtpxHora.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpxHora.Enabled = False
        Me.txtpxHora.Location = New System.Drawing.Point(19, 23)
        Me.txtpxHora.Name = "txtpxHora"
        Me.txtpxHora.ReadOnly = True
        Me.txtpxHora.Size = New System.Drawing.Size(107, 20)
        Me.txtpxHora.TabIndex = 55
        Me.txtpxHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlObservacionesl
        '
        Me.pnlObservacionesl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlObservacionesl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlObservacionesl.Controls.Add(Me.lblObservaciones)
        Me.pnlObservacionesl.Location = New System.Drawing.Point(63, 273)
        Me.pnlObservacionesl.Name = "pnlObservacionesl"
        Me.pnlObservacionesl.Size = New System.Drawing.Size(157, 29)
        Me.pnlObservacionesl.TabIndex = 260
        '
        'lblObservaciones
        '
        Me.lblObservaciones.AutoSize = True
        Me.lblObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservaciones.Location = New System.Drawing.Point(18, 9)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(123, 26)
        Me.lblObservaciones.TabIndex = 5
        Me.lblObservaciones.Text = "Observaciones"
        '
        'CboMotivoS
        '
        Me.CboMotivoS.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CboMotivoS.DisplayMember = "Descrip"
        Me.CboMotivoS.Location = New System.Drawing.Point(171, 200)
        Me.CboMotivoS.Name = "CboMotivoS"
        Me.CboMotivoS.Size = New System.Drawing.Size(165, 21)
        Me.CboMotivoS.TabIndex = 157
        Me.CboMotivoS.ValueMember = "ident"
        '
        'cmdSuspender
        '
        Me.cmdSuspender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSuspender.Location = New System.Drawing.Point(255, 161)
        Me.cmdSuspender.Name = "cmdSuspender"
        Me.cmdSuspender.Size = New System.Drawing.Size(81, 35)
        Me.cmdSuspender.TabIndex = 25
        Me.cmdSuspender.Text = "Suspender Pedido"
        Me.cmdSuspender.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(199, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Motivo de Suspensión"
        '
        'grdPartidas
        '
        Me.grdPartidas.AllowUserToAddRows = False
        Me.grdPartidas.AllowUserToDeleteRows = False
        Me.grdPartidas.AllowUserToOrderColumns = True
        Me.grdPartidas.AllowUserToResizeColumns = False
        Me.grdPartidas.AllowUserToResizeRows = False
        Me.grdPartidas.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.grdPartidas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdPartidas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedVertical
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.False
        Me.grdPartidas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.grdPartidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPartidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CCODIGOP01, Me.CNOMBREP01, Me.ASIGNA_T, Me.FINICIAL, Me.TINICIAL, Me.FFINAL, Me.TFINAL, Me.SERIE, Me.IDPRODU01, Me.CANTIDAD, Me.CANTIDAD_U, Me.RESERVADO, Me.PRODUCIR, Me.TOTALPROD, Me.MOLDE, Me.MAQUINA, Me.BTCAMBIOM, Me.SUFIJO, Me.IDENT, Me.CODIGO, Me.ORDEN, Me.FOLIO, Me.BMANTO, Me.BNOLABORAL, Me.PXHORA, Me.PROCESO, Me.SECCION, Me.UNIDAD, Me.PADRE, Me.RECHUMANO, Me.MRP, Me.CTEXTOEX01, Me.CIMPORTE01, Me.CANCEL_VIR, Me.IDPRODU01B, Me.PRODUCTO, Me.CFECHAEX01, Me.DURHORAS, Me.Horas_ext, Me.CIDVALOR04, Me.CIDMOVIM01, Me.DIAS, Me.TURNOS, Me.TURNO_EX, Me.SALIDA_ACT, Me.GOP, Me.Secuencia, Me.MovDestino, Me.TMuerto, Me.TIPODOC})
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.grdPartidas.DefaultCellStyle = DataGridViewCellStyle48
        Me.grdPartidas.Location = New System.Drawing.Point(24, 49)
        Me.grdPartidas.MultiSelect = False
        Me.grdPartidas.Name = "grdPartidas"
        Me.grdPartidas.ReadOnly = True
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.grdPartidas.RowHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.grdPartidas.RowHeadersVisible = False
        Me.grdPartidas.RowHeadersWidth = 51
        Me.grdPartidas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPartidas.Size = New System.Drawing.Size(444, 103)
        Me.grdPartidas.StandardTab = True
        Me.grdPartidas.TabIndex = 271
        '
        'ASIGNA_T
        '
        Me.ASIGNA_T.DataPropertyName = "ASIGNA_T"
        Me.ASIGNA_T.HeaderText = "Asig"
        Me.ASIGNA_T.Name = "ASIGNA_T"
        Me.ASIGNA_T.ReadOnly = True
        Me.ASIGNA_T.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ASIGNA_T.ThreeState = True
        Me.ASIGNA_T.Width = 50
        '
        'pnlRecursos
        '
        Me.pnlRecursos.AutoSize = True
        Me.pnlRecursos.BackColor = System.Drawing.Color.Transparent
    End Sub

End Class
