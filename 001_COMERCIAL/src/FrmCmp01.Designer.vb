Partial Class FrmCmp01
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCmp01))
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.picMensajes = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.pnlOpciones = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblEdo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.grbEncabezado = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtMoneda = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cmbConceptoCom = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpFechaPed = New System.Windows.Forms.DateTimePicker()
        Me.bttnCodigo = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Txtserie = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dtpFechaEnt = New System.Windows.Forms.DateTimePicker()
        Me.dtpfechaVen = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFolio = New System.Windows.Forms.Button()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grbDetalle = New System.Windows.Forms.GroupBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.dtpFechaProd = New System.Windows.Forms.DateTimePicker()
        Me.PicCred = New System.Windows.Forms.PictureBox()
        Me.picDir = New System.Windows.Forms.PictureBox()
        Me.picRef = New System.Windows.Forms.PictureBox()
        Me.btnCred = New System.Windows.Forms.Button()
        Me.btnDir = New System.Windows.Forms.Button()
        Me.btnRef = New System.Windows.Forms.Button()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DgvCompras = New System.Windows.Forms.DataGridView()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.txtTotalProd = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.txtSub = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.bgwLlenar = New System.ComponentModel.BackgroundWorker()
        Me.pnlRef = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtobserv = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dtpFech1 = New System.Windows.Forms.DateTimePicker()
        Me.chkFecha = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkImp3 = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtImp3 = New System.Windows.Forms.TextBox()
        Me.chkImp2 = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtImp2 = New System.Windows.Forms.TextBox()
        Me.chkImp1 = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtImp1 = New System.Windows.Forms.TextBox()
        Me.chktxtext3 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtExt3 = New System.Windows.Forms.TextBox()
        Me.chkTxtExt2 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtExt2 = New System.Windows.Forms.TextBox()
        Me.chkOrdComp = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtExt1 = New System.Windows.Forms.TextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbBorrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAceptarRef = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlObserv = New System.Windows.Forms.Panel()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarObserv = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarObserv = New System.Windows.Forms.ToolStripButton()
        Me.txtObservDet = New System.Windows.Forms.TextBox()
        Me.grpNavegador = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTotalDoctos = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblContDoctos = New System.Windows.Forms.Label()
        Me.ptbAdelante = New System.Windows.Forms.PictureBox()
        Me.ptbAtras = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.dgvResumen = New System.Windows.Forms.DataGridView()
        Me.Cselec = New System.Windows.Forms.DataGridViewImageColumn()
        Me.lblGenera = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Materia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSelec2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodProv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ccodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cnombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Calmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ccantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cunidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cexistencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cprecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cneto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cdescuento1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cdescuento2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CporcenIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CcomVenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctexto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctexto2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctexto3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cfechaext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cimporte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cimporte2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cimporte3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cimporte4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Csegcont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cobserv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CidMov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.grbEncabezado.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.grbDetalle.SuspendLayout()
        CType(Me.PicCred, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.DgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotales.SuspendLayout()
        Me.pnlRef.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnlObserv.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.grpNavegador.SuspendLayout()
        CType(Me.ptbAdelante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbAtras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlMsg.Controls.Add(Me.lblEstado)
        Me.pnlMsg.Controls.Add(Me.picMensajes)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(259, 50)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(825, 35)
        Me.pnlMsg.TabIndex = 34
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Black
        Me.lblEstado.Location = New System.Drawing.Point(3, 2)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(73, 20)
        Me.lblEstado.TabIndex = 17
        Me.lblEstado.Text = "Estado"
        Me.lblEstado.Visible = False
        '
        'picMensajes
        '
        Me.picMensajes.BackColor = System.Drawing.Color.Transparent
        Me.picMensajes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMensajes.Image = My.Resources.Resources.loading
        Me.picMensajes.Location = New System.Drawing.Point(783, 5)
        Me.picMensajes.Name = "picMensajes"
        Me.picMensajes.Size = New System.Drawing.Size(26, 26)
        Me.picMensajes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMensajes.TabIndex = 6
        Me.picMensajes.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(144, 11)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(20, 16)
        Me.LblInfo.TabIndex = 5
        Me.LblInfo.Text = " "
        '
        'pnlOpciones
        '
        Me.pnlOpciones.AutoSize = True
        Me.pnlOpciones.BackgroundImage = My.Resources.Resources.BarraM
        Me.pnlOpciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlOpciones.Controls.Add(Me.Label11)
        Me.pnlOpciones.Controls.Add(Me.txtPwd)
        Me.pnlOpciones.Controls.Add(Me.Label12)
        Me.pnlOpciones.Controls.Add(Me.LblEdo)
        Me.pnlOpciones.Controls.Add(Me.ToolStrip1)
        Me.pnlOpciones.Location = New System.Drawing.Point(2, 11)
        Me.pnlOpciones.Name = "pnlOpciones"
        Me.pnlOpciones.Size = New System.Drawing.Size(1082, 36)
        Me.pnlOpciones.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(975, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Acceso"
        '
        'txtPwd
        '
        Me.txtPwd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPwd.Location = New System.Drawing.Point(1106, 17)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtPwd.Size = New System.Drawing.Size(75, 15)
        Me.txtPwd.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(493, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Estado"
        '
        'LblEdo
        '
        Me.LblEdo.BackColor = System.Drawing.Color.Transparent
        Me.LblEdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEdo.ForeColor = System.Drawing.Color.Red
        Me.LblEdo.Location = New System.Drawing.Point(537, 9)
        Me.LblEdo.Name = "LblEdo"
        Me.LblEdo.Size = New System.Drawing.Size(207, 20)
        Me.LblEdo.TabIndex = 21
        Me.LblEdo.Text = "Label11"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbNuevo, Me.ToolStripSeparator1, Me.tsbEliminar, Me.tsbCancelar, Me.tsbPrint, Me.tsbGuardar, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.TsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(16, 5)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip1.Size = New System.Drawing.Size(1082, 39)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsbNuevo
        '
        Me.TsbNuevo.Image = My.Resources.Resources.nuevo1
        Me.TsbNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbNuevo.Name = "TsbNuevo"
        Me.TsbNuevo.Size = New System.Drawing.Size(63, 36)
        Me.TsbNuevo.Text = "Nuevo"
        Me.TsbNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = My.Resources.Resources.eliminar2
        Me.tsbEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(56, 36)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = My.Resources.Resources.cancelar
        Me.tsbCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(66, 36)
        Me.tsbCancelar.Text = "Cancelar"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCancelar.ToolTipText = "Cancelar"
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print2
        Me.tsbPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(74, 36)
        Me.tsbPrint.Text = "Imprimir"
        Me.tsbPrint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPrint.Visible = False
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(68, 36)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.MatPri
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(53, 36)
        Me.ToolStripButton1.Text = "MRP"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolStripButton1.ToolTipText = "Obtener MRP"
        '
        'TsbSalir
        '
        Me.TsbSalir.Image = My.Resources.Resources.salir
        Me.TsbSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSalir.Name = "TsbSalir"
        Me.TsbSalir.Size = New System.Drawing.Size(49, 36)
        Me.TsbSalir.Text = "  Salir "
        Me.TsbSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'grbEncabezado
        '
        Me.grbEncabezado.Controls.Add(Me.Button2)
        Me.grbEncabezado.Controls.Add(Me.Panel1)
        Me.grbEncabezado.Controls.Add(Me.txtMoneda)
        Me.grbEncabezado.Controls.Add(Me.Label74)
        Me.grbEncabezado.Controls.Add(Me.cmbConceptoCom)
        Me.grbEncabezado.Controls.Add(Me.Label13)
        Me.grbEncabezado.Controls.Add(Me.txtTipo)
        Me.grbEncabezado.Controls.Add(Me.Panel13)
        Me.grbEncabezado.Controls.Add(Me.Label8)
        Me.grbEncabezado.Controls.Add(Me.dtpFechaPed)
        Me.grbEncabezado.Controls.Add(Me.bttnCodigo)
        Me.grbEncabezado.Controls.Add(Me.Panel6)
        Me.grbEncabezado.Controls.Add(Me.Panel3)
        Me.grbEncabezado.Controls.Add(Me.TxtNombre)
        Me.grbEncabezado.Controls.Add(Me.Panel11)
        Me.grbEncabezado.Controls.Add(Me.TxtCodigo)
        Me.grbEncabezado.Controls.Add(Me.Panel10)
        Me.grbEncabezado.Controls.Add(Me.Label5)
        Me.grbEncabezado.Controls.Add(Me.Label4)
        Me.grbEncabezado.Controls.Add(Me.Label3)
        Me.grbEncabezado.Location = New System.Drawing.Point(19, 88)
        Me.grbEncabezado.Name = "grbEncabezado"
        Me.grbEncabezado.Size = New System.Drawing.Size(1535, 150)
        Me.grbEncabezado.TabIndex = 37
        Me.grbEncabezado.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button2.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(620, 52)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(53, 19)
        Me.Button2.TabIndex = 173
        Me.Button2.Text = "F3"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(1115, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 126)
        Me.Panel1.TabIndex = 172
        '
        'txtMoneda
        '
        Me.txtMoneda.BackColor = System.Drawing.SystemColors.Control
        Me.txtMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoneda.Location = New System.Drawing.Point(490, 57)
        Me.txtMoneda.Name = "txtMoneda"
        Me.txtMoneda.Size = New System.Drawing.Size(126, 13)
        Me.txtMoneda.TabIndex = 171
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label74.Location = New System.Drawing.Point(690, 57)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(56, 13)
        Me.Label74.TabIndex = 170
        Me.Label74.Text = "Concepto"
        '
        'cmbConceptoCom
        '
        Me.cmbConceptoCom.BackColor = System.Drawing.SystemColors.Control
        Me.cmbConceptoCom.DisplayMember = "Cnombrec01"
        Me.cmbConceptoCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConceptoCom.FormattingEnabled = True
        Me.cmbConceptoCom.ItemHeight = 13
        Me.cmbConceptoCom.Location = New System.Drawing.Point(750, 54)
        Me.cmbConceptoCom.Name = "cmbConceptoCom"
        Me.cmbConceptoCom.Size = New System.Drawing.Size(326, 21)
        Me.cmbConceptoCom.TabIndex = 167
        Me.cmbConceptoCom.ValueMember = "Ccodigoc01"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(230, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 13)
        Me.Label13.TabIndex = 169
        Me.Label13.Text = "Tipo de Cambio"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Location = New System.Drawing.Point(330, 53)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(84, 22)
        Me.Panel13.TabIndex = 164
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTipo.Location = New System.Drawing.Point(331, 54)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(82, 20)
        Me.txtTipo.TabIndex = 165
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(430, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 163
        Me.Label8.Text = "Moneda"
        '
        'dtpFechaPed
        '
        Me.dtpFechaPed.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        Me.dtpFechaPed.Location = New System.Drawing.Point(70, 54)
        Me.dtpFechaPed.Name = "dtpFechaPed"
        Me.dtpFechaPed.Size = New System.Drawing.Size(143, 20)
        Me.dtpFechaPed.TabIndex = 161
        '
        'bttnCodigo
        '
        Me.bttnCodigo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.bttnCodigo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bttnCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.bttnCodigo.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.bttnCodigo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bttnCodigo.Location = New System.Drawing.Point(165, 14)
        Me.bttnCodigo.Name = "bttnCodigo"
        Me.bttnCodigo.Size = New System.Drawing.Size(42, 24)
        Me.bttnCodigo.TabIndex = 146
        Me.bttnCodigo.Text = "F3"
        Me.bttnCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnCodigo.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel6.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(1120, 20)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(413, 24)
        Me.Panel6.TabIndex = 168
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Compra"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Txtserie)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.dtpFechaEnt)
        Me.Panel3.Controls.Add(Me.dtpfechaVen)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.txtFolio)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.btnFolio)
        Me.Panel3.Location = New System.Drawing.Point(10, 85)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1100, 55)
        Me.Panel3.TabIndex = 162
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(270, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(60, 19)
        Me.Panel4.TabIndex = 172
        '
        'Txtserie
        '
        Me.Txtserie.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Txtserie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtserie.Location = New System.Drawing.Point(275, 8)
        Me.Txtserie.Name = "Txtserie"
        Me.Txtserie.Size = New System.Drawing.Size(48, 13)
        Me.Txtserie.TabIndex = 171
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(235, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 170
        Me.Label21.Text = "Serie"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(345, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 17)
        Me.Label16.TabIndex = 155
        Me.Label16.Text = "F. Recepción"
        '
        'dtpFechaEnt
        '
        Me.dtpFechaEnt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaEnt.Location = New System.Drawing.Point(425, 5)
        Me.dtpFechaEnt.Name = "dtpFechaEnt"
        Me.dtpFechaEnt.Size = New System.Drawing.Size(121, 20)
        Me.dtpFechaEnt.TabIndex = 149
        '
        'dtpfechaVen
        '
        Me.dtpfechaVen.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfechaVen.Location = New System.Drawing.Point(640, 5)
        Me.dtpfechaVen.Name = "dtpfechaVen"
        Me.dtpfechaVen.Size = New System.Drawing.Size(121, 20)
        Me.dtpfechaVen.TabIndex = 160
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(5, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 158
        Me.Label10.Text = "Folio"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Location = New System.Drawing.Point(48, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(100, 19)
        Me.Panel5.TabIndex = 154
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(560, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 156
        Me.Label2.Text = "F. Vencimiento"
        '
        'btnFolio
        '
        Me.btnFolio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFolio.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFolio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnFolio.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolio.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFolio.Location = New System.Drawing.Point(155, 5)
        Me.btnFolio.Name = "btnFolio"
        Me.btnFolio.Size = New System.Drawing.Size(66, 20)
        Me.btnFolio.TabIndex = 150
        Me.btnFolio.Text = "F3"
        Me.btnFolio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolio.UseVisualStyleBackColor = False
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFolio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolio.Location = New System.Drawing.Point(50, 8)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(97, 13)
        Me.txtFolio.TabIndex = 148
        Me.txtFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Location = New System.Drawing.Point(268, 18)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(340, 18)
        Me.Panel11.TabIndex = 165
        '
        'TxtNombre
        '
        Me.TxtNombre.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNombre.Enabled = False
        Me.TxtNombre.Location = New System.Drawing.Point(270, 20)
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Size = New System.Drawing.Size(336, 14)
        Me.TxtNombre.TabIndex = 147
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(68, 18)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(94, 17)
        Me.Panel10.TabIndex = 166
        '
        'TxtCodigo
        '
        Me.TxtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.TxtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCodigo.Location = New System.Drawing.Point(70, 20)
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.Size = New System.Drawing.Size(90, 13)
        Me.TxtCodigo.TabIndex = 167
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(215, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = "Nombre"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(10, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Código"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(10, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Fecha"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button1.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(649, 168)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(46, 17)
        Me.Button1.TabIndex = 196
        Me.Button1.Text = "F3"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'grbDetalle
        '
        Me.grbDetalle.Controls.Add(Me.Label65)
        Me.grbDetalle.Controls.Add(Me.dtpFechaProd)
        Me.grbDetalle.Controls.Add(Me.PicCred)
        Me.grbDetalle.Controls.Add(Me.picDir)
        Me.grbDetalle.Controls.Add(Me.picRef)
        Me.grbDetalle.Controls.Add(Me.btnCred)
        Me.grbDetalle.Controls.Add(Me.btnDir)
        Me.grbDetalle.Controls.Add(Me.btnRef)
        Me.grbDetalle.Controls.Add(Me.btnGrid)
        Me.grbDetalle.Controls.Add(Me.Panel8)
        Me.grbDetalle.Controls.Add(Me.DgvCompras)
        Me.grbDetalle.Enabled = False
        Me.grbDetalle.Location = New System.Drawing.Point(19, 240)
        Me.grbDetalle.Name = "grbDetalle"
        Me.grbDetalle.Size = New System.Drawing.Size(1375, 299)
        Me.grbDetalle.TabIndex = 173
        Me.grbDetalle.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Red
        Me.Label65.Location = New System.Drawing.Point(808, 23)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(150, 13)
        Me.Label65.TabIndex = 199
        Me.Label65.Text = "Supr. Elimina registro"
        '
        'dtpFechaProd
        '
        Me.dtpFechaProd.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        Me.dtpFechaProd.Location = New System.Drawing.Point(459, 84)
        Me.dtpFechaProd.Name = "dtpFechaProd"
        Me.dtpFechaProd.Size = New System.Drawing.Size(163, 20)
        Me.dtpFechaProd.TabIndex = 198
        Me.dtpFechaProd.Visible = False
        '
        'PicCred
        '
        Me.PicCred.Image = My.Resources.Resources.tick_circle
        Me.PicCred.Location = New System.Drawing.Point(111, 52)
        Me.PicCred.Name = "PicCred"
        Me.PicCred.Size = New System.Drawing.Size(15, 15)
        Me.PicCred.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCred.TabIndex = 197
        Me.PicCred.TabStop = False
        Me.PicCred.Visible = False
        '
        'picDir
        '
        Me.picDir.Image = My.Resources.Resources.tick_circle
        Me.picDir.Location = New System.Drawing.Point(273, 147)
        Me.picDir.Name = "picDir"
        Me.picDir.Size = New System.Drawing.Size(20, 20)
        Me.picDir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDir.TabIndex = 196
        Me.picDir.TabStop = False
        Me.picDir.Visible = False
        '
        'picRef
        '
        Me.picRef.Image = My.Resources.Resources.tick_circle
        Me.picRef.Location = New System.Drawing.Point(404, 149)
        Me.picRef.Name = "picRef"
        Me.picRef.Size = New System.Drawing.Size(51, 40)
        Me.picRef.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRef.TabIndex = 195
        Me.picRef.TabStop = False
        Me.picRef.Visible = False
        '
        'btnCred
        '
        Me.btnCred.Enabled = False
        Me.btnCred.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCred.Image = My.Resources.Resources.credit_card
        Me.btnCred.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCred.Location = New System.Drawing.Point(31, -35)
        Me.btnCred.Name = "btnCred"
        Me.btnCred.Size = New System.Drawing.Size(68, 43)
        Me.btnCred.TabIndex = 194
        Me.btnCred.UseVisualStyleBackColor = True
        Me.btnCred.Visible = False
        '
        'btnDir
        '
        Me.btnDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDir.Image = My.Resources.Resources.paper_bag_label
        Me.btnDir.Location = New System.Drawing.Point(297, 223)
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(55, 19)
        Me.btnDir.TabIndex = 194
        Me.btnDir.UseVisualStyleBackColor = True
        Me.btnDir.Visible = False
        '
        'btnRef
        '
        Me.btnRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRef.Image = My.Resources.Resources.edit_signiture
        Me.btnRef.Location = New System.Drawing.Point(295, 165)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(85, 25)
        Me.btnRef.TabIndex = 193
        Me.btnRef.UseVisualStyleBackColor = True
        Me.btnRef.Visible = False
        '
        'btnGrid
        '
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGrid.Location = New System.Drawing.Point(-21, 231)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(94, 17)
        Me.btnGrid.TabIndex = 192
        Me.btnGrid.UseVisualStyleBackColor = True
        Me.btnGrid.Visible = False
        '
        'Panel8
        '
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(13, 11)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(199, 26)
        Me.Panel8.TabIndex = 60
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(4, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(189, 16)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "Detalles de Documento"
        '
        'DgvCompras
        '
        Me.DgvCompras.AllowUserToAddRows = False
        Me.DgvCompras.AllowUserToDeleteRows = False
        Me.DgvCompras.AllowUserToResizeColumns = False
        Me.DgvCompras.AllowUserToResizeRows = False
        Me.DgvCompras.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DgvCompras.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCompras.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ccodigo, Me.Cnombre, Me.Calmacen, Me.Ccantidad, Me.Cunidad, Me.Cexistencias, Me.Cprecio, Me.Cneto, Me.Cdescuento1, Me.Cdescuento2, Me.CporcenIva, Me.CIva, Me.Ctotal, Me.CReferencia, Me.CcomVenta, Me.Ctexto1, Me.Ctexto2, Me.Ctexto3, Me.Cfechaext, Me.Cimporte1, Me.Cimporte2, Me.Cimporte3, Me.Cimporte4, Me.Csegcont, Me.Cobserv, Me.CidMov})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCompras.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvCompras.Location = New System.Drawing.Point(90, 40)
        Me.DgvCompras.Name = "DgvCompras"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvCompras.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvCompras.RowHeadersVisible = False
        Me.DgvCompras.RowHeadersWidth = 27
        Me.DgvCompras.Size = New System.Drawing.Size(1284, 240)
        Me.DgvCompras.TabIndex = 42
        '
        'pnlTotales
        '
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.Label73)
        Me.pnlTotales.Controls.Add(Me.Label70)
        Me.pnlTotales.Controls.Add(Me.txtDesc)
        Me.pnlTotales.Controls.Add(Me.Panel36)
        Me.pnlTotales.Controls.Add(Me.txtTotalProd)
        Me.pnlTotales.Controls.Add(Me.Label60)
        Me.pnlTotales.Controls.Add(Me.Panel2)
        Me.pnlTotales.Controls.Add(Me.txtTotal)
        Me.pnlTotales.Controls.Add(Me.txtIva)
        Me.pnlTotales.Controls.Add(Me.txtSub)
        Me.pnlTotales.Controls.Add(Me.Label17)
        Me.pnlTotales.Controls.Add(Me.Label18)
        Me.pnlTotales.Controls.Add(Me.Label19)
        Me.pnlTotales.Controls.Add(Me.Label71)
        Me.pnlTotales.Location = New System.Drawing.Point(19, 639)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(1535, 107)
        Me.pnlTotales.TabIndex = 174
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(1005, 64)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(23, 20)
        Me.Label73.TabIndex = 172
        Me.Label73.Text = "+"
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(1096, 20)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(99, 28)
        Me.Label70.TabIndex = 37
        Me.Label70.Text = "Total descuento"
        '
        'txtDesc
        '
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesc.Enabled = False
        Me.txtDesc.Location = New System.Drawing.Point(1082, 51)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(113, 13)
        Me.txtDesc.TabIndex = 70
        Me.txtDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel36
        '
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Location = New System.Drawing.Point(1064, 67)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(141, 17)
        Me.Panel36.TabIndex = 171
        '
        'txtTotalProd
        '
        Me.txtTotalProd.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalProd.Enabled = False
        Me.txtTotalProd.Location = New System.Drawing.Point(828, 66)
        Me.txtTotalProd.Name = "txtTotalProd"
        Me.txtTotalProd.Size = New System.Drawing.Size(139, 15)
        Me.txtTotalProd.TabIndex = 50
        Me.txtTotalProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(829, 19)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(137, 34)
        Me.Label60.TabIndex = 36
        Me.Label60.Text = "Total de productos"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(1061, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(158, 63)
        Me.Panel2.TabIndex = 79
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(131, 35)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(127, 18)
        Me.txtTotal.TabIndex = 80
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIva
        '
        Me.txtIva.BackColor = System.Drawing.SystemColors.Control
        Me.txtIva.Enabled = False
        Me.txtIva.Location = New System.Drawing.Point(900, 85)
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(112, 11)
        Me.txtIva.TabIndex = 77
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSub
        '
        Me.txtSub.BackColor = System.Drawing.SystemColors.Control
        Me.txtSub.Enabled = False
        Me.txtSub.Location = New System.Drawing.Point(131, 10)
        Me.txtSub.Name = "txtSub"
        Me.txtSub.Size = New System.Drawing.Size(199, 14)
        Me.txtSub.TabIndex = 74
        Me.txtSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 21)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Total"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(788, 79)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(115, 28)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Total impuesto"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(11, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(119, 17)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Subtotal"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(1033, 51)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(21, 20)
        Me.Label71.TabIndex = 71
        Me.Label71.Text = "-"
        '
        'bgwLlenar
        '
        '
        'pnlRef
        '
        Me.pnlRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRef.Controls.Add(Me.TabControl1)
        Me.pnlRef.Controls.Add(Me.Panel20)
        Me.pnlRef.Location = New System.Drawing.Point(1762, 464)
        Me.pnlRef.Name = "pnlRef"
        Me.pnlRef.Size = New System.Drawing.Size(1214, 310)
        Me.pnlRef.TabIndex = 176
        Me.pnlRef.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 25)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1197, 271)
        Me.TabControl1.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtobserv)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtRef)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1189, 245)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ref.  y Observ."
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label24.Location = New System.Drawing.Point(75, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Observación"
        '
        'txtobserv
        '
        Me.txtobserv.Location = New System.Drawing.Point(131, 91)
        Me.txtobserv.Multiline = True
        Me.txtobserv.Name = "txtobserv"
        Me.txtobserv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobserv.Size = New System.Drawing.Size(1039, 138)
        Me.txtobserv.TabIndex = 52
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(85, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 13)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Referencia"
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(26, 31)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(1144, 20)
        Me.txtRef.TabIndex = 51
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dtpFech1)
        Me.TabPage2.Controls.Add(Me.chkFecha)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.chkImp3)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.txtImp3)
        Me.TabPage2.Controls.Add(Me.chkImp2)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.txtImp2)
        Me.TabPage2.Controls.Add(Me.chkImp1)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.txtImp1)
        Me.TabPage2.Controls.Add(Me.chktxtext3)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtExt3)
        Me.TabPage2.Controls.Add(Me.chkTxtExt2)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtExt2)
        Me.TabPage2.Controls.Add(Me.chkOrdComp)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtExt1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1189, 245)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Campos Extras"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dtpFech1
        '
        Me.dtpFech1.Enabled = False
        Me.dtpFech1.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        Me.dtpFech1.Location = New System.Drawing.Point(770, 147)
        Me.dtpFech1.Name = "dtpFech1"
        Me.dtpFech1.Size = New System.Drawing.Size(271, 20)
        Me.dtpFech1.TabIndex = 168
        '
        'chkFecha
        '
        Me.chkFecha.AutoSize = True
        Me.chkFecha.Location = New System.Drawing.Point(627, 140)
        Me.chkFecha.Name = "chkFecha"
        Me.chkFecha.Size = New System.Drawing.Size(15, 14)
        Me.chkFecha.TabIndex = 167
        Me.chkFecha.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label37.Location = New System.Drawing.Point(494, 147)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 166
        Me.Label37.Text = "Fecha ext."
        '
        'chkImp3
        '
        Me.chkImp3.AutoSize = True
        Me.chkImp3.Location = New System.Drawing.Point(1065, 82)
        Me.chkImp3.Name = "chkImp3"
        Me.chkImp3.Size = New System.Drawing.Size(15, 14)
        Me.chkImp3.TabIndex = 165
        Me.chkImp3.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label36.Location = New System.Drawing.Point(942, 83)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(69, 13)
        Me.Label36.TabIndex = 164
        Me.Label36.Text = "Importe 03"
        '
        'txtImp3
        '
        Me.txtImp3.Enabled = False
        Me.txtImp3.Location = New System.Drawing.Point(941, 81)
        Me.txtImp3.Name = "txtImp3"
        Me.txtImp3.Size = New System.Drawing.Size(120, 20)
        Me.txtImp3.TabIndex = 163
        Me.txtImp3.Text = "0"
        Me.txtImp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkImp2
        '
        Me.chkImp2.AutoSize = True
        Me.chkImp2.Location = New System.Drawing.Point(631, 112)
        Me.chkImp2.Name = "chkImp2"
        Me.chkImp2.Size = New System.Drawing.Size(15, 14)
        Me.chkImp2.TabIndex = 162
        Me.chkImp2.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label35.Location = New System.Drawing.Point(502, 117)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(69, 13)
        Me.Label35.TabIndex = 161
        Me.Label35.Text = "Importe 02"
        '
        'txtImp2
        '
        Me.txtImp2.Enabled = False
        Me.txtImp2.Location = New System.Drawing.Point(613, 115)
        Me.txtImp2.Name = "txtImp2"
        Me.txtImp2.Size = New System.Drawing.Size(420, 20)
        Me.txtImp2.TabIndex = 160
        Me.txtImp2.Text = "0"
        Me.txtImp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkImp1
        '
        Me.chkImp1.AutoSize = True
        Me.chkImp1.Location = New System.Drawing.Point(1065, 49)
        Me.chkImp1.Name = "chkImp1"
        Me.chkImp1.Size = New System.Drawing.Size(15, 14)
        Me.chkImp1.TabIndex = 158
        Me.chkImp1.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(911, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(75, 13)
        Me.Label34.TabIndex = 157
        Me.Label34.Text = "Importe 01"
        '
        'txtImp1
        '
        Me.txtImp1.Enabled = False
        Me.txtImp1.Location = New System.Drawing.Point(809, 47)
        Me.txtImp1.Name = "txtImp1"
        Me.txtImp1.Size = New System.Drawing.Size(252, 20)
        Me.txtImp1.TabIndex = 159
        Me.txtImp1.Text = "0"
        Me.txtImp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chktxtext3
        '
        Me.chktxtext3.AutoSize = True
        Me.chktxtext3.Location = New System.Drawing.Point(107, 85)
        Me.chktxtext3.Name = "chktxtext3"
        Me.chktxtext3.Size = New System.Drawing.Size(15, 14)
        Me.chktxtext3.TabIndex = 156
        Me.chktxtext3.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(22, 83)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(79, 13)
        Me.Label27.TabIndex = 155
        Me.Label27.Text = "Texto Ext. 3"
        '
        'txtExt3
        '
        Me.txtExt3.Enabled = False
        Me.txtExt3.Location = New System.Drawing.Point(19, 81)
        Me.txtExt3.Name = "txtExt3"
        Me.txtExt3.Size = New System.Drawing.Size(85, 20)
        Me.txtExt3.TabIndex = 154
        '
        'chkTxtExt2
        '
        Me.chkTxtExt2.AutoSize = True
        Me.chkTxtExt2.Location = New System.Drawing.Point(363, 53)
        Me.chkTxtExt2.Name = "chkTxtExt2"
        Me.chkTxtExt2.Size = New System.Drawing.Size(15, 14)
        Me.chkTxtExt2.TabIndex = 153
        Me.chkTxtExt2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(274, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 13)
        Me.Label26.TabIndex = 152
        Me.Label26.Text = "Texto Ext. 2"
        '
        'txtExt2
        '
        Me.txtExt2.Enabled = False
        Me.txtExt2.Location = New System.Drawing.Point(279, 48)
        Me.txtExt2.Name = "txtExt2"
        Me.txtExt2.Size = New System.Drawing.Size(98, 20)
        Me.txtExt2.TabIndex = 151
        '
        'chkOrdComp
        '
        Me.chkOrdComp.AutoSize = True
        Me.chkOrdComp.Location = New System.Drawing.Point(897, 146)
        Me.chkOrdComp.Name = "chkOrdComp"
        Me.chkOrdComp.Size = New System.Drawing.Size(15, 14)
        Me.chkOrdComp.TabIndex = 150
        Me.chkOrdComp.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(776, 154)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(82, 13)
        Me.Label25.TabIndex = 149
        Me.Label25.Text = "Ord. Compra"
        '
        'txtExt1
        '
        Me.txtExt1.Enabled = False
        Me.txtExt1.Location = New System.Drawing.Point(113, 15)
        Me.txtExt1.Name = "txtExt1"
        Me.txtExt1.Size = New System.Drawing.Size(667, 20)
        Me.txtExt1.TabIndex = 148
        '
        'Panel20
        '
        Me.Panel20.AutoSize = True
        Me.Panel20.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel20.Controls.Add(Me.Label22)
        Me.Panel20.Controls.Add(Me.ToolStrip2)
        Me.Panel20.Location = New System.Drawing.Point(5, 4)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(1204, 20)
        Me.Panel20.TabIndex = 47
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label22.Location = New System.Drawing.Point(162, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(887, 17)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Referencias, Observaciones y Campos extras del documento"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBorrar, Me.ToolStripSeparator3, Me.tsbAceptarRef, Me.ToolStripButton3, Me.tsbRefSalir, Me.ToolStripSeparator6})
        Me.ToolStrip2.Location = New System.Drawing.Point(26, 1)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip2.Size = New System.Drawing.Size(1071, 34)
        Me.ToolStrip2.TabIndex = 16
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbBorrar
        '
        Me.tsbBorrar.Image = My.Resources.Resources.eraser
        Me.tsbBorrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBorrar.Name = "tsbBorrar"
        Me.tsbBorrar.Size = New System.Drawing.Size(70, 31)
        Me.tsbBorrar.Text = "Borrar"
        Me.tsbBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbBorrar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.tsbBorrar.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 34)
        '
        'tsbAceptarRef
        '
        Me.tsbAceptarRef.Image = My.Resources.Resources.tick
        Me.tsbAceptarRef.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbAceptarRef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarRef.Name = "tsbAceptarRef"
        Me.tsbAceptarRef.Size = New System.Drawing.Size(77, 31)
        Me.tsbAceptarRef.Text = "Aceptar"
        Me.tsbAceptarRef.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.cross
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(74, 31)
        Me.ToolStripButton3.Text = "Cancelar"
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsbRefSalir
        '
        Me.tsbRefSalir.Image = CType(resources.GetObject("tsbRefSalir.Image"), System.Drawing.Image)
        Me.tsbRefSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbRefSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefSalir.Name = "tsbRefSalir"
        Me.tsbRefSalir.Size = New System.Drawing.Size(62, 31)
        Me.tsbRefSalir.Text = "  Salir "
        Me.tsbRefSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbRefSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tsbRefSalir.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 34)
        '
        'pnlObserv
        '
        Me.pnlObserv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlObserv.Controls.Add(Me.Label69)
        Me.pnlObserv.Controls.Add(Me.ToolStrip5)
        Me.pnlObserv.Controls.Add(Me.txtObservDet)
        Me.pnlObserv.Location = New System.Drawing.Point(1006, 241)
        Me.pnlObserv.Name = "pnlObserv"
        Me.pnlObserv.Size = New System.Drawing.Size(466, 108)
        Me.pnlObserv.TabIndex = 180
        Me.pnlObserv.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label69.Location = New System.Drawing.Point(347, 2)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(112, 12)
        Me.Label69.TabIndex = 60
        Me.Label69.Text = "Insert aceptar / Esc. cancelar"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip5.BackgroundImage = My.Resources.Resources.degradado2
        Me.ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarObserv, Me.tsbCancelarObserv})
        Me.ToolStrip5.Location = New System.Drawing.Point(351, -4)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip5.Size = New System.Drawing.Size(109, 36)
        Me.ToolStrip5.TabIndex = 61
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'tsbAceptarObserv
        '
        Me.tsbAceptarObserv.Image = CType(resources.GetObject("tsbAceptarObserv.Image"), System.Drawing.Image)
        Me.tsbAceptarObserv.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbAceptarObserv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarObserv.Name = "tsbAceptarObserv"
        Me.tsbAceptarObserv.Size = New System.Drawing.Size(70, 32)
        Me.tsbAceptarObserv.Text = "Aceptar"
        Me.tsbAceptarObserv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'tsbCancelarObserv
        '
        Me.tsbCancelarObserv.Image = CType(resources.GetObject("tsbCancelarObserv.Image"), System.Drawing.Image)
        Me.tsbCancelarObserv.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbCancelarObserv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarObserv.Name = "tsbCancelarObserv"
        Me.tsbCancelarObserv.Size = New System.Drawing.Size(60, 32)
        Me.tsbCancelarObserv.Text = "Cancelar"
        Me.tsbCancelarObserv.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbCancelarObserv.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'txtObservDet
        '
        Me.txtObservDet.Location = New System.Drawing.Point(3, 28)
        Me.txtObservDet.Multiline = True
        Me.txtObservDet.Name = "txtObservDet"
        Me.txtObservDet.Size = New System.Drawing.Size(457, 75)
        Me.txtObservDet.TabIndex = 29
        '
        'grpNavegador
        '
        Me.grpNavegador.Controls.Add(Me.Label15)
        Me.grpNavegador.Controls.Add(Me.lblTotalDoctos)
        Me.grpNavegador.Controls.Add(Me.Label7)
        Me.grpNavegador.Controls.Add(Me.lblContDoctos)
        Me.grpNavegador.Controls.Add(Me.ptbAdelante)
        Me.grpNavegador.Controls.Add(Me.ptbAtras)
        Me.grpNavegador.Location = New System.Drawing.Point(544, 575)
        Me.grpNavegador.Name = "grpNavegador"
        Me.grpNavegador.Size = New System.Drawing.Size(521, 58)
        Me.grpNavegador.TabIndex = 181
        Me.grpNavegador.TabStop = False
        Me.grpNavegador.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label15.Location = New System.Drawing.Point(20, 2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(393, 31)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Documentos para orden de compras"
        '
        'lblTotalDoctos
        '
        Me.lblTotalDoctos.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalDoctos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDoctos.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTotalDoctos.Location = New System.Drawing.Point(334, 32)
        Me.lblTotalDoctos.Name = "lblTotalDoctos"
        Me.lblTotalDoctos.Size = New System.Drawing.Size(50, 21)
        Me.lblTotalDoctos.TabIndex = 14
        Me.lblTotalDoctos.Text = "9999"
        Me.lblTotalDoctos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(269, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 23)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "de"
        '
        'lblContDoctos
        '
        Me.lblContDoctos.BackColor = System.Drawing.Color.Transparent
        Me.lblContDoctos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContDoctos.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblContDoctos.Location = New System.Drawing.Point(223, 29)
        Me.lblContDoctos.Name = "lblContDoctos"
        Me.lblContDoctos.Size = New System.Drawing.Size(42, 24)
        Me.lblContDoctos.TabIndex = 11
        Me.lblContDoctos.Text = "9999"
        Me.lblContDoctos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ptbAdelante
        '
        Me.ptbAdelante.Image = My.Resources.Resources.Forward
        Me.ptbAdelante.Location = New System.Drawing.Point(413, 32)
        Me.ptbAdelante.Name = "ptbAdelante"
        Me.ptbAdelante.Size = New System.Drawing.Size(73, 18)
        Me.ptbAdelante.TabIndex = 10
        Me.ptbAdelante.TabStop = False
        '
        'ptbAtras
        '
        Me.ptbAtras.Image = My.Resources.Resources.Backward
        Me.ptbAtras.Location = New System.Drawing.Point(172, 11)
        Me.ptbAtras.Name = "ptbAtras"
        Me.ptbAtras.Size = New System.Drawing.Size(45, 63)
        Me.ptbAtras.TabIndex = 4
        Me.ptbAtras.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.dgvResumen)
        Me.Panel7.Controls.Add(Me.lblGenera)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Location = New System.Drawing.Point(262, 795)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1155, 231)
        Me.Panel7.TabIndex = 182
        Me.Panel7.Visible = False
        '
        'dgvResumen
        '
        Me.dgvResumen.AllowUserToAddRows = False
        Me.dgvResumen.AllowUserToDeleteRows = False
        Me.dgvResumen.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvResumen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Materia, Me.Cantidad, Me.Cselec, Me.cSelec2, Me.cCodProv})
        Me.dgvResumen.Location = New System.Drawing.Point(146, 51)
        Me.dgvResumen.Name = "dgvResumen"
        Me.dgvResumen.RowHeadersVisible = False
        Me.dgvResumen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResumen.Size = New System.Drawing.Size(859, 145)
        Me.dgvResumen.TabIndex = 165
        '
        'Cselec
        '
        Me.Cselec.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cselec.HeaderText = "Selec."
        Me.Cselec.Name = "Cselec"
        Me.Cselec.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'lblGenera
        '
        Me.lblGenera.BackColor = System.Drawing.Color.Transparent
        Me.lblGenera.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGenera.Location = New System.Drawing.Point(416, 3)
        Me.lblGenera.Name = "lblGenera"
        Me.lblGenera.Size = New System.Drawing.Size(643, 41)
        Me.lblGenera.TabIndex = 165
        Me.lblGenera.Text = "Los siguientes productos estan asociados con dos o más proveedores "
        '
        'Panel9
        '
        Me.Panel9.AutoSize = True
        Me.Panel9.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel9.Controls.Add(Me.Label38)
        Me.Panel9.Controls.Add(Me.ToolStrip3)
        Me.Panel9.Location = New System.Drawing.Point(1, 1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1150, 26)
        Me.Panel9.TabIndex = 58
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label38.Location = New System.Drawing.Point(487, 12)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(374, 16)
        Me.Label38.TabIndex = 29
        Me.Label38.Text = "Generación de Orden de compra"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripSeparator5})
        Me.ToolStrip3.Location = New System.Drawing.Point(1, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ToolStrip3.Size = New System.Drawing.Size(1145, 34)
        Me.ToolStrip3.TabIndex = 16
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.eraser
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(73, 31)
        Me.ToolStripButton2.Text = "Borrar"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 34)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.tick
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(79, 31)
        Me.ToolStripButton4.Text = "Aceptar"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.cross
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(67, 33)
        Me.ToolStripButton5.Text = "Cancelar"
        Me.ToolStripButton5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(73, 31)
        Me.ToolStripButton6.Text = "  Salir "
        Me.ToolStripButton6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 34)
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn3.HeaderText = "Almacén"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 65
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Unidad"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 45
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Existencia"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn7.HeaderText = "Precio"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 55
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn8.HeaderText = "Neto"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 100
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "%Descuento"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 60
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Descuento"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 75
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "% IVA"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 65
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn12.HeaderText = "Iva"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 105
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn13.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 150
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Referencia"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 180
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "ComVenta"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        Me.DataGridViewTextBoxColumn15.Width = 120
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Texto extra1"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Texto extra2"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Texto extra3"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Fecha Cliente"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Importe extra1"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Importe extra2"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Importe extra3"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Importe extra4"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Seg. Cont."
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "Observ."
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Visible = False
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "idMov"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Proveedor"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Width = 187
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn28.Width = 283
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn29.HeaderText = "Precio"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 92
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "Seleccion"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Visible = False
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "CodProv"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Visible = False
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Proveedor"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Width = 87
        '
        'Materia
        '
        Me.Materia.HeaderText = "Producto"
        Me.Materia.Name = "Materia"
        Me.Materia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Materia.Width = 183
        '
        'Cantidad
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle12
        Me.Cantidad.HeaderText = "Precio"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cantidad.Width = 114
        '
        'cSelec2
        '
        Me.cSelec2.HeaderText = "Seleccion"
        Me.cSelec2.Name = "cSelec2"
        Me.cSelec2.Visible = False
        '
        'cCodProv
        '
        Me.cCodProv.HeaderText = "CodProv"
        Me.cCodProv.Name = "cCodProv"
        Me.cCodProv.Visible = False
        '
        'Ccodigo
        '
        Me.Ccodigo.HeaderText = "Código"
        Me.Ccodigo.Name = "Ccodigo"
        Me.Ccodigo.ReadOnly = True
        Me.Ccodigo.Width = 67
        '
        'Cnombre
        '
        Me.Cnombre.HeaderText = "Nombre"
        Me.Cnombre.Name = "Cnombre"
        Me.Cnombre.ReadOnly = True
        Me.Cnombre.Visible = False
        Me.Cnombre.Width = 299
        '
        'Calmacen
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N3"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.Calmacen.DefaultCellStyle = DataGridViewCellStyle13
        Me.Calmacen.HeaderText = "Almacén"
        Me.Calmacen.Name = "Calmacen"
        Me.Calmacen.ReadOnly = True
        Me.Calmacen.Visible = False
        Me.Calmacen.Width = 50
        '
        'Ccantidad
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ccantidad.DefaultCellStyle = DataGridViewCellStyle14
        Me.Ccantidad.HeaderText = "Cantidad"
        Me.Ccantidad.Name = "Ccantidad"
        Me.Ccantidad.ReadOnly = False
        Me.Ccantidad.Visible = False
        Me.Ccantidad.Width = 63
        '
        'Cunidad
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cunidad.DefaultCellStyle = DataGridViewCellStyle15
        Me.Cunidad.HeaderText = "Unidad"
        Me.Cunidad.Name = "Cunidad"
        Me.Cunidad.ReadOnly = True
        Me.Cunidad.Visible = False
        Me.Cunidad.Width = 61
        '
        'Cexistencias
        '
        Me.Cexistencias.HeaderText = "Existencia"
        Me.Cexistencias.Name = "Cexistencias"
        Me.Cexistencias.Visible = False
        '
        'Cprecio
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cprecio.DefaultCellStyle = DataGridViewCellStyle16
        Me.Cprecio.HeaderText = "Precio"
        Me.Cprecio.Name = "Cprecio"
        Me.Cprecio.Visible = False
        Me.Cprecio.Width = 52
        '
        'Cneto
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cneto.DefaultCellStyle = DataGridViewCellStyle17
        Me.Cneto.HeaderText = "Neto"
        Me.Cneto.Name = "Cneto"
        Me.Cneto.ReadOnly = True
        Me.Cneto.Visible = False
        Me.Cneto.Width = 89
        '
        'Cdescuento1
        '
        Me.Cdescuento1.HeaderText = "%Descuento"
        Me.Cdescuento1.Name = "Cdescuento1"
        Me.Cdescuento1.Visible = False
        Me.Cdescuento1.Width = 74
        '
        'Cdescuento2
        '
        Me.Cdescuento2.HeaderText = "Descuento"
        Me.Cdescuento2.Name = "Cdescuento2"
        Me.Cdescuento2.Visible = False
        Me.Cdescuento2.Width = 62
        '
        'CporcenIva
        '
        Me.CporcenIva.HeaderText = "% IVA"
        Me.CporcenIva.Name = "CporcenIva"
        Me.CporcenIva.Visible = False
        Me.CporcenIva.Width = 36
        '
        'CIva
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CIva.DefaultCellStyle = DataGridViewCellStyle18
        Me.CIva.HeaderText = "Iva"
        Me.CIva.Name = "CIva"
        Me.CIva.ReadOnly = True
        Me.CIva.Visible = False
        Me.CIva.Width = 67
        '
        'Ctotal
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctotal.DefaultCellStyle = DataGridViewCellStyle19
        Me.Ctotal.HeaderText = "Total"
        Me.Ctotal.Name = "Ctotal"
        Me.Ctotal.ReadOnly = True
        Me.Ctotal.Visible = False
        Me.Ctotal.Width = 74
        '
        'CReferencia
        '
        Me.CReferencia.HeaderText = "Referencia"
        Me.CReferencia.Name = "CReferencia"
        Me.CReferencia.Visible = False
        Me.CReferencia.Width = 115
        '
        'CcomVenta
        '
        Me.CcomVenta.HeaderText = "ComVenta"
        Me.CcomVenta.Name = "CcomVenta"
        Me.CcomVenta.Visible = False
        Me.CcomVenta.Width = 67
        '
        'Ctexto1
        '
        Me.Ctexto1.HeaderText = "Texto extra1"
        Me.Ctexto1.Name = "Ctexto1"
        Me.Ctexto1.Visible = False
        '
        'Ctexto2
        '
        Me.Ctexto2.HeaderText = "Texto extra2"
        Me.Ctexto2.Name = "Ctexto2"
        Me.Ctexto2.Visible = False
        '
        'Ctexto3
        '
        Me.Ctexto3.HeaderText = "Texto extra3"
        Me.Ctexto3.Name = "Ctexto3"
        Me.Ctexto3.Visible = False
        '
        'Cfechaext
        '
        Me.Cfechaext.HeaderText = "Fecha Cliente"
        Me.Cfechaext.Name = "Cfechaext"
        Me.Cfechaext.Visible = False
        '
        'Cimporte1
        '
        Me.Cimporte1.HeaderText = "Importe extra1"
        Me.Cimporte1.Name = "Cimporte1"
        Me.Cimporte1.Visible = False
        '
        'Cimporte2
        '
        Me.Cimporte2.HeaderText = "Importe extra2"
        Me.Cimporte2.Name = "Cimporte2"
        Me.Cimporte2.Visible = False
        '
        'Cimporte3
        '
        Me.Cimporte3.HeaderText = "Importe extra3"
        Me.Cimporte3.Name = "Cimporte3"
        Me.Cimporte3.Visible = False
        '
        'Cimporte4
        '
        Me.Cimporte4.HeaderText = "Importe extra4"
        Me.Cimporte4.Name = "Cimporte4"
        Me.Cimporte4.Visible = False
        '
        'Csegcont
        '
        Me.Csegcont.HeaderText = "Seg. Cont."
        Me.Csegcont.Name = "Csegcont"
        Me.Csegcont.Visible = False
        '
        'Cobserv
        '
        Me.Cobserv.HeaderText = "Observ."
        Me.Cobserv.Name = "Cobserv"
        Me.Cobserv.Visible = False
        '
        'CidMov
        '
        Me.CidMov.HeaderText = "idMov"
        Me.CidMov.Name = "CidMov"
        Me.CidMov.Visible = False
        '
        'FrmCmp01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1583, 916)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.grpNavegador)
        Me.Controls.Add(Me.pnlObserv)
        Me.Controls.Add(Me.pnlRef)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.grbEncabezado)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.grbDetalle)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.pnlOpciones)
        Me.Name = "FrmCmp01"
        Me.Text = "FrmCmp01"
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpciones.ResumeLayout(False)
        Me.pnlOpciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grbEncabezado.ResumeLayout(False)
        Me.grbEncabezado.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grbDetalle.ResumeLayout(False)
        Me.grbDetalle.PerformLayout()
        CType(Me.PicCred, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.DgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.pnlRef.ResumeLayout(False)
        Me.pnlRef.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnlObserv.ResumeLayout(False)
        Me.pnlObserv.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.grpNavegador.ResumeLayout(False)
        CType(Me.ptbAdelante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbAtras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.dgvResumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
