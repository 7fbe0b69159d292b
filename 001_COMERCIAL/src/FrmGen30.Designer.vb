<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen30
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTituloVersion = New System.Windows.Forms.Label()
        Me.pic01 = New System.Windows.Forms.PictureBox()
        Me.pic02 = New System.Windows.Forms.PictureBox()
        Me.pic03 = New System.Windows.Forms.PictureBox()
        Me.pic04 = New System.Windows.Forms.PictureBox()
        Me.pic05 = New System.Windows.Forms.PictureBox()
        Me.pic06 = New System.Windows.Forms.PictureBox()
        Me.pic07 = New System.Windows.Forms.PictureBox()
        Me.pic08 = New System.Windows.Forms.PictureBox()
        Me.pic09 = New System.Windows.Forms.PictureBox()
        Me.pic10 = New System.Windows.Forms.PictureBox()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl08 = New System.Windows.Forms.Label()
        Me.lbl09 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkVisializa = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblExtra = New System.Windows.Forms.Label()
        Me.txtNovedades = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = My.Resources.Resources.bannerVersion
        Me.PictureBox1.Location = New System.Drawing.Point(-11, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(789, 107)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'lblTituloVersion
        '
        Me.lblTituloVersion.BackColor = System.Drawing.Color.CadetBlue
        Me.lblTituloVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloVersion.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblTituloVersion.Image = My.Resources.Resources.barraVersion1
        Me.lblTituloVersion.Location = New System.Drawing.Point(-300, 113)
        Me.lblTituloVersion.Name = "lblTituloVersion"
        Me.lblTituloVersion.Size = New System.Drawing.Size(2096, 33)
        Me.lblTituloVersion.TabIndex = 6
        Me.lblTituloVersion.Text = "Características de la versión"
        Me.lblTituloVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic01
        '
        Me.pic01.BackColor = System.Drawing.Color.Transparent
        Me.pic01.Image = My.Resources.Resources.aceptar
        Me.pic01.Location = New System.Drawing.Point(-188, 149)
        Me.pic01.Name = "pic01"
        Me.pic01.Size = New System.Drawing.Size(17, 17)
        Me.pic01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic01.TabIndex = 6
        Me.pic01.TabStop = False
        Me.pic01.Visible = False
        '
        'pic02
        '
        Me.pic02.BackColor = System.Drawing.Color.Transparent
        Me.pic02.Image = My.Resources.Resources.aceptar
        Me.pic02.Location = New System.Drawing.Point(647, 149)
        Me.pic02.Name = "pic02"
        Me.pic02.Size = New System.Drawing.Size(17, 17)
        Me.pic02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic02.TabIndex = 6
        Me.pic02.TabStop = False
        Me.pic02.Visible = False
        '
        'pic03
        '
        Me.pic03.BackColor = System.Drawing.Color.Transparent
        Me.pic03.Image = My.Resources.Resources.aceptar
        Me.pic03.Location = New System.Drawing.Point(-232, 194)
        Me.pic03.Name = "pic03"
        Me.pic03.Size = New System.Drawing.Size(17, 17)
        Me.pic03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic03.TabIndex = 6
        Me.pic03.TabStop = False
        Me.pic03.Visible = False
        '
        'pic04
        '
        Me.pic04.BackColor = System.Drawing.Color.Transparent
        Me.pic04.Image = My.Resources.Resources.aceptar
        Me.pic04.Location = New System.Drawing.Point(-1366, 228)
        Me.pic04.Name = "pic04"
        Me.pic04.Size = New System.Drawing.Size(17, 17)
        Me.pic04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic04.TabIndex = 6
        Me.pic04.TabStop = False
        Me.pic04.Visible = False
        '
        'pic05
        '
        Me.pic05.BackColor = System.Drawing.Color.Transparent
        Me.pic05.Image = My.Resources.Resources.aceptar
        Me.pic05.Location = New System.Drawing.Point(-1366, 267)
        Me.pic05.Name = "pic05"
        Me.pic05.Size = New System.Drawing.Size(17, 17)
        Me.pic05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic05.TabIndex = 6
        Me.pic05.TabStop = False
        Me.pic05.Visible = False
        '
        'pic06
        '
        Me.pic06.BackColor = System.Drawing.Color.Transparent
        Me.pic06.Image = My.Resources.Resources.aceptar
        Me.pic06.Location = New System.Drawing.Point(-2251, 301)
        Me.pic06.Name = "pic06"
        Me.pic06.Size = New System.Drawing.Size(17, 17)
        Me.pic06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic06.TabIndex = 6
        Me.pic06.TabStop = False
        Me.pic06.Visible = False
        '
        'pic07
        '
        Me.pic07.BackColor = System.Drawing.Color.Transparent
        Me.pic07.Image = My.Resources.Resources.aceptar
        Me.pic07.Location = New System.Drawing.Point(-266, 342)
        Me.pic07.Name = "pic07"
        Me.pic07.Size = New System.Drawing.Size(17, 17)
        Me.pic07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic07.TabIndex = 6
        Me.pic07.TabStop = False
        Me.pic07.Visible = False
        '
        'pic08
        '
        Me.pic08.BackColor = System.Drawing.Color.Transparent
        Me.pic08.Image = My.Resources.Resources.aceptar
        Me.pic08.Location = New System.Drawing.Point(-1741, 381)
        Me.pic08.Name = "pic08"
        Me.pic08.Size = New System.Drawing.Size(17, 17)
        Me.pic08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic08.TabIndex = 6
        Me.pic08.TabStop = False
        Me.pic08.Visible = False
        '
        'pic09
        '
        Me.pic09.BackColor = System.Drawing.Color.Transparent
        Me.pic09.Image = My.Resources.Resources.aceptar
        Me.pic09.Location = New System.Drawing.Point(-567, 422)
        Me.pic09.Name = "pic09"
        Me.pic09.Size = New System.Drawing.Size(17, 17)
        Me.pic09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic09.TabIndex = 6
        Me.pic09.TabStop = False
        Me.pic09.Visible = False
        '
        'pic10
        '
        Me.pic10.BackColor = System.Drawing.Color.Transparent
        Me.pic10.Image = My.Resources.Resources.aceptar
        Me.pic10.Location = New System.Drawing.Point(-1657, 461)
        Me.pic10.Name = "pic10"
        Me.pic10.Size = New System.Drawing.Size(17, 17)
        Me.pic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic10.TabIndex = 6
        Me.pic10.TabStop = False
        Me.pic10.Visible = False
        '
        'lbl01
        '
        Me.lbl01.AutoEllipsis = True
        Me.lbl01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl01.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl01.Image = My.Resources.Resources.barraVersion2
        Me.lbl01.Location = New System.Drawing.Point(-300, 146)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(2096, 17)
        Me.lbl01.TabIndex = 6
        Me.lbl01.Text = "Mejora 01"
        Me.lbl01.Visible = False
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl03.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl03.Image = My.Resources.Resources.barraVersion2
        Me.lbl03.Location = New System.Drawing.Point(-299, 183)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(2094, 23)
        Me.lbl03.TabIndex = 6
        Me.lbl03.Text = "Mejora 01"
        Me.lbl03.Visible = False
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl02.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl02.Image = My.Resources.Resources.barraVersion2
        Me.lbl02.Location = New System.Drawing.Point(-301, 219)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(2097, 17)
        Me.lbl02.TabIndex = 6
        Me.lbl02.Text = "Mejora 01"
        Me.lbl02.Visible = False
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl05.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl05.Image = My.Resources.Resources.barraVersion2
        Me.lbl05.Location = New System.Drawing.Point(-300, 256)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(2096, 31)
        Me.lbl05.TabIndex = 6
        Me.lbl05.Text = "Mejora 01"
        Me.lbl05.Visible = False
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl04.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl04.Image = My.Resources.Resources.barraVersion2
        Me.lbl04.Location = New System.Drawing.Point(-331, 315)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(2128, 23)
        Me.lbl04.TabIndex = 6
        Me.lbl04.Text = "Mejora 01"
        Me.lbl04.Visible = False
        '
        'lbl06
        '
        Me.lbl06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl06.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl06.Image = My.Resources.Resources.barraVersion2
        Me.lbl06.Location = New System.Drawing.Point(-300, 351)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(2096, 10)
        Me.lbl06.TabIndex = 6
        Me.lbl06.Text = "Mejora 01"
        Me.lbl06.Visible = False
        '
        'lbl07
        '
        Me.lbl07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl07.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl07.Image = My.Resources.Resources.barraVersion2
        Me.lbl07.Location = New System.Drawing.Point(-299, 387)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(2095, 31)
        Me.lbl07.TabIndex = 6
        Me.lbl07.Text = "Mejora 01"
        Me.lbl07.Visible = False
        '
        'lbl08
        '
        Me.lbl08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl08.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl08.Image = My.Resources.Resources.barraVersion2
        Me.lbl08.Location = New System.Drawing.Point(-297, 427)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(2093, 10)
        Me.lbl08.TabIndex = 6
        Me.lbl08.Text = "Mejora 01"
        Me.lbl08.Visible = False
        '
        'lbl09
        '
        Me.lbl09.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl09.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl09.Image = My.Resources.Resources.barraVersion2
        Me.lbl09.Location = New System.Drawing.Point(-298, 464)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(2094, 31)
        Me.lbl09.TabIndex = 6
        Me.lbl09.Text = "Mejora 01"
        Me.lbl09.Visible = False
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl10.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl10.Image = My.Resources.Resources.barraVersion2
        Me.lbl10.Location = New System.Drawing.Point(647, 496)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(2093, 22)
        Me.lbl10.TabIndex = 6
        Me.lbl10.Text = "Mejora 01"
        Me.lbl10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(667, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "IMPORTANTE"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Button1.Image = My.Resources.Resources.salir
        Me.Button1.Location = New System.Drawing.Point(205, 117)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 63)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Salir"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkVisializa
        '
        Me.chkVisializa.AutoSize = True
        Me.chkVisializa.Location = New System.Drawing.Point(-311, 169)
        Me.chkVisializa.Name = "chkVisializa"
        Me.chkVisializa.Size = New System.Drawing.Size(127, 17)
        Me.chkVisializa.TabIndex = 4
        Me.chkVisializa.Text = "Ver tips al iniciar"
        Me.chkVisializa.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Image = My.Resources.Resources.bitacora
        Me.LinkLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.LinkColor = System.Drawing.Color.SteelBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(-403, 452)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(1129, 32)
        Me.LinkLabel1.TabIndex = 24
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Consultar Carta Técnica"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExtra
        '
        Me.lblExtra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExtra.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.lblExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtra.Location = New System.Drawing.Point(-300, 500)
        Me.lblExtra.Name = "lblExtra"
        Me.lblExtra.Size = New System.Drawing.Size(2095, 28)
        Me.lblExtra.TabIndex = 25
        '
        'txtNovedades
        '
        Me.txtNovedades.Location = New System.Drawing.Point(2, 342)
        Me.txtNovedades.Multiline = True
        Me.txtNovedades.Name = "txtNovedades"
        Me.txtNovedades.ReadOnly = True
        Me.txtNovedades.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNovedades.Size = New System.Drawing.Size(780, 298)
        Me.txtNovedades.TabIndex = 26
        '
        'FrmGen30
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(778, 638)
        Me.Controls.Add(Me.txtNovedades)
        Me.Controls.Add(Me.lblExtra)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.chkVisializa)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lbl09)
        Me.Controls.Add(Me.lbl08)
        Me.Controls.Add(Me.lbl07)
        Me.Controls.Add(Me.lbl06)
        Me.Controls.Add(Me.lbl04)
        Me.Controls.Add(Me.lbl05)
        Me.Controls.Add(Me.lbl02)
        Me.Controls.Add(Me.lbl03)
        Me.Controls.Add(Me.lbl01)
        Me.Controls.Add(Me.pic10)
        Me.Controls.Add(Me.pic09)
        Me.Controls.Add(Me.pic08)
        Me.Controls.Add(Me.pic07)
        Me.Controls.Add(Me.pic06)
        Me.Controls.Add(Me.pic05)
        Me.Controls.Add(Me.pic04)
        Me.Controls.Add(Me.pic03)
        Me.Controls.Add(Me.pic02)
        Me.Controls.Add(Me.pic01)
        Me.Controls.Add(Me.lblTituloVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmGen30"
        Me.Text = "FrmGen30"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblTituloVersion As Label
    Friend WithEvents pic01 As PictureBox
    Friend WithEvents pic02 As PictureBox
    Friend WithEvents pic03 As PictureBox
    Friend WithEvents pic04 As PictureBox
    Friend WithEvents pic05 As PictureBox
    Friend WithEvents pic06 As PictureBox
    Friend WithEvents pic07 As PictureBox
    Friend WithEvents pic08 As PictureBox
    Friend WithEvents pic09 As PictureBox
    Friend WithEvents pic10 As PictureBox
    Friend WithEvents lbl01 As Label
    Friend WithEvents lbl03 As Label
    Friend WithEvents lbl02 As Label
    Friend WithEvents lbl05 As Label
    Friend WithEvents lbl04 As Label
    Friend WithEvents lbl06 As Label
    Friend WithEvents lbl07 As Label
    Friend WithEvents lbl08 As Label
    Friend WithEvents lbl09 As Label
    Friend WithEvents lbl10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents chkVisializa As CheckBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents lblExtra As Label
    Friend WithEvents txtNovedades As TextBox
End Class
