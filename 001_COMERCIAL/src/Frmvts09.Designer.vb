<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmvts09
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmvts09))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.lblElimina = New System.Windows.Forms.Label()
        Me.DgvValores = New System.Windows.Forms.DataGridView()
        Me.Citems = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlOpciones = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DgvValores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpciones.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnGrid)
        Me.GroupBox1.Controls.Add(Me.lblElimina)
        Me.GroupBox1.Controls.Add(Me.DgvValores)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 225)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'btnGrid
        '
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGrid.Location = New System.Drawing.Point(40, -10)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(14, 20)
        Me.btnGrid.TabIndex = 4
        Me.btnGrid.UseVisualStyleBackColor = True
        Me.btnGrid.Visible = False
        '
        'lblElimina
        '
        Me.lblElimina.AutoSize = True
        Me.lblElimina.ForeColor = System.Drawing.Color.Red
        Me.lblElimina.Location = New System.Drawing.Point(626, 8)
        Me.lblElimina.Name = "lblElimina"
        Me.lblElimina.Size = New System.Drawing.Size(100, 13)
        Me.lblElimina.TabIndex = 3
        Me.lblElimina.Text = " Supr  <<Suprimir>>"
        Me.lblElimina.Visible = False
        '
        'DgvValores
        '
        Me.DgvValores.AllowUserToAddRows = False
        Me.DgvValores.AllowUserToDeleteRows = False
        Me.DgvValores.AllowUserToResizeColumns = False
        Me.DgvValores.AllowUserToResizeRows = False
        Me.DgvValores.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvValores.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgvValores.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvValores.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvValores.ColumnHeadersHeight = 25
        Me.DgvValores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Citems})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvValores.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvValores.Location = New System.Drawing.Point(3, 9)
        Me.DgvValores.Name = "DgvValores"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvValores.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvValores.RowHeadersVisible = False
        Me.DgvValores.RowHeadersWidth = 20
        Me.DgvValores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvValores.Size = New System.Drawing.Size(544, 211)
        Me.DgvValores.TabIndex = 4
        '
        'Citems
        '
        Me.Citems.Frozen = True
        Me.Citems.HeaderText = ""
        Me.Citems.Name = "Citems"
        Me.Citems.Width = 5
        '
        'pnlOpciones
        '
        Me.pnlOpciones.AutoSize = True
        Me.pnlOpciones.BackgroundImage = CType(resources.GetObject("pnlOpciones.BackgroundImage"), System.Drawing.Image)
        Me.pnlOpciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlOpciones.Controls.Add(Me.Panel1)
        Me.pnlOpciones.Controls.Add(Me.ToolStrip3)
        Me.pnlOpciones.Location = New System.Drawing.Point(1, 1)
        Me.pnlOpciones.Name = "pnlOpciones"
        Me.pnlOpciones.Size = New System.Drawing.Size(552, 47)
        Me.pnlOpciones.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(4, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(545, 49)
        Me.Panel1.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.Location = New System.Drawing.Point(147, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(173, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Características del producto"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(-265, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(531, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Modelo"
        Me.Label1.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton7})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 7)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip3.Size = New System.Drawing.Size(1556, 25)
        Me.ToolStrip3.TabIndex = 14
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.si
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripButton5.Text = "Aceptar"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.cross
        Me.ToolStripButton7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripButton7.Text = "  Salir "
        Me.ToolStripButton7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Frmvts09
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 287)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlOpciones)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frmvts09"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DgvValores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpciones.ResumeLayout(False)
        Me.pnlOpciones.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents pnlOpciones As Panel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents DgvValores As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblElimina As Label
    Friend WithEvents Citems As DataGridViewTextBoxColumn
    Friend WithEvents btnGrid As Button
End Class
