<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRptIng21
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRptIng21))
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grb01 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbFolioFin = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbFolioInicio = New System.Windows.Forms.ComboBox()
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
        Me.grb03 = New System.Windows.Forms.GroupBox()
        Me.dgvConsolidado = New System.Windows.Forms.DataGridView()
        Me.DgvReporte = New System.Windows.Forms.DataGridView()
        Me.dgvDestino = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ident1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFuente = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRegresaTodo = New System.Windows.Forms.Button()
        Me.btnRegresaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodo = New System.Windows.Forms.Button()
        Me.btnAgregaUno = New System.Windows.Forms.Button()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.rdbLibre = New System.Windows.Forms.RadioButton()
        Me.grb00 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDesConcep = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodConcep = New System.Windows.Forms.TextBox()
        Me.btnConcep = New System.Windows.Forms.Button()
        Me.grbproceso = New System.Windows.Forms.GroupBox()
        Me.chkActiva = New System.Windows.Forms.CheckBox()
        Me.tsMenu.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.grb01.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.grb03.SuspendLayout()
        CType(Me.dgvConsolidado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        Me.grb00.SuspendLayout()
        Me.grbproceso.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tsMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.tsMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 25)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbSalir})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.tsMenu.Size = New System.Drawing.Size(313, 28)
        Me.tsMenu.TabIndex = 169
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = My.Resources.Resources.expExcel
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(61, 25)
        Me.tsbNuevo.Text = "Generar"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(55, 25)
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BackgroundImage = My.Resources.Resources.BarraM
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Location = New System.Drawing.Point(903, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(310, 64)
        Me.Panel7.TabIndex = 171
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label1.Location = New System.Drawing.Point(0, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(301, 19)
        Me.Label1.TabIndex = 176
        Me.Label1.Text = "Marbetes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.grb01.Location = New System.Drawing.Point(7, 75)
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(380, 150)
        Me.grb01.TabIndex = 220
        Me.grb01.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(60, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 16)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Ord. de Prod"
        '
        'cmbFolioFin
        '
        Me.cmbFolioFin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFolioFin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFolioFin.DisplayMember = "folio"
        Me.cmbFolioFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolioFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFolioFin.FormattingEnabled = True
        Me.cmbFolioFin.Location = New System.Drawing.Point(60, 100)
        Me.cmbFolioFin.Name = "cmbFolioFin"
        Me.cmbFolioFin.Size = New System.Drawing.Size(300, 23)
        Me.cmbFolioFin.TabIndex = 39
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(10, 103)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 16)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "Hasta:"
        '
        'cmbFolioInicio
        '
        Me.cmbFolioInicio.DisplayMember = "folio"
        Me.cmbFolioInicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolioInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFolioInicio.FormattingEnabled = True
        Me.cmbFolioInicio.Location = New System.Drawing.Point(60, 52)
        Me.cmbFolioInicio.Name = "cmbFolioInicio"
        Me.cmbFolioInicio.Size = New System.Drawing.Size(300, 23)
        Me.cmbFolioInicio.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(60, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 16)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Ord. de Prod."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 16)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Desde:"
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel30.Controls.Add(Me.rdbFolio)
        Me.Panel30.Location = New System.Drawing.Point(1, 0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(378, 31)
        Me.Panel30.TabIndex = 0
        '
        'rdbFolio
        '
        Me.rdbFolio.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolio.Checked = True
        Me.rdbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFolio.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolio.Location = New System.Drawing.Point(5, 4)
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Size = New System.Drawing.Size(244, 21)
        Me.rdbFolio.TabIndex = 1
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
        Me.grb02.Location = New System.Drawing.Point(7, 230)
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(380, 120)
        Me.grb02.TabIndex = 117
        Me.grb02.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(10, 83)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 16)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Fecha Fin"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(10, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Fecha Inicio"
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaF.Location = New System.Drawing.Point(100, 80)
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(166, 20)
        Me.dtpFechaF.TabIndex = 18
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaI.Location = New System.Drawing.Point(100, 45)
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(166, 20)
        Me.dtpFechaI.TabIndex = 17
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel31.Controls.Add(Me.rdbFecha)
        Me.Panel31.Location = New System.Drawing.Point(1, 0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(378, 31)
        Me.Panel31.TabIndex = 1
        '
        'rdbFecha
        '
        Me.rdbFecha.BackColor = System.Drawing.Color.Transparent
        Me.rdbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFecha.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFecha.Location = New System.Drawing.Point(5, 4)
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(244, 21)
        Me.rdbFecha.TabIndex = 3
        Me.rdbFecha.TabStop = True
        Me.rdbFecha.Text = "Rango por Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = False
        '
        'grb03
        '
        Me.grb03.Controls.Add(Me.dgvConsolidado)
        Me.grb03.Controls.Add(Me.DgvReporte)
        Me.grb03.Controls.Add(Me.dgvDestino)
        Me.grb03.Controls.Add(Me.dgvFuente)
        Me.grb03.Controls.Add(Me.btnRegresaTodo)
        Me.grb03.Controls.Add(Me.btnRegresaUno)
        Me.grb03.Controls.Add(Me.btnAgregaTodo)
        Me.grb03.Controls.Add(Me.btnAgregaUno)
        Me.grb03.Controls.Add(Me.Panel32)
        Me.grb03.Location = New System.Drawing.Point(392, 75)
        Me.grb03.Name = "grb03"
        Me.grb03.Size = New System.Drawing.Size(815, 280)
        Me.grb03.TabIndex = 192
        Me.grb03.TabStop = False
        '
        'dgvConsolidado
        '
        Me.dgvConsolidado.AllowUserToAddRows = False
        Me.dgvConsolidado.AllowUserToDeleteRows = False
        Me.dgvConsolidado.AllowUserToResizeColumns = False
        Me.dgvConsolidado.AllowUserToResizeRows = False
        Me.dgvConsolidado.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvConsolidado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConsolidado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvConsolidado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvConsolidado.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvConsolidado.Location = New System.Drawing.Point(583, 315)
        Me.dgvConsolidado.Name = "dgvConsolidado"
        Me.dgvConsolidado.RowHeadersVisible = False
        Me.dgvConsolidado.RowHeadersWidth = 20
        Me.dgvConsolidado.Size = New System.Drawing.Size(623, 83)
        Me.dgvConsolidado.TabIndex = 166
        Me.dgvConsolidado.Visible = False
        '
        'DgvReporte
        '
        Me.DgvReporte.AllowUserToAddRows = False
        Me.DgvReporte.AllowUserToDeleteRows = False
        Me.DgvReporte.AllowUserToResizeColumns = False
        Me.DgvReporte.AllowUserToResizeRows = False
        Me.DgvReporte.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvReporte.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvReporte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvReporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvReporte.DefaultCellStyle = DataGridViewCellStyle4
        Me.DgvReporte.Location = New System.Drawing.Point(-199, 83)
        Me.DgvReporte.Name = "DgvReporte"
        Me.DgvReporte.RowHeadersVisible = False
        Me.DgvReporte.RowHeadersWidth = 20
        Me.DgvReporte.Size = New System.Drawing.Size(1407, 309)
        Me.DgvReporte.TabIndex = 117
        Me.DgvReporte.Visible = False
        '
        'dgvDestino
        '
        Me.dgvDestino.AllowUserToAddRows = False
        Me.dgvDestino.AllowUserToDeleteRows = False
        Me.dgvDestino.AllowUserToResizeColumns = False
        Me.dgvDestino.AllowUserToResizeRows = False
        Me.dgvDestino.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvDestino.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvDestino.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Single
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDestino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDestino.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDestino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.Ident1})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDestino.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDestino.Location = New System.Drawing.Point(435, 35)
        Me.dgvDestino.Name = "dgvDestino"
        Me.dgvDestino.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDestino.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDestino.RowHeadersVisible = False
        Me.dgvDestino.RowHeadersWidth = 30
        Me.dgvDestino.Size = New System.Drawing.Size(370, 235)
        Me.dgvDestino.TabIndex = 104
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Destino"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'Ident1
        '
        Me.Ident1.HeaderText = "Ident"
        Me.Ident1.Name = "Ident1"
        Me.Ident1.ReadOnly = True
        Me.Ident1.Visible = False
        '
        'dgvFuente
        '
        Me.dgvFuente.AllowUserToAddRows = False
        Me.dgvFuente.AllowUserToDeleteRows = False
        Me.dgvFuente.AllowUserToResizeColumns = False
        Me.dgvFuente.AllowUserToResizeRows = False
        Me.dgvFuente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvFuente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvFuente.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Single
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFuente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvFuente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFuente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.Ident})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFuente.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvFuente.Location = New System.Drawing.Point(7, 35)
        Me.dgvFuente.Name = "dgvFuente"
        Me.dgvFuente.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFuente.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFuente.RowHeadersVisible = False
        Me.dgvFuente.RowHeadersWidth = 30
        Me.dgvFuente.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvFuente.Size = New System.Drawing.Size(350, 235)
        Me.dgvFuente.TabIndex = 101
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Fuente"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'Ident
        '
        Me.Ident.HeaderText = "Ident"
        Me.Ident.Name = "Ident"
        Me.Ident.ReadOnly = True
        Me.Ident.Visible = False
        '
        'btnRegresaTodo
        '
        Me.btnRegresaTodo.Image = CType(resources.GetObject("btnRegresaTodo.Image"), System.Drawing.Image)
        Me.btnRegresaTodo.Location = New System.Drawing.Point(365, 210)
        Me.btnRegresaTodo.Name = "btnRegresaTodo"
        Me.btnRegresaTodo.Size = New System.Drawing.Size(63, 42)
        Me.btnRegresaTodo.TabIndex = 139
        Me.btnRegresaTodo.UseVisualStyleBackColor = True
        '
        'btnRegresaUno
        '
        Me.btnRegresaUno.Image = CType(resources.GetObject("btnRegresaUno.Image"), System.Drawing.Image)
        Me.btnRegresaUno.Location = New System.Drawing.Point(365, 160)
        Me.btnRegresaUno.Name = "btnRegresaUno"
        Me.btnRegresaUno.Size = New System.Drawing.Size(63, 42)
        Me.btnRegresaUno.TabIndex = 128
        Me.btnRegresaUno.UseVisualStyleBackColor = True
        '
        'btnAgregaTodo
        '
        Me.btnAgregaTodo.Image = CType(resources.GetObject("btnAgregaTodo.Image"), System.Drawing.Image)
        Me.btnAgregaTodo.Location = New System.Drawing.Point(365, 110)
        Me.btnAgregaTodo.Name = "btnAgregaTodo"
        Me.btnAgregaTodo.Size = New System.Drawing.Size(63, 42)
        Me.btnAgregaTodo.TabIndex = 124
        Me.btnAgregaTodo.UseVisualStyleBackColor = True
        '
        'btnAgregaUno
        '
        Me.btnAgregaUno.Image = CType(resources.GetObject("btnAgregaUno.Image"), System.Drawing.Image)
        Me.btnAgregaUno.Location = New System.Drawing.Point(365, 60)
        Me.btnAgregaUno.Name = "btnAgregaUno"
        Me.btnAgregaUno.Size = New System.Drawing.Size(63, 42)
        Me.btnAgregaUno.TabIndex = 109
        Me.btnAgregaUno.UseVisualStyleBackColor = True
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel32.Controls.Add(Me.rdbLibre)
        Me.Panel32.Location = New System.Drawing.Point(0, 0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(815, 31)
        Me.Panel32.TabIndex = 1
        '
        'rdbLibre
        '
        Me.rdbLibre.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLibre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibre.Location = New System.Drawing.Point(477, 4)
        Me.rdbLibre.Name = "rdbLibre"
        Me.rdbLibre.Size = New System.Drawing.Size(253, 22)
        Me.rdbLibre.TabIndex = 3
        Me.rdbLibre.TabStop = True
        Me.rdbLibre.Text = "Selección libre"
        Me.rdbLibre.UseVisualStyleBackColor = False
        '
        'grb00
        '
        Me.grb00.Controls.Add(Me.Panel4)
        Me.grb00.Controls.Add(Me.txtDesConcep)
        Me.grb00.Controls.Add(Me.Panel3)
        Me.grb00.Controls.Add(Me.Label3)
        Me.grb00.Controls.Add(Me.txtCodConcep)
        Me.grb00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb00.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.grb00.Location = New System.Drawing.Point(7, 19)
        Me.grb00.Name = "grb00"
        Me.grb00.Size = New System.Drawing.Size(981, 51)
        Me.grb00.TabIndex = 150
        Me.grb00.TabStop = False
        Me.grb00.Text = "Conceptos"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(-2, -1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1131, 1)
        Me.Panel4.TabIndex = 138
        '
        'txtDesConcep
        '
        Me.txtDesConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesConcep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesConcep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesConcep.Location = New System.Drawing.Point(233, 18)
        Me.txtDesConcep.Name = "txtDesConcep"
        Me.txtDesConcep.Size = New System.Drawing.Size(616, 22)
        Me.txtDesConcep.TabIndex = 135
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(114, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(114, 1)
        Me.Panel3.TabIndex = 137
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(31, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 16)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "Concepto"
        '
        'txtCodConcep
        '
        Me.txtCodConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodConcep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodConcep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodConcep.Location = New System.Drawing.Point(114, 20)
        Me.txtCodConcep.Name = "txtCodConcep"
        Me.txtCodConcep.Size = New System.Drawing.Size(114, 19)
        Me.txtCodConcep.TabIndex = 2
        '
        'btnConcep
        '
        Me.btnConcep.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcep.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConcep.Location = New System.Drawing.Point(1000, 25)
        Me.btnConcep.Name = "btnConcep"
        Me.btnConcep.Size = New System.Drawing.Size(141, 23)
        Me.btnConcep.TabIndex = 151
        Me.btnConcep.Text = "F3"
        Me.btnConcep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConcep.UseVisualStyleBackColor = True
        '
        'grbproceso
        '
        Me.grbproceso.Controls.Add(Me.btnConcep)
        Me.grbproceso.Controls.Add(Me.grb00)
        Me.grbproceso.Controls.Add(Me.grb03)
        Me.grbproceso.Controls.Add(Me.grb02)
        Me.grbproceso.Controls.Add(Me.grb01)
        Me.grbproceso.Location = New System.Drawing.Point(0, 63)
        Me.grbproceso.Name = "grbproceso"
        Me.grbproceso.Size = New System.Drawing.Size(1213, 365)
        Me.grbproceso.TabIndex = 203
        Me.grbproceso.TabStop = False
        '
        'chkActiva
        '
        Me.chkActiva.AutoSize = True
        Me.chkActiva.Checked = True
        Me.chkActiva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActiva.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkActiva.Location = New System.Drawing.Point(535, 11)
        Me.chkActiva.Name = "chkActiva"
        Me.chkActiva.Size = New System.Drawing.Size(124, 20)
        Me.chkActiva.TabIndex = 204
        Me.chkActiva.Text = "Órdenes activas"
        Me.chkActiva.UseVisualStyleBackColor = True
        '
        'FrmRptIng21
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1213, 428)
        Me.Controls.Add(Me.chkActiva)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.grbproceso)
        Me.Controls.Add(Me.tsMenu)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRptIng21"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmRptIng21"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.grb01.ResumeLayout(False)
        Me.grb01.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.grb02.ResumeLayout(False)
        Me.grb02.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.grb03.ResumeLayout(False)
        CType(Me.dgvConsolidado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvReporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.grb00.ResumeLayout(False)
        Me.grb00.PerformLayout()
        Me.grbproceso.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents grb01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbFolioFin As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbFolioInicio As System.Windows.Forms.ComboBox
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
    Private WithEvents grb03 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvConsolidado As System.Windows.Forms.DataGridView
    Friend WithEvents DgvReporte As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDestino As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ident1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFuente As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ident As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRegresaTodo As System.Windows.Forms.Button
    Friend WithEvents btnRegresaUno As System.Windows.Forms.Button
    Friend WithEvents btnAgregaTodo As System.Windows.Forms.Button
    Friend WithEvents btnAgregaUno As System.Windows.Forms.Button
    Private WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents rdbLibre As System.Windows.Forms.RadioButton
    Friend WithEvents grb00 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtDesConcep As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodConcep As System.Windows.Forms.TextBox
    Friend WithEvents btnConcep As System.Windows.Forms.Button
    Friend WithEvents grbproceso As System.Windows.Forms.GroupBox
    Friend WithEvents chkActiva As System.Windows.Forms.CheckBox
End Class
