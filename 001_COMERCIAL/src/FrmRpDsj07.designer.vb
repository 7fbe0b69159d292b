<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRpDsj07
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
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.cmbSemanas = New System.Windows.Forms.ComboBox()
        Me.grb00 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rdbFecha = New System.Windows.Forms.RadioButton()
        Me.rdbSsemana = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtNomActF = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCodActF = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtNomActI = New System.Windows.Forms.TextBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodActI = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtNomProF = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodProF = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtNomProI = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodProI = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkFirma = New System.Windows.Forms.CheckBox()
        Me.btnConcep1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNomOperFin = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodOperFin = New System.Windows.Forms.TextBox()
        Me.btnConcep = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtNomOperIni = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodOperIni = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.PnlRango = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.grb00.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.PnlRango.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel13
        '
        Me.Panel13.AutoSize = True
        Me.Panel13.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.Label3)
        Me.Panel13.Controls.Add(Me.ToolStrip6)
        Me.Panel13.Controls.Add(Me.lblTitulo)
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(815, 50)
        Me.Panel13.TabIndex = 2
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarMovEnl, Me.tsbCancelarMovEnl, Me.ToolStripSeparator2})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip6.Size = New System.Drawing.Size(300, 25)
        Me.ToolStrip6.TabIndex = 0
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'tsbAceptarMovEnl
        '
        Me.tsbAceptarMovEnl.Image = My.Resources.Resources.si
        Me.tsbAceptarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAceptarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        Me.tsbAceptarMovEnl.Size = New System.Drawing.Size(86, 22)
        Me.tsbAceptarMovEnl.Text = "Aceptar"
        Me.tsbAceptarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbCancelarMovEnl
        '
        Me.tsbCancelarMovEnl.Image = My.Resources.Resources.cross
        Me.tsbCancelarMovEnl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarMovEnl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancelarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        Me.tsbCancelarMovEnl.Size = New System.Drawing.Size(93, 22)
        Me.tsbCancelarMovEnl.Text = "Cancelar"
        Me.tsbCancelarMovEnl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCancelarMovEnl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(320, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(440, 22)
        Me.lblTitulo.TabIndex = 29
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSemanas
        '
        Me.cmbSemanas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSemanas.DisplayMember = "semana"
        Me.cmbSemanas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSemanas.FormattingEnabled = True
        Me.cmbSemanas.Location = New System.Drawing.Point(100, 45)
        Me.cmbSemanas.Name = "cmbSemanas"
        Me.cmbSemanas.Size = New System.Drawing.Size(266, 21)
        Me.cmbSemanas.TabIndex = 40
        Me.cmbSemanas.ValueMember = "id"
        '
        'grb00
        '
        Me.grb00.Controls.Add(Me.Label20)
        Me.grb00.Controls.Add(Me.rdbFecha)
        Me.grb00.Controls.Add(Me.rdbSsemana)
        Me.grb00.Controls.Add(Me.Button3)
        Me.grb00.Controls.Add(Me.Panel11)
        Me.grb00.Controls.Add(Me.txtNomActF)
        Me.grb00.Controls.Add(Me.Panel12)
        Me.grb00.Controls.Add(Me.Label9)
        Me.grb00.Controls.Add(Me.txtCodActF)
        Me.grb00.Controls.Add(Me.Button4)
        Me.grb00.Controls.Add(Me.Panel14)
        Me.grb00.Controls.Add(Me.txtNomActI)
        Me.grb00.Controls.Add(Me.Panel15)
        Me.grb00.Controls.Add(Me.Label10)
        Me.grb00.Controls.Add(Me.txtCodActI)
        Me.grb00.Controls.Add(Me.Panel16)
        Me.grb00.Controls.Add(Me.Button1)
        Me.grb00.Controls.Add(Me.Panel7)
        Me.grb00.Controls.Add(Me.txtNomProF)
        Me.grb00.Controls.Add(Me.Panel8)
        Me.grb00.Controls.Add(Me.Label7)
        Me.grb00.Controls.Add(Me.txtCodProF)
        Me.grb00.Controls.Add(Me.Button2)
        Me.grb00.Controls.Add(Me.Panel9)
        Me.grb00.Controls.Add(Me.txtNomProI)
        Me.grb00.Controls.Add(Me.Panel10)
        Me.grb00.Controls.Add(Me.Label8)
        Me.grb00.Controls.Add(Me.txtCodProI)
        Me.grb00.Controls.Add(Me.Panel6)
        Me.grb00.Controls.Add(Me.Panel5)
        Me.grb00.Controls.Add(Me.Panel18)
        Me.grb00.Controls.Add(Me.chkFirma)
        Me.grb00.Controls.Add(Me.btnConcep1)
        Me.grb00.Controls.Add(Me.Panel1)
        Me.grb00.Controls.Add(Me.txtNomOperFin)
        Me.grb00.Controls.Add(Me.Panel2)
        Me.grb00.Controls.Add(Me.Label2)
        Me.grb00.Controls.Add(Me.txtCodOperFin)
        Me.grb00.Controls.Add(Me.btnConcep)
        Me.grb00.Controls.Add(Me.Panel4)
        Me.grb00.Controls.Add(Me.txtNomOperIni)
        Me.grb00.Controls.Add(Me.Panel3)
        Me.grb00.Controls.Add(Me.Label1)
        Me.grb00.Controls.Add(Me.txtCodOperIni)
        Me.grb00.Controls.Add(Me.Label21)
        Me.grb00.Controls.Add(Me.dtpFechaF)
        Me.grb00.Controls.Add(Me.dtpFechaI)
        Me.grb00.Controls.Add(Me.cmbSemanas)
        Me.grb00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb00.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.grb00.Location = New System.Drawing.Point(7, 50)
        Me.grb00.Name = "grb00"
        Me.grb00.Size = New System.Drawing.Size(805, 570)
        Me.grb00.TabIndex = 5
        Me.grb00.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(100, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 20)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Inicio"
        '
        'rdbFecha
        '
        Me.rdbFecha.AutoSize = True
        Me.rdbFecha.Location = New System.Drawing.Point(15, 70)
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(77, 17)
        Me.rdbFecha.TabIndex = 38
        Me.rdbFecha.TabStop = True
        Me.rdbFecha.Text = "Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = True
        '
        'rdbSsemana
        '
        Me.rdbSsemana.AutoSize = True
        Me.rdbSsemana.Checked = True
        Me.rdbSsemana.Location = New System.Drawing.Point(15, 45)
        Me.rdbSsemana.Name = "rdbSsemana"
        Me.rdbSsemana.Size = New System.Drawing.Size(77, 17)
        Me.rdbSsemana.TabIndex = 37
        Me.rdbSsemana.TabStop = True
        Me.rdbSsemana.Text = "Semana"
        Me.rdbSsemana.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(610, 525)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 27)
        Me.Button3.TabIndex = 112
        Me.Button3.Text = "F3"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(220, 553)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(380, 1)
        Me.Panel11.TabIndex = 8
        '
        'txtNomActF
        '
        Me.txtNomActF.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomActF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomActF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomActF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomActF.Location = New System.Drawing.Point(220, 525)
        Me.txtNomActF.Name = "txtNomActF"
        Me.txtNomActF.Size = New System.Drawing.Size(380, 27)
        Me.txtNomActF.TabIndex = 26
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(10, 553)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(200, 1)
        Me.Panel12.TabIndex = 29
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(10, 502)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(207, 21)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Código Actividad Fin"
        '
        'txtCodActF
        '
        Me.txtCodActF.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodActF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodActF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodActF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodActF.Location = New System.Drawing.Point(10, 525)
        Me.txtCodActF.Name = "txtCodActF"
        Me.txtCodActF.Size = New System.Drawing.Size(200, 27)
        Me.txtCodActF.TabIndex = 25
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(610, 468)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 27)
        Me.Button4.TabIndex = 111
        Me.Button4.Text = "F3"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(220, 496)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(380, 1)
        Me.Panel14.TabIndex = 3
        '
        'txtNomActI
        '
        Me.txtNomActI.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomActI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomActI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomActI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomActI.Location = New System.Drawing.Point(220, 468)
        Me.txtNomActI.Name = "txtNomActI"
        Me.txtNomActI.Size = New System.Drawing.Size(380, 27)
        Me.txtNomActI.TabIndex = 23
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Location = New System.Drawing.Point(10, 496)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(200, 1)
        Me.Panel15.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 445)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(207, 21)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Código Actividad Inicio"
        '
        'txtCodActI
        '
        Me.txtCodActI.AcceptsTab = True
        Me.txtCodActI.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodActI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodActI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodActI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodActI.Location = New System.Drawing.Point(10, 468)
        Me.txtCodActI.Name = "txtCodActI"
        Me.txtCodActI.Size = New System.Drawing.Size(200, 27)
        Me.txtCodActI.TabIndex = 17
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel16.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel16.Controls.Add(Me.Label11)
        Me.Panel16.Location = New System.Drawing.Point(5, 410)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(795, 26)
        Me.Panel16.TabIndex = 104
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label11.Location = New System.Drawing.Point(14, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(370, 23)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Actividades"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(610, 370)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 27)
        Me.Button1.TabIndex = 114
        Me.Button1.Text = "F3"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(220, 398)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(380, 1)
        Me.Panel7.TabIndex = 43
        '
        'txtNomProF
        '
        Me.txtNomProF.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomProF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomProF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomProF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomProF.Location = New System.Drawing.Point(220, 370)
        Me.txtNomProF.Name = "txtNomProF"
        Me.txtNomProF.Size = New System.Drawing.Size(380, 27)
        Me.txtNomProF.TabIndex = 36
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(10, 398)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(200, 1)
        Me.Panel8.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 347)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 21)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Código Proceso Fin"
        '
        'txtCodProF
        '
        Me.txtCodProF.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodProF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodProF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodProF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodProF.Location = New System.Drawing.Point(10, 370)
        Me.txtCodProF.Name = "txtCodProF"
        Me.txtCodProF.Size = New System.Drawing.Size(200, 27)
        Me.txtCodProF.TabIndex = 35
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(610, 313)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 27)
        Me.Button2.TabIndex = 113
        Me.Button2.Text = "F3"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(220, 341)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(380, 1)
        Me.Panel9.TabIndex = 40
        '
        'txtNomProI
        '
        Me.txtNomProI.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomProI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomProI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomProI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomProI.Location = New System.Drawing.Point(220, 313)
        Me.txtNomProI.Name = "txtNomProI"
        Me.txtNomProI.Size = New System.Drawing.Size(380, 27)
        Me.txtNomProI.TabIndex = 33
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(10, 341)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(200, 1)
        Me.Panel10.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 290)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 21)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Código Proceso Inicio"
        '
        'txtCodProI
        '
        Me.txtCodProI.AcceptsTab = True
        Me.txtCodProI.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodProI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodProI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodProI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodProI.Location = New System.Drawing.Point(10, 313)
        Me.txtCodProI.Name = "txtCodProI"
        Me.txtCodProI.Size = New System.Drawing.Size(200, 27)
        Me.txtCodProI.TabIndex = 31
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Location = New System.Drawing.Point(5, 255)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(795, 27)
        Me.Panel6.TabIndex = 107
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label6.Location = New System.Drawing.Point(0, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(337, 23)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Proceso"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(5, 100)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(795, 27)
        Me.Panel5.TabIndex = 105
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label5.Location = New System.Drawing.Point(14, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(214, 23)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Operarios"
        '
        'Panel18
        '
        Me.Panel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel18.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel18.Controls.Add(Me.Label4)
        Me.Panel18.Location = New System.Drawing.Point(5, 15)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(795, 25)
        Me.Panel18.TabIndex = 102
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label4.Location = New System.Drawing.Point(1, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(353, 23)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Semana"
        '
        'chkFirma
        '
        Me.chkFirma.AutoSize = True
        Me.chkFirma.Location = New System.Drawing.Point(500, 45)
        Me.chkFirma.Name = "chkFirma"
        Me.chkFirma.Size = New System.Drawing.Size(200, 17)
        Me.chkFirma.TabIndex = 28
        Me.chkFirma.Text = "Detalle por semana"
        Me.chkFirma.UseVisualStyleBackColor = True
        '
        'btnConcep1
        '
        Me.btnConcep1.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcep1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConcep1.Location = New System.Drawing.Point(610, 215)
        Me.btnConcep1.Name = "btnConcep1"
        Me.btnConcep1.Size = New System.Drawing.Size(60, 27)
        Me.btnConcep1.TabIndex = 110
        Me.btnConcep1.Text = "F3"
        Me.btnConcep1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConcep1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(220, 243)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 1)
        Me.Panel1.TabIndex = 11
        '
        'txtNomOperFin
        '
        Me.txtNomOperFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomOperFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomOperFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomOperFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomOperFin.Location = New System.Drawing.Point(220, 215)
        Me.txtNomOperFin.Name = "txtNomOperFin"
        Me.txtNomOperFin.Size = New System.Drawing.Size(380, 27)
        Me.txtNomOperFin.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(10, 243)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 1)
        Me.Panel2.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 21)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Código Operario Fin"
        '
        'txtCodOperFin
        '
        Me.txtCodOperFin.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodOperFin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodOperFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodOperFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodOperFin.Location = New System.Drawing.Point(10, 215)
        Me.txtCodOperFin.Name = "txtCodOperFin"
        Me.txtCodOperFin.Size = New System.Drawing.Size(200, 27)
        Me.txtCodOperFin.TabIndex = 6
        '
        'btnConcep
        '
        Me.btnConcep.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcep.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConcep.Location = New System.Drawing.Point(610, 158)
        Me.btnConcep.Name = "btnConcep"
        Me.btnConcep.Size = New System.Drawing.Size(60, 27)
        Me.btnConcep.TabIndex = 109
        Me.btnConcep.Text = "F3"
        Me.btnConcep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConcep.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(220, 186)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(380, 1)
        Me.Panel4.TabIndex = 9
        '
        'txtNomOperIni
        '
        Me.txtNomOperIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomOperIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomOperIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomOperIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomOperIni.Location = New System.Drawing.Point(220, 158)
        Me.txtNomOperIni.Name = "txtNomOperIni"
        Me.txtNomOperIni.Size = New System.Drawing.Size(380, 27)
        Me.txtNomOperIni.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(10, 186)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 1)
        Me.Panel3.TabIndex = 42
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Código Operario Inicio"
        '
        'txtCodOperIni
        '
        Me.txtCodOperIni.AcceptsTab = True
        Me.txtCodOperIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodOperIni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodOperIni.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodOperIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodOperIni.Location = New System.Drawing.Point(10, 158)
        Me.txtCodOperIni.Name = "txtCodOperIni"
        Me.txtCodOperIni.Size = New System.Drawing.Size(200, 27)
        Me.txtCodOperIni.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(300, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 18)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Fin"
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaF.Location = New System.Drawing.Point(345, 70)
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(120, 21)
        Me.dtpFechaF.TabIndex = 14
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaI.Location = New System.Drawing.Point(165, 70)
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(120, 21)
        Me.dtpFechaI.TabIndex = 13
        '
        'PnlRango
        '
        Me.PnlRango.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlRango.Controls.Add(Me.Panel13)
        Me.PnlRango.Controls.Add(Me.grb00)
        Me.PnlRango.Location = New System.Drawing.Point(2, 0)
        Me.PnlRango.Name = "PnlRango"
        Me.PnlRango.Size = New System.Drawing.Size(815, 765)
        Me.PnlRango.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label3.Location = New System.Drawing.Point(320, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(441, 22)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Eficiencias y pagos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmRpDsj07
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 771)
        Me.Controls.Add(Me.PnlRango)
        Me.Name = "FrmRpDsj07"
        Me.Text = "FrmRpDsj07"
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.grb00.ResumeLayout(False)
        Me.grb00.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.PnlRango.ResumeLayout(False)
        Me.PnlRango.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAceptarMovEnl As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelarMovEnl As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbSemanas As System.Windows.Forms.ComboBox
    Friend WithEvents grb00 As System.Windows.Forms.GroupBox
    Friend WithEvents PnlRango As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaF As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaI As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtNomOperIni As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodOperIni As System.Windows.Forms.TextBox
    Friend WithEvents btnConcep1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtNomOperFin As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodOperFin As System.Windows.Forms.TextBox
    Friend WithEvents btnConcep As System.Windows.Forms.Button
    Friend WithEvents chkFirma As System.Windows.Forms.CheckBox
    Private WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtNomProF As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodProF As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtNomProI As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCodProI As System.Windows.Forms.TextBox
    Private WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rdbFecha As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSsemana As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtNomActF As System.Windows.Forms.TextBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodActF As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents txtNomActI As System.Windows.Forms.TextBox
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCodActI As System.Windows.Forms.TextBox
    Private WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
