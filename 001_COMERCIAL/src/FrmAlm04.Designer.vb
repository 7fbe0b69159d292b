<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlm04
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlm04))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.pnlOpciones = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.TsbCalcular = New System.Windows.Forms.ToolStripButton()
        Me.TsbGastos = New System.Windows.Forms.ToolStripButton()
        Me.tsbExporta = New System.Windows.Forms.ToolStripButton()
        Me.tsbGrafico = New System.Windows.Forms.ToolStripButton()
        Me.tsbAfecta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEstandar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCatGastos = New System.Windows.Forms.ToolStripButton()
        Me.tsbOtroGasto = New System.Windows.Forms.ToolStripButton()
        Me.tsbProrrateo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.dtvPlanea = New AdvancedDataGridView.TreeGridView()
        Me.cOrdProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSelec = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dtvPlanea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(22, 22)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(300, 22)
        Me.pnlMsg.TabIndex = 223
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMensajes.Image = Global.COMERCIAL.My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(340, -33)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(28, 28)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMensajes.TabIndex = 4
        Me.picMensajes.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(23, -19)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(46, 17)
        Me.LblInfo.TabIndex = 35
        Me.LblInfo.Text = " "
        '
        'pnlOpciones
        '
        Me.pnlOpciones.AutoSize = True
        Me.pnlOpciones.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraM
        Me.pnlOpciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlOpciones.Controls.Add(Me.ToolStrip1)
        Me.pnlOpciones.Location = New System.Drawing.Point(-4, 35)
        Me.pnlOpciones.Name = "pnlOpciones"
        Me.pnlOpciones.Size = New System.Drawing.Size(632, 37)
        Me.pnlOpciones.TabIndex = 224
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(26, 26)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.TsbCalcular, Me.TsbGastos, Me.tsbExporta, Me.tsbGrafico, Me.tsbAfecta, Me.ToolStripSeparator1, Me.tsbEstandar, Me.tsbCatGastos, Me.tsbOtroGasto, Me.tsbProrrateo, Me.ToolStripSeparator2, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(7, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(615, 34)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = Global.COMERCIAL.My.Resources.Resources.nuevo1
        Me.tsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(97, 31)
        Me.tsbNuevo.Text = "  Nuevo"
        Me.tsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'TsbCalcular
        '
        Me.TsbCalcular.Image = CType(resources.GetObject("TsbCalcular.Image"), System.Drawing.Image)
        Me.TsbCalcular.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbCalcular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbCalcular.Name = "TsbCalcular"
        Me.TsbCalcular.Size = New System.Drawing.Size(113, 31)
        Me.TsbCalcular.Text = "Calcular"
        Me.TsbCalcular.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbCalcular.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TsbCalcular.ToolTipText = "Calcular Costo"
        '
        'TsbGastos
        '
        Me.TsbGastos.Image = Global.COMERCIAL.My.Resources.Resources.costosInd
        Me.TsbGastos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbGastos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbGastos.Name = "TsbGastos"
        Me.TsbGastos.Size = New System.Drawing.Size(167, 31)
        Me.TsbGastos.Text = "Hoj. Indirecto"
        Me.TsbGastos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbGastos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TsbGastos.ToolTipText = "Gastos Indirectos"
        '
        'tsbExporta
        '
        Me.tsbExporta.Image = Global.COMERCIAL.My.Resources.Resources.expoExcel
        Me.tsbExporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbExporta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExporta.Name = "tsbExporta"
        Me.tsbExporta.Size = New System.Drawing.Size(109, 31)
        Me.tsbExporta.Text = "Exportar"
        Me.tsbExporta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbExporta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbExporta.ToolTipText = "Gastos Indirectos"
        '
        'tsbGrafico
        '
        Me.tsbGrafico.Image = CType(resources.GetObject("tsbGrafico.Image"), System.Drawing.Image)
        Me.tsbGrafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGrafico.Name = "tsbGrafico"
        Me.tsbGrafico.Size = New System.Drawing.Size(92, 31)
        Me.tsbGrafico.Text = "Gráfico"
        Me.tsbGrafico.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'tsbAfecta
        '
        Me.tsbAfecta.Image = Global.COMERCIAL.My.Resources.Resources.BotonAdmin
        Me.tsbAfecta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAfecta.Name = "tsbAfecta"
        Me.tsbAfecta.Size = New System.Drawing.Size(92, 31)
        Me.tsbAfecta.Text = "Afectar"
        Me.tsbAfecta.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbAfecta.ToolTipText = "Afectar Costo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 34)
        '
        'tsbEstandar
        '
        Me.tsbEstandar.Image = Global.COMERCIAL.My.Resources.Resources.MatPri
        Me.tsbEstandar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEstandar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEstandar.Name = "tsbEstandar"
        Me.tsbEstandar.Size = New System.Drawing.Size(137, 31)
        Me.tsbEstandar.Text = "Cost. Estándar"
        Me.tsbEstandar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbEstandar.ToolTipText = "Costo Estándar de Materia Prima"
        '
        'tsbCatGastos
        '
        Me.tsbCatGastos.Image = Global.COMERCIAL.My.Resources.Resources.Guardar
        Me.tsbCatGastos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatGastos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatGastos.Name = "tsbCatGastos"
        Me.tsbCatGastos.Size = New System.Drawing.Size(81, 31)
        Me.tsbCatGastos.Text = "Cat. Ind."
        Me.tsbCatGastos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbCatGastos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbCatGastos.ToolTipText = "Catálogo de Gastos"
        '
        'tsbOtroGasto
        '
        Me.tsbOtroGasto.Image = Global.COMERCIAL.My.Resources.Resources.CentroCostos
        Me.tsbOtroGasto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbOtroGasto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOtroGasto.Name = "tsbOtroGasto"
        Me.tsbOtroGasto.Size = New System.Drawing.Size(129, 31)
        Me.tsbOtroGasto.Text = "Montos a Ind."
        Me.tsbOtroGasto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbOtroGasto.ToolTipText = "Otros Gastos"
        '
        'tsbProrrateo
        '
        Me.tsbProrrateo.Image = Global.COMERCIAL.My.Resources.Resources.centroCos
        Me.tsbProrrateo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProrrateo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProrrateo.Name = "tsbProrrateo"
        Me.tsbProrrateo.Size = New System.Drawing.Size(161, 31)
        Me.tsbProrrateo.Text = "Prorr. Indirectos"
        Me.tsbProrrateo.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsbProrrateo.ToolTipText = "Prorrateo Indirectos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 34)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = Global.COMERCIAL.My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(102, 31)
        Me.tsbSalir.Text = "  Salir"
        Me.tsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.dtvPlanea)
        Me.GroupBox7.Controls.Add(Me.Panel8)
        Me.GroupBox7.Location = New System.Drawing.Point(259, 73)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(297, 415)
        Me.GroupBox7.TabIndex = 230
        Me.GroupBox7.TabStop = False
        '
        'dtvPlanea
        '
        Me.dtvPlanea.AllowUserToAddRows = False
        Me.dtvPlanea.AllowUserToDeleteRows = False
        Me.dtvPlanea.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dtvPlanea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dtvPlanea.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtvPlanea.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dtvPlanea.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cOrdProd, Me.cCodProd, Me.cNombre, Me.cSelec})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtvPlanea.DefaultCellStyle = DataGridViewCellStyle5
        Me.dtvPlanea.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dtvPlanea.ImageList = Nothing
        Me.dtvPlanea.Location = New System.Drawing.Point(4, 35)
        Me.dtvPlanea.MultiSelect = False
        Me.dtvPlanea.Name = "dtvPlanea"
        Me.dtvPlanea.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtvPlanea.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dtvPlanea.RowHeadersVisible = False
        Me.dtvPlanea.RowHeadersWidth = 20
        Me.dtvPlanea.Size = New System.Drawing.Size(285, 377)
        Me.dtvPlanea.TabIndex = 120
        '
        'cOrdProd
        '
        Me.cOrdProd.HeaderText = "Orden de Producción"
        Me.cOrdProd.Name = "cOrdProd"
        Me.cOrdProd.ReadOnly = True
        Me.cOrdProd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cCodProd
        '
        Me.cCodProd.HeaderText = "Código"
        Me.cCodProd.Name = "cCodProd"
        Me.cCodProd.ReadOnly = True
        Me.cCodProd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cNombre
        '
        Me.cNombre.HeaderText = "Producto / Componente"
        Me.cNombre.Name = "cNombre"
        Me.cNombre.ReadOnly = True
        Me.cNombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cSelec
        '
        Me.cSelec.HeaderText = "Selección"
        Me.cSelec.Name = "cSelec"
        Me.cSelec.ReadOnly = True
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Location = New System.Drawing.Point(120, -15)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(70, 22)
        Me.Panel8.TabIndex = 91
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(10, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 0
        '
        'FrmAlm04
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 504)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlOpciones)
        Me.Name = "FrmAlm04"
        Me.Text = "FrmAlm04"
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpciones.ResumeLayout(False)
        Me.pnlOpciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.dtvPlanea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlMsg As Panel
    Friend WithEvents picMensajes As PictureBox
    Friend WithEvents LblInfo As Label
    Friend WithEvents pnlOpciones As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbNuevo As ToolStripButton
    Friend WithEvents TsbCalcular As ToolStripButton
    Friend WithEvents TsbGastos As ToolStripButton
    Friend WithEvents tsbExporta As ToolStripButton
    Friend WithEvents tsbGrafico As ToolStripButton
    Friend WithEvents tsbAfecta As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbEstandar As ToolStripButton
    Friend WithEvents tsbCatGastos As ToolStripButton
    Friend WithEvents tsbOtroGasto As ToolStripButton
    Friend WithEvents tsbProrrateo As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsbSalir As ToolStripButton
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents dtvPlanea As AdvancedDataGridView.TreeGridView
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents cOrdProd As DataGridViewTextBoxColumn
    Friend WithEvents cCodProd As DataGridViewTextBoxColumn
    Friend WithEvents cNombre As DataGridViewTextBoxColumn
    Friend WithEvents cSelec As DataGridViewCheckBoxColumn
End Class
