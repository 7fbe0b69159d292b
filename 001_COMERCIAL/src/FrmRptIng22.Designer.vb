Partial Class FrmRptIng22
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PnlRango = New System.Windows.Forms.Panel()
        Me.gb5 = New System.Windows.Forms.GroupBox()
        Me.txtMPFinId = New System.Windows.Forms.TextBox()
        Me.txtMPIniId = New System.Windows.Forms.TextBox()
        Me.btnMPFin = New System.Windows.Forms.Button()
        Me.btnMPIni = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtMPFin = New System.Windows.Forms.TextBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtMPIni = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.chkMP = New System.Windows.Forms.CheckBox()
        Me.gb0 = New System.Windows.Forms.GroupBox()
        Me.txtFolioFinId = New System.Windows.Forms.TextBox()
        Me.txtFolioIniId = New System.Windows.Forms.TextBox()
        Me.btnFolioFin = New System.Windows.Forms.Button()
        Me.btnFolioIni = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtFolioFin = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtFolioIni = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.chkFolioOP = New System.Windows.Forms.CheckBox()
        Me.gb6 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpFechaMovFin = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaMovIni = New System.Windows.Forms.DateTimePicker()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.chkFechaMov = New System.Windows.Forms.CheckBox()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.PicMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.gb4 = New System.Windows.Forms.GroupBox()
        Me.txtLoteComFinId = New System.Windows.Forms.TextBox()
        Me.txtLoteComIniId = New System.Windows.Forms.TextBox()
        Me.btnLoteComFin = New System.Windows.Forms.Button()
        Me.btnLoteComIni = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.txtLoteComFin = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtLoteComIni = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkLoteCom = New System.Windows.Forms.CheckBox()
        Me.gb3 = New System.Windows.Forms.GroupBox()
        Me.txtLoteProdFinId = New System.Windows.Forms.TextBox()
        Me.txtLoteProdIniId = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnLoteProdFin = New System.Windows.Forms.Button()
        Me.btnLoteProdIni = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtLoteProdFin = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtLoteProdIni = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkLoteProd = New System.Windows.Forms.CheckBox()
        Me.gb2 = New System.Windows.Forms.GroupBox()
        Me.txtProdPadreFinId = New System.Windows.Forms.TextBox()
        Me.txtProdPadreIniId = New System.Windows.Forms.TextBox()
        Me.btnProdPadreFin = New System.Windows.Forms.Button()
        Me.btnProdPadreIni = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtProdPadreFin = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtProdPadreIni = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkProdPadre = New System.Windows.Forms.CheckBox()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaOpFin = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaOPIni = New System.Windows.Forms.DateTimePicker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkFechaOP = New System.Windows.Forms.CheckBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.dgvReporte = New System.Windows.Forms.DataGridView()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlRango.SuspendLayout()
        Me.gb5.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.gb0.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.gb6.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gb3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.gb2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.gb1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'PnlRango
        Me.PnlRango.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlRango.Controls.Add(Me.gb5)
        Me.PnlRango.Controls.Add(Me.gb0)
        Me.PnlRango.Controls.Add(Me.gb6)
        Me.PnlRango.Controls.Add(Me.pnlMsg)
        Me.PnlRango.Controls.Add(Me.gb4)
        Me.PnlRango.Controls.Add(Me.gb3)
        Me.PnlRango.Controls.Add(Me.gb2)
        Me.PnlRango.Controls.Add(Me.gb1)
        Me.PnlRango.Controls.Add(Me.Panel13)
        Me.PnlRango.Location = New System.Drawing.Point(0, 0)
        Me.PnlRango.Name = "PnlRango"
        Me.PnlRango.Size = New System.Drawing.Size(885, 481)
        Me.PnlRango.TabIndex = 9
        Me.PnlRango.Visible = False
        'gb5
        Me.gb5.Controls.Add(Me.txtMPFinId)
        Me.gb5.Controls.Add(Me.txtMPIniId)
        Me.gb5.Controls.Add(Me.btnMPFin)
        Me.gb5.Controls.Add(Me.btnMPIni)
        Me.gb5.Controls.Add(Me.Panel16)
        Me.gb5.Controls.Add(Me.txtMPFin)
        Me.gb5.Controls.Add(Me.Panel17)
        Me.gb5.Controls.Add(Me.txtMPIni)
        Me.gb5.Controls.Add(Me.Label11)
        Me.gb5.Controls.Add(Me.Label12)
        Me.gb5.Controls.Add(Me.Label14)
        Me.gb5.Controls.Add(Me.Panel18)
        Me.gb5.Location = New System.Drawing.Point(3, 284)
        Me.gb5.Name = "gb5"
        Me.gb5.Size = New System.Drawing.Size(435, 88)
        Me.gb5.TabIndex = 50
        Me.gb5.TabStop = False
        'txtMPFinId
        Me.txtMPFinId.Location = New System.Drawing.Point(137, 43)
        Me.txtMPFinId.Name = "txtMPFinId"
        Me.txtMPFinId.Size = New System.Drawing.Size(34, 20)
        Me.txtMPFinId.TabIndex = 10
        Me.txtMPFinId.Visible = False
        'txtMPIniId
        Me.txtMPIniId.Location = New System.Drawing.Point(137, 19)
        Me.txtMPIniId.Name = "txtMPIniId"
        Me.txtMPIniId.Size = New System.Drawing.Size(34, 20)
        Me.txtMPIniId.TabIndex = 9
        Me.txtMPIniId.Visible = False
        'btnMPFin
        Me.btnMPFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnMPFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMPFin.Location = New System.Drawing.Point(388, 55)
        Me.btnMPFin.Name = "btnMPFin"
        Me.btnMPFin.Size = New System.Drawing.Size(34, 22)
        Me.btnMPFin.TabIndex = 8
        Me.btnMPFin.Text = "F3"
        Me.btnMPFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMPFin.UseVisualStyleBackColor = True
        'btnMPIni
        Me.btnMPIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnMPIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMPIni.Location = New System.Drawing.Point(388, 27)
        Me.btnMPIni.Name = "btnMPIni"
        Me.btnMPIni.Size = New System.Drawing.Size(34, 22)
        Me.btnMPIni.TabIndex = 6
        Me.btnMPIni.Text = "F3"
        Me.btnMPIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMPIni.UseVisualStyleBackColor = True
        'Panel16
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(102, 73)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(278, 1)
        Me.Panel16.TabIndex = 34
        'txtMPFin
        Me.txtMPFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtMPFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMPFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMPFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMPFin.Location = New System.Drawing.Point(102, 59)
        Me.txtMPFin.Name = "txtMPFin"
        Me.txtMPFin.Size = New System.Drawing.Size(278, 13)
        Me.txtMPFin.TabIndex = 30
        'Panel17
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Location = New System.Drawing.Point(102, 45)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(278, 1)
        Me.Panel17.TabIndex = 28
        'txtMPIni
        Me.txtMPIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtMPIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMPIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtMPIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMPIni.Location = New System.Drawing.Point(102, 31)
        Me.txtMPIni.Name = "txtMPIni"
        Me.txtMPIni.Size = New System.Drawing.Size(278, 13)
        Me.txtMPIni.TabIndex = 26
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(102, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Actividad fin:"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Código final:"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Código inicial:"
        'Panel18
        Me.Panel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel18.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel18.Controls.Add(Me.chkMP)
        Me.Panel18.Location = New System.Drawing.Point(1, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(433, 20)
        Me.Panel18.TabIndex = 1
        'chkMP
        Me.chkMP.BackColor = System.Drawing.Color.Transparent
        Me.chkMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMP.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkMP.Location = New System.Drawing.Point(3, 1)
        Me.chkMP.Name = "chkMP"
        Me.chkMP.Size = New System.Drawing.Size(300, 18)
        Me.chkMP.TabIndex = 12
        Me.chkMP.Text = "Rango por materia prima"
        Me.chkMP.UseVisualStyleBackColor = False
        'gb0
        Me.gb0.Controls.Add(Me.txtFolioFinId)
        Me.gb0.Controls.Add(Me.txtFolioIniId)
        Me.gb0.Controls.Add(Me.btnFolioFin)
        Me.gb0.Controls.Add(Me.btnFolioIni)
        Me.gb0.Controls.Add(Me.Panel1)
        Me.gb0.Controls.Add(Me.txtFolioFin)
        Me.gb0.Controls.Add(Me.Panel14)
        Me.gb0.Controls.Add(Me.txtFolioIni)
        Me.gb0.Controls.Add(Me.Label7)
        Me.gb0.Controls.Add(Me.Label8)
        Me.gb0.Controls.Add(Me.Panel15)
        Me.gb0.Location = New System.Drawing.Point(3, 60)
        Me.gb0.Name = "gb0"
        Me.gb0.Size = New System.Drawing.Size(435, 88)
        Me.gb0.TabIndex = 20
        Me.gb0.TabStop = False
        'txtFolioFinId
        Me.txtFolioFinId.Location = New System.Drawing.Point(200, 15)
        Me.txtFolioFinId.Name = "txtFolioFinId"
        Me.txtFolioFinId.Size = New System.Drawing.Size(15, 20)
        Me.txtFolioFinId.TabIndex = 18
        Me.txtFolioFinId.Visible = False
        'txtFolioIniId
        Me.txtFolioIniId.Location = New System.Drawing.Point(200, 22)
        Me.txtFolioIniId.Name = "txtFolioIniId"
        Me.txtFolioIniId.Size = New System.Drawing.Size(15, 20)
        Me.txtFolioIniId.TabIndex = 17
        Me.txtFolioIniId.Visible = False
        'btnFolioFin
        Me.btnFolioFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolioFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolioFin.Location = New System.Drawing.Point(388, 55)
        Me.btnFolioFin.Name = "btnFolioFin"
        Me.btnFolioFin.Size = New System.Drawing.Size(34, 22)
        Me.btnFolioFin.TabIndex = 16
        Me.btnFolioFin.Text = "F3"
        Me.btnFolioFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFolioFin.UseVisualStyleBackColor = True
        'btnFolioIni
        Me.btnFolioIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolioIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolioIni.Location = New System.Drawing.Point(388, 27)
        Me.btnFolioIni.Name = "btnFolioIni"
        Me.btnFolioIni.Size = New System.Drawing.Size(34, 22)
        Me.btnFolioIni.TabIndex = 15
        Me.btnFolioIni.Text = "F3"
        Me.btnFolioIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFolioIni.UseVisualStyleBackColor = True
        'Panel1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(102, 73)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(278, 1)
        Me.Panel1.TabIndex = 13
        'txtFolioFin
        Me.txtFolioFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtFolioFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolioFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolioFin.Location = New System.Drawing.Point(102, 59)
        Me.txtFolioFin.Name = "txtFolioFin"
        Me.txtFolioFin.Size = New System.Drawing.Size(278, 13)
        Me.txtFolioFin.TabIndex = 11
        'Panel14
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(102, 45)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(278, 1)
        Me.Panel14.TabIndex = 29
        'txtFolioIni
        Me.txtFolioIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtFolioIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFolioIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolioIni.Location = New System.Drawing.Point(102, 31)
        Me.txtFolioIni.Name = "txtFolioIni"
        Me.txtFolioIni.Size = New System.Drawing.Size(278, 13)
        Me.txtFolioIni.TabIndex = 7
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Folio final:"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Folio inicial:"
        'Panel15
        Me.Panel15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel15.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel15.Controls.Add(Me.chkFolioOP)
        Me.Panel15.Location = New System.Drawing.Point(1, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(433, 20)
        Me.Panel15.TabIndex = 9
        'chkFolioOP
        Me.chkFolioOP.BackColor = System.Drawing.Color.Transparent
        Me.chkFolioOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFolioOP.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkFolioOP.Location = New System.Drawing.Point(3, 1)
        Me.chkFolioOP.Name = "chkFolioOP"
        Me.chkFolioOP.Size = New System.Drawing.Size(300, 18)
        Me.chkFolioOP.TabIndex = 10
        Me.chkFolioOP.Text = "Rango por folio OP"
        Me.chkFolioOP.UseVisualStyleBackColor = False
        'gb6
        Me.gb6.Controls.Add(Me.Label9)
        Me.gb6.Controls.Add(Me.Label10)
        Me.gb6.Controls.Add(Me.dtpFechaMovFin)
        Me.gb6.Controls.Add(Me.dtpFechaMovIni)
        Me.gb6.Controls.Add(Me.Panel12)
        Me.gb6.Location = New System.Drawing.Point(3, 218)
        Me.gb6.Name = "gb6"
        Me.gb6.Size = New System.Drawing.Size(435, 62)
        Me.gb6.TabIndex = 44
        Me.gb6.TabStop = False
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(220, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Fecha final:"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Fecha inicial:"
        'dtpFechaMovFin
        Me.dtpFechaMovFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaMovFin.Location = New System.Drawing.Point(295, 31)
        Me.dtpFechaMovFin.Name = "dtpFechaMovFin"
        Me.dtpFechaMovFin.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaMovFin.TabIndex = 9
        'dtpFechaMovIni
        Me.dtpFechaMovIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaMovIni.Location = New System.Drawing.Point(90, 31)
        Me.dtpFechaMovIni.Name = "dtpFechaMovIni"
        Me.dtpFechaMovIni.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaMovIni.TabIndex = 5
        'Panel12
        Me.Panel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel12.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.Controls.Add(Me.chkFechaMov)
        Me.Panel12.Location = New System.Drawing.Point(1, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(433, 20)
        Me.Panel12.TabIndex = 1
        'chkFechaMov
        Me.chkFechaMov.BackColor = System.Drawing.Color.Transparent
        Me.chkFechaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFechaMov.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkFechaMov.Location = New System.Drawing.Point(3, 1)
        Me.chkFechaMov.Name = "chkFechaMov"
        Me.chkFechaMov.Size = New System.Drawing.Size(300, 18)
        Me.chkFechaMov.TabIndex = 10
        Me.chkFechaMov.Text = "Rango por fecha de movimiento"
        Me.chkFechaMov.UseVisualStyleBackColor = False
        'pnlMsg
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.PicMsg)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(3, 380)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(569, 36)
        Me.pnlMsg.TabIndex = 0
        'PicMsg
        Me.PicMsg.BackColor = System.Drawing.Color.Transparent
        Me.PicMsg.Image = My.Resources.Resources.Info
        Me.PicMsg.Location = New System.Drawing.Point(529, 8)
        Me.PicMsg.Name = "PicMsg"
        Me.PicMsg.Size = New System.Drawing.Size(20, 20)
        Me.PicMsg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicMsg.TabIndex = 17
        Me.PicMsg.TabStop = False
        'LblInfo
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(26, 11)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(498, 15)
        Me.LblInfo.TabIndex = 14
        Me.LblInfo.Text = "a"
        'gb4
        Me.gb4.Controls.Add(Me.txtLoteComFinId)
        Me.gb4.Controls.Add(Me.txtLoteComIniId)
        Me.gb4.Controls.Add(Me.btnLoteComFin)
        Me.gb4.Controls.Add(Me.btnLoteComIni)
        Me.gb4.Controls.Add(Me.Panel10)
        Me.gb4.Controls.Add(Me.txtLoteComFin)
        Me.gb4.Controls.Add(Me.Panel11)
        Me.gb4.Controls.Add(Me.txtLoteComIni)
        Me.gb4.Controls.Add(Me.Label4)
        Me.gb4.Controls.Add(Me.Label1)
        Me.gb4.Controls.Add(Me.Label2)
        Me.gb4.Controls.Add(Me.Panel2)
        Me.gb4.Location = New System.Drawing.Point(445, 244)
        Me.gb4.Name = "gb4"
        Me.gb4.Size = New System.Drawing.Size(435, 88)
        Me.gb4.TabIndex = 43
        Me.gb4.TabStop = False
        'txtLoteComFinId
        Me.txtLoteComFinId.Location = New System.Drawing.Point(429, 50)
        Me.txtLoteComFinId.Name = "txtLoteComFinId"
        Me.txtLoteComFinId.Size = New System.Drawing.Size(19, 20)
        Me.txtLoteComFinId.TabIndex = 15
        Me.txtLoteComFinId.Visible = False
        'txtLoteComIniId
        Me.txtLoteComIniId.Location = New System.Drawing.Point(429, 26)
        Me.txtLoteComIniId.Name = "txtLoteComIniId"
        Me.txtLoteComIniId.Size = New System.Drawing.Size(18, 20)
        Me.txtLoteComIniId.TabIndex = 14
        Me.txtLoteComIniId.Visible = False
        'btnLoteComFin
        Me.btnLoteComFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnLoteComFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoteComFin.Location = New System.Drawing.Point(388, 55)
        Me.btnLoteComFin.Name = "btnLoteComFin"
        Me.btnLoteComFin.Size = New System.Drawing.Size(34, 22)
        Me.btnLoteComFin.TabIndex = 13
        Me.btnLoteComFin.Text = "F3"
        Me.btnLoteComFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLoteComFin.UseVisualStyleBackColor = True
        'btnLoteComIni
        Me.btnLoteComIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnLoteComIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoteComIni.Location = New System.Drawing.Point(388, 27)
        Me.btnLoteComIni.Name = "btnLoteComIni"
        Me.btnLoteComIni.Size = New System.Drawing.Size(34, 22)
        Me.btnLoteComIni.TabIndex = 12
        Me.btnLoteComIni.Text = "F3"
        Me.btnLoteComIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLoteComIni.UseVisualStyleBackColor = True
        'Panel10
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(102, 73)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(278, 1)
        Me.Panel10.TabIndex = 34
        'txtLoteComFin
        Me.txtLoteComFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtLoteComFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLoteComFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLoteComFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoteComFin.Location = New System.Drawing.Point(102, 59)
        Me.txtLoteComFin.Name = "txtLoteComFin"
        Me.txtLoteComFin.Size = New System.Drawing.Size(278, 13)
        Me.txtLoteComFin.TabIndex = 34
        'Panel11
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(102, 45)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(278, 1)
        Me.Panel11.TabIndex = 29
        'txtLoteComIni
        Me.txtLoteComIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtLoteComIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLoteComIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLoteComIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoteComIni.Location = New System.Drawing.Point(102, 31)
        Me.txtLoteComIni.Name = "txtLoteComIni"
        Me.txtLoteComIni.Size = New System.Drawing.Size(278, 13)
        Me.txtLoteComIni.TabIndex = 25
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(102, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Actividad fin:"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Lote final:"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Lote inicial:"
        'Panel2
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.chkLoteCom)
        Me.Panel2.Location = New System.Drawing.Point(1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(433, 20)
        Me.Panel2.TabIndex = 9
        'chkLoteCom
        Me.chkLoteCom.BackColor = System.Drawing.Color.Transparent
        Me.chkLoteCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoteCom.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkLoteCom.Location = New System.Drawing.Point(3, 1)
        Me.chkLoteCom.Name = "chkLoteCom"
        Me.chkLoteCom.Size = New System.Drawing.Size(300, 18)
        Me.chkLoteCom.TabIndex = 10
        Me.chkLoteCom.Text = "Rango por lote comercial"
        Me.chkLoteCom.UseVisualStyleBackColor = False
        'gb3
        Me.gb3.Controls.Add(Me.txtLoteProdFinId)
        Me.gb3.Controls.Add(Me.txtLoteProdIniId)
        Me.gb3.Controls.Add(Me.Label3)
        Me.gb3.Controls.Add(Me.btnLoteProdFin)
        Me.gb3.Controls.Add(Me.btnLoteProdIni)
        Me.gb3.Controls.Add(Me.Panel8)
        Me.gb3.Controls.Add(Me.txtLoteProdFin)
        Me.gb3.Controls.Add(Me.Panel9)
        Me.gb3.Controls.Add(Me.txtLoteProdIni)
        Me.gb3.Controls.Add(Me.Label5)
        Me.gb3.Controls.Add(Me.Label6)
        Me.gb3.Controls.Add(Me.Panel5)
        Me.gb3.Location = New System.Drawing.Point(445, 152)
        Me.gb3.Name = "gb3"
        Me.gb3.Size = New System.Drawing.Size(435, 88)
        Me.gb3.TabIndex = 3
        Me.gb3.TabStop = False
        'txtLoteProdFinId
        Me.txtLoteProdFinId.Location = New System.Drawing.Point(61, 134)
        Me.txtLoteProdFinId.Name = "txtLoteProdFinId"
        Me.txtLoteProdFinId.Size = New System.Drawing.Size(39, 20)
        Me.txtLoteProdFinId.TabIndex = 34
        Me.txtLoteProdFinId.Visible = False
        'txtLoteProdIniId
        Me.txtLoteProdIniId.Location = New System.Drawing.Point(438, 67)
        Me.txtLoteProdIniId.Name = "txtLoteProdIniId"
        Me.txtLoteProdIniId.Size = New System.Drawing.Size(30, 20)
        Me.txtLoteProdIniId.TabIndex = 33
        Me.txtLoteProdIniId.Visible = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Lote final:"
        'btnLoteProdFin
        Me.btnLoteProdFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnLoteProdFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoteProdFin.Location = New System.Drawing.Point(388, 55)
        Me.btnLoteProdFin.Name = "btnLoteProdFin"
        Me.btnLoteProdFin.Size = New System.Drawing.Size(34, 22)
        Me.btnLoteProdFin.TabIndex = 8
        Me.btnLoteProdFin.Text = "F3"
        Me.btnLoteProdFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLoteProdFin.UseVisualStyleBackColor = True
        'btnLoteProdIni
        Me.btnLoteProdIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnLoteProdIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoteProdIni.Location = New System.Drawing.Point(388, 27)
        Me.btnLoteProdIni.Name = "btnLoteProdIni"
        Me.btnLoteProdIni.Size = New System.Drawing.Size(34, 22)
        Me.btnLoteProdIni.TabIndex = 6
        Me.btnLoteProdIni.Text = "F3"
        Me.btnLoteProdIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLoteProdIni.UseVisualStyleBackColor = True
        'Panel8
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(102, 73)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(278, 1)
        Me.Panel8.TabIndex = 27
        'txtLoteProdFin
        Me.txtLoteProdFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtLoteProdFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLoteProdFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLoteProdFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoteProdFin.Location = New System.Drawing.Point(102, 59)
        Me.txtLoteProdFin.Name = "txtLoteProdFin"
        Me.txtLoteProdFin.Size = New System.Drawing.Size(278, 13)
        Me.txtLoteProdFin.TabIndex = 9
        'Panel9
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(102, 45)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(278, 1)
        Me.Panel9.TabIndex = 25
        'txtLoteProdIni
        Me.txtLoteProdIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtLoteProdIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLoteProdIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLoteProdIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoteProdIni.Location = New System.Drawing.Point(102, 31)
        Me.txtLoteProdIni.Name = "txtLoteProdIni"
        Me.txtLoteProdIni.Size = New System.Drawing.Size(278, 13)
        Me.txtLoteProdIni.TabIndex = 5
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(102, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Actividad fin:"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Lote inicial:"
        'Panel5
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.chkLoteProd)
        Me.Panel5.Location = New System.Drawing.Point(1, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(433, 20)
        Me.Panel5.TabIndex = 10
        'chkLoteProd
        Me.chkLoteProd.BackColor = System.Drawing.Color.Transparent
        Me.chkLoteProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoteProd.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkLoteProd.Location = New System.Drawing.Point(3, 1)
        Me.chkLoteProd.Name = "chkLoteProd"
        Me.chkLoteProd.Size = New System.Drawing.Size(300, 18)
        Me.chkLoteProd.TabIndex = 18
        Me.chkLoteProd.Text = "Rango por lote productivo"
        Me.chkLoteProd.UseVisualStyleBackColor = False
        'gb2
        Me.gb2.Controls.Add(Me.txtProdPadreFinId)
        Me.gb2.Controls.Add(Me.txtProdPadreIniId)
        Me.gb2.Controls.Add(Me.btnProdPadreFin)
        Me.gb2.Controls.Add(Me.btnProdPadreIni)
        Me.gb2.Controls.Add(Me.Panel7)
        Me.gb2.Controls.Add(Me.txtProdPadreFin)
        Me.gb2.Controls.Add(Me.Panel6)
        Me.gb2.Controls.Add(Me.txtProdPadreIni)
        Me.gb2.Controls.Add(Me.Label19)
        Me.gb2.Controls.Add(Me.Label13)
        Me.gb2.Controls.Add(Me.Panel4)
        Me.gb2.Location = New System.Drawing.Point(445, 60)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(435, 88)
        Me.gb2.TabIndex = 5
        Me.gb2.TabStop = False
        'txtProdPadreFinId
        Me.txtProdPadreFinId.Location = New System.Drawing.Point(362, 18)
        Me.txtProdPadreFinId.Name = "txtProdPadreFinId"
        Me.txtProdPadreFinId.Size = New System.Drawing.Size(33, 20)
        Me.txtProdPadreFinId.TabIndex = 13
        Me.txtProdPadreFinId.Visible = False
        'txtProdPadreIniId
        Me.txtProdPadreIniId.Location = New System.Drawing.Point(29, 43)
        Me.txtProdPadreIniId.Name = "txtProdPadreIniId"
        Me.txtProdPadreIniId.Size = New System.Drawing.Size(179, 20)
        Me.txtProdPadreIniId.TabIndex = 12
        Me.txtProdPadreIniId.Visible = False
        'btnProdPadreFin
        Me.btnProdPadreFin.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProdPadreFin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProdPadreFin.Location = New System.Drawing.Point(388, 55)
        Me.btnProdPadreFin.Name = "btnProdPadreFin"
        Me.btnProdPadreFin.Size = New System.Drawing.Size(34, 22)
        Me.btnProdPadreFin.TabIndex = 8
        Me.btnProdPadreFin.Text = "F3"
        Me.btnProdPadreFin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdPadreFin.UseVisualStyleBackColor = True
        'btnProdPadreIni
        Me.btnProdPadreIni.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnProdPadreIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProdPadreIni.Location = New System.Drawing.Point(388, 27)
        Me.btnProdPadreIni.Name = "btnProdPadreIni"
        Me.btnProdPadreIni.Size = New System.Drawing.Size(34, 22)
        Me.btnProdPadreIni.TabIndex = 6
        Me.btnProdPadreIni.Text = "F3"
        Me.btnProdPadreIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProdPadreIni.UseVisualStyleBackColor = True
        'Panel7
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(102, 73)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(278, 1)
        Me.Panel7.TabIndex = 29
        'txtProdPadreFin
        Me.txtProdPadreFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtProdPadreFin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProdPadreFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProdPadreFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProdPadreFin.Location = New System.Drawing.Point(102, 59)
        Me.txtProdPadreFin.Name = "txtProdPadreFin"
        Me.txtProdPadreFin.Size = New System.Drawing.Size(278, 13)
        Me.txtProdPadreFin.TabIndex = 11
        'Panel6
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(102, 45)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(278, 1)
        Me.Panel6.TabIndex = 28
        'txtProdPadreIni
        Me.txtProdPadreIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtProdPadreIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProdPadreIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProdPadreIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProdPadreIni.Location = New System.Drawing.Point(102, 31)
        Me.txtProdPadreIni.Name = "txtProdPadreIni"
        Me.txtProdPadreIni.Size = New System.Drawing.Size(278, 13)
        Me.txtProdPadreIni.TabIndex = 7
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Código final:"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Código inicial:"
        'Panel4
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.chkProdPadre)
        Me.Panel4.Location = New System.Drawing.Point(1, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(433, 20)
        Me.Panel4.TabIndex = 1
        'chkProdPadre
        Me.chkProdPadre.BackColor = System.Drawing.Color.Transparent
        Me.chkProdPadre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProdPadre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkProdPadre.Location = New System.Drawing.Point(3, 1)
        Me.chkProdPadre.Name = "chkProdPadre"
        Me.chkProdPadre.Size = New System.Drawing.Size(300, 18)
        Me.chkProdPadre.TabIndex = 19
        Me.chkProdPadre.Text = "Rango por producto padre"
        Me.chkProdPadre.UseVisualStyleBackColor = False
        'gb1
        Me.gb1.Controls.Add(Me.Label21)
        Me.gb1.Controls.Add(Me.Label20)
        Me.gb1.Controls.Add(Me.dtpFechaOpFin)
        Me.gb1.Controls.Add(Me.dtpFechaOPIni)
        Me.gb1.Controls.Add(Me.Panel3)
        Me.gb1.Location = New System.Drawing.Point(3, 152)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(435, 62)
        Me.gb1.TabIndex = 1
        Me.gb1.TabStop = False
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(220, 35)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 13)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Fecha final:"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Fecha inicial:"
        'dtpFechaOpFin
        Me.dtpFechaOpFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaOpFin.Location = New System.Drawing.Point(295, 31)
        Me.dtpFechaOpFin.Name = "dtpFechaOpFin"
        Me.dtpFechaOpFin.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaOpFin.TabIndex = 9
        'dtpFechaOPIni
        Me.dtpFechaOPIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaOPIni.Location = New System.Drawing.Point(90, 31)
        Me.dtpFechaOPIni.Name = "dtpFechaOPIni"
        Me.dtpFechaOPIni.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaOPIni.TabIndex = 5
        'Panel3
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.chkFechaOP)
        Me.Panel3.Location = New System.Drawing.Point(1, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(433, 20)
        Me.Panel3.TabIndex = 7
        'chkFechaOP
        Me.chkFechaOP.BackColor = System.Drawing.Color.Transparent
        Me.chkFechaOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFechaOP.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.chkFechaOP.Location = New System.Drawing.Point(3, 1)
        Me.chkFechaOP.Name = "chkFechaOP"
        Me.chkFechaOP.Size = New System.Drawing.Size(300, 18)
        Me.chkFechaOP.TabIndex = 10
        Me.chkFechaOP.Text = "Rango por fecha OP"
        Me.chkFechaOP.UseVisualStyleBackColor = False
        'Panel13
        Me.Panel13.AutoSize = True
        Me.Panel13.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.lblTitulo)
        Me.Panel13.Controls.Add(Me.ToolStrip6)
        Me.Panel13.Location = New System.Drawing.Point(0, 1)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(688, 55)
        Me.Panel13.TabIndex = 6
        'lblTitulo
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(230, 22)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(342, 21)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Kardex Global"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ToolStrip6
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarMovEnl, Me.tsbCancelarMovEnl, Me.ToolStripSeparator2})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 19)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip6.Size = New System.Drawing.Size(208, 25)
        Me.ToolStrip6.TabIndex = 1
        Me.ToolStrip6.Text = "ToolStrip6"
        'tsbAceptarMovEnl
        Me.tsbAceptarMovEnl.Image = My.Resources.Resources.si
        Me.tsbAceptarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAceptarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        Me.tsbAceptarMovEnl.Size = New System.Drawing.Size(88, 22)
        Me.tsbAceptarMovEnl.Text = "Aceptar"
        Me.tsbAceptarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'tsbCancelarMovEnl
        Me.tsbCancelarMovEnl.Image = My.Resources.Resources.cross
        Me.tsbCancelarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancelarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        Me.tsbCancelarMovEnl.Size = New System.Drawing.Size(95, 22)
        Me.tsbCancelarMovEnl.Text = "Cancelar"
        Me.tsbCancelarMovEnl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbCancelarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        'dgvReporte
        Me.dgvReporte.AllowUserToAddRows = False
        Me.dgvReporte.AllowUserToDeleteRows = False
        Me.dgvReporte.AllowUserToResizeColumns = False
        Me.dgvReporte.AllowUserToResizeRows = False
        Me.dgvReporte.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvReporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgvReporte.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReporte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvReporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C01, Me.C02, Me.C03, Me.C04, Me.C05, Me.C06, Me.C07, Me.C08, Me.C09, Me.C10, Me.C11, Me.C12, Me.C13, Me.C14, Me.C15, Me.C16, Me.C17, Me.C18, Me.C19, Me.C20, Me.Column1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvReporte.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvReporte.Location = New System.Drawing.Point(245, -90)
        Me.dgvReporte.Name = "dgvReporte"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReporte.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvReporte.RowHeadersVisible = False
        Me.dgvReporte.RowHeadersWidth = 20
        Me.dgvReporte.Size = New System.Drawing.Size(649, 130)
        Me.dgvReporte.TabIndex = 14
        Me.dgvReporte.Visible = False
        'C01
        Me.C01.HeaderText = "Concepto"
        Me.C01.Name = "C01"
        Me.C01.Width = 69
        'C02
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C02.DefaultCellStyle = DataGridViewCellStyle4
        Me.C02.HeaderText = "Folio Doc"
        Me.C02.Name = "C02"
        Me.C02.Width = 114
        'C03
        Me.C03.HeaderText = "Serie Doc"
        Me.C03.Name = "C03"
        'C04
        Me.C04.HeaderText = "Fecha Mov"
        Me.C04.Name = "C04"
        'C05
        Me.C05.HeaderText = "Folio OP"
        Me.C05.Name = "C05"
        'C06
        Me.C06.HeaderText = "Fecha OP"
        Me.C06.Name = "C06"
        'C07
        Me.C07.HeaderText = "Lote Productivo"
        Me.C07.Name = "C07"
        'C08
        Me.C08.HeaderText = "Lote Comercial"
        Me.C08.Name = "C08"
        'C09
        Me.C09.HeaderText = "Codigo Prod"
        Me.C09.Name = "C09"
        'C10
        Me.C10.HeaderText = "Nombre Prod"
        Me.C10.Name = "C10"
        'C11
        Me.C11.HeaderText = "Tipo Prod"
        Me.C11.Name = "C11"
        'C12
        Me.C12.HeaderText = "Codigo MP"
        Me.C12.Name = "C12"
        'C13
        Me.C13.HeaderText = "Nombre MP"
        Me.C13.Name = "C13"
        'C14
        Me.C14.HeaderText = "Cantidad"
        Me.C14.Name = "C14"
        'C15
        Me.C15.HeaderText = "UM"
        Me.C15.Name = "C15"
        'C16
        Me.C16.HeaderText = "Costo Unitario"
        Me.C16.Name = "C16"
        'C17
        Me.C17.HeaderText = "Costo Movimiento"
        Me.C17.Name = "C17"
        'C18
        Me.C18.HeaderText = "Lote Capa"
        Me.C18.Name = "C18"
        'C19
        Me.C19.HeaderText = "Serie capa"
        Me.C19.Name = "C19"
        'C20
        Me.C20.HeaderText = "Pedimento"
        Me.C20.Name = "C20"
        'Column1
        Me.Column1.HeaderText = "Características"
        Me.Column1.Name = "Column1"
        'FrmRptIng22
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(885, 481)
        Me.Controls.Add(Me.dgvReporte)
        Me.Controls.Add(Me.PnlRango)
        Me.Name = "FrmRptIng22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmRptIng22"
        Me.PnlRango.ResumeLayout(False)
        Me.PnlRango.PerformLayout()
        Me.gb5.ResumeLayout(False)
        Me.gb5.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.gb0.ResumeLayout(False)
        Me.gb0.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.gb6.ResumeLayout(False)
        Me.gb6.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb4.ResumeLayout(False)
        Me.gb4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.gb3.ResumeLayout(False)
        Me.gb3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.gb2.ResumeLayout(False)
        Me.gb2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
