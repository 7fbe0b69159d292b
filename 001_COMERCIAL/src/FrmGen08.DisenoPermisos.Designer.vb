Partial Class FrmGen08
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Clave"
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 150
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "descrip"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "ident"
        Me.DataGridViewTextBoxColumn24.HeaderText = "ident"
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Visible = False
        Me.DataGridViewTextBoxColumn24.Width = 150
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn25.HeaderText = "Clave"
        Me.DataGridViewTextBoxColumn25.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn25.Width = 150
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "descrip"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn26.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "ident"
        Me.DataGridViewTextBoxColumn27.HeaderText = "ident"
        Me.DataGridViewTextBoxColumn27.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Visible = False
        Me.DataGridViewTextBoxColumn27.Width = 150
        '
        'tbpPermisoa
        '
        Me.tbpPermisoa.Controls.Add(Me.FlowLayoutPanel1)
        Me.tbpPermisoa.Controls.Add(Me.Panel44)
        Me.tbpPermisoa.Controls.Add(Me.Panel43)
        Me.tbpPermisoa.Location = New System.Drawing.Point(4, 22)
        Me.tbpPermisoa.Name = "tbpPermisoa"
        Me.tbpPermisoa.Padding = New System.Windows.Forms.Padding(2)
        Me.tbpPermisoa.Size = New System.Drawing.Size(828, 470)
        Me.tbpPermisoa.TabIndex = 18
        Me.tbpPermisoa.Text = "Permisos por usuario"
        Me.tbpPermisoa.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.grb08)
        Me.FlowLayoutPanel1.Controls.Add(Me.grb09)
        Me.FlowLayoutPanel1.Controls.Add(Me.grb10)
        Me.FlowLayoutPanel1.Controls.Add(Me.grb11)
        Me.FlowLayoutPanel1.Controls.Add(Me.grb12)
        Me.FlowLayoutPanel1.Enabled = False
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 35)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(820, 434)
        Me.FlowLayoutPanel1.TabIndex = 80
        '
        'grb08
        '
        Me.grb08.Controls.Add(Me.dgvPedidos)
        Me.grb08.Controls.Add(Me.Panel45)
        Me.grb08.Location = New System.Drawing.Point(3, 3)
        Me.grb08.Name = "grb08"
        Me.grb08.Size = New System.Drawing.Size(806, 806)
        Me.grb08.TabIndex = 80
        Me.grb08.TabStop = False
        '
        'dgvPedidos
        '
        Me.dgvPedidos.AllowUserToAddRows = False
        Me.dgvPedidos.AllowUserToDeleteRows = False
        Me.dgvPedidos.AllowUserToResizeColumns = False
        Me.dgvPedidos.AllowUserToResizeRows = False
        Me.dgvPedidos.BackgroundColor = System.Drawing.Color.White
        Me.dgvPedidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.cSel, Me.cIdent})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedidos.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPedidos.Location = New System.Drawing.Point(41, 49)
        Me.dgvPedidos.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvPedidos.MultiSelect = False
        Me.dgvPedidos.Name = "dgvPedidos"
        Me.dgvPedidos.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPedidos.RowHeadersVisible = False
        Me.dgvPedidos.RowHeadersWidth = 50
        Me.dgvPedidos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedidos.Size = New System.Drawing.Size(723, 406)
        Me.dgvPedidos.StandardTab = True
        Me.dgvPedidos.TabIndex = 33
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn28.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn28.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn28.Width = 150
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "descrip"
        Me.DataGridViewTextBoxColumn29.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn29.MinimumWidth = 200
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 400
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn30.HeaderText = "Sel."
        Me.DataGridViewTextBoxColumn30.MinimumWidth = 60
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cSel
        '
        Me.cSel.HeaderText = "Sel"
        Me.cSel.MinimumWidth = 150
        Me.cSel.Name = "cSel"
        Me.cSel.ReadOnly = True
        Me.cSel.Visible = False
        Me.cSel.Width = 150
        '
        'cIdent
        '
        Me.cIdent.HeaderText = "Ident"
        Me.cIdent.MinimumWidth = 150
        Me.cIdent.Name = "cIdent"
        Me.cIdent.ReadOnly = True
        Me.cIdent.Visible = False
        Me.cIdent.Width = 150
        '
        'Panel45
        '
        Me.Panel45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel45.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel45.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel45.Controls.Add(Me.Label63)
        Me.Panel45.Controls.Add(Me.ptbOpc8)
        Me.Panel45.Location = New System.Drawing.Point(47, 15)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(713, 26)
        Me.Panel45.TabIndex = 32
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label63.Location = New System.Drawing.Point(7, 7)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(147, 16)
        Me.Label63.TabIndex = 3
        Me.Label63.Text = "Conceptos de Pedidos"
        '
        'ptbOpc8
        '
        Me.ptbOpc8.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc8.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc8.Location = New System.Drawing.Point(682, 5)
        Me.ptbOpc8.Name = "ptbOpc8"
        Me.ptbOpc8.Size = New System.Drawing.Size(16, 16)
        Me.ptbOpc8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc8.TabIndex = 0
        Me.ptbOpc8.TabStop = False
        '
        'grb09
        '
        Me.grb09.Controls.Add(Me.dgvEntregas)
        Me.grb09.Controls.Add(Me.Panel46)
        Me.grb09.Location = New System.Drawing.Point(815, 3)
        Me.grb09.Name = "grb09"
        Me.grb09.Size = New System.Drawing.Size(806, 806)
        Me.grb09.TabIndex = 33
        Me.grb09.TabStop = False
        '
        'dgvEntregas
        '
        Me.dgvEntregas.AllowUserToAddRows = False
        Me.dgvEntregas.AllowUserToDeleteRows = False
        Me.dgvEntregas.AllowUserToResizeColumns = False
        Me.dgvEntregas.AllowUserToResizeRows = False
        Me.dgvEntregas.BackgroundColor = System.Drawing.Color.White
        Me.dgvEntregas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEntregas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvEntregas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEntregas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn37})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEntregas.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvEntregas.Location = New System.Drawing.Point(38, 49)
        Me.dgvEntregas.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvEntregas.MultiSelect = False
        Me.dgvEntregas.Name = "dgvEntregas"
        Me.dgvEntregas.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEntregas.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvEntregas.RowHeadersVisible = False
        Me.dgvEntregas.RowHeadersWidth = 50
        Me.dgvEntregas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvEntregas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntregas.Size = New System.Drawing.Size(710, 406)
        Me.dgvEntregas.StandardTab = True
        Me.dgvEntregas.TabIndex = 33
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn32.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn32.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn32.Width = 150
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "descrip"
        Me.DataGridViewTextBoxColumn33.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn33.MinimumWidth = 200
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn33.Width = 400
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewImageColumn1.HeaderText = "Sel."
        Me.DataGridViewImageColumn1.MinimumWidth = 60
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Sel"
        Me.DataGridViewTextBoxColumn34.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Visible = False
        Me.DataGridViewTextBoxColumn34.Width = 150
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn37.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        Me.DataGridViewTextBoxColumn37.Width = 150
        '
        'Panel46
        '
        Me.Panel46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel46.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel46.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel46.Controls.Add(Me.Label64)
        Me.Panel46.Controls.Add(Me.ptbOpc9)
        Me.Panel46.Location = New System.Drawing.Point(46, 15)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(702, 26)
        Me.Panel46.TabIndex = 32
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label64.Location = New System.Drawing.Point(8, 6)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(157, 16)
        Me.Label64.TabIndex = 3
        Me.Label64.Text = "Conceptos de Entradas"
        '
        'ptbOpc9
        '
        Me.ptbOpc9.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc9.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc9.Location = New System.Drawing.Point(677, 6)
        Me.ptbOpc9.Name = "ptbOpc9"
        Me.ptbOpc9.Size = New System.Drawing.Size(18, 17)
        Me.ptbOpc9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc9.TabIndex = 4
        Me.ptbOpc9.TabStop = False
        '
        'grb10
        '
        Me.grb10.Controls.Add(Me.dgvConsumos)
        Me.grb10.Controls.Add(Me.Panel49)
        Me.grb10.Location = New System.Drawing.Point(3, 815)
        Me.grb10.Name = "grb10"
        Me.grb10.Size = New System.Drawing.Size(795, 689)
        Me.grb10.TabIndex = 53
        Me.grb10.TabStop = False
        '
        'dgvConsumos
        '
        Me.dgvConsumos.AllowUserToAddRows = False
        Me.dgvConsumos.AllowUserToDeleteRows = False
        Me.dgvConsumos.AllowUserToResizeColumns = False
        Me.dgvConsumos.AllowUserToResizeRows = False
        Me.dgvConsumos.BackgroundColor = System.Drawing.Color.White
        Me.dgvConsumos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvConsumos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvConsumos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvConsumos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewImageColumn2, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvConsumos.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvConsumos.Location = New System.Drawing.Point(38, 49)
        Me.dgvConsumos.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvConsumos.MultiSelect = False
        Me.dgvConsumos.Name = "dgvConsumos"
        Me.dgvConsumos.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvConsumos.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvConsumos.RowHeadersVisible = False
        Me.dgvConsumos.RowHeadersWidth = 50
        Me.dgvConsumos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvConsumos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConsumos.Size = New System.Drawing.Size(698, 627)
        Me.dgvConsumos.StandardTab = True
        Me.dgvConsumos.TabIndex = 33
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn38.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn38.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn38.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn38.Width = 150
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "descrip"
        Me.DataGridViewTextBoxColumn39.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn39.MinimumWidth = 200
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn39.Width = 400
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewImageColumn2.HeaderText = "Sel."
        Me.DataGridViewImageColumn2.MinimumWidth = 60
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Sel"
        Me.DataGridViewTextBoxColumn40.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Visible = False
        Me.DataGridViewTextBoxColumn40.Width = 150
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn41.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Visible = False
        Me.DataGridViewTextBoxColumn41.Width = 150
        '
        'Panel49
        '
        Me.Panel49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel49.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel49.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel49.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel49.Controls.Add(Me.Label66)
        Me.Panel49.Controls.Add(Me.ptbOpc10)
        Me.Panel49.Location = New System.Drawing.Point(42, 15)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(707, 26)
        Me.Panel49.TabIndex = 32
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label66.Location = New System.Drawing.Point(5, 8)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(153, 16)
        Me.Label66.TabIndex = 3
        Me.Label66.Text = "Conceptos de Salidas"
        '
        'ptbOpc10
        '
        Me.ptbOpc10.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc10.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc10.Location = New System.Drawing.Point(680, 9)
        Me.ptbOpc10.Name = "ptbOpc10"
        Me.ptbOpc10.Size = New System.Drawing.Size(22, 18)
        Me.ptbOpc10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc10.TabIndex = 5
        Me.ptbOpc10.TabStop = False
        '
        'grb11
        '
        Me.grb11.Controls.Add(Me.dgvDevoluciones)
        Me.grb11.Controls.Add(Me.Panel47)
        Me.grb11.Location = New System.Drawing.Point(804, 815)
        Me.grb11.Name = "grb11"
        Me.grb11.Size = New System.Drawing.Size(781, 676)
        Me.grb11.TabIndex = 81
        Me.grb11.TabStop = False
        '
        'dgvDevoluciones
        '
        Me.dgvDevoluciones.AllowUserToAddRows = False
        Me.dgvDevoluciones.AllowUserToDeleteRows = False
        Me.dgvDevoluciones.AllowUserToResizeColumns = False
        Me.dgvDevoluciones.AllowUserToResizeRows = False
        Me.dgvDevoluciones.BackgroundColor = System.Drawing.Color.White
        Me.dgvDevoluciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDevoluciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvDevoluciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDevoluciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43, Me.DataGridViewImageColumn3, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDevoluciones.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvDevoluciones.Location = New System.Drawing.Point(44, 48)
        Me.dgvDevoluciones.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvDevoluciones.MultiSelect = False
        Me.dgvDevoluciones.Name = "dgvDevoluciones"
        Me.dgvDevoluciones.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDevoluciones.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvDevoluciones.RowHeadersVisible = False
        Me.dgvDevoluciones.RowHeadersWidth = 50
        Me.dgvDevoluciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDevoluciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevoluciones.Size = New System.Drawing.Size(735, 621)
        Me.dgvDevoluciones.StandardTab = True
        Me.dgvDevoluciones.TabIndex = 34
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn42.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn42.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn42.Width = 150
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.DataPropertyName = "descrip"
        Me.DataGridViewTextBoxColumn43.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn43.MinimumWidth = 200
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn43.Width = 400
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewImageColumn3.HeaderText = "Sel."
        Me.DataGridViewImageColumn3.MinimumWidth = 60
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "Sel"
        Me.DataGridViewTextBoxColumn44.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.Visible = False
        Me.DataGridViewTextBoxColumn44.Width = 150
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "Ident"
        Me.DataGridViewTextBoxColumn45.MinimumWidth = 150
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.Visible = False
        Me.DataGridViewTextBoxColumn45.Width = 150
        '
        'Panel47
        '
        Me.Panel47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel47.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel47.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel47.Controls.Add(Me.Label65)
        Me.Panel47.Controls.Add(Me.ptbOpc11)
        Me.Panel47.Location = New System.Drawing.Point(45, 9)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(694, 23)
        Me.Panel47.TabIndex = 32
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label65.Location = New System.Drawing.Point(4, 4)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(247, 16)
        Me.Label65.TabIndex = 3
        Me.Label65.Text = "Conceptos de Devoluciones (Entradas)"
        '
        'ptbOpc11
        '
        Me.ptbOpc11.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc11.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ptbOpc11.Location = New System.Drawing.Point(670, 4)
        Me.ptbOpc11.Name = "ptbOpc11"
        Me.ptbOpc11.Size = New System.Drawing.Size(15, 16)
        Me.ptbOpc11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbOpc11.TabIndex = 6
        Me.ptbOpc11.TabStop = False
        '
        'grb12
        '
        Me.grb12.Controls.Add(Me.Label88)
        Me.grb12.Controls.Add(Me.Panel64)
        Me.grb12.Controls.Add(Me.Panel67)
        Me.grb12.Controls.Add(Me.Panel61)
        Me.grb12.Controls.Add(Me.Panel60)
        Me.grb12.Controls.Add(Me.Panel59)
        Me.grb12.Location = New System.Drawing.Point(1587, 815)
        Me.grb12.Name = "grb12"
        Me.grb12.Size = New System.Drawing.Size(815, 453)
        Me.grb12.TabIndex = 80
        Me.grb12.TabStop = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.DarkRed
        Me.Label88.Location = New System.Drawing.Point(164, 30)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(477, 13)
        Me.Label88.TabIndex = 85
        Me.Label88.Text = "Concepto y almacén  asumido para los movimientos en automático"
        '
        'Panel64
        '
        Me.Panel64.BackColor = System.Drawing.Color.White
        Me.Panel64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel64.Controls.Add(Me.Label84)
        Me.Panel64.Controls.Add(Me.Panel68)
        Me.Panel64.Controls.Add(Me.txtDesAlmSal)
        Me.Panel64.Controls.Add(Me.Panel69)
        Me.Panel64.Controls.Add(Me.Button7)
        Me.Panel64.Controls.Add(Me.txtCodAlmSal)
        Me.Panel64.Controls.Add(Me.Label85)
        Me.Panel64.Controls.Add(Me.Label81)
        Me.Panel64.Controls.Add(Me.Panel65)
        Me.Panel64.Controls.Add(Me.txtDesConcepSal)
        Me.Panel64.Controls.Add(Me.Panel66)
        Me.Panel64.Controls.Add(Me.Button6)
        Me.Panel64.Controls.Add(Me.txtCodConcepSal)
        Me.Panel64.Controls.Add(Me.Label82)
        Me.Panel64.Location = New System.Drawing.Point(106, 49)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(672, 192)
        Me.Panel64.TabIndex = 84
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label84.Location = New System.Drawing.Point(10, 95)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(108, 13)
        Me.Label84.TabIndex = 76
        Me.Label84.Text = "Concepto de Salidas"
        '
        'Panel68
        '
        Me.Panel68.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel68.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel68.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel68.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel68.Location = New System.Drawing.Point(0, 0)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(4, 190)
        Me.Panel68.TabIndex = 74
        '
        'txtDesAlmSal
        '
        Me.txtDesAlmSal.BackColor = System.Drawing.Color.White
        Me.txtDesAlmSal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesAlmSal.Location = New System.Drawing.Point(102, 45)
        Me.txtDesAlmSal.Name = "txtDesAlmSal"
        Me.txtDesAlmSal.ReadOnly = True
        Me.txtDesAlmSal.Size = New System.Drawing.Size(437, 15)
        Me.txtDesAlmSal.TabIndex = 79
        '
        'Panel69
        '
        Me.Panel69.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel69.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel69.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel69.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel69.Location = New System.Drawing.Point(650, 0)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(20, 188)
        Me.Panel69.TabIndex = 75
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Image = My.Resources.Resources.zoom_2
        Me.Button7.Location = New System.Drawing.Point(69, 44)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 16)
        Me.Button7.TabIndex = 78
        Me.Button7.UseVisualStyleBackColor = False
        '
        'txtCodAlmSal
        '
        Me.txtCodAlmSal.BackColor = System.Drawing.Color.White
        Me.txtCodAlmSal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodAlmSal.Location = New System.Drawing.Point(8, 45)
        Me.txtCodAlmSal.Name = "txtCodAlmSal"
        Me.txtCodAlmSal.Size = New System.Drawing.Size(69, 15)
        Me.txtCodAlmSal.TabIndex = 77
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label85.Location = New System.Drawing.Point(9, 32)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(85, 13)
        Me.Label85.TabIndex = 76
        Me.Label85.Text = "Almacén de Salidas"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label81.Location = New System.Drawing.Point(6, 12)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(57, 13)
        Me.Label81.TabIndex = 74
        Me.Label81.Text = "Empresa: "
        '
        'Panel65
        '
        Me.Panel65.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel65.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel65.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel65.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel65.Location = New System.Drawing.Point(4, 0)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(646, 12)
        Me.Panel65.TabIndex = 72
        '
        'txtDesConcepSal
        '
        Me.txtDesConcepSal.BackColor = System.Drawing.Color.White
        Me.txtDesConcepSal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesConcepSal.Location = New System.Drawing.Point(102, 107)
        Me.txtDesConcepSal.Name = "txtDesConcepSal"
        Me.txtDesConcepSal.ReadOnly = True
        Me.txtDesConcepSal.Size = New System.Drawing.Size(437, 15)
        Me.txtDesConcepSal.TabIndex = 7
        '
        'Panel66
        '
        Me.Panel66.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel66.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel66.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel66.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel66.Location = New System.Drawing.Point(4, 178)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(646, 10)
        Me.Panel66.TabIndex = 73
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Image = My.Resources.Resources.zoom_2
        Me.Button6.Location = New System.Drawing.Point(69, 108)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 16)
        Me.Button6.TabIndex = 7
        Me.Button6.UseVisualStyleBackColor = False
        '
        'txtCodConcepSal
        '
        Me.txtCodConcepSal.BackColor = System.Drawing.Color.White
        Me.txtCodConcepSal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodConcepSal.Location = New System.Drawing.Point(8, 108)
        Me.txtCodConcepSal.Name = "txtCodConcepSal"
        Me.txtCodConcepSal.Size = New System.Drawing.Size(69, 15)
        Me.txtCodConcepSal.TabIndex = 6
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label82.Location = New System.Drawing.Point(9, 95)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(93, 13)
        Me.Label82.TabIndex = 4
        Me.Label82.Text = "Código de Salidas"
        '
    End Sub

End Class
