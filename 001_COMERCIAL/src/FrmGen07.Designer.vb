<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen07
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
    Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGen07))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.txtClave2 = New System.Windows.Forms.TextBox()
    Me.btnConcep = New System.Windows.Forms.Button()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.txtClave = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.txtNombre = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.txtMaterno = New System.Windows.Forms.TextBox()
    Me.Panel9 = New System.Windows.Forms.Panel()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtPaterno = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Panel7 = New System.Windows.Forms.Panel()
    Me.txtCorreo = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.chkDesac = New System.Windows.Forms.CheckBox()
    Me.dgvUsuarios = New System.Windows.Forms.DataGridView()
    Me.Paterno = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Materno = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.totalOpc = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.clave = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.acceso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.ident = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.correo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Clavec = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.SMTP = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Puerto = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.SSL = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.cClave2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel8 = New System.Windows.Forms.Panel()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.picMsg = New System.Windows.Forms.PictureBox()
    Me.LblInfo = New System.Windows.Forms.Label()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
    Me.TstEmbarque = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.tstSalir = New System.Windows.Forms.ToolStripButton()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Panel11 = New System.Windows.Forms.Panel()
    Me.chkSSL = New System.Windows.Forms.CheckBox()
    Me.txtPuerto = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Panel10 = New System.Windows.Forms.Panel()
    Me.txtSMTP = New System.Windows.Forms.TextBox()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.txtpassword = New System.Windows.Forms.TextBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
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
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    CType(Me.dgvUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel8.SuspendLayout()
    Me.Panel2.SuspendLayout()
    CType(Me.picMsg, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.txtClave2)
    Me.GroupBox1.Controls.Add(Me.btnConcep)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.txtClave)
    Me.GroupBox1.Controls.Add(Me.Panel5)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.txtNombre)
    Me.GroupBox1.Controls.Add(Me.Panel4)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.txtMaterno)
    Me.GroupBox1.Controls.Add(Me.Panel3)
    Me.GroupBox1.Controls.Add(Me.txtPaterno)
    Me.GroupBox1.Controls.Add(Me.Panel9)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Location = New System.Drawing.Point(301, 69)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(553, 186)
    Me.GroupBox1.TabIndex = 3
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = " "
    '
    'txtClave2
    '
    Me.txtClave2.BackColor = System.Drawing.SystemColors.Control
    Me.txtClave2.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtClave2.Location = New System.Drawing.Point(340, 71)
    Me.txtClave2.MaxLength = 20
    Me.txtClave2.Name = "txtClave2"
    Me.txtClave2.Size = New System.Drawing.Size(186, 13)
    Me.txtClave2.TabIndex = 0
    Me.txtClave2.Visible = False
    '
    'btnConcep
    '
    Me.btnConcep.BackColor = System.Drawing.SystemColors.ControlLight
    Me.btnConcep.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.btnConcep.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnConcep.Image = My.Resources.Resources.ojo1
    Me.btnConcep.Location = New System.Drawing.Point(340, 40)
    Me.btnConcep.Name = "btnConcep"
    Me.btnConcep.Size = New System.Drawing.Size(27, 28)
    Me.btnConcep.TabIndex = 109
    Me.btnConcep.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnConcep.UseVisualStyleBackColor = False
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.ForeColor = System.Drawing.Color.Red
    Me.Label6.Location = New System.Drawing.Point(392, 168)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(121, 13)
    Me.Label6.TabIndex = 0
    Me.Label6.Text = "* Campos obligatorios"
    '
    'Panel5
    '
    Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel5.Location = New System.Drawing.Point(80, 129)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(450, 27)
    Me.Panel5.TabIndex = 42
    '
    'txtClave
    '
    Me.txtClave.BackColor = System.Drawing.SystemColors.Control
    Me.txtClave.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtClave.Location = New System.Drawing.Point(83, 138)
    Me.txtClave.MaxLength = 11
    Me.txtClave.Name = "txtClave"
    Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
    Me.txtClave.Size = New System.Drawing.Size(445, 13)
    Me.txtClave.TabIndex = 9
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(27, 135)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(45, 16)
    Me.Label4.TabIndex = 40
    Me.Label4.Text = " Clave"
    '
    'Panel4
    '
    Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel4.Location = New System.Drawing.Point(80, 100)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(450, 27)
    Me.Panel4.TabIndex = 38
    '
    'txtNombre
    '
    Me.txtNombre.BackColor = System.Drawing.SystemColors.Control
    Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtNombre.Location = New System.Drawing.Point(83, 107)
    Me.txtNombre.MaxLength = 18
    Me.txtNombre.Name = "txtNombre"
    Me.txtNombre.Size = New System.Drawing.Size(445, 13)
    Me.txtNombre.TabIndex = 8
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(390, 95)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(111, 16)
    Me.Label3.TabIndex = 0
    Me.Label3.Text = "* Nombre (s)"
    '
    'Panel3
    '
    Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel3.Location = New System.Drawing.Point(80, 71)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(450, 27)
    Me.Panel3.TabIndex = 1
    '
    'txtMaterno
    '
    Me.txtMaterno.BackColor = System.Drawing.SystemColors.Control
    Me.txtMaterno.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtMaterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtMaterno.Location = New System.Drawing.Point(83, 78)
    Me.txtMaterno.MaxLength = 28
    Me.txtMaterno.Name = "txtMaterno"
    Me.txtMaterno.Size = New System.Drawing.Size(445, 13)
    Me.txtMaterno.TabIndex = 7
    '
    'Panel9
    '
    Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel9.Location = New System.Drawing.Point(80, 42)
    Me.Panel9.Name = "Panel9"
    Me.Panel9.Size = New System.Drawing.Size(450, 27)
    Me.Panel9.TabIndex = 2
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(390, 66)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(105, 16)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "A. Materno"
    '
    'txtPaterno
    '
    Me.txtPaterno.BackColor = System.Drawing.SystemColors.Control
    Me.txtPaterno.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtPaterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtPaterno.Location = New System.Drawing.Point(83, 49)
    Me.txtPaterno.MaxLength = 25
    Me.txtPaterno.Name = "txtPaterno"
    Me.txtPaterno.Size = New System.Drawing.Size(445, 13)
    Me.txtPaterno.TabIndex = 6
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(390, 38)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(96, 16)
    Me.Label1.TabIndex = 12
    Me.Label1.Text = " A. Paterno"
    '
    'Panel7
    '
    Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel7.Location = New System.Drawing.Point(83, 39)
    Me.Panel7.Name = "Panel7"
    Me.Panel7.Size = New System.Drawing.Size(450, 26)
    Me.Panel7.TabIndex = 52
    '
    'txtCorreo
    '
    Me.txtCorreo.BackColor = System.Drawing.SystemColors.Control
    Me.txtCorreo.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtCorreo.Location = New System.Drawing.Point(88, 45)
    Me.txtCorreo.MaxLength = 32767
    Me.txtCorreo.Name = "txtCorreo"
    Me.txtCorreo.Size = New System.Drawing.Size(433, 13)
    Me.txtCorreo.TabIndex = 1
    Me.txtCorreo.Text = "@"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(30, 23)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(78, 30)
    Me.Label8.TabIndex = 44
    Me.Label8.Text = "Correo " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "electrónico"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.Label7)
    Me.GroupBox3.Controls.Add(Me.chkDesac)
    Me.GroupBox3.Controls.Add(Me.dgvUsuarios)
    Me.GroupBox3.Controls.Add(Me.Panel8)
    Me.GroupBox3.Location = New System.Drawing.Point(861, 91)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(320, 492)
    Me.GroupBox3.TabIndex = 5
    Me.GroupBox3.TabStop = False
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(51, 432)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(110, 16)
    Me.Label7.TabIndex = 50
    Me.Label7.Text = "Activar/Desactivar"
    '
    'chkDesac
    '
    Me.chkDesac.AutoSize = True
    Me.chkDesac.Checked = True
    Me.chkDesac.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDesac.Location = New System.Drawing.Point(30, 429)
    Me.chkDesac.Name = "chkDesac"
    Me.chkDesac.Size = New System.Drawing.Size(15, 14)
    Me.chkDesac.TabIndex = 49
    Me.chkDesac.UseVisualStyleBackColor = True
    '
    'dgvUsuarios
    '
    Me.dgvUsuarios.AllowUserToAddRows = False
    Me.dgvUsuarios.AllowUserToDeleteRows = False
    Me.dgvUsuarios.AllowUserToResizeColumns = False
    Me.dgvUsuarios.AllowUserToResizeRows = False
    Me.dgvUsuarios.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
    Me.dgvUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.None
    DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvUsuarios.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
    Me.dgvUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvUsuarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Paterno, Me.Materno, Me.Nombre, Me.totalOpc, Me.clave, Me.acceso, Me.ident, Me.correo, Me.Clavec, Me.SMTP, Me.Puerto, Me.SSL, Me.cClave2})
    DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.dgvUsuarios.DefaultCellStyle = DataGridViewCellStyle14
    Me.dgvUsuarios.Location = New System.Drawing.Point(29, 29)
    Me.dgvUsuarios.Name = "dgvUsuarios"
    Me.dgvUsuarios.ReadOnly = True
    DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvUsuarios.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
    Me.dgvUsuarios.RowHeadersVisible = False
    Me.dgvUsuarios.RowHeadersWidth = 10
    Me.dgvUsuarios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvUsuarios.Size = New System.Drawing.Size(269, 398)
    Me.dgvUsuarios.TabIndex = 6
    '
    'Paterno
    '
    Me.Paterno.DataPropertyName = "Paterno"
    Me.Paterno.HeaderText = "A. Paterno"
    Me.Paterno.Name = "Paterno"
    Me.Paterno.ReadOnly = True
    Me.Paterno.Width = 90
    '
    'Materno
    '
    Me.Materno.DataPropertyName = "Materno"
    Me.Materno.HeaderText = "A. Materno"
    Me.Materno.Name = "Materno"
    Me.Materno.ReadOnly = True
    Me.Materno.Width = 80
    '
    'Nombre
    '
    Me.Nombre.DataPropertyName = "Nombre"
    Me.Nombre.HeaderText = "Nombre (s)"
    Me.Nombre.Name = "Nombre"
    Me.Nombre.ReadOnly = True
    Me.Nombre.Width = 95
    '
    'totalOpc
    '
    Me.totalOpc.DataPropertyName = "Totalopc"
    Me.totalOpc.HeaderText = "Total"
    Me.totalOpc.Name = "totalOpc"
    Me.totalOpc.ReadOnly = True
    Me.totalOpc.Visible = False
    Me.totalOpc.Width = 50
    '
    'clave
    '
    Me.clave.DataPropertyName = "ClaveEncrip"
    Me.clave.HeaderText = "Clave"
    Me.clave.Name = "clave"
    Me.clave.ReadOnly = True
    Me.clave.Width = 45
    '
    'acceso
    '
    Me.acceso.DataPropertyName = "Acceso"
    Me.acceso.HeaderText = "Acceso"
    Me.acceso.Name = "acceso"
    Me.acceso.ReadOnly = True
    Me.acceso.Width = 44
    '
    'ident
    '
    Me.ident.DataPropertyName = "iduser"
    Me.ident.HeaderText = "ident"
    Me.ident.Name = "ident"
    Me.ident.ReadOnly = True
    Me.ident.Visible = False
    '
    'correo
    '
    Me.correo.DataPropertyName = "email"
    Me.correo.HeaderText = "Correo Electrónico"
    Me.correo.Name = "correo"
    Me.correo.ReadOnly = True
    Me.correo.Width = 130
    '
    'Clavec
    '
    Me.Clavec.DataPropertyName = "clavec"
    Me.Clavec.HeaderText = "Clavec"
    Me.Clavec.Name = "Clavec"
    Me.Clavec.ReadOnly = True
    Me.Clavec.Visible = False
    '
    'SMTP
    '
    Me.SMTP.DataPropertyName = "servsmtp"
    Me.SMTP.HeaderText = "SMTP"
    Me.SMTP.Name = "SMTP"
    Me.SMTP.ReadOnly = True
    '
    'Puerto
    '
    Me.Puerto.DataPropertyName = "puerto"
    Me.Puerto.HeaderText = "Puerto"
    Me.Puerto.Name = "Puerto"
    Me.Puerto.ReadOnly = True
    '
    'SSL
    '
    Me.SSL.DataPropertyName = "seguridad"
    Me.SSL.HeaderText = "SSL"
    Me.SSL.Name = "SSL"
    Me.SSL.ReadOnly = True
    Me.SSL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.SSL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    '
    'cClave2
    '
    Me.cClave2.DataPropertyName = "Clave"
    Me.cClave2.HeaderText = "Clave"
    Me.cClave2.Name = "cClave2"
    Me.cClave2.ReadOnly = True
    Me.cClave2.Visible = False
    '
    'Panel8
    '
    Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
    Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Panel8.Controls.Add(Me.Label9)
    Me.Panel8.Location = New System.Drawing.Point(21, 8)
    Me.Panel8.Name = "Panel8"
    Me.Panel8.Size = New System.Drawing.Size(287, 17)
    Me.Panel8.TabIndex = 67
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
    Me.Label9.Location = New System.Drawing.Point(124, -5)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(57, 16)
    Me.Label9.TabIndex = 3
    Me.Label9.Text = "Usuarios"
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.BackgroundImage = My.Resources.Resources.BarraI
    Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.Panel2.Controls.Add(Me.picMsg)
    Me.Panel2.Controls.Add(Me.LblInfo)
    Me.Panel2.Location = New System.Drawing.Point(270, 589)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(585, 48)
    Me.Panel2.TabIndex = 4
    '
    'picMsg
    '
    Me.picMsg.BackColor = System.Drawing.Color.Transparent
    Me.picMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.picMsg.Image = My.Resources.Resources.loading
    Me.picMsg.Location = New System.Drawing.Point(3, 3)
    Me.picMsg.Name = "picMsg"
    Me.picMsg.Size = New System.Drawing.Size(41, 37)
    Me.picMsg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.picMsg.TabIndex = 2
    Me.picMsg.TabStop = False
    '
    'LblInfo
    '
    Me.LblInfo.AutoSize = True
    Me.LblInfo.BackColor = System.Drawing.Color.Transparent
    Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
    Me.LblInfo.Location = New System.Drawing.Point(49, 14)
    Me.LblInfo.Name = "LblInfo"
    Me.LblInfo.Size = New System.Drawing.Size(44, 19)
    Me.LblInfo.TabIndex = 0
    Me.LblInfo.Text = "asde"
    '
    'Panel1
    '
    Me.Panel1.AutoSize = True
    Me.Panel1.BackgroundImage = My.Resources.Resources.BarraM
    Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.ToolStrip1)
    Me.Panel1.Location = New System.Drawing.Point(261, 9)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(594, 55)
    Me.Panel1.TabIndex = 2
    '
    'ToolStrip1
    '
    Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
    Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(27, 29)
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.TstEmbarque, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.tstSalir})
    Me.ToolStrip1.Location = New System.Drawing.Point(5, 6)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
    Me.ToolStrip1.Size = New System.Drawing.Size(583, 42)
    Me.ToolStrip1.TabIndex = 3
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'ToolStripButton2
    '
    Me.ToolStripButton2.Image = My.Resources.Resources.nuevo1
    Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton2.Name = "ToolStripButton2"
    Me.ToolStripButton2.Size = New System.Drawing.Size(80, 39)
    Me.ToolStripButton2.Text = "Nuevo"
    Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.ToolStripButton2.ToolTipText = "Nuevo"
    '
    'TstEmbarque
    '
    Me.TstEmbarque.Image = My.Resources.Resources.guardar1
    Me.TstEmbarque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.TstEmbarque.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.TstEmbarque.Name = "TstEmbarque"
    Me.TstEmbarque.Size = New System.Drawing.Size(93, 39)
    Me.TstEmbarque.Text = "Guardar"
    Me.TstEmbarque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.TstEmbarque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.TstEmbarque.ToolTipText = "Guardar"
    '
    'ToolStripButton1
    '
    Me.ToolStripButton1.Image = My.Resources.Resources.eliminar2
    Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton1.Name = "ToolStripButton1"
    Me.ToolStripButton1.Size = New System.Drawing.Size(82, 39)
    Me.ToolStripButton1.Text = "Eliminar"
    Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(14, 42)
    '
    'tstSalir
    '
    Me.tstSalir.Image = My.Resources.Resources.salir
    Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tstSalir.Name = "tstSalir"
    Me.tstSalir.Size = New System.Drawing.Size(63, 39)
    Me.tstSalir.Text = "  Salir "
    Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.chkSSL)
    Me.GroupBox2.Controls.Add(Me.Panel11)
    Me.GroupBox2.Controls.Add(Me.txtPuerto)
    Me.GroupBox2.Controls.Add(Me.Label10)
    Me.GroupBox2.Controls.Add(Me.Label12)
    Me.GroupBox2.Controls.Add(Me.txtSMTP)
    Me.GroupBox2.Controls.Add(Me.Panel10)
    Me.GroupBox2.Controls.Add(Me.txtpassword)
    Me.GroupBox2.Controls.Add(Me.Panel6)
    Me.GroupBox2.Controls.Add(Me.Label11)
    Me.GroupBox2.Controls.Add(Me.Label5)
    Me.GroupBox2.Controls.Add(Me.txtCorreo)
    Me.GroupBox2.Controls.Add(Me.Panel7)
    Me.GroupBox2.Controls.Add(Me.Label8)
    Me.GroupBox2.Location = New System.Drawing.Point(301, 269)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(553, 311)
    Me.GroupBox2.TabIndex = 10
    Me.GroupBox2.TabStop = False
    '
    'Panel11
    '
    Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel11.Location = New System.Drawing.Point(280, 86)
    Me.Panel11.Name = "Panel11"
    Me.Panel11.Size = New System.Drawing.Size(126, 24)
    Me.Panel11.TabIndex = 54
    '
    'chkSSL
    '
    Me.chkSSL.AutoSize = True
    Me.chkSSL.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.chkSSL.Location = New System.Drawing.Point(282, 90)
    Me.chkSSL.Name = "chkSSL"
    Me.chkSSL.Size = New System.Drawing.Size(100, 17)
    Me.chkSSL.TabIndex = 20
    Me.chkSSL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkSSL.UseVisualStyleBackColor = True
    '
    'txtPuerto
    '
    Me.txtPuerto.BackColor = System.Drawing.SystemColors.Control
    Me.txtPuerto.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtPuerto.Location = New System.Drawing.Point(166, 90)
    Me.txtPuerto.MaxLength = 10
    Me.txtPuerto.Name = "txtPuerto"
    Me.txtPuerto.Size = New System.Drawing.Size(113, 13)
    Me.txtPuerto.TabIndex = 19
    Me.txtPuerto.Text = "25"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(314, 70)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(36, 16)
    Me.Label10.TabIndex = 53
    Me.Label10.Text = "SSL"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(189, 74)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(46, 16)
    Me.Label12.TabIndex = 55
    Me.Label12.Text = "Puerto"
    '
    'Panel10
    '
    Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel10.Location = New System.Drawing.Point(158, 128)
    Me.Panel10.Name = "Panel10"
    Me.Panel10.Size = New System.Drawing.Size(246, 27)
    Me.Panel10.TabIndex = 56
    '
    'txtSMTP
    '
    Me.txtSMTP.BackColor = System.Drawing.SystemColors.Control
    Me.txtSMTP.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtSMTP.Location = New System.Drawing.Point(162, 136)
    Me.txtSMTP.MaxLength = 50
    Me.txtSMTP.Name = "txtSMTP"
    Me.txtSMTP.Size = New System.Drawing.Size(242, 13)
    Me.txtSMTP.TabIndex = 18
    '
    'Panel6
    '
    Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel6.Location = New System.Drawing.Point(159, 184)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(245, 27)
    Me.Panel6.TabIndex = 50
    '
    'txtpassword
    '
    Me.txtpassword.BackColor = System.Drawing.SystemColors.Control
    Me.txtpassword.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtpassword.Location = New System.Drawing.Point(163, 192)
    Me.txtpassword.MaxLength = 15
    Me.txtpassword.Name = "txtpassword"
    Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtpassword.Size = New System.Drawing.Size(239, 13)
    Me.txtpassword.TabIndex = 51
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(27, 126)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(118, 46)
    Me.Label11.TabIndex = 48
    Me.Label11.Text = "Servidor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SMTP"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(41, 191)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(104, 16)
    Me.Label5.TabIndex = 52
    Me.Label5.Text = "Contraseña"
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.DataPropertyName = "Paterno"
    Me.DataGridViewTextBoxColumn1.HeaderText = "A. Paterno"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.ReadOnly = True
    Me.DataGridViewTextBoxColumn1.Width = 90
    '
    'DataGridViewTextBoxColumn2
    '
    Me.DataGridViewTextBoxColumn2.DataPropertyName = "Materno"
    Me.DataGridViewTextBoxColumn2.HeaderText = "A. Materno"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    Me.DataGridViewTextBoxColumn2.ReadOnly = True
    Me.DataGridViewTextBoxColumn2.Width = 80
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.DataPropertyName = "Nombre"
    Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre (s)"
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    Me.DataGridViewTextBoxColumn3.ReadOnly = True
    Me.DataGridViewTextBoxColumn3.Width = 95
    '
    'DataGridViewTextBoxColumn4
    '
    Me.DataGridViewTextBoxColumn4.DataPropertyName = "Totalopc"
    Me.DataGridViewTextBoxColumn4.HeaderText = "Total"
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    Me.DataGridViewTextBoxColumn4.ReadOnly = True
    Me.DataGridViewTextBoxColumn4.Visible = False
    Me.DataGridViewTextBoxColumn4.Width = 50
    '
    'DataGridViewTextBoxColumn5
    '
    Me.DataGridViewTextBoxColumn5.DataPropertyName = "Clave"
    Me.DataGridViewTextBoxColumn5.HeaderText = "Clave"
    Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
    Me.DataGridViewTextBoxColumn5.ReadOnly = True
    Me.DataGridViewTextBoxColumn5.Width = 45
    '
    'DataGridViewTextBoxColumn6
    '
    Me.DataGridViewTextBoxColumn6.DataPropertyName = "iduser"
    Me.DataGridViewTextBoxColumn6.HeaderText = "ident"
    Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
    Me.DataGridViewTextBoxColumn6.ReadOnly = True
    Me.DataGridViewTextBoxColumn6.Visible = False
    '
    'DataGridViewTextBoxColumn7
    '
    Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    Me.DataGridViewTextBoxColumn7.DataPropertyName = "email"
    Me.DataGridViewTextBoxColumn7.HeaderText = "Correo Electrónico"
    Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
    Me.DataGridViewTextBoxColumn7.ReadOnly = True
    Me.DataGridViewTextBoxColumn7.Visible = False
    '
    'DataGridViewTextBoxColumn8
    '
    Me.DataGridViewTextBoxColumn8.DataPropertyName = "email"
    Me.DataGridViewTextBoxColumn8.HeaderText = "SMTP"
    Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
    Me.DataGridViewTextBoxColumn8.ReadOnly = True
    Me.DataGridViewTextBoxColumn8.Visible = False
    Me.DataGridViewTextBoxColumn8.Width = 130
    '
    'DataGridViewTextBoxColumn9
    '
    Me.DataGridViewTextBoxColumn9.DataPropertyName = "servsmtp"
    Me.DataGridViewTextBoxColumn9.HeaderText = "Puerto"
    Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
    Me.DataGridViewTextBoxColumn9.ReadOnly = True
    '
    'DataGridViewTextBoxColumn10
    '
    Me.DataGridViewTextBoxColumn10.DataPropertyName = "puerto"
    Me.DataGridViewTextBoxColumn10.HeaderText = "SSL"
    Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
    Me.DataGridViewTextBoxColumn10.ReadOnly = True
    '
    'DataGridViewTextBoxColumn11
    '
    Me.DataGridViewTextBoxColumn11.DataPropertyName = "Clave"
    Me.DataGridViewTextBoxColumn11.HeaderText = "Clave"
    Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
    '
    'FrmGen07
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1175, 633)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.GroupBox3)
    Me.Name = "FrmGen07"
    Me.Text = "FrmUsuarios"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    CType(Me.dgvUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel8.ResumeLayout(False)
    Me.Panel8.PerformLayout()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    CType(Me.picMsg, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents picMsg As System.Windows.Forms.PictureBox
  Friend WithEvents LblInfo As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents TstEmbarque As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Panel9 As System.Windows.Forms.Panel
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents txtMaterno As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtPaterno As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Panel5 As System.Windows.Forms.Panel
  Friend WithEvents txtClave As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents txtNombre As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents dgvUsuarios As System.Windows.Forms.DataGridView
  Friend WithEvents Panel8 As System.Windows.Forms.Panel
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents chkDesac As System.Windows.Forms.CheckBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
  Friend WithEvents Panel7 As System.Windows.Forms.Panel
  Friend WithEvents txtCorreo As System.Windows.Forms.TextBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
  Friend WithEvents Panel10 As System.Windows.Forms.Panel
  Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
  Friend WithEvents Panel6 As System.Windows.Forms.Panel
  Friend WithEvents txtpassword As System.Windows.Forms.TextBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Panel11 As System.Windows.Forms.Panel
  Friend WithEvents txtPuerto As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents btnConcep As System.Windows.Forms.Button
  Friend WithEvents txtClave2 As System.Windows.Forms.TextBox
  Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Paterno As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Materno As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents totalOpc As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents clave As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents acceso As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents ident As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents correo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Clavec As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents SMTP As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Puerto As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents SSL As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents cClave2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
