Partial Class FrmCos10
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        hixujmvev.qexzimqoc()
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
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCos10))
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.PicMsg = New System.Windows.Forms.PictureBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.grbDocto = New System.Windows.Forms.GroupBox()
        Me.dgvServicios = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSelec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cExist = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cIdProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSelecion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.grbProrra = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblMatPri = New System.Windows.Forms.Label()
        Me.dgvProrrateo = New System.Windows.Forms.DataGridView()
        Me.cMP01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCostoTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMP06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdMovi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlRango = New System.Windows.Forms.Panel()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.rdbLibre = New System.Windows.Forms.RadioButton()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.rdbFecha = New System.Windows.Forms.RadioButton()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.rdbFolio = New System.Windows.Forms.RadioButton()
        Me.grb02 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.grb01 = New System.Windows.Forms.GroupBox()
        Me.cmbFolioFin = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbFolioInicio = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCancelarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.grb03 = New System.Windows.Forms.GroupBox()
        Me.dgvDestino = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFuente = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRegresaTodo = New System.Windows.Forms.Button()
        Me.btnRegresaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodo = New System.Windows.Forms.Button()
        Me.btnAgregaUno = New System.Windows.Forms.Button()
        Me.pnlProceso = New System.Windows.Forms.Panel()
        Me.pgbProceso = New System.Windows.Forms.ProgressBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlMsg.SuspendLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDocto.SuspendLayout()
        CType(Me.dgvServicios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.grbProrra.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.dgvProrrateo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlRango.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.grb01.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.grb03.SuspendLayout()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProceso.SuspendLayout()
        Me.SuspendLayout()
        'pnlMsg
        Me.pnlMsg.BackColor = System.Drawing.Color.Transparent
        Me.pnlMsg.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraI
        Me.pnlMsg.BackgroundImageLayout = CType(iazawbref.rmfciayff(912553191), System.Windows.Forms.ImageLayout)
        Me.pnlMsg.Controls.Add(Me.PicMsg)
        Me.pnlMsg.Controls.Add(Me.LblInfo)
        Me.pnlMsg.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-615357107), snrktospe.hfrhdpcnj(688729085))
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(ytbxanikz.jjcwbejoz(1722612601), zooihptfx.jfavazaqv(-1682431740))
        Me.pnlMsg.TabIndex = kmfnqqauy.edkuklpgq(-1412999741)
        'PicMsg
        Me.PicMsg.BackColor = System.Drawing.Color.Transparent
        Me.PicMsg.Image = Global.COMERCIAL.My.Resources.Resources.Info
        Me.PicMsg.Location = New System.Drawing.Point(lickqikkb.rxjojqfgm(2058735776), gwppfjxyr.bnuzfsvbs(378191703))
        Me.PicMsg.Name = "PicMsg"
        Me.PicMsg.Size = New System.Drawing.Size(kwdepctcq.buqiowzgc(-890897467), lofnaqyri.wzbkwtuov(-1770518828))
        Me.PicMsg.SizeMode = CType(iagzqmkzi.inkcqwfpq(-121535600), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicMsg.TabIndex = htxtbqrpb.xomkorlwh(-727166080)
        Me.PicMsg.TabStop = tqgeethxt.qmoqubggu(-773507885) <> 0
        'LblInfo
        Me.LblInfo.AutoSize = qnzyfoqnu.nscvgtyst(-864547161) <> 0
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(ykcndzuzj.kudzhoibe(1379054386), System.Drawing.FontStyle), CType(wzzyrgmmz.evoggrnms(961733057), System.Drawing.GraphicsUnit), CType(yptghjfhg.cayauceqa(-925947273), Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Tomato
        Me.LblInfo.Location = New System.Drawing.Point(iagzqmkzi.inkcqwfpq(-121535604), twphkqrjj.ufsijbety(-1842954722))
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(ybjyfsxvj.soirotqrw(-760658330), ytsgujnjf.iwhuxvmyb(2139484844))
        Me.LblInfo.TabIndex = vsabessao.pinbhzjnx(-662823077)
        Me.LblInfo.Text = "a"
        'grbDocto
        Me.grbDocto.Controls.Add(Me.dgvServicios)
        Me.grbDocto.Controls.Add(Me.Label3)
        Me.grbDocto.Controls.Add(Me.dtpFecha)
        Me.grbDocto.Controls.Add(Me.Panel11)
        Me.grbDocto.Controls.Add(Me.Label11)
        Me.grbDocto.Controls.Add(Me.txtFolio)
        Me.grbDocto.Location = New System.Drawing.Point(vwegasvoz.mtpjuzpck(562154406), yptghjfhg.cayauceqa(-925947180))
        Me.grbDocto.Name = "grbDocto"
        Me.grbDocto.Size = New System.Drawing.Size(unkpijqta.azncfocmn(-2118915782), ypfozjagq.zxqudsvis(-1141490629))
        Me.grbDocto.TabIndex = fkcuyphid.iqrplkqgt(-1887091229)
        Me.grbDocto.TabStop = zzaljqypb.zoqjpvjea(1750319266) <> 0
        'dgvServicios
        Me.dgvServicios.AllowUserToAddRows = gwcxaoohe.uspwrozcm(-1767657658) <> 0
        Me.dgvServicios.AllowUserToDeleteRows = pxwutykyn.nqxfypvdc(556215398) <> 0
        Me.dgvServicios.AllowUserToResizeColumns = ishhkkcaz.lhltnukbr(1728244671) <> 0
        Me.dgvServicios.AllowUserToResizeRows = pytdnaxrh.bstagbpio(-415996009) <> 0
        Me.dgvServicios.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvServicios.BorderStyle = CType(tqgeethxt.qmoqubggu(-773507875), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle1.Alignment = CType(chcismzbv.cvghyngyd(-165766717), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(nmsvoutmz.mpcauaset(1225169967), System.Drawing.FontStyle), CType(eiucgrdqk.bsdepmzwn(-2137020077), System.Drawing.GraphicsUnit), CType(ojdzsvdcz.aysxhdxrt(-364870843), Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(enyrqfxnx.wtdszdmay(-1530033554), System.Windows.Forms.DataGridViewTriState)
        Me.dgvServicios.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvServicios.ColumnHeadersHeightSizeMode = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvServicios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn31, Me.cSelec, Me.cExist, Me.cIdProd, Me.cSelecion, Me.CImporte})
        DataGridViewCellStyle2.Alignment = CType(rgbzdlglu.wqeawviae(1008511718), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(npshqgdiq.qerpbwpkb(-1697580969), System.Drawing.FontStyle), CType(idpfxozoa.teazfctbz(2077938050), System.Drawing.GraphicsUnit), CType(ykcndzuzj.kudzhoibe(1379054386), Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(rytkzkahk.kzbkicogf(1200557375), System.Windows.Forms.DataGridViewTriState)
        Me.dgvServicios.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvServicios.Location = New System.Drawing.Point(xdgeowhfl.jkaqnveft(-1705517146), npzudocoz.xugfvkhlc(-193032996))
        Me.dgvServicios.MultiSelect = ypfozjagq.zxqudsvis(-1141490319) <> 0
        Me.dgvServicios.Name = "dgvServicios"
        Me.dgvServicios.RowHeadersVisible = hkyczvsil.oszobgsjq(-663923379) <> 0
        Me.dgvServicios.RowHeadersWidth = elaecckcb.mkheyhxby(1041980287)
        Me.dgvServicios.Size = New System.Drawing.Size(gbyhyfvfp.jqasqtees(775116852), iupgjntqt.jefbrghqi(-81437942))
        Me.dgvServicios.TabIndex = shbqzqosw.ftfwgcxdk(1980270502)
        'DataGridViewTextBoxColumn31
        DataGridViewCellStyle3.Alignment = CType(nmfwefmoy.jcuryqrdg(1869483414), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn31.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = usyfqvtun.hjcfynouq(1615621638) <> 0
        Me.DataGridViewTextBoxColumn31.Resizable = CType(agkdwgdrj.bbllbjhff(536728314), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn31.SortMode = CType(ybjyfsxvj.soirotqrw(-760658538), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn31.Width = gegohrhmu.tqzpdwrxj(658301849)
        'cSelec
        Me.cSelec.FillWeight = 141.1765!
        Me.cSelec.HeaderText = "Servicio"
        Me.cSelec.Name = "cSelec"
        Me.cSelec.ReadOnly = gegohrhmu.tqzpdwrxj(658301758) <> 0
        Me.cSelec.Width = npzudocoz.xugfvkhlc(-193032429)
        'cExist
        Me.cExist.FillWeight = 58.82353!
        Me.cExist.HeaderText = "Selecc."
        Me.cExist.MinimumWidth = cgtelwjhp.ztopjsrwa(1654686991)
        Me.cExist.Name = "cExist"
        Me.cExist.ReadOnly = pxwutykyn.nqxfypvdc(556215393) <> 0
        Me.cExist.Resizable = CType(agkdwgdrj.bbllbjhff(536728309), System.Windows.Forms.DataGridViewTriState)
        Me.cExist.SortMode = CType(gyhfhztis.akbhrjovg(778014422), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cExist.Width = kwdepctcq.buqiowzgc(-890897464)
        'cIdProd
        Me.cIdProd.HeaderText = "idProducto"
        Me.cIdProd.Name = "cIdProd"
        Me.cIdProd.Visible = htxtbqrpb.xomkorlwh(-727165971) <> 0
        'cSelecion
        Me.cSelecion.HeaderText = "Seleccion"
        Me.cSelecion.Name = "cSelecion"
        Me.cSelecion.Visible = ztlgmfqzt.dadjpqgpa(1470719726) <> 0
        'CImporte
        Me.CImporte.AutoSizeMode = CType(lofnaqyri.wzbkwtuov(-1770518820), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        DataGridViewCellStyle4.Alignment = CType(zdvtejamj.aswkjhhaf(1992141101), System.Windows.Forms.DataGridViewContentAlignment)
        Me.CImporte.DefaultCellStyle = DataGridViewCellStyle4
        Me.CImporte.HeaderText = "Importe"
        Me.CImporte.Name = "CImporte"
        'Label3
        Me.Label3.AutoSize = rgevveyxo.nnodjwwnm(971234951) <> 0
        Me.Label3.Location = New System.Drawing.Point(zrnuubnfo.hruzatmcl(-1650827495), rmwmzeytt.kbmvfdysg(-508456546))
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(vpnvhxyjy.xgigdsezk(989559484), lickqikkb.rxjojqfgm(2058735768))
        Me.Label3.TabIndex = shbqzqosw.ftfwgcxdk(1980270505)
        Me.Label3.Text = "Fecha"
        'dtpFecha
        Me.dtpFecha.Format = CType(hehpvyadq.tdtsddlfc(-266542218), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFecha.Location = New System.Drawing.Point(ytsgujnjf.iwhuxvmyb(2139484673), ytbxanikz.jjcwbejoz(1722611092))
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(dubiwluin.ptufntlqk(-655807679), npzudocoz.xugfvkhlc(-193032961))
        Me.dtpFecha.TabIndex = zzaljqypb.zoqjpvjea(1750319382)
        'Panel11
        Me.Panel11.BorderStyle = CType(ttzgdebbm.pmerwxdqx(-176427735), System.Windows.Forms.BorderStyle)
        Me.Panel11.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923274), gwppfjxyr.bnuzfsvbs(378191718))
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(gwppfjxyr.bnuzfsvbs(378191800), pminguudz.gckpmwovb(1967761746))
        Me.Panel11.TabIndex = chcismzbv.cvghyngyd(-165766770)
        'Label11
        Me.Label11.AutoSize = ygtlissva.coetgspau(1334230626) <> 0
        Me.Label11.Location = New System.Drawing.Point(lofnaqyri.wzbkwtuov(-1770518818), ygtlissva.coetgspau(1334230635))
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(xdgeowhfl.jkaqnveft(-1705517121), pxwutykyn.nqxfypvdc(556215317))
        Me.Label11.TabIndex = shbqzqosw.ftfwgcxdk(1980270493)
        Me.Label11.Text = "Folio"
        'txtFolio
        Me.txtFolio.BackColor = System.Drawing.SystemColors.Control
        Me.txtFolio.BorderStyle = CType(laqfajaig.wxeacymuk(-1240635966), System.Windows.Forms.BorderStyle)
        Me.txtFolio.Enabled = imrakrpmo.qvtpewkse(1127107969) <> 0
        Me.txtFolio.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887091381), vsabessao.pinbhzjnx(-662823083))
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(rytkzkahk.kzbkicogf(1200557525), cyztmlkwi.rhjtxcryb(-467027512))
        Me.txtFolio.TabIndex = yqsjjmwcj.jgahqudth(1768944547)
        Me.txtFolio.TextAlign = CType(gwppfjxyr.bnuzfsvbs(378191689), System.Windows.Forms.HorizontalAlignment)
        'pnlMenu
        Me.pnlMenu.AutoSize = iraoqpexb.qhuvonmxn(-1885195401) <> 0
        Me.pnlMenu.BorderStyle = CType(vwegasvoz.mtpjuzpck(562154405), System.Windows.Forms.BorderStyle)
        Me.pnlMenu.Controls.Add(Me.ToolStrip1)
        Me.pnlMenu.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-615357107), ykcndzuzj.kudzhoibe(1379054384))
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(chcismzbv.cvghyngyd(-165766457), lbjcdxwky.iojbmeisp(-1359512796))
        Me.pnlMenu.TabIndex = pytdnaxrh.bstagbpio(-415995983)
        'ToolStrip1
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ToolStrip1.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.BarraM
        Me.ToolStrip1.BackgroundImageLayout = CType(zncolakzc.uyxyshhda(-2086212472), System.Windows.Forms.ImageLayout)
        Me.ToolStrip1.GripStyle = CType(vsabessao.pinbhzjnx(-662823091), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(aqvmbadwl.ulihbavez(-424346060), lbjcdxwky.iojbmeisp(-1359512758))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbGuardar, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(pytdnaxrh.bstagbpio(-415996009), ojdzsvdcz.aysxhdxrt(-364870843))
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = CType(wzzyrgmmz.evoggrnms(961733070), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip1.Size = New System.Drawing.Size(npshqgdiq.qerpbwpkb(-1697585825), snrktospe.hfrhdpcnj(688729062))
        Me.ToolStrip1.TabIndex = aijtxtbxh.ggrulbyao(655310424)
        Me.ToolStrip1.Text = "ToolStrip1"
        'tsbNuevo
        Me.tsbNuevo.Image = Global.COMERCIAL.My.Resources.Resources.nuevo1
        Me.tsbNuevo.ImageAlign = CType(bmmibyune.klwsjprpb(-1491481978), System.Drawing.ContentAlignment)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(nmsvoutmz.mpcauaset(1225170393), kwdepctcq.buqiowzgc(-890897480))
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbNuevo.TextAlign = CType(iraoqpexb.qhuvonmxn(-1885195916), System.Drawing.ContentAlignment)
        Me.tsbNuevo.TextImageRelation = CType(ygtlissva.coetgspau(1334230626), System.Windows.Forms.TextImageRelation)
        'tsbGuardar
        Me.tsbGuardar.Image = Global.COMERCIAL.My.Resources.Resources.guardar1
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(zrnuubnfo.hruzatmcl(-1650828090), yqsjjmwcj.jgahqudth(1768944557))
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextImageRelation = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.TextImageRelation)
        'ToolStripButton1
        Me.ToolStripButton1.Image = Global.COMERCIAL.My.Resources.Resources.busca1
        Me.ToolStripButton1.ImageAlign = CType(nmfwefmoy.jcuryqrdg(1869483409), System.Drawing.ContentAlignment)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(qkwryqitl.qfczaleax(-774704037), fdyzikats.vadcbgeup(728661776))
        Me.ToolStripButton1.Text = "Buscar"
        Me.ToolStripButton1.TextImageRelation = CType(kmfnqqauy.edkuklpgq(-1412999708), System.Windows.Forms.TextImageRelation)
        'ToolStripButton2
        Me.ToolStripButton2.Image = Global.COMERCIAL.My.Resources.Resources.modif_datos
        Me.ToolStripButton2.ImageAlign = CType(jxsdbyehp.ogsokovqt(-1011542911), System.Drawing.ContentAlignment)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(laqfajaig.wxeacymuk(-1240636410), gbyhyfvfp.jqasqtees(775117814))
        Me.ToolStripButton2.Text = "  Consultar"
        Me.ToolStripButton2.TextAlign = CType(yqsjjmwcj.jgahqudth(1768943968), System.Drawing.ContentAlignment)
        Me.ToolStripButton2.TextImageRelation = CType(hkyczvsil.oszobgsjq(-663923378), System.Windows.Forms.TextImageRelation)
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(whzzjuxqg.lwqakojyc(-218803903), bmmibyune.klwsjprpb(-1491482038))
        'tsbSalir
        Me.tsbSalir.Image = Global.COMERCIAL.My.Resources.Resources.salir
        Me.tsbSalir.ImageAlign = CType(gwppfjxyr.bnuzfsvbs(378191690), System.Drawing.ContentAlignment)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(pminguudz.gckpmwovb(1967761771), npzudocoz.xugfvkhlc(-193033000))
        Me.tsbSalir.Text = "  Salir "
        Me.tsbSalir.TextAlign = CType(wzzyrgmmz.evoggrnms(961733580), System.Drawing.ContentAlignment)
        Me.tsbSalir.TextImageRelation = CType(mgpbjmkqz.sbcmgpbyn(985642726), System.Windows.Forms.TextImageRelation)
        'grbProrra
        Me.grbProrra.Controls.Add(Me.Panel12)
        Me.grbProrra.Controls.Add(Me.dgvProrrateo)
        Me.grbProrra.Location = New System.Drawing.Point(ytbxanikz.jjcwbejoz(1722610803), jxsdbyehp.ogsokovqt(-1011542667))
        Me.grbProrra.Name = "grbProrra"
        Me.grbProrra.Size = New System.Drawing.Size(cyztmlkwi.rhjtxcryb(-467027245), npshqgdiq.qerpbwpkb(-1697585251))
        Me.grbProrra.TabIndex = gwppfjxyr.bnuzfsvbs(378191737)
        Me.grbProrra.TabStop = qnzyfoqnu.nscvgtyst(-864547168) <> 0
        'Panel12
        Me.Panel12.BackColor = System.Drawing.SystemColors.Info
        Me.Panel12.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel12.BackgroundImageLayout = CType(snrktospe.hfrhdpcnj(688729013), System.Windows.Forms.ImageLayout)
        Me.Panel12.BorderStyle = CType(pytdnaxrh.bstagbpio(-415996016), System.Windows.Forms.BorderStyle)
        Me.Panel12.Controls.Add(Me.lblMatPri)
        Me.Panel12.Location = New System.Drawing.Point(usyfqvtun.hjcfynouq(1615621636), vzctcqygi.fbswqwork(-1024661590))
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(whzzjuxqg.lwqakojyc(-218803640), rgevveyxo.nnodjwwnm(971235178))
        Me.Panel12.TabIndex = eadcctgxl.beseeeywc(709271548)
        'lblMatPri
        Me.lblMatPri.AutoSize = kmfnqqauy.edkuklpgq(-1412999708) <> 0
        Me.lblMatPri.BackColor = System.Drawing.Color.Transparent
        Me.lblMatPri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(npzudocoz.xugfvkhlc(-193033078), System.Drawing.FontStyle), CType(zzaljqypb.zoqjpvjea(1750319271), System.Drawing.GraphicsUnit), CType(vwegasvoz.mtpjuzpck(562154403), Byte))
        Me.lblMatPri.ForeColor = System.Drawing.Color.Peru
        Me.lblMatPri.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-615357108), jxsdbyehp.ogsokovqt(-1011542911))
        Me.lblMatPri.Name = "lblMatPri"
        Me.lblMatPri.Size = New System.Drawing.Size(nmfwefmoy.jcuryqrdg(1869483272), uigeejoyx.kcujcruas(1693078347))
        Me.lblMatPri.TabIndex = gyhfhztis.akbhrjovg(778014422)
        Me.lblMatPri.Text = "Cálculo de Prorrateo"
        'dgvProrrateo
        Me.dgvProrrateo.AllowUserToAddRows = eadcctgxl.beseeeywc(709271397) <> 0
        Me.dgvProrrateo.AllowUserToDeleteRows = ypfozjagq.zxqudsvis(-1141490319) <> 0
        Me.dgvProrrateo.AllowUserToResizeColumns = htxtbqrpb.xomkorlwh(-727165971) <> 0
        Me.dgvProrrateo.AllowUserToResizeRows = ygtlissva.coetgspau(1334230625) <> 0
        Me.dgvProrrateo.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvProrrateo.BorderStyle = CType(ytsgujnjf.iwhuxvmyb(2139484862), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle5.Alignment = CType(zrnuubnfo.hruzatmcl(-1650827493), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(myugogojf.cjsbwnqxs(160376492), System.Drawing.FontStyle), CType(rgevveyxo.nnodjwwnm(971234969), System.Drawing.GraphicsUnit), CType(iazawbref.rmfciayff(912553194), Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = CType(trogghziu.vivbivcuf(881754048), System.Windows.Forms.DataGridViewTriState)
        Me.dgvProrrateo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvProrrateo.ColumnHeadersHeightSizeMode = CType(lkuufbgcw.rkqvqqfqq(1347181871), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvProrrateo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cMP01, Me.cMP02, Me.cMP03, Me.cCostoTotal, Me.cMP04, Me.cMP05, Me.cMP06, Me.cIdMovi, Me.idDocumento, Me.cFolio})
        DataGridViewCellStyle6.Alignment = CType(yptghjfhg.cayauceqa(-925947257), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kngnayqka.icaolijmn(1345040755), System.Drawing.FontStyle), CType(gbyhyfvfp.jqasqtees(775117606), System.Drawing.GraphicsUnit), CType(wzzyrgmmz.evoggrnms(961733068), Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = CType(kngnayqka.icaolijmn(1345040757), System.Windows.Forms.DataGridViewTriState)
        Me.dgvProrrateo.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvProrrateo.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887091261), ybjyfsxvj.soirotqrw(-760658315))
        Me.dgvProrrateo.Name = "dgvProrrateo"
        DataGridViewCellStyle7.Alignment = CType(qqmdtofun.vvtcmzazb(-1847870174), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(fdyzikats.vadcbgeup(728661795), System.Drawing.FontStyle), CType(npzudocoz.xugfvkhlc(-193033080), System.Drawing.GraphicsUnit), CType(eiucgrdqk.bsdepmzwn(-2137020074), Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = CType(uuwxrmrjp.xduvcsgqn(-1015850292), System.Windows.Forms.DataGridViewTriState)
        Me.dgvProrrateo.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvProrrateo.RowHeadersVisible = iagzqmkzi.inkcqwfpq(-121535634) <> 0
        Me.dgvProrrateo.RowHeadersWidth = nmsvoutmz.mpcauaset(1225169971)
        Me.dgvProrrateo.Size = New System.Drawing.Size(qnzyfoqnu.nscvgtyst(-864547935), hndugjphd.qtecqtrso(13660208))
        Me.dgvProrrateo.TabIndex = lofnaqyri.wzbkwtuov(-1770518920)
        'cMP01
        Me.cMP01.DataPropertyName = "codigMC"
        Me.cMP01.HeaderText = "Orden de Producción"
        Me.cMP01.Name = "cMP01"
        'cMP02
        Me.cMP02.DataPropertyName = "nombrMC"
        DataGridViewCellStyle8.Alignment = CType(aijtxtbxh.ggrulbyao(655310428), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cMP02.DefaultCellStyle = DataGridViewCellStyle8
        Me.cMP02.HeaderText = "Código"
        Me.cMP02.Name = "cMP02"
        Me.cMP02.ReadOnly = ishhkkcaz.lhltnukbr(1728244656) <> 0
        Me.cMP02.Width = zncolakzc.uyxyshhda(-2086212353)
        'cMP03
        Me.cMP03.DataPropertyName = "factoMC"
        DataGridViewCellStyle9.Alignment = CType(lofnaqyri.wzbkwtuov(-1770518820), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.cMP03.DefaultCellStyle = DataGridViewCellStyle9
        Me.cMP03.HeaderText = "Producto"
        Me.cMP03.Name = "cMP03"
        Me.cMP03.Width = cgtelwjhp.ztopjsrwa(1654687098)
        'cCostoTotal
        DataGridViewCellStyle10.Alignment = CType(uuwxrmrjp.xduvcsgqn(-1015850355), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cCostoTotal.DefaultCellStyle = DataGridViewCellStyle10
        Me.cCostoTotal.HeaderText = "Costo Unidad"
        Me.cCostoTotal.Name = "cCostoTotal"
        Me.cCostoTotal.Width = rgbzdlglu.wqeawviae(1008511792)
        'cMP04
        Me.cMP04.DataPropertyName = "unimeMC"
        DataGridViewCellStyle11.Alignment = CType(ytbxanikz.jjcwbejoz(1722611127), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cMP04.DefaultCellStyle = DataGridViewCellStyle11
        Me.cMP04.HeaderText = "Unidades Producidas"
        Me.cMP04.Name = "cMP04"
        Me.cMP04.Width = vwegasvoz.mtpjuzpck(562154253)
        'cMP05
        Me.cMP05.DataPropertyName = "CostoMC"
        DataGridViewCellStyle12.Alignment = CType(qqmdtofun.vvtcmzazb(-1847869728), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cMP05.DefaultCellStyle = DataGridViewCellStyle12
        Me.cMP05.HeaderText = "Costo orden"
        Me.cMP05.Name = "cMP05"
        Me.cMP05.ReadOnly = uuwxrmrjp.xduvcsgqn(-1015850292) <> 0
        Me.cMP05.Width = yptghjfhg.cayauceqa(-925947137)
        'cMP06
        Me.cMP06.DataPropertyName = "imporMC"
        DataGridViewCellStyle13.Alignment = CType(wsetlokwc.ycevuwuzx(-1408417845), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cMP06.DefaultCellStyle = DataGridViewCellStyle13
        Me.cMP06.HeaderText = "Factor"
        Me.cMP06.Name = "cMP06"
        Me.cMP06.Width = uuwxrmrjp.xduvcsgqn(-1015850370)
        'cIdMovi
        DataGridViewCellStyle14.Alignment = CType(idpfxozoa.teazfctbz(2077938113), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cIdMovi.DefaultCellStyle = DataGridViewCellStyle14
        Me.cIdMovi.HeaderText = "Resultado"
        Me.cIdMovi.Name = "cIdMovi"
        'idDocumento
        DataGridViewCellStyle15.Alignment = CType(idpfxozoa.teazfctbz(2077938113), System.Windows.Forms.DataGridViewContentAlignment)
        Me.idDocumento.DefaultCellStyle = DataGridViewCellStyle15
        Me.idDocumento.HeaderText = "Composición"
        Me.idDocumento.Name = "idDocumento"
        'cFolio
        DataGridViewCellStyle16.Alignment = CType(pytdnaxrh.bstagbpio(-415996073), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cFolio.DefaultCellStyle = DataGridViewCellStyle16
        Me.cFolio.HeaderText = "Distribución"
        Me.cFolio.Name = "cFolio"
        Me.cFolio.Width = rykqojrez.hpftnsmwm(259892438)
        'PnlRango
        Me.PnlRango.BorderStyle = CType(pytdnaxrh.bstagbpio(-415996016), System.Windows.Forms.BorderStyle)
        Me.PnlRango.Controls.Add(Me.Panel32)
        Me.PnlRango.Controls.Add(Me.Panel31)
        Me.PnlRango.Controls.Add(Me.Panel30)
        Me.PnlRango.Controls.Add(Me.grb02)
        Me.PnlRango.Controls.Add(Me.grb01)
        Me.PnlRango.Controls.Add(Me.Panel13)
        Me.PnlRango.Controls.Add(Me.grb03)
        Me.PnlRango.Location = New System.Drawing.Point(xdgeowhfl.jkaqnveft(-1705518664), qkwryqitl.qfczaleax(-774706371))
        Me.PnlRango.Name = "PnlRango"
        Me.PnlRango.Size = New System.Drawing.Size(aqvmbadwl.ulihbavez(-424347543), wzzyrgmmz.evoggrnms(961733388))
        Me.PnlRango.TabIndex = iraoqpexb.qhuvonmxn(-1885195461)
        Me.PnlRango.Visible = imrakrpmo.qvtpewkse(1127107969) <> 0
        'Panel32
        Me.Panel32.Anchor = CType(pytdnaxrh.bstagbpio(-415996028), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = CType(htxtbqrpb.xomkorlwh(-727166064), System.Windows.Forms.ImageLayout)
        Me.Panel32.Controls.Add(Me.rdbLibre)
        Me.Panel32.Location = New System.Drawing.Point(lkuufbgcw.rkqvqqfqq(1347181868), iagzqmkzi.inkcqwfpq(-121536507))
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(usyfqvtun.hjcfynouq(1615621220), meryshpus.qtgevcvhy(-1968411737))
        Me.Panel32.TabIndex = qnzyfoqnu.nscvgtyst(-864547247)
        'rdbLibre
        Me.rdbLibre.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibre.Checked = elaecckcb.mkheyhxby(1041980272) <> 0
        Me.rdbLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(unkpijqta.azncfocmn(-2118915584), System.Drawing.FontStyle), CType(vwegasvoz.mtpjuzpck(562154406), System.Drawing.GraphicsUnit), CType(fkcuyphid.iqrplkqgt(-1887091258), Byte))
        Me.rdbLibre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibre.Location = New System.Drawing.Point(hehpvyadq.tdtsddlfc(-266542213), rytkzkahk.kzbkicogf(1200557375))
        Me.rdbLibre.Name = "rdbLibre"
        Me.rdbLibre.Size = New System.Drawing.Size(unkpijqta.azncfocmn(-2118915989), iagzqmkzi.inkcqwfpq(-121535613))
        Me.rdbLibre.TabIndex = laqfajaig.wxeacymuk(-1240635963)
        Me.rdbLibre.TabStop = wzzyrgmmz.evoggrnms(961733071) <> 0
        Me.rdbLibre.Text = "Selección libre"
        Me.rdbLibre.UseVisualStyleBackColor = zrnuubnfo.hruzatmcl(-1650827509) <> 0
        'Panel31
        Me.Panel31.Anchor = CType(elaecckcb.mkheyhxby(1041980164), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = CType(chcismzbv.cvghyngyd(-165766706), System.Windows.Forms.ImageLayout)
        Me.Panel31.Controls.Add(Me.rdbFecha)
        Me.Panel31.Location = New System.Drawing.Point(htxtbqrpb.xomkorlwh(-727165972), htxtbqrpb.xomkorlwh(-727166132))
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(myugogojf.cjsbwnqxs(160376143), hkyczvsil.oszobgsjq(-663923365))
        Me.Panel31.TabIndex = ytbxanikz.jjcwbejoz(1722611141)
        'rdbFecha
        Me.rdbFecha.BackColor = System.Drawing.Color.Transparent
        Me.rdbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(kwdepctcq.buqiowzgc(-890897426), System.Drawing.FontStyle), CType(enyrqfxnx.wtdszdmay(-1530033556), System.Drawing.GraphicsUnit), CType(cgtelwjhp.ztopjsrwa(1654687004), Byte))
        Me.rdbFecha.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFecha.Location = New System.Drawing.Point(gbyhyfvfp.jqasqtees(775117603), hehpvyadq.tdtsddlfc(-266542219))
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(kmfnqqauy.edkuklpgq(-1413002356), eadcctgxl.beseeeywc(709271313))
        Me.rdbFecha.TabIndex = gyhfhztis.akbhrjovg(778014416)
        Me.rdbFecha.TabStop = ishhkkcaz.lhltnukbr(1728244656) <> 0
        Me.rdbFecha.Text = "Rango por Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = whzzjuxqg.lwqakojyc(-218803893) <> 0
        'Panel30
        Me.Panel30.Anchor = CType(dubiwluin.ptufntlqk(-655807776), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = CType(lbjcdxwky.iojbmeisp(-1359512723), System.Windows.Forms.ImageLayout)
        Me.Panel30.Controls.Add(Me.rdbFolio)
        Me.Panel30.Location = New System.Drawing.Point(whzzjuxqg.lwqakojyc(-218803896), lkuufbgcw.rkqvqqfqq(1347181830))
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(shbqzqosw.ftfwgcxdk(1980269626), myugogojf.cjsbwnqxs(160376473))
        Me.Panel30.TabIndex = cyztmlkwi.rhjtxcryb(-467027960)
        'rdbFolio
        Me.rdbFolio.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(lbjcdxwky.iojbmeisp(-1359512725), System.Drawing.FontStyle), CType(rytkzkahk.kzbkicogf(1200557372), System.Drawing.GraphicsUnit), CType(zrnuubnfo.hruzatmcl(-1650827509), Byte))
        Me.rdbFolio.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolio.Location = New System.Drawing.Point(gbyhyfvfp.jqasqtees(775117604), agkdwgdrj.bbllbjhff(536728309))
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Size = New System.Drawing.Size(vwegasvoz.mtpjuzpck(562153869), cyztmlkwi.rhjtxcryb(-467027514))
        Me.rdbFolio.TabIndex = rmwmzeytt.kbmvfdysg(-508456526)
        Me.rdbFolio.TabStop = tqgeethxt.qmoqubggu(-773507876) <> 0
        Me.rdbFolio.Text = "Rango de folios"
        Me.rdbFolio.UseVisualStyleBackColor = fdyzikats.vadcbgeup(728661795) <> 0
        'grb02
        Me.grb02.Controls.Add(Me.Label21)
        Me.grb02.Controls.Add(Me.Label20)
        Me.grb02.Controls.Add(Me.dtpFechaF)
        Me.grb02.Controls.Add(Me.dtpFechaI)
        Me.grb02.Location = New System.Drawing.Point(uigeejoyx.kcujcruas(1693078360), shbqzqosw.ftfwgcxdk(1980270524))
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(wsetlokwc.ycevuwuzx(-1408421589), npzudocoz.xugfvkhlc(-193033000))
        Me.grb02.TabIndex = gbyhyfvfp.jqasqtees(775117792)
        Me.grb02.TabStop = uuwxrmrjp.xduvcsgqn(-1015850291) <> 0
        'Label21
        Me.Label21.AutoSize = wsetlokwc.ycevuwuzx(-1408418038) <> 0
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(vymebawbs.tfeshxlni(677336987), System.Drawing.FontStyle), CType(vpnvhxyjy.xgigdsezk(989559386), System.Drawing.GraphicsUnit), CType(qrbkhswxc.nnvkfffoj(981906626), Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(eiucgrdqk.bsdepmzwn(-2137020332), dubiwluin.ptufntlqk(-655807722))
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(kngnayqka.icaolijmn(1345040681), fjcgwoszf.fhuxbfaga(1870152358))
        Me.Label21.TabIndex = laqfajaig.wxeacymuk(-1240636294)
        Me.Label21.Text = "Fecha Fin"
        'Label20
        Me.Label20.AutoSize = kmfnqqauy.edkuklpgq(-1412999708) <> 0
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(nmsvoutmz.mpcauaset(1225169967), System.Drawing.FontStyle), CType(zooulscnu.oxlrripkr(1436242993), System.Drawing.GraphicsUnit), CType(uuwxrmrjp.xduvcsgqn(-1015850291), Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(zjnvdvwuc.vmvadbgzz(-1627186059), twphkqrjj.ufsijbety(-1842954743))
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(gbyhyfvfp.jqasqtees(775117816), rykqojrez.hpftnsmwm(259892301))
        Me.Label20.TabIndex = lofnaqyri.wzbkwtuov(-1770518923)
        Me.Label20.Text = "Fecha Inicio"
        'dtpFechaF
        Me.dtpFechaF.Format = CType(meryshpus.qtgevcvhy(-1968411757), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaF.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165767025), hndugjphd.qtecqtrso(13660294))
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(agkdwgdrj.bbllbjhff(536728400), uuwxrmrjp.xduvcsgqn(-1015850279))
        Me.dtpFechaF.TabIndex = uigeejoyx.kcujcruas(1693078484)
        'dtpFechaI
        Me.dtpFechaI.Format = CType(rykqojrez.hpftnsmwm(259892288), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaI.Location = New System.Drawing.Point(gwppfjxyr.bnuzfsvbs(378191796), npzudocoz.xugfvkhlc(-193032985))
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(rmwmzeytt.kbmvfdysg(-508456377), rmwmzeytt.kbmvfdysg(-508456567))
        Me.dtpFechaI.TabIndex = zdvtejamj.aswkjhhaf(1992141142)
        'grb01
        Me.grb01.Controls.Add(Me.cmbFolioFin)
        Me.grb01.Controls.Add(Me.Label19)
        Me.grb01.Controls.Add(Me.cmbFolioInicio)
        Me.grb01.Controls.Add(Me.Label13)
        Me.grb01.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165766671), uigeejoyx.kcujcruas(1693078318))
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(trogghziu.vivbivcuf(881752573), wzzyrgmmz.evoggrnms(961732624))
        Me.grb01.TabIndex = fdyzikats.vadcbgeup(728661883)
        Me.grb01.TabStop = trogghziu.vivbivcuf(881754051) <> 0
        'cmbFolioFin
        Me.cmbFolioFin.AutoCompleteMode = CType(vpnvhxyjy.xgigdsezk(989559386), System.Windows.Forms.AutoCompleteMode)
        Me.cmbFolioFin.AutoCompleteSource = CType(xdgeowhfl.jkaqnveft(-1705517412), System.Windows.Forms.AutoCompleteSource)
        Me.cmbFolioFin.DisplayMember = "folio"
        Me.cmbFolioFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(gwcxaoohe.uspwrozcm(-1767657658), System.Drawing.FontStyle), CType(gyhfhztis.akbhrjovg(778014416), System.Drawing.GraphicsUnit), CType(wsetlokwc.ycevuwuzx(-1408418037), Byte))
        Me.cmbFolioFin.FormattingEnabled = shbqzqosw.ftfwgcxdk(1980270556) <> 0
        Me.cmbFolioFin.Location = New System.Drawing.Point(npzudocoz.xugfvkhlc(-193032210), vpnvhxyjy.xgigdsezk(989559456))
        Me.cmbFolioFin.Name = "cmbFolioFin"
        Me.cmbFolioFin.Size = New System.Drawing.Size(ytbxanikz.jjcwbejoz(1722611183), aijtxtbxh.ggrulbyao(655310417))
        Me.cmbFolioFin.TabIndex = ytbxanikz.jjcwbejoz(1722611158)
        'Label19
        Me.Label19.AutoSize = fdyzikats.vadcbgeup(728661794) <> 0
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(rgbzdlglu.wqeawviae(1008511638), System.Drawing.FontStyle), CType(ytbxanikz.jjcwbejoz(1722610802), System.Drawing.GraphicsUnit), CType(qrbkhswxc.nnvkfffoj(981906626), Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(lbjcdxwky.iojbmeisp(-1359512983), gwcxaoohe.uspwrozcm(-1767657629))
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(whzzjuxqg.lwqakojyc(-218803935), vymebawbs.tfeshxlni(677336974))
        Me.Label19.TabIndex = dmqjuzmzl.fcgpgfnpb(-400113037)
        Me.Label19.Text = "Hasta:"
        'cmbFolioInicio
        Me.cmbFolioInicio.AutoCompleteMode = CType(fdyzikats.vadcbgeup(728661792), System.Windows.Forms.AutoCompleteMode)
        Me.cmbFolioInicio.DisplayMember = "folio"
        Me.cmbFolioInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(hkyczvsil.oszobgsjq(-663923379), System.Drawing.FontStyle), CType(yptghjfhg.cayauceqa(-925947276), System.Drawing.GraphicsUnit), CType(uuwxrmrjp.xduvcsgqn(-1015850291), Byte))
        Me.cmbFolioInicio.FormattingEnabled = shbqzqosw.ftfwgcxdk(1980270556) <> 0
        Me.cmbFolioInicio.Location = New System.Drawing.Point(gyhfhztis.akbhrjovg(778014354), fkcuyphid.iqrplkqgt(-1887091223))
        Me.cmbFolioInicio.Name = "cmbFolioInicio"
        Me.cmbFolioInicio.Size = New System.Drawing.Size(myugogojf.cjsbwnqxs(160376372), uigeejoyx.kcujcruas(1693078325))
        Me.cmbFolioInicio.TabIndex = yptghjfhg.cayauceqa(-925947171)
        'Label13
        Me.Label13.AutoSize = shbqzqosw.ftfwgcxdk(1980270556) <> 0
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(aqvmbadwl.ulihbavez(-424346092), System.Drawing.FontStyle), CType(uuwxrmrjp.xduvcsgqn(-1015850290), System.Drawing.GraphicsUnit), CType(bmmibyune.klwsjprpb(-1491481980), Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(junpqpovm.chyicbmao(-594934823), yptghjfhg.cayauceqa(-925947238))
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885195441), vpnvhxyjy.xgigdsezk(989559380))
        Me.Label13.TabIndex = qqmdtofun.vvtcmzazb(-1847869704)
        Me.Label13.Text = "Desde:"
        'Panel13
        Me.Panel13.AutoSize = nmsvoutmz.mpcauaset(1225169964) <> 0
        Me.Panel13.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel13.BackgroundImageLayout = CType(trogghziu.vivbivcuf(881754054), System.Windows.Forms.ImageLayout)
        Me.Panel13.Controls.Add(Me.Label47)
        Me.Panel13.Controls.Add(Me.ToolStrip6)
        Me.Panel13.Location = New System.Drawing.Point(fjcgwoszf.fhuxbfaga(1870152363), pxwutykyn.nqxfypvdc(556215393))
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(pxwutykyn.nqxfypvdc(556215872), mgpbjmkqz.sbcmgpbyn(985642687))
        Me.Panel13.TabIndex = pytdnaxrh.bstagbpio(-415996024)
        'Label47
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(gyhfhztis.akbhrjovg(778014422), System.Drawing.FontStyle), CType(iraoqpexb.qhuvonmxn(-1885195415), System.Drawing.GraphicsUnit), CType(rykqojrez.hpftnsmwm(259892318), Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label47.Location = New System.Drawing.Point(zrdelbchs.xemmqopiq(765856614), ybjyfsxvj.soirotqrw(-760658327))
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(zooihptfx.jfavazaqv(-1682431371), uigeejoyx.kcujcruas(1693078332))
        Me.Label47.TabIndex = dmqjuzmzl.fcgpgfnpb(-400113130)
        Me.Label47.Text = "Materia Prima a Distribuir"
        Me.Label47.TextAlign = CType(jxsdbyehp.ogsokovqt(-1011542941), System.Drawing.ContentAlignment)
        'ToolStrip6
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = CType(zrdelbchs.xemmqopiq(765856675), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarMovEnl, Me.ToolStripSeparator2, Me.tsbCancelarMovEnl})
        Me.ToolStrip6.Location = New System.Drawing.Point(npshqgdiq.qerpbwpkb(-1697580969), iraoqpexb.qhuvonmxn(-1885195404))
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Padding = New System.Windows.Forms.Padding(pytdnaxrh.bstagbpio(-415996016))
        Me.ToolStrip6.Size = New System.Drawing.Size(zjnvdvwuc.vmvadbgzz(-1627185233), nmsvoutmz.mpcauaset(1225170391))
        Me.ToolStrip6.TabIndex = ypfozjagq.zxqudsvis(-1141490363)
        Me.ToolStrip6.Text = "ToolStrip6"
        'tsbAceptarMovEnl
        Me.tsbAceptarMovEnl.Image = Global.COMERCIAL.My.Resources.Resources.si
        Me.tsbAceptarMovEnl.ImageAlign = CType(fdyzikats.vadcbgeup(728661793), System.Drawing.ContentAlignment)
        Me.tsbAceptarMovEnl.ImageScaling = CType(lickqikkb.rxjojqfgm(2058735781), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbAceptarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        Me.tsbAceptarMovEnl.Size = New System.Drawing.Size(iazawbref.rmfciayff(912553270), fdyzikats.vadcbgeup(728661760))
        Me.tsbAceptarMovEnl.Text = "Aceptar"
        Me.tsbAceptarMovEnl.TextImageRelation = CType(yqsjjmwcj.jgahqudth(1768944483), System.Windows.Forms.TextImageRelation)
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(vsabessao.pinbhzjnx(-662823081), whzzjuxqg.lwqakojyc(-218803935))
        'tsbCancelarMovEnl
        Me.tsbCancelarMovEnl.Image = Global.COMERCIAL.My.Resources.Resources.cross
        Me.tsbCancelarMovEnl.ImageAlign = CType(meryshpus.qtgevcvhy(-1968411757), System.Drawing.ContentAlignment)
        Me.tsbCancelarMovEnl.ImageScaling = CType(npshqgdiq.qerpbwpkb(-1697580969), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbCancelarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        Me.tsbCancelarMovEnl.Size = New System.Drawing.Size(unkpijqta.azncfocmn(-2118915128), wzzyrgmmz.evoggrnms(961732641))
        Me.tsbCancelarMovEnl.Text = "Cancelar"
        Me.tsbCancelarMovEnl.TextAlign = CType(zooulscnu.oxlrripkr(1436242486), System.Drawing.ContentAlignment)
        Me.tsbCancelarMovEnl.TextImageRelation = CType(nmfwefmoy.jcuryqrdg(1869483414), System.Windows.Forms.TextImageRelation)
        'grb03
        Me.grb03.Controls.Add(Me.dgvDestino)
        Me.grb03.Controls.Add(Me.dgvFuente)
        Me.grb03.Controls.Add(Me.btnRegresaTodo)
        Me.grb03.Controls.Add(Me.btnRegresaUno)
        Me.grb03.Controls.Add(Me.btnAgregaTodo)
        Me.grb03.Controls.Add(Me.btnAgregaUno)
        Me.grb03.Location = New System.Drawing.Point(zjnvdvwuc.vmvadbgzz(-1627185777), cgtelwjhp.ztopjsrwa(1654686853))
        Me.grb03.Name = "grb03"
        Me.grb03.Size = New System.Drawing.Size(iazawbref.rmfciayff(912552589), chcismzbv.cvghyngyd(-165767121))
        Me.grb03.TabIndex = trogghziu.vivbivcuf(881752073)
        Me.grb03.TabStop = yptghjfhg.cayauceqa(-925947273) <> 0
        'dgvDestino
        Me.dgvDestino.AllowUserToAddRows = kwdepctcq.buqiowzgc(-890897427) <> 0
        Me.dgvDestino.AllowUserToDeleteRows = vwegasvoz.mtpjuzpck(562154403) <> 0
        Me.dgvDestino.AllowUserToResizeColumns = cgtelwjhp.ztopjsrwa(1654687004) <> 0
        Me.dgvDestino.AllowUserToResizeRows = uigeejoyx.kcujcruas(1693078362) <> 0
        Me.dgvDestino.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvDestino.BorderStyle = CType(pminguudz.gckpmwovb(1967761747), System.Windows.Forms.BorderStyle)
        Me.dgvDestino.CellBorderStyle = CType(uigeejoyx.kcujcruas(1693078342), System.Windows.Forms.DataGridViewCellBorderStyle)
        DataGridViewCellStyle17.Alignment = CType(npshqgdiq.qerpbwpkb(-1697580985), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(lkuufbgcw.rkqvqqfqq(1347181869), System.Drawing.FontStyle), CType(gyhfhztis.akbhrjovg(778014416), System.Drawing.GraphicsUnit), CType(lickqikkb.rxjojqfgm(2058735781), Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = CType(mgpbjmkqz.sbcmgpbyn(985642726), System.Windows.Forms.DataGridViewTriState)
        Me.dgvDestino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvDestino.ColumnHeadersHeightSizeMode = CType(htxtbqrpb.xomkorlwh(-727166061), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvDestino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        DataGridViewCellStyle18.Alignment = CType(whzzjuxqg.lwqakojyc(-218803877), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(iraoqpexb.qhuvonmxn(-1885195404), System.Drawing.FontStyle), CType(zooihptfx.jfavazaqv(-1682431636), System.Drawing.GraphicsUnit), CType(ojdzsvdcz.aysxhdxrt(-364870843), Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = CType(ypfozjagq.zxqudsvis(-1141490353), System.Windows.Forms.DataGridViewTriState)
        Me.dgvDestino.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvDestino.Location = New System.Drawing.Point(yqsjjmwcj.jgahqudth(1768943784), wsetlokwc.ycevuwuzx(-1408417822))
        Me.dgvDestino.Name = "dgvDestino"
        DataGridViewCellStyle19.Alignment = CType(usyfqvtun.hjcfynouq(1615621637), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ybjyfsxvj.soirotqrw(-760658538), System.Drawing.FontStyle), CType(zncolakzc.uyxyshhda(-2086212472), System.Drawing.GraphicsUnit), CType(qkwryqitl.qfczaleax(-774704023), Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = CType(tqgeethxt.qmoqubggu(-773507876), System.Windows.Forms.DataGridViewTriState)
        Me.dgvDestino.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvDestino.RowHeadersVisible = qrbkhswxc.nnvkfffoj(981906626) <> 0
        Me.dgvDestino.RowHeadersWidth = chcismzbv.cvghyngyd(-165766705)
        Me.dgvDestino.Size = New System.Drawing.Size(hehpvyadq.tdtsddlfc(-266542080), gegohrhmu.tqzpdwrxj(658301856))
        Me.dgvDestino.TabIndex = nmfwefmoy.jcuryqrdg(1869483293)
        'DataGridViewTextBoxColumn12
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = CType(trogghziu.vivbivcuf(881752115), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Destino"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        'DataGridViewTextBoxColumn13
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "nombrMC"
        DataGridViewCellStyle20.Alignment = CType(ykcndzuzj.kudzhoibe(1379053810), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = xdgeowhfl.jkaqnveft(-1705517149) <> 0
        Me.DataGridViewTextBoxColumn13.Visible = aqvmbadwl.ulihbavez(-424346092) <> 0
        Me.DataGridViewTextBoxColumn13.Width = rykqojrez.hpftnsmwm(259892472)
        'dgvFuente
        Me.dgvFuente.AllowUserToAddRows = myugogojf.cjsbwnqxs(160376492) <> 0
        Me.dgvFuente.AllowUserToDeleteRows = myugogojf.cjsbwnqxs(160376492) <> 0
        Me.dgvFuente.AllowUserToResizeColumns = qkwryqitl.qfczaleax(-774704023) <> 0
        Me.dgvFuente.AllowUserToResizeRows = snrktospe.hfrhdpcnj(688729016) <> 0
        Me.dgvFuente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvFuente.BorderStyle = CType(rytkzkahk.kzbkicogf(1200557375), System.Windows.Forms.BorderStyle)
        Me.dgvFuente.CellBorderStyle = CType(pxwutykyn.nqxfypvdc(556215394), System.Windows.Forms.DataGridViewCellBorderStyle)
        DataGridViewCellStyle21.Alignment = CType(ztlgmfqzt.dadjpqgpa(1470719742), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zncolakzc.uyxyshhda(-2086212475), System.Drawing.FontStyle), CType(ytbxanikz.jjcwbejoz(1722610802), System.Drawing.GraphicsUnit), CType(usyfqvtun.hjcfynouq(1615621639), Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = CType(vpnvhxyjy.xgigdsezk(989559384), System.Windows.Forms.DataGridViewTriState)
        Me.dgvFuente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvFuente.ColumnHeadersHeightSizeMode = CType(zrdelbchs.xemmqopiq(765856677), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvFuente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11})
        DataGridViewCellStyle22.Alignment = CType(fkcuyphid.iqrplkqgt(-1887091242), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ishhkkcaz.lhltnukbr(1728244671), System.Drawing.FontStyle), CType(gbyhyfvfp.jqasqtees(775117606), System.Drawing.GraphicsUnit), CType(ybjyfsxvj.soirotqrw(-760658538), Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = CType(qnzyfoqnu.nscvgtyst(-864547162), System.Windows.Forms.DataGridViewTriState)
        Me.dgvFuente.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgvFuente.Location = New System.Drawing.Point(zooihptfx.jfavazaqv(-1682431627), hkyczvsil.oszobgsjq(-663923370))
        Me.dgvFuente.Name = "dgvFuente"
        DataGridViewCellStyle23.Alignment = CType(ytsgujnjf.iwhuxvmyb(2139484862), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kyvptfofd.tufzcbkyg(-615357106), System.Drawing.FontStyle), CType(shbqzqosw.ftfwgcxdk(1980270554), System.Drawing.GraphicsUnit), CType(aqvmbadwl.ulihbavez(-424346092), Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = CType(rytkzkahk.kzbkicogf(1200557374), System.Windows.Forms.DataGridViewTriState)
        Me.dgvFuente.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvFuente.RowHeadersVisible = zjnvdvwuc.vmvadbgzz(-1627185775) <> 0
        Me.dgvFuente.RowHeadersWidth = lkuufbgcw.rkqvqqfqq(1347181865)
        Me.dgvFuente.Size = New System.Drawing.Size(enyrqfxnx.wtdszdmay(-1530033179), zncolakzc.uyxyshhda(-2086211828))
        Me.dgvFuente.TabIndex = vzctcqygi.fbswqwork(-1024661712)
        'DataGridViewTextBoxColumn10
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = CType(xdgeowhfl.jkaqnveft(-1705517140), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Fuente"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        'DataGridViewTextBoxColumn11
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "nombrMC"
        DataGridViewCellStyle24.Alignment = CType(iazawbref.rmfciayff(912553258), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = lbjcdxwky.iojbmeisp(-1359512725) <> 0
        Me.DataGridViewTextBoxColumn11.Visible = shbqzqosw.ftfwgcxdk(1980270559) <> 0
        Me.DataGridViewTextBoxColumn11.Width = fkcuyphid.iqrplkqgt(-1887091288)
        'btnRegresaTodo
        Me.btnRegresaTodo.Image = CType(resources.GetObject("btnRegresaTodo.Image"), System.Drawing.Image)
        Me.btnRegresaTodo.Location = New System.Drawing.Point(pxwutykyn.nqxfypvdc(556215620), idpfxozoa.teazfctbz(2077937665))
        Me.btnRegresaTodo.Name = "btnRegresaTodo"
        Me.btnRegresaTodo.Size = New System.Drawing.Size(nmsvoutmz.mpcauaset(1225170376), vpnvhxyjy.xgigdsezk(989559461))
        Me.btnRegresaTodo.TabIndex = fdyzikats.vadcbgeup(728661814)
        Me.btnRegresaTodo.UseVisualStyleBackColor = hkyczvsil.oszobgsjq(-663923378) <> 0
        'btnRegresaUno
        Me.btnRegresaUno.Image = CType(resources.GetObject("btnRegresaUno.Image"), System.Drawing.Image)
        Me.btnRegresaUno.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270337), eiucgrdqk.bsdepmzwn(-2137020170))
        Me.btnRegresaUno.Name = "btnRegresaUno"
        Me.btnRegresaUno.Size = New System.Drawing.Size(iazawbref.rmfciayff(912553165), laqfajaig.wxeacymuk(-1240635938))
        Me.btnRegresaUno.TabIndex = yptghjfhg.cayauceqa(-925947253)
        Me.btnRegresaUno.UseVisualStyleBackColor = laqfajaig.wxeacymuk(-1240635965) <> 0
        'btnAgregaTodo
        Me.btnAgregaTodo.Image = CType(resources.GetObject("btnAgregaTodo.Image"), System.Drawing.Image)
        Me.btnAgregaTodo.Location = New System.Drawing.Point(xdgeowhfl.jkaqnveft(-1705517314), dubiwluin.ptufntlqk(-655807689))
        Me.btnAgregaTodo.Name = "btnAgregaTodo"
        Me.btnAgregaTodo.Size = New System.Drawing.Size(imrakrpmo.qvtpewkse(1127108005), tqgeethxt.qmoqubggu(-773507913))
        Me.btnAgregaTodo.TabIndex = qnzyfoqnu.nscvgtyst(-864547155)
        Me.btnAgregaTodo.UseVisualStyleBackColor = elaecckcb.mkheyhxby(1041980272) <> 0
        'btnAgregaUno
        Me.btnAgregaUno.Image = CType(resources.GetObject("btnAgregaUno.Image"), System.Drawing.Image)
        Me.btnAgregaUno.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915227), vsabessao.pinbhzjnx(-662823766))
        Me.btnAgregaUno.Name = "btnAgregaUno"
        Me.btnAgregaUno.Size = New System.Drawing.Size(unkpijqta.azncfocmn(-2118915545), usyfqvtun.hjcfynouq(1615621692))
        Me.btnAgregaUno.TabIndex = whzzjuxqg.lwqakojyc(-218803875)
        Me.btnAgregaUno.UseVisualStyleBackColor = rgevveyxo.nnodjwwnm(971234951) <> 0
        'pnlProceso
        Me.pnlProceso.BorderStyle = CType(ttzgdebbm.pmerwxdqx(-176427735), System.Windows.Forms.BorderStyle)
        Me.pnlProceso.Controls.Add(Me.pgbProceso)
        Me.pnlProceso.Controls.Add(Me.Label6)
        Me.pnlProceso.Location = New System.Drawing.Point(iupgjntqt.jefbrghqi(-81437850), gegohrhmu.tqzpdwrxj(658302068))
        Me.pnlProceso.Name = "pnlProceso"
        Me.pnlProceso.Size = New System.Drawing.Size(ygtlissva.coetgspau(1334230038), qkwryqitl.qfczaleax(-774706242))
        Me.pnlProceso.TabIndex = chcismzbv.cvghyngyd(-165766723)
        Me.pnlProceso.Visible = ybjyfsxvj.soirotqrw(-760658538) <> 0
        'pgbProceso
        Me.pgbProceso.Location = New System.Drawing.Point(rmwmzeytt.kbmvfdysg(-508456453), iraoqpexb.qhuvonmxn(-1885195446))
        Me.pgbProceso.Name = "pgbProceso"
        Me.pgbProceso.Size = New System.Drawing.Size(trogghziu.vivbivcuf(881752413), kmfnqqauy.edkuklpgq(-1412999736))
        Me.pgbProceso.TabIndex = fkcuyphid.iqrplkqgt(-1887091261)
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = CType(fdyzikats.vadcbgeup(728661792), System.Windows.Forms.FlatStyle)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType(whzzjuxqg.lwqakojyc(-218803894), System.Drawing.FontStyle), CType(chcismzbv.cvghyngyd(-165766706), System.Drawing.GraphicsUnit), CType(iazawbref.rmfciayff(912553194), Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165766670), wsetlokwc.ycevuwuzx(-1408417801))
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(pminguudz.gckpmwovb(1967763150), rmwmzeytt.kbmvfdysg(-508456571))
        Me.Label6.TabIndex = rytkzkahk.kzbkicogf(1200557375)
        Me.Label6.Text = "Proceso Activo..."
        Me.Label6.TextAlign = CType(whzzjuxqg.lwqakojyc(-218803925), System.Drawing.ContentAlignment)
        'FrmCos10
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = CType(unkpijqta.azncfocmn(-2118915584), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(wsetlokwc.ycevuwuzx(-1408421134), ishhkkcaz.lhltnukbr(1728245140))
        Me.Controls.Add(Me.pnlProceso)
        Me.Controls.Add(Me.PnlRango)
        Me.Controls.Add(Me.grbProrra)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.grbDocto)
        Me.Name = "FrmCos10"
        Me.Text = "FrmCos10"
        Me.pnlMsg.ResumeLayout(gwcxaoohe.uspwrozcm(-1767657658) <> 0)
        Me.pnlMsg.PerformLayout()
        CType(Me.PicMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDocto.ResumeLayout(agkdwgdrj.bbllbjhff(536728308) <> 0)
        Me.grbDocto.PerformLayout()
        CType(Me.dgvServicios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(pytdnaxrh.bstagbpio(-415996009) <> 0)
        Me.pnlMenu.PerformLayout()
        Me.ToolStrip1.ResumeLayout(zrdelbchs.xemmqopiq(765856675) <> 0)
        Me.ToolStrip1.PerformLayout()
        Me.grbProrra.ResumeLayout(yptghjfhg.cayauceqa(-925947273) <> 0)
        Me.Panel12.ResumeLayout(rytkzkahk.kzbkicogf(1200557369) <> 0)
        Me.Panel12.PerformLayout()
        CType(Me.dgvProrrateo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlRango.ResumeLayout(ojdzsvdcz.aysxhdxrt(-364870843) <> 0)
        Me.PnlRango.PerformLayout()
        Me.Panel32.ResumeLayout(gyhfhztis.akbhrjovg(778014421) <> 0)
        Me.Panel31.ResumeLayout(zooulscnu.oxlrripkr(1436242998) <> 0)
        Me.Panel30.ResumeLayout(elaecckcb.mkheyhxby(1041980275) <> 0)
        Me.grb02.ResumeLayout(jxsdbyehp.ogsokovqt(-1011542909) <> 0)
        Me.grb02.PerformLayout()
        Me.grb01.ResumeLayout(qnzyfoqnu.nscvgtyst(-864547168) <> 0)
        Me.grb01.PerformLayout()
        Me.Panel13.ResumeLayout(vwegasvoz.mtpjuzpck(562154403) <> 0)
        Me.Panel13.PerformLayout()
        Me.ToolStrip6.ResumeLayout(dmqjuzmzl.fcgpgfnpb(-400113135) <> 0)
        Me.ToolStrip6.PerformLayout()
        Me.grb03.ResumeLayout(eiucgrdqk.bsdepmzwn(-2137020074) <> 0)
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProceso.ResumeLayout(whzzjuxqg.lwqakojyc(-218803893) <> 0)
        Me.ResumeLayout(vzctcqygi.fbswqwork(-1024661595) <> 0)
        Me.PerformLayout()

    End Sub

End Class
