Partial Class FrmGen08
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        pnlMsg = New System.Windows.Forms.Panel()
        picMensajes = New System.Windows.Forms.PictureBox()
        lblMensajes = New System.Windows.Forms.Label()
        pnlMenu = New System.Windows.Forms.Panel()
        tstMenu = New System.Windows.Forms.ToolStrip()
        tstGuardar = New System.Windows.Forms.ToolStripButton()
        tstEliminar = New System.Windows.Forms.ToolStripButton()
        ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        tstSalir = New System.Windows.Forms.ToolStripButton()
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        cmseliminar = New System.Windows.Forms.ContextMenuStrip(components)
        ERTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Label20 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        tbpPermisoa = New System.Windows.Forms.TabPage()
        FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        grb08 = New System.Windows.Forms.GroupBox()
        dgvPedidos = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewImageColumn()
        cSel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        cIdent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Panel45 = New System.Windows.Forms.Panel()
        Label63 = New System.Windows.Forms.Label()
        ptbOpc8 = New System.Windows.Forms.PictureBox()
        grb09 = New System.Windows.Forms.GroupBox()
        dgvEntregas = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Panel46 = New System.Windows.Forms.Panel()
        Label64 = New System.Windows.Forms.Label()
        ptbOpc9 = New System.Windows.Forms.PictureBox()
        grb10 = New System.Windows.Forms.GroupBox()
        dgvConsumos = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Panel49 = New System.Windows.Forms.Panel()
        Label66 = New System.Windows.Forms.Label()
        ptbOpc10 = New System.Windows.Forms.PictureBox()
        grb11 = New System.Windows.Forms.GroupBox()
        dgvDevoluciones = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Panel47 = New System.Windows.Forms.Panel()
        Label65 = New System.Windows.Forms.Label()
        ptbOpc11 = New System.Windows.Forms.PictureBox()
        grb12 = New System.Windows.Forms.GroupBox()
        Label88 = New System.Windows.Forms.Label()
        Panel64 = New System.Windows.Forms.Panel()
        Label84 = New System.Windows.Forms.Label()
        Panel68 = New System.Windows.Forms.Panel()
        txtDesAlmSal = New System.Windows.Forms.TextBox()
        Panel69 = New System.Windows.Forms.Panel()
        Button7 = New System.Windows.Forms.Button()
        txtCodAlmSal = New System.Windows.Forms.TextBox()
        Label85 = New System.Windows.Forms.Label()
        Label81 = New System.Windows.Forms.Label()
        Panel65 = New System.Windows.Forms.Panel()
        txtDesConcepSal = New System.Windows.Forms.TextBox()
        Panel66 = New System.Windows.Forms.Panel()
        Button6 = New System.Windows.Forms.Button()
        txtCodConcepSal = New System.Windows.Forms.TextBox()
        Label82 = New System.Windows.Forms.Label()
        Panel67 = New System.Windows.Forms.Panel()
        Label83 = New System.Windows.Forms.Label()
        Panel61 = New System.Windows.Forms.Panel()
        Label86 = New System.Windows.Forms.Label()
        Panel70 = New System.Windows.Forms.Panel()
        txtDesAlmEnt = New System.Windows.Forms.TextBox()
        Panel71 = New System.Windows.Forms.Panel()
        Button8 = New System.Windows.Forms.Button()
        txtCodAlmEnt = New System.Windows.Forms.TextBox()
        Label87 = New System.Windows.Forms.Label()
        Label79 = New System.Windows.Forms.Label()
        Panel62 = New System.Windows.Forms.Panel()
        txtDesConcepEnt = New System.Windows.Forms.TextBox()
        Panel63 = New System.Windows.Forms.Panel()
        Button5 = New System.Windows.Forms.Button()
        txtCodConcepEnt = New System.Windows.Forms.TextBox()
        Label80 = New System.Windows.Forms.Label()
        Panel60 = New System.Windows.Forms.Panel()
        Label78 = New System.Windows.Forms.Label()
        Panel59 = New System.Windows.Forms.Panel()
        Label77 = New System.Windows.Forms.Label()
        ptbOpc12 = New System.Windows.Forms.PictureBox()
        Panel44 = New System.Windows.Forms.Panel()
        Label62 = New System.Windows.Forms.Label()
        Panel43 = New System.Windows.Forms.Panel()
        chkActPermisos = New System.Windows.Forms.CheckBox()
        Label61 = New System.Windows.Forms.Label()
        Panel41 = New System.Windows.Forms.Panel()
        txtDesUser = New System.Windows.Forms.TextBox()
        Panel42 = New System.Windows.Forms.Panel()
        btnUsuario = New System.Windows.Forms.Button()
        txtCodUser = New System.Windows.Forms.TextBox()
        Label60 = New System.Windows.Forms.Label()
        tbpGenerales = New System.Windows.Forms.TabPage()
        txtClave2 = New System.Windows.Forms.TextBox()
        btnConcep = New System.Windows.Forms.Button()
        Label91 = New System.Windows.Forms.Label()
        Panel52 = New System.Windows.Forms.Panel()
        txtClave = New System.Windows.Forms.TextBox()
        Panel11 = New System.Windows.Forms.Panel()
        Label28 = New System.Windows.Forms.Label()
        Panel7 = New System.Windows.Forms.Panel()
        Label8 = New System.Windows.Forms.Label()
        Panel19 = New System.Windows.Forms.Panel()
        chkCompras = New System.Windows.Forms.CheckBox()
        Label7 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Panel9 = New System.Windows.Forms.Panel()
        Label10 = New System.Windows.Forms.Label()
        txtIdEmpresa = New System.Windows.Forms.TextBox()
        dgvCatGDNLaborales = New System.Windows.Forms.DataGridView()
        DNclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DNdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DNident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        dgvCatGenerales = New System.Windows.Forms.DataGridView()
        Gclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Gdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Gident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        tbpTesoreria = New System.Windows.Forms.TabPage()
        Panel2 = New System.Windows.Forms.Panel()
        Label2 = New System.Windows.Forms.Label()
        dgvCatTesoreria = New System.Windows.Forms.DataGridView()
        Tdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Tident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Tdepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        tbpAlmacenes = New System.Windows.Forms.TabPage()
        btnConcepto = New System.Windows.Forms.Button()
        Panel4 = New System.Windows.Forms.Panel()
        txtAlm = New System.Windows.Forms.TextBox()
        Label21 = New System.Windows.Forms.Label()
        Panel36 = New System.Windows.Forms.Panel()
        Label39 = New System.Windows.Forms.Label()
        Panel8 = New System.Windows.Forms.Panel()
        Label9 = New System.Windows.Forms.Label()
        Panel12 = New System.Windows.Forms.Panel()
        chkListaMat = New System.Windows.Forms.CheckBox()
        chkAlmEstruc = New System.Windows.Forms.CheckBox()
        chkEntradaLotesCompletos = New System.Windows.Forms.CheckBox()
        chkAlmAdmon = New System.Windows.Forms.CheckBox()
        chkFechaMov = New System.Windows.Forms.CheckBox()
        Panel1 = New System.Windows.Forms.Panel()
        txtTiempoTolerancia = New System.Windows.Forms.TextBox()
        Label22 = New System.Windows.Forms.Label()
        chkFacEmpaque = New System.Windows.Forms.CheckBox()
        Label15 = New System.Windows.Forms.Label()
        dgvCatAlmacenes = New System.Windows.Forms.DataGridView()
        Adescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Aclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Aident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        dgvCatAConcep = New System.Windows.Forms.DataGridView()
        ACdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ACselec = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        tbpIngenieria = New System.Windows.Forms.TabPage()
        Panel28 = New System.Windows.Forms.Panel()
        Label29 = New System.Windows.Forms.Label()
        Panel5 = New System.Windows.Forms.Panel()
        Label5 = New System.Windows.Forms.Label()
        Panel18 = New System.Windows.Forms.Panel()
        CheckBox2 = New System.Windows.Forms.CheckBox()
        Label90 = New System.Windows.Forms.Label()
        chkMermaEstr = New System.Windows.Forms.CheckBox()
        Label89 = New System.Windows.Forms.Label()
        Label75 = New System.Windows.Forms.Label()
        chkFormulas = New System.Windows.Forms.CheckBox()
        chkNombreEstruc = New System.Windows.Forms.CheckBox()
        Label74 = New System.Windows.Forms.Label()
        chkLoteProd = New System.Windows.Forms.CheckBox()
        Label67 = New System.Windows.Forms.Label()
        lblTexto = New System.Windows.Forms.Label()
        chkDecimalProd = New System.Windows.Forms.CheckBox()
        Label30 = New System.Windows.Forms.Label()
        chkRangoDesv = New System.Windows.Forms.CheckBox()
        nuddecimales = New System.Windows.Forms.NumericUpDown()
        lbldecimal = New System.Windows.Forms.Label()
        chkCartaAprob = New System.Windows.Forms.CheckBox()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        chkEstructura = New System.Windows.Forms.CheckBox()
        dgvCatIngenieria = New System.Windows.Forms.DataGridView()
        Iclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Idescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Iident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        cSelec1 = New System.Windows.Forms.DataGridViewImageColumn()
        cSelec2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        dgvCatIMoldes = New System.Windows.Forms.DataGridView()
        IMclave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        IMdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        IMident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        tbpPlaneacion = New System.Windows.Forms.TabPage()
        Panel10 = New System.Windows.Forms.Panel()
        Label11 = New System.Windows.Forms.Label()
        Panel23 = New System.Windows.Forms.Panel()
        Label4 = New System.Windows.Forms.Label()
        Panel20 = New System.Windows.Forms.Panel()
        Panel16 = New System.Windows.Forms.Panel()
        Panel6 = New System.Windows.Forms.Panel()
        TextBox2 = New System.Windows.Forms.TextBox()
        btnF3CA = New System.Windows.Forms.Button()
        TextBox1 = New System.Windows.Forms.TextBox()
        btnF3CS = New System.Windows.Forms.Button()
        Label24 = New System.Windows.Forms.Label()
        Panel21 = New System.Windows.Forms.Panel()
        Label23 = New System.Windows.Forms.Label()
        txtNCS = New System.Windows.Forms.TextBox()
        Panel22 = New System.Windows.Forms.Panel()
        txtCS = New System.Windows.Forms.TextBox()
        Panel17 = New System.Windows.Forms.Panel()
        chkObligarDiasLT = New System.Windows.Forms.CheckBox()
        Label16 = New System.Windows.Forms.Label()
        Panel13 = New System.Windows.Forms.Panel()
        txtDiasLT = New System.Windows.Forms.TextBox()
        dgvCatPlaneacion = New System.Windows.Forms.DataGridView()
        Pdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Pident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Panel24 = New System.Windows.Forms.Panel()
        Panel26 = New System.Windows.Forms.Panel()
        txtFinLinea = New System.Windows.Forms.TextBox()
        Label26 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Panel25 = New System.Windows.Forms.Panel()
        txtIniLinea = New System.Windows.Forms.TextBox()
        tbpVentas = New System.Windows.Forms.TabPage()
        Panel3 = New System.Windows.Forms.Panel()
        Label3 = New System.Windows.Forms.Label()
        Panel35 = New System.Windows.Forms.Panel()
        Label38 = New System.Windows.Forms.Label()
        Panel14 = New System.Windows.Forms.Panel()
        Panel15 = New System.Windows.Forms.Panel()
        rdbTekno = New System.Windows.Forms.RadioButton()
        rdbAdmin = New System.Windows.Forms.RadioButton()
        Label12 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        chkOrdenCompra = New System.Windows.Forms.CheckBox()
        chkValStock = New System.Windows.Forms.CheckBox()
        dgvCatVCierreP = New System.Windows.Forms.DataGridView()
        VCPdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        VCPident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        VCPdepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        dgvCatVentas = New System.Windows.Forms.DataGridView()
        Vdescrip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Vident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Vdepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        tbpFuncionalidad = New System.Windows.Forms.TabPage()
        stackPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        grb01 = New System.Windows.Forms.GroupBox()
        btnMp = New System.Windows.Forms.Button()
        rdbEstruMisProd = New System.Windows.Forms.RadioButton()
        rdbEstruDifProd = New System.Windows.Forms.RadioButton()
        Panel30 = New System.Windows.Forms.Panel()
        Label32 = New System.Windows.Forms.Label()
        ptbOpc1 = New System.Windows.Forms.PictureBox()
        grb02 = New System.Windows.Forms.GroupBox()
        rdbOrdProd = New System.Windows.Forms.RadioButton()
        rdbPedido = New System.Windows.Forms.RadioButton()
        Panel31 = New System.Windows.Forms.Panel()
        Label34 = New System.Windows.Forms.Label()
        ptbOpc2 = New System.Windows.Forms.PictureBox()
        grb03 = New System.Windows.Forms.GroupBox()
        pnlSeries = New System.Windows.Forms.Panel()
        Panel27 = New System.Windows.Forms.Panel()
        Label27 = New System.Windows.Forms.Label()
        ToolStrip1 = New System.Windows.Forms.ToolStrip()
        ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        GroupBox2 = New System.Windows.Forms.GroupBox()
        dgvSeries = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        cSelec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewImageColumn()
        rdbEntTotal = New System.Windows.Forms.RadioButton()
        rdbAutomatico = New System.Windows.Forms.RadioButton()
        GroupBox1 = New System.Windows.Forms.GroupBox()
        rdbOpc3 = New System.Windows.Forms.RadioButton()
        rdbOpc2 = New System.Windows.Forms.RadioButton()
        rdbOpc1 = New System.Windows.Forms.RadioButton()
        rdbManual = New System.Windows.Forms.RadioButton()
        Panel32 = New System.Windows.Forms.Panel()
        Label35 = New System.Windows.Forms.Label()
        ptbOpc3 = New System.Windows.Forms.PictureBox()
        grb04 = New System.Windows.Forms.GroupBox()
        rdbSinPlaneacion = New System.Windows.Forms.RadioButton()
        rdbConPlaneacion = New System.Windows.Forms.RadioButton()
        Panel33 = New System.Windows.Forms.Panel()
        Label36 = New System.Windows.Forms.Label()
        ptbOpc4 = New System.Windows.Forms.PictureBox()
        grb05 = New System.Windows.Forms.GroupBox()
        Label73 = New System.Windows.Forms.Label()
        dgvValorClasif = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        cIdValorClas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        cSelecion = New System.Windows.Forms.DataGridViewImageColumn()
        cValSelec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        rdbClasif6 = New System.Windows.Forms.RadioButton()
        rdbClasif5 = New System.Windows.Forms.RadioButton()
        rdbClasif4 = New System.Windows.Forms.RadioButton()
        rdbClasif3 = New System.Windows.Forms.RadioButton()
        rdbClasif2 = New System.Windows.Forms.RadioButton()
        rdbClasif1 = New System.Windows.Forms.RadioButton()
        Panel51 = New System.Windows.Forms.Panel()
        chkCierreCosto = New System.Windows.Forms.CheckBox()
        Panel34 = New System.Windows.Forms.Panel()
        Label37 = New System.Windows.Forms.Label()
        ptbOpc5 = New System.Windows.Forms.PictureBox()
        grb06 = New System.Windows.Forms.GroupBox()
        chkAnexo20 = New System.Windows.Forms.CheckBox()
        Panel37 = New System.Windows.Forms.Panel()
        Label40 = New System.Windows.Forms.Label()
        ptbOpc6 = New System.Windows.Forms.PictureBox()
        grb07 = New System.Windows.Forms.GroupBox()
        Label71 = New System.Windows.Forms.Label()
        Panel50 = New System.Windows.Forms.Panel()
        txtPorcentaje = New System.Windows.Forms.TextBox()
        Label72 = New System.Windows.Forms.Label()
        Picture25 = New System.Windows.Forms.PictureBox()
        Label70 = New System.Windows.Forms.Label()
        Label68 = New System.Windows.Forms.Label()
        Panel48 = New System.Windows.Forms.Panel()
        txtDiaExpira = New System.Windows.Forms.TextBox()
        Label69 = New System.Windows.Forms.Label()
        Label52 = New System.Windows.Forms.Label()
        Label53 = New System.Windows.Forms.Label()
        Label54 = New System.Windows.Forms.Label()
        Label55 = New System.Windows.Forms.Label()
        Label56 = New System.Windows.Forms.Label()
        Label57 = New System.Windows.Forms.Label()
        Label58 = New System.Windows.Forms.Label()
        txtComidaJue = New System.Windows.Forms.TextBox()
        txtComidaDom = New System.Windows.Forms.TextBox()
        txtComidaMir = New System.Windows.Forms.TextBox()
        txtComidaSab = New System.Windows.Forms.TextBox()
        txtComidaMar = New System.Windows.Forms.TextBox()
        txtComidaVir = New System.Windows.Forms.TextBox()
        txtComidaLun = New System.Windows.Forms.TextBox()
        Label59 = New System.Windows.Forms.Label()
        Label51 = New System.Windows.Forms.Label()
        Label50 = New System.Windows.Forms.Label()
        Label49 = New System.Windows.Forms.Label()
        Label48 = New System.Windows.Forms.Label()
        Label47 = New System.Windows.Forms.Label()
        Label46 = New System.Windows.Forms.Label()
        Label45 = New System.Windows.Forms.Label()
        txtJornadaJue = New System.Windows.Forms.TextBox()
        txtJornadaDom = New System.Windows.Forms.TextBox()
        txtJornadaMir = New System.Windows.Forms.TextBox()
        txtJornadaSab = New System.Windows.Forms.TextBox()
        txtJornadaMar = New System.Windows.Forms.TextBox()
        txtJornadaVir = New System.Windows.Forms.TextBox()
        txtJornadaLun = New System.Windows.Forms.TextBox()
        Label44 = New System.Windows.Forms.Label()
        Label43 = New System.Windows.Forms.Label()
        Panel39 = New System.Windows.Forms.Panel()
        TxtUltFolCupones = New System.Windows.Forms.TextBox()
        Label42 = New System.Windows.Forms.Label()
        Panel40 = New System.Windows.Forms.Panel()
        TxtFolCupones = New System.Windows.Forms.TextBox()
        Label41 = New System.Windows.Forms.Label()
        Panel38 = New System.Windows.Forms.Panel()
        Label19 = New System.Windows.Forms.Label()
        ptbOpc7 = New System.Windows.Forms.PictureBox()
        GroupBox3 = New System.Windows.Forms.GroupBox()
        dgvUsuarios = New System.Windows.Forms.DataGridView()
        DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        iduser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Panel53 = New System.Windows.Forms.Panel()
        Label76 = New System.Windows.Forms.Label()
        PictureBox1 = New System.Windows.Forms.PictureBox()
        Panel29 = New System.Windows.Forms.Panel()
        chkPedido = New System.Windows.Forms.CheckBox()
        Label31 = New System.Windows.Forms.Label()
        Label33 = New System.Windows.Forms.Label()
        chkEstrucMismoProd = New System.Windows.Forms.CheckBox()
        TabControl1 = New System.Windows.Forms.TabControl()
        pnlMsg.SuspendLayout()
        CType(picMensajes, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlMenu.SuspendLayout()
        tstMenu.SuspendLayout()
        cmseliminar.SuspendLayout()
        tbpPermisoa.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        grb08.SuspendLayout()
        CType(dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel45.SuspendLayout()
        CType(ptbOpc8, System.ComponentModel.ISupportInitialize).BeginInit()
        grb09.SuspendLayout()
        CType(dgvEntregas, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel46.SuspendLayout()
        CType(ptbOpc9, System.ComponentModel.ISupportInitialize).BeginInit()
        grb10.SuspendLayout()
        CType(dgvConsumos, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel49.SuspendLayout()
        CType(ptbOpc10, System.ComponentModel.ISupportInitialize).BeginInit()
        grb11.SuspendLayout()
        CType(dgvDevoluciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel47.SuspendLayout()
        CType(ptbOpc11, System.ComponentModel.ISupportInitialize).BeginInit()
        grb12.SuspendLayout()
        Panel64.SuspendLayout()
        Panel67.SuspendLayout()
        Panel61.SuspendLayout()
        Panel60.SuspendLayout()
        Panel59.SuspendLayout()
        CType(ptbOpc12, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel44.SuspendLayout()
        Panel43.SuspendLayout()
        tbpGenerales.SuspendLayout()
        Panel11.SuspendLayout()
        Panel7.SuspendLayout()
        Panel19.SuspendLayout()
        CType(dgvCatGDNLaborales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvCatGenerales, System.ComponentModel.ISupportInitialize).BeginInit()
        tbpTesoreria.SuspendLayout()
        Panel2.SuspendLayout()
        CType(dgvCatTesoreria, System.ComponentModel.ISupportInitialize).BeginInit()
        tbpAlmacenes.SuspendLayout()
        Panel36.SuspendLayout()
        Panel8.SuspendLayout()
        Panel12.SuspendLayout()
        CType(dgvCatAlmacenes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvCatAConcep, System.ComponentModel.ISupportInitialize).BeginInit()
        tbpIngenieria.SuspendLayout()
        Panel28.SuspendLayout()
        Panel5.SuspendLayout()
        Panel18.SuspendLayout()
        CType(nuddecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvCatIngenieria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvCatIMoldes, System.ComponentModel.ISupportInitialize).BeginInit()
        tbpPlaneacion.SuspendLayout()
        Panel10.SuspendLayout()
        Panel23.SuspendLayout()
        Panel20.SuspendLayout()
        Panel17.SuspendLayout()
        CType(dgvCatPlaneacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel24.SuspendLayout()
        tbpVentas.SuspendLayout()
        Panel3.SuspendLayout()
        Panel35.SuspendLayout()
        Panel14.SuspendLayout()
        Panel15.SuspendLayout()
        CType(dgvCatVCierreP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvCatVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        tbpFuncionalidad.SuspendLayout()
        stackPanel1.SuspendLayout()
        grb01.SuspendLayout()
        Panel30.SuspendLayout()
        CType(ptbOpc1, System.ComponentModel.ISupportInitialize).BeginInit()
        grb02.SuspendLayout()
        Panel31.SuspendLayout()
        CType(ptbOpc2, System.ComponentModel.ISupportInitialize).BeginInit()
        grb03.SuspendLayout()
        pnlSeries.SuspendLayout()
        Panel27.SuspendLayout()
        ToolStrip1.SuspendLayout()
        GroupBox2.SuspendLayout()
        CType(dgvSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox1.SuspendLayout()
        Panel32.SuspendLayout()
        CType(ptbOpc3, System.ComponentModel.ISupportInitialize).BeginInit()
        grb04.SuspendLayout()
        Panel33.SuspendLayout()
        CType(ptbOpc4, System.ComponentModel.ISupportInitialize).BeginInit()
        grb05.SuspendLayout()
        CType(dgvValorClasif, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel34.SuspendLayout()
        CType(ptbOpc5, System.ComponentModel.ISupportInitialize).BeginInit()
        grb06.SuspendLayout()
        Panel37.SuspendLayout()
        CType(ptbOpc6, System.ComponentModel.ISupportInitialize).BeginInit()
        grb07.SuspendLayout()
        Panel38.SuspendLayout()
        CType(ptbOpc7, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox3.SuspendLayout()
        CType(dgvUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel53.SuspendLayout()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel29.SuspendLayout()
        TabControl1.SuspendLayout()
        SuspendLayout()
        '
        ' pnlMsg
        '
        pnlMsg.BackColor = System.Drawing.Color.Transparent
        pnlMsg.BackgroundImage = My.Resources.Resources.BarraI
        pnlMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        pnlMsg.Controls.Add(picMensajes)
        pnlMsg.Controls.Add(lblMensajes)
        pnlMsg.Location = New System.Drawing.Point(3839, 16)
        pnlMsg.Name = "pnlMsg"
        pnlMsg.Size = New System.Drawing.Size(3399, 36)
        pnlMsg.TabIndex = 32
        '
        ' picMensajes
        '
        picMensajes.BackColor = System.Drawing.Color.Transparent
        picMensajes.Image = My.Resources.Resources.Info
        picMensajes.Location = New System.Drawing.Point(58, 9)
        picMensajes.Name = "picMensajes"
        picMensajes.Size = New System.Drawing.Size(123, 120)
        picMensajes.TabIndex = 2
        picMensajes.TabStop = False
        '
        ' lblMensajes
        '
        lblMensajes.AutoSize = True
        lblMensajes.BackColor = System.Drawing.Color.Transparent
        lblMensajes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblMensajes.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(157), CByte(175))
        lblMensajes.Location = New System.Drawing.Point(298, 9)
        lblMensajes.Name = "lblMensajes"
        lblMensajes.Size = New System.Drawing.Size(14, 17)
        lblMensajes.TabIndex = 0
        lblMensajes.Text = "a"
        '
        ' pnlMenu
        '
        pnlMenu.AutoSize = True
        pnlMenu.BackColor = System.Drawing.SystemColors.Control
        pnlMenu.BackgroundImage = My.Resources.Resources.BarraM
        pnlMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        pnlMenu.Controls.Add(tstMenu)
        pnlMenu.Location = New System.Drawing.Point(4335, -10641)
        pnlMenu.Name = "pnlMenu"
        pnlMenu.Size = New System.Drawing.Size(7040, 99)
        pnlMenu.TabIndex = 33
        '
        ' tstMenu
        '
        tstMenu.BackColor = System.Drawing.Color.Transparent
        tstMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        tstMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tstMenu.ImageScalingSize = New System.Drawing.Size(40, 40)
        tstMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {tstGuardar, tstEliminar, ToolStripSeparator6, tstSalir})
        tstMenu.Location = New System.Drawing.Point(13, 13)
        tstMenu.Name = "tstMenu"
        tstMenu.Padding = New System.Windows.Forms.Padding(6, 10, 12, 7)
        tstMenu.Size = New System.Drawing.Size(7040, 86)
        tstMenu.TabIndex = 1
        tstMenu.TabStop = True
        tstMenu.Text = "ToolStrip1"
        '
        ' tstGuardar
        '
        tstGuardar.Image = My.Resources.Resources.guardar1
        tstGuardar.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        tstGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        tstGuardar.Name = "tstGuardar"
        tstGuardar.Size = New System.Drawing.Size(314, 83)
        tstGuardar.Text = "Guardar"
        tstGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        tstGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        ' tstEliminar
        '
        tstEliminar.Image = My.Resources.Resources.eliminar2
        tstEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        tstEliminar.Name = "tstEliminar"
        tstEliminar.Size = New System.Drawing.Size(323, 81)
        tstEliminar.Text = "Eliminar"
        tstEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        tstEliminar.Visible = False
        '
        ' ToolStripSeparator6
        '
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New System.Drawing.Size(6, 69)
        '
        ' tstSalir
        '
        tstSalir.Image = My.Resources.Resources.salir
        tstSalir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        tstSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        tstSalir.Name = "tstSalir"
        tstSalir.Size = New System.Drawing.Size(96, 72)
        tstSalir.Text = "Salir"
        tstSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        tstSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        ' cmseliminar
        '
        cmseliminar.ImageScalingSize = New System.Drawing.Size(32, 32)
        cmseliminar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ERTSMI})
        cmseliminar.Name = "ContextMenuStrip1"
        cmseliminar.Size = New System.Drawing.Size(164, 26)
        '
        ' ERTSMI
        '
        ERTSMI.Image = My.Resources.Resources.cross
        ERTSMI.Name = "ERTSMI"
        ERTSMI.Size = New System.Drawing.Size(163, 22)
        ERTSMI.Text = "Eliminar Registro"
        '
        ' Label20
        '
        Label20.AutoSize = True
        Label20.BackColor = System.Drawing.Color.Transparent
        Label20.ForeColor = System.Drawing.Color.Navy
        Label20.Location = New System.Drawing.Point(1728, 244)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(367, 14)
        Label20.TabIndex = 256
        Label20.Text = "* Seleccione un registro y de clic derecho para eliminar"
        Label20.Visible = False
        '
        ' Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label6.ForeColor = System.Drawing.Color.SteelBlue
        Label6.Location = New System.Drawing.Point(17, 38)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(362, 15)
        Label6.TabIndex = 293
        Label6.Text = "Catálogo de Estado de Pedidos"
        '
        ' DataGridViewTextBoxColumn1
        '
        DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn1.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn1.HeaderText = "Descripción"
        DataGridViewTextBoxColumn1.MinimumWidth = 26
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn2
        '
        DataGridViewTextBoxColumn2.DataPropertyName = "ident"
        DataGridViewTextBoxColumn2.HeaderText = "ident"
        DataGridViewTextBoxColumn2.MinimumWidth = 38
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        DataGridViewTextBoxColumn2.ReadOnly = True
        DataGridViewTextBoxColumn2.Visible = False
        DataGridViewTextBoxColumn2.Width = 62
        '
        ' DataGridViewTextBoxColumn3
        '
        DataGridViewTextBoxColumn3.DataPropertyName = "depto"
        DataGridViewTextBoxColumn3.HeaderText = "depto"
        DataGridViewTextBoxColumn3.MinimumWidth = 22
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.Visible = False
        DataGridViewTextBoxColumn3.Width = 27
        '
        ' DataGridViewTextBoxColumn4
        '
        DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn4.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn4.HeaderText = "Descripción"
        DataGridViewTextBoxColumn4.MinimumWidth = 50
        DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn5
        '
        DataGridViewTextBoxColumn5.DataPropertyName = "ident"
        DataGridViewTextBoxColumn5.HeaderText = "ident"
        DataGridViewTextBoxColumn5.MinimumWidth = 27
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.ReadOnly = True
        DataGridViewTextBoxColumn5.Visible = False
        DataGridViewTextBoxColumn5.Width = 77
        '
        ' DataGridViewTextBoxColumn6
        '
        DataGridViewTextBoxColumn6.DataPropertyName = "depto"
        DataGridViewTextBoxColumn6.HeaderText = "depto"
        DataGridViewTextBoxColumn6.MinimumWidth = 15
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        DataGridViewTextBoxColumn6.Visible = False
        DataGridViewTextBoxColumn6.Width = 61
        '
        ' DataGridViewTextBoxColumn7
        '
        DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn7.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn7.HeaderText = "Descripción"
        DataGridViewTextBoxColumn7.MinimumWidth = 77
        DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn8
        '
        DataGridViewTextBoxColumn8.DataPropertyName = "ident"
        DataGridViewTextBoxColumn8.HeaderText = "ident"
        DataGridViewTextBoxColumn8.MinimumWidth = 24
        DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        DataGridViewTextBoxColumn8.ReadOnly = True
        DataGridViewTextBoxColumn8.Visible = False
        DataGridViewTextBoxColumn8.Width = 93
        '
        ' DataGridViewTextBoxColumn9
        '
        DataGridViewTextBoxColumn9.DataPropertyName = "clave"
        DataGridViewTextBoxColumn9.HeaderText = "Clave"
        DataGridViewTextBoxColumn9.MinimumWidth = 26
        DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn9.Width = 120
        '
        ' DataGridViewTextBoxColumn10
        '
        DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn10.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn10.HeaderText = "Descripción"
        DataGridViewTextBoxColumn10.MinimumWidth = 26
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn11
        '
        DataGridViewTextBoxColumn11.DataPropertyName = "ident"
        DataGridViewTextBoxColumn11.HeaderText = "ident"
        DataGridViewTextBoxColumn11.MinimumWidth = 31
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.ReadOnly = True
        DataGridViewTextBoxColumn11.Visible = False
        DataGridViewTextBoxColumn11.Width = 97
        '
        ' DataGridViewTextBoxColumn12
        '
        DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn12.DataPropertyName = "clave"
        DataGridViewTextBoxColumn12.HeaderText = "Descripción"
        DataGridViewTextBoxColumn12.MinimumWidth = 45
        DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn13
        '
        DataGridViewTextBoxColumn13.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn13.HeaderText = "descrip"
        DataGridViewTextBoxColumn13.MinimumWidth = 171
        DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        DataGridViewTextBoxColumn13.ReadOnly = True
        DataGridViewTextBoxColumn13.Visible = False
        DataGridViewTextBoxColumn13.Width = 171
        '
        ' DataGridViewTextBoxColumn14
        '
        DataGridViewTextBoxColumn14.DataPropertyName = "ident"
        DataGridViewTextBoxColumn14.HeaderText = "ident"
        DataGridViewTextBoxColumn14.MinimumWidth = 22
        DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        DataGridViewTextBoxColumn14.ReadOnly = True
        DataGridViewTextBoxColumn14.Visible = False
        DataGridViewTextBoxColumn14.Width = 101
        '
        ' DataGridViewTextBoxColumn15
        '
        DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn15.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn15.HeaderText = "Descripción"
        DataGridViewTextBoxColumn15.MinimumWidth = 61
        DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        DataGridViewTextBoxColumn15.ReadOnly = True
        DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn16
        '
        DataGridViewTextBoxColumn16.DataPropertyName = "clave"
        DataGridViewTextBoxColumn16.HeaderText = "Clave"
        DataGridViewTextBoxColumn16.MinimumWidth = 36
        DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        DataGridViewTextBoxColumn16.ReadOnly = True
        DataGridViewTextBoxColumn16.Visible = False
        DataGridViewTextBoxColumn16.Width = 146
        '
        ' DataGridViewTextBoxColumn17
        '
        DataGridViewTextBoxColumn17.DataPropertyName = "ident"
        DataGridViewTextBoxColumn17.HeaderText = "ident"
        DataGridViewTextBoxColumn17.MinimumWidth = 31
        DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        DataGridViewTextBoxColumn17.ReadOnly = True
        DataGridViewTextBoxColumn17.Visible = False
        DataGridViewTextBoxColumn17.Width = 62
        '
        ' DataGridViewTextBoxColumn18
        '
        DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn18.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn18.HeaderText = "Descripción"
        DataGridViewTextBoxColumn18.MinimumWidth = 61
        DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        DataGridViewTextBoxColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn19
        '
        DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn19.DataPropertyName = "descrip"
        DataGridViewTextBoxColumn19.HeaderText = "Descripción"
        DataGridViewTextBoxColumn19.MinimumWidth = 45
        DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        ' DataGridViewTextBoxColumn20
        '
        DataGridViewTextBoxColumn20.DataPropertyName = "ident"
        DataGridViewTextBoxColumn20.HeaderText = "ident"
        DataGridViewTextBoxColumn20.MinimumWidth = 36
        DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        DataGridViewTextBoxColumn20.ReadOnly = True
        DataGridViewTextBoxColumn20.Visible = False
        DataGridViewTextBoxColumn20.Width = 121
        '
        ' DataGridViewTextBoxColumn21
        '
        DataGridViewTextBoxColumn21.DataPropertyName = "depto"
        DataGridViewTextBoxColumn21.HeaderText = "depto"
        DataGridViewTextBoxColumn21.MinimumWidth = 27
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
