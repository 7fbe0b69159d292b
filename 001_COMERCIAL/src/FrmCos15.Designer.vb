<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCos15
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
        Me.pnlBuscaProd = New System.Windows.Forms.Panel()
        Me.bttnCodigo = New System.Windows.Forms.Button()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.cmbProcesos = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DgvGastos = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtNombreP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigoP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tstFormula = New System.Windows.Forms.ToolStripButton()
        Me.tstAnalizar = New System.Windows.Forms.ToolStripButton()
        Me.tstGrafico = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbActiva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.pnlBuscaProd.SuspendLayout()
        CType(Me.DgvGastos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBuscaProd
        '
        Me.pnlBuscaProd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlBuscaProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBuscaProd.Controls.Add(Me.bttnCodigo)
        Me.pnlBuscaProd.Controls.Add(Me.Panel32)
        Me.pnlBuscaProd.Controls.Add(Me.cmbProcesos)
        Me.pnlBuscaProd.Controls.Add(Me.Label1)
        Me.pnlBuscaProd.Controls.Add(Me.DgvGastos)
        Me.pnlBuscaProd.Controls.Add(Me.txtNombreP)
        Me.pnlBuscaProd.Controls.Add(Me.Label3)
        Me.pnlBuscaProd.Controls.Add(Me.txtCodigoP)
        Me.pnlBuscaProd.Controls.Add(Me.Label21)
        Me.pnlBuscaProd.Location = New System.Drawing.Point(0, 40)
        Me.pnlBuscaProd.Name = "pnlBuscaProd"
        Me.pnlBuscaProd.Size = New System.Drawing.Size(780, 400)
        Me.pnlBuscaProd.TabIndex = 1
        '
        'bttnCodigo
        '
        Me.bttnCodigo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.bttnCodigo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bttnCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.bttnCodigo.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.bttnCodigo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnCodigo.Location = New System.Drawing.Point(215, 24)
        Me.bttnCodigo.Name = "bttnCodigo"
        Me.bttnCodigo.Size = New System.Drawing.Size(40, 24)
        Me.bttnCodigo.TabIndex = 8
        Me.bttnCodigo.Text = "F3"
        Me.bttnCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bttnCodigo.UseVisualStyleBackColor = False
        '
        'Panel32
        '
        Me.Panel32.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel32.Location = New System.Drawing.Point(770, 0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(1, 1)
        Me.Panel32.TabIndex = 25
        '
        'cmbProcesos
        '
        Me.cmbProcesos.BackColor = System.Drawing.SystemColors.Control
        Me.cmbProcesos.DisplayMember = "nombre"
        Me.cmbProcesos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProcesos.FormattingEnabled = True
        Me.cmbProcesos.ItemHeight = 3
        Me.cmbProcesos.Location = New System.Drawing.Point(10, 71)
        Me.cmbProcesos.Name = "cmbProcesos"
        Me.cmbProcesos.Size = New System.Drawing.Size(400, 21)
        Me.cmbProcesos.TabIndex = 21
        Me.cmbProcesos.ValueMember = "id_pross"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(10, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Proceso"
        '
        'DgvGastos
        '
        Me.DgvGastos.AllowUserToAddRows = False
        Me.DgvGastos.AllowUserToDeleteRows = False
        Me.DgvGastos.AllowUserToResizeColumns = False
        Me.DgvGastos.AllowUserToResizeRows = False
        Me.DgvGastos.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvGastos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvGastos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvGastos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.cTipo})
        Me.DgvGastos.Location = New System.Drawing.Point(10, 100)
        Me.DgvGastos.Name = "DgvGastos"
        Me.DgvGastos.RowHeadersVisible = False
        Me.DgvGastos.RowHeadersWidth = 30
        Me.DgvGastos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvGastos.Size = New System.Drawing.Size(755, 290)
        Me.DgvGastos.TabIndex = 19
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "codcosto"
        Me.Column1.HeaderText = "Clave"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 120
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.DataPropertyName = "nomcosto"
        Me.Column2.HeaderText = "Descripción"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'cTipo
        '
        Me.cTipo.DataPropertyName = "tipo"
        Me.cTipo.HeaderText = "Tipo"
        Me.cTipo.Name = "cTipo"
        Me.cTipo.Visible = False
        '
        'txtNombreP
        '
        Me.txtNombreP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNombreP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreP.Location = New System.Drawing.Point(265, 26)
        Me.txtNombreP.Name = "txtNombreP"
        Me.txtNombreP.Size = New System.Drawing.Size(500, 21)
        Me.txtNombreP.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(265, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Descripción"
        '
        'txtCodigoP
        '
        Me.txtCodigoP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCodigoP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigoP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoP.Location = New System.Drawing.Point(10, 26)
        Me.txtCodigoP.Name = "txtCodigoP"
        Me.txtCodigoP.Size = New System.Drawing.Size(200, 21)
        Me.txtCodigoP.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(10, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Código"
        '
        'pnlMenu
        '
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.tsMenu)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(780, 36)
        Me.pnlMenu.TabIndex = 0
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.BackColor = System.Drawing.Color.Transparent
        Me.tsMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(27, 27)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstFormula, Me.tstAnalizar, Me.tstGrafico, Me.ToolStripButton2, Me.tsbActiva, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripButton1})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(780, 34)
        Me.tsMenu.TabIndex = 6
        Me.tsMenu.TabStop = True
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tstFormula
        '
        Me.tstFormula.BackColor = System.Drawing.Color.Transparent
        Me.tstFormula.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tstFormula.Image = My.Resources.Resources.nuevo1
        Me.tstFormula.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstFormula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstFormula.Name = "tstFormula"
        Me.tstFormula.Size = New System.Drawing.Size(66, 31)
        Me.tstFormula.Text = "Nuevo"
        Me.tstFormula.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tstFormula.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstAnalizar
        '
        Me.tstAnalizar.Image = My.Resources.Resources.guardar1
        Me.tstAnalizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstAnalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAnalizar.Name = "tstAnalizar"
        Me.tstAnalizar.Size = New System.Drawing.Size(76, 31)
        Me.tstAnalizar.Text = "Guardar"
        Me.tstAnalizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstAnalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tstGrafico
        '
        Me.tstGrafico.Image = My.Resources.Resources.eliminar2
        Me.tstGrafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGrafico.Name = "tstGrafico"
        Me.tstGrafico.Size = New System.Drawing.Size(70, 31)
        Me.tstGrafico.Text = "Eliminar"
        Me.tstGrafico.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.Can_Pedido1
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(73, 31)
        Me.ToolStripButton2.Text = "Baja"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.Visible = False
        '
        'tsbActiva
        '
        Me.tsbActiva.BackColor = System.Drawing.Color.Transparent
        Me.tsbActiva.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tsbActiva.Image = My.Resources.Resources.ACTIVAR
        Me.tsbActiva.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbActiva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbActiva.Name = "tsbActiva"
        Me.tsbActiva.Size = New System.Drawing.Size(70, 31)
        Me.tsbActiva.Text = "Activar"
        Me.tsbActiva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbActiva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbActiva.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ToolStripButton3.Image = My.Resources.Resources.botonManoO
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(88, 31)
        Me.ToolStripButton3.Text = "M.O. Direc."
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = "Mano de Obra Directa"
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 34)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ToolStripButton1.Image = My.Resources.Resources.salir
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(66, 31)
        Me.ToolStripButton1.Text = "Salir"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnlMsg
        '
        Me.pnlMsg.AutoSize = True
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(0, 448)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(780, 30)
        Me.pnlMsg.TabIndex = 2
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Location = New System.Drawing.Point(40, 7)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 13)
        Me.LblInfo.TabIndex = 32
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.information_white
        Me.picMensajes.Location = New System.Drawing.Point(8, 3)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(26, 26)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMensajes.TabIndex = 30
        Me.picMensajes.TabStop = False
        Me.picMensajes.Visible = False
        '
        'FrmCos15
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 480)
        Me.Controls.Add(Me.pnlBuscaProd)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmCos15"
        Me.Text = "FrmCos15"
        Me.pnlBuscaProd.ResumeLayout(False)
        Me.pnlBuscaProd.PerformLayout()
        CType(Me.DgvGastos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBuscaProd As Panel
    Friend WithEvents bttnCodigo As Button
    Private WithEvents Panel32 As Panel
    Friend WithEvents cmbProcesos As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents DgvGastos As DataGridView
    Friend WithEvents txtNombreP As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCodigoP As TextBox
    Friend WithEvents Label21 As Label
    Public WithEvents pnlMenu As Panel
    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tstFormula As ToolStripButton
    Friend WithEvents tstAnalizar As ToolStripButton
    Friend WithEvents tstGrafico As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents tsbActiva As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents LblInfo As Label
    Friend WithEvents picMensajes As PictureBox
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents cTipo As DataGridViewTextBoxColumn
End Class
