<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmIng05
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tstConsultar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cmdF3Maquina = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtNomMaquina = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCMaquina = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmdF3Molde = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtNomMolde = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCMolde = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdF3Producto = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtNomProducto = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCProducto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPiezasFabricar = New System.Windows.Forms.TextBox()
        Me.rdoTiempoUser = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdoCiclos = New System.Windows.Forms.RadioButton()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.rdoTiempoFijo = New System.Windows.Forms.RadioButton()
        Me.chkLEnsam = New System.Windows.Forms.CheckBox()
        Me.txtCiclo = New System.Windows.Forms.TextBox()
        Me.txtPxH = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(-2, 29)
        Me.pnlMenu.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1750, 58)
        Me.pnlMenu.TabIndex = 101
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstNuevo, Me.ToolStripSeparator5, Me.tstGuardar, Me.tstConsultar, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(2, 0)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.tstMenu.Size = New System.Drawing.Size(1749, 53)
        Me.tstMenu.TabIndex = 2
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstNuevo
        '
        Me.tstNuevo.Image = My.Resources.Resources.nuevo1
        Me.tstNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstNuevo.Name = "tstNuevo"
        Me.tstNuevo.Size = New System.Drawing.Size(79, 45)
        Me.tstNuevo.Text = "Nuevo"
        Me.tstNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 53)
        '
        'tstGuardar
        '
        Me.tstGuardar.Image = My.Resources.Resources.guardar1
        Me.tstGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstGuardar.Name = "tstGuardar"
        Me.tstGuardar.Size = New System.Drawing.Size(79, 45)
        Me.tstGuardar.Text = "Guardar"
        Me.tstGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstConsultar
        '
        Me.tstConsultar.Image = My.Resources.Resources.busca1
        Me.tstConsultar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstConsultar.Name = "tstConsultar"
        Me.tstConsultar.Size = New System.Drawing.Size(92, 45)
        Me.tstConsultar.Text = "Consultar"
        Me.tstConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 48)
        '
        'tstSalir
        '
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(56, 45)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(9, 211)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 6, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 25)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Centro de Trabajo"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.Control
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.cmdF3Maquina)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.txtNomMaquina)
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Controls.Add(Me.Label7)
        Me.Panel10.Controls.Add(Me.txtCMaquina)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Location = New System.Drawing.Point(200, 206)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1436, 82)
        Me.Panel10.TabIndex = 2
        '
        'cmdF3Maquina
        '
        Me.cmdF3Maquina.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3Maquina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3Maquina.Location = New System.Drawing.Point(1380, 13)
        Me.cmdF3Maquina.Margin = New System.Windows.Forms.Padding(5, 5, 15, 20)
        Me.cmdF3Maquina.Name = "cmdF3Maquina"
        Me.cmdF3Maquina.Size = New System.Drawing.Size(41, 53)
        Me.cmdF3Maquina.TabIndex = 3
        Me.cmdF3Maquina.Text = "F3"
        Me.cmdF3Maquina.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3Maquina.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(1359, 43)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(5, 4, 20, 24)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(22, 0)
        Me.Panel11.TabIndex = 388
        '
        'txtNomMaquina
        '
        Me.txtNomMaquina.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomMaquina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomMaquina.Enabled = False
        Me.txtNomMaquina.Location = New System.Drawing.Point(424, 13)
        Me.txtNomMaquina.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.txtNomMaquina.Name = "txtNomMaquina"
        Me.txtNomMaquina.Size = New System.Drawing.Size(954, 30)
        Me.txtNomMaquina.TabIndex = 1
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(6, 38)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4, 7, 5, 5)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(497, 0)
        Me.Panel12.TabIndex = 384
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(79, 11)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 9, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 25)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "Nombre"
        '
        'txtCMaquina
        '
        Me.txtCMaquina.BackColor = System.Drawing.SystemColors.Control
        Me.txtCMaquina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCMaquina.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCMaquina.Location = New System.Drawing.Point(250, 13)
        Me.txtCMaquina.Margin = New System.Windows.Forms.Padding(5, 5, 18, 5)
        Me.txtCMaquina.Name = "txtCMaquina"
        Me.txtCMaquina.Size = New System.Drawing.Size(161, 30)
        Me.txtCMaquina.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(175, 32)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 17, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 25)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Código"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 165)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Operación"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(9, 100)
        Me.Label4.Margin = New System.Windows.Forms.Padding(9, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Producto"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmdF3Molde)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.txtNomMolde)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.txtCMolde)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Location = New System.Drawing.Point(200, 160)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1067, 43)
        Me.Panel6.TabIndex = 1
        '
        'cmdF3Molde
        '
        Me.cmdF3Molde.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3Molde.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3Molde.Location = New System.Drawing.Point(1007, 6)
        Me.cmdF3Molde.Margin = New System.Windows.Forms.Padding(5, 3, 4, 5)
        Me.cmdF3Molde.Name = "cmdF3Molde"
        Me.cmdF3Molde.Size = New System.Drawing.Size(40, 30)
        Me.cmdF3Molde.TabIndex = 3
        Me.cmdF3Molde.Text = "F3"
        Me.cmdF3Molde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3Molde.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(122, 18)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4, 3, 11, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(829, 0)
        Me.Panel7.TabIndex = 126
        '
        'txtNomMolde
        '
        Me.txtNomMolde.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomMolde.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomMolde.Enabled = False
        Me.txtNomMolde.Location = New System.Drawing.Point(134, 6)
        Me.txtNomMolde.Margin = New System.Windows.Forms.Padding(4, 5, 4, 6)
        Me.txtNomMolde.Name = "txtNomMolde"
        Me.txtNomMolde.Size = New System.Drawing.Size(857, 30)
        Me.txtNomMolde.TabIndex = 4
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(-21, 38)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(5, 10, 5, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(282, 0)
        Me.Panel8.TabIndex = 249
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(311, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(9, 0, 7, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 25)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "Nombre"
        '
        'txtCMolde
        '
        Me.txtCMolde.BackColor = System.Drawing.SystemColors.Control
        Me.txtCMolde.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCMolde.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCMolde.Location = New System.Drawing.Point(20, 6)
        Me.txtCMolde.Margin = New System.Windows.Forms.Padding(5, 9, 5, 12)
        Me.txtCMolde.Name = "txtCMolde"
        Me.txtCMolde.Size = New System.Drawing.Size(95, 30)
        Me.txtCMolde.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(100, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(16, 0, 5, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 25)
        Me.Label3.TabIndex = 115
        Me.Label3.Text = "Código"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmdF3Producto)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.txtNomProducto)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtCProducto)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Location = New System.Drawing.Point(200, 90)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(718, 67)
        Me.Panel2.TabIndex = 0
        '
        'cmdF3Producto
        '
        Me.cmdF3Producto.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.cmdF3Producto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdF3Producto.Location = New System.Drawing.Point(666, 3)
        Me.cmdF3Producto.Margin = New System.Windows.Forms.Padding(4, 11, 4, 5)
        Me.cmdF3Producto.Name = "cmdF3Producto"
        Me.cmdF3Producto.Size = New System.Drawing.Size(44, 36)
        Me.cmdF3Producto.TabIndex = 2
        Me.cmdF3Producto.Text = "F3"
        Me.cmdF3Producto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdF3Producto.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(7, 54)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(9, 7, 5, 9)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(691, 0)
        Me.Panel3.TabIndex = 329
        '
        'txtNomProducto
        '
        Me.txtNomProducto.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomProducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomProducto.Enabled = False
        Me.txtNomProducto.Location = New System.Drawing.Point(36, 8)
        Me.txtNomProducto.Margin = New System.Windows.Forms.Padding(5, 9, 4, 13)
        Me.txtNomProducto.Name = "txtNomProducto"
        Me.txtNomProducto.Size = New System.Drawing.Size(618, 30)
        Me.txtNomProducto.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(112, 25)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(16, 15, 2, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(325, 36)
        Me.Panel4.TabIndex = 327
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(311, 80)
        Me.Label5.Margin = New System.Windows.Forms.Padding(9, 10, 5, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 25)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Nombre"
        '
        'txtCProducto
        '
        Me.txtCProducto.BackColor = System.Drawing.SystemColors.Control
        Me.txtCProducto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCProducto.Location = New System.Drawing.Point(440, 37)
        Me.txtCProducto.Margin = New System.Windows.Forms.Padding(5, 11, 13, 5)
        Me.txtCProducto.Name = "txtCProducto"
        Me.txtCProducto.Size = New System.Drawing.Size(220, 30)
        Me.txtCProducto.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(292, 103)
        Me.Label9.Margin = New System.Windows.Forms.Padding(13, 0, 13, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 25)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Código"
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(200, 466)
        Me.pnlMsg.Margin = New System.Windows.Forms.Padding(4, 9, 4, 11)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(1399, 172)
        Me.pnlMsg.TabIndex = 7
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(8, 18)
        Me.picMensajes.Margin = New System.Windows.Forms.Padding(5, 5, 7, 7)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(66, 49)
        Me.picMensajes.TabIndex = 4
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(86, 54)
        Me.lblMensajes.Margin = New System.Windows.Forms.Padding(16, 0, 4, 0)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(9, 17)
        Me.lblMensajes.TabIndex = 3
        Me.lblMensajes.Text = "a"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.SystemColors.Control
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.txtPiezasFabricar)
        Me.Panel13.Controls.Add(Me.Panel1)
        Me.Panel13.Controls.Add(Me.rdoTiempoUser)
        Me.Panel13.Controls.Add(Me.Label13)
        Me.Panel13.Controls.Add(Me.rdoCiclos)
        Me.Panel13.Controls.Add(Me.Panel16)
        Me.Panel13.Controls.Add(Me.Label12)
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.rdoTiempoFijo)
        Me.Panel13.Controls.Add(Me.chkLEnsam)
        Me.Panel13.Controls.Add(Me.txtCiclo)
        Me.Panel13.Controls.Add(Me.txtPxH)
        Me.Panel13.Controls.Add(Me.Label10)
        Me.Panel13.Location = New System.Drawing.Point(200, 291)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(5, 5, 5, 11)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1403, 172)
        Me.Panel13.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(690, 68)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 8, 5, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 36)
        Me.Panel1.TabIndex = 391
        '
        'txtPiezasFabricar
        '
        Me.txtPiezasFabricar.BackColor = System.Drawing.SystemColors.Control
        Me.txtPiezasFabricar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPiezasFabricar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPiezasFabricar.Enabled = False
        Me.txtPiezasFabricar.Location = New System.Drawing.Point(700, 71)
        Me.txtPiezasFabricar.Margin = New System.Windows.Forms.Padding(5, 6, 8, 5)
        Me.txtPiezasFabricar.Name = "txtPiezasFabricar"
        Me.txtPiezasFabricar.Size = New System.Drawing.Size(285, 30)
        Me.txtPiezasFabricar.TabIndex = 5
        Me.txtPiezasFabricar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoTiempoUser
        '
        Me.rdoTiempoUser.AutoSize = True
        Me.rdoTiempoUser.Location = New System.Drawing.Point(593, 119)
        Me.rdoTiempoUser.Margin = New System.Windows.Forms.Padding(5, 5, 4, 6)
        Me.rdoTiempoUser.Name = "rdoTiempoUser"
        Me.rdoTiempoUser.Size = New System.Drawing.Size(310, 24)
        Me.rdoTiempoUser.TabIndex = 28
        Me.rdoTiempoUser.Text = "Tiempo Definido por Usuario"
        Me.rdoTiempoUser.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(510, 74)
        Me.Label13.Margin = New System.Windows.Forms.Padding(13, 0, 8, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(171, 25)
        Me.Label13.TabIndex = 391
        Me.Label13.Text = "Capacidad por Lote"
        '
        'rdoCiclos
        '
        Me.rdoCiclos.AutoSize = True
        Me.rdoCiclos.Checked = True
        Me.rdoCiclos.Location = New System.Drawing.Point(9, 16)
        Me.rdoCiclos.Margin = New System.Windows.Forms.Padding(4, 15, 4, 19)
        Me.rdoCiclos.Name = "rdoCiclos"
        Me.rdoCiclos.Size = New System.Drawing.Size(389, 24)
        Me.rdoCiclos.TabIndex = 26
        Me.rdoCiclos.TabStop = True
        Me.rdoCiclos.Text = "Ciclos de Producción (Seg.)"
        Me.rdoCiclos.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(406, 25)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4, 13, 5, 10)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(568, 0)
        Me.Panel16.TabIndex = 131
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 88)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 4, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 25)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Duración"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(-156, 113)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4, 14, 5, 6)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(551, 0)
        Me.Panel14.TabIndex = 121
        '
        'rdoTiempoFijo
        '
        Me.rdoTiempoFijo.AutoSize = True
        Me.rdoTiempoFijo.Location = New System.Drawing.Point(123, 56)
        Me.rdoTiempoFijo.Margin = New System.Windows.Forms.Padding(4, 21, 4, 15)
        Me.rdoTiempoFijo.Name = "rdoTiempoFijo"
        Me.rdoTiempoFijo.Size = New System.Drawing.Size(197, 24)
        Me.rdoTiempoFijo.TabIndex = 20
        Me.rdoTiempoFijo.Text = "Tiempo Batch (Horas)"
        Me.rdoTiempoFijo.UseVisualStyleBackColor = True
        '
        'chkLEnsam
        '
        Me.chkLEnsam.AutoSize = True
        Me.chkLEnsam.Location = New System.Drawing.Point(506, 87)
        Me.chkLEnsam.Margin = New System.Windows.Forms.Padding(5, 13, 7, 21)
        Me.chkLEnsam.Name = "chkLEnsam"
        Me.chkLEnsam.Size = New System.Drawing.Size(227, 24)
        Me.chkLEnsam.TabIndex = 388
        Me.chkLEnsam.Text = "Producción en Paralelo"
        Me.chkLEnsam.UseVisualStyleBackColor = True
        '
        'txtCiclo
        '
        Me.txtCiclo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCiclo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCiclo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCiclo.Location = New System.Drawing.Point(140, 82)
        Me.txtCiclo.Margin = New System.Windows.Forms.Padding(4, 21, 5, 10)
        Me.txtCiclo.Name = "txtCiclo"
        Me.txtCiclo.Size = New System.Drawing.Size(250, 30)
        Me.txtCiclo.TabIndex = 19
        Me.txtCiclo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPxH
        '
        Me.txtPxH.BackColor = System.Drawing.SystemColors.Control
        Me.txtPxH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPxH.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPxH.Enabled = False
        Me.txtPxH.Location = New System.Drawing.Point(582, 27)
        Me.txtPxH.Margin = New System.Windows.Forms.Padding(17, 8, 4, 5)
        Me.txtPxH.Name = "txtPxH"
        Me.txtPxH.Size = New System.Drawing.Size(380, 30)
        Me.txtPxH.TabIndex = 389
        Me.txtPxH.TabStop = False
        Me.txtPxH.Text = "0"
        Me.txtPxH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(972, 31)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(204, 25)
        Me.Label10.TabIndex = 127
        Me.Label10.Text = "Unidades por Hora"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(9, 296)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 7, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(190, 25)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "Forma de Trabajo por:"
        '
        'FrmIng05
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1760, 909)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Margin = New System.Windows.Forms.Padding(4, 9, 4, 9)
        Me.Name = "FrmIng05"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operación /Centros de Trabajo"
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlMenu As Panel
    Friend WithEvents tstMenu As ToolStrip
    Friend WithEvents tstNuevo As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tstGuardar As ToolStripButton
    Friend WithEvents tstConsultar As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tstSalir As ToolStripButton
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents picMensajes As PictureBox
    Friend WithEvents lblMensajes As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents cmdF3Maquina As Button
    Friend WithEvents Panel11 As Panel
    Friend WithEvents txtNomMaquina As TextBox
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents txtCMaquina As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents cmdF3Molde As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents txtNomMolde As TextBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtCMolde As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdF3Producto As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtNomProducto As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCProducto As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents txtPxH As TextBox
    Friend WithEvents Panel16 As Panel
    Friend WithEvents txtCiclo As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents chkLEnsam As CheckBox
    Friend WithEvents rdoTiempoFijo As RadioButton
    Friend WithEvents rdoCiclos As RadioButton
    Friend WithEvents rdoTiempoUser As RadioButton
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtPiezasFabricar As TextBox
    Friend WithEvents Label13 As Label
End Class
