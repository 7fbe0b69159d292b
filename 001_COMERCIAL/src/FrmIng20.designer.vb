<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIng20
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIng20))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMolMaq = New System.Windows.Forms.DataGridView()
        Me.cprod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nmol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cav = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmaq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nmaq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nivel_maq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ciclo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.p_Hora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lensamble = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fTrabajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nOptimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nProceso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vInef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.merma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstRecargar = New System.Windows.Forms.ToolStripButton()
        Me.tstExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rdoMaquina = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdoProducto = New System.Windows.Forms.RadioButton()
        Me.rdoMolde = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDatBuscar = New System.Windows.Forms.TextBox()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvMolMaq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tstMenu.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvMolMaq
        '
        Me.dgvMolMaq.AllowUserToAddRows = False
        Me.dgvMolMaq.AllowUserToDeleteRows = False
        Me.dgvMolMaq.AllowUserToResizeRows = False
        Me.dgvMolMaq.BackgroundColor = System.Drawing.Color.White
        Me.dgvMolMaq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMolMaq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMolMaq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMolMaq.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cprod, Me.nombre, Me.cmol, Me.nmol, Me.cav, Me.estado, Me.cmaq, Me.nmaq, Me.nivel_maq, Me.ciclo, Me.p_Hora, Me.lensamble, Me.fTrabajo, Me.nOptimo, Me.cProceso, Me.nProceso, Me.vInef, Me.merma})
        Me.dgvMolMaq.Location = New System.Drawing.Point(13, 167)
        Me.dgvMolMaq.MultiSelect = False
        Me.dgvMolMaq.Name = "dgvMolMaq"
        Me.dgvMolMaq.RowHeadersVisible = False
        Me.dgvMolMaq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMolMaq.Size = New System.Drawing.Size(1876, 739)
        Me.dgvMolMaq.StandardTab = True
        Me.dgvMolMaq.TabIndex = 3
        '
        'cprod
        '
        Me.cprod.DataPropertyName = "cprod"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cprod.DefaultCellStyle = DataGridViewCellStyle2
        Me.cprod.HeaderText = "Código Producto"
        Me.cprod.Name = "cprod"
        Me.cprod.ReadOnly = True
        Me.cprod.Width = 130
        '
        'nombre
        '
        Me.nombre.HeaderText = "Nombre Producto"
        Me.nombre.Name = "nombre"
        Me.nombre.ReadOnly = True
        Me.nombre.Width = 250
        '
        'cmol
        '
        Me.cmol.DataPropertyName = "cmol"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cmol.DefaultCellStyle = DataGridViewCellStyle4
        Me.cmol.HeaderText = "Código Operación"
        Me.cmol.Name = "cmol"
        Me.cmol.ReadOnly = True
        Me.cmol.Width = 120
        '
        'nmol
        '
        Me.nmol.DataPropertyName = "nmol"
        Me.nmol.HeaderText = "Nombre Operación"
        Me.nmol.Name = "nmol"
        Me.nmol.ReadOnly = True
        Me.nmol.Width = 200
        '
        'cav
        '
        Me.cav.HeaderText = "Cavidades"
        Me.cav.Name = "cav"
        Me.cav.ReadOnly = True
        '
        'estado
        '
        Me.estado.HeaderText = "Estado"
        Me.estado.Name = "estado"
        Me.estado.ReadOnly = True
        '
        'cmaq
        '
        Me.cmaq.DataPropertyName = "cmaq"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cmaq.DefaultCellStyle = DataGridViewCellStyle5
        Me.cmaq.HeaderText = "Código Centro de Trabajo"
        Me.cmaq.Name = "cmaq"
        Me.cmaq.ReadOnly = True
        Me.cmaq.Width = 140
        '
        'nmaq
        '
        Me.nmaq.DataPropertyName = "nmaq"
        Me.nmaq.HeaderText = "Nombre Centro de Trabajo"
        Me.nmaq.Name = "nmaq"
        Me.nmaq.ReadOnly = True
        Me.nmaq.Width = 160
        '
        'nivel_maq
        '
        Me.nivel_maq.DataPropertyName = "nivel_maq"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nivel_maq.DefaultCellStyle = DataGridViewCellStyle6
        Me.nivel_maq.HeaderText = "Nivel-Maq."
        Me.nivel_maq.Name = "nivel_maq"
        Me.nivel_maq.ReadOnly = True
        '
        'ciclo
        '
        Me.ciclo.DataPropertyName = "ciclo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ciclo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ciclo.HeaderText = "Duración"
        Me.ciclo.Name = "ciclo"
        Me.ciclo.ReadOnly = True
        '
        'p_Hora
        '
        Me.p_Hora.HeaderText = "P. Hora"
        Me.p_Hora.Name = "p_Hora"
        Me.p_Hora.ReadOnly = True
        '
        'lensamble
        '
        Me.lensamble.HeaderText = "Línea de ensamble"
        Me.lensamble.Name = "lensamble"
        Me.lensamble.ReadOnly = True
        '
        'fTrabajo
        '
        Me.fTrabajo.HeaderText = "Flujo de Trabajo"
        Me.fTrabajo.Name = "fTrabajo"
        Me.fTrabajo.ReadOnly = True
        '
        'nOptimo
        '
        Me.nOptimo.HeaderText = "Nivel Óptimo"
        Me.nOptimo.Name = "nOptimo"
        Me.nOptimo.ReadOnly = True
        '
        'cProceso
        '
        Me.cProceso.HeaderText = "Clave del Proceso"
        Me.cProceso.Name = "cProceso"
        Me.cProceso.ReadOnly = True
        '
        'nProceso
        '
        Me.nProceso.HeaderText = "Nombre del Proceso"
        Me.nProceso.Name = "nProceso"
        Me.nProceso.ReadOnly = True
        '
        'vInef
        '
        Me.vInef.HeaderText = "V. Ineficiencia "
        Me.vInef.Name = "vInef"
        Me.vInef.ReadOnly = True
        '
        'merma
        '
        Me.merma.HeaderText = "Merma"
        Me.merma.Name = "merma"
        Me.merma.ReadOnly = True
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstRecargar, Me.tstExportar, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(1907, 39)
        Me.tstMenu.TabIndex = 0
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstRecargar
        '
        Me.tstRecargar.Image = My.Resources.Resources.actualizar2
        Me.tstRecargar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRecargar.Name = "tstRecargar"
        Me.tstRecargar.Size = New System.Drawing.Size(98, 36)
        Me.tstRecargar.Text = "Actualizar"
        Me.tstRecargar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstExportar
        '
        Me.tstExportar.Image = My.Resources.Resources.expExcel
        Me.tstExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstExportar.Name = "tstExportar"
        Me.tstExportar.Size = New System.Drawing.Size(95, 36)
        Me.tstExportar.Text = "Exportar"
        Me.tstExportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tstSalir
        '
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(66, 36)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(622, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(707, 77)
        Me.Panel1.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.rdoMaquina)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.rdoProducto)
        Me.Panel5.Controls.Add(Me.rdoMolde)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.txtDatBuscar)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Location = New System.Drawing.Point(620, 139)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(717, 22)
        Me.Panel5.TabIndex = 26
        '
        'rdoMaquina
        '
        Me.rdoMaquina.AutoSize = True
        Me.rdoMaquina.BackColor = System.Drawing.SystemColors.Control
        Me.rdoMaquina.Location = New System.Drawing.Point(3853, 397)
        Me.rdoMaquina.Name = "rdoMaquina"
        Me.rdoMaquina.Size = New System.Drawing.Size(163, 17)
        Me.rdoMaquina.TabIndex = 2
        Me.rdoMaquina.Text = "Centro de Trabajo"
        Me.rdoMaquina.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(1, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Filtrado:"
        '
        'rdoProducto
        '
        Me.rdoProducto.AutoSize = True
        Me.rdoProducto.BackColor = System.Drawing.SystemColors.Control
        Me.rdoProducto.Checked = True
        Me.rdoProducto.Location = New System.Drawing.Point(75, 2)
        Me.rdoProducto.Name = "rdoProducto"
        Me.rdoProducto.Size = New System.Drawing.Size(69, 17)
        Me.rdoProducto.TabIndex = 1
        Me.rdoProducto.TabStop = True
        Me.rdoProducto.Text = "Producto"
        Me.rdoProducto.UseVisualStyleBackColor = False
        '
        'rdoMolde
        '
        Me.rdoMolde.AutoSize = True
        Me.rdoMolde.BackColor = System.Drawing.SystemColors.Control
        Me.rdoMolde.Location = New System.Drawing.Point(141, 3)
        Me.rdoMolde.Name = "rdoMolde"
        Me.rdoMolde.Size = New System.Drawing.Size(75, 17)
        Me.rdoMolde.TabIndex = 1
        Me.rdoMolde.Text = "Operación"
        Me.rdoMolde.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(352, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(312, 20)
        Me.Panel4.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(256, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Código / Nombre:"
        '
        'txtDatBuscar
        '
        Me.txtDatBuscar.BackColor = System.Drawing.SystemColors.Control
        Me.txtDatBuscar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDatBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDatBuscar.Location = New System.Drawing.Point(355, 3)
        Me.txtDatBuscar.Name = "txtDatBuscar"
        Me.txtDatBuscar.Size = New System.Drawing.Size(306, 14)
        Me.txtDatBuscar.TabIndex = 0
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMenu.Controls.Add(Me.lblTitulo)
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1907, 79)
        Me.pnlMenu.TabIndex = 1
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(149, 40)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(1607, 38)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Productos con y sin estructura"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMsg
        '
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(-7, 933)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(1926, 38)
        Me.pnlMsg.TabIndex = 2
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(5, 3)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(27, 30)
        Me.picMensajes.TabIndex = 5
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(40, 9)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(10, 17)
        Me.lblMensajes.TabIndex = 4
        Me.lblMensajes.Text = "a"
        '
        'BackgroundWorker1
        '
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "cprod"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código Producto"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 130
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre Producto"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "cmol"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn3.HeaderText = "Código Operacion"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "nmol"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nombre Operacion"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Cavidades"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Estado"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "cmaq"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn7.HeaderText = "Código Centro de Trabajo"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 140
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "nmaq"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Nombre Centro de Trabajo"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 160
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "nivel_maq"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn9.HeaderText = "Nivel-Maq."
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "ciclo"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn10.HeaderText = "Duración"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "P. Hora"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Línea de ensamble"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Flujo de Trabajo"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Nivel Óptimo"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Clave del Proceso"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Nombre del Proceso"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "V. Ineficiencia "
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Merma"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'FrmIng20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1907, 965)
        Me.Controls.Add(Me.dgvMolMaq)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmIng20"
        Me.Text = "FrmIng20"
        CType(Me.dgvMolMaq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvMolMaq As System.Windows.Forms.DataGridView
    Friend WithEvents tstMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tstExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rdoMaquina As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rdoProducto As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMolde As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDatBuscar As System.Windows.Forms.TextBox
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents lblMensajes As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents tstRecargar As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents cprod As DataGridViewTextBoxColumn
    Friend WithEvents nombre As DataGridViewTextBoxColumn
    Friend WithEvents cmol As DataGridViewTextBoxColumn
    Friend WithEvents nmol As DataGridViewTextBoxColumn
    Friend WithEvents cav As DataGridViewTextBoxColumn
    Friend WithEvents estado As DataGridViewTextBoxColumn
    Friend WithEvents cmaq As DataGridViewTextBoxColumn
    Friend WithEvents nmaq As DataGridViewTextBoxColumn
    Friend WithEvents nivel_maq As DataGridViewTextBoxColumn
    Friend WithEvents ciclo As DataGridViewTextBoxColumn
    Friend WithEvents p_Hora As DataGridViewTextBoxColumn
    Friend WithEvents lensamble As DataGridViewTextBoxColumn
    Friend WithEvents fTrabajo As DataGridViewTextBoxColumn
    Friend WithEvents nOptimo As DataGridViewTextBoxColumn
    Friend WithEvents cProceso As DataGridViewTextBoxColumn
    Friend WithEvents nProceso As DataGridViewTextBoxColumn
    Friend WithEvents vInef As DataGridViewTextBoxColumn
    Friend WithEvents merma As DataGridViewTextBoxColumn
End Class
