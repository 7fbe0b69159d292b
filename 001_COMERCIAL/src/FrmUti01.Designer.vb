<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUti01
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
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.grb01 = New System.Windows.Forms.GroupBox()
        Me.grb03 = New System.Windows.Forms.GroupBox()
        Me.dgvDestino = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFuente = New System.Windows.Forms.DataGridView()
        Me.cOrdProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRegresaTodo = New System.Windows.Forms.Button()
        Me.btnRegresaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodo = New System.Windows.Forms.Button()
        Me.btnAgregaUno = New System.Windows.Forms.Button()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.rdbLibre = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFin = New System.Windows.Forms.Button()
        Me.txtOrdFin = New System.Windows.Forms.TextBox()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.txtOrdInicio = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.rdbFolio = New System.Windows.Forms.RadioButton()
        Me.grb02 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.rdbFecha = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pgbProceso = New System.Windows.Forms.ProgressBar()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMenu.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.grb01.SuspendLayout()
        Me.grb03.SuspendLayout()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMenu.Controls.Add(Me.tsMenu)
        Me.pnlMenu.Location = New System.Drawing.Point(3, 2)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(262, 39)
        Me.pnlMenu.TabIndex = 28
        '
        'tsMenu
        '
        Me.tsMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tsMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.tsMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbSalir})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.tsMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.tsMenu.Size = New System.Drawing.Size(256, 31)
        Me.tsMenu.TabIndex = 1
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = My.Resources.Resources.aceptar
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(90, 25)
        Me.tsbNuevo.Text = "Generar"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(66, 25)
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'grb01
        '
        Me.grb01.Controls.Add(Me.grb03)
        Me.grb01.Controls.Add(Me.GroupBox1)
        Me.grb01.Controls.Add(Me.grb02)
        Me.grb01.Controls.Add(Me.Label2)
        Me.grb01.Controls.Add(Me.pgbProceso)
        Me.grb01.Location = New System.Drawing.Point(1, 70)
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(436, 402)
        Me.grb01.TabIndex = 29
        Me.grb01.TabStop = False
        '
        'grb03
        '
        Me.grb03.Controls.Add(Me.dgvDestino)
        Me.grb03.Controls.Add(Me.dgvFuente)
        Me.grb03.Controls.Add(Me.btnRegresaTodo)
        Me.grb03.Controls.Add(Me.btnRegresaUno)
        Me.grb03.Controls.Add(Me.btnAgregaTodo)
        Me.grb03.Controls.Add(Me.btnAgregaUno)
        Me.grb03.Controls.Add(Me.Panel32)
        Me.grb03.Location = New System.Drawing.Point(6, 164)
        Me.grb03.Name = "grb03"
        Me.grb03.Size = New System.Drawing.Size(424, 178)
        Me.grb03.TabIndex = 36
        Me.grb03.TabStop = False
        '
        'dgvDestino
        '
        Me.dgvDestino.AllowUserToAddRows = False
        Me.dgvDestino.AllowUserToDeleteRows = False
        Me.dgvDestino.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvDestino.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvDestino.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDestino.ColumnHeadersVisible = False
        Me.dgvDestino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgvDestino.Location = New System.Drawing.Point(239, 30)
        Me.dgvDestino.Name = "dgvDestino"
        Me.dgvDestino.ReadOnly = True
        Me.dgvDestino.RowHeadersVisible = False
        Me.dgvDestino.RowHeadersWidth = 20
        Me.dgvDestino.Size = New System.Drawing.Size(170, 139)
        Me.dgvDestino.TabIndex = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Orden"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 59
        '
        'dgvFuente
        '
        Me.dgvFuente.AllowUserToAddRows = False
        Me.dgvFuente.AllowUserToDeleteRows = False
        Me.dgvFuente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvFuente.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvFuente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFuente.ColumnHeadersVisible = False
        Me.dgvFuente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cOrdProd, Me.cIdent})
        Me.dgvFuente.Location = New System.Drawing.Point(15, 30)
        Me.dgvFuente.Name = "dgvFuente"
        Me.dgvFuente.ReadOnly = True
        Me.dgvFuente.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvFuente.RowHeadersVisible = False
        Me.dgvFuente.RowHeadersWidth = 46
        Me.dgvFuente.Size = New System.Drawing.Size(170, 139)
        Me.dgvFuente.TabIndex = 35
        '
        'cOrdProd
        '
        Me.cOrdProd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cOrdProd.HeaderText = "Orden"
        Me.cOrdProd.MinimumWidth = 50
        Me.cOrdProd.Name = "cOrdProd"
        Me.cOrdProd.ReadOnly = True
        '
        'cIdent
        '
        Me.cIdent.HeaderText = "Ident"
        Me.cIdent.MinimumWidth = 10
        Me.cIdent.Name = "cIdent"
        Me.cIdent.ReadOnly = True
        Me.cIdent.Visible = False
        Me.cIdent.Width = 82
        '
        'btnRegresaTodo
        '
        Me.btnRegresaTodo.Image = My.Resources.Resources.devolverTodo
        Me.btnRegresaTodo.Location = New System.Drawing.Point(195, 136)
        Me.btnRegresaTodo.Name = "btnRegresaTodo"
        Me.btnRegresaTodo.Size = New System.Drawing.Size(36, 33)
        Me.btnRegresaTodo.TabIndex = 31
        Me.btnRegresaTodo.UseVisualStyleBackColor = True
        '
        'btnRegresaUno
        '
        Me.btnRegresaUno.Image = My.Resources.Resources.devolverUno
        Me.btnRegresaUno.Location = New System.Drawing.Point(195, 102)
        Me.btnRegresaUno.Name = "btnRegresaUno"
        Me.btnRegresaUno.Size = New System.Drawing.Size(36, 31)
        Me.btnRegresaUno.TabIndex = 34
        Me.btnRegresaUno.UseVisualStyleBackColor = True
        '
        'btnAgregaTodo
        '
        Me.btnAgregaTodo.Image = My.Resources.Resources.agregarTodo
        Me.btnAgregaTodo.Location = New System.Drawing.Point(195, 64)
        Me.btnAgregaTodo.Name = "btnAgregaTodo"
        Me.btnAgregaTodo.Size = New System.Drawing.Size(34, 35)
        Me.btnAgregaTodo.TabIndex = 32
        Me.btnAgregaTodo.UseVisualStyleBackColor = True
        '
        'btnAgregaUno
        '
        Me.btnAgregaUno.Image = My.Resources.Resources.AgregarUno
        Me.btnAgregaUno.Location = New System.Drawing.Point(195, 30)
        Me.btnAgregaUno.Name = "btnAgregaUno"
        Me.btnAgregaUno.Size = New System.Drawing.Size(34, 31)
        Me.btnAgregaUno.TabIndex = 33
        Me.btnAgregaUno.UseVisualStyleBackColor = True
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel32.Controls.Add(Me.rdbLibre)
        Me.Panel32.Location = New System.Drawing.Point(3, 0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(418, 22)
        Me.Panel32.TabIndex = 1
        '
        'rdbLibre
        '
        Me.rdbLibre.AutoCheck = False
        Me.rdbLibre.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLibre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibre.Location = New System.Drawing.Point(6, 1)
        Me.rdbLibre.Name = "rdbLibre"
        Me.rdbLibre.Size = New System.Drawing.Size(150, 20)
        Me.rdbLibre.TabIndex = 3
        Me.rdbLibre.TabStop = True
        Me.rdbLibre.Text = "Selección libre"
        Me.rdbLibre.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnFin)
        Me.GroupBox1.Controls.Add(Me.txtOrdFin)
        Me.GroupBox1.Controls.Add(Me.btnInicio)
        Me.GroupBox1.Controls.Add(Me.txtOrdInicio)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Panel30)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 70)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'btnFin
        '
        Me.btnFin.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFin.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFin.Location = New System.Drawing.Point(359, 41)
        Me.btnFin.Name = "btnFin"
        Me.btnFin.Size = New System.Drawing.Size(20, 21)
        Me.btnFin.TabIndex = 36
        Me.btnFin.Text = "F3"
        Me.btnFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFin.UseVisualStyleBackColor = False
        '
        'txtOrdFin
        '
        Me.txtOrdFin.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtOrdFin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrdFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrdFin.Location = New System.Drawing.Point(264, 42)
        Me.txtOrdFin.Name = "txtOrdFin"
        Me.txtOrdFin.Size = New System.Drawing.Size(92, 19)
        Me.txtOrdFin.TabIndex = 34
        '
        'btnInicio
        '
        Me.btnInicio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnInicio.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnInicio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnInicio.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnInicio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInicio.Location = New System.Drawing.Point(158, 41)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(20, 20)
        Me.btnInicio.TabIndex = 35
        Me.btnInicio.Text = "F3"
        Me.btnInicio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInicio.UseVisualStyleBackColor = False
        '
        'txtOrdInicio
        '
        Me.txtOrdInicio.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtOrdInicio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrdInicio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrdInicio.Location = New System.Drawing.Point(62, 42)
        Me.txtOrdInicio.Name = "txtOrdInicio"
        Me.txtOrdInicio.Size = New System.Drawing.Size(93, 19)
        Me.txtOrdInicio.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(62, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Ord. de Prod"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(220, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Hasta:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(264, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Ord. de Prod."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(15, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Desde:"
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel30.Controls.Add(Me.rdbFolio)
        Me.Panel30.Location = New System.Drawing.Point(3, 0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(418, 22)
        Me.Panel30.TabIndex = 0
        '
        'rdbFolio
        '
        Me.rdbFolio.AutoCheck = False
        Me.rdbFolio.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolio.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdbFolio.Checked = True
        Me.rdbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFolio.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolio.Location = New System.Drawing.Point(6, 1)
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Size = New System.Drawing.Size(142, 20)
        Me.rdbFolio.TabIndex = 29
        Me.rdbFolio.TabStop = True
        Me.rdbFolio.Text = "Rango de folios"
        Me.rdbFolio.UseVisualStyleBackColor = False
        '
        'grb02
        '
        Me.grb02.Controls.Add(Me.Label21)
        Me.grb02.Controls.Add(Me.Label20)
        Me.grb02.Controls.Add(Me.dtpFechaF)
        Me.grb02.Controls.Add(Me.dtpFechaI)
        Me.grb02.Controls.Add(Me.Panel31)
        Me.grb02.Location = New System.Drawing.Point(6, 88)
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(424, 70)
        Me.grb02.TabIndex = 37
        Me.grb02.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(160, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 14)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "Fecha Fin"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(15, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Fecha Inicio"
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaF.Location = New System.Drawing.Point(160, 42)
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(109, 23)
        Me.dtpFechaF.TabIndex = 25
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaI.Location = New System.Drawing.Point(15, 42)
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(110, 23)
        Me.dtpFechaI.TabIndex = 27
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel31.Controls.Add(Me.rdbFecha)
        Me.Panel31.Location = New System.Drawing.Point(3, 0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(418, 22)
        Me.Panel31.TabIndex = 36
        '
        'rdbFecha
        '
        Me.rdbFecha.AutoCheck = False
        Me.rdbFecha.BackColor = System.Drawing.Color.Transparent
        Me.rdbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFecha.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFecha.Location = New System.Drawing.Point(6, 3)
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(134, 16)
        Me.rdbFecha.TabIndex = 28
        Me.rdbFecha.TabStop = True
        Me.rdbFecha.Text = "Rango por Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 348)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 3
        '
        'pgbProceso
        '
        Me.pgbProceso.Location = New System.Drawing.Point(15, 372)
        Me.pgbProceso.Name = "pgbProceso"
        Me.pgbProceso.Size = New System.Drawing.Size(394, 22)
        Me.pgbProceso.TabIndex = 37
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(3, 40)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(277, 28)
        Me.pnlMsg.TabIndex = 51
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(0, 0)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(36, 28)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMensajes.TabIndex = 2
        Me.picMensajes.TabStop = False
        Me.picMensajes.Visible = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(36, 5)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(24, 18)
        Me.LblInfo.TabIndex = 1
        Me.LblInfo.Text = " "
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Orden"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'FrmUti01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 476)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.grb01)
        Me.Controls.Add(Me.pnlMenu)
        Me.Name = "FrmUti01"
        Me.Text = "FrmUti01"
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.grb01.ResumeLayout(False)
        Me.grb01.PerformLayout()
        Me.grb03.ResumeLayout(False)
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.grb02.ResumeLayout(False)
        Me.grb02.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Private WithEvents grb01 As System.Windows.Forms.GroupBox
    Friend WithEvents pgbProceso As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents rdbFolio As System.Windows.Forms.RadioButton
    Private WithEvents grb02 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaF As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaI As System.Windows.Forms.DateTimePicker
    Private WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents rdbFecha As System.Windows.Forms.RadioButton
    Friend WithEvents btnFin As System.Windows.Forms.Button
    Friend WithEvents txtOrdFin As System.Windows.Forms.TextBox
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents txtOrdInicio As System.Windows.Forms.TextBox
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Private WithEvents grb03 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRegresaTodo As System.Windows.Forms.Button
    Friend WithEvents btnRegresaUno As System.Windows.Forms.Button
    Friend WithEvents btnAgregaTodo As System.Windows.Forms.Button
    Friend WithEvents btnAgregaUno As System.Windows.Forms.Button
    Private WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents rdbLibre As System.Windows.Forms.RadioButton
    Friend WithEvents dgvDestino As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFuente As System.Windows.Forms.DataGridView
    Friend WithEvents cOrdProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIdent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
