<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen03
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
        Me.pnlBuscaProd = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtNombreP = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdF3P = New System.Windows.Forms.Button()
        Me.txtCodigoP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GrdLotesP = New System.Windows.Forms.DataGridView()
        Me.gdrLote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdrAsignacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdrExistencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cidconce01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ciddocum01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidmovim01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidmovto02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidprodu01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnombrep01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ccodigop01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cseriedo01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnombrec01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidalmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmovtooc01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidmovto01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cafectae01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ciddocum02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ccodigoc01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.txtETotal = New System.Windows.Forms.TextBox()
        Me.txtELote = New System.Windows.Forms.TextBox()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblLoteB = New System.Windows.Forms.Label()
        Me.txtLote = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.Mensajes = New System.Windows.Forms.Label()
        Me.Mensaje = New System.Windows.Forms.PictureBox()
        Me.EncProducto = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkLote0 = New System.Windows.Forms.CheckBox()
        Me.txtIdProd = New System.Windows.Forms.TextBox()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlBuscaProd.SuspendLayout()
        CType(Me.GrdLotesP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EncProducto.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBuscaProd
        '
        Me.pnlBuscaProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlBuscaProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBuscaProd.Controls.Add(Me.Panel4)
        Me.pnlBuscaProd.Controls.Add(Me.txtNombreP)
        Me.pnlBuscaProd.Controls.Add(Me.Panel5)
        Me.pnlBuscaProd.Controls.Add(Me.Label2)
        Me.pnlBuscaProd.Controls.Add(Me.cmdF3P)
        Me.pnlBuscaProd.Controls.Add(Me.txtCodigoP)
        Me.pnlBuscaProd.Controls.Add(Me.Label21)
        Me.pnlBuscaProd.Location = New System.Drawing.Point(8, 75)
        Me.pnlBuscaProd.Name = "pnlBuscaProd"
        Me.pnlBuscaProd.Size = New System.Drawing.Size(749, 29)
        Me.pnlBuscaProd.TabIndex = 298
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(285, 25)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 1)
        Me.Panel4.TabIndex = 49
        '
        'txtNombreP
        '
        Me.txtNombreP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNombreP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNombreP.Enabled = False
        Me.txtNombreP.Location = New System.Drawing.Point(285, 7)
        Me.txtNombreP.Name = "txtNombreP"
        Me.txtNombreP.Size = New System.Drawing.Size(200, 17)
        Me.txtNombreP.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(60, 25)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(100, 1)
        Me.Panel5.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(230, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Nombre"
        '
        'cmdF3P
        '
        Me.cmdF3P.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF3P.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdF3P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdF3P.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3P.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3P.Location = New System.Drawing.Point(168, 2)
        Me.cmdF3P.Name = "cmdF3P"
        Me.cmdF3P.Size = New System.Drawing.Size(46, 24)
        Me.cmdF3P.TabIndex = 2
        Me.cmdF3P.Text = "F3"
        Me.cmdF3P.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3P.UseVisualStyleBackColor = False
        '
        'txtCodigoP
        '
        Me.txtCodigoP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodigoP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodigoP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoP.Location = New System.Drawing.Point(60, 7)
        Me.txtCodigoP.Name = "txtCodigoP"
        Me.txtCodigoP.Size = New System.Drawing.Size(100, 19)
        Me.txtCodigoP.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(5, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 14)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Código"
        '
        'GrdLotesP
        '
        Me.GrdLotesP.AllowUserToAddRows = False
        Me.GrdLotesP.AllowUserToDeleteRows = False
        Me.GrdLotesP.AllowUserToResizeColumns = False
        Me.GrdLotesP.AllowUserToResizeRows = False
        Me.GrdLotesP.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GrdLotesP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GrdLotesP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GrdLotesP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdLotesP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gdrLote, Me.gdrAsignacion, Me.gdrExistencias, Me.Cidconce01, Me.ciddocum01, Me.cidmovim01, Me.cidmovto02, Me.cidprodu01, Me.cnombrep01, Me.ccodigop01, Me.cfecha, Me.cseriedo01, Me.cfolio, Me.cnombrec01, Me.cidalmacen, Me.cmovtooc01, Me.cidmovto01, Me.cafectae01, Me.ciddocum02, Me.ccodigoc01})
        Me.GrdLotesP.Location = New System.Drawing.Point(8, 180)
        Me.GrdLotesP.Name = "GrdLotesP"
        Me.GrdLotesP.ReadOnly = True
        Me.GrdLotesP.RowHeadersVisible = False
        Me.GrdLotesP.RowHeadersWidth = 10
        Me.GrdLotesP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrdLotesP.Size = New System.Drawing.Size(585, 235)
        Me.GrdLotesP.StandardTab = True
        Me.GrdLotesP.TabIndex = 53
        '
        'gdrLote
        '
        Me.gdrLote.DataPropertyName = "CTEXTOEX02"
        Me.gdrLote.HeaderText = "Lote"
        Me.gdrLote.Name = "gdrLote"
        Me.gdrLote.ReadOnly = True
        Me.gdrLote.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'gdrAsignacion
        '
        Me.gdrAsignacion.DataPropertyName = "CRAZONSO01"
        Me.gdrAsignacion.HeaderText = "Asignación"
        Me.gdrAsignacion.Name = "gdrAsignacion"
        Me.gdrAsignacion.ReadOnly = True
        Me.gdrAsignacion.Width = 160
        '
        'gdrExistencias
        '
        Me.gdrExistencias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gdrExistencias.DataPropertyName = "CUNIDADES"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N3"
        DataGridViewCellStyle1.NullValue = "0"
        Me.gdrExistencias.DefaultCellStyle = DataGridViewCellStyle1
        Me.gdrExistencias.HeaderText = "Existencias"
        Me.gdrExistencias.Name = "gdrExistencias"
        Me.gdrExistencias.ReadOnly = True
        '
        'Cidconce01
        '
        Me.Cidconce01.DataPropertyName = "cidconce01"
        Me.Cidconce01.HeaderText = "Cidconce01"
        Me.Cidconce01.Name = "Cidconce01"
        Me.Cidconce01.ReadOnly = True
        Me.Cidconce01.Visible = False
        '
        'ciddocum01
        '
        Me.ciddocum01.DataPropertyName = "ciddocum01"
        Me.ciddocum01.HeaderText = "ciddocum01"
        Me.ciddocum01.Name = "ciddocum01"
        Me.ciddocum01.ReadOnly = True
        Me.ciddocum01.Visible = False
        '
        'cidmovim01
        '
        Me.cidmovim01.DataPropertyName = "cidmovim01"
        Me.cidmovim01.HeaderText = "cidmovim01"
        Me.cidmovim01.Name = "cidmovim01"
        Me.cidmovim01.ReadOnly = True
        Me.cidmovim01.Visible = False
        '
        'cidmovto02
        '
        Me.cidmovto02.DataPropertyName = "cidmovto02"
        Me.cidmovto02.HeaderText = "cidmovto02"
        Me.cidmovto02.Name = "cidmovto02"
        Me.cidmovto02.ReadOnly = True
        Me.cidmovto02.Visible = False
        '
        'cidprodu01
        '
        Me.cidprodu01.DataPropertyName = "cidprodu01"
        Me.cidprodu01.HeaderText = "cidprodu01"
        Me.cidprodu01.Name = "cidprodu01"
        Me.cidprodu01.ReadOnly = True
        Me.cidprodu01.Visible = False
        '
        'cnombrep01
        '
        Me.cnombrep01.DataPropertyName = "cnombrep01"
        Me.cnombrep01.HeaderText = "cnombrep01"
        Me.cnombrep01.Name = "cnombrep01"
        Me.cnombrep01.ReadOnly = True
        Me.cnombrep01.Visible = False
        '
        'ccodigop01
        '
        Me.ccodigop01.DataPropertyName = "ccodigop01"
        Me.ccodigop01.HeaderText = "ccodigop01"
        Me.ccodigop01.Name = "ccodigop01"
        Me.ccodigop01.ReadOnly = True
        Me.ccodigop01.Visible = False
        '
        'cfecha
        '
        Me.cfecha.DataPropertyName = "cfecha"
        Me.cfecha.HeaderText = "cfecha"
        Me.cfecha.Name = "cfecha"
        Me.cfecha.ReadOnly = True
        Me.cfecha.Visible = False
        '
        'cseriedo01
        '
        Me.cseriedo01.DataPropertyName = "cseriedo01"
        Me.cseriedo01.HeaderText = "cseriedo01"
        Me.cseriedo01.Name = "cseriedo01"
        Me.cseriedo01.ReadOnly = True
        Me.cseriedo01.Visible = False
        '
        'cfolio
        '
        Me.cfolio.DataPropertyName = "cfolio"
        Me.cfolio.HeaderText = "cfolio"
        Me.cfolio.Name = "cfolio"
        Me.cfolio.ReadOnly = True
        Me.cfolio.Visible = False
        '
        'cnombrec01
        '
        Me.cnombrec01.DataPropertyName = "cnombrec01"
        Me.cnombrec01.HeaderText = "cnombrec01"
        Me.cnombrec01.Name = "cnombrec01"
        Me.cnombrec01.ReadOnly = True
        Me.cnombrec01.Visible = False
        '
        'cidalmacen
        '
        Me.cidalmacen.DataPropertyName = "cidalmacen"
        Me.cidalmacen.HeaderText = "cidalmacen"
        Me.cidalmacen.Name = "cidalmacen"
        Me.cidalmacen.ReadOnly = True
        Me.cidalmacen.Visible = False
        '
        'cmovtooc01
        '
        Me.cmovtooc01.DataPropertyName = "cmovtooc01"
        Me.cmovtooc01.HeaderText = "cmovtooc01"
        Me.cmovtooc01.Name = "cmovtooc01"
        Me.cmovtooc01.ReadOnly = True
        Me.cmovtooc01.Visible = False
        '
        'cidmovto01
        '
        Me.cidmovto01.DataPropertyName = "cidmovto01"
        Me.cidmovto01.HeaderText = "cidmovto01"
        Me.cidmovto01.Name = "cidmovto01"
        Me.cidmovto01.ReadOnly = True
        Me.cidmovto01.Visible = False
        '
        'cafectae01
        '
        Me.cafectae01.DataPropertyName = "cafectae01"
        Me.cafectae01.HeaderText = "cafectae01"
        Me.cafectae01.Name = "cafectae01"
        Me.cafectae01.ReadOnly = True
        Me.cafectae01.Visible = False
        '
        'ciddocum02
        '
        Me.ciddocum02.DataPropertyName = "ciddocum02"
        Me.ciddocum02.HeaderText = "ciddocum02"
        Me.ciddocum02.Name = "ciddocum02"
        Me.ciddocum02.ReadOnly = True
        Me.ciddocum02.Visible = False
        '
        'ccodigoc01
        '
        Me.ccodigoc01.DataPropertyName = "ccodigoc01"
        Me.ccodigoc01.HeaderText = "ccodigoc01"
        Me.ccodigoc01.Name = "ccodigoc01"
        Me.ccodigoc01.ReadOnly = True
        Me.ccodigoc01.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.ToolStrip1)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1012, 36)
        Me.Panel6.TabIndex = 48
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.BarraM
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Tile
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(17, 17)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.StackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 5)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1012, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.salir
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(73, 28)
        Me.ToolStripButton1.Text = "Salir"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'txtETotal
        '
        Me.txtETotal.Enabled = False
        Me.txtETotal.Location = New System.Drawing.Point(130, 452)
        Me.txtETotal.Name = "txtETotal"
        Me.txtETotal.Size = New System.Drawing.Size(115, 19)
        Me.txtETotal.TabIndex = 300
        Me.txtETotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtETotal.Visible = False
        '
        'txtELote
        '
        Me.txtELote.Enabled = False
        Me.txtELote.Location = New System.Drawing.Point(130, 425)
        Me.txtELote.Name = "txtELote"
        Me.txtELote.Size = New System.Drawing.Size(115, 19)
        Me.txtELote.TabIndex = 299
        Me.txtELote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbllote
        '
        Me.lbllote.AutoSize = True
        Me.lbllote.Location = New System.Drawing.Point(8, 428)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(108, 14)
        Me.lbllote.TabIndex = 298
        Me.lbllote.Text = "Existencias por lote"
        '
        'lbltotal
        '
        Me.lbltotal.AutoSize = True
        Me.lbltotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.ForeColor = System.Drawing.Color.Red
        Me.lbltotal.Location = New System.Drawing.Point(8, 455)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(94, 15)
        Me.lbltotal.TabIndex = 301
        Me.lbltotal.Text = "Existencias total"
        Me.lbltotal.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(8, 419)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(585, 1)
        Me.Panel1.TabIndex = 351
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(8, 480)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(585, 1)
        Me.Panel2.TabIndex = 192
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Location = New System.Drawing.Point(8, 110)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 60)
        Me.Panel9.TabIndex = 496
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(112, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Lote Específico"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(8, 174)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(585, 1)
        Me.Panel3.TabIndex = 498
        '
        'lblLoteB
        '
        Me.lblLoteB.AutoSize = True
        Me.lblLoteB.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblLoteB.Location = New System.Drawing.Point(16, 142)
        Me.lblLoteB.Name = "lblLoteB"
        Me.lblLoteB.Size = New System.Drawing.Size(108, 14)
        Me.lblLoteB.TabIndex = 499
        Me.lblLoteB.Text = "Lote a Consultar"
        '
        'txtLote
        '
        Me.txtLote.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtLote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLote.Location = New System.Drawing.Point(130, 142)
        Me.txtLote.Name = "txtLote"
        Me.txtLote.Size = New System.Drawing.Size(100, 19)
        Me.txtLote.TabIndex = 500
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(130, 161)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(100, 1)
        Me.Panel8.TabIndex = 501
        '
        'pnlMsg
        '
        Me.pnlMsg.AutoSize = True
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.Mensajes)
        Me.pnlMsg.Controls.Add(Me.Mensaje)
        Me.pnlMsg.Location = New System.Drawing.Point(600, 425)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(400, 29)
        Me.pnlMsg.TabIndex = 554
        '
        'Mensajes
        '
        Me.Mensajes.AutoSize = True
        Me.Mensajes.BackColor = System.Drawing.Color.Transparent
        Me.Mensajes.Location = New System.Drawing.Point(50, 13)
        Me.Mensajes.Name = "Mensajes"
        Me.Mensajes.Size = New System.Drawing.Size(0, 14)
        Me.Mensajes.TabIndex = 3
        '
        'Mensaje
        '
        Me.Mensaje.BackColor = System.Drawing.Color.Transparent
        Me.Mensaje.Image = My.Resources.Resources.information_white
        Me.Mensaje.Location = New System.Drawing.Point(9, 5)
        Me.Mensaje.Name = "Mensaje"
        Me.Mensaje.Size = New System.Drawing.Size(20, 20)
        Me.Mensaje.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Mensaje.TabIndex = 2
        Me.Mensaje.TabStop = False
        Me.Mensaje.Visible = False
        '
        'EncProducto
        '
        Me.EncProducto.BackColor = System.Drawing.SystemColors.Info
        Me.EncProducto.BackgroundImage = My.Resources.Resources.degradado2
        Me.EncProducto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EncProducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EncProducto.Controls.Add(Me.Label1)
        Me.EncProducto.Controls.Add(Me.chkLote0)
        Me.EncProducto.Controls.Add(Me.txtIdProd)
        Me.EncProducto.Location = New System.Drawing.Point(8, 40)
        Me.EncProducto.Name = "EncProducto"
        Me.EncProducto.Size = New System.Drawing.Size(749, 29)
        Me.EncProducto.TabIndex = 555
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Producto"
        '
        'chkLote0
        '
        Me.chkLote0.AutoSize = True
        Me.chkLote0.BackColor = System.Drawing.Color.Transparent
        Me.chkLote0.Location = New System.Drawing.Point(579, 7)
        Me.chkLote0.Name = "chkLote0"
        Me.chkLote0.Size = New System.Drawing.Size(74, 17)
        Me.chkLote0.TabIndex = 342
        Me.chkLote0.Text = "Lotes <= 0"
        Me.chkLote0.UseVisualStyleBackColor = False
        '
        'txtIdProd
        '
        Me.txtIdProd.Enabled = False
        Me.txtIdProd.Location = New System.Drawing.Point(703, -72)
        Me.txtIdProd.Name = "txtIdProd"
        Me.txtIdProd.Size = New System.Drawing.Size(23, 19)
        Me.txtIdProd.TabIndex = 301
        Me.txtIdProd.Visible = False
        '
        'tstSalir
        '
        Me.tstSalir.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tstSalir.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(13, 21)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'FrmGen03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 510)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lblLoteB)
        Me.Controls.Add(Me.txtLote)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.lbllote)
        Me.Controls.Add(Me.txtETotal)
        Me.Controls.Add(Me.txtELote)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.GrdLotesP)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.EncProducto)
        Me.Controls.Add(Me.pnlBuscaProd)
        Me.Name = "FrmGen03"
        Me.Text = "-->  ::  Consulta Lotes de Producción."
        Me.pnlBuscaProd.ResumeLayout(False)
        Me.pnlBuscaProd.PerformLayout()
        CType(Me.GrdLotesP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EncProducto.ResumeLayout(False)
        Me.EncProducto.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EncProducto As System.Windows.Forms.Panel
    Friend WithEvents txtIdProd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlBuscaProd As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtNombreP As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdF3P As System.Windows.Forms.Button
    Friend WithEvents txtCodigoP As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents Mensajes As System.Windows.Forms.Label
    Friend WithEvents Mensaje As System.Windows.Forms.PictureBox
    Friend WithEvents GrdLotesP As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkLote0 As System.Windows.Forms.CheckBox
    Public WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtETotal As System.Windows.Forms.TextBox
    Friend WithEvents txtELote As System.Windows.Forms.TextBox
    Friend WithEvents lbllote As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblLoteB As System.Windows.Forms.Label
    Friend WithEvents txtLote As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents gdrLote As DataGridViewTextBoxColumn
    Friend WithEvents gdrAsignacion As DataGridViewTextBoxColumn
    Friend WithEvents gdrExistencias As DataGridViewTextBoxColumn
    Friend WithEvents Cidconce01 As DataGridViewTextBoxColumn
    Friend WithEvents ciddocum01 As DataGridViewTextBoxColumn
    Friend WithEvents cidmovim01 As DataGridViewTextBoxColumn
    Friend WithEvents cidmovto02 As DataGridViewTextBoxColumn
    Friend WithEvents cidprodu01 As DataGridViewTextBoxColumn
    Friend WithEvents cnombrep01 As DataGridViewTextBoxColumn
    Friend WithEvents ccodigop01 As DataGridViewTextBoxColumn
    Friend WithEvents cfecha As DataGridViewTextBoxColumn
    Friend WithEvents cseriedo01 As DataGridViewTextBoxColumn
    Friend WithEvents cfolio As DataGridViewTextBoxColumn
    Friend WithEvents cnombrec01 As DataGridViewTextBoxColumn
    Friend WithEvents cidalmacen As DataGridViewTextBoxColumn
    Friend WithEvents cmovtooc01 As DataGridViewTextBoxColumn
    Friend WithEvents cidmovto01 As DataGridViewTextBoxColumn
    Friend WithEvents cafectae01 As DataGridViewTextBoxColumn
    Friend WithEvents ciddocum02 As DataGridViewTextBoxColumn
    Friend WithEvents ccodigoc01 As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton1 As ToolStripButton
End Class
