<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIng21
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIng21))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtFolio = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TxtNombreProducto = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnFolio = New System.Windows.Forms.Button()
        Me.txtObservOp = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCodigoProducto = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTotalProducir = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMarbeteInicio = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtMarbeteFin = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtTotalMarbetes = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TxtIdDocto = New System.Windows.Forms.TextBox()
        Me.TxtIdProd = New System.Windows.Forms.TextBox()
        Me.TxtIdMarbete = New System.Windows.Forms.TextBox()
        Me.grbEncabezado = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtPendientes = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DgvPedidos = New System.Windows.Forms.DataGridView()
        Me.Id_marbete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ciddocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ccodigodocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ccodigoproducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnombreproducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctotalproducir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmarbeteinicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmarbetefin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctotalmarbete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cobservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.grbDetalle = New System.Windows.Forms.GroupBox()
        Me.TsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.grbEncabezado.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.DgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDetalle.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "cobservaciones"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "ctotalmarbete"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Observaciones"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "cmarbetefin"
        Me.DataGridViewTextBoxColumn8.HeaderText = "idMov"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "cmarbeteinicio"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn7.HeaderText = "Observ."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ctotalproducir"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn6.HeaderText = "Seg. Cont."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "cnombreproducto"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn5.HeaderText = "Unidad"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ccodigoproducto"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 100
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ccodigodocumento"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "N3"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn3.HeaderText = "Almacén"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 100
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ciddocumento"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 140
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Id_marbete"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(10, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "*Folio OP/P"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(178, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Nombre producto"
        '
        'TxtFolio
        '
        Me.TxtFolio.BackColor = System.Drawing.SystemColors.Control
        Me.TxtFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtFolio.Enabled = False
        Me.TxtFolio.Location = New System.Drawing.Point(76, 17)
        Me.TxtFolio.Name = "TxtFolio"
        Me.TxtFolio.Size = New System.Drawing.Size(98, 13)
        Me.TxtFolio.TabIndex = 14
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(74, 14)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(100, 20)
        Me.Panel10.TabIndex = 16
        '
        'TxtNombreProducto
        '
        Me.TxtNombreProducto.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNombreProducto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNombreProducto.Enabled = False
        Me.TxtNombreProducto.Location = New System.Drawing.Point(296, 17)
        Me.TxtNombreProducto.Name = "TxtNombreProducto"
        Me.TxtNombreProducto.Size = New System.Drawing.Size(257, 13)
        Me.TxtNombreProducto.TabIndex = 18
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(294, 14)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(259, 20)
        Me.Panel11.TabIndex = 17
        '
        'btnFolio
        '
        Me.btnFolio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFolio.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFolio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnFolio.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolio.Location = New System.Drawing.Point(180, 14)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(48, 20)
        Me.btnFolio.TabIndex = 132
        Me.btnFolio.Text = "F3"
        Me.btnFolio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFolio.UseVisualStyleBackColor = False
        '
        'txtObservOp
        '
        Me.txtObservOp.BackColor = System.Drawing.SystemColors.Control
        Me.txtObservOp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtObservOp.Location = New System.Drawing.Point(463, 52)
        Me.txtObservOp.Multiline = True
        Me.txtObservOp.Name = "txtObservOp"
        Me.txtObservOp.Size = New System.Drawing.Size(88, 76)
        Me.txtObservOp.TabIndex = 139
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(464, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Observaciones"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(178, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "Código producto"
        '
        'TxtCodigoProducto
        '
        Me.TxtCodigoProducto.BackColor = System.Drawing.SystemColors.Control
        Me.TxtCodigoProducto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtCodigoProducto.Enabled = False
        Me.TxtCodigoProducto.Location = New System.Drawing.Point(296, 55)
        Me.TxtCodigoProducto.Name = "TxtCodigoProducto"
        Me.TxtCodigoProducto.Size = New System.Drawing.Size(100, 13)
        Me.TxtCodigoProducto.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(294, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 20)
        Me.Panel1.TabIndex = 142
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(408, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "Total a producir"
        '
        'TxtTotalProducir
        '
        Me.TxtTotalProducir.BackColor = System.Drawing.SystemColors.Control
        Me.TxtTotalProducir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTotalProducir.Enabled = False
        Me.TxtTotalProducir.Location = New System.Drawing.Point(413, 74)
        Me.TxtTotalProducir.Name = "TxtTotalProducir"
        Me.TxtTotalProducir.Size = New System.Drawing.Size(44, 13)
        Me.TxtTotalProducir.TabIndex = 148
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(411, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(46, 20)
        Me.Panel2.TabIndex = 147
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(14, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 149
        Me.Label6.Text = "*Marbete desde"
        '
        'TxtMarbeteInicio
        '
        Me.TxtMarbeteInicio.BackColor = System.Drawing.SystemColors.Control
        Me.TxtMarbeteInicio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtMarbeteInicio.Location = New System.Drawing.Point(116, 129)
        Me.TxtMarbeteInicio.Name = "TxtMarbeteInicio"
        Me.TxtMarbeteInicio.Size = New System.Drawing.Size(102, 13)
        Me.TxtMarbeteInicio.TabIndex = 36
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(114, 126)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(104, 20)
        Me.Panel3.TabIndex = 150
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(249, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 153
        Me.Label8.Text = "*Marbete hasta"
        '
        'TxtMarbeteFin
        '
        Me.TxtMarbeteFin.BackColor = System.Drawing.SystemColors.Control
        Me.TxtMarbeteFin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtMarbeteFin.Location = New System.Drawing.Point(342, 129)
        Me.TxtMarbeteFin.Name = "TxtMarbeteFin"
        Me.TxtMarbeteFin.Size = New System.Drawing.Size(89, 13)
        Me.TxtMarbeteFin.TabIndex = 38
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(340, 126)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(91, 20)
        Me.Panel4.TabIndex = 154
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(348, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 161
        Me.Label10.Text = "Total marbetes"
        '
        'TxtTotalMarbetes
        '
        Me.TxtTotalMarbetes.BackColor = System.Drawing.SystemColors.Control
        Me.TxtTotalMarbetes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTotalMarbetes.Enabled = False
        Me.TxtTotalMarbetes.Location = New System.Drawing.Point(353, 73)
        Me.TxtTotalMarbetes.Name = "TxtTotalMarbetes"
        Me.TxtTotalMarbetes.Size = New System.Drawing.Size(53, 13)
        Me.TxtTotalMarbetes.TabIndex = 163
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(351, 70)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(55, 20)
        Me.Panel5.TabIndex = 162
        '
        'TxtIdDocto
        '
        Me.TxtIdDocto.Location = New System.Drawing.Point(689, 18)
        Me.TxtIdDocto.Name = "TxtIdDocto"
        Me.TxtIdDocto.Size = New System.Drawing.Size(106, 20)
        Me.TxtIdDocto.TabIndex = 165
        Me.TxtIdDocto.Visible = False
        '
        'TxtIdProd
        '
        Me.TxtIdProd.Location = New System.Drawing.Point(689, 49)
        Me.TxtIdProd.Name = "TxtIdProd"
        Me.TxtIdProd.Size = New System.Drawing.Size(125, 20)
        Me.TxtIdProd.TabIndex = 166
        Me.TxtIdProd.Visible = False
        '
        'TxtIdMarbete
        '
        Me.TxtIdMarbete.Location = New System.Drawing.Point(689, 89)
        Me.TxtIdMarbete.Name = "TxtIdMarbete"
        Me.TxtIdMarbete.Size = New System.Drawing.Size(82, 20)
        Me.TxtIdMarbete.TabIndex = 167
        Me.TxtIdMarbete.Visible = False
        '
        'grbEncabezado
        '
        Me.grbEncabezado.Controls.Add(Me.Label11)
        Me.grbEncabezado.Controls.Add(Me.txtPendientes)
        Me.grbEncabezado.Controls.Add(Me.Panel6)
        Me.grbEncabezado.Controls.Add(Me.TxtIdMarbete)
        Me.grbEncabezado.Controls.Add(Me.Label3)
        Me.grbEncabezado.Controls.Add(Me.TxtIdProd)
        Me.grbEncabezado.Controls.Add(Me.TxtIdDocto)
        Me.grbEncabezado.Controls.Add(Me.TxtTotalMarbetes)
        Me.grbEncabezado.Controls.Add(Me.Panel5)
        Me.grbEncabezado.Controls.Add(Me.Label10)
        Me.grbEncabezado.Controls.Add(Me.TxtMarbeteFin)
        Me.grbEncabezado.Controls.Add(Me.Panel4)
        Me.grbEncabezado.Controls.Add(Me.Label8)
        Me.grbEncabezado.Controls.Add(Me.TxtMarbeteInicio)
        Me.grbEncabezado.Controls.Add(Me.Panel3)
        Me.grbEncabezado.Controls.Add(Me.Label6)
        Me.grbEncabezado.Controls.Add(Me.TxtTotalProducir)
        Me.grbEncabezado.Controls.Add(Me.Panel2)
        Me.grbEncabezado.Controls.Add(Me.Label2)
        Me.grbEncabezado.Controls.Add(Me.TxtCodigoProducto)
        Me.grbEncabezado.Controls.Add(Me.Panel1)
        Me.grbEncabezado.Controls.Add(Me.Label1)
        Me.grbEncabezado.Controls.Add(Me.Label7)
        Me.grbEncabezado.Controls.Add(Me.txtObservOp)
        Me.grbEncabezado.Controls.Add(Me.btnFolio)
        Me.grbEncabezado.Controls.Add(Me.TxtNombreProducto)
        Me.grbEncabezado.Controls.Add(Me.Panel11)
        Me.grbEncabezado.Controls.Add(Me.TxtFolio)
        Me.grbEncabezado.Controls.Add(Me.Panel10)
        Me.grbEncabezado.Controls.Add(Me.Label5)
        Me.grbEncabezado.Controls.Add(Me.Label4)
        Me.grbEncabezado.Location = New System.Drawing.Point(9, 30)
        Me.grbEncabezado.Name = "grbEncabezado"
        Me.grbEncabezado.Size = New System.Drawing.Size(807, 150)
        Me.grbEncabezado.TabIndex = 168
        Me.grbEncabezado.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(711, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 177
        Me.Label11.Text = "* Datos obligatorios"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(565, 125)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(90, 21)
        Me.Panel6.TabIndex = 170
        '
        'txtPendientes
        '
        Me.txtPendientes.BackColor = System.Drawing.SystemColors.Control
        Me.txtPendientes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPendientes.Enabled = False
        Me.txtPendientes.Location = New System.Drawing.Point(568, 127)
        Me.txtPendientes.Name = "txtPendientes"
        Me.txtPendientes.Size = New System.Drawing.Size(85, 13)
        Me.txtPendientes.TabIndex = 169
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(566, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "Pendientes"
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(4, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(799, 21)
        Me.Panel8.TabIndex = 171
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(13, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(153, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Detalles de Documentos"
        '
        'DgvPedidos
        '
        Me.DgvPedidos.AllowUserToAddRows = False
        Me.DgvPedidos.AllowUserToDeleteRows = False
        Me.DgvPedidos.AllowUserToResizeColumns = False
        Me.DgvPedidos.AllowUserToResizeRows = False
        Me.DgvPedidos.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvPedidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPedidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id_marbete, Me.ciddocumento, Me.ccodigodocumento, Me.ccodigoproducto, Me.cnombreproducto, Me.ctotalproducir, Me.cmarbeteinicio, Me.cmarbetefin, Me.ctotalmarbete, Me.cobservaciones})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvPedidos.DefaultCellStyle = DataGridViewCellStyle15
        Me.DgvPedidos.Location = New System.Drawing.Point(42, 31)
        Me.DgvPedidos.Name = "DgvPedidos"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPedidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DgvPedidos.RowHeadersVisible = False
        Me.DgvPedidos.RowHeadersWidth = 25
        Me.DgvPedidos.Size = New System.Drawing.Size(806, 91)
        Me.DgvPedidos.TabIndex = 28
        '
        'Id_marbete
        '
        Me.Id_marbete.DataPropertyName = "Id_marbete"
        Me.Id_marbete.HeaderText = "Id Marbete"
        Me.Id_marbete.Name = "Id_marbete"
        Me.Id_marbete.Visible = False
        '
        'ciddocumento
        '
        Me.ciddocumento.DataPropertyName = "ciddocumento"
        Me.ciddocumento.HeaderText = "Id documento"
        Me.ciddocumento.Name = "ciddocumento"
        Me.ciddocumento.Visible = False
        '
        'ccodigodocumento
        '
        Me.ccodigodocumento.DataPropertyName = "ccodigodocumento"
        Me.ccodigodocumento.HeaderText = "Orden de Producción"
        Me.ccodigodocumento.Name = "ccodigodocumento"
        Me.ccodigodocumento.ReadOnly = True
        Me.ccodigodocumento.Width = 130
        '
        'ccodigoproducto
        '
        Me.ccodigoproducto.DataPropertyName = "ccodigoproducto"
        Me.ccodigoproducto.HeaderText = "Código del Producto"
        Me.ccodigoproducto.Name = "ccodigoproducto"
        Me.ccodigoproducto.ReadOnly = True
        '
        'cnombreproducto
        '
        Me.cnombreproducto.DataPropertyName = "cnombreproducto"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N3"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.cnombreproducto.DefaultCellStyle = DataGridViewCellStyle17
        Me.cnombreproducto.HeaderText = "Descripción del Producto"
        Me.cnombreproducto.Name = "cnombreproducto"
        Me.cnombreproducto.ReadOnly = True
        Me.cnombreproducto.Width = 120
        '
        'ctotalproducir
        '
        Me.ctotalproducir.DataPropertyName = "ctotalproducir"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ctotalproducir.DefaultCellStyle = DataGridViewCellStyle18
        Me.ctotalproducir.HeaderText = "Total  a Producir"
        Me.ctotalproducir.Name = "ctotalproducir"
        Me.ctotalproducir.ReadOnly = True
        Me.ctotalproducir.Width = 90
        '
        'cmarbeteinicio
        '
        Me.cmarbeteinicio.DataPropertyName = "cmarbeteinicio"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cmarbeteinicio.DefaultCellStyle = DataGridViewCellStyle19
        Me.cmarbeteinicio.HeaderText = "Marbete desde"
        Me.cmarbeteinicio.Name = "cmarbeteinicio"
        Me.cmarbeteinicio.ReadOnly = True
        Me.cmarbeteinicio.Width = 70
        '
        'cmarbetefin
        '
        Me.cmarbetefin.DataPropertyName = "cmarbetefin"
        Me.cmarbetefin.HeaderText = "Marbete hasta"
        Me.cmarbetefin.Name = "cmarbetefin"
        Me.cmarbetefin.ReadOnly = True
        Me.cmarbetefin.Width = 80
        '
        'ctotalmarbete
        '
        Me.ctotalmarbete.DataPropertyName = "ctotalmarbete"
        Me.ctotalmarbete.HeaderText = "Total Marbetes"
        Me.ctotalmarbete.Name = "ctotalmarbete"
        Me.ctotalmarbete.ReadOnly = True
        Me.ctotalmarbete.Width = 80
        '
        'cobservaciones
        '
        Me.cobservaciones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cobservaciones.DataPropertyName = "cobservaciones"
        Me.cobservaciones.HeaderText = "Observaciones"
        Me.cobservaciones.Name = "cobservaciones"
        Me.cobservaciones.ReadOnly = True
        '
        'btnGrid
        '
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnGrid.Location = New System.Drawing.Point(822, 43)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(34, 23)
        Me.btnGrid.TabIndex = 11
        Me.btnGrid.UseVisualStyleBackColor = False
        Me.btnGrid.Visible = False
        '
        'grbDetalle
        '
        Me.grbDetalle.Controls.Add(Me.btnGrid)
        Me.grbDetalle.Controls.Add(Me.DgvPedidos)
        Me.grbDetalle.Controls.Add(Me.Panel8)
        Me.grbDetalle.Location = New System.Drawing.Point(9, 180)
        Me.grbDetalle.Name = "grbDetalle"
        Me.grbDetalle.Size = New System.Drawing.Size(810, 128)
        Me.grbDetalle.TabIndex = 169
        Me.grbDetalle.TabStop = False
        '
        'TsbNuevo
        '
        Me.TsbNuevo.Image = My.Resources.Resources.nuevo1
        Me.TsbNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbNuevo.Name = "TsbNuevo"
        Me.TsbNuevo.Size = New System.Drawing.Size(53, 18)
        Me.TsbNuevo.Text = "Nuevo"
        Me.TsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 21)
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = My.Resources.Resources.eliminar2
        Me.tsbEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(53, 18)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = My.Resources.Resources.cancelar
        Me.tsbCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(56, 18)
        Me.tsbCancelar.Text = "Cancelar"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbCancelar.ToolTipText = "Cancelar"
        Me.tsbCancelar.Visible = False
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print2
        Me.tsbPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(54, 18)
        Me.tsbPrint.Text = "Imprimir"
        Me.tsbPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbPrint.Visible = False
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(54, 18)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 21)
        '
        'TsbSalir
        '
        Me.TsbSalir.Image = My.Resources.Resources.salir
        Me.TsbSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSalir.Name = "TsbSalir"
        Me.TsbSalir.Size = New System.Drawing.Size(58, 18)
        Me.TsbSalir.Text = "  Salir "
        Me.TsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(35, 35)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbNuevo, Me.ToolStripSeparator1, Me.tsbEliminar, Me.tsbCancelar, Me.tsbPrint, Me.tsbGuardar, Me.ToolStripSeparator2, Me.TsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(812, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(76, 3)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 16)
        Me.LblInfo.TabIndex = 0
        Me.LblInfo.Text = " "
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(2, 2)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(68, 23)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMensajes.TabIndex = 1
        Me.picMensajes.TabStop = False
        Me.picMensajes.Visible = False
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(11, 343)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(804, 23)
        Me.pnlMsg.TabIndex = 170
        '
        'FrmIng21
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 437)
        Me.Controls.Add(Me.grbEncabezado)
        Me.Controls.Add(Me.grbDetalle)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmIng21"
        Me.Text = "FrmIng21"
        Me.grbEncabezado.ResumeLayout(False)
        Me.grbEncabezado.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.DgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDetalle.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtFolio As TextBox
    Friend WithEvents Panel10 As Panel
    Friend WithEvents TxtNombreProducto As TextBox
    Friend WithEvents Panel11 As Panel
    Friend WithEvents btnFolio As Button
    Friend WithEvents txtObservOp As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtCodigoProducto As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtTotalProducir As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtMarbeteInicio As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtMarbeteFin As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtTotalMarbetes As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents TxtIdDocto As TextBox
    Friend WithEvents TxtIdProd As TextBox
    Friend WithEvents TxtIdMarbete As TextBox
    Friend WithEvents grbEncabezado As GroupBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents txtPendientes As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents DgvPedidos As DataGridView
    Friend WithEvents Id_marbete As DataGridViewTextBoxColumn
    Friend WithEvents ciddocumento As DataGridViewTextBoxColumn
    Friend WithEvents ccodigodocumento As DataGridViewTextBoxColumn
    Friend WithEvents ccodigoproducto As DataGridViewTextBoxColumn
    Friend WithEvents cnombreproducto As DataGridViewTextBoxColumn
    Friend WithEvents ctotalproducir As DataGridViewTextBoxColumn
    Friend WithEvents cmarbeteinicio As DataGridViewTextBoxColumn
    Friend WithEvents cmarbetefin As DataGridViewTextBoxColumn
    Friend WithEvents ctotalmarbete As DataGridViewTextBoxColumn
    Friend WithEvents cobservaciones As DataGridViewTextBoxColumn
    Friend WithEvents btnGrid As Button
    Friend WithEvents grbDetalle As GroupBox
    Friend WithEvents TsbNuevo As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbEliminar As ToolStripButton
    Friend WithEvents tsbCancelar As ToolStripButton
    Friend WithEvents tsbPrint As ToolStripButton
    Friend WithEvents tsbGuardar As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TsbSalir As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents LblInfo As Label
    Friend WithEvents picMensajes As PictureBox
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents Label11 As Label
End Class
