<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAmp03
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
        Me.dgvMezclasS = New System.Windows.Forms.DataGridView()
        Me.codigoMzS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreMzS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMezclas = New System.Windows.Forms.DataGridView()
        Me.codigoM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvComponentes = New System.Windows.Forms.DataGridView()
        Me.codigoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlOrdenProd = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtOPDescrip = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdF3Produccion = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtCProduccion = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.lblEdo = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstSustituir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.dgvMezclasS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMezclas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvComponentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOrdenProd.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMezclasS
        '
        Me.dgvMezclasS.AllowUserToAddRows = False
        Me.dgvMezclasS.AllowUserToDeleteRows = False
        Me.dgvMezclasS.AllowUserToResizeColumns = False
        Me.dgvMezclasS.AllowUserToResizeRows = False
        Me.dgvMezclasS.BackgroundColor = System.Drawing.Color.White
        Me.dgvMezclasS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMezclasS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMezclasS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMezclasS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoMzS, Me.nombreMzS})
        Me.dgvMezclasS.Location = New System.Drawing.Point(25, 563)
        Me.dgvMezclasS.MultiSelect = False
        Me.dgvMezclasS.Name = "dgvMezclasS"
        Me.dgvMezclasS.ReadOnly = True
        Me.dgvMezclasS.RowHeadersVisible = False
        Me.dgvMezclasS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMezclasS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMezclasS.Size = New System.Drawing.Size(956, 170)
        Me.dgvMezclasS.StandardTab = True
        Me.dgvMezclasS.TabIndex = 201
        '
        'codigoMzS
        '
        Me.codigoMzS.DataPropertyName = "codigoMzS"
        Me.codigoMzS.HeaderText = "Código"
        Me.codigoMzS.Name = "codigoMzS"
        Me.codigoMzS.ReadOnly = True
        Me.codigoMzS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoMzS.Width = 110
        '
        'nombreMzS
        '
        Me.nombreMzS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreMzS.DataPropertyName = "nombreMzS"
        Me.nombreMzS.HeaderText = "Nombre"
        Me.nombreMzS.Name = "nombreMzS"
        Me.nombreMzS.ReadOnly = True
        Me.nombreMzS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvMezclas
        '
        Me.dgvMezclas.AllowUserToAddRows = False
        Me.dgvMezclas.AllowUserToDeleteRows = False
        Me.dgvMezclas.AllowUserToResizeColumns = False
        Me.dgvMezclas.AllowUserToResizeRows = False
        Me.dgvMezclas.BackgroundColor = System.Drawing.Color.White
        Me.dgvMezclas.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMezclas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMezclas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMezclas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoM, Me.nombreM})
        Me.dgvMezclas.Location = New System.Drawing.Point(25, 387)
        Me.dgvMezclas.MultiSelect = False
        Me.dgvMezclas.Name = "dgvMezclas"
        Me.dgvMezclas.ReadOnly = True
        Me.dgvMezclas.RowHeadersVisible = False
        Me.dgvMezclas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMezclas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMezclas.Size = New System.Drawing.Size(956, 130)
        Me.dgvMezclas.StandardTab = True
        Me.dgvMezclas.TabIndex = 200
        '
        'codigoM
        '
        Me.codigoM.DataPropertyName = "codigoM"
        Me.codigoM.HeaderText = "Código"
        Me.codigoM.Name = "codigoM"
        Me.codigoM.ReadOnly = True
        Me.codigoM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoM.Width = 110
        '
        'nombreM
        '
        Me.nombreM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreM.DataPropertyName = "nombreM"
        Me.nombreM.HeaderText = "Nombre"
        Me.nombreM.Name = "nombreM"
        Me.nombreM.ReadOnly = True
        Me.nombreM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvComponentes
        '
        Me.dgvComponentes.AllowUserToAddRows = False
        Me.dgvComponentes.AllowUserToDeleteRows = False
        Me.dgvComponentes.AllowUserToResizeColumns = False
        Me.dgvComponentes.AllowUserToResizeRows = False
        Me.dgvComponentes.BackgroundColor = System.Drawing.Color.White
        Me.dgvComponentes.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComponentes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvComponentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComponentes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigoC, Me.nombreC})
        Me.dgvComponentes.Location = New System.Drawing.Point(25, 142)
        Me.dgvComponentes.MultiSelect = False
        Me.dgvComponentes.Name = "dgvComponentes"
        Me.dgvComponentes.ReadOnly = True
        Me.dgvComponentes.RowHeadersVisible = False
        Me.dgvComponentes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvComponentes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComponentes.Size = New System.Drawing.Size(956, 143)
        Me.dgvComponentes.StandardTab = True
        Me.dgvComponentes.TabIndex = 199
        '
        'codigoC
        '
        Me.codigoC.DataPropertyName = "codigoC"
        Me.codigoC.HeaderText = "Código"
        Me.codigoC.Name = "codigoC"
        Me.codigoC.ReadOnly = True
        Me.codigoC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.codigoC.Width = 110
        '
        'nombreC
        '
        Me.nombreC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreC.DataPropertyName = "nombreC"
        Me.nombreC.HeaderText = "Nombre"
        Me.nombreC.Name = "nombreC"
        Me.nombreC.ReadOnly = True
        Me.nombreC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(22, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Orden de Producción"
        '
        'pnlOrdenProd
        '
        Me.pnlOrdenProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlOrdenProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOrdenProd.Controls.Add(Me.Panel7)
        Me.pnlOrdenProd.Controls.Add(Me.txtOPDescrip)
        Me.pnlOrdenProd.Controls.Add(Me.Label3)
        Me.pnlOrdenProd.Controls.Add(Me.cmdF3Produccion)
        Me.pnlOrdenProd.Controls.Add(Me.Panel4)
        Me.pnlOrdenProd.Controls.Add(Me.txtCProduccion)
        Me.pnlOrdenProd.Controls.Add(Me.Label9)
        Me.pnlOrdenProd.Location = New System.Drawing.Point(3, 60)
        Me.pnlOrdenProd.Name = "pnlOrdenProd"
        Me.pnlOrdenProd.Size = New System.Drawing.Size(953, 36)
        Me.pnlOrdenProd.TabIndex = 197
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(-51, -49)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(12, 1)
        Me.Panel7.TabIndex = 216
        '
        'txtOPDescrip
        '
        Me.txtOPDescrip.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtOPDescrip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOPDescrip.Enabled = False
        Me.txtOPDescrip.Location = New System.Drawing.Point(438, 6)
        Me.txtOPDescrip.Name = "txtOPDescrip"
        Me.txtOPDescrip.ReadOnly = True
        Me.txtOPDescrip.Size = New System.Drawing.Size(288, 23)
        Me.txtOPDescrip.TabIndex = 213
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(389, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Descripción"
        '
        'cmdF3Produccion
        '
        Me.cmdF3Produccion.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3Produccion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3Produccion.Location = New System.Drawing.Point(732, 6)
        Me.cmdF3Produccion.Name = "cmdF3Produccion"
        Me.cmdF3Produccion.Size = New System.Drawing.Size(68, 23)
        Me.cmdF3Produccion.TabIndex = 215
        Me.cmdF3Produccion.Text = "F3"
        Me.cmdF3Produccion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3Produccion.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(-1, -9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(11, 1)
        Me.Panel4.TabIndex = 211
        '
        'txtCProduccion
        '
        Me.txtCProduccion.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCProduccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCProduccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCProduccion.Location = New System.Drawing.Point(82, 5)
        Me.txtCProduccion.Name = "txtCProduccion"
        Me.txtCProduccion.Size = New System.Drawing.Size(303, 23)
        Me.txtCProduccion.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(21, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Código"
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.lblEdo)
        Me.pnlMenu.Controls.Add(Me.lblEstado)
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(0, 5)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(953, 49)
        Me.pnlMenu.TabIndex = 210
        '
        'lblEdo
        '
        Me.lblEdo.AutoSize = True
        Me.lblEdo.BackColor = System.Drawing.Color.Transparent
        Me.lblEdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdo.ForeColor = System.Drawing.Color.Blue
        Me.lblEdo.Location = New System.Drawing.Point(193, 0)
        Me.lblEdo.MaximumSize = New System.Drawing.Size(135, 0)
        Me.lblEdo.Name = "lblEdo"
        Me.lblEdo.Size = New System.Drawing.Size(38, 14)
        Me.lblEdo.TabIndex = 94
        Me.lblEdo.Text = "Estado"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Red
        Me.lblEstado.Location = New System.Drawing.Point(192, 16)
        Me.lblEstado.MaximumSize = New System.Drawing.Size(550, 0)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(82, 24)
        Me.lblEstado.TabIndex = 93
        Me.lblEstado.Text = "Prueba"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstSustituir, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(206, 37)
        Me.tstMenu.TabIndex = 0
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstSustituir
        '
        Me.tstSustituir.AutoToolTip = False
        Me.tstSustituir.Image = My.Resources.Resources.aceptar
        Me.tstSustituir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSustituir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSustituir.Name = "tstSustituir"
        Me.tstSustituir.Size = New System.Drawing.Size(197, 34)
        Me.tstSustituir.Text = "Sustituir"
        Me.tstSustituir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tstSustituir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 37)
        '
        'tstSalir
        '
        Me.tstSalir.AutoToolTip = False
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(101, 34)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 754)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(952, 45)
        Me.pnlMsg.TabIndex = 209
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(12, 13)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(24, 24)
        Me.picMensajes.TabIndex = 90
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(44, 17)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(9, 16)
        Me.lblMensajes.TabIndex = 91
        Me.lblMensajes.Text = "a"
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(25, 521)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1165, 36)
        Me.Panel1.TabIndex = 211
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(25, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Componentes"
        '
        'Panel2
        '
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(3, 379)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1165, 36)
        Me.Panel2.TabIndex = 212
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(25, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Mezcla"
        '
        'Panel3
        '
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = My.Resources.Resources.pestana
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(-1, 557)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1165, 36)
        Me.Panel3.TabIndex = 213
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(25, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Mezcla Sustituta"
        '
        'FrmAmp03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 811)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvMezclasS)
        Me.Controls.Add(Me.dgvMezclas)
        Me.Controls.Add(Me.dgvComponentes)
        Me.Controls.Add(Me.pnlOrdenProd)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmAmp03"
        Me.Text = "Sustitución de Mezclas"
        CType(Me.dgvMezclasS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMezclas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvComponentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOrdenProd.ResumeLayout(False)
        Me.pnlOrdenProd.PerformLayout()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvMezclasS As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMezclas As System.Windows.Forms.DataGridView
    Friend WithEvents codigoM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvComponentes As System.Windows.Forms.DataGridView
    Friend WithEvents codigoC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlOrdenProd As System.Windows.Forms.Panel
    Friend WithEvents cmdF3Produccion As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtCProduccion As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents lblEdo As System.Windows.Forms.Label
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents tstMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tstSustituir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents lblMensajes As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtOPDescrip As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents codigoMzS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreMzS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
