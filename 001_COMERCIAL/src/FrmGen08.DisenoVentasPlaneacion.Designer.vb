Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCatIngenieria.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Iclave, Me.Idescrip, Me.Iident, Me.cSelec1, Me.cSelec2})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCatIngenieria.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvCatIngenieria.Location = New System.Drawing.Point(240, 180)
        Me.dgvCatIngenieria.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvCatIngenieria.MultiSelect = False
        Me.dgvCatIngenieria.Name = "dgvCatIngenieria"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatIngenieria.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvCatIngenieria.RowHeadersVisible = False
        Me.dgvCatIngenieria.RowHeadersWidth = 51
        Me.dgvCatIngenieria.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCatIngenieria.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCatIngenieria.Size = New System.Drawing.Size(700, 375)
        Me.dgvCatIngenieria.StandardTab = True
        Me.dgvCatIngenieria.TabIndex = 55
        '
        'Iclave
        '
        Me.Iclave.DataPropertyName = "clave"
        Me.Iclave.HeaderText = "Clave"
        Me.Iclave.MinimumWidth = 100
        Me.Iclave.Name = "Iclave"
        Me.Iclave.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Iclave.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Iclave.Width = 250
        '
        'Idescrip
        '
        Me.Idescrip.DataPropertyName = "descrip"
        Me.Idescrip.HeaderText = "Descripción"
        Me.Idescrip.MinimumWidth = 150
        Me.Idescrip.Name = "Idescrip"
        Me.Idescrip.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Idescrip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Idescrip.Width = 500
        '
        'Iident
        '
        Me.Iident.DataPropertyName = "ident"
        Me.Iident.HeaderText = "ident"
        Me.Iident.MinimumWidth = 100
        Me.Iident.Name = "Iident"
        Me.Iident.ReadOnly = True
        Me.Iident.Visible = False
        Me.Iident.Width = 125
        '
        'cSelec1
        '
        Me.cSelec1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cSelec1.HeaderText = "Selec"
        Me.cSelec1.MinimumWidth = 20
        Me.cSelec1.Name = "cSelec1"
        Me.cSelec1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cSelec1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'cSelec2
        '
        Me.cSelec2.HeaderText = "Selec2"
        Me.cSelec2.MinimumWidth = 25
        Me.cSelec2.Name = "cSelec2"
        Me.cSelec2.Visible = False
        Me.cSelec2.Width = 50
        '
        'dgvCatIMoldes
        '
        Me.dgvCatIMoldes.AllowUserToDeleteRows = False
        Me.dgvCatIMoldes.AllowUserToResizeColumns = False
        Me.dgvCatIMoldes.AllowUserToResizeRows = False
        Me.dgvCatIMoldes.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatIMoldes.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatIMoldes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvCatIMoldes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCatIMoldes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IMclave, Me.IMdescrip, Me.IMident})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCatIMoldes.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvCatIMoldes.Location = New System.Drawing.Point(14, 130)
        Me.dgvCatIMoldes.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvCatIMoldes.MultiSelect = False
        Me.dgvCatIMoldes.Name = "dgvCatIMoldes"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatIMoldes.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvCatIMoldes.RowHeadersVisible = False
        Me.dgvCatIMoldes.RowHeadersWidth = 51
        Me.dgvCatIMoldes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCatIMoldes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCatIMoldes.Size = New System.Drawing.Size(701, 425)
        Me.dgvCatIMoldes.StandardTab = True
        Me.dgvCatIMoldes.TabIndex = 0
        '
        'IMclave
        '
        Me.IMclave.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IMclave.DataPropertyName = "clave"
        Me.IMclave.HeaderText = "Descripción"
        Me.IMclave.MinimumWidth = 190
        Me.IMclave.Name = "IMclave"
        Me.IMclave.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IMclave.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'IMdescrip
        '
        Me.IMdescrip.DataPropertyName = "descrip"
        Me.IMdescrip.HeaderText = "descrip"
        Me.IMdescrip.MinimumWidth = 300
        Me.IMdescrip.Name = "IMdescrip"
        Me.IMdescrip.ReadOnly = True
        Me.IMdescrip.Visible = False
        Me.IMdescrip.Width = 535
        '
        'IMident
        '
        Me.IMident.DataPropertyName = "ident"
        Me.IMident.HeaderText = "ident"
        Me.IMident.MinimumWidth = 100
        Me.IMident.Name = "IMident"
        Me.IMident.ReadOnly = True
        Me.IMident.Visible = False
        Me.IMident.Width = 125
        '
        'tbpPlaneacion
        '
        Me.tbpPlaneacion.BackColor = System.Drawing.Color.Transparent
        Me.tbpPlaneacion.Controls.Add(Me.Panel10)
        Me.tbpPlaneacion.Controls.Add(Me.Panel23)
        Me.tbpPlaneacion.Controls.Add(Me.Panel20)
        Me.tbpPlaneacion.Controls.Add(Me.Panel17)
        Me.tbpPlaneacion.Controls.Add(Me.dgvCatPlaneacion)
        Me.tbpPlaneacion.Controls.Add(Me.Panel24)
        Me.tbpPlaneacion.Location = New System.Drawing.Point(154, 4)
        Me.tbpPlaneacion.Name = "tbpPlaneacion"
        Me.tbpPlaneacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPlaneacion.Size = New System.Drawing.Size(907, 511)
        Me.tbpPlaneacion.TabIndex = 16
        Me.tbpPlaneacion.Text = "Planeación"
        Me.tbpPlaneacion.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Location = New System.Drawing.Point(100, 10)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(707, 24)
        Me.Panel10.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(6, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(186, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Catálogo de tiempos muertos"
        '
        'Panel23
        '
        Me.Panel23.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.Label4)
        Me.Panel23.Location = New System.Drawing.Point(20, 246)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(869, 27)
        Me.Panel23.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(2, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Cliente stock"
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Panel16)
        Me.Panel20.Controls.Add(Me.Panel6)
        Me.Panel20.Controls.Add(Me.TextBox2)
        Me.Panel20.Controls.Add(Me.btnF3CA)
        Me.Panel20.Controls.Add(Me.TextBox1)
        Me.Panel20.Controls.Add(Me.btnF3CS)
        Me.Panel20.Controls.Add(Me.Label24)
        Me.Panel20.Controls.Add(Me.Panel21)
        Me.Panel20.Controls.Add(Me.Label23)
        Me.Panel20.Controls.Add(Me.txtNCS)
        Me.Panel20.Controls.Add(Me.Panel22)
        Me.Panel20.Controls.Add(Me.txtCS)
        Me.Panel20.Location = New System.Drawing.Point(286, 87)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(603, 155)
        Me.Panel20.TabIndex = 17
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(400, 12)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(114, 29)
        Me.Panel16.TabIndex = 36
        Me.Panel16.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Location = New System.Drawing.Point(53, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(113, 10)
        Me.Panel6.TabIndex = 35
        Me.Panel6.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(671, 17)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(123, 15)
        Me.TextBox2.TabIndex = 20
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'btnF3CA
        '
        Me.btnF3CA.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnF3CA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF3CA.Location = New System.Drawing.Point(520, 22)
        Me.btnF3CA.Name = "btnF3CA"
        Me.btnF3CA.Size = New System.Drawing.Size(79, 22)
        Me.btnF3CA.TabIndex = 2
        Me.btnF3CA.Text = "F3"
        Me.btnF3CA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnF3CA.UseVisualStyleBackColor = True
        Me.btnF3CA.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(201, 62)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(382, 21)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'btnF3CS
        '
        Me.btnF3CS.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnF3CS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF3CS.Location = New System.Drawing.Point(520, 143)
        Me.btnF3CS.Name = "btnF3CS"
        Me.btnF3CS.Size = New System.Drawing.Size(79, 9)
        Me.btnF3CS.TabIndex = 39
        Me.btnF3CS.Text = "F3"
        Me.btnF3CS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnF3CS.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(200, 43)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(112, 13)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "Cliente Agrupador:"
        Me.Label24.Visible = False
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Location = New System.Drawing.Point(201, 17)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(314, 1)
        Me.Panel21.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(16, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(89, 13)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "Cliente stock:"
        '
        'txtNCS
        '
        Me.txtNCS.BackColor = System.Drawing.SystemColors.Control
        Me.txtNCS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNCS.Enabled = False
        Me.txtNCS.Location = New System.Drawing.Point(110, 44)
        Me.txtNCS.Name = "txtNCS"
        Me.txtNCS.ReadOnly = True
        Me.txtNCS.Size = New System.Drawing.Size(405, 21)
        Me.txtNCS.TabIndex = 0
        Me.txtNCS.TabStop = False
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Location = New System.Drawing.Point(240, 75)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(275, 2)
        Me.Panel22.TabIndex = 23
        '
        'txtCS
        '
        Me.txtCS.BackColor = System.Drawing.SystemColors.Control
        Me.txtCS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCS.Location = New System.Drawing.Point(251, 83)
        Me.txtCS.Name = "txtCS"
        Me.txtCS.ReadOnly = True
        Me.txtCS.Size = New System.Drawing.Size(253, 21)
        Me.txtCS.TabIndex = 56
        Me.txtCS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.chkObligarDiasLT)
        Me.Panel17.Controls.Add(Me.Label16)
        Me.Panel17.Controls.Add(Me.Panel13)
        Me.Panel17.Controls.Add(Me.txtDiasLT)
        Me.Panel17.Location = New System.Drawing.Point(20, 51)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(869, 29)
        Me.Panel17.TabIndex = 16
        '
        'chkObligarDiasLT
        '
        Me.chkObligarDiasLT.AutoSize = True
        Me.chkObligarDiasLT.Location = New System.Drawing.Point(643, 5)
        Me.chkObligarDiasLT.Name = "chkObligarDiasLT"
        Me.chkObligarDiasLT.Size = New System.Drawing.Size(210, 22)
        Me.chkObligarDiasLT.TabIndex = 48
        Me.chkObligarDiasLT.Text = "Obligatorios los días de lead time"
        Me.chkObligarDiasLT.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(8, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 15)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Días de lead time"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Location = New System.Drawing.Point(240, 11)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(396, 10)
        Me.Panel13.TabIndex = 24
        '
        'txtDiasLT
        '
        Me.txtDiasLT.BackColor = System.Drawing.SystemColors.Control
        Me.txtDiasLT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDiasLT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDiasLT.Location = New System.Drawing.Point(251, 7)
        Me.txtDiasLT.Name = "txtDiasLT"
        Me.txtDiasLT.Size = New System.Drawing.Size(374, 21)
        Me.txtDiasLT.TabIndex = 55
        Me.txtDiasLT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dgvCatPlaneacion
        '
        Me.dgvCatPlaneacion.AllowUserToDeleteRows = False
        Me.dgvCatPlaneacion.AllowUserToResizeColumns = False
        Me.dgvCatPlaneacion.AllowUserToResizeRows = False
        Me.dgvCatPlaneacion.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatPlaneacion.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatPlaneacion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvCatPlaneacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCatPlaneacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Pdescrip, Me.Pident})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCatPlaneacion.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvCatPlaneacion.Location = New System.Drawing.Point(5, 483)
        Me.dgvCatPlaneacion.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvCatPlaneacion.MultiSelect = False
        Me.dgvCatPlaneacion.Name = "dgvCatPlaneacion"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatPlaneacion.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvCatPlaneacion.RowHeadersVisible = False
        Me.dgvCatPlaneacion.RowHeadersWidth = 51
        Me.dgvCatPlaneacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCatPlaneacion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCatPlaneacion.Size = New System.Drawing.Size(897, 26)
        Me.dgvCatPlaneacion.StandardTab = True
        Me.dgvCatPlaneacion.TabIndex = 3
        '
        'Pdescrip
        '
        Me.Pdescrip.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Pdescrip.DataPropertyName = "descrip"
        Me.Pdescrip.HeaderText = "Descripción"
        Me.Pdescrip.MinimumWidth = 150
        Me.Pdescrip.Name = "Pdescrip"
        Me.Pdescrip.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Pdescrip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Pident
        '
        Me.Pident.DataPropertyName = "ident"
        Me.Pident.HeaderText = "ident"
        Me.Pident.MinimumWidth = 100
        Me.Pident.Name = "Pident"
        Me.Pident.ReadOnly = True
        Me.Pident.Visible = False
        Me.Pident.Width = 125
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Panel26)
        Me.Panel24.Controls.Add(Me.txtFinLinea)
        Me.Panel24.Controls.Add(Me.Label26)
        Me.Panel24.Controls.Add(Me.Label25)
        Me.Panel24.Controls.Add(Me.Panel25)
        Me.Panel24.Controls.Add(Me.txtIniLinea)
        Me.Panel24.Location = New System.Drawing.Point(400, 419)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(489, 57)
        Me.Panel24.TabIndex = 17
        Me.Panel24.Visible = False
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel26.Location = New System.Drawing.Point(297, 33)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(179, 21)
        Me.Panel26.TabIndex = 32
        '
        'txtFinLinea
        '
        Me.txtFinLinea.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFinLinea.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFinLinea.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFinLinea.Location = New System.Drawing.Point(299, 37)
        Me.txtFinLinea.Name = "txtFinLinea"
        Me.txtFinLinea.Size = New System.Drawing.Size(176, 15)
        Me.txtFinLinea.TabIndex = 31
        Me.txtFinLinea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(188, 39)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 13)
        Me.Label26.TabIndex = 30
        Me.Label26.Text = "Linea termina en:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(5, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(114, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Linea comienza en:"
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Location = New System.Drawing.Point(123, 11)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(353, 1)
        Me.Panel25.TabIndex = 25
        '
        'txtIniLinea
        '
        Me.txtIniLinea.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtIniLinea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIniLinea.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIniLinea.Location = New System.Drawing.Point(127, 15)
        Me.txtIniLinea.Name = "txtIniLinea"
        Me.txtIniLinea.Size = New System.Drawing.Size(349, 13)
        Me.txtIniLinea.TabIndex = 24
        Me.txtIniLinea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbpVentas
        '
        Me.tbpVentas.BackColor = System.Drawing.Color.Transparent
        Me.tbpVentas.Controls.Add(Me.Panel3)
        Me.tbpVentas.Controls.Add(Me.Panel35)
        Me.tbpVentas.Controls.Add(Me.Panel14)
        Me.tbpVentas.Controls.Add(Me.dgvCatVCierreP)
        Me.tbpVentas.Controls.Add(Me.dgvCatVentas)
        Me.tbpVentas.Location = New System.Drawing.Point(154, 4)
        Me.tbpVentas.Name = "tbpVentas"
        Me.tbpVentas.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpVentas.Size = New System.Drawing.Size(907, 511)
        Me.tbpVentas.TabIndex = 0
        Me.tbpVentas.Text = "Ventas"
        Me.tbpVentas.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(323, 70)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(581, 24)
        Me.Panel3.TabIndex = 21
        Me.Panel3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(335, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Catálogo de Motivos de Cierre de Pedidos"
        '
        'Panel35
        '
        Me.Panel35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel35.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel35.Controls.Add(Me.Label38)
        Me.Panel35.Location = New System.Drawing.Point(5, 10)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(864, 24)
        Me.Panel35.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label38.Location = New System.Drawing.Point(5, 1)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(361, 15)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Catálogo de motivos de solicitud de suspensión"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.Label12)
        Me.Panel14.Controls.Add(Me.Label13)
        Me.Panel14.Controls.Add(Me.Label14)
        Me.Panel14.Controls.Add(Me.chkOrdenCompra)
        Me.Panel14.Controls.Add(Me.chkValStock)
        Me.Panel14.Location = New System.Drawing.Point(14, 377)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(873, 90)
        Me.Panel14.TabIndex = 5
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.rdbLorrelin)
        Me.Panel15.Controls.Add(Me.rdbAdmin)
        Me.Panel15.Location = New System.Drawing.Point(336, 59)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(206, 23)
        Me.Panel15.TabIndex = 48
        '
        'rdbLorrelin
        '
        Me.rdbLorrelin.AutoSize = True
        Me.rdbLorrelin.Location = New System.Drawing.Point(78, 0)
        Me.rdbLorrelin.Name = "rdbLorrelin"
        Me.rdbLorrelin.Size = New System.Drawing.Size(134, 22)
        Me.rdbLorrelin.TabIndex = 3
        Me.rdbLorrelin.TabStop = True
        Me.rdbLorrelin.Text = "LORLEREL i® Producción"
        Me.rdbLorrelin.UseVisualStyleBackColor = True
        Me.rdbLorrelin.Visible = False
        '
        'rdbAdmin
        '
        Me.rdbAdmin.AutoSize = True
        Me.rdbAdmin.Location = New System.Drawing.Point(0, 1)
        Me.rdbAdmin.Name = "rdbAdmin"
        Me.rdbAdmin.Size = New System.Drawing.Size(144, 22)
        Me.rdbAdmin.TabIndex = 4
        Me.rdbAdmin.TabStop = True
        Me.rdbAdmin.Text = "LORLEREL i® Comercial"
        Me.rdbAdmin.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(124, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(155, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Revisar orden de compra"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(11, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(122, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Validar suministro de stock"
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(8, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 15)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Revisar lista de precios de:"
        '
        'chkOrdenCompra
        '
        Me.chkOrdenCompra.AutoSize = True
        Me.chkOrdenCompra.Location = New System.Drawing.Point(241, 4)
        Me.chkOrdenCompra.Name = "chkOrdenCompra"
        Me.chkOrdenCompra.Size = New System.Drawing.Size(19, 18)
        Me.chkOrdenCompra.TabIndex = 1
        Me.chkOrdenCompra.UseVisualStyleBackColor = True
        '
        'chkValStock
        '
        Me.chkValStock.AutoSize = True
        Me.chkValStock.Location = New System.Drawing.Point(0, 4)
        Me.chkValStock.Name = "chkValStock"
        Me.chkValStock.Size = New System.Drawing.Size(15, 14)
        Me.chkValStock.TabIndex = 0
        Me.chkValStock.UseVisualStyleBackColor = True
        Me.chkValStock.Visible = False
        '
        'dgvCatVCierreP
        '
        Me.dgvCatVCierreP.AllowUserToDeleteRows = False
        Me.dgvCatVCierreP.AllowUserToResizeColumns = False
        Me.dgvCatVCierreP.AllowUserToResizeRows = False
        Me.dgvCatVCierreP.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatVCierreP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatVCierreP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvCatVCierreP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCatVCierreP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.VCPdescrip, Me.VCPident, Me.VCPdepto})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCatVCierreP.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvCatVCierreP.Location = New System.Drawing.Point(347, 477)
        Me.dgvCatVCierreP.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvCatVCierreP.MultiSelect = False
        Me.dgvCatVCierreP.Name = "dgvCatVCierreP"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCatVCierreP.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvCatVCierreP.RowHeadersVisible = False
        Me.dgvCatVCierreP.RowHeadersWidth = 51
        Me.dgvCatVCierreP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCatVCierreP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCatVCierreP.Size = New System.Drawing.Size(157, 85)
        Me.dgvCatVCierreP.StandardTab = True
        Me.dgvCatVCierreP.TabIndex = 3
        Me.dgvCatVCierreP.Visible = False
        '
        'VCPdescrip
        '
        Me.VCPdescrip.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VCPdescrip.DataPropertyName = "descrip"
        Me.VCPdescrip.HeaderText = "Descripción"
        Me.VCPdescrip.MinimumWidth = 200
        Me.VCPdescrip.Name = "VCPdescrip"
        Me.VCPdescrip.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VCPdescrip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VCPident
        '
        Me.VCPident.DataPropertyName = "ident"
        Me.VCPident.HeaderText = "ident"
        Me.VCPident.MinimumWidth = 100
        Me.VCPident.Name = "VCPident"
        Me.VCPident.ReadOnly = True
        Me.VCPident.Visible = False
        Me.VCPident.Width = 125
        '
        'VCPdepto
        '
        Me.VCPdepto.DataPropertyName = "depto"
        Me.VCPdepto.HeaderText = "depto"
        Me.VCPdepto.MinimumWidth = 200
        Me.VCPdepto.Name = "VCPdepto"
        Me.VCPdepto.Visible = False
        Me.VCPdepto.Width = 200
        '
        'dgvCatVentas
        '
        Me.dgvCatVentas.AllowUserToDeleteRows = False
        Me.dgvCatVentas.AllowUserToResizeColumns = False
        Me.dgvCatVentas.AllowUserToResizeRows = False
        Me.dgvCatVentas.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatVentas.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub

End Class
