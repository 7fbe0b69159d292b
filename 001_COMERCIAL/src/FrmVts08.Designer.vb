Partial Class FrmVts08
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.grbEncabezado = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtDesConcep = New System.Windows.Forms.TextBox()
        Me.btnConcep = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cmbFiltro = New System.Windows.Forms.ComboBox()
        Me.btnDocto = New System.Windows.Forms.Button()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.btnAgente = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtAgente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.txtCodAgente = New System.Windows.Forms.TextBox()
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtDirCli = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TxtRfc = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grbDetalle = New System.Windows.Forms.GroupBox()
        Me.btnDivProd = New System.Windows.Forms.Button()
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
        Me.DgvPedidos = New System.Windows.Forms.DataGridView()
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
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.txtTotalProd = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.txtSub = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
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
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEmbarque = New System.Windows.Forms.ToolStripButton()
        Me.tsbProd = New System.Windows.Forms.ToolStripButton()
        Me.tsbverif = New System.Windows.Forms.ToolStripButton()
        Me.TsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.pnlCredito = New System.Windows.Forms.Panel()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.GrpMotivo = New System.Windows.Forms.GroupBox()
        Me.txtEdoCancelado = New System.Windows.Forms.TextBox()
        Me.CmbMotivo = New System.Windows.Forms.ComboBox()
        Me.BtnCanPedido = New System.Windows.Forms.Button()
        Me.BtnSolicitud = New System.Windows.Forms.Button()
        Me.bgwLlenar = New System.ComponentModel.BackgroundWorker()
        Me.Grpetiqueta = New System.Windows.Forms.GroupBox()
        Me.ChkReetiqueta = New System.Windows.Forms.CheckBox()
        Me.ChkEtiqueta = New System.Windows.Forms.CheckBox()
        Me.pnlFiscal = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.grbdirEnv = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.txtPag = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.txtCorreo = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.txtTel4 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.txtTel3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.txtpais = New System.Windows.Forms.TextBox()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.txtCiudad = New System.Windows.Forms.TextBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.txtedo = New System.Windows.Forms.TextBox()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.txtMunip = New System.Windows.Forms.TextBox()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.txtCp = New System.Windows.Forms.TextBox()
        Me.txtNumInt = New System.Windows.Forms.TextBox()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.txtNumExt = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.pnlArchivos = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lswDoctos = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlObserv = New System.Windows.Forms.Panel()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarObserv = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarObserv = New System.Windows.Forms.ToolStripButton()
        Me.txtObservDet = New System.Windows.Forms.TextBox()
        Me.PnlEnvio = New System.Windows.Forms.Panel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.txtTelefono1E = New System.Windows.Forms.TextBox()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.txtPaisE = New System.Windows.Forms.TextBox()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.txtCiudadE = New System.Windows.Forms.TextBox()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.txtEstadoE = New System.Windows.Forms.TextBox()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.txtMunicipioE = New System.Windows.Forms.TextBox()
        Me.Panel52 = New System.Windows.Forms.Panel()
        Me.Panel53 = New System.Windows.Forms.Panel()
        Me.txtCodPosE = New System.Windows.Forms.TextBox()
        Me.txtNumIntE = New System.Windows.Forms.TextBox()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.txtColoniaE = New System.Windows.Forms.TextBox()
        Me.Panel55 = New System.Windows.Forms.Panel()
        Me.txtNumExtE = New System.Windows.Forms.TextBox()
        Me.Panel56 = New System.Windows.Forms.Panel()
        Me.TxtCalleE = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.pnlMovAdmon = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.tsbaceptar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelaMov = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkMovadmon = New System.Windows.Forms.CheckBox()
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
        Me.pnlDivCap = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.tsbCanDiv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnAcepDiv = New System.Windows.Forms.Button()
        Me.rdbDivOrd = New System.Windows.Forms.RadioButton()
        Me.rdbPzaOrd = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtDivCant = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtDivPart = New System.Windows.Forms.TextBox()
        Me.dgvDivPart = New System.Windows.Forms.DataGridView()
        Me.Iclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Idescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlFormulas = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ToolStrip9 = New System.Windows.Forms.ToolStrip()
        Me.TsbAceptaForm = New System.Windows.Forms.ToolStripButton()
        Me.TsbCalncelaForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dgvValorFormula = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbEncabezado.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.grbDetalle.SuspendLayout()
        CType(Me.PicCred, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.DgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotales.SuspendLayout()
        Me.pnlRef.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlCredito.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GrpMotivo.SuspendLayout()
        Me.Grpetiqueta.SuspendLayout()
        Me.pnlFiscal.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.grbdirEnv.SuspendLayout()
        Me.pnlArchivos.SuspendLayout()
        Me.pnlObserv.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.PnlEnvio.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlMovAdmon.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlDivCap.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvDivPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFormulas.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.ToolStrip9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvValorFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbMoneda
        '
        Me.CmbMoneda.BackColor = System.Drawing.SystemColors.Control
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMoneda.FormattingEnabled = True
        Me.CmbMoneda.ItemHeight = 13
        Me.CmbMoneda.Location = New System.Drawing.Point(185, 77)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(85, 21)
        Me.CmbMoneda.TabIndex = 60
        '
        'grbEncabezado
        '
        Me.grbEncabezado.Controls.Add(Me.Label39)
        Me.grbEncabezado.Controls.Add(Me.Panel14)
        Me.grbEncabezado.Controls.Add(Me.txtDesConcep)
        Me.grbEncabezado.Controls.Add(Me.btnConcep)
        Me.grbEncabezado.Controls.Add(Me.Panel7)
        Me.grbEncabezado.Controls.Add(Me.txtConcepto)
        Me.grbEncabezado.Controls.Add(Me.Label38)
        Me.grbEncabezado.Controls.Add(Me.Label74)
        Me.grbEncabezado.Controls.Add(Me.cmbFiltro)
        Me.grbEncabezado.Controls.Add(Me.btnDocto)
        Me.grbEncabezado.Controls.Add(Me.btnCliente)
        Me.grbEncabezado.Controls.Add(Me.CmbMoneda)
        Me.grbEncabezado.Controls.Add(Me.btnAgente)
        Me.grbEncabezado.Controls.Add(Me.Label15)
        Me.grbEncabezado.Controls.Add(Me.Panel16)
        Me.grbEncabezado.Controls.Add(Me.txtAgente)
        Me.grbEncabezado.Controls.Add(Me.Label14)
        Me.grbEncabezado.Controls.Add(Me.Panel15)
        Me.grbEncabezado.Controls.Add(Me.txtCodAgente)
        Me.grbEncabezado.Controls.Add(Me.Label13)
        Me.grbEncabezado.Controls.Add(Me.Panel13)
        Me.grbEncabezado.Controls.Add(Me.txtTipo)
        Me.grbEncabezado.Controls.Add(Me.Label8)
        Me.grbEncabezado.Controls.Add(Me.dtpFechaPed)
        Me.grbEncabezado.Controls.Add(Me.bttnCodigo)
        Me.grbEncabezado.Controls.Add(Me.Panel6)
        Me.grbEncabezado.Controls.Add(Me.Panel3)
        Me.grbEncabezado.Controls.Add(Me.Panel2)
        Me.grbEncabezado.Controls.Add(Me.Label7)
        Me.grbEncabezado.Controls.Add(Me.TxtDirCli)
        Me.grbEncabezado.Controls.Add(Me.Label6)
        Me.grbEncabezado.Controls.Add(Me.Panel12)
        Me.grbEncabezado.Controls.Add(Me.TxtRfc)
        Me.grbEncabezado.Controls.Add(Me.Panel11)
        Me.grbEncabezado.Controls.Add(Me.TxtNombre)
        Me.grbEncabezado.Controls.Add(Me.Panel10)
        Me.grbEncabezado.Controls.Add(Me.TxtCodigo)
        Me.grbEncabezado.Controls.Add(Me.Label5)
        Me.grbEncabezado.Controls.Add(Me.Label4)
        Me.grbEncabezado.Controls.Add(Me.Label3)
        Me.grbEncabezado.Location = New System.Drawing.Point(-117, 185)
        Me.grbEncabezado.Name = "grbEncabezado"
        Me.grbEncabezado.Size = New System.Drawing.Size(727, 137)
        Me.grbEncabezado.TabIndex = 710
        Me.grbEncabezado.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label39.Location = New System.Drawing.Point(331, 94)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(63, 13)
        Me.Label39.TabIndex = 126
        Me.Label39.Text = "Descripción"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(177, 111)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(288, 21)
        Me.Panel14.TabIndex = 127
        '
        'txtDesConcep
        '
        Me.txtDesConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesConcep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesConcep.Location = New System.Drawing.Point(181, 114)
        Me.txtDesConcep.Name = "txtDesConcep"
        Me.txtDesConcep.Size = New System.Drawing.Size(282, 13)
        Me.txtDesConcep.TabIndex = 128
        '
        'btnConcep
        '
        Me.btnConcep.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnConcep.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnConcep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnConcep.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcep.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConcep.Location = New System.Drawing.Point(77, 135)
        Me.btnConcep.Name = "btnConcep"
        Me.btnConcep.Size = New System.Drawing.Size(69, 20)
        Me.btnConcep.TabIndex = 67
        Me.btnConcep.Text = "F3"
        Me.btnConcep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConcep.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(-36, 48)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(269, 23)
        Me.Panel7.TabIndex = 65
        '
        'txtConcepto
        '
        Me.txtConcepto.BackColor = System.Drawing.SystemColors.Control
        Me.txtConcepto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConcepto.Location = New System.Drawing.Point(-31, 51)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(241, 17)
        Me.txtConcepto.TabIndex = 66
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(87, 37)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 13)
        Me.Label38.TabIndex = 64
        Me.Label38.Text = "Cód. Concepto"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label74.Location = New System.Drawing.Point(471, 67)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(54, 13)
        Me.Label74.TabIndex = 482
        Me.Label74.Text = "Buscar por"
        '
        'cmbFiltro
        '
        Me.cmbFiltro.BackColor = System.Drawing.SystemColors.Control
        Me.cmbFiltro.DisplayMember = "Descrip"
        Me.cmbFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltro.FormattingEnabled = True
        Me.cmbFiltro.ItemHeight = 11
        Me.cmbFiltro.Location = New System.Drawing.Point(533, 63)
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(157, 19)
        Me.cmbFiltro.TabIndex = 481
        Me.cmbFiltro.ValueMember = "Ident"
        '
        'btnDocto
        '
        Me.btnDocto.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnDocto.Enabled = False
        Me.btnDocto.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDocto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnDocto.Image = My.Resources.Resources.folder__plus
        Me.btnDocto.Location = New System.Drawing.Point(-424, 160)
        Me.btnDocto.Name = "btnDocto"
        Me.btnDocto.Size = New System.Drawing.Size(128, 31)
        Me.btnDocto.TabIndex = 164
        Me.btnDocto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDocto.UseVisualStyleBackColor = True
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnCliente.Enabled = False
        Me.btnCliente.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCliente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCliente.Image = My.Resources.Resources.cards_stack
        Me.btnCliente.Location = New System.Drawing.Point(-36, 9)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(269, 26)
        Me.btnCliente.TabIndex = 463
        Me.btnCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'btnAgente
        '
        Me.btnAgente.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnAgente.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAgente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnAgente.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnAgente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgente.Location = New System.Drawing.Point(-250, 87)
        Me.btnAgente.Name = "btnAgente"
        Me.btnAgente.Size = New System.Drawing.Size(198, 21)
        Me.btnAgente.TabIndex = 485
        Me.btnAgente.Text = "F3"
        Me.btnAgente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgente.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(-464, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 484
        Me.Label15.Text = "Agente"
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(181, 84)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(300, 23)
        Me.Panel16.TabIndex = 483
        '
        'txtAgente
        '
        Me.txtAgente.BackColor = System.Drawing.SystemColors.Control
        Me.txtAgente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAgente.Enabled = False
        Me.txtAgente.Location = New System.Drawing.Point(186, 88)
        Me.txtAgente.Name = "txtAgente"
        Me.txtAgente.Size = New System.Drawing.Size(292, 17)
        Me.txtAgente.TabIndex = 482
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(1030, -3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = "Código Agente"
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Location = New System.Drawing.Point(-322, -31)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(107, 21)
        Me.Panel15.TabIndex = 63
        '
        'txtCodAgente
        '
        Me.txtCodAgente.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodAgente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodAgente.Location = New System.Drawing.Point(-316, -27)
        Me.txtCodAgente.Name = "txtCodAgente"
        Me.txtCodAgente.Size = New System.Drawing.Size(100, 13)
        Me.txtCodAgente.TabIndex = 62
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(874, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 495
        Me.Label13.Text = "Tipo de Cambio"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Location = New System.Drawing.Point(305, 180)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(89, 22)
        Me.Panel13.TabIndex = 493
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTipo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTipo.Location = New System.Drawing.Point(-373, 185)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(217, 13)
        Me.txtTipo.TabIndex = 494
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(102, -3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 492
        Me.Label8.Text = "Moneda"
        '
        'dtpFechaPed
        '
        Me.dtpFechaPed.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaPed.Location = New System.Drawing.Point(-91, 26)
        Me.dtpFechaPed.Name = "dtpFechaPed"
        Me.dtpFechaPed.Size = New System.Drawing.Size(94, 20)
        Me.dtpFechaPed.TabIndex = 453
        '
        'bttnCodigo
        '
        Me.bttnCodigo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.bttnCodigo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bttnCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.bttnCodigo.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.bttnCodigo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnCodigo.Location = New System.Drawing.Point(-564, -15)
        Me.bttnCodigo.Name = "bttnCodigo"
        Me.bttnCodigo.Size = New System.Drawing.Size(73, 20)
        Me.bttnCodigo.TabIndex = 14
        Me.bttnCodigo.Text = "F3"
        Me.bttnCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnCodigo.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel6.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(528, 7)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(288, 22)
        Me.Panel6.TabIndex = 451
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-103, -4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pedido"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Txtserie)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.dtpFechaEnt)
        Me.Panel3.Controls.Add(Me.dtpfechaVen)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.btnFolio)
        Me.Panel3.Controls.Add(Me.txtFolio)
        Me.Panel3.Location = New System.Drawing.Point(-762, 33)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(-566, 101)
        Me.Panel3.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(-796, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(201, 115)
        Me.Panel4.TabIndex = 449
        '
        'Txtserie
        '
        Me.Txtserie.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Txtserie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtserie.Location = New System.Drawing.Point(-759, 50)
        Me.Txtserie.MaxLength = 5
        Me.Txtserie.Name = "Txtserie"
        Me.Txtserie.Size = New System.Drawing.Size(178, 17)
        Me.Txtserie.TabIndex = 489
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(-770, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 490
        Me.Label21.Text = "Serie"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(-423, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 16)
        Me.Label16.TabIndex = 455
        Me.Label16.Text = "F. de Entrega"
        '
        'dtpFechaEnt
        '
        Me.dtpFechaEnt.Enabled = False
        Me.dtpFechaEnt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaEnt.Location = New System.Drawing.Point(-422, 25)
        Me.dtpFechaEnt.Name = "dtpFechaEnt"
        Me.dtpFechaEnt.Size = New System.Drawing.Size(115, 20)
        Me.dtpFechaEnt.TabIndex = 454
        '
        'dtpfechaVen
        '
        Me.dtpfechaVen.Enabled = False
        Me.dtpfechaVen.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfechaVen.Location = New System.Drawing.Point(-798, 47)
        Me.dtpfechaVen.Name = "dtpfechaVen"
        Me.dtpfechaVen.Size = New System.Drawing.Size(196, 20)
        Me.dtpfechaVen.TabIndex = 452
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(-780, -1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Folio"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(-554, 22)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(107, 21)
        Me.Panel5.TabIndex = 62
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(-779, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 15)
        Me.Label2.TabIndex = 453
        Me.Label2.Text = "F. Vencimiento"
        '
        'btnFolio
        '
        Me.btnFolio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFolio.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFolio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnFolio.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnFolio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub
End Class
