Partial Class FrmGen08
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGen08))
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
        DataGridViewCellStyle1.Alignment = CType(imrakrpmo.qvtpewkse(1127107971), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(meryshpus.qtgevcvhy(-1968411747), System.Drawing.FontStyle), CType(trogghziu.vivbivcuf(881754054), System.Drawing.GraphicsUnit), CType(vymebawbs.tfeshxlni(677336987), Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(gyhfhztis.akbhrjovg(778014422), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatVentas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCatVentas.ColumnHeadersHeightSizeMode = CType(rgevveyxo.nnodjwwnm(971234968), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Dim catVentasColumns As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(wzzyrgmmz.evoggrnms(961733057) - 1) {}
        catVentasColumns(vsabessao.pinbhzjnx(-662823091)) = Me.Vdescrip
        catVentasColumns(ybjyfsxvj.soirotqrw(-760658537)) = Me.Vident
        catVentasColumns(fkcuyphid.iqrplkqgt(-1887091264)) = Me.Vdepto
        Me.dgvCatVentas.Columns.AddRange(catVentasColumns)
        DataGridViewCellStyle2.Alignment = CType(zooihptfx.jfavazaqv(-1682431623), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(hndugjphd.qtecqtrso(13660314), System.Drawing.FontStyle), CType(ybjyfsxvj.soirotqrw(-760658327), System.Drawing.GraphicsUnit), CType(myugogojf.cjsbwnqxs(160376492), Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(ztlgmfqzt.dadjpqgpa(1470719720), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatVentas.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCatVentas.Location = New System.Drawing.Point(dmqjuzmzl.fcgpgfnpb(-400113125), vwegasvoz.mtpjuzpck(562154241))
        Me.dgvCatVentas.Margin = New System.Windows.Forms.Padding(ygtlissva.coetgspau(1334230627))
        Me.dgvCatVentas.MultiSelect = ybjyfsxvj.soirotqrw(-760658538) <> 0
        Me.dgvCatVentas.Name = "dgvCatVentas"
        DataGridViewCellStyle3.Alignment = CType(rgbzdlglu.wqeawviae(1008511718), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(wzzyrgmmz.evoggrnms(961733068), System.Drawing.FontStyle), CType(pytdnaxrh.bstagbpio(-415996014), System.Drawing.GraphicsUnit), CType(zooihptfx.jfavazaqv(-1682431639), Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = CType(zrdelbchs.xemmqopiq(765856676), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatVentas.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCatVentas.RowHeadersVisible = uigeejoyx.kcujcruas(1693078362) <> 0
        Me.dgvCatVentas.RowHeadersWidth = ytsgujnjf.iwhuxvmyb(2139484873)
        Me.dgvCatVentas.ScrollBars = CType(rmwmzeytt.kbmvfdysg(-508456449), System.Windows.Forms.ScrollBars)
        Me.dgvCatVentas.SelectionMode = CType(tqgeethxt.qmoqubggu(-773507885), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvCatVentas.Size = New System.Drawing.Size(zncolakzc.uyxyshhda(-2086212086), snrktospe.hfrhdpcnj(688728868))
        Me.dgvCatVentas.StandardTab = lbjcdxwky.iojbmeisp(-1359512725) <> 0
        Me.dgvCatVentas.TabIndex = vwegasvoz.mtpjuzpck(562154406)
        '
        'Vdescrip
        '
        Me.Vdescrip.AutoSizeMode = CType(uigeejoyx.kcujcruas(1693078346), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Vdescrip.DataPropertyName = "descrip"
        Me.Vdescrip.HeaderText = "Descripción"
        Me.Vdescrip.MinimumWidth = enyrqfxnx.wtdszdmay(-1530033565)
        Me.Vdescrip.Name = "Vdescrip"
        Me.Vdescrip.Resizable = CType(rykqojrez.hpftnsmwm(259892288), System.Windows.Forms.DataGridViewTriState)
        Me.Vdescrip.SortMode = CType(chcismzbv.cvghyngyd(-165766669), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'Vident
        '
        Me.Vident.DataPropertyName = "ident"
        Me.Vident.HeaderText = "ident"
        Me.Vident.MinimumWidth = wsetlokwc.ycevuwuzx(-1408417803)
        Me.Vident.Name = "Vident"
        Me.Vident.ReadOnly = yptghjfhg.cayauceqa(-925947274) <> 0
        Me.Vident.Visible = zrdelbchs.xemmqopiq(765856675) <> 0
        Me.Vident.Width = laqfajaig.wxeacymuk(-1240636289)
        '
        'Vdepto
        '
        Me.Vdepto.DataPropertyName = "depto"
        Me.Vdepto.HeaderText = "depto"
        Me.Vdepto.MinimumWidth = fkcuyphid.iqrplkqgt(-1887091236)
        Me.Vdepto.Name = "Vdepto"
        Me.Vdepto.Visible = uigeejoyx.kcujcruas(1693078362) <> 0
        Me.Vdepto.Width = gwcxaoohe.uspwrozcm(-1767657533)
        '
        'tbpFuncionalidad
        '
        Me.tbpFuncionalidad.Controls.Add(Me.stackPanel1)
        Me.tbpFuncionalidad.Controls.Add(Me.Panel29)
        Me.tbpFuncionalidad.Location = New System.Drawing.Point(rgevveyxo.nnodjwwnm(971234970), aqvmbadwl.ulihbavez(-424346068))
        Me.tbpFuncionalidad.Name = "tbpFuncionalidad"
        Me.tbpFuncionalidad.Padding = New System.Windows.Forms.Padding(iagzqmkzi.inkcqwfpq(-121535597))
        Me.tbpFuncionalidad.Size = New System.Drawing.Size(rmwmzeytt.kbmvfdysg(-508456183), nmsvoutmz.mpcauaset(1225169586))
        Me.tbpFuncionalidad.TabIndex = ytsgujnjf.iwhuxvmyb(2139484858)
        Me.tbpFuncionalidad.Text = "Funcionalidad"
        Me.tbpFuncionalidad.UseVisualStyleBackColor = elaecckcb.mkheyhxby(1041980272) <> 0
        '
        'stackPanel1
        '
        Me.stackPanel1.Anchor = CType(gegohrhmu.tqzpdwrxj(658301736), System.Windows.Forms.AnchorStyles)
        Me.stackPanel1.AutoScroll = chcismzbv.cvghyngyd(-165766672) <> 0
        Me.stackPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.stackPanel1.BorderStyle = CType(yqsjjmwcj.jgahqudth(1768944483), System.Windows.Forms.BorderStyle)
        Me.stackPanel1.Controls.Add(Me.grb01)
        Me.stackPanel1.Controls.Add(Me.grb02)
        Me.stackPanel1.Controls.Add(Me.grb03)
        Me.stackPanel1.Controls.Add(Me.grb04)
        Me.stackPanel1.Controls.Add(Me.grb05)
        Me.stackPanel1.Controls.Add(Me.grb06)
        Me.stackPanel1.Controls.Add(Me.grb07)
        Me.stackPanel1.Controls.Add(Me.GroupBox3)
        Me.stackPanel1.Location = New System.Drawing.Point(zrnuubnfo.hruzatmcl(-1650827503), kngnayqka.icaolijmn(1345040758))
        Me.stackPanel1.Name = "stackPanel1"
        Me.stackPanel1.Size = New System.Drawing.Size(zncolakzc.uyxyshhda(-2086212081), enyrqfxnx.wtdszdmay(-1530032999))
        Me.stackPanel1.TabIndex = wsetlokwc.ycevuwuzx(-1408417866)
        '
        'grb01
        '
        Me.grb01.Controls.Add(Me.btnMp)
        Me.grb01.Controls.Add(Me.rdbEstruMisProd)
        Me.grb01.Controls.Add(Me.rdbEstruDifProd)
        Me.grb01.Controls.Add(Me.Panel30)
        Me.grb01.Location = New System.Drawing.Point(gbyhyfvfp.jqasqtees(775117606), kmfnqqauy.edkuklpgq(-1412999710))
        Me.grb01.Name = "grb01"
        Me.grb01.Size = New System.Drawing.Size(xdgeowhfl.jkaqnveft(-1705517555), wzzyrgmmz.evoggrnms(961732611))
        Me.grb01.TabIndex = iraoqpexb.qhuvonmxn(-1885195404)
        Me.grb01.TabStop = whzzjuxqg.lwqakojyc(-218803893) <> 0
        '
        'btnMp
        '
        Me.btnMp.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnMp.ImageAlign = CType(ygtlissva.coetgspau(1334230673), System.Drawing.ContentAlignment)
        Me.btnMp.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270369), gbyhyfvfp.jqasqtees(775117774))
        Me.btnMp.Name = "btnMp"
        Me.btnMp.Size = New System.Drawing.Size(yqsjjmwcj.jgahqudth(1768944523), ytsgujnjf.iwhuxvmyb(2139484837))
        Me.btnMp.TabIndex = zjnvdvwuc.vmvadbgzz(-1627186112)
        Me.btnMp.TextAlign = CType(ishhkkcaz.lhltnukbr(1728244607), System.Drawing.ContentAlignment)
        Me.btnMp.UseVisualStyleBackColor = uigeejoyx.kcujcruas(1693078361) <> 0
        Me.btnMp.Visible = gegohrhmu.tqzpdwrxj(658301753) <> 0
        '
        'rdbEstruMisProd
        '
        Me.rdbEstruMisProd.AutoSize = ybjyfsxvj.soirotqrw(-760658537) <> 0
        Me.rdbEstruMisProd.Location = New System.Drawing.Point(nmfwefmoy.jcuryqrdg(1869483404), rytkzkahk.kzbkicogf(1200557320))
        Me.rdbEstruMisProd.Name = "rdbEstruMisProd"
        Me.rdbEstruMisProd.Size = New System.Drawing.Size(kwdepctcq.buqiowzgc(-890897157), iupgjntqt.jefbrghqi(-81437823))
        Me.rdbEstruMisProd.TabIndex = zooihptfx.jfavazaqv(-1682431637)
        Me.rdbEstruMisProd.TabStop = ybjyfsxvj.soirotqrw(-760658537) <> 0
        Me.rdbEstruMisProd.Text = "Código de producto independiente del proceso"
        Me.rdbEstruMisProd.UseVisualStyleBackColor = eiucgrdqk.bsdepmzwn(-2137020075) <> 0
        Me.rdbEstruMisProd.Visible = meryshpus.qtgevcvhy(-1968411747) <> 0
        '
        'rdbEstruDifProd
        '
        Me.rdbEstruDifProd.AutoSize = unkpijqta.azncfocmn(-2118915584) <> 0
        Me.rdbEstruDifProd.Location = New System.Drawing.Point(pytdnaxrh.bstagbpio(-415996002), whzzjuxqg.lwqakojyc(-218803924))
        Me.rdbEstruDifProd.Name = "rdbEstruDifProd"
        Me.rdbEstruDifProd.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137020337), pminguudz.gckpmwovb(1967761730))
        Me.rdbEstruDifProd.TabIndex = zooulscnu.oxlrripkr(1436242999)
        Me.rdbEstruDifProd.TabStop = dmqjuzmzl.fcgpgfnpb(-400113130) <> 0
        Me.rdbEstruDifProd.Text = "Diferentes códigos de producto por proceso requerido"
        Me.rdbEstruDifProd.UseVisualStyleBackColor = iagzqmkzi.inkcqwfpq(-121535599) <> 0
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType(qrbkhswxc.nnvkfffoj(981906673), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel30.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel30.BackgroundImageLayout = CType(zjnvdvwuc.vmvadbgzz(-1627185780), System.Windows.Forms.ImageLayout)
        Me.Panel30.Controls.Add(Me.Label32)
        Me.Panel30.Controls.Add(Me.ptbOpc1)
        Me.Panel30.Location = New System.Drawing.Point(gwcxaoohe.uspwrozcm(-1767657660), hkyczvsil.oszobgsjq(-663923379))
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885196284), ztlgmfqzt.dadjpqgpa(1470719739))
        Me.Panel30.TabIndex = zooulscnu.oxlrripkr(1436242998)
        '
        'Label32
        '
        Me.Label32.AutoSize = usyfqvtun.hjcfynouq(1615621638) <> 0
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(iagzqmkzi.inkcqwfpq(-121535599), System.Drawing.FontStyle), CType(dmqjuzmzl.fcgpgfnpb(-400113132), System.Drawing.GraphicsUnit), CType(meryshpus.qtgevcvhy(-1968411747), Byte))
        Me.Label32.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label32.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270553), gwppfjxyr.bnuzfsvbs(378191690))
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(rykqojrez.hpftnsmwm(259893038), rgevveyxo.nnodjwwnm(971234965))
        Me.Label32.TabIndex = iazawbref.rmfciayff(912553191)
        Me.Label32.Text = "Generación de estructuras"
        '
        'ptbOpc1
        '
        Me.ptbOpc1.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc1.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc1.ImeMode = CType(snrktospe.hfrhdpcnj(688729016), System.Windows.Forms.ImeMode)
        Me.ptbOpc1.Location = New System.Drawing.Point(zooihptfx.jfavazaqv(-1682431439), dubiwluin.ptufntlqk(-655807753))
        Me.ptbOpc1.Name = "ptbOpc1"
        Me.ptbOpc1.Size = New System.Drawing.Size(fkcuyphid.iqrplkqgt(-1887091218), uigeejoyx.kcujcruas(1693078322))
        Me.ptbOpc1.SizeMode = CType(rmwmzeytt.kbmvfdysg(-508456449), System.Windows.Forms.PictureBoxSizeMode)
        Me.ptbOpc1.TabIndex = nmsvoutmz.mpcauaset(1225169965)
        Me.ptbOpc1.TabStop = htxtbqrpb.xomkorlwh(-727165971) <> 0
        '
        'grb02
        '
        Me.grb02.Controls.Add(Me.rdbOrdProd)
        Me.grb02.Controls.Add(Me.rdbPedido)
        Me.grb02.Controls.Add(Me.Panel31)
        Me.grb02.Location = New System.Drawing.Point(npshqgdiq.qerpbwpkb(-1697580972), qqmdtofun.vvtcmzazb(-1847869714))
        Me.grb02.Name = "grb02"
        Me.grb02.Size = New System.Drawing.Size(laqfajaig.wxeacymuk(-1240635536), zrdelbchs.xemmqopiq(765856761))
        Me.grb02.TabIndex = laqfajaig.wxeacymuk(-1240635966)
        Me.grb02.TabStop = dubiwluin.ptufntlqk(-655807753) <> 0
        '
        'rdbOrdProd
        '
        Me.rdbOrdProd.AutoSize = unkpijqta.azncfocmn(-2118915584) <> 0
        Me.rdbOrdProd.Location = New System.Drawing.Point(wzzyrgmmz.evoggrnms(961733061), qnzyfoqnu.nscvgtyst(-864547210))
        Me.rdbOrdProd.Name = "rdbOrdProd"
        Me.rdbOrdProd.Size = New System.Drawing.Size(fjcgwoszf.fhuxbfaga(1870152627), qrbkhswxc.nnvkfffoj(981906685))
        Me.rdbOrdProd.TabIndex = fkcuyphid.iqrplkqgt(-1887091261)
        Me.rdbOrdProd.TabStop = vwegasvoz.mtpjuzpck(562154404) <> 0
        Me.rdbOrdProd.Text = "Órdenes de producción con o sin asignación a pedido"
        Me.rdbOrdProd.UseVisualStyleBackColor = zrdelbchs.xemmqopiq(765856676) <> 0
        '
        'rdbPedido
        '
        Me.rdbPedido.AutoSize = kmfnqqauy.edkuklpgq(-1412999708) <> 0
        Me.rdbPedido.Location = New System.Drawing.Point(fdyzikats.vadcbgeup(728661819), qqmdtofun.vvtcmzazb(-1847870145))
        Me.rdbPedido.Name = "rdbPedido"
        Me.rdbPedido.Size = New System.Drawing.Size(uigeejoyx.kcujcruas(1693078140), kwdepctcq.buqiowzgc(-890897442))
        Me.rdbPedido.TabIndex = mgpbjmkqz.sbcmgpbyn(985642713)
        Me.rdbPedido.TabStop = chcismzbv.cvghyngyd(-165766672) <> 0
        Me.rdbPedido.Text = "Asignada siempre a un pedido del sistema"
        Me.rdbPedido.UseVisualStyleBackColor = shbqzqosw.ftfwgcxdk(1980270556) <> 0
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType(trogghziu.vivbivcuf(881754060), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel31.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel31.BackgroundImageLayout = CType(lbjcdxwky.iojbmeisp(-1359512723), System.Windows.Forms.ImageLayout)
        Me.Panel31.Controls.Add(Me.Label34)
        Me.Panel31.Controls.Add(Me.ptbOpc2)
        Me.Panel31.Location = New System.Drawing.Point(zjnvdvwuc.vmvadbgzz(-1627185773), wzzyrgmmz.evoggrnms(961733068))
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(gyhfhztis.akbhrjovg(778010692), agkdwgdrj.bbllbjhff(536728206))
        Me.Panel31.TabIndex = kmfnqqauy.edkuklpgq(-1412999708)
        '
        'Label34
        '
        Me.Label34.AutoSize = qqmdtofun.vvtcmzazb(-1847870175) <> 0
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(lbjcdxwky.iojbmeisp(-1359512725), System.Drawing.FontStyle), CType(kngnayqka.icaolijmn(1345040758), System.Drawing.GraphicsUnit), CType(aqvmbadwl.ulihbavez(-424346092), Byte))
        Me.Label34.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label34.Location = New System.Drawing.Point(zrdelbchs.xemmqopiq(765856697), hndugjphd.qtecqtrso(13660317))
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(usyfqvtun.hjcfynouq(1615621989), uigeejoyx.kcujcruas(1693078347))
        Me.Label34.TabIndex = chcismzbv.cvghyngyd(-165766705)
        Me.Label34.Text = "Manejo de órdenes de producción"
        '
        'ptbOpc2
        '
        Me.ptbOpc2.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc2.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc2.ImeMode = CType(hkyczvsil.oszobgsjq(-663923379), System.Windows.Forms.ImeMode)
        Me.ptbOpc2.Location = New System.Drawing.Point(pytdnaxrh.bstagbpio(-415997874), lbjcdxwky.iojbmeisp(-1359512725))
        Me.ptbOpc2.Name = "ptbOpc2"
        Me.ptbOpc2.Size = New System.Drawing.Size(rmwmzeytt.kbmvfdysg(-508456571), ykcndzuzj.kudzhoibe(1379054362))
        Me.ptbOpc2.SizeMode = CType(vpnvhxyjy.xgigdsezk(989559387), System.Windows.Forms.PictureBoxSizeMode)
        Me.ptbOpc2.TabIndex = zzaljqypb.zoqjpvjea(1750319268)
        Me.ptbOpc2.TabStop = dubiwluin.ptufntlqk(-655807753) <> 0
        '
        'grb03
        '
        Me.grb03.Controls.Add(Me.pnlSeries)
        Me.grb03.Controls.Add(Me.rdbEntTotal)
        Me.grb03.Controls.Add(Me.rdbAutomatico)
        Me.grb03.Controls.Add(Me.GroupBox1)
        Me.grb03.Controls.Add(Me.rdbManual)
        Me.grb03.Controls.Add(Me.Panel32)
        Me.grb03.Location = New System.Drawing.Point(eiucgrdqk.bsdepmzwn(-2137020077), qqmdtofun.vvtcmzazb(-1847869766))
        Me.grb03.Name = "grb03"
        Me.grb03.Size = New System.Drawing.Size(kmfnqqauy.edkuklpgq(-1413002474), qrbkhswxc.nnvkfffoj(981906460))
        Me.grb03.TabIndex = hkyczvsil.oszobgsjq(-663923378)
        Me.grb03.TabStop = imrakrpmo.qvtpewkse(1127107969) <> 0
        '
        'pnlSeries
        '
        Me.pnlSeries.BorderStyle = CType(xeyntlekc.xidvhabkp(300797475), System.Windows.Forms.BorderStyle)
        Me.pnlSeries.Controls.Add(Me.Panel27)
        Me.pnlSeries.Controls.Add(Me.GroupBox2)
        Me.pnlSeries.Location = New System.Drawing.Point(eadcctgxl.beseeeywc(709271444), kmfnqqauy.edkuklpgq(-1413002682))
        Me.pnlSeries.Name = "pnlSeries"
        Me.pnlSeries.Size = New System.Drawing.Size(qkwryqitl.qfczaleax(-774706558), qnzyfoqnu.nscvgtyst(-864547353))
        Me.pnlSeries.TabIndex = ojdzsvdcz.aysxhdxrt(-364870885)
        Me.pnlSeries.Visible = mgpbjmkqz.sbcmgpbyn(985642727) <> 0
        '
        'Panel27
        '
        Me.Panel27.AutoSize = enyrqfxnx.wtdszdmay(-1530033554) <> 0
        Me.Panel27.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel27.BackgroundImageLayout = CType(eadcctgxl.beseeeywc(709271392), System.Windows.Forms.ImageLayout)
        Me.Panel27.Controls.Add(Me.Label27)
        Me.Panel27.Controls.Add(Me.ToolStrip1)
        Me.Panel27.Location = New System.Drawing.Point(zrnuubnfo.hruzatmcl(-1650827509), vpnvhxyjy.xgigdsezk(989559384))
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(vpnvhxyjy.xgigdsezk(989560032), unkpijqta.azncfocmn(-2118915119))
        Me.Panel27.TabIndex = gyhfhztis.akbhrjovg(778014382)
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(xdgeowhfl.jkaqnveft(-1705517149), System.Drawing.FontStyle), CType(kmfnqqauy.edkuklpgq(-1412999710), System.Drawing.GraphicsUnit), CType(iazawbref.rmfciayff(912553194), Byte))
        Me.Label27.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label27.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553224), ishhkkcaz.lhltnukbr(1728244671))
        Me.Label27.Margin = New System.Windows.Forms.Padding(nmfwefmoy.jcuryqrdg(1869483409), rgevveyxo.nnodjwwnm(971234950), lkuufbgcw.rkqvqqfqq(1347181871), ytbxanikz.jjcwbejoz(1722610807))
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(aijtxtbxh.ggrulbyao(655310798), iazawbref.rmfciayff(912553162))
        Me.Label27.TabIndex = ytbxanikz.jjcwbejoz(1722610800)
        Me.Label27.Text = "Asignación de Series"
        Me.Label27.TextAlign = CType(imrakrpmo.qvtpewkse(1127108001), System.Drawing.ContentAlignment)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripStyle = CType(laqfajaig.wxeacymuk(-1240635966), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(rgevveyxo.nnodjwwnm(971235178), myugogojf.cjsbwnqxs(160376472))
        Dim toolStrip1Items As System.Windows.Forms.ToolStripItem() = New System.Windows.Forms.ToolStripItem(xeyntlekc.xidvhabkp(300797476) - 1) {}
        toolStrip1Items(vwegasvoz.mtpjuzpck(562154403)) = Me.ToolStripButton4
        toolStrip1Items(qrbkhswxc.nnvkfffoj(981906637)) = Me.ToolStripButton5
        toolStrip1Items(dmqjuzmzl.fcgpgfnpb(-400113129)) = Me.ToolStripSeparator1
        toolStrip1Items(elaecckcb.mkheyhxby(1041980286)) = Me.ToolStripButton6
        Me.ToolStrip1.Items.AddRange(toolStrip1Items)
        Me.ToolStrip1.Location = New System.Drawing.Point(nmfwefmoy.jcuryqrdg(1869483415), iagzqmkzi.inkcqwfpq(-121535634))
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(ytbxanikz.jjcwbejoz(1722610807), myugogojf.cjsbwnqxs(160376492), fjcgwoszf.fhuxbfaga(1870152361), lickqikkb.rxjojqfgm(2058735781))
        Me.ToolStrip1.RenderMode = CType(iagzqmkzi.inkcqwfpq(-121535599), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip1.Size = New System.Drawing.Size(vwegasvoz.mtpjuzpck(562153740), qkwryqitl.qfczaleax(-774704061))
        Me.ToolStrip1.TabIndex = npzudocoz.xugfvkhlc(-193032969)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.si
        Me.ToolStripButton4.ImageAlign = CType(rgbzdlglu.wqeawviae(1008511720), System.Drawing.ContentAlignment)
        Me.ToolStripButton4.ImageScaling = CType(jxsdbyehp.ogsokovqt(-1011542909), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(bmmibyune.klwsjprpb(-1491482040), xdgeowhfl.jkaqnveft(-1705517247))
        Me.ToolStripButton4.Text = "Aceptar"
        Me.ToolStripButton4.TextImageRelation = CType(trogghziu.vivbivcuf(881754048), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.cross
        Me.ToolStripButton5.ImageAlign = CType(zncolakzc.uyxyshhda(-2086212473), System.Drawing.ContentAlignment)
        Me.ToolStripButton5.ImageScaling = CType(imrakrpmo.qvtpewkse(1127107969), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(nmsvoutmz.mpcauaset(1225170404), ytsgujnjf.iwhuxvmyb(2139484889))
        Me.ToolStripButton5.Text = "Cancelar"
        Me.ToolStripButton5.TextAlign = CType(pminguudz.gckpmwovb(1967763293), System.Drawing.ContentAlignment)
        Me.ToolStripButton5.TextImageRelation = CType(vwegasvoz.mtpjuzpck(562154404), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(zrdelbchs.xemmqopiq(765856697), iraoqpexb.qhuvonmxn(-1885195446))
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageAlign = CType(pminguudz.gckpmwovb(1967761747), System.Drawing.ContentAlignment)
        Me.ToolStripButton6.ImageScaling = CType(unkpijqta.azncfocmn(-2118915581), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(vpnvhxyjy.xgigdsezk(989559486), nmsvoutmz.mpcauaset(1225170386))
        Me.ToolStripButton6.Text = "  Salir"
        Me.ToolStripButton6.TextAlign = CType(enyrqfxnx.wtdszdmay(-1530033047), System.Drawing.ContentAlignment)
        Me.ToolStripButton6.TextImageRelation = CType(gbyhyfvfp.jqasqtees(775117624), System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton6.Visible = qrbkhswxc.nnvkfffoj(981906626) <> 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvSeries)
        Me.GroupBox2.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677336985), usyfqvtun.hjcfynouq(1615621669))
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(jxsdbyehp.ogsokovqt(-1011542723), ojdzsvdcz.aysxhdxrt(-364870751))
        Me.GroupBox2.TabIndex = npzudocoz.xugfvkhlc(-193032982)
        Me.GroupBox2.TabStop = jxsdbyehp.ogsokovqt(-1011542909) <> 0
        '
        'dgvSeries
        '
        Me.dgvSeries.AllowUserToAddRows = dubiwluin.ptufntlqk(-655807753) <> 0
        Me.dgvSeries.AllowUserToDeleteRows = ygtlissva.coetgspau(1334230625) <> 0
        Me.dgvSeries.AllowUserToResizeColumns = trogghziu.vivbivcuf(881754051) <> 0
        Me.dgvSeries.AllowUserToResizeRows = rgevveyxo.nnodjwwnm(971234950) <> 0
        Me.dgvSeries.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvSeries.BorderStyle = CType(tqgeethxt.qmoqubggu(-773507875), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle4.Alignment = CType(nmsvoutmz.mpcauaset(1225169983), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(usyfqvtun.hjcfynouq(1615621639), System.Drawing.FontStyle), CType(qnzyfoqnu.nscvgtyst(-864547163), System.Drawing.GraphicsUnit), CType(fjcgwoszf.fhuxbfaga(1870152363), Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = CType(rykqojrez.hpftnsmwm(259892289), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeries.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSeries.ColumnHeadersHeight = meryshpus.qtgevcvhy(-1968411720)
        Me.dgvSeries.ColumnHeadersHeightSizeMode = CType(whzzjuxqg.lwqakojyc(-218803894), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Dim seriesColumns As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(ytsgujnjf.iwhuxvmyb(2139484856) - 1) {}
        seriesColumns(junpqpovm.chyicbmao(-594934785)) = Me.DataGridViewTextBoxColumn31
        seriesColumns(eadcctgxl.beseeeywc(709271394)) = Me.cSelec
        seriesColumns(aijtxtbxh.ggrulbyao(655310402)) = Me.DataGridViewTextBoxColumn36
        seriesColumns(gyhfhztis.akbhrjovg(778014416)) = Me.DataGridViewTextBoxColumn35
        Me.dgvSeries.Columns.AddRange(seriesColumns)
        DataGridViewCellStyle5.Alignment = CType(ybjyfsxvj.soirotqrw(-760658330), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(rmwmzeytt.kbmvfdysg(-508456451), System.Drawing.FontStyle), CType(gegohrhmu.tqzpdwrxj(658301756), System.Drawing.GraphicsUnit), CType(ztlgmfqzt.dadjpqgpa(1470719726), Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = CType(cyztmlkwi.rhjtxcryb(-467027497), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeries.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSeries.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270554), ishhkkcaz.lhltnukbr(1728244663))
        Me.dgvSeries.Margin = New System.Windows.Forms.Padding(fkcuyphid.iqrplkqgt(-1887091264))
        Me.dgvSeries.Name = "dgvSeries"
        Me.dgvSeries.RowHeadersVisible = ykcndzuzj.kudzhoibe(1379054386) <> 0
        Me.dgvSeries.RowHeadersWidth = kngnayqka.icaolijmn(1345040759)
        Me.dgvSeries.Size = New System.Drawing.Size(ykcndzuzj.kudzhoibe(1379054021), qqmdtofun.vvtcmzazb(-1847869780))
        Me.dgvSeries.TabIndex = aijtxtbxh.ggrulbyao(655310734)
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewCellStyle6.Alignment = CType(imrakrpmo.qvtpewkse(1127107970), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn31.HeaderText = "Proceso"
        Me.DataGridViewTextBoxColumn31.MinimumWidth = chcismzbv.cvghyngyd(-165766707)
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = zooulscnu.oxlrripkr(1436242999) <> 0
        Me.DataGridViewTextBoxColumn31.Resizable = CType(qqmdtofun.vvtcmzazb(-1847870174), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn31.SortMode = CType(chcismzbv.cvghyngyd(-165766669), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn31.Width = gyhfhztis.akbhrjovg(778010909)
        '
        'cSelec
        '
        Me.cSelec.HeaderText = "Seleccion"
        Me.cSelec.MinimumWidth = zzaljqypb.zoqjpvjea(1750319272)
        Me.cSelec.Name = "cSelec"
        Me.cSelec.Visible = zrdelbchs.xemmqopiq(765856675) <> 0
        Me.cSelec.Width = kyvptfofd.tufzcbkyg(-615356983)
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "idCapa"
        Me.DataGridViewTextBoxColumn36.MinimumWidth = fjcgwoszf.fhuxbfaga(1870152365)
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Visible = zrnuubnfo.hruzatmcl(-1650827509) <> 0
        Me.DataGridViewTextBoxColumn36.Width = zrnuubnfo.hruzatmcl(-1650828146)
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.AutoSizeMode = CType(htxtbqrpb.xomkorlwh(-727166051), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        DataGridViewCellStyle7.Alignment = CType(eiucgrdqk.bsdepmzwn(-2137020076), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle7.NullValue = resources.GetObject("DataGridViewCellStyle45.NullValue")
        Me.DataGridViewTextBoxColumn35.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn35.HeaderText = "Almacén"
        Me.DataGridViewTextBoxColumn35.MinimumWidth = pminguudz.gckpmwovb(1967761751)
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Resizable = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn35.SortMode = CType(ytbxanikz.jjcwbejoz(1722610800), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'rdbEntTotal
        '
        Me.rdbEntTotal.AutoSize = elaecckcb.mkheyhxby(1041980272) <> 0
        Me.rdbEntTotal.Location = New System.Drawing.Point(hndugjphd.qtecqtrso(13660306), zncolakzc.uyxyshhda(-2086212447))
        Me.rdbEntTotal.Name = "rdbEntTotal"
        Me.rdbEntTotal.Size = New System.Drawing.Size(snrktospe.hfrhdpcnj(688728943), kwdepctcq.buqiowzgc(-890897442))
        Me.rdbEntTotal.TabIndex = eadcctgxl.beseeeywc(709271407)
        Me.rdbEntTotal.TabStop = kngnayqka.icaolijmn(1345040756) <> 0
        Me.rdbEntTotal.Text = "Entregas con consumos totales"
        Me.rdbEntTotal.UseVisualStyleBackColor = whzzjuxqg.lwqakojyc(-218803894) <> 0
        '
        'rdbAutomatico
        '
        Me.rdbAutomatico.Enabled = rmwmzeytt.kbmvfdysg(-508456451) <> 0
        Me.rdbAutomatico.Location = New System.Drawing.Point(jxsdbyehp.ogsokovqt(-1011542908), kngnayqka.icaolijmn(1345040696))
        Me.rdbAutomatico.Name = "rdbAutomatico"
        Me.rdbAutomatico.Size = New System.Drawing.Size(vymebawbs.tfeshxlni(677336260), pminguudz.gckpmwovb(1967761734))
        Me.rdbAutomatico.TabIndex = ybjyfsxvj.soirotqrw(-760658326)
        Me.rdbAutomatico.TabStop = iagzqmkzi.inkcqwfpq(-121535599) <> 0
        Me.rdbAutomatico.Text = "Registro automático de entradas y salidas de producto por proceso"
        Me.rdbAutomatico.UseVisualStyleBackColor = gegohrhmu.tqzpdwrxj(658301758) <> 0
        Me.rdbAutomatico.Visible = meryshpus.qtgevcvhy(-1968411747) <> 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbOpc3)
        Me.GroupBox1.Controls.Add(Me.rdbOpc2)
        Me.GroupBox1.Controls.Add(Me.rdbOpc1)
        Me.GroupBox1.Location = New System.Drawing.Point(rykqojrez.hpftnsmwm(259892291), uigeejoyx.kcujcruas(1693078280))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(dmqjuzmzl.fcgpgfnpb(-400113282), rgevveyxo.nnodjwwnm(971235105))
        Me.GroupBox1.TabIndex = ygtlissva.coetgspau(1334230638)
        Me.GroupBox1.TabStop = nmfwefmoy.jcuryqrdg(1869483415) <> 0
        '
        'rdbOpc3
        '
        Me.rdbOpc3.Location = New System.Drawing.Point(zdvtejamj.aswkjhhaf(1992141020), gwppfjxyr.bnuzfsvbs(378191711))
        Me.rdbOpc3.Name = "rdbOpc3"
        Me.rdbOpc3.Size = New System.Drawing.Size(xdgeowhfl.jkaqnveft(-1705517296), zrnuubnfo.hruzatmcl(-1650828076))
        Me.rdbOpc3.TabIndex = eiucgrdqk.bsdepmzwn(-2137020068)
        Me.rdbOpc3.TabStop = ztlgmfqzt.dadjpqgpa(1470719727) <> 0
        Me.rdbOpc3.Text = "Permitir consumos de productos de forma general"
        Me.rdbOpc3.UseVisualStyleBackColor = xeyntlekc.xidvhabkp(300797475) <> 0
        '
        'rdbOpc2
        '
        Me.rdbOpc2.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165767048), rgbzdlglu.wqeawviae(1008511715))
        Me.rdbOpc2.Name = "rdbOpc2"
        Me.rdbOpc2.Size = New System.Drawing.Size(trogghziu.vivbivcuf(881752154), lickqikkb.rxjojqfgm(2058736479))
        Me.rdbOpc2.TabIndex = ybjyfsxvj.soirotqrw(-760658321)
        Me.rdbOpc2.TabStop = laqfajaig.wxeacymuk(-1240635965) <> 0
        Me.rdbOpc2.Text = "Permitir consumos de productos que pertenezcan a la estructura y sustitución múltip" &
    "le"
        Me.rdbOpc2.UseVisualStyleBackColor = shbqzqosw.ftfwgcxdk(1980270556) <> 0
        '
        'rdbOpc1
        '
        Me.rdbOpc1.Location = New System.Drawing.Point(kwdepctcq.buqiowzgc(-890897425), whzzjuxqg.lwqakojyc(-218803879))
        Me.rdbOpc1.Name = "rdbOpc1"
        Me.rdbOpc1.Size = New System.Drawing.Size(rmwmzeytt.kbmvfdysg(-508456349), aijtxtbxh.ggrulbyao(655310726))
        Me.rdbOpc1.TabIndex = fjcgwoszf.fhuxbfaga(1870152355)
        Me.rdbOpc1.TabStop = ojdzsvdcz.aysxhdxrt(-364870842) <> 0
        Me.rdbOpc1.Text = "Permitir consumos de productos que pertenezcan a la estructura y materia prima sust" &
    "ituta"
        Me.rdbOpc1.UseVisualStyleBackColor = ztlgmfqzt.dadjpqgpa(1470719727) <> 0
        '
        'rdbManual
        '
        Me.rdbManual.AutoSize = ygtlissva.coetgspau(1334230626) <> 0
        Me.rdbManual.Location = New System.Drawing.Point(snrktospe.hfrhdpcnj(688729009), rytkzkahk.kzbkicogf(1200557326))
        Me.rdbManual.Name = "rdbManual"
        Me.rdbManual.Size = New System.Drawing.Size(kyvptfofd.tufzcbkyg(-615357428), ztlgmfqzt.dadjpqgpa(1470719743))
        Me.rdbManual.TabIndex = vwegasvoz.mtpjuzpck(562154406)
        Me.rdbManual.TabStop = rmwmzeytt.kbmvfdysg(-508456450) <> 0
        Me.rdbManual.Text = "Registro manual de entradas y salidas de producto por proceso"
        Me.rdbManual.UseVisualStyleBackColor = ytsgujnjf.iwhuxvmyb(2139484863) <> 0
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(fjcgwoszf.fhuxbfaga(1870152358), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel32.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel32.BackgroundImageLayout = CType(zrnuubnfo.hruzatmcl(-1650827500), System.Windows.Forms.ImageLayout)
        Me.Panel32.Controls.Add(Me.Label35)
        Me.Panel32.Controls.Add(Me.ptbOpc3)
        Me.Panel32.Location = New System.Drawing.Point(lkuufbgcw.rkqvqqfqq(1347181907), shbqzqosw.ftfwgcxdk(1980270559))
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(xdgeowhfl.jkaqnveft(-1705517556), wzzyrgmmz.evoggrnms(961732658))
        Me.Panel32.TabIndex = hehpvyadq.tdtsddlfc(-266542219)
        '
        'Label35
        '
        Me.Label35.AutoSize = zzaljqypb.zoqjpvjea(1750319269) <> 0
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(unkpijqta.azncfocmn(-2118915584), System.Drawing.FontStyle), CType(meryshpus.qtgevcvhy(-1968411758), System.Drawing.GraphicsUnit), CType(kwdepctcq.buqiowzgc(-890897427), Byte))
        Me.Label35.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label35.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553188), rmwmzeytt.kbmvfdysg(-508456456))
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(mgpbjmkqz.sbcmgpbyn(985642812), trogghziu.vivbivcuf(881752114))
        Me.Label35.TabIndex = gyhfhztis.akbhrjovg(778014418)
        Me.Label35.Text = "Movimientos de almacén"
        '
        'ptbOpc3
        '
        Me.ptbOpc3.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc3.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc3.ImeMode = CType(zzaljqypb.zoqjpvjea(1750319266), System.Windows.Forms.ImeMode)
        Me.ptbOpc3.Location = New System.Drawing.Point(rgevveyxo.nnodjwwnm(971218990), hehpvyadq.tdtsddlfc(-266542220))
        Me.ptbOpc3.Name = "ptbOpc3"
        Me.ptbOpc3.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885195428), gbyhyfvfp.jqasqtees(775117777))
        Me.ptbOpc3.SizeMode = CType(hndugjphd.qtecqtrso(13660316), System.Windows.Forms.PictureBoxSizeMode)
        Me.ptbOpc3.TabIndex = lkuufbgcw.rkqvqqfqq(1347181871)
        Me.ptbOpc3.TabStop = elaecckcb.mkheyhxby(1041980275) <> 0
        '
        'grb04
        '
        Me.grb04.Controls.Add(Me.rdbSinPlaneacion)
        Me.grb04.Controls.Add(Me.rdbConPlaneacion)
        Me.grb04.Controls.Add(Me.Panel33)
        Me.grb04.Location = New System.Drawing.Point(rgbzdlglu.wqeawviae(1008511723), chcismzbv.cvghyngyd(-165767039))
        Me.grb04.Name = "grb04"
        Me.grb04.Size = New System.Drawing.Size(pxwutykyn.nqxfypvdc(556216052), pminguudz.gckpmwovb(1967761853))
        Me.grb04.TabIndex = lofnaqyri.wzbkwtuov(-1770518838)
        Me.grb04.TabStop = kngnayqka.icaolijmn(1345040755) <> 0
        '
        'rdbSinPlaneacion
        '
        Me.rdbSinPlaneacion.Location = New System.Drawing.Point(usyfqvtun.hjcfynouq(1615621632), ypfozjagq.zxqudsvis(-1141490510))
        Me.rdbSinPlaneacion.Name = "rdbSinPlaneacion"
        Me.rdbSinPlaneacion.Size = New System.Drawing.Size(gegohrhmu.tqzpdwrxj(658302164), chcismzbv.cvghyngyd(-165766702))
        Me.rdbSinPlaneacion.TabIndex = kngnayqka.icaolijmn(1345040758)
        Me.rdbSinPlaneacion.TabStop = aijtxtbxh.ggrulbyao(655310413) <> 0
        Me.rdbSinPlaneacion.Text = "No se requiere la Planeación de la producción"
        Me.rdbSinPlaneacion.UseVisualStyleBackColor = pxwutykyn.nqxfypvdc(556215393) <> 0
        '
        'rdbConPlaneacion
        '
        Me.rdbConPlaneacion.Location = New System.Drawing.Point(gwcxaoohe.uspwrozcm(-1767657634), dubiwluin.ptufntlqk(-655807722))
        Me.rdbConPlaneacion.Name = "rdbConPlaneacion"
        Me.rdbConPlaneacion.Size = New System.Drawing.Size(iupgjntqt.jefbrghqi(-81438153), pytdnaxrh.bstagbpio(-415995984))
        Me.rdbConPlaneacion.TabIndex = uuwxrmrjp.xduvcsgqn(-1015850289)
        Me.rdbConPlaneacion.TabStop = zncolakzc.uyxyshhda(-2086212474) <> 0
        Me.rdbConPlaneacion.Text = "Se requiere la Planeación de la producción, incluyendo recursos por proceso, oper" &
    "ación y centro de trabajo"
        Me.rdbConPlaneacion.UseVisualStyleBackColor = meryshpus.qtgevcvhy(-1968411748) <> 0
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType(unkpijqta.azncfocmn(-2118915532), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel33.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel33.BackgroundImageLayout = CType(vymebawbs.tfeshxlni(677336984), System.Windows.Forms.ImageLayout)
        Me.Panel33.Controls.Add(Me.Label36)
        Me.Panel33.Controls.Add(Me.ptbOpc4)
        Me.Panel33.Location = New System.Drawing.Point(yptghjfhg.cayauceqa(-925947271), kmfnqqauy.edkuklpgq(-1412999705))
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(mgpbjmkqz.sbcmgpbyn(985642100), ypfozjagq.zxqudsvis(-1141490341))
        Me.Panel33.TabIndex = eiucgrdqk.bsdepmzwn(-2137020075)
        '
        'Label36
        '
        Me.Label36.AutoSize = zrnuubnfo.hruzatmcl(-1650827510) <> 0
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(lbjcdxwky.iojbmeisp(-1359512725), System.Drawing.FontStyle), CType(lofnaqyri.wzbkwtuov(-1770518839), System.Drawing.GraphicsUnit), CType(ojdzsvdcz.aysxhdxrt(-364870843), Byte))
        Me.Label36.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label36.Location = New System.Drawing.Point(aijtxtbxh.ggrulbyao(655310406), fdyzikats.vadcbgeup(728661792))
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(zjnvdvwuc.vmvadbgzz(-1627186112), npshqgdiq.qerpbwpkb(-1697580992))
        Me.Label36.TabIndex = snrktospe.hfrhdpcnj(688729012)
        Me.Label36.Text = "Planeación"
        '
        'ptbOpc4
        '
        Me.ptbOpc4.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc4.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc4.ImeMode = CType(wsetlokwc.ycevuwuzx(-1408418037), System.Windows.Forms.ImeMode)
        Me.ptbOpc4.Location = New System.Drawing.Point(kmfnqqauy.edkuklpgq(-1413002482), ybjyfsxvj.soirotqrw(-760658537))
        Me.ptbOpc4.Name = "ptbOpc4"
        Me.ptbOpc4.Size = New System.Drawing.Size(uigeejoyx.kcujcruas(1693078322), unkpijqta.azncfocmn(-2118915541))
        Me.ptbOpc4.SizeMode = CType(nmfwefmoy.jcuryqrdg(1869483409), System.Windows.Forms.PictureBoxSizeMode)
        Me.ptbOpc4.TabIndex = kyvptfofd.tufzcbkyg(-615357108)
        Me.ptbOpc4.TabStop = chcismzbv.cvghyngyd(-165766669) <> 0
        '
        'grb05
        '
        Me.grb05.Controls.Add(Me.Label73)
        Me.grb05.Controls.Add(Me.dgvValorClasif)
        Me.grb05.Controls.Add(Me.rdbClasif6)
        Me.grb05.Controls.Add(Me.rdbClasif5)
        Me.grb05.Controls.Add(Me.rdbClasif4)
        Me.grb05.Controls.Add(Me.rdbClasif3)
        Me.grb05.Controls.Add(Me.rdbClasif2)
        Me.grb05.Controls.Add(Me.rdbClasif1)
        Me.grb05.Controls.Add(Me.Panel51)
        Me.grb05.Controls.Add(Me.chkCierreCosto)
        Me.grb05.Controls.Add(Me.Panel34)
        Me.grb05.Location = New System.Drawing.Point(meryshpus.qtgevcvhy(-1968411758), laqfajaig.wxeacymuk(-1240635462))
        Me.grb05.Name = "grb05"
        Me.grb05.Padding = New System.Windows.Forms.Padding(eiucgrdqk.bsdepmzwn(-2137020076))
        Me.grb05.Size = New System.Drawing.Size(trogghziu.vivbivcuf(881752403), aqvmbadwl.ulihbavez(-424345834))
        Me.grb05.TabIndex = ojdzsvdcz.aysxhdxrt(-364870824)
        Me.grb05.TabStop = snrktospe.hfrhdpcnj(688729016) <> 0
        '
        'Label73
        '
        Me.Label73.AutoSize = rgevveyxo.nnodjwwnm(971234951) <> 0
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(lkuufbgcw.rkqvqqfqq(1347181870), System.Drawing.FontStyle), CType(gwppfjxyr.bnuzfsvbs(378191691), System.Drawing.GraphicsUnit), CType(uuwxrmrjp.xduvcsgqn(-1015850291), Byte))
        Me.Label73.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label73.Location = New System.Drawing.Point(hndugjphd.qtecqtrso(13660310), yptghjfhg.cayauceqa(-925947230))
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(uuwxrmrjp.xduvcsgqn(-1015850001), ygtlissva.coetgspau(1334230672))
        Me.Label73.TabIndex = enyrqfxnx.wtdszdmay(-1530033239)
        Me.Label73.Text = "Cálculo del costo por clasificación"
        Me.Label73.Visible = imrakrpmo.qvtpewkse(1127107969) <> 0
        '
        'dgvValorClasif
        '
        Me.dgvValorClasif.AllowUserToAddRows = iazawbref.rmfciayff(912553194) <> 0
        Me.dgvValorClasif.AllowUserToDeleteRows = pytdnaxrh.bstagbpio(-415996009) <> 0
        Me.dgvValorClasif.AllowUserToResizeColumns = ygtlissva.coetgspau(1334230625) <> 0
        Me.dgvValorClasif.AllowUserToResizeRows = qrbkhswxc.nnvkfffoj(981906626) <> 0
        Me.dgvValorClasif.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvValorClasif.BorderStyle = CType(fkcuyphid.iqrplkqgt(-1887091264), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle8.Alignment = CType(zjnvdvwuc.vmvadbgzz(-1627185791), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(iagzqmkzi.inkcqwfpq(-121535634), System.Drawing.FontStyle), CType(mgpbjmkqz.sbcmgpbyn(985642712), System.Drawing.GraphicsUnit), CType(unkpijqta.azncfocmn(-2118915581), Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = CType(idpfxozoa.teazfctbz(2077938048), System.Windows.Forms.DataGridViewTriState)
        Me.dgvValorClasif.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvValorClasif.ColumnHeadersHeight = qkwryqitl.qfczaleax(-774704054)
        Me.dgvValorClasif.ColumnHeadersHeightSizeMode = CType(zrdelbchs.xemmqopiq(765856676), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Dim valorClasifColumns As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(meryshpus.qtgevcvhy(-1968411753) - 1) {}
        valorClasifColumns(vsabessao.pinbhzjnx(-662823091)) = Me.DataGridViewTextBoxColumn46
        valorClasifColumns(fjcgwoszf.fhuxbfaga(1870152362)) = Me.DataGridViewTextBoxColumn47
        valorClasifColumns(enyrqfxnx.wtdszdmay(-1530033553)) = Me.DataGridViewTextBoxColumn48
        valorClasifColumns(kwdepctcq.buqiowzgc(-890897432)) = Me.cIdValorClas
        valorClasifColumns(twphkqrjj.ufsijbety(-1842954718)) = Me.cSelecion
        valorClasifColumns(idpfxozoa.teazfctbz(2077938052)) = Me.cValSelec
        Me.dgvValorClasif.Columns.AddRange(valorClasifColumns)
        DataGridViewCellStyle9.Alignment = CType(lickqikkb.rxjojqfgm(2058735765), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(rykqojrez.hpftnsmwm(259892318), System.Drawing.FontStyle), CType(vwegasvoz.mtpjuzpck(562154406), System.Drawing.GraphicsUnit), CType(ojdzsvdcz.aysxhdxrt(-364870843), Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = CType(qnzyfoqnu.nscvgtyst(-864547162), System.Windows.Forms.DataGridViewTriState)
        Me.dgvValorClasif.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvValorClasif.Location = New System.Drawing.Point(qkwryqitl.qfczaleax(-774704020), qnzyfoqnu.nscvgtyst(-864547287))
        Me.dgvValorClasif.Margin = New System.Windows.Forms.Padding(vsabessao.pinbhzjnx(-662823093))
        Me.dgvValorClasif.Name = "dgvValorClasif"
        Me.dgvValorClasif.RowHeadersVisible = ygtlissva.coetgspau(1334230625) <> 0
        Me.dgvValorClasif.RowHeadersWidth = zncolakzc.uyxyshhda(-2086212471)
        Me.dgvValorClasif.Size = New System.Drawing.Size(rytkzkahk.kzbkicogf(1200557791), hkyczvsil.oszobgsjq(-663923265))
        Me.dgvValorClasif.TabIndex = xdgeowhfl.jkaqnveft(-1705517219)
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewCellStyle10.Alignment = CType(ztlgmfqzt.dadjpqgpa(1470719727), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn46.HeaderText = "Sec"
        Me.DataGridViewTextBoxColumn46.MinimumWidth = npshqgdiq.qerpbwpkb(-1697580967)
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.Resizable = CType(ytsgujnjf.iwhuxvmyb(2139484862), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn46.Width = zrdelbchs.xemmqopiq(765856731)
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn47.MinimumWidth = qnzyfoqnu.nscvgtyst(-864547158)
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.ReadOnly = elaecckcb.mkheyhxby(1041980272) <> 0
        Me.DataGridViewTextBoxColumn47.SortMode = CType(gegohrhmu.tqzpdwrxj(658301753), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn47.Width = hehpvyadq.tdtsddlfc(-266541874)
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.HeaderText = "Valor Clasificación"
        Me.DataGridViewTextBoxColumn48.MinimumWidth = vzctcqygi.fbswqwork(-1024661585)
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.ReadOnly = pxwutykyn.nqxfypvdc(556215393) <> 0
        Me.DataGridViewTextBoxColumn48.SortMode = CType(whzzjuxqg.lwqakojyc(-218803893), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn48.Width = lbjcdxwky.iojbmeisp(-1359512881)
        '
        'cIdValorClas
        '
        Me.cIdValorClas.HeaderText = "Valor Clasificacion"
        Me.cIdValorClas.MinimumWidth = yptghjfhg.cayauceqa(-925947279)
        Me.cIdValorClas.Name = "cIdValorClas"
        Me.cIdValorClas.Visible = qqmdtofun.vvtcmzazb(-1847870176) <> 0
        Me.cIdValorClas.Width = gyhfhztis.akbhrjovg(778010881)
        '
        'cSelecion
        '
        Me.cSelecion.AutoSizeMode = CType(kngnayqka.icaolijmn(1345040643), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.cSelecion.HeaderText = "Selec."
        Me.cSelecion.MinimumWidth = vzctcqygi.fbswqwork(-1024661587)
        Me.cSelecion.Name = "cSelecion"
        Me.cSelecion.Resizable = CType(meryshpus.qtgevcvhy(-1968411748), System.Windows.Forms.DataGridViewTriState)
        Me.cSelecion.SortMode = CType(ztlgmfqzt.dadjpqgpa(1470719727), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'cValSelec
        '
        Me.cValSelec.HeaderText = "Select"
        Me.cValSelec.MinimumWidth = myugogojf.cjsbwnqxs(160376484)
        Me.cValSelec.Name = "cValSelec"
        Me.cValSelec.Visible = dmqjuzmzl.fcgpgfnpb(-400113135) <> 0
        Me.cValSelec.Width = idpfxozoa.teazfctbz(2077937687)
        '
        'rdbClasif6
        '
        Me.rdbClasif6.Location = New System.Drawing.Point(uuwxrmrjp.xduvcsgqn(-1015850445), hndugjphd.qtecqtrso(13660395))
        Me.rdbClasif6.Name = "rdbClasif6"
        Me.rdbClasif6.Size = New System.Drawing.Size(zdvtejamj.aswkjhhaf(1992140932), ytbxanikz.jjcwbejoz(1722611072))
        Me.rdbClasif6.TabIndex = whzzjuxqg.lwqakojyc(-218803876)
        Me.rdbClasif6.TabStop = dmqjuzmzl.fcgpgfnpb(-400113130) <> 0
        Me.rdbClasif6.Text = "Clasificación 6"
        Me.rdbClasif6.UseVisualStyleBackColor = nmsvoutmz.mpcauaset(1225169964) <> 0
        '
        'rdbClasif5
        '
        Me.rdbClasif5.Location = New System.Drawing.Point(zzaljqypb.zoqjpvjea(1750319456), gegohrhmu.tqzpdwrxj(658301909))
        Me.rdbClasif5.Name = "rdbClasif5"
        Me.rdbClasif5.Size = New System.Drawing.Size(ttzgdebbm.pmerwxdqx(-176427953), dmqjuzmzl.fcgpgfnpb(-400113114))
        Me.rdbClasif5.TabIndex = lbjcdxwky.iojbmeisp(-1359512716)
        Me.rdbClasif5.TabStop = unkpijqta.azncfocmn(-2118915584) <> 0
        Me.rdbClasif5.Text = "Clasificación 5"
        Me.rdbClasif5.UseVisualStyleBackColor = fjcgwoszf.fhuxbfaga(1870152362) <> 0
        '
        'rdbClasif4
        '
        Me.rdbClasif4.Location = New System.Drawing.Point(uuwxrmrjp.xduvcsgqn(-1015850445), rykqojrez.hpftnsmwm(259892358))
        Me.rdbClasif4.Name = "rdbClasif4"
        Me.rdbClasif4.Size = New System.Drawing.Size(elaecckcb.mkheyhxby(1041980314), hkyczvsil.oszobgsjq(-663923362))
        Me.rdbClasif4.TabIndex = rytkzkahk.kzbkicogf(1200557366)
        Me.rdbClasif4.TabStop = iagzqmkzi.inkcqwfpq(-121535599) <> 0
        Me.rdbClasif4.Text = "Clasificación 4"
        Me.rdbClasif4.UseVisualStyleBackColor = whzzjuxqg.lwqakojyc(-218803894) <> 0
        '
        'rdbClasif3
        '
        Me.rdbClasif3.Location = New System.Drawing.Point(zdvtejamj.aswkjhhaf(1992141286), zooulscnu.oxlrripkr(1436243015))
        Me.rdbClasif3.Name = "rdbClasif3"
        Me.rdbClasif3.Size = New System.Drawing.Size(vsabessao.pinbhzjnx(-662823930), zdvtejamj.aswkjhhaf(1992141306))
        Me.rdbClasif3.TabIndex = ybjyfsxvj.soirotqrw(-760658322)
        Me.rdbClasif3.TabStop = cgtelwjhp.ztopjsrwa(1654687005) <> 0
        '
        'rdbClasif2
        '
        Me.rdbClasif2.Location = New System.Drawing.Point(zdvtejamj.aswkjhhaf(-389491556), fdyzikats.vadcbgeup(370167608))
        Me.rdbClasif2.Name = "rdbClasif2"
        Me.rdbClasif2.Size = New System.Drawing.Size(uintvcwin.redjdztlo(-230468130), mgpbjmkqz.sbcmgpbyn(-861433942))
        Me.rdbClasif2.TabIndex = vzctcqygi.fbswqwork(-1852814357)
        Me.rdbClasif2.TabStop = ojdzsvdcz.aysxhdxrt(-829372273) <> 0
        Me.rdbClasif2.Text = "Clasificación 2"
        Me.rdbClasif2.UseVisualStyleBackColor = hehpvyadq.tdtsddlfc(1580911458) <> 0
        '
        'rdbClasif1
        '
        Me.rdbClasif1.Location = New System.Drawing.Point(uintvcwin.redjdztlo(-230468130), ojdzsvdcz.aysxhdxrt(-829372275))
        Me.rdbClasif1.Name = "rdbClasif1"
        Me.rdbClasif1.Size = New System.Drawing.Size(yrmbrncfn.wnacxlqrd(-240949709), qnzyfoqnu.nscvgtyst(-1937934490))
        Me.rdbClasif1.TabIndex = hgfnvtlmu.znmfqyfyd(1180944065)
        Me.rdbClasif1.TabStop = pminguudz.gckpmwovb(-1023541838) <> 0
        Me.rdbClasif1.Text = "Clasificación 1"
        Me.rdbClasif1.UseVisualStyleBackColor = hehpvyadq.tdtsddlfc(1580911458) <> 0
        '
        'Panel51
        '
        Me.Panel51.Anchor = CType(zzaljqypb.zoqjpvjea(-756263495), System.Windows.Forms.AnchorStyles)
        Me.Panel51.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel51.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel51.BackgroundImageLayout = CType(qrbkhswxc.nnvkfffoj(1915309735), System.Windows.Forms.ImageLayout)
        Me.Panel51.Controls.Add(Me.Label72)
        Me.Panel51.Controls.Add(Me.Picture25)
        Me.Panel51.Location = New System.Drawing.Point(ttzgdebbm.pmerwxdqx(-750628566), iupgjntqt.jefbrghqi(-747793949))
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(xeyntlekc.xidvhabkp(1717329664), pxwutykyn.nqxfypvdc(858686076))
        Me.Panel51.TabIndex = yrmbrncfn.wnacxlqrd(-240949710)
        '
        'Label72
        '
        Me.Label72.AutoSize = kmfnqqauy.edkuklpgq(-925152749) <> 0
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(zrdelbchs.xemmqopiq(-1574313336), System.Drawing.FontStyle), CType(cyztmlkwi.rhjtxcryb(-174955209), System.Drawing.GraphicsUnit), CType(urvetehk.isxtbeqhl(501649836), Byte))
        Me.Label72.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label72.Location = New System.Drawing.Point(aijtxtbxh.ggrulbyao(-1719195389), hndugjphd.qtecqtrso(779551279))
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(rgevveyxo.nnodjwwnm(1307618348), gegohrhmu.tqzpdwrxj(-1218179891))
        Me.Label72.TabIndex = iazawbref.rmfciayff(1448760380)
        Me.Label72.Text = "Cierre de Costo"
        '
        'Picture25
        '
        Me.Picture25.BackColor = System.Drawing.Color.Transparent
        Me.Picture25.Image = My.Resources.Resources.ExpanderDown
        Me.Picture25.ImeMode = CType(yrmbrncfn.wnacxlqrd(-240949714), System.Windows.Forms.ImeMode)
        Me.Picture25.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-65205652), whzzjuxqg.lwqakojyc(-1003538820))
        Me.Picture25.Name = "Picture25"
        Me.Picture25.Size = New System.Drawing.Size(snrktospe.hfrhdpcnj(-672518902), gyhfhztis.akbhrjovg(778014385))
        Me.Picture25.SizeMode = CType(kyvptfofd.tufzcbkyg(-65205652), System.Windows.Forms.PictureBoxSizeMode)
        Me.Picture25.TabIndex = rgbzdlglu.wqeawviae(2279718854)
        Me.Picture25.TabStop = dubiwluin.ptufntlqk(-1663401366) <> 0
        '
        'chkCierreCosto
        '
        Me.chkCierreCosto.AutoSize = shbqzqosw.ftfwgcxdk(-1902470422) <> 0
        Me.chkCierreCosto.CheckAlign = CType(ishhkkcaz.lhltnukbr(-1009566721), System.Drawing.ContentAlignment)
        Me.chkCierreCosto.Location = New System.Drawing.Point(xdgeowhfl.jkaqnveft(-1259711551), dubiwluin.ptufntlqk(-1663401345))
        Me.chkCierreCosto.Name = "chkCierreCosto"
        Me.chkCierreCosto.Size = New System.Drawing.Size(fjcgwoszf.fhuxbfaga(366486003), zdvtejamj.aswkjhhaf(-389489677))
        Me.chkCierreCosto.TabIndex = gyhfhztis.akbhrjovg(778014388)
        Me.chkCierreCosto.Text = "Activar cierre de costos automatizado"
        Me.chkCierreCosto.TextAlign = CType(rgevveyxo.nnodjwwnm(1307618380), System.Drawing.ContentAlignment)
        Me.chkCierreCosto.UseVisualStyleBackColor = shbqzqosw.ftfwgcxdk(-1902470422) <> 0
        '
        'Panel34
        '
        Me.Panel34.Anchor = CType(fkcuyphid.iqrplkqgt(-1248420024), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel34.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel34.BackgroundImageLayout = CType(aijtxtbxh.ggrulbyao(1343079789), System.Windows.Forms.ImageLayout)
        Me.Panel34.Controls.Add(Me.Label37)
        Me.Panel34.Controls.Add(Me.ptbOpc5)
        Me.Panel34.Location = New System.Drawing.Point(wzzyrgmmz.evoggrnms(1323621551), fdyzikats.vadcbgeup(370167578))
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(zrnuubnfo.hruzatmcl(646669955), meryshpus.qtgevcvhy(-2078799095))
        Me.Panel34.TabIndex = hehpvyadq.tdtsddlfc(1580911457)
        '
        'Label37
        '
        Me.Label37.AutoSize = zzaljqypb.zoqjpvjea(-756263497) <> 0
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(aijtxtbxh.ggrulbyao(1343079759), System.Drawing.FontStyle), CType(iazawbref.rmfciayff(1448760395), System.Drawing.GraphicsUnit), CType(kwdepctcq.buqiowzgc(687081554), Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(xeyntlekc.xidvhabkp(1717329687), wzzyrgmmz.evoggrnms(1072700357))
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(trogghziu.vivbivcuf(-945166027), yrmbrncfn.wnacxlqrd(-727493205))
        Me.Label37.TabIndex = gyhfhztis.akbhrjovg(778014440)
        Me.Label37.Text = "Cálculo del costo por clasificación"
        '
        'ptbOpc5
        '
        Me.ptbOpc5.BackColor = System.Drawing.Color.Transparent
        Me.ptbOpc5.Image = My.Resources.Resources.ExpanderDown
        Me.ptbOpc5.ImeMode = CType(mgpbjmkqz.sbcmgpbyn(-861432066), System.Windows.Forms.ImeMode)
        Me.ptbOpc5.Location = New System.Drawing.Point(qqmdtofun.vvtcmzazb(-1059610592), vsabessao.pinbhzjnx(-662822639))
        Me.ptbOpc5.Name = "ptbOpc5"
        Me.ptbOpc5.Size = New System.Drawing.Size(zooulscnu.oxlrripkr(-1027174423), enyrqfxnx.wtdszdmay(35803637))
        Me.ptbOpc5.SizeMode = CType(htxtbqrpb.xomkorlwh(-1720414441), System.Windows.Forms.PictureBoxSizeMode)
        Me.ptbOpc5.TabIndex = lkuufbgcw.rkqvqqfqq(-255303769)
        Me.ptbOpc5.TabStop = elaecckcb.mkheyhxby(-996724381) <> 0
        '
        'FrmGen08
        '
        Me.ClientSize = New System.Drawing.Size(rykqojrez.hpftnsmwm(-548112882), vymebawbs.tfeshxlni(678679370))
        Me.ControlBox = rmwmzeytt.kbmvfdysg(1550493557) <> 0
        Me.MaximizeBox = eiucgrdqk.bsdepmzwn(1712668634) <> 0
        Me.MinimizeBox = dubiwluin.ptufntlqk(-1663401366) <> 0
        Me.Name = "FrmGen08"
        Me.Text = "Productos"

    End Sub

End Class
