Partial Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        cjseghxnt.ezbnhptnt()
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
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRpCos01))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PnlRango = New System.Windows.Forms.Panel()
        Me.btnConcep = New System.Windows.Forms.Button()
        Me.grb00 = New System.Windows.Forms.GroupBox()
        Me.chkInactivas = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDesConcep = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodConcep = New System.Windows.Forms.TextBox()
        Me.grb01 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbFolioFin = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbFolioInicio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.rdbFolio = New System.Windows.Forms.RadioButton()
        Me.grb02 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpFechaF = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaI = New System.Windows.Forms.DateTimePicker()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.rdbFecha = New System.Windows.Forms.RadioButton()
        Me.grb03 = New System.Windows.Forms.GroupBox()
        Me.rdbCostoMovimiento = New System.Windows.Forms.RadioButton()
        Me.rdbUltimoCosto = New System.Windows.Forms.RadioButton()
        Me.rdbPromedio = New System.Windows.Forms.RadioButton()
        Me.rdbCostoSistema = New System.Windows.Forms.RadioButton()
        Me.rdbEstandar = New System.Windows.Forms.RadioButton()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvReporte = New System.Windows.Forms.DataGridView()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDestino = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoDoc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ident1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFuente = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRegresaTodo = New System.Windows.Forms.Button()
        Me.btnRegresaUno = New System.Windows.Forms.Button()
        Me.btnAgregaTodo = New System.Windows.Forms.Button()
        Me.btnAgregaUno = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbLibre = New System.Windows.Forms.RadioButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.chkDetallado = New System.Windows.Forms.CheckBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tsbAceptarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelarMovEnl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.PnlRango.SuspendLayout()
        Me.grb00.SuspendLayout()
        Me.grb01.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.grb02.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.grb03.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlRango
        '
        Me.PnlRango.BorderStyle = CType(qkwryqitl.qfczaleax(-774704018), System.Windows.Forms.BorderStyle)
        Me.PnlRango.Controls.Add(Me.btnConcep)
        Me.PnlRango.Controls.Add(Me.grb00)
        Me.PnlRango.Controls.Add(Me.grb01)
        Me.PnlRango.Controls.Add(Me.grb02)
        Me.PnlRango.Controls.Add(Me.grb03)
        Me.PnlRango.Controls.Add(Me.GroupBox1)
        Me.PnlRango.Controls.Add(Me.Panel13)
        Me.PnlRango.Location = New System.Drawing.Point(vsabessao.pinbhzjnx(-662823094), iazawbref.rmfciayff(912553193))
        Me.PnlRango.Name = "PnlRango"
        Me.PnlRango.Size = New System.Drawing.Size(pxwutykyn.nqxfypvdc(556215988), vpnvhxyjy.xgigdsezk(989559983))
        Me.PnlRango.TabIndex = kyvptfofd.tufzcbkyg(-615357134)
        Me.PnlRango.Visible = kmfnqqauy.edkuklpgq(-1412999705) <> 0
        '
        'btnConcep
        '
        Me.btnConcep.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcep.ImageAlign = CType(hndugjphd.qtecqtrso(13660298), System.Drawing.ContentAlignment)
        Me.btnConcep.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165767075), kmfnqqauy.edkuklpgq(-1413002711))
        Me.btnConcep.Name = "btnConcep"
        Me.btnConcep.Size = New System.Drawing.Size(gwppfjxyr.bnuzfsvbs(378191729), ishhkkcaz.lhltnukbr(1728244646))
        Me.btnConcep.TabIndex = xdgeowhfl.jkaqnveft(-1705517195)
        Me.btnConcep.Text = "F3"
        Me.btnConcep.TextAlign = CType(ojdzsvdcz.aysxhdxrt(-364870907), System.Drawing.ContentAlignment)
        Me.btnConcep.UseVisualStyleBackColor = kwdepctcq.buqiowzgc(-890897426) <> 0
        '
        'grb00
        '
        Me.grb00.Controls.Add(Me.chkInactivas)
        Me.grb00.Controls.Add(Me.Panel4)
        Me.grb00.Controls.Add(Me.txtDesConcep)
        Me.grb00.Controls.Add(Me.Panel3)
        Me.grb00.Controls.Add(Me.Label3)
        Me.grb00.Controls.Add(Me.txtCodConcep)
        Me.grb00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(qnzyfoqnu.nscvgtyst(-864547161), System.Drawing.FontStyle), CType(rykqojrez.hpftnsmwm(259892291), System.Drawing.GraphicsUnit), CType(bmmibyune.klwsjprpb(-1491481980), Byte))
        Me.grb00.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.grb00.Location = New System.Drawing.Point(vsabessao.pinbhzjnx(-662823096), nmfwefmoy.jcuryqrdg(1869483503))
        Me.grb00.Name = "grb00"
        Me.grb00.Size = New System.Drawing.Size(nmfwefmoy.jcuryqrdg(1869483628), eadcctgxl.beseeeywc(709271356))
        Me.grb00.TabIndex = myugogojf.cjsbwnqxs(160376538)
        Me.grb00.TabStop = uuwxrmrjp.xduvcsgqn(-1015850291) <> 0
        Me.grb00.Text = "Conceptos"
        '
        'chkInactivas
        '
        Me.chkInactivas.AutoSize = pminguudz.gckpmwovb(1967761746) <> 0
        Me.chkInactivas.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887090965), gwcxaoohe.uspwrozcm(-1767657640))
        Me.chkInactivas.Name = "chkInactivas"
        Me.chkInactivas.Size = New System.Drawing.Size(gwcxaoohe.uspwrozcm(-1767657530), vsabessao.pinbhzjnx(-662823080))
        Me.chkInactivas.TabIndex = agkdwgdrj.bbllbjhff(536728437)
        Me.chkInactivas.Text = "Órdenes activas"
        Me.chkInactivas.UseVisualStyleBackColor = ztlgmfqzt.dadjpqgpa(1470719727) <> 0
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = CType(zdvtejamj.aswkjhhaf(1992141290), System.Windows.Forms.BorderStyle)
        Me.Panel4.Location = New System.Drawing.Point(uuwxrmrjp.xduvcsgqn(-1015850443), xeyntlekc.xidvhabkp(300797563))
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(vsabessao.pinbhzjnx(-662823830), bmmibyune.klwsjprpb(-1491481977))
        Me.Panel4.TabIndex = fdyzikats.vadcbgeup(728661924)
        '
        'txtDesConcep
        '
        Me.txtDesConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesConcep.BorderStyle = CType(meryshpus.qtgevcvhy(-1968411747), System.Windows.Forms.BorderStyle)
        Me.txtDesConcep.CharacterCasing = CType(cgtelwjhp.ztopjsrwa(1654687005), System.Windows.Forms.CharacterCasing)
        Me.txtDesConcep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(vymebawbs.tfeshxlni(677336987), System.Drawing.FontStyle), CType(rytkzkahk.kzbkicogf(1200557372), System.Drawing.GraphicsUnit), CType(zooulscnu.oxlrripkr(1436242998), Byte))
        Me.txtDesConcep.Location = New System.Drawing.Point(myugogojf.cjsbwnqxs(160376434), nmsvoutmz.mpcauaset(1225170378))
        Me.txtDesConcep.Name = "txtDesConcep"
        Me.txtDesConcep.Size = New System.Drawing.Size(vpnvhxyjy.xgigdsezk(989559651), zooulscnu.oxlrripkr(1436242987))
        Me.txtDesConcep.TabIndex = unkpijqta.azncfocmn(-2118915195)
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = CType(idpfxozoa.teazfctbz(2077938048), System.Windows.Forms.BorderStyle)
        Me.Panel3.Location = New System.Drawing.Point(qnzyfoqnu.nscvgtyst(-864547231), vpnvhxyjy.xgigdsezk(989559475))
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(rgbzdlglu.wqeawviae(1008511782), vpnvhxyjy.xgigdsezk(989559384))
        Me.Panel3.TabIndex = rgbzdlglu.wqeawviae(1008511807)
        '
        'Label3
        '
        Me.Label3.AutoSize = laqfajaig.wxeacymuk(-1240635965) <> 0
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(xdgeowhfl.jkaqnveft(-1705517156), System.Drawing.FontStyle), CType(gwcxaoohe.uspwrozcm(-1767657639), System.Drawing.GraphicsUnit), CType(hkyczvsil.oszobgsjq(-663923379), Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(ygtlissva.coetgspau(1334230676), ybjyfsxvj.soirotqrw(-760658315))
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(hndugjphd.qtecqtrso(13660335), usyfqvtun.hjcfynouq(1615621642))
        Me.Label3.TabIndex = ybjyfsxvj.soirotqrw(-760658383)
        Me.Label3.Text = "Concepto"
        '
        'txtCodConcep
        '
        Me.txtCodConcep.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodConcep.BorderStyle = CType(xdgeowhfl.jkaqnveft(-1705517156), System.Windows.Forms.BorderStyle)
        Me.txtCodConcep.CharacterCasing = CType(agkdwgdrj.bbllbjhff(536728309), System.Windows.Forms.CharacterCasing)
        Me.txtCodConcep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(whzzjuxqg.lwqakojyc(-218803893), System.Drawing.FontStyle), CType(nmfwefmoy.jcuryqrdg(1869483408), System.Drawing.GraphicsUnit), CType(cyztmlkwi.rhjtxcryb(-467027499), Byte))
        Me.txtCodConcep.Location = New System.Drawing.Point(ykcndzuzj.kudzhoibe(1379053809), meryshpus.qtgevcvhy(-1968411719))
        Me.txtCodConcep.Name = "txtCodConcep"
        Me.txtCodConcep.Size = New System.Drawing.Size(twphkqrjj.ufsijbety(-1842954663), twphkqrjj.ufsijbety(-1842954725))
        Me.txtCodConcep.TabIndex = ytsgujnjf.iwhuxvmyb(2139484906)
        '
        'grb01
        '
        Me.grb01.Controls.Add(Me.Label18)
        Me.grb01.Controls.Add(Me.cmbFolioFin)
        Me.grb01.Controls.Add(Me.Label19)
        Me.grb01.Controls.Add(Me.cmbFolioInicio)
        Me.grb01.Controls.Add(Me.Label7)
        Me.grb01.Controls.Add(Me.Label13)
        Me.grb01.Controls.Add(Me.Panel30)
        Me.grb01.Location = New System.Drawing.Point(pxwutykyn.nqxfypvdc(556215392), nmsvoutmz.mpcauaset(1225170270))
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(lbjcdxwky.iojbmeisp(-1359514159), rgbzdlglu.wqeawviae(1008511777))
        Me.grb01.TabIndex = kngnayqka.icaolijmn(1345040653)
        Me.grb01.TabStop = zncolakzc.uyxyshhda(-2086212475) <> 0
        '
        'Label18
        '
        Me.Label18.AutoSize = npshqgdiq.qerpbwpkb(-1697580970) <> 0
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ytbxanikz.jjcwbejoz(1722610807), System.Drawing.FontStyle), CType(lbjcdxwky.iojbmeisp(-1359512723), System.Drawing.GraphicsUnit), CType(kwdepctcq.buqiowzgc(-890897427), Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(gwppfjxyr.bnuzfsvbs(378191399), cgtelwjhp.ztopjsrwa(1654687023))
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(myugogojf.cjsbwnqxs(160376559), rgevveyxo.nnodjwwnm(971234963))
        Me.Label18.TabIndex = gwcxaoohe.uspwrozcm(-1767657690)
        Me.Label18.Text = "Ord. de Prod"
        '
        'cmbFolioFin
        '
        Me.cmbFolioFin.AutoCompleteMode = CType(ygtlissva.coetgspau(1334230636), System.Windows.Forms.AutoCompleteMode)
        Me.cmbFolioFin.AutoCompleteSource = CType(usyfqvtun.hjcfynouq(1615621895), System.Windows.Forms.AutoCompleteSource)
        Me.cmbFolioFin.DisplayMember = "folio"
        Me.cmbFolioFin.DropDownStyle = CType(yptghjfhg.cayauceqa(-925947275), System.Windows.Forms.ComboBoxStyle)
        Me.cmbFolioFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(yqsjjmwcj.jgahqudth(1768944480), System.Drawing.FontStyle), CType(zrdelbchs.xemmqopiq(765856678), System.Drawing.GraphicsUnit), CType(zooihptfx.jfavazaqv(-1682431639), Byte))
        Me.cmbFolioFin.FormattingEnabled = lickqikkb.rxjojqfgm(2058735780) <> 0
        Me.cmbFolioFin.Location = New System.Drawing.Point(uigeejoyx.kcujcruas(1693078050), ytbxanikz.jjcwbejoz(1722611099))
        Me.cmbFolioFin.Name = "cmbFolioFin"
        Me.cmbFolioFin.Size = New System.Drawing.Size(laqfajaig.wxeacymuk(-1240636300), jxsdbyehp.ogsokovqt(-1011542922))
        Me.cmbFolioFin.TabIndex = yptghjfhg.cayauceqa(-925947176)
        '
        'Label19
        '
        Me.Label19.AutoSize = ykcndzuzj.kudzhoibe(1379054385) <> 0
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ttzgdebbm.pmerwxdqx(-176427754), System.Drawing.FontStyle), CType(npshqgdiq.qerpbwpkb(-1697580972), System.Drawing.GraphicsUnit), CType(nmsvoutmz.mpcauaset(1225169967), Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(qrbkhswxc.nnvkfffoj(981906468), xdgeowhfl.jkaqnveft(-1705517122))
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(cyztmlkwi.rhjtxcryb(-467027469), lkuufbgcw.rkqvqqfqq(1347181858))
        Me.Label19.TabIndex = eiucgrdqk.bsdepmzwn(-2137020280)
        Me.Label19.Text = "Hasta:"
        '
        'cmbFolioInicio
        '
        Me.cmbFolioInicio.DisplayMember = "folio"
        Me.cmbFolioInicio.DropDownStyle = CType(zdvtejamj.aswkjhhaf(1992141291), System.Windows.Forms.ComboBoxStyle)
        Me.cmbFolioInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zrnuubnfo.hruzatmcl(-1650827509), System.Drawing.FontStyle), CType(ybjyfsxvj.soirotqrw(-760658327), System.Drawing.GraphicsUnit), CType(vymebawbs.tfeshxlni(677336987), Byte))
        Me.cmbFolioInicio.FormattingEnabled = ygtlissva.coetgspau(1334230626) <> 0
        Me.cmbFolioInicio.Location = New System.Drawing.Point(dmqjuzmzl.fcgpgfnpb(-400113042), elaecckcb.mkheyhxby(1041980198))
        Me.cmbFolioInicio.Name = "cmbFolioInicio"
        Me.cmbFolioInicio.Size = New System.Drawing.Size(qnzyfoqnu.nscvgtyst(-864547274), lbjcdxwky.iojbmeisp(-1359512705))
        Me.cmbFolioInicio.TabIndex = bmmibyune.klwsjprpb(-1491482002)
        Me.cmbFolioInicio.ValueMember = "ident"
        '
        'Label7
        '
        Me.Label7.AutoSize = fjcgwoszf.fhuxbfaga(1870152362) <> 0
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(myugogojf.cjsbwnqxs(160376492), System.Drawing.FontStyle), CType(rmwmzeytt.kbmvfdysg(-508456456), System.Drawing.GraphicsUnit), CType(cyztmlkwi.rhjtxcryb(-467027499), Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887091237), vsabessao.pinbhzjnx(-662823745))
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(idpfxozoa.teazfctbz(2077938119), wzzyrgmmz.evoggrnms(961732667))
        Me.Label7.TabIndex = zzaljqypb.zoqjpvjea(1750319357)
        Me.Label7.Text = "Ord. de Prod."
        '
        'Label13
        '
        Me.Label13.AutoSize = yptghjfhg.cayauceqa(-925947274) <> 0
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(wzzyrgmmz.evoggrnms(961733068), System.Drawing.FontStyle), CType(pminguudz.gckpmwovb(1967761744), System.Drawing.GraphicsUnit), CType(pminguudz.gckpmwovb(1967761757), Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553183), elaecckcb.mkheyhxby(1041980180))
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(aqvmbadwl.ulihbavez(-424346077), npshqgdiq.qerpbwpkb(-1697580990))
        Me.Label13.TabIndex = rgevveyxo.nnodjwwnm(971235118)
        Me.Label13.Text = "Desde:"
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType(nmsvoutmz.mpcauaset(1225169976), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = CType(imrakrpmo.qvtpewkse(1127107980), System.Windows.Forms.ImageLayout)
        Me.Panel30.Controls.Add(Me.rdbFolio)
        Me.Panel30.Location = New System.Drawing.Point(zooihptfx.jfavazaqv(-1682431657), kmfnqqauy.edkuklpgq(-1412999705))
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137019586), shbqzqosw.ftfwgcxdk(1980270536))
        Me.Panel30.TabIndex = jxsdbyehp.ogsokovqt(-1011542909)
        '
        'rdbFolio
        '
        Me.rdbFolio.BackColor = System.Drawing.Color.Transparent
        Me.rdbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(kwdepctcq.buqiowzgc(-890897426), System.Drawing.FontStyle), CType(junpqpovm.chyicbmao(-594934848), System.Drawing.GraphicsUnit), CType(rykqojrez.hpftnsmwm(259892318), Byte))
        Me.rdbFolio.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFolio.Location = New System.Drawing.Point(lbjcdxwky.iojbmeisp(-1359512718), idpfxozoa.teazfctbz(2077938048))
        Me.rdbFolio.Name = "rdbFolio"
        Me.rdbFolio.Size = New System.Drawing.Size(ybjyfsxvj.soirotqrw(-760657931), kmfnqqauy.edkuklpgq(-1412999694))
        Me.rdbFolio.TabIndex = cyztmlkwi.rhjtxcryb(-467027500)
        Me.rdbFolio.TabStop = vsabessao.pinbhzjnx(-662823094) <> 0
        Me.rdbFolio.Text = "Rango de folios"
        Me.rdbFolio.UseVisualStyleBackColor = myugogojf.cjsbwnqxs(160376492) <> 0
        '
        'grb02
        '
        Me.grb02.Controls.Add(Me.Label21)
        Me.grb02.Controls.Add(Me.Label20)
        Me.grb02.Controls.Add(Me.dtpFechaF)
        Me.grb02.Controls.Add(Me.dtpFechaI)
        Me.grb02.Controls.Add(Me.Panel31)
        Me.grb02.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677336985), twphkqrjj.ufsijbety(-1842954456))
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(gwppfjxyr.bnuzfsvbs(378191606), lofnaqyri.wzbkwtuov(-1770519027))
        Me.grb02.TabIndex = rgevveyxo.nnodjwwnm(971235169)
        Me.grb02.TabStop = ojdzsvdcz.aysxhdxrt(-364870843) <> 0
        '
        'Label21
        '
        Me.Label21.AutoSize = qqmdtofun.vvtcmzazb(-1847870175) <> 0
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(elaecckcb.mkheyhxby(1041980275), System.Drawing.FontStyle), CType(uuwxrmrjp.xduvcsgqn(-1015850290), System.Drawing.GraphicsUnit), CType(ishhkkcaz.lhltnukbr(1728244671), Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923153), zrnuubnfo.hruzatmcl(-1650827465))
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(ypfozjagq.zxqudsvis(-1141490501), ishhkkcaz.lhltnukbr(1728244652))
        Me.Label21.TabIndex = uuwxrmrjp.xduvcsgqn(-1015850379)
        Me.Label21.Text = "Fecha Fin"
        '
        'Label20
        '
        Me.Label20.AutoSize = kyvptfofd.tufzcbkyg(-615357107) <> 0
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(meryshpus.qtgevcvhy(-1968411747), System.Drawing.FontStyle), CType(nmsvoutmz.mpcauaset(1225169970), System.Drawing.GraphicsUnit), CType(shbqzqosw.ftfwgcxdk(1980270559), Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(usyfqvtun.hjcfynouq(1615621644), xdgeowhfl.jkaqnveft(-1705517248))
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(kyvptfofd.tufzcbkyg(-615357171), zrdelbchs.xemmqopiq(765856688))
        Me.Label20.TabIndex = hehpvyadq.tdtsddlfc(-266541845)
        Me.Label20.Text = "Fecha Inicio"
        '
        'dtpFechaF
        '
        Me.dtpFechaF.Format = CType(zzaljqypb.zoqjpvjea(1750319268), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaF.Location = New System.Drawing.Point(eiucgrdqk.bsdepmzwn(-2137019458), jxsdbyehp.ogsokovqt(-1011542942))
        Me.dtpFechaF.Name = "dtpFechaF"
        Me.dtpFechaF.Size = New System.Drawing.Size(zdvtejamj.aswkjhhaf(1992141147), iraoqpexb.qhuvonmxn(-1885195432))
        Me.dtpFechaF.TabIndex = junpqpovm.chyicbmao(-594934923)
        '
        'dtpFechaI
        '
        Me.dtpFechaI.Format = CType(rytkzkahk.kzbkicogf(1200557375), System.Windows.Forms.DateTimePickerFormat)
        Me.dtpFechaI.Location = New System.Drawing.Point(qnzyfoqnu.nscvgtyst(-864547233), ygtlissva.coetgspau(1334230658))
        Me.dtpFechaI.Name = "dtpFechaI"
        Me.dtpFechaI.Size = New System.Drawing.Size(npshqgdiq.qerpbwpkb(-1697585179), dubiwluin.ptufntlqk(-655807765))
        Me.dtpFechaI.TabIndex = gwppfjxyr.bnuzfsvbs(378191813)
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType(gegohrhmu.tqzpdwrxj(658301738), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = CType(gwcxaoohe.uspwrozcm(-1767657639), System.Windows.Forms.ImageLayout)
        Me.Panel31.Controls.Add(Me.rdbFecha)
        Me.Panel31.Location = New System.Drawing.Point(jxsdbyehp.ogsokovqt(-1011542883), idpfxozoa.teazfctbz(2077938049))
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(meryshpus.qtgevcvhy(-1968412106), ypfozjagq.zxqudsvis(-1141490341))
        Me.Panel31.TabIndex = snrktospe.hfrhdpcnj(688729019)
        '
        'rdbFecha
        '
        Me.rdbFecha.BackColor = System.Drawing.Color.Transparent
        Me.rdbFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(dmqjuzmzl.fcgpgfnpb(-400113130), System.Drawing.FontStyle), CType(iagzqmkzi.inkcqwfpq(-121535597), System.Drawing.GraphicsUnit), CType(junpqpovm.chyicbmao(-594934785), Byte))
        Me.rdbFecha.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbFecha.Location = New System.Drawing.Point(rgbzdlglu.wqeawviae(1008511726), xeyntlekc.xidvhabkp(300797474))
        Me.rdbFecha.Name = "rdbFecha"
        Me.rdbFecha.Size = New System.Drawing.Size(zooihptfx.jfavazaqv(-1682431243), zrdelbchs.xemmqopiq(765856694))
        Me.rdbFecha.TabIndex = kyvptfofd.tufzcbkyg(-615357117)
        Me.rdbFecha.TabStop = mgpbjmkqz.sbcmgpbyn(985642726) <> 0
        Me.rdbFecha.Text = "Rango por Fecha"
        Me.rdbFecha.UseVisualStyleBackColor = yqsjjmwcj.jgahqudth(1768944480) <> 0
        '
        'grb03
        '
        Me.grb03.Controls.Add(Me.rdbCostoMovimiento)
        Me.grb03.Controls.Add(Me.rdbUltimoCosto)
        Me.grb03.Controls.Add(Me.rdbPromedio)
        Me.grb03.Controls.Add(Me.rdbCostoSistema)
        Me.grb03.Controls.Add(Me.rdbEstandar)
        Me.grb03.Controls.Add(Me.Panel32)
        Me.grb03.Location = New System.Drawing.Point(ojdzsvdcz.aysxhdxrt(-364870841), mgpbjmkqz.sbcmgpbyn(985642630))
        Me.grb03.Name = "grb03"
        Me.grb03.Size = New System.Drawing.Size(lofnaqyri.wzbkwtuov(-1770518363), nmfwefmoy.jcuryqrdg(1869483467))
        Me.grb03.TabIndex = eiucgrdqk.bsdepmzwn(-2137020086)
        Me.grb03.TabStop = rytkzkahk.kzbkicogf(1200557369) <> 0
        '
        'rdbCostoMovimiento
        '
        Me.rdbCostoMovimiento.AutoSize = zzaljqypb.zoqjpvjea(1750319269) <> 0
        Me.rdbCostoMovimiento.Checked = tqgeethxt.qmoqubggu(-773507876) <> 0
        Me.rdbCostoMovimiento.Location = New System.Drawing.Point(pxwutykyn.nqxfypvdc(556215556), cgtelwjhp.ztopjsrwa(1654687009))
        Me.rdbCostoMovimiento.Name = "rdbCostoMovimiento"
        Me.rdbCostoMovimiento.Size = New System.Drawing.Size(kyvptfofd.tufzcbkyg(-615356984), rgevveyxo.nnodjwwnm(971234967))
        Me.rdbCostoMovimiento.TabIndex = iazawbref.rmfciayff(912553187)
        Me.rdbCostoMovimiento.TabStop = xdgeowhfl.jkaqnveft(-1705517149) <> 0
        Me.rdbCostoMovimiento.Text = "Costo por movimiento"
        Me.rdbCostoMovimiento.UseVisualStyleBackColor = laqfajaig.wxeacymuk(-1240635965) <> 0
        '
        'rdbUltimoCosto
        '
        Me.rdbUltimoCosto.AutoSize = kmfnqqauy.edkuklpgq(-1412999708) <> 0
        Me.rdbUltimoCosto.Location = New System.Drawing.Point(qkwryqitl.qfczaleax(-774706357), enyrqfxnx.wtdszdmay(-1530033589))
        Me.rdbUltimoCosto.Name = "rdbUltimoCosto"
        Me.rdbUltimoCosto.Size = New System.Drawing.Size(iagzqmkzi.inkcqwfpq(-121535549), hkyczvsil.oszobgsjq(-663923362))
        Me.rdbUltimoCosto.TabIndex = zjnvdvwuc.vmvadbgzz(-1627185781)
        Me.rdbUltimoCosto.Text = "Último costo"
        Me.rdbUltimoCosto.UseVisualStyleBackColor = rykqojrez.hpftnsmwm(259892289) <> 0
        '
        'rdbPromedio
        '
        Me.rdbPromedio.AutoSize = fkcuyphid.iqrplkqgt(-1887091263) <> 0
        Me.rdbPromedio.Location = New System.Drawing.Point(gwppfjxyr.bnuzfsvbs(378191853), lickqikkb.rxjojqfgm(2058735755))
        Me.rdbPromedio.Name = "rdbPromedio"
        Me.rdbPromedio.Size = New System.Drawing.Size(ojdzsvdcz.aysxhdxrt(-364870886), mgpbjmkqz.sbcmgpbyn(985642710))
        Me.rdbPromedio.TabIndex = jxsdbyehp.ogsokovqt(-1011542906)
        Me.rdbPromedio.Text = "Promedio"
        Me.rdbPromedio.UseVisualStyleBackColor = vpnvhxyjy.xgigdsezk(989559384) <> 0
        '
        'rdbCostoSistema
        '
        Me.rdbCostoSistema.AutoSize = aijtxtbxh.ggrulbyao(655310413) <> 0
        Me.rdbCostoSistema.Location = New System.Drawing.Point(pminguudz.gckpmwovb(1967761732), pxwutykyn.nqxfypvdc(556215357))
        Me.rdbCostoSistema.Name = "rdbCostoSistema"
        Me.rdbCostoSistema.Size = New System.Drawing.Size(npshqgdiq.qerpbwpkb(-1697585243), ztlgmfqzt.dadjpqgpa(1470719743))
        Me.rdbCostoSistema.TabIndex = gyhfhztis.akbhrjovg(778014417)
        Me.rdbCostoSistema.Text = "Costo configurado por el sistema"
        Me.rdbCostoSistema.UseVisualStyleBackColor = uigeejoyx.kcujcruas(1693078361) <> 0
        '
        'rdbEstandar
        '
        Me.rdbEstandar.AutoSize = rgevveyxo.nnodjwwnm(971234951) <> 0
        Me.rdbEstandar.Location = New System.Drawing.Point(idpfxozoa.teazfctbz(2077938070), agkdwgdrj.bbllbjhff(536728214))
        Me.rdbEstandar.Name = "rdbEstandar"
        Me.rdbEstandar.Size = New System.Drawing.Size(ishhkkcaz.lhltnukbr(1728244594), ykcndzuzj.kudzhoibe(1379054337))
        Me.rdbEstandar.TabIndex = cgtelwjhp.ztopjsrwa(1654686995)
        Me.rdbEstandar.Text = "Estándar"
        Me.rdbEstandar.UseVisualStyleBackColor = gegohrhmu.tqzpdwrxj(658301758) <> 0
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(trogghziu.vivbivcuf(881754060), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = CType(vymebawbs.tfeshxlni(677336984), System.Windows.Forms.ImageLayout)
        Me.Panel32.Controls.Add(Me.Label1)
        Me.Panel32.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270113), junpqpovm.chyicbmao(-594934785))
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137019586), rmwmzeytt.kbmvfdysg(-508456565))
        Me.Panel32.TabIndex = gbyhyfvfp.jqasqtees(775117624)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(wsetlokwc.ycevuwuzx(-1408418038), System.Drawing.FontStyle), CType(lkuufbgcw.rkqvqqfqq(1347181864), System.Drawing.GraphicsUnit), CType(hndugjphd.qtecqtrso(13660314), Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label1.Location = New System.Drawing.Point(kwdepctcq.buqiowzgc(-890897429), rmwmzeytt.kbmvfdysg(-508456456))
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(kwdepctcq.buqiowzgc(-890897524), usyfqvtun.hjcfynouq(1615621640))
        Me.Label1.TabIndex = gegohrhmu.tqzpdwrxj(658301759)
        Me.Label1.Text = "Tipo de costo"
        Me.Label1.TextAlign = CType(gwppfjxyr.bnuzfsvbs(378191704), System.Drawing.ContentAlignment)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvReporte)
        Me.GroupBox1.Controls.Add(Me.dgvDestino)
        Me.GroupBox1.Controls.Add(Me.dgvFuente)
        Me.GroupBox1.Controls.Add(Me.btnRegresaTodo)
        Me.GroupBox1.Controls.Add(Me.btnRegresaUno)
        Me.GroupBox1.Controls.Add(Me.btnAgregaTodo)
        Me.GroupBox1.Controls.Add(Me.btnAgregaUno)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(zncolakzc.uyxyshhda(-2086212473), bmmibyune.klwsjprpb(-1491481276))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(zooihptfx.jfavazaqv(-1682431345), dmqjuzmzl.fcgpgfnpb(-400113177))
        Me.GroupBox1.TabIndex = zooihptfx.jfavazaqv(-1682431626)
        Me.GroupBox1.TabStop = dubiwluin.ptufntlqk(-655807753) <> 0
        '
        'dgvReporte
        '
        Me.dgvReporte.AllowUserToAddRows = vpnvhxyjy.xgigdsezk(989559385) <> 0
        Me.dgvReporte.AllowUserToDeleteRows = rykqojrez.hpftnsmwm(259892318) <> 0
        Me.dgvReporte.AllowUserToResizeColumns = ybjyfsxvj.soirotqrw(-760658538) <> 0
        Me.dgvReporte.AllowUserToResizeRows = zjnvdvwuc.vmvadbgzz(-1627185775) <> 0
        Me.dgvReporte.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvReporte.BorderStyle = CType(ygtlissva.coetgspau(1334230627), System.Windows.Forms.BorderStyle)
        Me.dgvReporte.CellBorderStyle = CType(fkcuyphid.iqrplkqgt(-1887091262), System.Windows.Forms.DataGridViewCellBorderStyle)
        DataGridViewCellStyle1.Alignment = CType(zooulscnu.oxlrripkr(1436242982), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(trogghziu.vivbivcuf(881754051), System.Drawing.FontStyle), CType(meryshpus.qtgevcvhy(-1968411758), System.Drawing.GraphicsUnit), CType(whzzjuxqg.lwqakojyc(-218803893), Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(ybjyfsxvj.soirotqrw(-760658537), System.Windows.Forms.DataGridViewTriState)
        Me.dgvReporte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvReporte.ColumnHeadersHeightSizeMode = CType(twphkqrjj.ufsijbety(-1842954716), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvReporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C01, Me.C02, Me.C03, Me.C04, Me.C05, Me.C06, Me.C07, Me.C08, Me.C09, Me.C10, Me.C11, Me.C12, Me.C13, Me.C14, Me.C15, Me.C16, Me.C17, Me.C18, Me.C19, Me.C20, Me.C21, Me.C23, Me.C24, Me.C25, Me.C26, Me.C22})
        DataGridViewCellStyle2.Alignment = CType(vpnvhxyjy.xgigdsezk(989559465), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(lickqikkb.rxjojqfgm(2058735781), System.Drawing.FontStyle), CType(lickqikkb.rxjojqfgm(2058735782), System.Drawing.GraphicsUnit), CType(aijtxtbxh.ggrulbyao(655310412), Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(qkwryqitl.qfczaleax(-774704017), System.Windows.Forms.DataGridViewTriState)
        Me.dgvReporte.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvReporte.Location = New System.Drawing.Point(yptghjfhg.cayauceqa(-925947334), wzzyrgmmz.evoggrnms(961732647))
        Me.dgvReporte.Name = "dgvReporte"
        DataGridViewCellStyle3.Alignment = CType(usyfqvtun.hjcfynouq(1615621637), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(mgpbjmkqz.sbcmgpbyn(985642727), System.Drawing.FontStyle), CType(fjcgwoszf.fhuxbfaga(1870152360), System.Drawing.GraphicsUnit), CType(vymebawbs.tfeshxlni(677336987), Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = CType(hkyczvsil.oszobgsjq(-663923378), System.Windows.Forms.DataGridViewTriState)
        Me.dgvReporte.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvReporte.RowHeadersVisible = htxtbqrpb.xomkorlwh(-727165971) <> 0
        Me.dgvReporte.RowHeadersWidth = kyvptfofd.tufzcbkyg(-615357118)
        Me.dgvReporte.Size = New System.Drawing.Size(rytkzkahk.kzbkicogf(1200557443), pxwutykyn.nqxfypvdc(556215343))
        Me.dgvReporte.TabIndex = tqgeethxt.qmoqubggu(-773508009)
        Me.dgvReporte.Visible = uigeejoyx.kcujcruas(1693078362) <> 0
        '
        'C01
        '
        Me.C01.DataPropertyName = "codigMC"
        Me.C01.HeaderText = "Codigo"
        Me.C01.Name = "C01"
        Me.C01.Width = zooulscnu.oxlrripkr(1436243032)
        '
        'C02
        '
        Me.C02.DataPropertyName = "nombrMC"
        DataGridViewCellStyle4.Alignment = CType(rykqojrez.hpftnsmwm(259892382), System.Windows.Forms.DataGridViewContentAlignment)
        Me.C02.DefaultCellStyle = DataGridViewCellStyle4
        Me.C02.HeaderText = "Producto"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = ishhkkcaz.lhltnukbr(1728244656) <> 0
        Me.C02.Width = agkdwgdrj.bbllbjhff(536728402)
        '
        'C03
        '
        Me.C03.HeaderText = "Fecha"
        Me.C03.Name = "C03"
        '
        'C04
        '
        Me.C04.HeaderText = "Documento"
        Me.C04.Name = "C04"
        '
        'C05
        '
        Me.C05.HeaderText = "Proceso"
        Me.C05.Name = "C05"
        Me.C05.Visible = yptghjfhg.cayauceqa(-925947273) <> 0
        '
        'C06
        '
        Me.C06.HeaderText = "Nombre P"
        Me.C06.Name = "C06"
        '
        'C07
        '
        Me.C07.HeaderText = "Maquina"
        Me.C07.Name = "C07"
        '
        'C08
        '
        Me.C08.HeaderText = "Nombre M"
        Me.C08.Name = "C08"
        '
        'C09
        '
        Me.C09.HeaderText = "Cantidad"
        Me.C09.Name = "C09"
        '
        'C10
        '
        Me.C10.HeaderText = "Unidad"
        Me.C10.Name = "C10"
        '
        'C11
        '
        Me.C11.HeaderText = "Costo"
        Me.C11.Name = "C11"
        '
        'C12
        '
        Me.C12.HeaderText = "total"
        Me.C12.Name = "C12"
        '
        'C13
        '
        Me.C13.HeaderText = "C13"
        Me.C13.Name = "C13"
        '
        'C14
        '
        Me.C14.HeaderText = "C14"
        Me.C14.Name = "C14"
        Me.C14.Visible = iazawbref.rmfciayff(912553194) <> 0
        '
        'C15
        '
        Me.C15.HeaderText = "C15"
        Me.C15.Name = "C15"
        Me.C15.Visible = zjnvdvwuc.vmvadbgzz(-1627185775) <> 0
        '
        'C16
        '
        Me.C16.HeaderText = "C16"
        Me.C16.Name = "C16"
        '
        'C17
        '
        Me.C17.HeaderText = "C17"
        Me.C17.Name = "C17"
        '
        'C18
        '
        Me.C18.HeaderText = "C18"
        Me.C18.Name = "C18"
        '
        'C19
        '
        Me.C19.HeaderText = "C19"
        Me.C19.Name = "C19"
        '
        'C20
        '
        Me.C20.HeaderText = "Serie Documento"
        Me.C20.Name = "C20"
        Me.C20.Visible = hkyczvsil.oszobgsjq(-663923379) <> 0
        '
        'C21
        '
        Me.C21.HeaderText = "Observaciones"
        Me.C21.Name = "C21"
        Me.C21.Visible = pytdnaxrh.bstagbpio(-415996009) <> 0
        '
        'C23
        '
        Me.C23.HeaderText = "C23"
        Me.C23.Name = "C23"
        Me.C23.Visible = unkpijqta.azncfocmn(-2118915581) <> 0
        '
        'C24
        '
        Me.C24.HeaderText = "C24"
        Me.C24.Name = "C24"
        Me.C24.Visible = ytbxanikz.jjcwbejoz(1722610807) <> 0
        '
        'C25
        '
        Me.C25.HeaderText = "C25"
        Me.C25.Name = "C25"
        Me.C25.Visible = ojdzsvdcz.aysxhdxrt(-364870843) <> 0
        '
        'C26
        '
        Me.C26.HeaderText = "C26"
        Me.C26.Name = "C26"
        Me.C26.Visible = qrbkhswxc.nnvkfffoj(981906626) <> 0
        '
        'C22
        '
        Me.C22.HeaderText = "Parcialidad de Planeación"
        Me.C22.Name = "C22"
        '
        'dgvDestino
        '
        Me.dgvDestino.AllowUserToAddRows = snrktospe.hfrhdpcnj(688729016) <> 0
        Me.dgvDestino.AllowUserToDeleteRows = xdgeowhfl.jkaqnveft(-1705517156) <> 0
        Me.dgvDestino.AllowUserToResizeColumns = whzzjuxqg.lwqakojyc(-218803893) <> 0
        Me.dgvDestino.AllowUserToResizeRows = enyrqfxnx.wtdszdmay(-1530033559) <> 0
        Me.dgvDestino.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvDestino.BorderStyle = CType(uuwxrmrjp.xduvcsgqn(-1015850289), System.Windows.Forms.BorderStyle)
        Me.dgvDestino.CellBorderStyle = CType(gwppfjxyr.bnuzfsvbs(378191700), System.Windows.Forms.DataGridViewCellBorderStyle)
        DataGridViewCellStyle5.Alignment = CType(unkpijqta.azncfocmn(-2118915533), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kwdepctcq.buqiowzgc(-890897427), System.Drawing.FontStyle), CType(zooulscnu.oxlrripkr(1436242993), System.Drawing.GraphicsUnit), CType(agkdwgdrj.bbllbjhff(536728308), Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = CType(unkpijqta.azncfocmn(-2118915584), System.Windows.Forms.DataGridViewTriState)
        Me.dgvDestino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDestino.ColumnHeadersHeightSizeMode = CType(yptghjfhg.cayauceqa(-925947275), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvDestino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.tipoDoc1, Me.Ident1})
        DataGridViewCellStyle6.Alignment = CType(zzaljqypb.zoqjpvjea(1750319282), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(uuwxrmrjp.xduvcsgqn(-1015850291), System.Drawing.FontStyle), CType(wsetlokwc.ycevuwuzx(-1408418040), System.Drawing.GraphicsUnit), CType(myugogojf.cjsbwnqxs(160376492), Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = CType(aijtxtbxh.ggrulbyao(655310402), System.Windows.Forms.DataGridViewTriState)
        Me.dgvDestino.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDestino.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553447), qkwryqitl.qfczaleax(-774704054))
        Me.dgvDestino.Name = "dgvDestino"
        Me.dgvDestino.ReadOnly = uigeejoyx.kcujcruas(1693078361) <> 0
        DataGridViewCellStyle7.Alignment = CType(bmmibyune.klwsjprpb(-1491481978), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(vymebawbs.tfeshxlni(677336987), System.Drawing.FontStyle), CType(ojdzsvdcz.aysxhdxrt(-364870824), System.Drawing.GraphicsUnit), CType(lbjcdxwky.iojbmeisp(-1359512726), Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = CType(zncolakzc.uyxyshhda(-2086212474), System.Windows.Forms.DataGridViewTriState)
        Me.dgvDestino.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDestino.RowHeadersVisible = aqvmbadwl.ulihbavez(-424346092) <> 0
        Me.dgvDestino.RowHeadersWidth = rgbzdlglu.wqeawviae(1008511722)
        Me.dgvDestino.Size = New System.Drawing.Size(vzctcqygi.fbswqwork(-1024661719), snrktospe.hfrhdpcnj(688728937))
        Me.dgvDestino.TabIndex = cyztmlkwi.rhjtxcryb(-467027879)
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = CType(shbqzqosw.ftfwgcxdk(1980270543), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "folio"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Destino"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = trogghziu.vivbivcuf(881754048) <> 0
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "orden"
        DataGridViewCellStyle8.Alignment = CType(elaecckcb.mkheyhxby(1041980211), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = ytbxanikz.jjcwbejoz(1722610800) <> 0
        Me.DataGridViewTextBoxColumn13.Visible = lbjcdxwky.iojbmeisp(-1359512726) <> 0
        Me.DataGridViewTextBoxColumn13.Width = nmfwefmoy.jcuryqrdg(1869483321)
        '
        'tipoDoc1
        '
        Me.tipoDoc1.DataPropertyName = "tipodoc"
        Me.tipoDoc1.HeaderText = "Tipo Doc"
        Me.tipoDoc1.Name = "tipoDoc1"
        Me.tipoDoc1.ReadOnly = ishhkkcaz.lhltnukbr(1728244656) <> 0
        Me.tipoDoc1.Visible = kwdepctcq.buqiowzgc(-890897427) <> 0
        '
        'Ident1
        '
        Me.Ident1.DataPropertyName = "ident"
        Me.Ident1.HeaderText = "Ident"
        Me.Ident1.Name = "Ident1"
        Me.Ident1.ReadOnly = rmwmzeytt.kbmvfdysg(-508456450) <> 0
        Me.Ident1.Visible = aqvmbadwl.ulihbavez(-424346092) <> 0
        '
        'dgvFuente
        '
        Me.dgvFuente.AllowUserToAddRows = imrakrpmo.qvtpewkse(1127107969) <> 0
        Me.dgvFuente.AllowUserToDeleteRows = ygtlissva.coetgspau(1334230625) <> 0
        Me.dgvFuente.AllowUserToResizeColumns = qrbkhswxc.nnvkfffoj(981906626) <> 0
        Me.dgvFuente.AllowUserToResizeRows = idpfxozoa.teazfctbz(2077938049) <> 0
        Me.dgvFuente.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvFuente.BorderStyle = CType(aijtxtbxh.ggrulbyao(655310402), System.Windows.Forms.BorderStyle)
        Me.dgvFuente.CellBorderStyle = CType(npshqgdiq.qerpbwpkb(-1697580965), System.Windows.Forms.DataGridViewCellBorderStyle)
        DataGridViewCellStyle9.Alignment = CType(vymebawbs.tfeshxlni(677336971), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(pminguudz.gckpmwovb(1967761757), System.Drawing.FontStyle), CType(ygtlissva.coetgspau(1334230636), System.Drawing.GraphicsUnit), CType(vzctcqygi.fbswqwork(-1024661595), Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.DataGridViewTriState)
        Me.dgvFuente.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvFuente.ColumnHeadersHeightSizeMode = CType(jxsdbyehp.ogsokovqt(-1011542911), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvFuente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.tipoDoc, Me.Ident})
        DataGridViewCellStyle10.Alignment = CType(iagzqmkzi.inkcqwfpq(-121535586), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(uigeejoyx.kcujcruas(1693078362), System.Drawing.FontStyle), CType(zjnvdvwuc.vmvadbgzz(-1627185780), System.Drawing.GraphicsUnit), CType(snrktospe.hfrhdpcnj(688729016), Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = CType(wsetlokwc.ycevuwuzx(-1408418039), System.Windows.Forms.DataGridViewTriState)
        Me.dgvFuente.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFuente.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915543), vpnvhxyjy.xgigdsezk(989559460))
        Me.dgvFuente.Name = "dgvFuente"
        Me.dgvFuente.ReadOnly = chcismzbv.cvghyngyd(-165766672) <> 0
        DataGridViewCellStyle11.Alignment = CType(qnzyfoqnu.nscvgtyst(-864547162), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(twphkqrjj.ufsijbety(-1842954714), System.Drawing.FontStyle), CType(eiucgrdqk.bsdepmzwn(-2137020077), System.Drawing.GraphicsUnit), CType(nmsvoutmz.mpcauaset(1225169967), Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = CType(ykcndzuzj.kudzhoibe(1379054385), System.Windows.Forms.DataGridViewTriState)
        Me.dgvFuente.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvFuente.RowHeadersVisible = yptghjfhg.cayauceqa(-925947273) <> 0
        Me.dgvFuente.RowHeadersWidth = enyrqfxnx.wtdszdmay(-1530033555)
        Me.dgvFuente.ScrollBars = CType(zooihptfx.jfavazaqv(-1682431637), System.Windows.Forms.ScrollBars)
        Me.dgvFuente.Size = New System.Drawing.Size(gegohrhmu.tqzpdwrxj(658301861), fkcuyphid.iqrplkqgt(-1887091337))
        Me.dgvFuente.TabIndex = usyfqvtun.hjcfynouq(1615622044)
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = CType(kwdepctcq.buqiowzgc(-890897443), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "folio"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Fuente"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = junpqpovm.chyicbmao(-594934786) <> 0
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "orden"
        DataGridViewCellStyle12.Alignment = CType(pxwutykyn.nqxfypvdc(556215334), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn11.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = enyrqfxnx.wtdszdmay(-1530033554) <> 0
        Me.DataGridViewTextBoxColumn11.Visible = ojdzsvdcz.aysxhdxrt(-364870843) <> 0
        Me.DataGridViewTextBoxColumn11.Width = vsabessao.pinbhzjnx(-662823709)
        '
        'tipoDoc
        '
        Me.tipoDoc.DataPropertyName = "tipodoc"
        Me.tipoDoc.HeaderText = "Tipo Doc"
        Me.tipoDoc.Name = "tipoDoc"
        Me.tipoDoc.ReadOnly = vsabessao.pinbhzjnx(-662823094) <> 0
        Me.tipoDoc.Visible = whzzjuxqg.lwqakojyc(-218803893) <> 0
        '
        'Ident
        '
        Me.Ident.DataPropertyName = "ident"
        Me.Ident.HeaderText = "Ident"
        Me.Ident.Name = "Ident"
        Me.Ident.ReadOnly = trogghziu.vivbivcuf(881754048) <> 0
        Me.Ident.Visible = wsetlokwc.ycevuwuzx(-1408418037) <> 0
        '
        'btnRegresaTodo
        '
        Me.btnRegresaTodo.Image = CType(ComponentResourceManager.GetObject("btnRegresaTodo.Image"), System.Drawing.Image)
        Me.btnRegresaTodo.Location = New System.Drawing.Point(rgevveyxo.nnodjwwnm(971235293), iagzqmkzi.inkcqwfpq(-121536464))
        Me.btnRegresaTodo.Name = "btnRegresaTodo"
        Me.btnRegresaTodo.Size = New System.Drawing.Size(zncolakzc.uyxyshhda(-2086212443), snrktospe.hfrhdpcnj(688728991))
        Me.btnRegresaTodo.TabIndex = zooulscnu.oxlrripkr(1436243384)
        Me.btnRegresaTodo.UseVisualStyleBackColor = cgtelwjhp.ztopjsrwa(1654687005) <> 0
        '
        'btnRegresaUno
        '
        Me.btnRegresaUno.Image = CType(ComponentResourceManager.GetObject("btnRegresaUno.Image"), System.Drawing.Image)
        Me.btnRegresaUno.Location = New System.Drawing.Point(ytbxanikz.jjcwbejoz(1722611006), vpnvhxyjy.xgigdsezk(989559515))
        Me.btnRegresaUno.Name = "btnRegresaUno"
        Me.btnRegresaUno.Size = New System.Drawing.Size(mgpbjmkqz.sbcmgpbyn(985642695), idpfxozoa.teazfctbz(2077938092))
        Me.btnRegresaUno.TabIndex = ytbxanikz.jjcwbejoz(1722611176)
        Me.btnRegresaUno.UseVisualStyleBackColor = snrktospe.hfrhdpcnj(688729019) <> 0
        '
        'btnAgregaTodo
        '
        Me.btnAgregaTodo.Image = CType(ComponentResourceManager.GetObject("btnAgregaTodo.Image"), System.Drawing.Image)
        Me.btnAgregaTodo.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677336916), yqsjjmwcj.jgahqudth(1768944589))
        Me.btnAgregaTodo.Name = "btnAgregaTodo"
        Me.btnAgregaTodo.Size = New System.Drawing.Size(eadcctgxl.beseeeywc(709271301), aijtxtbxh.ggrulbyao(655310761))
        Me.btnAgregaTodo.TabIndex = kmfnqqauy.edkuklpgq(-1413002641)
        Me.btnAgregaTodo.UseVisualStyleBackColor = hndugjphd.qtecqtrso(13660315) <> 0
        '
        'btnAgregaUno
        '
        Me.btnAgregaUno.Image = CType(ComponentResourceManager.GetObject("btnAgregaUno.Image"), System.Drawing.Image)
        Me.btnAgregaUno.Location = New System.Drawing.Point(hndugjphd.qtecqtrso(13660241), gbyhyfvfp.jqasqtees(775117815))
        Me.btnAgregaUno.Name = "btnAgregaUno"
        Me.btnAgregaUno.Size = New System.Drawing.Size(cgtelwjhp.ztopjsrwa(1654687036), imrakrpmo.qvtpewkse(1127108006))
        Me.btnAgregaUno.TabIndex = rgevveyxo.nnodjwwnm(971235085)
        Me.btnAgregaUno.UseVisualStyleBackColor = zrdelbchs.xemmqopiq(765856676) <> 0
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(yqsjjmwcj.jgahqudth(1768944503), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel1.BackgroundImageLayout = CType(qkwryqitl.qfczaleax(-774704020), System.Windows.Forms.ImageLayout)
        Me.Panel1.Controls.Add(Me.rdbLibre)
        Me.Panel1.Location = New System.Drawing.Point(yqsjjmwcj.jgahqudth(1768944486), dmqjuzmzl.fcgpgfnpb(-400113135))
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(cgtelwjhp.ztopjsrwa(1654686647), zdvtejamj.aswkjhhaf(1992141303))
        Me.Panel1.TabIndex = uuwxrmrjp.xduvcsgqn(-1015850292)
        '
        'rdbLibre
        '
        Me.rdbLibre.BackColor = System.Drawing.Color.Transparent
        Me.rdbLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(gwcxaoohe.uspwrozcm(-1767657657), System.Drawing.FontStyle), CType(qnzyfoqnu.nscvgtyst(-864547163), System.Drawing.GraphicsUnit), CType(idpfxozoa.teazfctbz(2077938049), Byte))
        Me.rdbLibre.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.rdbLibre.Location = New System.Drawing.Point(dubiwluin.ptufntlqk(-655807745), fjcgwoszf.fhuxbfaga(1870152361))
        Me.rdbLibre.Name = "rdbLibre"
        Me.rdbLibre.Size = New System.Drawing.Size(whzzjuxqg.lwqakojyc(-218804051), uuwxrmrjp.xduvcsgqn(-1015850274))
        Me.rdbLibre.TabIndex = whzzjuxqg.lwqakojyc(-218803900)
        Me.rdbLibre.TabStop = jxsdbyehp.ogsokovqt(-1011542910) <> 0
        Me.rdbLibre.Text = "Selección libre"
        Me.rdbLibre.UseVisualStyleBackColor = ytbxanikz.jjcwbejoz(1722610807) <> 0
        '
        'Panel13
        '
        Me.Panel13.AutoSize = ojdzsvdcz.aysxhdxrt(-364870842) <> 0
        Me.Panel13.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel13.BackgroundImageLayout = CType(lofnaqyri.wzbkwtuov(-1770518839), System.Windows.Forms.ImageLayout)
        Me.Panel13.Controls.Add(Me.chkDetallado)
        Me.Panel13.Controls.Add(Me.lblTitulo)
        Me.Panel13.Controls.Add(Me.ToolStrip6)
        Me.Panel13.Location = New System.Drawing.Point(jxsdbyehp.ogsokovqt(-1011542909), iupgjntqt.jefbrghqi(-81437807))
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885196104), vzctcqygi.fbswqwork(-1024661553))
        Me.Panel13.TabIndex = hehpvyadq.tdtsddlfc(-266541939)
        '
        'chkDetallado
        '
        Me.chkDetallado.AutoSize = unkpijqta.azncfocmn(-2118915584) <> 0
        Me.chkDetallado.BackColor = System.Drawing.Color.Transparent
        Me.chkDetallado.Location = New System.Drawing.Point(zooulscnu.oxlrripkr(1436243272), fdyzikats.vadcbgeup(728661819))
        Me.chkDetallado.Name = "chkDetallado"
        Me.chkDetallado.Size = New System.Drawing.Size(vpnvhxyjy.xgigdsezk(989559454), fjcgwoszf.fhuxbfaga(1870152378))
        Me.chkDetallado.TabIndex = dmqjuzmzl.fcgpgfnpb(-400113118)
        Me.chkDetallado.Text = "Detallado"
        Me.chkDetallado.UseVisualStyleBackColor = lkuufbgcw.rkqvqqfqq(1347181869) <> 0
        Me.chkDetallado.Visible = unkpijqta.azncfocmn(-2118915581) <> 0
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(zooihptfx.jfavazaqv(-1682431638), System.Drawing.FontStyle), CType(agkdwgdrj.bbllbjhff(536728315), System.Drawing.GraphicsUnit), CType(gegohrhmu.tqzpdwrxj(658301753), Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTitulo.Location = New System.Drawing.Point(rytkzkahk.kzbkicogf(1200557513), qkwryqitl.qfczaleax(-774704024))
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(zooihptfx.jfavazaqv(-1682431404), hkyczvsil.oszobgsjq(-663923349))
        Me.lblTitulo.TabIndex = vymebawbs.tfeshxlni(677336986)
        Me.lblTitulo.Text = "Movimientos por consumo "
        Me.lblTitulo.TextAlign = CType(ybjyfsxvj.soirotqrw(-760658330), System.Drawing.ContentAlignment)
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip6.GripStyle = CType(zooihptfx.jfavazaqv(-1682431639), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarMovEnl, Me.tsbCancelarMovEnl, Me.ToolStripSeparator2})
        Me.ToolStrip6.Location = New System.Drawing.Point(fdyzikats.vadcbgeup(728661795), junpqpovm.chyicbmao(-594934785))
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = CType(vpnvhxyjy.xgigdsezk(989559384), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip6.Size = New System.Drawing.Size(xdgeowhfl.jkaqnveft(-1705518640), gbyhyfvfp.jqasqtees(775117763))
        Me.ToolStrip6.TabIndex = unkpijqta.azncfocmn(-2118915529)
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'tsbAceptarMovEnl
        '
        Me.tsbAceptarMovEnl.Image = My.Resources.Resources.si
        Me.tsbAceptarMovEnl.ImageAlign = CType(jxsdbyehp.ogsokovqt(-1011542911), System.Drawing.ContentAlignment)
        Me.tsbAceptarMovEnl.ImageScaling = CType(zzaljqypb.zoqjpvjea(1750319266), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbAceptarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarMovEnl.Name = "tsbAceptarMovEnl"
        Me.tsbAceptarMovEnl.Size = New System.Drawing.Size(gwcxaoohe.uspwrozcm(-1767657718), junpqpovm.chyicbmao(-594934880))
        Me.tsbAceptarMovEnl.Text = "Aceptar"
        Me.tsbAceptarMovEnl.TextImageRelation = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.TextImageRelation)
        '
        'tsbCancelarMovEnl
        '
        Me.tsbCancelarMovEnl.Image = My.Resources.Resources.cross
        Me.tsbCancelarMovEnl.ImageAlign = CType(kwdepctcq.buqiowzgc(-890897425), System.Drawing.ContentAlignment)
        Me.tsbCancelarMovEnl.ImageScaling = CType(dubiwluin.ptufntlqk(-655807753), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbCancelarMovEnl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarMovEnl.Name = "tsbCancelarMovEnl"
        Me.tsbCancelarMovEnl.Size = New System.Drawing.Size(kmfnqqauy.edkuklpgq(-1413002708), vwegasvoz.mtpjuzpck(562154438))
        Me.tsbCancelarMovEnl.Text = "Cancelar"
        Me.tsbCancelarMovEnl.TextAlign = CType(twphkqrjj.ufsijbety(-1842955226), System.Drawing.ContentAlignment)
        Me.tsbCancelarMovEnl.TextImageRelation = CType(dubiwluin.ptufntlqk(-655807756), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(lofnaqyri.wzbkwtuov(-1770518842), kwdepctcq.buqiowzgc(-890897461))
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = CType(zzaljqypb.zoqjpvjea(1750319282), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Destino"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "nombrMC"
        DataGridViewCellStyle13.Alignment = CType(vsabessao.pinbhzjnx(-662823795), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Visible = lbjcdxwky.iojbmeisp(-1359512726) <> 0
        Me.DataGridViewTextBoxColumn2.Width = lkuufbgcw.rkqvqqfqq(1347181303)
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Tipo Doc"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = ytbxanikz.jjcwbejoz(1722610807) <> 0
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = CType(zjnvdvwuc.vmvadbgzz(-1627185791), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Fuente"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "nombrMC"
        DataGridViewCellStyle14.Alignment = CType(vpnvhxyjy.xgigdsezk(989559449), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn5.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Visible = zncolakzc.uyxyshhda(-2086212475) <> 0
        Me.DataGridViewTextBoxColumn5.Width = fjcgwoszf.fhuxbfaga(1870152433)
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Tipo Doc"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = iraoqpexb.qhuvonmxn(-1885195404) <> 0
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "codigMC"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Codigo"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = hndugjphd.qtecqtrso(13660356)
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "nombrMC"
        DataGridViewCellStyle15.Alignment = CType(eadcctgxl.beseeeywc(709271333), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn8.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = qqmdtofun.vvtcmzazb(-1847870175) <> 0
        Me.DataGridViewTextBoxColumn8.Width = ykcndzuzj.kudzhoibe(1379053784)
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Nombre M"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Unidad"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Costo"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "total"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "C13"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "C14"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Visible = lkuufbgcw.rkqvqqfqq(1347181869) <> 0
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "C15"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = ytbxanikz.jjcwbejoz(1722610807) <> 0
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "C16"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "C17"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "C18"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'FrmRpCos01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = CType(gwcxaoohe.uspwrozcm(-1767657657), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(yqsjjmwcj.jgahqudth(1768943888), fdyzikats.vadcbgeup(728658187))
        Me.Controls.Add(Me.PnlRango)
        Me.Name = "FrmRpCos01"
        Me.Text = "FrmRpCos01"
        Me.PnlRango.ResumeLayout(lbjcdxwky.iojbmeisp(-1359512726) <> 0)
        Me.PnlRango.PerformLayout()
        Me.grb00.ResumeLayout(ypfozjagq.zxqudsvis(-1141490319) <> 0)
        Me.grb00.PerformLayout()
        Me.grb01.ResumeLayout(rykqojrez.hpftnsmwm(259892318) <> 0)
        Me.grb01.PerformLayout()
        Me.Panel30.ResumeLayout(ykcndzuzj.kudzhoibe(1379054386) <> 0)
        Me.grb02.ResumeLayout(zrnuubnfo.hruzatmcl(-1650827509) <> 0)
        Me.grb02.PerformLayout()
        Me.Panel31.ResumeLayout(uigeejoyx.kcujcruas(1693078362) <> 0)
        Me.grb03.ResumeLayout(gyhfhztis.akbhrjovg(778014421) <> 0)
        Me.grb03.PerformLayout()
        Me.Panel32.ResumeLayout(ttzgdebbm.pmerwxdqx(-176427754) <> 0)
        Me.GroupBox1.ResumeLayout(vzctcqygi.fbswqwork(-1024661595) <> 0)
        CType(Me.dgvReporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFuente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(fkcuyphid.iqrplkqgt(-1887091258) <> 0)
        Me.Panel13.ResumeLayout(zzaljqypb.zoqjpvjea(1750319266) <> 0)
        Me.Panel13.PerformLayout()
        Me.ToolStrip6.ResumeLayout(junpqpovm.chyicbmao(-594934785) <> 0)
        Me.ToolStrip6.PerformLayout()
        Me.ResumeLayout(rgbzdlglu.wqeawviae(1008511638) <> 0)

    End Sub

End Class
