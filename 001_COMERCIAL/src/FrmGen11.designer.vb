<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGen11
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkEtiquetaGrande = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCant = New System.Windows.Forms.TextBox()
        Me.nupCopias = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFactor = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblLote = New System.Windows.Forms.Label()
        Me.txtNomProd = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnCodProd = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtProd = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsbDoctos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlArchivos = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupCopias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlArchivos.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkEtiquetaGrande)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCant)
        Me.GroupBox1.Controls.Add(Me.nupCopias)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtFactor)
        Me.GroupBox1.Controls.Add(Me.Panel12)
        Me.GroupBox1.Controls.Add(Me.lblLote)
        Me.GroupBox1.Controls.Add(Me.txtNomProd)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.btnCodProd)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtProd)
        Me.GroupBox1.Location = New System.Drawing.Point(124, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(512, 169)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'chkEtiquetaGrande
        '
        Me.chkEtiquetaGrande.AutoSize = True
        Me.chkEtiquetaGrande.BackColor = System.Drawing.Color.Transparent
        Me.chkEtiquetaGrande.Location = New System.Drawing.Point(0, 0)
        Me.chkEtiquetaGrande.Name = "chkEtiquetaGrande"
        Me.chkEtiquetaGrande.Size = New System.Drawing.Size(110, 17)
        Me.chkEtiquetaGrande.TabIndex = 45
        Me.chkEtiquetaGrande.Text = "Etiqueta Grande"
        Me.chkEtiquetaGrande.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(4, 74)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(502, 92)
        Me.Panel4.TabIndex = 41
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(206, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Cantidad"
        '
        'txtCant
        '
        Me.txtCant.BackColor = System.Drawing.SystemColors.Control
        Me.txtCant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCant.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCant.Location = New System.Drawing.Point(262, 84)
        Me.txtCant.Name = "txtCant"
        Me.txtCant.Size = New System.Drawing.Size(151, 20)
        Me.txtCant.TabIndex = 45
        Me.txtCant.Text = "0"
        Me.txtCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nupCopias
        '
        Me.nupCopias.Location = New System.Drawing.Point(4, 84)
        Me.nupCopias.Name = "nupCopias"
        Me.nupCopias.Size = New System.Drawing.Size(126, 20)
        Me.nupCopias.TabIndex = 43
        Me.nupCopias.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nupCopias.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "No de copias"
        Me.Label2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(4, 51)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(502, 17)
        Me.Panel3.TabIndex = 40
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(349, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Factor de Empaque"
        '
        'txtFactor
        '
        Me.txtFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFactor.Enabled = False
        Me.txtFactor.Location = New System.Drawing.Point(350, 52)
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.Size = New System.Drawing.Size(156, 20)
        Me.txtFactor.TabIndex = 29
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(4, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(502, 43)
        Me.Panel12.TabIndex = 27
        '
        'lblLote
        '
        Me.lblLote.AutoSize = True
        Me.lblLote.Location = New System.Drawing.Point(4, 20)
        Me.lblLote.Name = "lblLote"
        Me.lblLote.Size = New System.Drawing.Size(44, 13)
        Me.lblLote.TabIndex = 24
        Me.lblLote.Text = "Nombre"
        '
        'txtNomProd
        '
        Me.txtNomProd.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomProd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomProd.Enabled = False
        Me.txtNomProd.Location = New System.Drawing.Point(5, 35)
        Me.txtNomProd.Name = "txtNomProd"
        Me.txtNomProd.Size = New System.Drawing.Size(339, 20)
        Me.txtNomProd.TabIndex = 28
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(3, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(502, 141)
        Me.Panel6.TabIndex = 25
        '
        'btnCodProd
        '
        Me.btnCodProd.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnCodProd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodProd.Location = New System.Drawing.Point(256, 8)
        Me.btnCodProd.Name = "btnCodProd"
        Me.btnCodProd.Size = New System.Drawing.Size(71, 23)
        Me.btnCodProd.TabIndex = 26
        Me.btnCodProd.Text = "F3"
        Me.btnCodProd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodProd.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Código"
        '
        'TxtProd
        '
        Me.TxtProd.BackColor = System.Drawing.SystemColors.Control
        Me.TxtProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtProd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProd.Location = New System.Drawing.Point(6, 10)
        Me.TxtProd.Name = "TxtProd"
        Me.TxtProd.Size = New System.Drawing.Size(249, 20)
        Me.TxtProd.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.BarraI
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.LblInfo)
        Me.Panel2.Location = New System.Drawing.Point(4, 305)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(501, 21)
        Me.Panel2.TabIndex = 7
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Image = My.Resources.Resources.loading
        Me.PictureBox2.Location = New System.Drawing.Point(6, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(236, 17)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 254
        Me.PictureBox2.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(248, 4)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(33, 13)
        Me.LblInfo.TabIndex = 252
        Me.LblInfo.Text = "asde"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackgroundImage = My.Resources.Resources.BarraM
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 36)
        Me.Panel1.TabIndex = 3
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(3, 5)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(209, 23)
        Me.lblTitulo.TabIndex = 95
        Me.lblTitulo.Text = "Etiquetas de producto"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImprimir, Me.tsbDoctos, Me.ToolStripSeparator1, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(92, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(413, 35)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbImprimir
        '
        Me.tsbImprimir.Image = My.Resources.Resources.print2
        Me.tsbImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImprimir.Name = "tsbImprimir"
        Me.tsbImprimir.Size = New System.Drawing.Size(81, 32)
        Me.tsbImprimir.Text = "Imprimir"
        Me.tsbImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbDoctos
        '
        Me.tsbDoctos.Image = My.Resources.Resources.expExcel
        Me.tsbDoctos.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbDoctos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDoctos.Name = "tsbDoctos"
        Me.tsbDoctos.Size = New System.Drawing.Size(90, 32)
        Me.tsbDoctos.Text = "Ver Doctos"
        Me.tsbDoctos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbDoctos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(72, 32)
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'pnlArchivos
        '
        Me.pnlArchivos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlArchivos.Controls.Add(Me.Label67)
        Me.pnlArchivos.Controls.Add(Me.Button5)
        Me.pnlArchivos.Controls.Add(Me.ListView1)
        Me.pnlArchivos.Location = New System.Drawing.Point(768, 793)
        Me.pnlArchivos.Name = "pnlArchivos"
        Me.pnlArchivos.Size = New System.Drawing.Size(505, 353)
        Me.pnlArchivos.TabIndex = 115
        Me.pnlArchivos.Visible = False
        '
        'Label67
        '
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label67.Location = New System.Drawing.Point(12, 17)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(248, 15)
        Me.Label67.TabIndex = 160
        Me.Label67.Text = "Documentos Asociados a la Etiqueta"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button5.Location = New System.Drawing.Point(477, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(27, 18)
        Me.Button5.TabIndex = 159
        Me.Button5.Text = "X"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(12, 35)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(492, 304)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(48, 48)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmGen11
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 614)
        Me.Controls.Add(Me.pnlArchivos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmGen11"
        Me.Text = "FrmRpt02"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupCopias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlArchivos.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbImprimir As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbSalir As ToolStripButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LblInfo As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents btnCodProd As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtProd As TextBox
    Friend WithEvents Panel12 As Panel
    Friend WithEvents lblLote As Label
    Friend WithEvents txtNomProd As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents txtFactor As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents nupCopias As NumericUpDown
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCant As TextBox
    Friend WithEvents chkEtiquetaGrande As CheckBox
    Friend WithEvents tsbDoctos As ToolStripButton
    Friend WithEvents pnlArchivos As Panel
    Friend WithEvents Label67 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents lblTitulo As Label
End Class
