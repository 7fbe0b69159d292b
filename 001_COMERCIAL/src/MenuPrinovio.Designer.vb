<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuPrinovio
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tstModificar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.tstEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tstNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tstModifsubtarea = New System.Windows.Forms.ToolStripButton()
        Me.tstBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tstExportar = New System.Windows.Forms.ToolStripButton()
        Me.tstActualizar = New System.Windows.Forms.ToolStripButton()
        Me.tstImprimirOP = New System.Windows.Forms.ToolStripButton()
        Me.tstAgregar = New System.Windows.Forms.ToolStripButton()
        Me.tstCancelCambios = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.dgv_usados = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_dispo = New System.Windows.Forms.DataGridView()
        Me.ColumnaImagen = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColumnaTexto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnaId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pbagr = New System.Windows.Forms.PictureBox()
        Me.pbelim = New System.Windows.Forms.PictureBox()
        Me.dgv_aux = New System.Windows.Forms.DataGridView()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tstMenu.SuspendLayout()
        CType(Me.dgv_usados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_dispo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbagr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbelim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_aux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Gainsboro
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstGuardar, Me.tstModificar, Me.ToolStripSeparator1, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tstMenu.Size = New System.Drawing.Size(1063, 25)
        Me.tstMenu.TabIndex = 12
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstGuardar
        '
        Me.tstGuardar.Image = My.Resources.Resources.guardar1
        Me.tstGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGuardar.Name = "tstGuardar"
        Me.tstGuardar.Size = New System.Drawing.Size(68, 22)
        Me.tstGuardar.Text = "Guardar"
        Me.tstGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstModificar
        '
        Me.tstModificar.Image = My.Resources.Resources.tk03
        Me.tstModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstModificar.Name = "tstModificar"
        Me.tstModificar.Size = New System.Drawing.Size(73, 22)
        Me.tstModificar.Text = "Modificar"
        Me.tstModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tstSalir
        '
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(51, 22)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstEliminar
        '
        Me.tstEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstEliminar.Name = "tstEliminar"
        Me.tstEliminar.Size = New System.Drawing.Size(66, 22)
        Me.tstEliminar.Text = "Eliminar"
        Me.tstEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tstEliminar.Visible = False
        '
        'tstNuevo
        '
        Me.tstNuevo.AutoSize = False
        Me.tstNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstNuevo.Name = "tstNuevo"
        Me.tstNuevo.Size = New System.Drawing.Size(47, 22)
        Me.tstNuevo.Text = "Nuevo"
        Me.tstNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tstNuevo.Visible = False
        '
        'tstModifsubtarea
        '
        Me.tstModifsubtarea.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstModifsubtarea.Name = "tstModifsubtarea"
        Me.tstModifsubtarea.Size = New System.Drawing.Size(134, 22)
        Me.tstModifsubtarea.Text = "Ahorro Productos"
        Me.tstModifsubtarea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstModifsubtarea.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstModifsubtarea.Visible = False
        '
        'tstBuscar
        '
        Me.tstBuscar.AutoToolTip = False
        Me.tstBuscar.ImageTransparentColor = System.Drawing.Color.DarkGray
        Me.tstBuscar.Name = "tstBuscar"
        Me.tstBuscar.Size = New System.Drawing.Size(58, 22)
        Me.tstBuscar.Text = "Buscar"
        Me.tstBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tstBuscar.Visible = False
        '
        'tstExportar
        '
        Me.tstExportar.AutoToolTip = False
        Me.tstExportar.ImageTransparentColor = System.Drawing.Color.DarkGray
        Me.tstExportar.Name = "tstExportar"
        Me.tstExportar.Size = New System.Drawing.Size(111, 22)
        Me.tstExportar.Text = "Exportar  Datos"
        Me.tstExportar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tstExportar.ToolTipText = "Exportar Datos"
        Me.tstExportar.Visible = False
        '
        'tstActualizar
        '
        Me.tstActualizar.AutoToolTip = False
        Me.tstActualizar.ImageTransparentColor = System.Drawing.Color.DarkGray
        Me.tstActualizar.Name = "tstActualizar"
        Me.tstActualizar.Size = New System.Drawing.Size(127, 22)
        Me.tstActualizar.Text = "Actualizar Registros"
        Me.tstActualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstActualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tstActualizar.ToolTipText = "Actualizar Registros"
        Me.tstActualizar.Visible = False
        '
        'tstImprimirOP
        '
        Me.tstImprimirOP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstImprimirOP.Name = "tstImprimirOP"
        Me.tstImprimirOP.Size = New System.Drawing.Size(67, 22)
        Me.tstImprimirOP.Text = "Imprimir"
        Me.tstImprimirOP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstImprimirOP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tstImprimirOP.Visible = False
        '
        'tstAgregar
        '
        Me.tstAgregar.AutoSize = False
        Me.tstAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAgregar.Name = "tstAgregar"
        Me.tstAgregar.Size = New System.Drawing.Size(66, 22)
        Me.tstAgregar.Text = "Agregar"
        Me.tstAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstAgregar.Visible = False
        '
        'tstCancelCambios
        '
        Me.tstCancelCambios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCancelCambios.Name = "tstCancelCambios"
        Me.tstCancelCambios.Size = New System.Drawing.Size(117, 22)
        Me.tstCancelCambios.Text = "Cancelar Cambios"
        Me.tstCancelCambios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstCancelCambios.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.tstCancelCambios.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'dgv_usados
        '
        Me.dgv_usados.AllowUserToAddRows = False
        Me.dgv_usados.AllowUserToDeleteRows = False
        Me.dgv_usados.AllowUserToResizeColumns = False
        Me.dgv_usados.AllowUserToResizeRows = False
        Me.dgv_usados.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_usados.BackgroundColor = System.Drawing.Color.White
        Me.dgv_usados.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv_usados.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_usados.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_usados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_usados.ColumnHeadersVisible = False
        Me.dgv_usados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_usados.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_usados.Location = New System.Drawing.Point(796, 22)
        Me.dgv_usados.Name = "dgv_usados"
        Me.dgv_usados.ReadOnly = True
        Me.dgv_usados.RowHeadersVisible = False
        Me.dgv_usados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_usados.Size = New System.Drawing.Size(256, 379)
        Me.dgv_usados.TabIndex = 6
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "ColumnaImagen"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 53
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ColumnaTexto"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ColumnaId"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'dgv_dispo
        '
        Me.dgv_dispo.AllowUserToAddRows = False
        Me.dgv_dispo.AllowUserToDeleteRows = False
        Me.dgv_dispo.AllowUserToResizeColumns = False
        Me.dgv_dispo.AllowUserToResizeRows = False
        Me.dgv_dispo.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgv_dispo.BackgroundColor = System.Drawing.Color.White
        Me.dgv_dispo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv_dispo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_dispo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_dispo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_dispo.ColumnHeadersVisible = False
        Me.dgv_dispo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnaImagen, Me.ColumnaTexto, Me.ColumnaId})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_dispo.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgv_dispo.Location = New System.Drawing.Point(3, 22)
        Me.dgv_dispo.Name = "dgv_dispo"
        Me.dgv_dispo.ReadOnly = True
        Me.dgv_dispo.RowHeadersVisible = False
        Me.dgv_dispo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_dispo.Size = New System.Drawing.Size(257, 371)
        Me.dgv_dispo.TabIndex = 4
        '
        'ColumnaImagen
        '
        Me.ColumnaImagen.HeaderText = "ColumnaImagen"
        Me.ColumnaImagen.Name = "ColumnaImagen"
        Me.ColumnaImagen.ReadOnly = True
        Me.ColumnaImagen.Width = 53
        '
        'ColumnaTexto
        '
        Me.ColumnaTexto.HeaderText = "ColumnaTexto"
        Me.ColumnaTexto.Name = "ColumnaTexto"
        Me.ColumnaTexto.ReadOnly = True
        Me.ColumnaTexto.Width = 200
        '
        'ColumnaId
        '
        Me.ColumnaId.HeaderText = "ColumnaId"
        Me.ColumnaId.Name = "ColumnaId"
        Me.ColumnaId.ReadOnly = True
        Me.ColumnaId.Visible = False
        '
        'pbagr
        '
        Me.pbagr.Image = My.Resources.Resources.Forward
        Me.pbagr.Location = New System.Drawing.Point(265, 156)
        Me.pbagr.Name = "pbagr"
        Me.pbagr.Size = New System.Drawing.Size(45, 47)
        Me.pbagr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbagr.TabIndex = 292
        Me.pbagr.TabStop = False
        '
        'pbelim
        '
        Me.pbelim.Image = My.Resources.Resources.Backward
        Me.pbelim.Location = New System.Drawing.Point(266, 245)
        Me.pbelim.Name = "pbelim"
        Me.pbelim.Size = New System.Drawing.Size(44, 48)
        Me.pbelim.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbelim.TabIndex = 291
        Me.pbelim.TabStop = False
        '
        'dgv_aux
        '
        Me.dgv_aux.AllowUserToAddRows = False
        Me.dgv_aux.AllowUserToDeleteRows = False
        Me.dgv_aux.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_aux.Location = New System.Drawing.Point(24, 438)
        Me.dgv_aux.Name = "dgv_aux"
        Me.dgv_aux.ReadOnly = True
        Me.dgv_aux.Size = New System.Drawing.Size(130, 43)
        Me.dgv_aux.TabIndex = 7
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMsg.Location = New System.Drawing.Point(94, 486)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(873, 33)
        Me.pnlMsg.TabIndex = 299
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picMensajes.Location = New System.Drawing.Point(695, 6)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(21, 20)
        Me.picMensajes.TabIndex = 3
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular)
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMensajes.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.lblMensajes.Location = New System.Drawing.Point(723, 14)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(6, 16)
        Me.lblMensajes.TabIndex = 13
        Me.lblMensajes.Text = "a"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.dgv_usados)
        Me.Panel3.Controls.Add(Me.pbelim)
        Me.Panel3.Controls.Add(Me.dgv_dispo)
        Me.Panel3.Controls.Add(Me.pbagr)
        Me.Panel3.Location = New System.Drawing.Point(12, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1052, 415)
        Me.Panel3.TabIndex = 301
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = My.Resources.Resources.abajo
        Me.Button2.Location = New System.Drawing.Point(1027, 370)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 27)
        Me.Button2.TabIndex = 307
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = My.Resources.Resources.arriba
        Me.Button1.Location = New System.Drawing.Point(1027, 337)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 27)
        Me.Button1.TabIndex = 306
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Location = New System.Drawing.Point(800, -5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(250, 31)
        Me.Panel4.TabIndex = 304
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(39, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 16)
        Me.Label2.TabIndex = 143
        Me.Label2.Text = "Accesos directos utilizados"
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(10, -7)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(258, 31)
        Me.Panel8.TabIndex = 302
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(36, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(197, 16)
        Me.Label9.TabIndex = 143
        Me.Label9.Text = "Accesos directos disponibles"
        '
        'MenuPrinovio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1063, 519)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.tstMenu)
        Me.Controls.Add(Me.dgv_aux)
        Me.Name = "MenuPrinovio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accesos Directos"
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        CType(Me.dgv_usados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_dispo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbagr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbelim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_aux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents pnlMsg As Panel
    Public WithEvents picMensajes As PictureBox
    Public WithEvents lblMensajes As Label
    Public WithEvents tstMenu As ToolStrip
    Public WithEvents tstNuevo As ToolStripButton
    Public WithEvents tstModifsubtarea As ToolStripButton
    Public WithEvents tstEliminar As ToolStripButton
    Public WithEvents tstBuscar As ToolStripButton
    Public WithEvents tstExportar As ToolStripButton
    Public WithEvents tstActualizar As ToolStripButton
    Public WithEvents tstImprimirOP As ToolStripButton
    Public WithEvents tstAgregar As ToolStripButton
    Public WithEvents tstCancelCambios As ToolStripButton
    Public WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tstGuardar As ToolStripButton
    Friend WithEvents tstModificar As ToolStripButton
    Friend WithEvents tstSalir As ToolStripButton
    Friend WithEvents pbagr As PictureBox
    Friend WithEvents pbelim As PictureBox
    Friend WithEvents dgv_aux As DataGridView
    Friend WithEvents dgv_dispo As DataGridView
    Friend WithEvents dgv_usados As DataGridView
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents ColumnaImagen As DataGridViewImageColumn
    Friend WithEvents ColumnaTexto As DataGridViewTextBoxColumn
    Friend WithEvents ColumnaId As DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
