<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIng08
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
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstAgregar = New System.Windows.Forms.ToolStripButton()
        Me.tstEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtUEstruc = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtUAdmin = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtFacConv = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dgvConversiones = New System.Windows.Forms.DataGridView()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estruc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.admin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtConProducto = New System.Windows.Forms.TextBox()
        Me.dgvProductos = New System.Windows.Forms.DataGridView()
        Me.codigop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombrep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.dgvConversiones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(-1, -1)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(504, 29)
        Me.pnlMenu.TabIndex = 0
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstAgregar, Me.tstEliminar, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, -2)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(503, 53)
        Me.tstMenu.TabIndex = 1
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstAgregar
        '
        Me.tstAgregar.Image = My.Resources.Resources.guardar1
        Me.tstAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAgregar.Name = "tstAgregar"
        Me.tstAgregar.Size = New System.Drawing.Size(99, 50)
        Me.tstAgregar.Text = "Guardar"
        Me.tstAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tstEliminar
        '
        Me.tstEliminar.Image = My.Resources.Resources.eliminar2
        Me.tstEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstEliminar.Name = "tstEliminar"
        Me.tstEliminar.Size = New System.Drawing.Size(101, 50)
        Me.tstEliminar.Text = "Eliminar"
        Me.tstEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 53)
        '
        'tstSalir
        '
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(80, 50)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 475)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(505, 38)
        Me.pnlMsg.TabIndex = 0
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(15, 7)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(45, 28)
        Me.picMensajes.TabIndex = 2
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(73, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(69, 12)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(14, 16)
        Me.lblMensajes.TabIndex = 1
        Me.lblMensajes.Text = "a"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(252, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Buscar Producto:"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txtUEstruc)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txtUAdmin)
        Me.Panel6.Controls.Add(Me.Panel14)
        Me.Panel6.Controls.Add(Me.txtFacConv)
        Me.Panel6.Controls.Add(Me.Panel16)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Location = New System.Drawing.Point(22, 337)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(465, 127)
        Me.Panel6.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(299, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(149, 25)
        Me.Panel1.TabIndex = 5
        '
        'txtUEstruc
        '
        Me.txtUEstruc.BackColor = System.Drawing.SystemColors.Control
        Me.txtUEstruc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUEstruc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUEstruc.Location = New System.Drawing.Point(306, 66)
        Me.txtUEstruc.Name = "txtUEstruc"
        Me.txtUEstruc.ReadOnly = True
        Me.txtUEstruc.Size = New System.Drawing.Size(133, 15)
        Me.txtUEstruc.TabIndex = 12
        Me.txtUEstruc.TabStop = False
        Me.txtUEstruc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(443, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Un(a)"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Location = New System.Drawing.Point(17, 26)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(203, 25)
        Me.Panel14.TabIndex = 3
        '
        'txtUAdmin
        '
        Me.txtUAdmin.BackColor = System.Drawing.SystemColors.Control
        Me.txtUAdmin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUAdmin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUAdmin.Location = New System.Drawing.Point(24, 33)
        Me.txtUAdmin.Name = "txtUAdmin"
        Me.txtUAdmin.ReadOnly = True
        Me.txtUAdmin.Size = New System.Drawing.Size(189, 15)
        Me.txtUAdmin.TabIndex = 9
        Me.txtUAdmin.TabStop = False
        Me.txtUAdmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Location = New System.Drawing.Point(117, 95)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(119, 25)
        Me.Panel16.TabIndex = 7
        '
        'txtFacConv
        '
        Me.txtFacConv.BackColor = System.Drawing.SystemColors.Control
        Me.txtFacConv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFacConv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFacConv.Location = New System.Drawing.Point(124, 102)
        Me.txtFacConv.Name = "txtFacConv"
        Me.txtFacConv.Size = New System.Drawing.Size(105, 15)
        Me.txtFacConv.TabIndex = 8
        Me.txtFacConv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(290, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Unidad de Estructura"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(121, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Factor de Conversión"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(53, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Unidad de Comercial"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(321, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Equivale a"
        '
        'dgvConversiones
        '
        Me.dgvConversiones.AllowUserToAddRows = False
        Me.dgvConversiones.AllowUserToDeleteRows = False
        Me.dgvConversiones.AllowUserToResizeColumns = False
        Me.dgvConversiones.AllowUserToResizeRows = False
        Me.dgvConversiones.BackgroundColor = System.Drawing.Color.White
        Me.dgvConversiones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConversiones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvConversiones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConversiones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.mp, Me.estruc, Me.fac, Me.admin})
        Me.dgvConversiones.Location = New System.Drawing.Point(18, 216)
        Me.dgvConversiones.MultiSelect = False
        Me.dgvConversiones.Name = "dgvConversiones"
        Me.dgvConversiones.ReadOnly = True
        Me.dgvConversiones.RowHeadersVisible = False
        Me.dgvConversiones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvConversiones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConversiones.Size = New System.Drawing.Size(470, 115)
        Me.dgvConversiones.StandardTab = True
        Me.dgvConversiones.TabIndex = 4
        '
        'codigo
        '
        Me.codigo.DataPropertyName = "codigo"
        Me.codigo.HeaderText = "Código"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.codigo.Width = 55
        '
        'mp
        '
        Me.mp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.mp.DataPropertyName = "mp"
        Me.mp.HeaderText = "Producto"
        Me.mp.Name = "mp"
        Me.mp.ReadOnly = True
        Me.mp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'estruc
        '
        Me.estruc.DataPropertyName = "estruc"
        Me.estruc.HeaderText = "Unidad de Estructura"
        Me.estruc.Name = "estruc"
        Me.estruc.ReadOnly = True
        Me.estruc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.estruc.Width = 150
        '
        'fac
        '
        Me.fac.DataPropertyName = "fac"
        Me.fac.HeaderText = "Factor Conv."
        Me.fac.Name = "fac"
        Me.fac.ReadOnly = True
        Me.fac.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.fac.Width = 80
        '
        'admin
        '
        Me.admin.DataPropertyName = "admin"
        Me.admin.HeaderText = "Unidad de Comercial"
        Me.admin.Name = "admin"
        Me.admin.ReadOnly = True
        Me.admin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.admin.Width = 150
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.txtConProducto)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Location = New System.Drawing.Point(19, 71)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(469, 35)
        Me.Panel5.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Location = New System.Drawing.Point(84, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(309, 25)
        Me.Panel4.TabIndex = 89
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(6, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Producto:"
        '
        'txtConProducto
        '
        Me.txtConProducto.BackColor = System.Drawing.SystemColors.Control
        Me.txtConProducto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConProducto.Location = New System.Drawing.Point(91, 12)
        Me.txtConProducto.Name = "txtConProducto"
        Me.txtConProducto.Size = New System.Drawing.Size(295, 15)
        Me.txtConProducto.TabIndex = 0
        '
        'dgvProductos
        '
        Me.dgvProductos.AllowUserToAddRows = False
        Me.dgvProductos.AllowUserToDeleteRows = False
        Me.dgvProductos.AllowUserToResizeColumns = False
        Me.dgvProductos.AllowUserToResizeRows = False
        Me.dgvProductos.BackgroundColor = System.Drawing.Color.White
        Me.dgvProductos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProductos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigop, Me.nombrep})
        Me.dgvProductos.Location = New System.Drawing.Point(19, 108)
        Me.dgvProductos.MultiSelect = False
        Me.dgvProductos.Name = "dgvProductos"
        Me.dgvProductos.ReadOnly = True
        Me.dgvProductos.RowHeadersVisible = False
        Me.dgvProductos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvProductos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProductos.Size = New System.Drawing.Size(469, 99)
        Me.dgvProductos.StandardTab = True
        Me.dgvProductos.TabIndex = 1
        '
        'codigop
        '
        Me.codigop.DataPropertyName = "codigop"
        Me.codigop.HeaderText = "Código"
        Me.codigop.Name = "codigop"
        Me.codigop.ReadOnly = True
        Me.codigop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.codigop.Width = 55
        '
        'nombrep
        '
        Me.nombrep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombrep.DataPropertyName = "nombrep"
        Me.nombrep.HeaderText = "Producto"
        Me.nombrep.Name = "nombrep"
        Me.nombrep.ReadOnly = True
        Me.nombrep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Location = New System.Drawing.Point(13, 51)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(98, 24)
        Me.Panel8.TabIndex = 74
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(7, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 16)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Detalles"
        '
        'Panel2
        '
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(20, 192)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(67, 25)
        Me.Panel2.TabIndex = 76
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(9, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Productos"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "codigo"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn1.Width = 55
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "mp"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "estruc"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Unidad de Estructura"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "fac"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Factor Conv."
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "admin"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Unidad de AdminPAQ"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "codigop"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn6.Width = 55
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "nombrep"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblInfo.Location = New System.Drawing.Point(93, 454)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(325, 15)
        Me.lblInfo.TabIndex = 92
        Me.lblInfo.Text = "No aplica para productos con criterio de control (SERIES)"
        '
        'FrmIng08
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 513)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.dgvProductos)
        Me.Controls.Add(Me.dgvConversiones)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmIng08"
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.dgvConversiones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents tstMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tstAgregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents lblMensajes As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtUEstruc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents txtUAdmin As System.Windows.Forms.TextBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents txtFacConv As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvConversiones As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtConProducto As System.Windows.Forms.TextBox
    Friend WithEvents dgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents codigop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombrep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo As DataGridViewTextBoxColumn
    Friend WithEvents mp As DataGridViewTextBoxColumn
    Friend WithEvents estruc As DataGridViewTextBoxColumn
    Friend WithEvents fac As DataGridViewTextBoxColumn
    Friend WithEvents admin As DataGridViewTextBoxColumn
    Friend WithEvents lblInfo As Label
End Class
