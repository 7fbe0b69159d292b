Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen001_Empresas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGen001_Empresas))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GrdEmpresas = New System.Windows.Forms.DataGridView()
        Me.CidEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cnombree01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrutaDatos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crutares01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Mensajes = New System.Windows.Forms.Label()
        Me.Mensaje = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Abrir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Salir = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.GrdEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(123, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 17)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'GrdEmpresas
        '
        Me.GrdEmpresas.AllowUserToAddRows = False
        Me.GrdEmpresas.AllowUserToDeleteRows = False
        Me.GrdEmpresas.AllowUserToOrderColumns = True
        Me.GrdEmpresas.AllowUserToResizeColumns = False
        Me.GrdEmpresas.AllowUserToResizeRows = False
        Me.GrdEmpresas.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.GrdEmpresas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrdEmpresas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GrdEmpresas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdEmpresas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CidEmpresa, Me.Cnombree01, Me.CrutaDatos, Me.Crutares01})
        Me.GrdEmpresas.Location = New System.Drawing.Point(21, 112)
        Me.GrdEmpresas.MultiSelect = False
        Me.GrdEmpresas.Name = "GrdEmpresas"
        Me.GrdEmpresas.ReadOnly = True
        Me.GrdEmpresas.RowHeadersVisible = False
        Me.GrdEmpresas.RowHeadersWidth = 50
        Me.GrdEmpresas.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.GrdEmpresas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrdEmpresas.Size = New System.Drawing.Size(659, 149)
        Me.GrdEmpresas.StandardTab = True
        Me.GrdEmpresas.TabIndex = 0
        '
        'CidEmpresa
        '
        Me.CidEmpresa.DataPropertyName = "CidEmpresa"
        Me.CidEmpresa.HeaderText = "Cidempresa"
        Me.CidEmpresa.Name = "CidEmpresa"
        Me.CidEmpresa.ReadOnly = True
        Me.CidEmpresa.Visible = False
        Me.CidEmpresa.Width = 10
        '
        'Cnombree01
        '
        Me.Cnombree01.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cnombree01.DataPropertyName = "Cnombree01"
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.Cnombree01.DefaultCellStyle = DataGridViewCellStyle1
        Me.Cnombree01.HeaderText = "Empresa"
        Me.Cnombree01.Name = "Cnombree01"
        Me.Cnombree01.ReadOnly = True
        '
        'CrutaDatos
        '
        Me.CrutaDatos.DataPropertyName = "CrutaDatos"
        Me.CrutaDatos.HeaderText = "RutaDatos"
        Me.CrutaDatos.Name = "CrutaDatos"
        Me.CrutaDatos.ReadOnly = True
        Me.CrutaDatos.Visible = False
        '
        'Crutares01
        '
        Me.Crutares01.DataPropertyName = "CrutaRes01"
        Me.Crutares01.HeaderText = "RutaResp"
        Me.Crutares01.Name = "Crutares01"
        Me.Crutares01.ReadOnly = True
        Me.Crutares01.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(680, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(15, 242)
        Me.Panel1.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BackgroundImage = My.Resources.Resources.BarraI
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Mensajes)
        Me.Panel2.Controls.Add(Me.Mensaje)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 34)
        Me.Panel2.TabIndex = 140
        '
        'Mensajes
        '
        Me.Mensajes.BackColor = System.Drawing.Color.Transparent
        Me.Mensajes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mensajes.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mensajes.Location = New System.Drawing.Point(60, 4)
        Me.Mensajes.Name = "Mensajes"
        Me.Mensajes.Size = New System.Drawing.Size(475, 28)
        Me.Mensajes.TabIndex = 31
        '
        'Mensaje
        '
        Me.Mensaje.BackColor = System.Drawing.Color.Transparent
        Me.Mensaje.Image = My.Resources.Resources.Info
        Me.Mensaje.Location = New System.Drawing.Point(20, 2)
        Me.Mensaje.Name = "Mensaje"
        Me.Mensaje.Size = New System.Drawing.Size(30, 30)
        Me.Mensaje.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Mensaje.TabIndex = 30
        Me.Mensaje.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.BarraM
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Abrir, Me.ToolStripSeparator3, Me.Salir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 262)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(659, 59)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Abrir
        '
        Me.Abrir.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Abrir.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Abrir.Image = My.Resources.Resources.aceptar
        Me.Abrir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Abrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Abrir.Name = "Abrir"
        Me.Abrir.Size = New System.Drawing.Size(110, 56)
        Me.Abrir.Text = "Abrir"
        Me.Abrir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Abrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 59)
        '
        'Salir
        '
        Me.Salir.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Salir.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Salir.Image = My.Resources.Resources.salir
        Me.Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Salir.ImageTransparentColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Salir.Name = "Salir"
        Me.Salir.Size = New System.Drawing.Size(39, 56)
        Me.Salir.Text = "Salir"
        Me.Salir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "CidEmpresa"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cidempresa"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 10
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Cnombree01"
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "Empresa"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CrutaDatos"
        Me.DataGridViewTextBoxColumn3.HeaderText = "RutaDatos"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "CrutaRes01"
        Me.DataGridViewTextBoxColumn4.HeaderText = "RutaResp"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(106, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(475, 28)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "         LORLEREL i® PRODUCCION  Empresas"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.cross
        Me.Button1.Location = New System.Drawing.Point(659, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(21, 21)
        Me.Button1.TabIndex = 135
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iconocomercial1
        Me.PictureBox1.Location = New System.Drawing.Point(21, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 136
        Me.PictureBox1.TabStop = False
        '
        'FrmGen001_Empresas
        '
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(695, 301)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GrdEmpresas)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "FrmGen001_Empresas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.GrdEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Abrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Salir As System.Windows.Forms.ToolStripButton
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Mensaje As System.Windows.Forms.PictureBox
    Friend WithEvents Mensajes As System.Windows.Forms.Label
    Friend WithEvents GrdEmpresas As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CidEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cnombree01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CrutaDatos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crutares01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
