Partial Class FrmVts08
    Inherits System.Windows.Forms.Form

#Region "CODIGO GENERADO POR EL DISEÑADOR DE WINDOWS FORMS"
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVts08))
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
        Me.btnFolio.Location = New System.Drawing.Point(665, 25)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(81, 26)
        Me.btnFolio.TabIndex = 88
        Me.btnFolio.Text = "F3"
        Me.btnFolio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolio.UseVisualStyleBackColor = True
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolio.Location = New System.Drawing.Point(512, 24)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(154, 23)
        Me.txtFolio.TabIndex = 2
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(450, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(218, 18)
        Me.Panel2.TabIndex = 86
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(637, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Dirección Fiscal"
        '
        'TxtDirCli
        '
        Me.TxtDirCli.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDirCli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtDirCli.Enabled = False
        Me.TxtDirCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDirCli.Location = New System.Drawing.Point(450, 48)
        Me.TxtDirCli.Name = "TxtDirCli"
        Me.TxtDirCli.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDirCli.Size = New System.Drawing.Size(217, 81)
        Me.TxtDirCli.TabIndex = 84
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(335, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "RFC"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Location = New System.Drawing.Point(338, 68)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(330, 18)
        Me.Panel12.TabIndex = 82
        '
        'TxtRfc
        '
        Me.TxtRfc.BackColor = System.Drawing.SystemColors.Control
        Me.TxtRfc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtRfc.Enabled = False
        Me.TxtRfc.Location = New System.Drawing.Point(346, 69)
        Me.TxtRfc.Name = "TxtRfc"
        Me.TxtRfc.Size = New System.Drawing.Size(317, 13)
        Me.TxtRfc.TabIndex = 81
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Location = New System.Drawing.Point(118, 68)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(216, 18)
        Me.Panel11.TabIndex = 80
        '
        'TxtNombre
        '
        Me.TxtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNombre.Enabled = False
        Me.TxtNombre.Location = New System.Drawing.Point(120, 69)
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Size = New System.Drawing.Size(213, 13)
        Me.TxtNombre.TabIndex = 79
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Location = New System.Drawing.Point(2, 68)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(113, 18)
        Me.Panel10.TabIndex = 78
        '
        'TxtCodigo
        '
        Me.TxtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.TxtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtCodigo.Location = New System.Drawing.Point(4, 69)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.Size = New System.Drawing.Size(110, 14)
        Me.TxtCodigo.TabIndex = 77
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(10, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Nombre"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(35, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Código"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(10, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Fecha"
        '
        'grbDetalle
        '
        Me.grbDetalle.Controls.Add(Me.btnDivProd)
        Me.grbDetalle.Controls.Add(Me.Label65)
        Me.grbDetalle.Controls.Add(Me.dtpFechaProd)
        Me.grbDetalle.Controls.Add(Me.PicCred)
        Me.grbDetalle.Controls.Add(Me.picDir)
        Me.grbDetalle.Controls.Add(Me.picRef)
        Me.grbDetalle.Controls.Add(Me.btnCred)
        Me.grbDetalle.Controls.Add(Me.btnDir)
        Me.grbDetalle.Controls.Add(Me.btnRef)
        Me.grbDetalle.Controls.Add(Me.btnGrid)
        Me.grbDetalle.Controls.Add(Me.Panel8)
        Me.grbDetalle.Controls.Add(Me.DgvPedidos)
        Me.grbDetalle.Enabled = False
        Me.grbDetalle.Location = New System.Drawing.Point(2, 164)
        Me.grbDetalle.Name = "grbDetalle"
        Me.grbDetalle.Size = New System.Drawing.Size(775, 343)
        Me.grbDetalle.TabIndex = 73
        Me.grbDetalle.TabStop = False
        '
        'btnDivProd
        '
        Me.btnDivProd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDivProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDivProd.Image = CType(resources.GetObject("btnDivProd.Image"), System.Drawing.Image)
        Me.btnDivProd.Location = New System.Drawing.Point(646, 35)
        Me.btnDivProd.Name = "btnDivProd"
        Me.btnDivProd.Size = New System.Drawing.Size(17, 22)
        Me.btnDivProd.TabIndex = 6
        Me.btnDivProd.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Red
        Me.Label65.Location = New System.Drawing.Point(570, 17)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(112, 13)
        Me.Label65.TabIndex = 95
        Me.Label65.Text = "Supr. Elimina registro"
        '
        'dtpFechaProd
        '
        Me.dtpFechaProd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaProd.Location = New System.Drawing.Point(547, 34)
        Me.dtpFechaProd.Name = "dtpFechaProd"
        Me.dtpFechaProd.Size = New System.Drawing.Size(98, 22)
        Me.dtpFechaProd.TabIndex = 0
        Me.dtpFechaProd.Visible = False
        '
        'PicCred
        '
        Me.PicCred.Image = My.Resources.Resources.tick_circle
        Me.PicCred.Location = New System.Drawing.Point(178, 15)
        Me.PicCred.Name = "PicCred"
        Me.PicCred.Size = New System.Drawing.Size(23, 16)
        Me.PicCred.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCred.TabIndex = 93
        Me.PicCred.TabStop = False
        Me.PicCred.Visible = False
        '
        'picDir
        '
        Me.picDir.Image = My.Resources.Resources.tick_circle
        Me.picDir.Location = New System.Drawing.Point(178, 40)
        Me.picDir.Name = "picDir"
        Me.picDir.Size = New System.Drawing.Size(23, 16)
        Me.picDir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDir.TabIndex = 91
        Me.picDir.TabStop = False
        Me.picDir.Visible = False
        '
        'picRef
        '
        Me.picRef.Image = My.Resources.Resources.tick_circle
        Me.picRef.Location = New System.Drawing.Point(178, 65)
        Me.picRef.Name = "picRef"
        Me.picRef.Size = New System.Drawing.Size(64, 16)
        Me.picRef.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRef.TabIndex = 89
        Me.picRef.TabStop = False
        Me.picRef.Visible = False
        '
        'btnCred
        '
        Me.btnCred.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCred.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCred.Image = CType(resources.GetObject("btnCred.Image"), System.Drawing.Image)
        Me.btnCred.Location = New System.Drawing.Point(105, 10)
        Me.btnCred.Name = "btnCred"
        Me.btnCred.Size = New System.Drawing.Size(151, 22)
        Me.btnCred.TabIndex = 92
        Me.btnCred.UseVisualStyleBackColor = True
        Me.btnCred.Visible = False
        '
        'btnDir
        '
        Me.btnDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDir.Image = My.Resources.Resources.paper_bag_label
        Me.btnDir.Location = New System.Drawing.Point(105, 35)
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(151, 22)
        Me.btnDir.TabIndex = 90
        Me.btnDir.UseVisualStyleBackColor = True
        '
        'btnRef
        '
        Me.btnRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRef.Image = My.Resources.Resources.edit_signiture
        Me.btnRef.Location = New System.Drawing.Point(105, 60)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(151, 22)
        Me.btnRef.TabIndex = 1
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'btnGrid
        '
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGrid.Location = New System.Drawing.Point(2, 55)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(100, 26)
        Me.btnGrid.TabIndex = 42
        Me.btnGrid.UseVisualStyleBackColor = True
        Me.btnGrid.Visible = False
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(570, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(197, 28)
        Me.Panel8.TabIndex = 52
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(12, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(171, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Detalles de Documento"
        '
        'DgvPedidos
        '
        Me.DgvPedidos.AllowUserToAddRows = False
        Me.DgvPedidos.AllowUserToDeleteRows = False
        Me.DgvPedidos.AllowUserToResizeColumns = False
        Me.DgvPedidos.AllowUserToResizeRows = False
        Me.DgvPedidos.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvPedidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPedidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ccodigo, Me.Cnombre, Me.Calmacen, Me.Ccantidad, Me.Cunidad, Me.Cexistencias, Me.Cprecio, Me.Cneto, Me.Cdescuento1, Me.Cdescuento2, Me.CporcenIva, Me.CIva, Me.Ctotal, Me.CReferencia, Me.CcomVenta, Me.Ctexto1, Me.Ctexto2, Me.Ctexto3, Me.Cfechaext, Me.Cimporte1, Me.Cimporte2, Me.Cimporte3, Me.Cimporte4, Me.Csegcont, Me.Cobserv, Me.CidMov})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvPedidos.DefaultCellStyle = DataGridViewCellStyle26
        Me.DgvPedidos.Location = New System.Drawing.Point(3, 90)
        Me.DgvPedidos.Name = "DgvPedidos"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DgvPedidos.RowHeadersVisible = False
        Me.DgvPedidos.RowHeadersWidth = 20
        Me.DgvPedidos.Size = New System.Drawing.Size(772, 221)
        Me.DgvPedidos.TabIndex = 39
        '
        'Ccodigo
        '
        Me.Ccodigo.HeaderText = "Código"
        Me.Ccodigo.Name = "Ccodigo"
        Me.Ccodigo.Width = 65
        '
        'Cnombre
        '
        Me.Cnombre.HeaderText = "Nombre"
        Me.Cnombre.Name = "Cnombre"
        Me.Cnombre.Visible = False
        Me.Cnombre.Width = 227
        '
        'Calmacen
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N3"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.Calmacen.DefaultCellStyle = DataGridViewCellStyle28
        Me.Calmacen.HeaderText = "Almacén"
        Me.Calmacen.Name = "Calmacen"
        Me.Calmacen.Visible = False
        Me.Calmacen.Width = 58
        '
        'Ccantidad
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ccantidad.DefaultCellStyle = DataGridViewCellStyle29
        Me.Ccantidad.HeaderText = "Cantidad"
        Me.Ccantidad.Name = "Ccantidad"
        Me.Ccantidad.Visible = False
        Me.Ccantidad.Width = 50
        '
        'Cunidad
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cunidad.DefaultCellStyle = DataGridViewCellStyle30
        Me.Cunidad.HeaderText = "Unidad"
        Me.Cunidad.Name = "Cunidad"
        Me.Cunidad.Visible = False
        Me.Cunidad.Width = 54
        '
        'Cexistencias
        '
        Me.Cexistencias.HeaderText = "Existencia"
        Me.Cexistencias.Name = "Cexistencias"
        Me.Cexistencias.Visible = False
        '
        'Cprecio
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cprecio.DefaultCellStyle = DataGridViewCellStyle31
        Me.Cprecio.HeaderText = "Precio"
        Me.Cprecio.Name = "Cprecio"
        Me.Cprecio.ReadOnly = True
        Me.Cprecio.Visible = False
        Me.Cprecio.Width = 65
        '
        'Cneto
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cneto.DefaultCellStyle = DataGridViewCellStyle32
        Me.Cneto.HeaderText = "Neto"
        Me.Cneto.Name = "Cneto"
        Me.Cneto.Visible = False
        Me.Cneto.Width = 60
        '
        'Cdescuento1
        '
        Me.Cdescuento1.HeaderText = "%Descuento"
        Me.Cdescuento1.Name = "Cdescuento1"
        Me.Cdescuento1.Visible = False
        Me.Cdescuento1.Width = 50
        '
        'Cdescuento2
        '
        Me.Cdescuento2.HeaderText = "Descuento"
        Me.Cdescuento2.Name = "Cdescuento2"
        Me.Cdescuento2.Visible = False
        Me.Cdescuento2.Width = 50
        '
        'CporcenIva
        '
        Me.CporcenIva.HeaderText = "% IVA"
        Me.CporcenIva.Name = "CporcenIva"
        Me.CporcenIva.Visible = False
        Me.CporcenIva.Width = 46
        '
        'CIva
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CIva.DefaultCellStyle = DataGridViewCellStyle33
        Me.CIva.HeaderText = "Iva"
        Me.CIva.Name = "CIva"
        Me.CIva.Visible = False
        Me.CIva.Width = 60
        '
        'Ctotal
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ctotal.DefaultCellStyle = DataGridViewCellStyle34
        Me.Ctotal.HeaderText = "Total"
        Me.Ctotal.Name = "Ctotal"
        Me.Ctotal.Visible = False
        Me.Ctotal.Width = 60
        '
        'CReferencia
        '
        Me.CReferencia.HeaderText = "Referencia"
        Me.CReferencia.Name = "CReferencia"
        Me.CReferencia.Visible = False
        Me.CReferencia.Width = 90
        '
        'CcomVenta
        '
        Me.CcomVenta.HeaderText = "ComVenta"
        Me.CcomVenta.Name = "CcomVenta"
        Me.CcomVenta.Visible = False
        Me.CcomVenta.Width = 65
        '
        'Ctexto1
        '
        Me.Ctexto1.HeaderText = "Texto extra1"
        Me.Ctexto1.Name = "Ctexto1"
        Me.Ctexto1.Visible = False
        '
        'Ctexto2
        '
        Me.Ctexto2.HeaderText = "Texto extra2"
        Me.Ctexto2.Name = "Ctexto2"
        Me.Ctexto2.Visible = False
        '
        'Ctexto3
        '
        Me.Ctexto3.HeaderText = "Texto extra3"
        Me.Ctexto3.Name = "Ctexto3"
        Me.Ctexto3.Visible = False
        '
        'Cfechaext
        '
        Me.Cfechaext.HeaderText = "Fecha Cliente"
        Me.Cfechaext.Name = "Cfechaext"
        Me.Cfechaext.Visible = False
        '
        'Cimporte1
        '
        Me.Cimporte1.HeaderText = "Importe extra1"
        Me.Cimporte1.Name = "Cimporte1"
        Me.Cimporte1.Visible = False
        '
        'Cimporte2
        '
        Me.Cimporte2.HeaderText = "Importe extra2"
        Me.Cimporte2.Name = "Cimporte2"
        Me.Cimporte2.Visible = False
        '
        'Cimporte3
        '
        Me.Cimporte3.HeaderText = "Importe extra3"
        Me.Cimporte3.Name = "Cimporte3"
        Me.Cimporte3.Visible = False
        '
        'Cimporte4
        '
        Me.Cimporte4.HeaderText = "Importe extra4"
        Me.Cimporte4.Name = "Cimporte4"
        Me.Cimporte4.Visible = False
        '
        'Csegcont
        '
        Me.Csegcont.HeaderText = "Seg. Cont."
        Me.Csegcont.Name = "Csegcont"
        Me.Csegcont.Visible = False
        '
        'Cobserv
        '
        Me.Cobserv.HeaderText = "Observ."
        Me.Cobserv.Name = "Cobserv"
        Me.Cobserv.Visible = False
        '
        'CidMov
        '
        Me.CidMov.HeaderText = "idMov"
        Me.CidMov.Name = "CidMov"
        Me.CidMov.Visible = False
        '
        'pnlTotales
        '
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.Label73)
        Me.pnlTotales.Controls.Add(Me.Label70)
        Me.pnlTotales.Controls.Add(Me.txtDesc)
        Me.pnlTotales.Controls.Add(Me.Panel36)
        Me.pnlTotales.Controls.Add(Me.txtTotalProd)
        Me.pnlTotales.Controls.Add(Me.Label60)
        Me.pnlTotales.Controls.Add(Me.Panel1)
        Me.pnlTotales.Controls.Add(Me.txtTotal)
        Me.pnlTotales.Controls.Add(Me.txtIva)
        Me.pnlTotales.Controls.Add(Me.txtSub)
        Me.pnlTotales.Controls.Add(Me.Label17)
        Me.pnlTotales.Controls.Add(Me.Label18)
        Me.pnlTotales.Controls.Add(Me.Label19)
        Me.pnlTotales.Controls.Add(Me.Label71)
        Me.pnlTotales.Location = New System.Drawing.Point(18461, 423)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(134, 82)
        Me.pnlTotales.TabIndex = 137
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(170, 6)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(23, 16)
        Me.Label73.TabIndex = 89
        Me.Label73.Text = "+"
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(422, 6)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(87, 18)
        Me.Label70.TabIndex = 76
        Me.Label70.Text = "Total descuento"
        '
        'txtDesc
        '
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesc.Enabled = False
        Me.txtDesc.Location = New System.Drawing.Point(516, 8)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(169, 13)
        Me.txtDesc.TabIndex = 71
        Me.txtDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel36
        '
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Location = New System.Drawing.Point(415, 33)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(270, 2)
        Me.Panel36.TabIndex = 88
        '
        'txtTotalProd
        '
        Me.txtTotalProd.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalProd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalProd.Enabled = False
        Me.txtTotalProd.Location = New System.Drawing.Point(417, 35)
        Me.txtTotalProd.Name = "txtTotalProd"
        Me.txtTotalProd.Size = New System.Drawing.Size(264, 14)
        Me.txtTotalProd.TabIndex = 71
        Me.txtTotalProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(418, 5)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(106, 20)
        Me.Label60.TabIndex = 76
        Me.Label60.Text = "Total de productos"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(275, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(137, 18)
        Me.Panel1.TabIndex = 87
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(277, 7)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(133, 13)
        Me.txtTotal.TabIndex = 71
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIva
        '
        Me.txtIva.BackColor = System.Drawing.SystemColors.Control
        Me.txtIva.Enabled = False
        Me.txtIva.Location = New System.Drawing.Point(133, 6)
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(136, 13)
        Me.txtIva.TabIndex = 70
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSub
        '
        Me.txtSub.BackColor = System.Drawing.SystemColors.Control
        Me.txtSub.Enabled = False
        Me.txtSub.Location = New System.Drawing.Point(8, 1)
        Me.txtSub.Name = "txtSub"
        Me.txtSub.Size = New System.Drawing.Size(116, 14)
        Me.txtSub.TabIndex = 72
        Me.txtSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(266, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 18)
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "Total"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(128, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 20)
        Me.Label18.TabIndex = 76
        Me.Label18.Text = "Total impuesto"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(9, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(108, 20)
        Me.Label19.TabIndex = 73
        Me.Label19.Text = "Subtotal"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(406, 6)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(13, 15)
        Me.Label71.TabIndex = 90
        Me.Label71.Text = "-"
        '
        'pnlRef
        '
        Me.pnlRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRef.Controls.Add(Me.TabControl1)
        Me.pnlRef.Controls.Add(Me.Panel20)
        Me.pnlRef.Location = New System.Drawing.Point(275, 26)
        Me.pnlRef.Name = "pnlRef"
        Me.pnlRef.Size = New System.Drawing.Size(501, 134)
        Me.pnlRef.TabIndex = 138
        Me.pnlRef.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(462, 90)
        Me.TabControl1.TabIndex = 140
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtobserv)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtRef)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(454, 64)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Ref.  y Observ."
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label24.Location = New System.Drawing.Point(200, -5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Observación"
        '
        'txtobserv
        '
        Me.txtobserv.Location = New System.Drawing.Point(200, 12)
        Me.txtobserv.Multiline = True
        Me.txtobserv.Name = "txtobserv"
        Me.txtobserv.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtobserv.Size = New System.Drawing.Size(246, 46)
        Me.txtobserv.TabIndex = 46
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(10, -5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "Referencia"
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(3, 12)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(189, 20)
        Me.txtRef.TabIndex = 44
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dtpFech1)
        Me.TabPage2.Controls.Add(Me.chkFecha)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.chkImp3)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.txtImp3)
        Me.TabPage2.Controls.Add(Me.chkImp2)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.txtImp2)
        Me.TabPage2.Controls.Add(Me.chkImp1)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.txtImp1)
        Me.TabPage2.Controls.Add(Me.chktxtext3)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtExt3)
        Me.TabPage2.Controls.Add(Me.chkTxtExt2)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtExt2)
        Me.TabPage2.Controls.Add(Me.chkOrdComp)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtExt1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(454, 64)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "Campos Extras"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dtpFech1
        '
        Me.dtpFech1.Enabled = False
        Me.dtpFech1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFech1.Location = New System.Drawing.Point(87, 2)
        Me.dtpFech1.Name = "dtpFech1"
        Me.dtpFech1.Size = New System.Drawing.Size(97, 20)
        Me.dtpFech1.TabIndex = 104
        '
        'chkFecha
        '
        Me.chkFecha.AutoSize = True
        Me.chkFecha.Location = New System.Drawing.Point(337, 50)
        Me.chkFecha.Name = "chkFecha"
        Me.chkFecha.Size = New System.Drawing.Size(112, 17)
        Me.chkFecha.TabIndex = 103
        Me.chkFecha.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label37.Location = New System.Drawing.Point(14, 49)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 102
        Me.Label37.Text = "Fecha ext."
        '
        'chkImp3
        '
        Me.chkImp3.AutoSize = True
        Me.chkImp3.Location = New System.Drawing.Point(195, 37)
        Me.chkImp3.Name = "chkImp3"
        Me.chkImp3.Size = New System.Drawing.Size(91, 17)
        Me.chkImp3.TabIndex = 100
        Me.chkImp3.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label36.Location = New System.Drawing.Point(292, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 13)
        Me.Label36.TabIndex = 99
        Me.Label36.Text = "Importe 03"
        '
        'txtImp3
        '
        Me.txtImp3.Enabled = False
        Me.txtImp3.Location = New System.Drawing.Point(342, 29)
        Me.txtImp3.Name = "txtImp3"
        Me.txtImp3.Size = New System.Drawing.Size(106, 14)
        Me.txtImp3.TabIndex = 91
        Me.txtImp3.Text = "0"
        Me.txtImp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkImp2
        '
        Me.chkImp2.AutoSize = True
        Me.chkImp2.Location = New System.Drawing.Point(192, 14)
        Me.chkImp2.Name = "chkImp2"
        Me.chkImp2.Size = New System.Drawing.Size(91, 17)
        Me.chkImp2.TabIndex = 98
        Me.chkImp2.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label35.Location = New System.Drawing.Point(292, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 13)
        Me.Label35.TabIndex = 97
        Me.Label35.Text = "Importe 02"
        '
        'txtImp2
        '
        Me.txtImp2.Enabled = False
        Me.txtImp2.Location = New System.Drawing.Point(342, 14)
        Me.txtImp2.Name = "txtImp2"
        Me.txtImp2.Size = New System.Drawing.Size(106, 14)
        Me.txtImp2.TabIndex = 64
        Me.txtImp2.Text = "0"
        Me.txtImp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkImp1
        '
        Me.chkImp1.AutoSize = True
        Me.chkImp1.Location = New System.Drawing.Point(192, 2)
        Me.chkImp1.Name = "chkImp1"
        Me.chkImp1.Size = New System.Drawing.Size(91, 17)
        Me.chkImp1.TabIndex = 96
        Me.chkImp1.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(292, 5)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(47, 13)
        Me.Label34.TabIndex = 95
        Me.Label34.Text = "Importe 01"
        '
        'txtImp1
        '
        Me.txtImp1.Enabled = False
        Me.txtImp1.Location = New System.Drawing.Point(342, 2)
        Me.txtImp1.Name = "txtImp1"
        Me.txtImp1.Size = New System.Drawing.Size(106, 14)
        Me.txtImp1.TabIndex = 89
        Me.txtImp1.Text = "0"
        Me.txtImp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chktxtext3
        '
        Me.chktxtext3.AutoSize = True
        Me.chktxtext3.Location = New System.Drawing.Point(12, 72)
        Me.chktxtext3.Name = "chktxtext3"
        Me.chktxtext3.Size = New System.Drawing.Size(66, 17)
        Me.chktxtext3.TabIndex = 85
        Me.chktxtext3.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(2, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 13)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "Texto Ext. 3"
        '
        'txtExt3
        '
        Me.txtExt3.Enabled = False
        Me.txtExt3.Location = New System.Drawing.Point(87, 71)
        Me.txtExt3.Name = "txtExt3"
        Me.txtExt3.Size = New System.Drawing.Size(97, 20)
        Me.txtExt3.TabIndex = 86
        '
        'chkTxtExt2
        '
        Me.chkTxtExt2.AutoSize = True
        Me.chkTxtExt2.Location = New System.Drawing.Point(12, 53)
        Me.chkTxtExt2.Name = "chkTxtExt2"
        Me.chkTxtExt2.Size = New System.Drawing.Size(66, 17)
        Me.chkTxtExt2.TabIndex = 83
        Me.chkTxtExt2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(2, 30)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "Texto Ext. 2"
        '
        'txtExt2
        '
        Me.txtExt2.Enabled = False
        Me.txtExt2.Location = New System.Drawing.Point(87, 52)
        Me.txtExt2.Name = "txtExt2"
        Me.txtExt2.Size = New System.Drawing.Size(97, 20)
        Me.txtExt2.TabIndex = 84
        '
        'chkOrdComp
        '
        Me.chkOrdComp.AutoSize = True
        Me.chkOrdComp.Location = New System.Drawing.Point(12, 34)
        Me.chkOrdComp.Name = "chkOrdComp"
        Me.chkOrdComp.Size = New System.Drawing.Size(66, 17)
        Me.chkOrdComp.TabIndex = 81
        Me.chkOrdComp.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(2, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(69, 13)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "Texto Ext. 3"
        '
        'txtExt1
        '
        Me.txtExt1.Enabled = False
        Me.txtExt1.Location = New System.Drawing.Point(87, 33)
        Me.txtExt1.Name = "txtExt1"
        Me.txtExt1.Size = New System.Drawing.Size(97, 20)
        Me.txtExt1.TabIndex = 82
        '
    End Sub
#End Region

End Class
