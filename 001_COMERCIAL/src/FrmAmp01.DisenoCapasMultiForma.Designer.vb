Partial Class FrmAmp01
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAmp01))
        Dim DataGridViewCellStyle142 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle143 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle144 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle145 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle146 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle147 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle148 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTotal.Location = New System.Drawing.Point(qkwryqitl.qfczaleax(-774706301), myugogojf.cjsbwnqxs(160376434))
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(yptghjfhg.cayauceqa(-925947226), qqmdtofun.vvtcmzazb(-1847870163))
        Me.lblTotal.TabIndex = whzzjuxqg.lwqakojyc(-218803948)
        Me.lblTotal.Text = "Cantidad"
        Me.txtCantMulti.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCantMulti.CharacterCasing = CType(rgbzdlglu.wqeawviae(1008511721), System.Windows.Forms.CharacterCasing)
        Me.txtCantMulti.Enabled = If((ojdzsvdcz.aysxhdxrt(-364870843) <> 0), True, False)
        Me.txtCantMulti.Location = New System.Drawing.Point(xdgeowhfl.jkaqnveft(-1705517252), xeyntlekc.xidvhabkp(300797674))
        Me.txtCantMulti.Name = "txtCantMulti"
        Me.txtCantMulti.Size = New System.Drawing.Size(vymebawbs.tfeshxlni(677337053), fkcuyphid.iqrplkqgt(-1887091246))
        Me.txtCantMulti.TabIndex = ztlgmfqzt.dadjpqgpa(1470719672)
        Me.txtCantMulti.TextAlign = CType(pminguudz.gckpmwovb(1967761746), System.Windows.Forms.HorizontalAlignment)
        Me.Label22.AutoSize = If((qqmdtofun.vvtcmzazb(-1847870175) <> 0), True, False)
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(vymebawbs.tfeshxlni(677336987), System.Drawing.FontStyle), CType(gwppfjxyr.bnuzfsvbs(378191691), System.Drawing.GraphicsUnit), CType(yqsjjmwcj.jgahqudth(1768944480), Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(ishhkkcaz.lhltnukbr(1728244671), rykqojrez.hpftnsmwm(259892316))
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(fjcgwoszf.fhuxbfaga(1870152376), ttzgdebbm.pmerwxdqx(-176427739))
        Me.Label22.TabIndex = lofnaqyri.wzbkwtuov(-1770519013)
        Me.Label22.Text = ">>"
        Me.Panel11.AutoSize = If((hkyczvsil.oszobgsjq(-663923378) <> 0), True, False)
        Me.Panel11.BackgroundImage = Global.COMERCIAL.My.Resources.Resources.degradado2
        Me.Panel11.BackgroundImageLayout = CType(qkwryqitl.qfczaleax(-774704020), System.Windows.Forms.ImageLayout)
        Me.Panel11.Controls.Add(Me.lblTitCapa)
        Me.Panel11.Controls.Add(Me.ToolStrip4)
        Me.Panel11.Location = New System.Drawing.Point(agkdwgdrj.bbllbjhff(536728314), uuwxrmrjp.xduvcsgqn(-1015850297))
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(aqvmbadwl.ulihbavez(-424347312), ttzgdebbm.pmerwxdqx(-176427826))
        Me.Panel11.TabIndex = whzzjuxqg.lwqakojyc(-218803886)
        Me.lblTitCapa.BackColor = System.Drawing.Color.Transparent
        Me.lblTitCapa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(nmsvoutmz.mpcauaset(1225169964), System.Drawing.FontStyle), CType(eiucgrdqk.bsdepmzwn(-2137020077), System.Drawing.GraphicsUnit), CType(zrdelbchs.xemmqopiq(765856675), Byte))
        Me.lblTitCapa.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTitCapa.Location = New System.Drawing.Point(ygtlissva.coetgspau(1334230787), iazawbref.rmfciayff(912553182))
        Me.lblTitCapa.Name = "lblTitCapa"
        Me.lblTitCapa.Size = New System.Drawing.Size(pytdnaxrh.bstagbpio(-415997889), nmfwefmoy.jcuryqrdg(1869483393))
        Me.lblTitCapa.TabIndex = aijtxtbxh.ggrulbyao(655310413)
        Me.lblTitCapa.Text = "Asignación de Lotes DEV"
        Me.lblTitCapa.TextAlign = CType(wzzyrgmmz.evoggrnms(961732652), System.Drawing.ContentAlignment)
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(yqsjjmwcj.jgahqudth(1768944524), jxsdbyehp.ogsokovqt(-1011542921))
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton6, Me.ToolStripButton7})
        Me.ToolStrip4.Location = New System.Drawing.Point(rytkzkahk.kzbkicogf(1200557369), elaecckcb.mkheyhxby(1041980275))
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = CType(twphkqrjj.ufsijbety(-1842954716), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip4.Size = New System.Drawing.Size(zjnvdvwuc.vmvadbgzz(-1627185451), iazawbref.rmfciayff(912553156))
        Me.ToolStrip4.TabIndex = hkyczvsil.oszobgsjq(-663923391)
        Me.ToolStrip4.Text = "ToolStrip4"
        Me.ToolStripButton3.Image = Global.COMERCIAL.My.Resources.Resources.si
        Me.ToolStripButton3.ImageAlign = CType(cyztmlkwi.rhjtxcryb(-467027497), System.Drawing.ContentAlignment)
        Me.ToolStripButton3.ImageScaling = CType(qkwryqitl.qfczaleax(-774704023), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885195464), eiucgrdqk.bsdepmzwn(-2137020237))
        Me.ToolStripButton3.Text = "Aceptar"
        Me.ToolStripButton3.TextImageRelation = CType(dmqjuzmzl.fcgpgfnpb(-400113130), System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton6.Image = Global.COMERCIAL.My.Resources.Resources.cross
        Me.ToolStripButton6.ImageAlign = CType(ytsgujnjf.iwhuxvmyb(2139484862), System.Drawing.ContentAlignment)
        Me.ToolStripButton6.ImageScaling = CType(nmfwefmoy.jcuryqrdg(1869483415), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(npzudocoz.xugfvkhlc(-193033022), qkwryqitl.qfczaleax(-774704052))
        Me.ToolStripButton6.Text = "Cancelar"
        Me.ToolStripButton6.TextAlign = CType(xdgeowhfl.jkaqnveft(-1705518692), System.Drawing.ContentAlignment)
        Me.ToolStripButton6.TextImageRelation = CType(ishhkkcaz.lhltnukbr(1728244656), System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton7.Image = Global.COMERCIAL.My.Resources.Resources.cards_stack
        Me.ToolStripButton7.ImageAlign = CType(usyfqvtun.hjcfynouq(1615621637), System.Drawing.ContentAlignment)
        Me.ToolStripButton7.ImageScaling = CType(zzaljqypb.zoqjpvjea(1750319266), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(kwdepctcq.buqiowzgc(-890897478), nmfwefmoy.jcuryqrdg(1869483504))
        Me.ToolStripButton7.Text = "Agregar"
        Me.ToolStripButton7.TextAlign = CType(rgevveyxo.nnodjwwnm(971219078), System.Drawing.ContentAlignment)
        Me.ToolStripButton7.TextImageRelation = CType(shbqzqosw.ftfwgcxdk(1980270556), System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton7.Visible = If((xeyntlekc.xidvhabkp(300797472) <> 0), True, False)
        Me.GroupBox5.Controls.Add(Me.btnMulti)
        Me.GroupBox5.Controls.Add(Me.dgvCapaMulti)
        Me.GroupBox5.Location = New System.Drawing.Point(hndugjphd.qtecqtrso(13660319), kwdepctcq.buqiowzgc(-890897482))
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(vpnvhxyjy.xgigdsezk(989560064), qrbkhswxc.nnvkfffoj(981906544))
        Me.GroupBox5.TabIndex = ykcndzuzj.kudzhoibe(1379054353)
        Me.GroupBox5.TabStop = If((snrktospe.hfrhdpcnj(688729016) <> 0), True, False)
        Me.btnMulti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, CType(zncolakzc.uyxyshhda(-2086212475), System.Drawing.FontStyle), CType(chcismzbv.cvghyngyd(-165766706), System.Drawing.GraphicsUnit), CType(gwcxaoohe.uspwrozcm(-1767657658), Byte))
        Me.btnMulti.Image = CType(resources.GetObject("btnMulti.Image"), System.Drawing.Image)
        Me.btnMulti.ImageAlign = CType(pminguudz.gckpmwovb(1967761747), System.Drawing.ContentAlignment)
        Me.btnMulti.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553251), enyrqfxnx.wtdszdmay(-1530033593))
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(wzzyrgmmz.evoggrnms(961732659), snrktospe.hfrhdpcnj(688728964))
        Me.btnMulti.TabIndex = gegohrhmu.tqzpdwrxj(658301873)
        Me.btnMulti.UseVisualStyleBackColor = If((ytsgujnjf.iwhuxvmyb(2139484863) <> 0), True, False)
        Me.btnMulti.Visible = If((ojdzsvdcz.aysxhdxrt(-364870843) <> 0), True, False)
        Me.dgvCapaMulti.AllowUserToAddRows = If((rytkzkahk.kzbkicogf(1200557369) <> 0), True, False)
        Me.dgvCapaMulti.AllowUserToDeleteRows = If((qrbkhswxc.nnvkfffoj(981906626) <> 0), True, False)
        Me.dgvCapaMulti.AllowUserToResizeColumns = If((cgtelwjhp.ztopjsrwa(1654687004) <> 0), True, False)
        Me.dgvCapaMulti.AllowUserToResizeRows = If((ygtlissva.coetgspau(1334230625) <> 0), True, False)
        Me.dgvCapaMulti.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvCapaMulti.BorderStyle = CType(mgpbjmkqz.sbcmgpbyn(985642713), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle142.Alignment = CType(yqsjjmwcj.jgahqudth(1768944496), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle142.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kngnayqka.icaolijmn(1345040755), System.Drawing.FontStyle), CType(cgtelwjhp.ztopjsrwa(1654686995), System.Drawing.GraphicsUnit), CType(npzudocoz.xugfvkhlc(-193033077), Byte))
        DataGridViewCellStyle142.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle142.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle142.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle142.WrapMode = CType(kmfnqqauy.edkuklpgq(-1412999708), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCapaMulti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle142
        Me.dgvCapaMulti.ColumnHeadersHeight = jxsdbyehp.ogsokovqt(-1011542914)
        Me.dgvCapaMulti.ColumnHeadersHeightSizeMode = CType(vwegasvoz.mtpjuzpck(562154404), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvCapaMulti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSerieM, Me.cPedimentoM, Me.cFechaM, Me.cLoteM, Me.cFabricacionM, Me.cCaducidadM, Me.cDisponibleM, Me.cCantidadM, Me.cIdCapaM, Me.cFolioM, Me.CSeleccion})
        DataGridViewCellStyle143.Alignment = CType(rgevveyxo.nnodjwwnm(971234966), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle143.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(aijtxtbxh.ggrulbyao(655310412), System.Drawing.FontStyle), CType(myugogojf.cjsbwnqxs(160376495), System.Drawing.GraphicsUnit), CType(wzzyrgmmz.evoggrnms(961733068), Byte))
        DataGridViewCellStyle143.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle143.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle143.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle143.WrapMode = CType(trogghziu.vivbivcuf(881754049), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCapaMulti.DefaultCellStyle = DataGridViewCellStyle143
        Me.dgvCapaMulti.Location = New System.Drawing.Point(dubiwluin.ptufntlqk(-655807754), iazawbref.rmfciayff(912553183))
        Me.dgvCapaMulti.Name = "dgvCapaMulti"
        Me.dgvCapaMulti.RowHeadersVisible = If((agkdwgdrj.bbllbjhff(536728308) <> 0), True, False)
        Me.dgvCapaMulti.RowHeadersWidth = iupgjntqt.jefbrghqi(-81437810)
        Me.dgvCapaMulti.Size = New System.Drawing.Size(hehpvyadq.tdtsddlfc(-266541524), uuwxrmrjp.xduvcsgqn(-1015850417))
        Me.dgvCapaMulti.TabIndex = xeyntlekc.xidvhabkp(300797550)
        Me.cSerieM.HeaderText = "Serie"
        Me.cSerieM.MinimumWidth = lbjcdxwky.iojbmeisp(-1359512720)
        Me.cSerieM.Name = "cSerieM"
        Me.cSerieM.Resizable = CType(gyhfhztis.akbhrjovg(778014423), System.Windows.Forms.DataGridViewTriState)
        Me.cSerieM.SortMode = CType(jxsdbyehp.ogsokovqt(-1011542909), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cSerieM.Width = xdgeowhfl.jkaqnveft(-1705517190)
        Me.cPedimentoM.HeaderText = "Pedimento"
        Me.cPedimentoM.MinimumWidth = iraoqpexb.qhuvonmxn(-1885195414)
        Me.cPedimentoM.Name = "cPedimentoM"
        Me.cPedimentoM.ReadOnly = If((fdyzikats.vadcbgeup(728661794) <> 0), True, False)
        Me.cPedimentoM.Resizable = CType(yqsjjmwcj.jgahqudth(1768944482), System.Windows.Forms.DataGridViewTriState)
        Me.cPedimentoM.SortMode = CType(kwdepctcq.buqiowzgc(-890897427), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cPedimentoM.Width = laqfajaig.wxeacymuk(-1240636388)
        Me.cFechaM.HeaderText = "Fecha"
        Me.cFechaM.MinimumWidth = wzzyrgmmz.evoggrnms(961733058)
        Me.cFechaM.Name = "cFechaM"
        Me.cFechaM.ReadOnly = If((meryshpus.qtgevcvhy(-1968411748) <> 0), True, False)
        Me.cFechaM.Resizable = CType(lickqikkb.rxjojqfgm(2058735783), System.Windows.Forms.DataGridViewTriState)
        Me.cFechaM.SortMode = CType(lofnaqyri.wzbkwtuov(-1770518836), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cFechaM.Width = zjnvdvwuc.vmvadbgzz(-1627186111)
        DataGridViewCellStyle144.Alignment = CType(laqfajaig.wxeacymuk(-1240635965), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cLoteM.DefaultCellStyle = DataGridViewCellStyle144
        Me.cLoteM.HeaderText = "Lote"
        Me.cLoteM.MinimumWidth = ytsgujnjf.iwhuxvmyb(2139484858)
        Me.cLoteM.Name = "cLoteM"
        Me.cLoteM.ReadOnly = If((lkuufbgcw.rkqvqqfqq(1347181870) <> 0), True, False)
        Me.cLoteM.Resizable = CType(agkdwgdrj.bbllbjhff(536728314), System.Windows.Forms.DataGridViewTriState)
        Me.cLoteM.SortMode = CType(gyhfhztis.akbhrjovg(778014421), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cLoteM.Width = ybjyfsxvj.soirotqrw(-760658384)
        DataGridViewCellStyle145.Alignment = CType(gbyhyfvfp.jqasqtees(775117624), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cFabricacionM.DefaultCellStyle = DataGridViewCellStyle145
        Me.cFabricacionM.HeaderText = "Fabricación"
        Me.cFabricacionM.MinimumWidth = agkdwgdrj.bbllbjhff(536728318)
        Me.cFabricacionM.Name = "cFabricacionM"
        Me.cFabricacionM.ReadOnly = If((fdyzikats.vadcbgeup(728661794) <> 0), True, False)
        Me.cFabricacionM.Resizable = CType(htxtbqrpb.xomkorlwh(-727166061), System.Windows.Forms.DataGridViewTriState)
        Me.cFabricacionM.SortMode = CType(wsetlokwc.ycevuwuzx(-1408418037), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cFabricacionM.Width = lofnaqyri.wzbkwtuov(-1770519012)
        Me.cCaducidadM.HeaderText = "Caducidad"
        Me.cCaducidadM.MinimumWidth = gegohrhmu.tqzpdwrxj(658301731)
        Me.cCaducidadM.Name = "cCaducidadM"
        Me.cCaducidadM.ReadOnly = If((aqvmbadwl.ulihbavez(-424346101) <> 0), True, False)
        Me.cCaducidadM.Resizable = CType(pminguudz.gckpmwovb(1967761747), System.Windows.Forms.DataGridViewTriState)
        Me.cCaducidadM.SortMode = CType(npzudocoz.xugfvkhlc(-193033077), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cCaducidadM.Width = jxsdbyehp.ogsokovqt(-1011542989)
        DataGridViewCellStyle146.Alignment = CType(myugogojf.cjsbwnqxs(160376556), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cDisponibleM.DefaultCellStyle = DataGridViewCellStyle146
        Me.cDisponibleM.HeaderText = "Disponible"
        Me.cDisponibleM.MinimumWidth = aqvmbadwl.ulihbavez(-424346098)
        Me.cDisponibleM.Name = "cDisponibleM"
        Me.cDisponibleM.ReadOnly = If((myugogojf.cjsbwnqxs(160376493) <> 0), True, False)
        Me.cDisponibleM.Resizable = CType(gegohrhmu.tqzpdwrxj(658301759), System.Windows.Forms.DataGridViewTriState)
        Me.cDisponibleM.SortMode = CType(zrnuubnfo.hruzatmcl(-1650827509), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cDisponibleM.Width = mgpbjmkqz.sbcmgpbyn(985642625)
        Me.cCantidadM.AutoSizeMode = CType(vymebawbs.tfeshxlni(677336971), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        DataGridViewCellStyle147.Alignment = CType(jxsdbyehp.ogsokovqt(-1011542973), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cCantidadM.DefaultCellStyle = DataGridViewCellStyle147
        Me.cCantidadM.HeaderText = "Cantidad"
        Me.cCantidadM.MinimumWidth = npzudocoz.xugfvkhlc(-193033075)
        Me.cCantidadM.Name = "cCantidadM"
        Me.cIdCapaM.HeaderText = "idCapa"
        Me.cIdCapaM.MinimumWidth = meryshpus.qtgevcvhy(-1968411753)
        Me.cIdCapaM.Name = "cIdCapaM"
        Me.cIdCapaM.Visible = If((eiucgrdqk.bsdepmzwn(-2137020074) <> 0), True, False)
        Me.cIdCapaM.Width = usyfqvtun.hjcfynouq(1615621633)
        Me.cFolioM.HeaderText = "folioDoc"
        Me.cFolioM.MinimumWidth = hndugjphd.qtecqtrso(13660304)
        Me.cFolioM.Name = "cFolioM"
        Me.cFolioM.Visible = If((ygtlissva.coetgspau(1334230625) <> 0), True, False)
        Me.cFolioM.Width = uigeejoyx.kcujcruas(1693078493)
        Me.CSeleccion.HeaderText = "Selec."
        Me.CSeleccion.Name = "CSeleccion"
        Me.CSeleccion.Resizable = CType(mgpbjmkqz.sbcmgpbyn(985642726), System.Windows.Forms.DataGridViewTriState)
        Me.CSeleccion.SortMode = CType(ytbxanikz.jjcwbejoz(1722610800), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.CSeleccion.Width = nmfwefmoy.jcuryqrdg(1869483503)
        Me.codigo.HeaderText = "Código"
        Me.codigo.MinimumWidth = ztlgmfqzt.dadjpqgpa(1470719732)
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = If((ishhkkcaz.lhltnukbr(1728244656) <> 0), True, False)
        Me.codigo.Width = ishhkkcaz.lhltnukbr(1728244505)
        Me.descrip.FillWeight = 210.0!
        Me.descrip.HeaderText = "Producto"
        Me.descrip.MinimumWidth = ztlgmfqzt.dadjpqgpa(1470719732)
        Me.descrip.Name = "descrip"
        Me.descrip.ReadOnly = If((lbjcdxwky.iojbmeisp(-1359512725) <> 0), True, False)
        Me.descrip.Width = aijtxtbxh.ggrulbyao(655309991)
        DataGridViewCellStyle148.Alignment = CType(tqgeethxt.qmoqubggu(-773507949), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle148.Format = "N3"
        DataGridViewCellStyle148.NullValue = Nothing
        Me.cant.DefaultCellStyle = DataGridViewCellStyle148
        Me.cant.HeaderText = "Cantidad"
        Me.cant.MinimumWidth = gegohrhmu.tqzpdwrxj(658301731)
        Me.cant.Name = "cant"
        Me.cant.ReadOnly = If((cgtelwjhp.ztopjsrwa(1654687005) <> 0), True, False)
        Me.cant.Width = lbjcdxwky.iojbmeisp(-1359512862)
        Me.Column4.HeaderText = "Id Externo"
        Me.Column4.MinimumWidth = myugogojf.cjsbwnqxs(160376490)
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = If((ytsgujnjf.iwhuxvmyb(2139484863) <> 0), True, False)
        Me.Column4.Visible = If((usyfqvtun.hjcfynouq(1615621639) <> 0), True, False)
        Me.Column4.Width = rmwmzeytt.kbmvfdysg(-508456564)
        Me.Column5.HeaderText = "Ord. Prod."
        Me.Column5.MinimumWidth = rykqojrez.hpftnsmwm(259892292)
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = If((qqmdtofun.vvtcmzazb(-1847870175) <> 0), True, False)
        Me.Column5.Visible = If((gwcxaoohe.uspwrozcm(-1767657658) <> 0), True, False)
        Me.Column5.Width = kyvptfofd.tufzcbkyg(-615356945)
        Me.Column6.HeaderText = "IdProd"
        Me.Column6.MinimumWidth = yqsjjmwcj.jgahqudth(1768944510)
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = If((wsetlokwc.ycevuwuzx(-1408418038) <> 0), True, False)
        Me.Column6.Visible = If((xdgeowhfl.jkaqnveft(-1705517156) <> 0), True, False)
        Me.Column6.Width = aqvmbadwl.ulihbavez(-424345614)
        Me.Column18.HeaderText = "idUnidad"
        Me.Column18.MinimumWidth = hndugjphd.qtecqtrso(13660304)
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = If((ykcndzuzj.kudzhoibe(1379054385) <> 0), True, False)
        Me.Column18.Visible = If((vsabessao.pinbhzjnx(-662823091) <> 0), True, False)
        Me.Column18.Width = pminguudz.gckpmwovb(1967761886)
        Me.almacen.HeaderText = "idAlm"
        Me.almacen.MinimumWidth = gbyhyfvfp.jqasqtees(775117603)
        Me.almacen.Name = "almacen"
        Me.almacen.ReadOnly = If((vpnvhxyjy.xgigdsezk(989559384) <> 0), True, False)
        Me.almacen.Visible = If((vpnvhxyjy.xgigdsezk(989559385) <> 0), True, False)
        Me.almacen.Width = kngnayqka.icaolijmn(1345040880)
        Me.Column23.HeaderText = "Ord. Prod."
        Me.Column23.MinimumWidth = ybjyfsxvj.soirotqrw(-760658324)
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = If((iazawbref.rmfciayff(912553193) <> 0), True, False)
        Me.Column23.Visible = If((hkyczvsil.oszobgsjq(-663923379) <> 0), True, False)
        Me.Column23.Width = kyvptfofd.tufzcbkyg(-615356945)
        Me.ctipo.HeaderText = "Tipo"
        Me.ctipo.MinimumWidth = uigeejoyx.kcujcruas(1693078340)
        Me.ctipo.Name = "ctipo"
        Me.ctipo.ReadOnly = If((rytkzkahk.kzbkicogf(1200557374) <> 0), True, False)
        Me.ctipo.Visible = If((fkcuyphid.iqrplkqgt(-1887091258) <> 0), True, False)
        Me.ctipo.Width = lbjcdxwky.iojbmeisp(-1359512857)
        Me.cseries.HeaderText = "Series"
        Me.cseries.MinimumWidth = enyrqfxnx.wtdszdmay(-1530033565)
        Me.cseries.Name = "cseries"
        Me.cseries.ReadOnly = If((nmsvoutmz.mpcauaset(1225169964) <> 0), True, False)
        Me.cseries.Visible = If((rgevveyxo.nnodjwwnm(971234950) <> 0), True, False)
        Me.cseries.Width = iraoqpexb.qhuvonmxn(-1885195444)
        Me.cReserv2.HeaderText = "Reservado"
        Me.cReserv2.MinimumWidth = gegohrhmu.tqzpdwrxj(658301731)
        Me.cReserv2.Name = "cReserv2"
        Me.cReserv2.ReadOnly = If((lofnaqyri.wzbkwtuov(-1770518837) <> 0), True, False)
        Me.cReserv2.Visible = If((agkdwgdrj.bbllbjhff(536728308) <> 0), True, False)
        Me.cReserv2.Width = trogghziu.vivbivcuf(881752156)
        Me.cObserv1.AutoSizeMode = CType(zjnvdvwuc.vmvadbgzz(-1627185791), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.cObserv1.HeaderText = "Observaciones"
        Me.cObserv1.MinimumWidth = ygtlissva.coetgspau(1334230639)
        Me.cObserv1.Name = "cObserv1"
        Me.cObserv1.ReadOnly = If((lbjcdxwky.iojbmeisp(-1359512725) <> 0), True, False)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = CType(htxtbqrpb.xomkorlwh(-727166062), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(ztlgmfqzt.dadjpqgpa(1470719457), jxsdbyehp.ogsokovqt(-1011542437))
        Me.Controls.Add(Me.pnlCapasMulti)
        Me.Controls.Add(Me.pnlSeries)
        Me.Controls.Add(Me.PnlAgregaMp)
        Me.Controls.Add(Me.pnlMovCapas)
        Me.Controls.Add(Me.pnlSeguimiento)
        Me.Controls.Add(Me.pnlDevLotes)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grbMovMp)
        Me.Controls.Add(Me.grbDetalle)
        Me.MaximizeBox = If((hehpvyadq.tdtsddlfc(-266542220) <> 0), True, False)
        Me.MinimizeBox = If((fkcuyphid.iqrplkqgt(-1887091258) <> 0), True, False)
        Me.Name = "FrmAmp01"
        Me.Text = "Registro de Entradas de Materias Primas"
        Me.Panel1.ResumeLayout(If((kwdepctcq.buqiowzgc(-890897427) <> 0), True, False))
        Me.Panel1.PerformLayout()
        Me.tstMenu.ResumeLayout(If((mgpbjmkqz.sbcmgpbyn(985642727) <> 0), True, False))
        Me.tstMenu.PerformLayout()
        Me.grbMovMp.ResumeLayout(If((pytdnaxrh.bstagbpio(-415996009) <> 0), True, False))
        Me.grbMovMp.PerformLayout()
        CType(Me.DgvComponente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDetalle.ResumeLayout(If((myugogojf.cjsbwnqxs(160376492) <> 0), True, False))
        Me.grbDetalle.PerformLayout()
        CType(Me.dgvCopia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(If((ttzgdebbm.pmerwxdqx(-176427754) <> 0), True, False))
        Me.Panel4.PerformLayout()
        CType(Me.DgvEntradas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(If((laqfajaig.wxeacymuk(-1240635966) <> 0), True, False))
        Me.pnlMsg.PerformLayout()
        CType(Me.picMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlAgregaMp.ResumeLayout(If((hkyczvsil.oszobgsjq(-663923379) <> 0), True, False))
        Me.PnlAgregaMp.PerformLayout()
        Me.Panel2.ResumeLayout(If((xdgeowhfl.jkaqnveft(-1705517156) <> 0), True, False))
        Me.Panel2.PerformLayout()
        Me.ToolStrip6.ResumeLayout(If((trogghziu.vivbivcuf(881754051) <> 0), True, False))
        Me.ToolStrip6.PerformLayout()
        Me.GroupBox3.ResumeLayout(If((lbjcdxwky.iojbmeisp(-1359512726) <> 0), True, False))
        Me.GroupBox3.PerformLayout()
        Me.pnlMovCapas.ResumeLayout(If((lkuufbgcw.rkqvqqfqq(1347181869) <> 0), True, False))
        Me.pnlMovCapas.PerformLayout()
        Me.Panel5.ResumeLayout(If((ytbxanikz.jjcwbejoz(1722610807) <> 0), True, False))
        Me.Panel5.PerformLayout()
        Me.ToolStrip2.ResumeLayout(If((zjnvdvwuc.vmvadbgzz(-1627185775) <> 0), True, False))
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(If((rmwmzeytt.kbmvfdysg(-508456451) <> 0), True, False))
        CType(Me.dgvCapas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSeries.ResumeLayout(If((mgpbjmkqz.sbcmgpbyn(985642727) <> 0), True, False))
        Me.pnlSeries.PerformLayout()
        Me.Panel6.ResumeLayout(If((wsetlokwc.ycevuwuzx(-1408418037) <> 0), True, False))
        Me.Panel6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(If((myugogojf.cjsbwnqxs(160376492) <> 0), True, False))
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(If((vzctcqygi.fbswqwork(-1024661595) <> 0), True, False))
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvSeries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDevLotes.ResumeLayout(If((eiucgrdqk.bsdepmzwn(-2137020074) <> 0), True, False))
        Me.pnlDevLotes.PerformLayout()
        Me.Panel9.ResumeLayout(If((zncolakzc.uyxyshhda(-2086212475) <> 0), True, False))
        Me.Panel9.PerformLayout()
        Me.ToolStrip3.ResumeLayout(If((zooulscnu.oxlrripkr(1436242998) <> 0), True, False))
        Me.ToolStrip3.PerformLayout()
        Me.GroupBox4.ResumeLayout(If((gyhfhztis.akbhrjovg(778014421) <> 0), True, False))
        CType(Me.dgvDevCapas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSeguimiento.ResumeLayout(If((bmmibyune.klwsjprpb(-1491481980) <> 0), True, False))
        CType(Me.TreeGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCapasMulti.ResumeLayout(If((vsabessao.pinbhzjnx(-662823091) <> 0), True, False))
        Me.pnlCapasMulti.PerformLayout()
        Me.Panel11.ResumeLayout(If((iazawbref.rmfciayff(912553194) <> 0), True, False))
        Me.Panel11.PerformLayout()
        Me.ToolStrip4.ResumeLayout(If((wzzyrgmmz.evoggrnms(961733068) <> 0), True, False))
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox5.ResumeLayout(If((gwcxaoohe.uspwrozcm(-1767657658) <> 0), True, False))
        CType(Me.dgvCapaMulti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(If((pytdnaxrh.bstagbpio(-415996009) <> 0), True, False))
        Me.PerformLayout()
    End Sub

End Class
