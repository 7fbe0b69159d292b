<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen20
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGen20))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbExports = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.PicMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.grbEncabezado = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbProceso = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbExtraordinario = New System.Windows.Forms.RadioButton()
        Me.rbImproductivo = New System.Windows.Forms.RadioButton()
        Me.rbProductivo = New System.Windows.Forms.RadioButton()
        Me.txtMinutos = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DgvActividades = New System.Windows.Forms.DataGridView()
        Me.cCodigoAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNombreAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMinutosAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdentAct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_act = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoVisual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProcesoAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdProAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCosto = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNomActiv = New System.Windows.Forms.TextBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnConcepto = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodActiv = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEncabezado.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DgvActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.tstMenu)
        Me.Panel1.Location = New System.Drawing.Point(677, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 34)
        Me.Panel1.TabIndex = 281
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tstMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.ToolStripSeparator3, Me.tsbEliminar, Me.tsbGuardar, Me.tsbImport, Me.tsbExports, Me.tsbSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.tstMenu.Size = New System.Drawing.Size(156, 30)
        Me.tstMenu.TabIndex = 1
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = My.Resources.Resources.nuevo1
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(46, 33)
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 33)
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = My.Resources.Resources.eliminar2
        Me.tsbEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(54, 33)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(53, 30)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbImport
        '
        Me.tsbImport.Image = My.Resources.Resources.import
        Me.tsbImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(56, 30)
        Me.tsbImport.Text = "Importar"
        Me.tsbImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbExports
        '
        Me.tsbExports.Image = My.Resources.Resources.export
        Me.tsbExports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbExports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExports.Name = "tsbExports"
        Me.tsbExports.Size = New System.Drawing.Size(55, 33)
        Me.tsbExports.Text = "Exportar"
        Me.tsbExports.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbExports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(40, 33)
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.PicMsg)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(12, 16)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(640, 34)
        Me.pnlMsg.TabIndex = 34
        '
        'PicMsg
        '
        Me.PicMsg.BackColor = System.Drawing.Color.Transparent
        Me.PicMsg.Image = My.Resources.Resources.Info
        Me.PicMsg.Location = New System.Drawing.Point(3, 3)
        Me.PicMsg.Name = "PicMsg"
        Me.PicMsg.Size = New System.Drawing.Size(26, 26)
        Me.PicMsg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicMsg.TabIndex = 72
        Me.PicMsg.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(35, 9)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(15, 16)
        Me.LblInfo.TabIndex = 70
        Me.LblInfo.Text = "a"
        '
        'grbEncabezado
        '
        Me.grbEncabezado.Controls.Add(Me.Label4)
        Me.grbEncabezado.Controls.Add(Me.cmbProceso)
        Me.grbEncabezado.Controls.Add(Me.GroupBox1)
        Me.grbEncabezado.Controls.Add(Me.txtMinutos)
        Me.grbEncabezado.Controls.Add(Me.Panel4)
        Me.grbEncabezado.Controls.Add(Me.Panel3)
        Me.grbEncabezado.Controls.Add(Me.DgvActividades)
        Me.grbEncabezado.Controls.Add(Me.Label3)
        Me.grbEncabezado.Controls.Add(Me.txtCosto)
        Me.grbEncabezado.Controls.Add(Me.Panel2)
        Me.grbEncabezado.Controls.Add(Me.Label1)
        Me.grbEncabezado.Controls.Add(Me.txtNomActiv)
        Me.grbEncabezado.Controls.Add(Me.MaskedTextBox1)
        Me.grbEncabezado.Controls.Add(Me.Panel8)
        Me.grbEncabezado.Controls.Add(Me.txtCodActiv)
        Me.grbEncabezado.Controls.Add(Me.Panel5)
        Me.grbEncabezado.Controls.Add(Me.btnConcepto)
        Me.grbEncabezado.Controls.Add(Me.Label6)
        Me.grbEncabezado.Controls.Add(Me.Label2)
        Me.grbEncabezado.Location = New System.Drawing.Point(12, 56)
        Me.grbEncabezado.Name = "grbEncabezado"
        Me.grbEncabezado.Size = New System.Drawing.Size(825, 470)
        Me.grbEncabezado.TabIndex = 264
        Me.grbEncabezado.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(360, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 340
        Me.Label4.Text = "Proceso"
        '
        'cmbProceso
        '
        Me.cmbProceso.DisplayMember = "nombre"
        Me.cmbProceso.FormattingEnabled = True
        Me.cmbProceso.Location = New System.Drawing.Point(412, 113)
        Me.cmbProceso.Name = "cmbProceso"
        Me.cmbProceso.Size = New System.Drawing.Size(232, 21)
        Me.cmbProceso.TabIndex = 339
        Me.cmbProceso.ValueMember = "id_pross"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbExtraordinario)
        Me.GroupBox1.Controls.Add(Me.rbImproductivo)
        Me.GroupBox1.Controls.Add(Me.rbProductivo)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 45)
        Me.GroupBox1.TabIndex = 337
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tipo de actividad"
        '
        'rbExtraordinario
        '
        Me.rbExtraordinario.AutoSize = True
        Me.rbExtraordinario.Location = New System.Drawing.Point(200, 19)
        Me.rbExtraordinario.Name = "rbExtraordinario"
        Me.rbExtraordinario.Size = New System.Drawing.Size(92, 17)
        Me.rbExtraordinario.TabIndex = 316
        Me.rbExtraordinario.Text = "Extraordinaria"
        Me.rbExtraordinario.UseVisualStyleBackColor = True
        '
        'rbImproductivo
        '
        Me.rbImproductivo.AutoSize = True
        Me.rbImproductivo.Location = New System.Drawing.Point(100, 19)
        Me.rbImproductivo.Name = "rbImproductivo"
        Me.rbImproductivo.Size = New System.Drawing.Size(85, 17)
        Me.rbImproductivo.TabIndex = 315
        Me.rbImproductivo.Text = "Improductiva"
        Me.rbImproductivo.UseVisualStyleBackColor = True
        '
        'rbProductivo
        '
        Me.rbProductivo.AutoSize = True
        Me.rbProductivo.Checked = True
        Me.rbProductivo.Location = New System.Drawing.Point(10, 19)
        Me.rbProductivo.Name = "rbProductivo"
        Me.rbProductivo.Size = New System.Drawing.Size(74, 17)
        Me.rbProductivo.TabIndex = 314
        Me.rbProductivo.TabStop = True
        Me.rbProductivo.Text = "Productiva"
        Me.rbProductivo.UseVisualStyleBackColor = True
        '
        'txtMinutos
        '
        Me.txtMinutos.BackColor = System.Drawing.SystemColors.Control
        Me.txtMinutos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMinutos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMinutos.Location = New System.Drawing.Point(336, 67)
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Size = New System.Drawing.Size(100, 13)
        Me.txtMinutos.TabIndex = 336
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Location = New System.Drawing.Point(334, 64)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(104, 22)
        Me.Panel4.TabIndex = 335
        '
        'Panel3
        '
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Location = New System.Drawing.Point(1, 150)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(823, 25)
        Me.Panel3.TabIndex = 334
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(6, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Actividades"
        '
        'DgvActividades
        '
        Me.DgvActividades.AllowUserToAddRows = False
        Me.DgvActividades.AllowUserToDeleteRows = False
        Me.DgvActividades.AllowUserToResizeColumns = False
        Me.DgvActividades.AllowUserToResizeRows = False
        Me.DgvActividades.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DgvActividades.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvActividades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvActividades.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCodigoAc, Me.cNombreAc, Me.cCostoAc, Me.cMinutosAc, Me.cIdentAct, Me.tipo_act, Me.tipoVisual, Me.cProcesoAc, Me.cIdProAc})
        Me.DgvActividades.Location = New System.Drawing.Point(1, 176)
        Me.DgvActividades.Name = "DgvActividades"
        Me.DgvActividades.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvActividades.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DgvActividades.RowHeadersVisible = False
        Me.DgvActividades.RowHeadersWidth = 41
        Me.DgvActividades.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvActividades.Size = New System.Drawing.Size(823, 290)
        Me.DgvActividades.TabIndex = 6
        '
        'cCodigoAc
        '
        Me.cCodigoAc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cCodigoAc.DataPropertyName = "codactiv"
        Me.cCodigoAc.HeaderText = "Código"
        Me.cCodigoAc.Name = "cCodigoAc"
        Me.cCodigoAc.ReadOnly = True
        '
        'cNombreAc
        '
        Me.cNombreAc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cNombreAc.DataPropertyName = "nomactiv"
        Me.cNombreAc.HeaderText = "Actividad"
        Me.cNombreAc.Name = "cNombreAc"
        Me.cNombreAc.ReadOnly = True
        '
        'cCostoAc
        '
        Me.cCostoAc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cCostoAc.DataPropertyName = "costactiv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N3"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.cCostoAc.DefaultCellStyle = DataGridViewCellStyle17
        Me.cCostoAc.HeaderText = "Costo ($)"
        Me.cCostoAc.Name = "cCostoAc"
        Me.cCostoAc.ReadOnly = True
        '
        'cMinutosAc
        '
        Me.cMinutosAc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cMinutosAc.DataPropertyName = "minactiv"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cMinutosAc.DefaultCellStyle = DataGridViewCellStyle18
        Me.cMinutosAc.HeaderText = "Duración (Min)"
        Me.cMinutosAc.Name = "cMinutosAc"
        Me.cMinutosAc.ReadOnly = True
        '
        'cIdentAct
        '
        Me.cIdentAct.DataPropertyName = "idactivid"
        Me.cIdentAct.HeaderText = "idActividad"
        Me.cIdentAct.Name = "cIdentAct"
        Me.cIdentAct.ReadOnly = True
        Me.cIdentAct.Visible = False
        '
        'tipo_act
        '
        Me.tipo_act.HeaderText = "tipo_act"
        Me.tipo_act.Name = "tipo_act"
        Me.tipo_act.ReadOnly = True
        Me.tipo_act.Visible = False
        '
        'tipoVisual
        '
        Me.tipoVisual.HeaderText = "Tipo"
        Me.tipoVisual.Name = "tipoVisual"
        Me.tipoVisual.ReadOnly = True
        '
        'cProcesoAc
        '
        Me.cProcesoAc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cProcesoAc.HeaderText = "Proceso"
        Me.cProcesoAc.Name = "cProcesoAc"
        Me.cProcesoAc.ReadOnly = True
        '
        'cIdProAc
        '
        Me.cIdProAc.HeaderText = "id Proceso"
        Me.cIdProAc.Name = "cIdProAc"
        Me.cIdProAc.ReadOnly = True
        Me.cIdProAc.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(230, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 333
        Me.Label3.Text = "Duración (Minutos)"
        '
        'txtCosto
        '
        Me.txtCosto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCosto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCosto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCosto.Location = New System.Drawing.Point(64, 65)
        Me.txtCosto.Name = "txtCosto"
        Me.txtCosto.Size = New System.Drawing.Size(104, 20)
        Me.txtCosto.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(690, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 22)
        Me.Panel2.TabIndex = 332
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 331
        Me.Label1.Text = "Costo"
        '
        'txtNomActiv
        '
        Me.txtNomActiv.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomActiv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomActiv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomActiv.Location = New System.Drawing.Point(292, 33)
        Me.txtNomActiv.Name = "txtNomActiv"
        Me.txtNomActiv.Size = New System.Drawing.Size(350, 13)
        Me.txtNomActiv.TabIndex = 3
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.MaskedTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox1.Enabled = False
        Me.MaskedTextBox1.Location = New System.Drawing.Point(692, 67)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(100, 13)
        Me.MaskedTextBox1.TabIndex = 330
        Me.MaskedTextBox1.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(290, 30)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(354, 22)
        Me.Panel8.TabIndex = 329
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(64, 30)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(104, 22)
        Me.Panel5.TabIndex = 328
        '
        'btnConcepto
        '
        Me.btnConcepto.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcepto.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConcepto.Location = New System.Drawing.Point(172, 29)
        Me.btnConcepto.Name = "btnConcepto"
        Me.btnConcepto.Size = New System.Drawing.Size(45, 24)
        Me.btnConcepto.TabIndex = 2
        Me.btnConcepto.Text = "F3"
        Me.btnConcepto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConcepto.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(230, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 327
        Me.Label6.Text = "Actividad"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 326
        Me.Label2.Text = "Código"
        '
        'txtCodActiv
        '
        Me.txtCodActiv.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodActiv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodActiv.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtCodActiv.Location = New System.Drawing.Point(66, 33)
        Me.txtCodActiv.Name = "txtCodActiv"
        Me.txtCodActiv.Size = New System.Drawing.Size(100, 13)
        Me.txtCodActiv.TabIndex = 1
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "codactiv"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nomactiv"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Actividad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "costactiv"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N3"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn3.HeaderText = "Costo ($)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "minactiv"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn4.HeaderText = "Duración (Min)"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "idactivid"
        Me.DataGridViewTextBoxColumn5.HeaderText = "idActividad"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "tipo_act"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'FrmGen20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 540)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.grbEncabezado)
        Me.Name = "FrmGen20"
        Me.Text = "FrmGen20"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEncabezado.ResumeLayout(False)
        Me.grbEncabezado.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DgvActividades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tstMenu As ToolStrip
    Friend WithEvents tsbNuevo As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsbEliminar As ToolStripButton
    Friend WithEvents tsbGuardar As ToolStripButton
    Friend WithEvents tsbExports As ToolStripButton
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents PicMsg As PictureBox
    Friend WithEvents LblInfo As Label
    Friend WithEvents grbEncabezado As GroupBox
    Friend WithEvents txtNomActiv As TextBox
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btnConcepto As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtCodActiv As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCosto As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents DgvActividades As DataGridView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents txtMinutos As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents tsbImport As ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbImproductivo As RadioButton
    Friend WithEvents rbProductivo As RadioButton
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents rbExtraordinario As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbProceso As ComboBox
    Friend WithEvents cCodigoAc As DataGridViewTextBoxColumn
    Friend WithEvents cNombreAc As DataGridViewTextBoxColumn
    Friend WithEvents cCostoAc As DataGridViewTextBoxColumn
    Friend WithEvents cMinutosAc As DataGridViewTextBoxColumn
    Friend WithEvents cIdentAct As DataGridViewTextBoxColumn
    Friend WithEvents tipo_act As DataGridViewTextBoxColumn
    Friend WithEvents tipoVisual As DataGridViewTextBoxColumn
    Friend WithEvents cProcesoAc As DataGridViewTextBoxColumn
    Friend WithEvents cIdProAc As DataGridViewTextBoxColumn
    Friend WithEvents tsbSalir As ToolStripButton
End Class
