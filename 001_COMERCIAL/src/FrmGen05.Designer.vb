Partial Class FrmGen05
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvReporte = New System.Windows.Forms.DataGridView()
        Me.CFOLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CCODIGOC01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CRAZONSO01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CCODIGOP01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CNOMBREP01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DEPTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CIMPORTE01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFECHAEX01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CUNIDADES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CUNIDADE03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctotalun01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cunidade01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPartida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cConceptoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpFFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rdoFVentas = New System.Windows.Forms.RadioButton()
        Me.rdoFPlaneacion = New System.Windows.Forms.RadioButton()
        Me.rdoFTesoreria = New System.Windows.Forms.RadioButton()
        Me.rdoFEmbarques = New System.Windows.Forms.RadioButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.dgvRepFolio = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.tstMenu = New System.Windows.Forms.ToolStrip()
        Me.tstConsultar = New System.Windows.Forms.ToolStripButton()
        Me.tstExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.lblMensajes = New System.Windows.Forms.Label()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MTBM = New System.Windows.Forms.MaskedTextBox()
        Me.txtEdoA = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdepto = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.rbNF = New System.Windows.Forms.RadioButton()
        Me.rbDA = New System.Windows.Forms.RadioButton()
        Me.MTBE = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtUS = New System.Windows.Forms.TextBox()
        Me.txtUP = New System.Windows.Forms.TextBox()
        Me.txtUE = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtFFolio = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnFolio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtNomPed = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCodPed = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRepFolio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.tstMenu.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvReporte
        '
        Me.dgvReporte.AllowUserToAddRows = False
        Me.dgvReporte.AllowUserToDeleteRows = False
        Me.dgvReporte.AllowUserToResizeColumns = False
        Me.dgvReporte.AllowUserToResizeRows = False
        Me.dgvReporte.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvReporte.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReporte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvReporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CFOLIO, Me.CCODIGOC01, Me.CRAZONSO01, Me.CCODIGOP01, Me.CNOMBREP01, Me.DEPTO, Me.clave, Me.FECHA, Me.CIMPORTE01, Me.CFECHAEX01, Me.CUNIDADES, Me.CUNIDADE03, Me.ctotalun01, Me.cunidade01, Me.cPartida, Me.cConceptoDocto})
        Me.dgvReporte.Location = New System.Drawing.Point(562, 556)
        Me.dgvReporte.Name = "dgvReporte"
        Me.dgvReporte.ReadOnly = True
        Me.dgvReporte.RowHeadersVisible = False
        Me.dgvReporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReporte.Size = New System.Drawing.Size(913, 255)
        Me.dgvReporte.StandardTab = True
        Me.dgvReporte.TabIndex = 1
        '
        'CFOLIO
        '
        Me.CFOLIO.DataPropertyName = "CFOLIO"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.NullValue = "0"
        Me.CFOLIO.DefaultCellStyle = DataGridViewCellStyle2
        Me.CFOLIO.HeaderText = "Folio"
        Me.CFOLIO.Name = "CFOLIO"
        Me.CFOLIO.ReadOnly = True
        Me.CFOLIO.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CFOLIO.Width = 60
        '
        'CCODIGOC01
        '
        Me.CCODIGOC01.DataPropertyName = "CCODIGOC01"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CCODIGOC01.DefaultCellStyle = DataGridViewCellStyle3
        Me.CCODIGOC01.HeaderText = "Código Cliente"
        Me.CCODIGOC01.Name = "CCODIGOC01"
        Me.CCODIGOC01.ReadOnly = True
        Me.CCODIGOC01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CCODIGOC01.Width = 60
        '
        'CRAZONSO01
        '
        Me.CRAZONSO01.DataPropertyName = "CRAZONSO01"
        Me.CRAZONSO01.HeaderText = "Cliente"
        Me.CRAZONSO01.Name = "CRAZONSO01"
        Me.CRAZONSO01.ReadOnly = True
        Me.CRAZONSO01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CRAZONSO01.Width = 120
        '
        'CCODIGOP01
        '
        Me.CCODIGOP01.DataPropertyName = "CCODIGOP01"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CCODIGOP01.DefaultCellStyle = DataGridViewCellStyle4
        Me.CCODIGOP01.HeaderText = "Código Producto"
        Me.CCODIGOP01.Name = "CCODIGOP01"
        Me.CCODIGOP01.ReadOnly = True
        Me.CCODIGOP01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CCODIGOP01.Width = 60
        '
        'CNOMBREP01
        '
        Me.CNOMBREP01.DataPropertyName = "CNOMBREP01"
        Me.CNOMBREP01.HeaderText = "Producto"
        Me.CNOMBREP01.Name = "CNOMBREP01"
        Me.CNOMBREP01.ReadOnly = True
        Me.CNOMBREP01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CNOMBREP01.Width = 120
        '
        'DEPTO
        '
        Me.DEPTO.DataPropertyName = "DEPTO"
        Me.DEPTO.HeaderText = "Departamento"
        Me.DEPTO.Name = "DEPTO"
        Me.DEPTO.ReadOnly = True
        Me.DEPTO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DEPTO.Visible = False
        Me.DEPTO.Width = 120
        '
        'clave
        '
        Me.clave.DataPropertyName = "clave"
        Me.clave.HeaderText = "Edo. Actual"
        Me.clave.Name = "clave"
        Me.clave.ReadOnly = True
        Me.clave.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clave.Visible = False
        '
        'FECHA
        '
        Me.FECHA.DataPropertyName = "FECHA"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FECHA.DefaultCellStyle = DataGridViewCellStyle5
        Me.FECHA.HeaderText = "Fecha Mov."
        Me.FECHA.Name = "FECHA"
        Me.FECHA.ReadOnly = True
        Me.FECHA.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FECHA.Visible = False
        '
        'CIMPORTE01
        '
        Me.CIMPORTE01.DataPropertyName = "CIMPORTE01"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CIMPORTE01.DefaultCellStyle = DataGridViewCellStyle6
        Me.CIMPORTE01.HeaderText = "Uds Emp"
        Me.CIMPORTE01.Name = "CIMPORTE01"
        Me.CIMPORTE01.ReadOnly = True
        Me.CIMPORTE01.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CIMPORTE01.Visible = False
        Me.CIMPORTE01.Width = 80
        '
        'CFECHAEX01
        '
        Me.CFECHAEX01.DataPropertyName = "CFECHAEX01"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CFECHAEX01.DefaultCellStyle = DataGridViewCellStyle7
        Me.CFECHAEX01.HeaderText = "Fecha E"
        Me.CFECHAEX01.Name = "CFECHAEX01"
        Me.CFECHAEX01.ReadOnly = True
        Me.CFECHAEX01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CFECHAEX01.Visible = False
        Me.CFECHAEX01.Width = 122
        '
        'CUNIDADES
        '
        Me.CUNIDADES.DataPropertyName = "CUNIDADES"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CUNIDADES.DefaultCellStyle = DataGridViewCellStyle8
        Me.CUNIDADES.HeaderText = "Uds Solic"
        Me.CUNIDADES.Name = "CUNIDADES"
        Me.CUNIDADES.ReadOnly = True
        Me.CUNIDADES.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CUNIDADES.Visible = False
        Me.CUNIDADES.Width = 60
        '
        'CUNIDADE03
        '
        Me.CUNIDADE03.DataPropertyName = "CUNIDADE03"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CUNIDADE03.DefaultCellStyle = DataGridViewCellStyle9
        Me.CUNIDADE03.HeaderText = "Uds Pend"
        Me.CUNIDADE03.Name = "CUNIDADE03"
        Me.CUNIDADE03.ReadOnly = True
        Me.CUNIDADE03.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CUNIDADE03.Visible = False
        Me.CUNIDADE03.Width = 85
        '
        'ctotalun01
        '
        Me.ctotalun01.DataPropertyName = "ctotalun01"
        Me.ctotalun01.HeaderText = "ctotalun01"
        Me.ctotalun01.Name = "ctotalun01"
        Me.ctotalun01.ReadOnly = True
        Me.ctotalun01.Visible = False
        '
        'cunidade01
        '
        Me.cunidade01.DataPropertyName = "cunidade01"
        Me.cunidade01.HeaderText = "cunidade01"
        Me.cunidade01.Name = "cunidade01"
        Me.cunidade01.ReadOnly = True
        Me.cunidade01.Visible = False
        '
        'cPartida
        '
        Me.cPartida.DataPropertyName = "CNUMEROMOVIMIENTO"
        Me.cPartida.HeaderText = "Column1"
        Me.cPartida.Name = "cPartida"
        Me.cPartida.ReadOnly = True
        Me.cPartida.Visible = False
        '
        'cConceptoDocto
        '
        Me.cConceptoDocto.DataPropertyName = "CIDCONCEPTODOCUMENTO"
        Me.cConceptoDocto.HeaderText = "Concepto"
        Me.cConceptoDocto.Name = "cConceptoDocto"
        Me.cConceptoDocto.ReadOnly = True
        Me.cConceptoDocto.Visible = False
        '
        'dtpFFecha
        '
        Me.dtpFFecha.CustomFormat = "dd/MM/yyyy"
        Me.dtpFFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFFecha.Location = New System.Drawing.Point(301, 28)
        Me.dtpFFecha.Name = "dtpFFecha"
        Me.dtpFFecha.Size = New System.Drawing.Size(110, 20)
        Me.dtpFFecha.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(301, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "Fecha"
        '
        'rdoFVentas
        '
        Me.rdoFVentas.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoFVentas.Image = My.Resources.Resources.VentasT
        Me.rdoFVentas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoFVentas.Location = New System.Drawing.Point(628, 1)
        Me.rdoFVentas.Name = "rdoFVentas"
        Me.rdoFVentas.Size = New System.Drawing.Size(104, 25)
        Me.rdoFVentas.TabIndex = 8
        Me.rdoFVentas.Text = "    Ventas"
        Me.rdoFVentas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoFVentas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoFVentas.UseVisualStyleBackColor = True
        '
        'rdoFPlaneacion
        '
        Me.rdoFPlaneacion.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoFPlaneacion.Image = My.Resources.Resources.planea
        Me.rdoFPlaneacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoFPlaneacion.Location = New System.Drawing.Point(458, 0)
        Me.rdoFPlaneacion.Name = "rdoFPlaneacion"
        Me.rdoFPlaneacion.Size = New System.Drawing.Size(170, 27)
        Me.rdoFPlaneacion.TabIndex = 9
        Me.rdoFPlaneacion.Text = " Planeación"
        Me.rdoFPlaneacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoFPlaneacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoFPlaneacion.UseVisualStyleBackColor = True
        '
        'rdoFTesoreria
        '
        Me.rdoFTesoreria.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoFTesoreria.Image = My.Resources.Resources.credito
        Me.rdoFTesoreria.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoFTesoreria.Location = New System.Drawing.Point(160, 21)
        Me.rdoFTesoreria.Name = "rdoFTesoreria"
        Me.rdoFTesoreria.Size = New System.Drawing.Size(126, 25)
        Me.rdoFTesoreria.TabIndex = 10
        Me.rdoFTesoreria.Text = "  Tesorería"
        Me.rdoFTesoreria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoFTesoreria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoFTesoreria.UseVisualStyleBackColor = True
        '
        'rdoFEmbarques
        '
        Me.rdoFEmbarques.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoFEmbarques.Image = My.Resources.Resources.tranporte1
        Me.rdoFEmbarques.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoFEmbarques.Location = New System.Drawing.Point(-475, 5)
        Me.rdoFEmbarques.Name = "rdoFEmbarques"
        Me.rdoFEmbarques.Size = New System.Drawing.Size(135, 28)
        Me.rdoFEmbarques.TabIndex = 12
        Me.rdoFEmbarques.Text = " Embarques"
        Me.rdoFEmbarques.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoFEmbarques.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdoFEmbarques.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        '
        'dgvRepFolio
        '
        Me.dgvRepFolio.AllowUserToAddRows = False
        Me.dgvRepFolio.AllowUserToDeleteRows = False
        Me.dgvRepFolio.AllowUserToResizeColumns = False
        Me.dgvRepFolio.AllowUserToResizeRows = False
        Me.dgvRepFolio.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvRepFolio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRepFolio.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvRepFolio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRepFolio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn15})
        Me.dgvRepFolio.Location = New System.Drawing.Point(562, 556)
        Me.dgvRepFolio.Name = "dgvRepFolio"
        Me.dgvRepFolio.ReadOnly = True
        Me.dgvRepFolio.RowHeadersVisible = False
        Me.dgvRepFolio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvRepFolio.Size = New System.Drawing.Size(962, 133)
        Me.dgvRepFolio.StandardTab = True
        Me.dgvRepFolio.TabIndex = 2
        Me.dgvRepFolio.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "CFOLIO"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.NullValue = "0"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn13.HeaderText = "Folio"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.Width = 60
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "DEPTO"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn14.HeaderText = "Depto. Origen"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn14.Width = 120
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "clave"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn16.HeaderText = "Estado"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "FECHA"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn17.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "CRAZONSO01"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Cliente"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoSize = True
        Me.pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMenu.Controls.Add(Me.tstMenu)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlMenu.Location = New System.Drawing.Point(1, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1494, 35)
        Me.pnlMenu.TabIndex = 36
        '
        'tstMenu
        '
        Me.tstMenu.BackColor = System.Drawing.Color.Transparent
        Me.tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMenu.ImageScalingSize = New System.Drawing.Size(25, 25)
        Me.tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstConsultar, Me.tstExportar, Me.ToolStripSeparator6, Me.tstSalir})
        Me.tstMenu.Location = New System.Drawing.Point(0, 1)
        Me.tstMenu.Name = "tstMenu"
        Me.tstMenu.Size = New System.Drawing.Size(1494, 29)
        Me.tstMenu.TabIndex = 21
        Me.tstMenu.TabStop = True
        Me.tstMenu.Text = "ToolStrip1"
        '
        'tstConsultar
        '
        Me.tstConsultar.AutoToolTip = False
        Me.tstConsultar.Image = My.Resources.Resources.busca1
        Me.tstConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstConsultar.Name = "tstConsultar"
        Me.tstConsultar.Size = New System.Drawing.Size(76, 26)
        Me.tstConsultar.Text = "Consultar"
        Me.tstConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tstConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstConsultar.ToolTipText = "Consultar"
        '
        'tstExportar
        '
        Me.tstExportar.AutoToolTip = False
        Me.tstExportar.Image = My.Resources.Resources.tranporte1
        Me.tstExportar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstExportar.Name = "tstExportar"
        Me.tstExportar.Size = New System.Drawing.Size(76, 26)
        Me.tstExportar.Text = "Exportar"
        Me.tstExportar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tstExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstExportar.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'tstSalir
        '
        Me.tstSalir.AutoToolTip = False
        Me.tstSalir.Image = My.Resources.Resources.salir
        Me.tstSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSalir.Name = "tstSalir"
        Me.tstSalir.Size = New System.Drawing.Size(76, 26)
        Me.tstSalir.Text = "Salir"
        Me.tstSalir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSalir.ToolTipText = "Salir"
        '
        'pnlMsg
        '
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.lblMensajes)
        Me.pnlMsg.Location = New System.Drawing.Point(-4, 573)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(505, 23)
        Me.pnlMsg.TabIndex = 37
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.Image = My.Resources.Resources.Info
        Me.picMensajes.Location = New System.Drawing.Point(2, 1)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(21, 21)
        Me.picMensajes.TabIndex = 2
        Me.picMensajes.TabStop = False
        '
        'lblMensajes
        '
        Me.lblMensajes.AutoSize = True
        Me.lblMensajes.BackColor = System.Drawing.Color.Transparent
        Me.lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(3, Byte))
        Me.lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lblMensajes.Location = New System.Drawing.Point(25, 2)
        Me.lblMensajes.Name = "lblMensajes"
        Me.lblMensajes.Size = New System.Drawing.Size(13, 17)
        Me.lblMensajes.TabIndex = 1
        Me.lblMensajes.Text = "a"
        '
        'BackgroundWorker2
        '
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.dtpFFecha)
        Me.Panel3.Controls.Add(Me.rdoFVentas)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.rdoFTesoreria)
        Me.Panel3.Controls.Add(Me.rdoFPlaneacion)
        Me.Panel3.Controls.Add(Me.rdoFEmbarques)
        Me.Panel3.Location = New System.Drawing.Point(169, 493)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(767, 56)
        Me.Panel3.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(718, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 3137
        Me.Label1.Text = "Departamentos o Áreas"
        '
        'MTBM
        '
        Me.MTBM.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludeLiterals
        Me.MTBM.Location = New System.Drawing.Point(823, 21)
        Me.MTBM.Mask = "00/00/0000 00:00"
        Me.MTBM.Name = "MTBM"
        Me.MTBM.Size = New System.Drawing.Size(100, 20)
        Me.MTBM.TabIndex = 3134
        Me.MTBM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MTBM.ValidatingType = GetType(Date)
        '
        'txtEdoA
        '
        Me.txtEdoA.BackColor = System.Drawing.SystemColors.Control
        Me.txtEdoA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEdoA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEdoA.Enabled = False
        Me.txtEdoA.Location = New System.Drawing.Point(519, 17)
        Me.txtEdoA.Name = "txtEdoA"
        Me.txtEdoA.Size = New System.Drawing.Size(181, 20)
        Me.txtEdoA.TabIndex = 118
        Me.txtEdoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Location = New System.Drawing.Point(299, 83)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(105, 1)
        Me.Panel11.TabIndex = 257
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(303, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 179
        Me.Label5.Text = "Fecha Movimiento:"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Location = New System.Drawing.Point(525, 83)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(175, 21)
        Me.Panel10.TabIndex = 153
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(527, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "Estado Actual:"
        '
        'txtdepto
        '
        Me.txtdepto.BackColor = System.Drawing.SystemColors.Control
        Me.txtdepto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdepto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdepto.Enabled = False
        Me.txtdepto.Location = New System.Drawing.Point(187, 80)
        Me.txtdepto.Name = "txtdepto"
        Me.txtdepto.Size = New System.Drawing.Size(111, 20)
        Me.txtdepto.TabIndex = 919
        Me.txtdepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(185, 30)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(115, 21)
        Me.Panel9.TabIndex = 920
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(2, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 921
        Me.Label3.Text = "Departamento:"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.rbNF)
        Me.Panel8.Controls.Add(Me.rbDA)
        Me.Panel8.Location = New System.Drawing.Point(183, 55)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(117, 23)
        Me.Panel8.TabIndex = 949
        '
        'rbNF
        '
        Me.rbNF.AutoSize = True
        Me.rbNF.BackColor = System.Drawing.Color.White
        Me.rbNF.Location = New System.Drawing.Point(36, 4)
        Me.rbNF.Name = "rbNF"
        Me.rbNF.Size = New System.Drawing.Size(62, 17)
        Me.rbNF.TabIndex = 3
        Me.rbNF.TabStop = True
        Me.rbNF.Text = "No. Folio"
        Me.rbNF.UseVisualStyleBackColor = False
        '
        'rbDA
        '
        Me.rbDA.AutoSize = True
        Me.rbDA.BackColor = System.Drawing.Color.White
        Me.rbDA.Location = New System.Drawing.Point(4, 3)
        Me.rbDA.Name = "rbDA"
        Me.rbDA.Size = New System.Drawing.Size(120, 17)
        Me.rbDA.TabIndex = 2
        Me.rbDA.TabStop = True
        Me.rbDA.Text = "Departamentos o Areas"
        Me.rbDA.UseVisualStyleBackColor = False
        '
        'MTBE
        '
        Me.MTBE.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludeLiterals
        Me.MTBE.Location = New System.Drawing.Point(301, 54)
        Me.MTBE.Mask = "00/00/0000 00:00"
        Me.MTBE.Name = "MTBE"
        Me.MTBE.Size = New System.Drawing.Size(103, 20)
        Me.MTBE.TabIndex = 927
        Me.MTBE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MTBE.ValidatingType = GetType(Date)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(298, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 885
        Me.Label6.Text = "Fecha Entrega:"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Control
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.MTBE)
        Me.Panel12.Controls.Add(Me.MTBM)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Location = New System.Drawing.Point(298, 164)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(662, 100)
        Me.Panel12.TabIndex = 950
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.SystemColors.Control
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Controls.Add(Me.Label9)
        Me.Panel15.Controls.Add(Me.txtUS)
        Me.Panel15.Controls.Add(Me.txtUP)
        Me.Panel15.Controls.Add(Me.txtUE)
        Me.Panel15.Controls.Add(Me.Panel19)
        Me.Panel15.Controls.Add(Me.Panel18)
        Me.Panel15.Controls.Add(Me.Label8)
        Me.Panel15.Controls.Add(Me.Panel11)
        Me.Panel15.Location = New System.Drawing.Point(483, 428)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(477, 122)
        Me.Panel15.TabIndex = 952
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(96, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 17)
        Me.Label10.TabIndex = 3143
        Me.Label10.Text = "U. Pendientes por producir"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(150, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 3139
        Me.Label9.Text = "U. Solicitadas"
        '
        'txtUS
        '
        Me.txtUS.BackColor = System.Drawing.SystemColors.Control
        Me.txtUS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUS.Enabled = False
        Me.txtUS.Location = New System.Drawing.Point(12, 18)
        Me.txtUS.Name = "txtUS"
        Me.txtUS.Size = New System.Drawing.Size(123, 20)
        Me.txtUS.TabIndex = 3142
        Me.txtUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUP
        '
        Me.txtUP.BackColor = System.Drawing.SystemColors.Control
        Me.txtUP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUP.Enabled = False
        Me.txtUP.Location = New System.Drawing.Point(330, 49)
        Me.txtUP.Name = "txtUP"
        Me.txtUP.Size = New System.Drawing.Size(139, 56)
        Me.txtUP.TabIndex = 3141
        Me.txtUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUE
        '
        Me.txtUE.BackColor = System.Drawing.SystemColors.Control
        Me.txtUE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUE.Enabled = False
        Me.txtUE.Location = New System.Drawing.Point(153, 22)
        Me.txtUE.Name = "txtUE"
        Me.txtUE.Size = New System.Drawing.Size(81, 21)
        Me.txtUE.TabIndex = 3140
        Me.txtUE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Location = New System.Drawing.Point(173, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(152, 1)
        Me.Panel19.TabIndex = 3145
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Location = New System.Drawing.Point(330, 22)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(139, 21)
        Me.Panel18.TabIndex = 3142
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(358, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 3136
        Me.Label8.Text = "U. Empaquetadas"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.SystemColors.Control
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label3)
        Me.Panel16.Controls.Add(Me.Panel9)
        Me.Panel16.Controls.Add(Me.txtdepto)
        Me.Panel16.Controls.Add(Me.txtEdoA)
        Me.Panel16.Controls.Add(Me.Label4)
        Me.Panel16.Controls.Add(Me.Panel10)
        Me.Panel16.Location = New System.Drawing.Point(10, 414)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(452, 136)
        Me.Panel16.TabIndex = 3137
        '
        'txtFFolio
        '
        Me.txtFFolio.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFFolio.Location = New System.Drawing.Point(58, 2)
        Me.txtFFolio.Name = "txtFFolio"
        Me.txtFFolio.Size = New System.Drawing.Size(77, 20)
        Me.txtFFolio.TabIndex = 40
        Me.txtFFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Location = New System.Drawing.Point(4, 1)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(130, 23)
        Me.Panel14.TabIndex = 169
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnFolio)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtFFolio)
        Me.Panel2.Controls.Add(Me.Panel14)
        Me.Panel2.Location = New System.Drawing.Point(179, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(205, 27)
        Me.Panel2.TabIndex = 84
        '
        'btnFolio
        '
        Me.btnFolio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFolio.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFolio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnFolio.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolio.Location = New System.Drawing.Point(140, 1)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(60, 25)
        Me.btnFolio.TabIndex = 171
        Me.btnFolio.Text = "F3"
        Me.btnFolio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFolio.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(11, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "No. Folio:"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.txtNomPed)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.txtCodPed)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Location = New System.Drawing.Point(298, 101)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(397, 55)
        Me.Panel6.TabIndex = 3141
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(301, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 25)
        Me.Button1.TabIndex = 3145
        Me.Button1.Text = "F3"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(-230, 20)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(151, 1)
        Me.Panel7.TabIndex = 118
        '
        'txtNomPed
        '
        Me.txtNomPed.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomPed.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomPed.Enabled = False
        Me.txtNomPed.Location = New System.Drawing.Point(183, 20)
        Me.txtNomPed.Name = "txtNomPed"
        Me.txtNomPed.ReadOnly = True
        Me.txtNomPed.Size = New System.Drawing.Size(189, 20)
        Me.txtNomPed.TabIndex = 84
        Me.txtNomPed.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(18, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 2)
        Me.Panel1.TabIndex = 170
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(31, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 3137
        Me.Label11.Text = "Nombre"
        '
        'txtCodPed
        '
        Me.txtCodPed.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodPed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodPed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodPed.Location = New System.Drawing.Point(182, 21)
        Me.txtCodPed.Name = "txtCodPed"
        Me.txtCodPed.Size = New System.Drawing.Size(111, 20)
        Me.txtCodPed.TabIndex = 96
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(185, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "Código"
        '
        'FrmGen05
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1492, 698)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.dgvRepFolio)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.dgvReporte)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.Panel16)
        Me.Name = "FrmGen05"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estado de Pedidos"
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRepFolio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.tstMenu.ResumeLayout(False)
        Me.tstMenu.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
