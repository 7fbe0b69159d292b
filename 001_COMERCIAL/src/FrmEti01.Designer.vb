<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEti01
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEti01))
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsbNuevo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmProductivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImproductivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExtraordinario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.gbDiseño = New System.Windows.Forms.GroupBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCoordenada = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.tlpBase = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpEncabezado = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpPie = New System.Windows.Forms.TableLayoutPanel()
        Me.gbDatos = New System.Windows.Forms.GroupBox()
        Me.lbDatos = New System.Windows.Forms.ListBox()
        Me.gbEtiqueta = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.pnlBaseEtiqueta = New System.Windows.Forms.Panel()
        Me.pnlEtiqueta = New System.Windows.Forms.Panel()
        Me.lblCol11 = New System.Windows.Forms.Label()
        Me.lblCol10 = New System.Windows.Forms.Label()
        Me.lblCol8 = New System.Windows.Forms.Label()
        Me.lblCol9 = New System.Windows.Forms.Label()
        Me.lblCol6 = New System.Windows.Forms.Label()
        Me.lblCol7 = New System.Windows.Forms.Label()
        Me.lblCol5 = New System.Windows.Forms.Label()
        Me.lblCol4 = New System.Windows.Forms.Label()
        Me.lblCol3 = New System.Windows.Forms.Label()
        Me.lblCol2 = New System.Windows.Forms.Label()
        Me.lblCol1 = New System.Windows.Forms.Label()
        Me.gbPropiedades = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudAlto = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudAncho = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.lblNombreCupon = New System.Windows.Forms.Label()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.gbDiseño.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.tlpBase.SuspendLayout()
        Me.gbDatos.SuspendLayout()
        Me.gbEtiqueta.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBaseEtiqueta.SuspendLayout()
        Me.pnlEtiqueta.SuspendLayout()
        Me.gbPropiedades.SuspendLayout()
        CType(Me.nudAlto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAncho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 0)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(1024, 30)
        Me.pnlMsg.TabIndex = 10
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(6, 2)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(2542, 836)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMensajes.TabIndex = 15
        Me.picMensajes.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(31, 11)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(1, 16)
        Me.LblInfo.TabIndex = 0
        Me.LblInfo.Text = " "
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbNuevo, Me.ToolStripSeparator1, Me.tsbEliminar, Me.tsbCancelar, Me.tsbPrint, Me.tsbGuardar, Me.ToolStripSeparator2, Me.TsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(685, 32)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(339, 59)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsbNuevo
        '
        Me.TsbNuevo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmProductivo, Me.tsmImproductivo, Me.tsmExtraordinario})
        Me.TsbNuevo.Image = My.Resources.Resources.nuevo1
        Me.TsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbNuevo.Name = "TsbNuevo"
        Me.TsbNuevo.Size = New System.Drawing.Size(61, 56)
        Me.TsbNuevo.Text = "Nuevo"
        Me.TsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsmProductivo
        '
        Me.tsmProductivo.Name = "tsmProductivo"
        Me.tsmProductivo.Size = New System.Drawing.Size(227, 22)
        Me.tsmProductivo.Text = "Cupón productivo"
        '
        'tsmImproductivo
        '
        Me.tsmImproductivo.Name = "tsmImproductivo"
        Me.tsmImproductivo.Size = New System.Drawing.Size(227, 22)
        Me.tsmImproductivo.Text = "Cupón improductivo"
        '
        'tsmExtraordinario
        '
        Me.tsmExtraordinario.Name = "tsmExtraordinario"
        Me.tsmExtraordinario.Size = New System.Drawing.Size(227, 22)
        Me.tsmExtraordinario.Text = "Cupón extraordinario"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 59)
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = My.Resources.Resources.eliminar2
        Me.tsbEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(61, 56)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbEliminar.Visible = False
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = My.Resources.Resources.cancelar
        Me.tsbCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(61, 56)
        Me.tsbCancelar.Text = "Cancelar"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCancelar.ToolTipText = "Cancelar"
        Me.tsbCancelar.Visible = False
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print2
        Me.tsbPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(61, 56)
        Me.tsbPrint.Text = "Imprimir"
        Me.tsbPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPrint.Visible = False
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(62, 56)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 59)
        '
        'TsbSalir
        '
        Me.TsbSalir.Image = My.Resources.Resources.salir
        Me.TsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSalir.Name = "TsbSalir"
        Me.TsbSalir.Size = New System.Drawing.Size(50, 56)
        Me.TsbSalir.Text = "  Salir "
        Me.TsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbDiseño
        '
        Me.gbDiseño.Controls.Add(Me.Label65)
        Me.gbDiseño.Controls.Add(Me.Panel8)
        Me.gbDiseño.Controls.Add(Me.lblControl)
        Me.gbDiseño.Controls.Add(Me.Label7)
        Me.gbDiseño.Controls.Add(Me.lblCoordenada)
        Me.gbDiseño.Controls.Add(Me.Label1)
        Me.gbDiseño.Controls.Add(Me.lblSelect)
        Me.gbDiseño.Controls.Add(Me.tlpBase)
        Me.gbDiseño.Controls.Add(Me.gbDatos)
        Me.gbDiseño.Location = New System.Drawing.Point(317, 141)
        Me.gbDiseño.Name = "gbDiseño"
        Me.gbDiseño.Size = New System.Drawing.Size(1028, 506)
        Me.gbDiseño.TabIndex = 10
        Me.gbDiseño.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Red
        Me.Label65.Location = New System.Drawing.Point(279, 403)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(138, 13)
        Me.Label65.TabIndex = 1
        Me.Label65.Text = "Supr. Elimina registro"
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(3, 365)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1015, 36)
        Me.Panel8.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(378, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(225, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Layout Etiqueta"
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Location = New System.Drawing.Point(778, 121)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(41, 13)
        Me.lblControl.TabIndex = 25
        Me.lblControl.Text = "Label17"
        Me.lblControl.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1147, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Coordenadas:"
        '
        'lblCoordenada
        '
        Me.lblCoordenada.AutoSize = True
        Me.lblCoordenada.Location = New System.Drawing.Point(1303, 30)
        Me.lblCoordenada.Name = "lblCoordenada"
        Me.lblCoordenada.Size = New System.Drawing.Size(41, 13)
        Me.lblCoordenada.TabIndex = 22
        Me.lblCoordenada.Text = "Label7"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(748, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Registro:"
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Location = New System.Drawing.Point(804, 57)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(41, 13)
        Me.lblSelect.TabIndex = 6
        Me.lblSelect.Text = "Label1"
        '
        'tlpBase
        '
        Me.tlpBase.AllowDrop = True
        Me.tlpBase.BackColor = System.Drawing.Color.White
        Me.tlpBase.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpBase.ColumnCount = 1
        Me.tlpBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBase.Controls.Add(Me.tlpEncabezado, 0, 0)
        Me.tlpBase.Controls.Add(Me.tlpPie, 0, 1)
        Me.tlpBase.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.tlpBase.Location = New System.Drawing.Point(686, 92)
        Me.tlpBase.Name = "tlpBase"
        Me.tlpBase.RowCount = 3
        Me.tlpBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.98925!))
        Me.tlpBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.01075!))
        Me.tlpBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.tlpBase.Size = New System.Drawing.Size(399, 270)
        Me.tlpBase.TabIndex = 5
        '
        'tlpEncabezado
        '
        Me.tlpEncabezado.AllowDrop = True
        Me.tlpEncabezado.BackColor = System.Drawing.Color.White
        Me.tlpEncabezado.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpEncabezado.ColumnCount = 2
        Me.tlpEncabezado.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpEncabezado.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpEncabezado.Location = New System.Drawing.Point(1, 3)
        Me.tlpEncabezado.Name = "tlpEncabezado"
        Me.tlpEncabezado.RowCount = 2
        Me.tlpEncabezado.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpEncabezado.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlpEncabezado.Size = New System.Drawing.Size(394, 148)
        Me.tlpEncabezado.TabIndex = 0
        '
        'tlpPie
        '
        Me.tlpPie.AllowDrop = True
        Me.tlpPie.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpPie.ColumnCount = 3
        Me.tlpPie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.0!))
        Me.tlpPie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.0!))
        Me.tlpPie.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.tlpPie.Location = New System.Drawing.Point(1, 152)
        Me.tlpPie.Name = "tlpPie"
        Me.tlpPie.RowCount = 2
        Me.tlpPie.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPie.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlpPie.Size = New System.Drawing.Size(394, 107)
        Me.tlpPie.TabIndex = 1
        '
        'gbDatos
        '
        Me.gbDatos.Controls.Add(Me.lbDatos)
        Me.gbDatos.Location = New System.Drawing.Point(0, 189)
        Me.gbDatos.Name = "gbDatos"
        Me.gbDatos.Size = New System.Drawing.Size(84, 161)
        Me.gbDatos.TabIndex = 9
        Me.gbDatos.TabStop = False
        Me.gbDatos.Text = "Datos"
        '
        'lbDatos
        '
        Me.lbDatos.AllowDrop = True
        Me.lbDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDatos.FormattingEnabled = True
        Me.lbDatos.ItemHeight = 13
        Me.lbDatos.Location = New System.Drawing.Point(1, 17)
        Me.lbDatos.Name = "lbDatos"
        Me.lbDatos.Size = New System.Drawing.Size(77, 134)
        Me.lbDatos.TabIndex = 0
        '
        'gbEtiqueta
        '
        Me.gbEtiqueta.Controls.Add(Me.Panel1)
        Me.gbEtiqueta.Controls.Add(Me.btnImprimir)
        Me.gbEtiqueta.Controls.Add(Me.pnlBaseEtiqueta)
        Me.gbEtiqueta.Controls.Add(Me.gbPropiedades)
        Me.gbEtiqueta.Location = New System.Drawing.Point(456, 723)
        Me.gbEtiqueta.Name = "gbEtiqueta"
        Me.gbEtiqueta.Size = New System.Drawing.Size(1541, 512)
        Me.gbEtiqueta.TabIndex = 11
        Me.gbEtiqueta.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(0, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1217, 28)
        Me.Panel1.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(510, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(201, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Diseño Etiqueta"
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(1531, 71)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(4, 25)
        Me.btnImprimir.TabIndex = 6
        Me.btnImprimir.Text = "Imprimir prueba"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'pnlBaseEtiqueta
        '
        Me.pnlBaseEtiqueta.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBaseEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBaseEtiqueta.Controls.Add(Me.pnlEtiqueta)
        Me.pnlBaseEtiqueta.Location = New System.Drawing.Point(320, 48)
        Me.pnlBaseEtiqueta.Name = "pnlBaseEtiqueta"
        Me.pnlBaseEtiqueta.Size = New System.Drawing.Size(1221, 447)
        Me.pnlBaseEtiqueta.TabIndex = 4
        '
        'pnlEtiqueta
        '
        Me.pnlEtiqueta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEtiqueta.BackColor = System.Drawing.Color.White
        Me.pnlEtiqueta.Controls.Add(Me.lblCol11)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol10)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol8)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol9)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol6)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol7)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol5)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol4)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol3)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol2)
        Me.pnlEtiqueta.Controls.Add(Me.lblCol1)
        Me.pnlEtiqueta.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.pnlEtiqueta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pnlEtiqueta.Location = New System.Drawing.Point(2, 8)
        Me.pnlEtiqueta.MaximumSize = New System.Drawing.Size(2130, 1724)
        Me.pnlEtiqueta.MinimumSize = New System.Drawing.Size(110, 51)
        Me.pnlEtiqueta.Name = "pnlEtiqueta"
        Me.pnlEtiqueta.Size = New System.Drawing.Size(1215, 427)
        Me.pnlEtiqueta.TabIndex = 4
        '
        'lblCol11
        '
        Me.lblCol11.AutoSize = True
        Me.lblCol11.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol11.Location = New System.Drawing.Point(1242, 67)
        Me.lblCol11.Name = "lblCol11"
        Me.lblCol11.Size = New System.Drawing.Size(42, 13)
        Me.lblCol11.TabIndex = 20
        Me.lblCol11.Text = "lblCol11"
        '
        'lblCol10
        '
        Me.lblCol10.AutoSize = True
        Me.lblCol10.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol10.Location = New System.Drawing.Point(1295, 43)
        Me.lblCol10.Name = "lblCol10"
        Me.lblCol10.Size = New System.Drawing.Size(41, 13)
        Me.lblCol10.TabIndex = 21
        Me.lblCol10.Text = "lblCol10"
        '
        'lblCol8
        '
        Me.lblCol8.AutoSize = True
        Me.lblCol8.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol8.Location = New System.Drawing.Point(403, 46)
        Me.lblCol8.Name = "lblCol8"
        Me.lblCol8.Size = New System.Drawing.Size(35, 13)
        Me.lblCol8.TabIndex = 17
        Me.lblCol8.Text = "lblCol8"
        '
        'lblCol9
        '
        Me.lblCol9.AutoSize = True
        Me.lblCol9.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol9.Location = New System.Drawing.Point(1128, 86)
        Me.lblCol9.Name = "lblCol9"
        Me.lblCol9.Size = New System.Drawing.Size(35, 11)
        Me.lblCol9.TabIndex = 18
        Me.lblCol9.Text = "lblCol9"
        '
        'lblCol6
        '
        Me.lblCol6.AutoSize = True
        Me.lblCol6.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol6.Location = New System.Drawing.Point(613, 70)
        Me.lblCol6.Name = "lblCol6"
        Me.lblCol6.Size = New System.Drawing.Size(35, 13)
        Me.lblCol6.TabIndex = 12
        Me.lblCol6.Text = "lblCol6"
        '
        'lblCol7
        '
        Me.lblCol7.AutoSize = True
        Me.lblCol7.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol7.Location = New System.Drawing.Point(994, 113)
        Me.lblCol7.Name = "lblCol7"
        Me.lblCol7.Size = New System.Drawing.Size(35, 13)
        Me.lblCol7.TabIndex = 19
        Me.lblCol7.Text = "lblCol7"
        '
        'lblCol5
        '
        Me.lblCol5.AutoSize = True
        Me.lblCol5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol5.Location = New System.Drawing.Point(773, 143)
        Me.lblCol5.Name = "lblCol5"
        Me.lblCol5.Size = New System.Drawing.Size(35, 15)
        Me.lblCol5.TabIndex = 1
        Me.lblCol5.Text = "lblCol5"
        '
        'lblCol4
        '
        Me.lblCol4.AutoSize = True
        Me.lblCol4.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol4.Location = New System.Drawing.Point(773, 165)
        Me.lblCol4.Name = "lblCol4"
        Me.lblCol4.Size = New System.Drawing.Size(35, 13)
        Me.lblCol4.TabIndex = 0
        Me.lblCol4.Text = "lblCol4"
        '
        'lblCol3
        '
        Me.lblCol3.AutoSize = True
        Me.lblCol3.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol3.Location = New System.Drawing.Point(207, 195)
        Me.lblCol3.Name = "lblCol3"
        Me.lblCol3.Size = New System.Drawing.Size(35, 13)
        Me.lblCol3.TabIndex = 0
        Me.lblCol3.Text = "lblCol3"
        '
        'lblCol2
        '
        Me.lblCol2.AutoSize = True
        Me.lblCol2.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol2.Location = New System.Drawing.Point(168, 219)
        Me.lblCol2.Name = "lblCol2"
        Me.lblCol2.Size = New System.Drawing.Size(35, 13)
        Me.lblCol2.TabIndex = 0
        Me.lblCol2.Text = "lblCol2"
        '
        'lblCol1
        '
        Me.lblCol1.AutoSize = True
        Me.lblCol1.Font = New System.Drawing.Font("Brussels Condensed", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol1.Location = New System.Drawing.Point(4, 245)
        Me.lblCol1.Name = "lblCol1"
        Me.lblCol1.Size = New System.Drawing.Size(35, 13)
        Me.lblCol1.TabIndex = 0
        Me.lblCol1.Text = "lblCol1"
        '
        'gbPropiedades
        '
        Me.gbPropiedades.BackColor = System.Drawing.Color.White
        Me.gbPropiedades.Controls.Add(Me.Label2)
        Me.gbPropiedades.Controls.Add(Me.nudAlto)
        Me.gbPropiedades.Controls.Add(Me.Label3)
        Me.gbPropiedades.Controls.Add(Me.nudAncho)
        Me.gbPropiedades.Controls.Add(Me.Label4)
        Me.gbPropiedades.Controls.Add(Me.Label6)
        Me.gbPropiedades.Controls.Add(Me.Label5)
        Me.gbPropiedades.Location = New System.Drawing.Point(1, 13)
        Me.gbPropiedades.Name = "gbPropiedades"
        Me.gbPropiedades.Size = New System.Drawing.Size(315, 490)
        Me.gbPropiedades.TabIndex = 5
        Me.gbPropiedades.TabStop = False
        Me.gbPropiedades.Text = "Propiedades"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tamaño Etiqueta"
        '
        'nudAlto
        '
        Me.nudAlto.Location = New System.Drawing.Point(142, 57)
        Me.nudAlto.Maximum = New Decimal(New Integer() {655300, 0, 0, 0})
        Me.nudAlto.Minimum = New Decimal(New Integer() {51, 0, 0, 0})
        Me.nudAlto.Name = "nudAlto"
        Me.nudAlto.Size = New System.Drawing.Size(51, 20)
        Me.nudAlto.TabIndex = 5
        Me.nudAlto.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ancho:"
        '
        'nudAncho
        '
        Me.nudAncho.Location = New System.Drawing.Point(72, 138)
        Me.nudAncho.Maximum = New Decimal(New Integer() {655296, 0, 0, 0})
        Me.nudAncho.Minimum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.nudAncho.Name = "nudAncho"
        Me.nudAncho.Size = New System.Drawing.Size(121, 20)
        Me.nudAncho.TabIndex = 8
        Me.nudAncho.Value = New Decimal(New Integer() {262, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(114, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Alto:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(199, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "px"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(146, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "px"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Location = New System.Drawing.Point(10, 32)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(29, 13)
        Me.lblTipo.TabIndex = 12
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.Visible = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.BackColor = System.Drawing.Color.Transparent
        Me.lblDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblDescripcion.Location = New System.Drawing.Point(317, 40)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(219, 20)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.Text = "Diseño de etiquetas para"
        '
        'lblNombreCupon
        '
        Me.lblNombreCupon.AutoSize = True
        Me.lblNombreCupon.BackColor = System.Drawing.Color.Transparent
        Me.lblNombreCupon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombreCupon.ForeColor = System.Drawing.Color.Red
        Me.lblNombreCupon.Location = New System.Drawing.Point(566, 46)
        Me.lblNombreCupon.Name = "lblNombreCupon"
        Me.lblNombreCupon.Size = New System.Drawing.Size(52, 20)
        Me.lblNombreCupon.TabIndex = 23
        Me.lblNombreCupon.Text = "Cupon"
        '
        'FrmEti01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2020, 1303)
        Me.Controls.Add(Me.lblDescripcion)
        Me.Controls.Add(Me.lblNombreCupon)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.gbEtiqueta)
        Me.Controls.Add(Me.gbDiseño)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "FrmEti01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmEti01"
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbDiseño.ResumeLayout(False)
        Me.gbDiseño.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.tlpBase.ResumeLayout(False)
        Me.gbDatos.ResumeLayout(False)
        Me.gbEtiqueta.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBaseEtiqueta.ResumeLayout(False)
        Me.pnlEtiqueta.ResumeLayout(False)
        Me.pnlEtiqueta.PerformLayout()
        Me.gbPropiedades.ResumeLayout(False)
        Me.gbPropiedades.PerformLayout()
        CType(Me.nudAlto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAncho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbDiseño As System.Windows.Forms.GroupBox
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCoordenada As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents tlpBase As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpEncabezado As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPie As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbDatos As System.Windows.Forms.GroupBox
    Friend WithEvents lbDatos As System.Windows.Forms.ListBox
    Friend WithEvents gbEtiqueta As System.Windows.Forms.GroupBox
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents pnlBaseEtiqueta As System.Windows.Forms.Panel
    Friend WithEvents pnlEtiqueta As System.Windows.Forms.Panel
    Friend WithEvents lblCol8 As System.Windows.Forms.Label
    Friend WithEvents lblCol9 As System.Windows.Forms.Label
    Friend WithEvents lblCol6 As System.Windows.Forms.Label
    Friend WithEvents lblCol7 As System.Windows.Forms.Label
    Friend WithEvents lblCol5 As System.Windows.Forms.Label
    Friend WithEvents lblCol4 As System.Windows.Forms.Label
    Friend WithEvents lblCol3 As System.Windows.Forms.Label
    Friend WithEvents lblCol2 As System.Windows.Forms.Label
    Friend WithEvents lblCol1 As System.Windows.Forms.Label
    Friend WithEvents gbPropiedades As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudAlto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudAncho As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lblCol11 As System.Windows.Forms.Label
    Friend WithEvents lblCol10 As System.Windows.Forms.Label
    Friend WithEvents TsbNuevo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmProductivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmImproductivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExtraordinario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblNombreCupon As System.Windows.Forms.Label
End Class
