Partial Class FrmApt01
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmApt01))
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle131 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle132 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle133 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle134 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle135 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle136 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle137 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle138 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvMovExtra.BorderStyle = CType(tqgeethxt.qmoqubggu(-773507875), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle129.Alignment = CType(pytdnaxrh.bstagbpio(-415996025), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle129.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle129.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(uuwxrmrjp.xduvcsgqn(-1015850291), System.Drawing.FontStyle), CType(yptghjfhg.cayauceqa(-925947276), System.Drawing.GraphicsUnit), CType(ytsgujnjf.iwhuxvmyb(2139484860), Byte))
        DataGridViewCellStyle129.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle129.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle129.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle129.WrapMode = CType(fdyzikats.vadcbgeup(728661794), System.Windows.Forms.DataGridViewTriState)
        Me.dgvMovExtra.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle129
        Me.dgvMovExtra.ColumnHeadersHeightSizeMode = CType(mgpbjmkqz.sbcmgpbyn(985642713), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        DataGridViewCellStyle130.Alignment = CType(hndugjphd.qtecqtrso(13660298), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle130.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(elaecckcb.mkheyhxby(1041980275), System.Drawing.FontStyle), CType(vymebawbs.tfeshxlni(677336984), System.Drawing.GraphicsUnit), CType(qnzyfoqnu.nscvgtyst(-864547168), Byte))
        DataGridViewCellStyle130.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle130.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle130.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle130.WrapMode = CType(pytdnaxrh.bstagbpio(-415996015), System.Windows.Forms.DataGridViewTriState)
        Me.dgvMovExtra.DefaultCellStyle = DataGridViewCellStyle130
        Me.dgvMovExtra.Location = New System.Drawing.Point(fdyzikats.vadcbgeup(728661794), zzaljqypb.zoqjpvjea(1750319279))
        Me.dgvMovExtra.Name = "dgvMovExtra"
        DataGridViewCellStyle131.Alignment = CType(vymebawbs.tfeshxlni(677336985), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle131.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(cgtelwjhp.ztopjsrwa(1654687004), System.Drawing.FontStyle), CType(pytdnaxrh.bstagbpio(-415996014), System.Drawing.GraphicsUnit), CType(lkuufbgcw.rkqvqqfqq(1347181869), Byte))
        DataGridViewCellStyle131.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle131.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle131.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle131.WrapMode = CType(imrakrpmo.qvtpewkse(1127107970), System.Windows.Forms.DataGridViewTriState)
        Me.dgvMovExtra.RowHeadersDefaultCellStyle = DataGridViewCellStyle131
        Me.dgvMovExtra.RowHeadersVisible = CBool(ygtlissva.coetgspau(1334230625))
        Me.dgvMovExtra.RowHeadersWidth = CInt(cgtelwjhp.ztopjsrwa(1654686992))
        Me.dgvMovExtra.SelectionMode = CType(xdgeowhfl.jkaqnveft(-1705517149), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvMovExtra.Size = New System.Drawing.Size(CInt(aqvmbadwl.ulihbavez(-424347169)), CInt(aijtxtbxh.ggrulbyao(655310642)))
        Me.dgvMovExtra.TabIndex = CInt(bmmibyune.klwsjprpb(-1491482008))
        '
        'Selec
        '
        Me.Selec.HeaderText = "Selec."
        Me.Selec.MinimumWidth = CInt(ygtlissva.coetgspau(1334230639))
        Me.Selec.Name = "Selec"
        Me.Selec.Visible = CBool(lickqikkb.rxjojqfgm(2058735781))
        Me.Selec.Width = CInt(vymebawbs.tfeshxlni(677337016))
        '
        'dgvExtra
        '
        Me.dgvExtra.AllowUserToAddRows = CBool(eadcctgxl.beseeeywc(709271397))
        Me.dgvExtra.AllowUserToDeleteRows = CBool(kmfnqqauy.edkuklpgq(-1412999705))
        Me.dgvExtra.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvExtra.BorderStyle = CType(vzctcqygi.fbswqwork(-1024661597), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle132.Alignment = CType(imrakrpmo.qvtpewkse(1127108017), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle132.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle132.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(hkyczvsil.oszobgsjq(-663923379), System.Drawing.FontStyle), CType(nmsvoutmz.mpcauaset(1225169970), System.Drawing.GraphicsUnit), CType(htxtbqrpb.xomkorlwh(-727165971), Byte))
        DataGridViewCellStyle132.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle132.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle132.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle132.WrapMode = CType(eiucgrdqk.bsdepmzwn(-2137020075), System.Windows.Forms.DataGridViewTriState)
        Me.dgvExtra.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle132
        Me.dgvExtra.ColumnHeadersHeightSizeMode = CType(chcismzbv.cvghyngyd(-165766671), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        DataGridViewCellStyle133.Alignment = CType(zncolakzc.uyxyshhda(-2086212427), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle133.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle133.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zzaljqypb.zoqjpvjea(1750319266), System.Drawing.FontStyle), CType(zncolakzc.uyxyshhda(-2086212472), System.Drawing.GraphicsUnit), CType(bmmibyune.klwsjprpb(-1491481980), Byte))
        DataGridViewCellStyle133.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle133.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle133.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle133.WrapMode = CType(aqvmbadwl.ulihbavez(-424346102), System.Windows.Forms.DataGridViewTriState)
        Me.dgvExtra.DefaultCellStyle = DataGridViewCellStyle133
        Me.dgvExtra.Location = New System.Drawing.Point(eiucgrdqk.bsdepmzwn(-2137019771), ybjyfsxvj.soirotqrw(-760657936))
        Me.dgvExtra.Name = "dgvExtra"
        Me.dgvExtra.ReadOnly = CBool(gwppfjxyr.bnuzfsvbs(378191689))
        DataGridViewCellStyle134.Alignment = CType(gwppfjxyr.bnuzfsvbs(378191690), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle134.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ypfozjagq.zxqudsvis(-1141490319), System.Drawing.FontStyle), CType(qkwryqitl.qfczaleax(-774704020), System.Drawing.GraphicsUnit), CType(usyfqvtun.hjcfynouq(1615621639), Byte))
        DataGridViewCellStyle134.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle134.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle134.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle134.WrapMode = CType(kngnayqka.icaolijmn(1345040756), System.Windows.Forms.DataGridViewTriState)
        Me.dgvExtra.RowHeadersDefaultCellStyle = DataGridViewCellStyle134
        Me.dgvExtra.RowHeadersVisible = CBool(zooihptfx.jfavazaqv(-1682431639))
        Me.dgvExtra.RowHeadersWidth = zjnvdvwuc.vmvadbgzz(-1627185779)
        Me.dgvExtra.SelectionMode = CType(pminguudz.gckpmwovb(1967761746), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvExtra.Size = New System.Drawing.Size(CInt(qnzyfoqnu.nscvgtyst(-864547716)), CInt(kngnayqka.icaolijmn(1345040692)))
        Me.dgvExtra.TabIndex = CInt(twphkqrjj.ufsijbety(-1842954636))
        Me.dgvExtra.Visible = CBool(qnzyfoqnu.nscvgtyst(-864547168))
        '
        'pnlConcepto
        '
        Me.pnlConcepto.BorderStyle = CType(aijtxtbxh.ggrulbyao(655310413), System.Windows.Forms.BorderStyle)
        Me.pnlConcepto.Controls.Add(Me.cmbConcepSal)
        Me.pnlConcepto.Controls.Add(Me.Panel14)
        Me.pnlConcepto.Location = New System.Drawing.Point(hndugjphd.qtecqtrso(13660266), hkyczvsil.oszobgsjq(-663923057))
        Me.pnlConcepto.Name = "pnlConcepto"
        Me.pnlConcepto.Size = New System.Drawing.Size(CInt(zrdelbchs.xemmqopiq(765855943)), CInt(qqmdtofun.vvtcmzazb(-1847869700)))
        Me.pnlConcepto.TabIndex = CInt(jxsdbyehp.ogsokovqt(-1011542960))
        Me.pnlConcepto.Visible = CBool(shbqzqosw.ftfwgcxdk(1980270559))
        '
        'cmbConcepSal
        '
        Me.cmbConcepSal.BackColor = System.Drawing.SystemColors.Control
        Me.cmbConcepSal.DisplayMember = "cnombrec01"
        Me.cmbConcepSal.DropDownStyle = CType(aqvmbadwl.ulihbavez(-424346102), System.Windows.Forms.ComboBoxStyle)
        Me.cmbConcepSal.FormattingEnabled = CBool(aijtxtbxh.ggrulbyao(655310413))
        Me.cmbConcepSal.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553175), chcismzbv.cvghyngyd(-165766721))
        Me.cmbConcepSal.Name = "cmbConcepSal"
        Me.cmbConcepSal.Size = New System.Drawing.Size(CInt(shbqzqosw.ftfwgcxdk(1980270376)), CInt(myugogojf.cjsbwnqxs(160376473)))
        Me.cmbConcepSal.TabIndex = CInt(lkuufbgcw.rkqvqqfqq(1347181879))
        Me.cmbConcepSal.ValueMember = "Ccodigoc01"
        '
        'Panel14
        '
        Me.Panel14.AutoSize = CBool(pxwutykyn.nqxfypvdc(556215393))
        Me.Panel14.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel14.BackgroundImageLayout = CType(rgbzdlglu.wqeawviae(1008511723), System.Windows.Forms.ImageLayout)
        Me.Panel14.Controls.Add(Me.Label9)
        Me.Panel14.Controls.Add(Me.ToolStrip2)
        Me.Panel14.Location = New System.Drawing.Point(vwegasvoz.mtpjuzpck(562154403), unkpijqta.azncfocmn(-2118915584))
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(CInt(mgpbjmkqz.sbcmgpbyn(985642897)), CInt(kmfnqqauy.edkuklpgq(-1412999718)))
        Me.Panel14.TabIndex = CInt(fjcgwoszf.fhuxbfaga(1870152370))
        '
        'Label9
        '
        Me.Label9.AutoSize = CBool(gwppfjxyr.bnuzfsvbs(378191689))
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(imrakrpmo.qvtpewkse(1127107970), System.Drawing.FontStyle), CType(rykqojrez.hpftnsmwm(259892291), System.Drawing.GraphicsUnit), CType(dmqjuzmzl.fcgpgfnpb(-400113135), Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677337053), chcismzbv.cvghyngyd(-165766712))
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(CInt(enyrqfxnx.wtdszdmay(-1530033355)), CInt(twphkqrjj.ufsijbety(-1842954730)))
        Me.Label9.TabIndex = CInt(lbjcdxwky.iojbmeisp(-1359512725))
        Me.Label9.Text = "Concepto Movimientos salidas"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = CType(zdvtejamj.aswkjhhaf(1992141293), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(CInt(htxtbqrpb.xomkorlwh(-727166079)), CInt(zooihptfx.jfavazaqv(-1682431619)))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3})
        Me.ToolStrip2.Location = New System.Drawing.Point(wzzyrgmmz.evoggrnms(961733068), zdvtejamj.aswkjhhaf(1992141293))
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = CType(snrktospe.hfrhdpcnj(688729019), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip2.Size = New System.Drawing.Size(hndugjphd.qtecqtrso(13661140), qqmdtofun.vvtcmzazb(-1847869754))
        Me.ToolStrip2.TabIndex = CInt(uigeejoyx.kcujcruas(1693078350))
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.si
        Me.ToolStripButton3.ImageAlign = CType(fdyzikats.vadcbgeup(728661793), System.Drawing.ContentAlignment)
        Me.ToolStripButton3.ImageScaling = CType(kyvptfofd.tufzcbkyg(-615357106), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(CInt(zooihptfx.jfavazaqv(-1682431715)), CInt(vymebawbs.tfeshxlni(677337016)))
        Me.ToolStripButton3.Text = "Aceptar"
        Me.ToolStripButton3.TextAlign = CType(xeyntlekc.xidvhabkp(300789792), System.Drawing.ContentAlignment)
        Me.ToolStripButton3.TextImageRelation = CType(iagzqmkzi.inkcqwfpq(-121535599), System.Windows.Forms.TextImageRelation)
        '
        'pnlAutoriza
        '
        Me.pnlAutoriza.BorderStyle = CType(usyfqvtun.hjcfynouq(1615621638), System.Windows.Forms.BorderStyle)
        Me.pnlAutoriza.Controls.Add(Me.txtPassCal)
        Me.pnlAutoriza.Controls.Add(Me.Label11)
        Me.pnlAutoriza.Controls.Add(Me.Panel15)
        Me.pnlAutoriza.Location = New System.Drawing.Point(lbjcdxwky.iojbmeisp(-1359512968), unkpijqta.azncfocmn(-2118915269))
        Me.pnlAutoriza.Name = "pnlAutoriza"
        Me.pnlAutoriza.Size = New System.Drawing.Size(CInt(jxsdbyehp.ogsokovqt(-1011542642)), CInt(rytkzkahk.kzbkicogf(1200557521)))
        Me.pnlAutoriza.TabIndex = CInt(gwcxaoohe.uspwrozcm(-1767657717))
        Me.pnlAutoriza.Visible = CBool(tqgeethxt.qmoqubggu(-773507885))
        '
        'txtPassCal
        '
        Me.txtPassCal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPassCal.Location = New System.Drawing.Point(kngnayqka.icaolijmn(1345040868), tqgeethxt.qmoqubggu(-773507919))
        Me.txtPassCal.Name = "txtPassCal"
        Me.txtPassCal.Size = New System.Drawing.Size(CInt(meryshpus.qtgevcvhy(-1968411900)), CInt(aqvmbadwl.ulihbavez(-424346056)))
        Me.txtPassCal.TabIndex = CInt(rgbzdlglu.wqeawviae(1008511706))
        Me.txtPassCal.UseSystemPasswordChar = CBool(rykqojrez.hpftnsmwm(259892289))
        '
        'Label11
        '
        Me.Label11.AutoSize = CBool(fjcgwoszf.fhuxbfaga(1870152362))
        Me.Label11.Location = New System.Drawing.Point(rytkzkahk.kzbkicogf(1200557338), imrakrpmo.qvtpewkse(1127107906))
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(CInt(lbjcdxwky.iojbmeisp(-1359512793)), CInt(vwegasvoz.mtpjuzpck(562154416)))
        Me.Label11.TabIndex = CInt(gwppfjxyr.bnuzfsvbs(378191749))
        Me.Label11.Text = "Contraseña"
        '
        'Panel15
        '
        Me.Panel15.AutoSize = CBool(ypfozjagq.zxqudsvis(-1141490320))
        Me.Panel15.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel15.BackgroundImageLayout = CType(ishhkkcaz.lhltnukbr(1728244658), System.Windows.Forms.ImageLayout)
        Me.Panel15.Controls.Add(Me.btnCancela)
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Controls.Add(Me.ToolStrip3)
        Me.Panel15.Location = New System.Drawing.Point(aqvmbadwl.ulihbavez(-424346092), dmqjuzmzl.fcgpgfnpb(-400113130))
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(CInt(wzzyrgmmz.evoggrnms(961733420)), CInt(lickqikkb.rxjojqfgm(2058736510)))
        Me.Panel15.TabIndex = CInt(gyhfhztis.akbhrjovg(778014382))
        '
        'btnCancela
        '
        Me.btnCancela.FlatStyle = CType(trogghziu.vivbivcuf(881754048), System.Windows.Forms.FlatStyle)
        Me.btnCancela.Image = My.Resources.Resources.cross
        Me.btnCancela.Location = New System.Drawing.Point(laqfajaig.wxeacymuk(-1240636169), ytbxanikz.jjcwbejoz(1722610807))
        Me.btnCancela.Name = "btnCancela"
        Me.btnCancela.Size = New System.Drawing.Size(CInt(eadcctgxl.beseeeywc(709271326)), CInt(meryshpus.qtgevcvhy(-1968411738)))
        Me.btnCancela.TabIndex = CInt(pytdnaxrh.bstagbpio(-415996028))
        Me.btnCancela.UseVisualStyleBackColor = CBool(dmqjuzmzl.fcgpgfnpb(-400113130))
        '
        'Label10
        '
        Me.Label10.AutoSize = CBool(dubiwluin.ptufntlqk(-655807756))
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(gbyhyfvfp.jqasqtees(775117624), System.Drawing.FontStyle), CType(jxsdbyehp.ogsokovqt(-1011542912), System.Drawing.GraphicsUnit), CType(uuwxrmrjp.xduvcsgqn(-1015850291), Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(rgevveyxo.nnodjwwnm(971235159), fkcuyphid.iqrplkqgt(-1887091240))
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(CInt(usyfqvtun.hjcfynouq(1615622138)), CInt(ypfozjagq.zxqudsvis(-1141490367)))
        Me.Label10.TabIndex = CInt(rgbzdlglu.wqeawviae(1008511721))
        Me.Label10.Text = "Autorización"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.GripStyle = CType(gwppfjxyr.bnuzfsvbs(378191688), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(CInt(zzaljqypb.zoqjpvjea(1750319286)), CInt(lickqikkb.rxjojqfgm(2058735761)))
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarCalidad})
        Me.ToolStrip3.Location = New System.Drawing.Point(eiucgrdqk.bsdepmzwn(-2137020074), rmwmzeytt.kbmvfdysg(-508456451))
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = CType(twphkqrjj.ufsijbety(-1842954713), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip3.Size = New System.Drawing.Size(CInt(dubiwluin.ptufntlqk(-655808489)), CInt(idpfxozoa.teazfctbz(2077938087)))
        Me.ToolStrip3.TabIndex = CInt(rgevveyxo.nnodjwwnm(971234962))
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsbAceptarCalidad
        '
        Me.tsbAceptarCalidad.Image = My.Resources.Resources.si
        Me.tsbAceptarCalidad.ImageAlign = CType(rgbzdlglu.wqeawviae(1008511720), System.Drawing.ContentAlignment)
        Me.tsbAceptarCalidad.ImageScaling = CType(vzctcqygi.fbswqwork(-1024661595), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbAceptarCalidad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarCalidad.Name = "tsbAceptarCalidad"
        Me.tsbAceptarCalidad.Size = New System.Drawing.Size(CInt(ytsgujnjf.iwhuxvmyb(2139484872)), CInt(rytkzkahk.kzbkicogf(1200557340)))
        Me.tsbAceptarCalidad.Text = "Aceptar"
        Me.tsbAceptarCalidad.TextAlign = CType(imrakrpmo.qvtpewkse(1127107457), System.Drawing.ContentAlignment)
        Me.tsbAceptarCalidad.TextImageRelation = CType(vpnvhxyjy.xgigdsezk(989559384), System.Windows.Forms.TextImageRelation)
        '
        'pnlAdmon
        '
        Me.pnlAdmon.BorderStyle = CType(dmqjuzmzl.fcgpgfnpb(-400113130), System.Windows.Forms.BorderStyle)
        Me.pnlAdmon.Controls.Add(Me.cmbAlmAdmon)
        Me.pnlAdmon.Controls.Add(Me.Label17)
        Me.pnlAdmon.Controls.Add(Me.Label16)
        Me.pnlAdmon.Controls.Add(Me.txtAdminLote)
        Me.pnlAdmon.Controls.Add(Me.Label15)
        Me.pnlAdmon.Controls.Add(Me.txtAdmincant)
        Me.pnlAdmon.Controls.Add(Me.Label13)
        Me.pnlAdmon.Controls.Add(Me.Panel16)
        Me.pnlAdmon.Location = New System.Drawing.Point(fjcgwoszf.fhuxbfaga(1870152666), trogghziu.vivbivcuf(881752260))
        Me.pnlAdmon.Name = "pnlAdmon"
        Me.pnlAdmon.Size = New System.Drawing.Size(CInt(enyrqfxnx.wtdszdmay(-1530033286)), CInt(lickqikkb.rxjojqfgm(2058736411)))
        Me.pnlAdmon.TabIndex = CInt(ishhkkcaz.lhltnukbr(1728244549))
        Me.pnlAdmon.Visible = CBool(fdyzikats.vadcbgeup(728661795))
        '
        'cmbAlmAdmon
        '
        Me.cmbAlmAdmon.DisplayMember = "Cnombrea01"
        Me.cmbAlmAdmon.DropDownStyle = CType(ishhkkcaz.lhltnukbr(1728244657), System.Windows.Forms.ComboBoxStyle)
        Me.cmbAlmAdmon.FormattingEnabled = CBool(rykqojrez.hpftnsmwm(259892289))
        Me.cmbAlmAdmon.Location = New System.Drawing.Point(iupgjntqt.jefbrghqi(-81437914), iupgjntqt.jefbrghqi(-81437759))
        Me.cmbAlmAdmon.Name = "cmbAlmAdmon"
        Me.cmbAlmAdmon.Size = New System.Drawing.Size(CInt(iazawbref.rmfciayff(912553295)), CInt(aqvmbadwl.ulihbavez(-424346049)))
        Me.cmbAlmAdmon.TabIndex = CInt(rykqojrez.hpftnsmwm(259892379))
        Me.cmbAlmAdmon.ValueMember = "Ccodigoa01"
        '
        'Label17
        '
        Me.Label17.BorderStyle = CType(cgtelwjhp.ztopjsrwa(1654687005), System.Windows.Forms.BorderStyle)
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType(iagzqmkzi.inkcqwfpq(-121535634), System.Drawing.FontStyle), CType(jxsdbyehp.ogsokovqt(-1011542912), System.Drawing.GraphicsUnit), CType(dubiwluin.ptufntlqk(-655807753), Byte))
        Me.Label17.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label17.Location = New System.Drawing.Point(twphkqrjj.ufsijbety(-1842954716), vsabessao.pinbhzjnx(-662823695))
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(CInt(eiucgrdqk.bsdepmzwn(-2137020321)), CInt(lofnaqyri.wzbkwtuov(-1770518994)))
        Me.Label17.TabIndex = CInt(nmsvoutmz.mpcauaset(1225170405))
        Me.Label17.Text = "Nota: Este movimiento no genera entradas en AdminPaq solo es  la comprobación al " &
    "movimiento administrativo"
        '
        'Label16
        '
        Me.Label16.AutoSize = CBool(ykcndzuzj.kudzhoibe(1379054385))
        Me.Label16.Location = New System.Drawing.Point(qnzyfoqnu.nscvgtyst(-864547159), usyfqvtun.hjcfynouq(1615622128))
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(CInt(whzzjuxqg.lwqakojyc(-218803909)), CInt(jxsdbyehp.ogsokovqt(-1011542898)))
        Me.Label16.TabIndex = CInt(lickqikkb.rxjojqfgm(2058736492))
        Me.Label16.Text = "Almacén"
        '
        'txtAdminLote
        '
        Me.txtAdminLote.BackColor = System.Drawing.SystemColors.Control
        Me.txtAdminLote.Enabled = CBool(pxwutykyn.nqxfypvdc(556215398))
        Me.txtAdminLote.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677337071), ztlgmfqzt.dadjpqgpa(1470719655))
        Me.txtAdminLote.Name = "txtAdminLote"
        Me.txtAdminLote.Size = New System.Drawing.Size(CInt(hndugjphd.qtecqtrso(13660387)), CInt(enyrqfxnx.wtdszdmay(-1530033539)))
        Me.txtAdminLote.TabIndex = CInt(rgevveyxo.nnodjwwnm(971235148))
        '
        'Label15
        '
        Me.Label15.AutoSize = CBool(ttzgdebbm.pmerwxdqx(-176427735))
        Me.Label15.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923388), chcismzbv.cvghyngyd(-165766731))
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(CInt(hehpvyadq.tdtsddlfc(-266541868)), CInt(htxtbqrpb.xomkorlwh(-727166050)))
        Me.Label15.TabIndex = CInt(vwegasvoz.mtpjuzpck(562154474))
        Me.Label15.Text = "Lote Administrativo"
        '
        'txtAdmincant
        '
        Me.txtAdmincant.BackColor = System.Drawing.SystemColors.Control
        Me.txtAdmincant.Location = New System.Drawing.Point(kwdepctcq.buqiowzgc(-890897295), iazawbref.rmfciayff(912553163))
        Me.txtAdmincant.Name = "txtAdmincant"
        Me.txtAdmincant.Size = New System.Drawing.Size(CInt(htxtbqrpb.xomkorlwh(-727166102)), CInt(zzaljqypb.zoqjpvjea(1750319286)))
        Me.txtAdmincant.TabIndex = CInt(hehpvyadq.tdtsddlfc(-266541912))
        '
        'Label13
        '
        Me.Label13.AutoSize = CBool(hkyczvsil.oszobgsjq(-663923378))
        Me.Label13.Location = New System.Drawing.Point(iupgjntqt.jefbrghqi(-81437812), ojdzsvdcz.aysxhdxrt(-364870855))
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(CInt(rytkzkahk.kzbkicogf(1200557326)), CInt(zrdelbchs.xemmqopiq(765856688)))
        Me.Label13.TabIndex = CInt(yptghjfhg.cayauceqa(-925947230))
        Me.Label13.Text = "Cantidad"
        '
        'Panel16
        '
        Me.Panel16.AutoSize = CBool(ytbxanikz.jjcwbejoz(1722610800))
        Me.Panel16.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel16.BackgroundImageLayout = CType(cyztmlkwi.rhjtxcryb(-467027498), System.Windows.Forms.ImageLayout)
        Me.Panel16.Controls.Add(Me.btnAdmon)
        Me.Panel16.Controls.Add(Me.Label14)
        Me.Panel16.Controls.Add(Me.ToolStrip4)
        Me.Panel16.Location = New System.Drawing.Point(rytkzkahk.kzbkicogf(1200557369), wzzyrgmmz.evoggrnms(961733071))
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(CInt(shbqzqosw.ftfwgcxdk(1980269774)), CInt(iupgjntqt.jefbrghqi(-81437704)))
        Me.Panel16.TabIndex = CInt(mgpbjmkqz.sbcmgpbyn(985642702))
        '
        'btnAdmon
        '
        Me.btnAdmon.FlatStyle = CType(myugogojf.cjsbwnqxs(160376493), System.Windows.Forms.FlatStyle)
        Me.btnAdmon.Image = My.Resources.Resources.si
        Me.btnAdmon.Location = New System.Drawing.Point(htxtbqrpb.xomkorlwh(-727166746), zrnuubnfo.hruzatmcl(-1650827509))
        Me.btnAdmon.Name = "btnAdmon"
        Me.btnAdmon.Size = New System.Drawing.Size(CInt(qrbkhswxc.nnvkfffoj(981906681)), CInt(mgpbjmkqz.sbcmgpbyn(985642700)))
        Me.btnAdmon.TabIndex = CInt(yptghjfhg.cayauceqa(-925947254))
        Me.btnAdmon.UseVisualStyleBackColor = CBool(qrbkhswxc.nnvkfffoj(981906637))
        '
        'Label14
        '
        Me.Label14.AutoSize = CBool(dmqjuzmzl.fcgpgfnpb(-400113130))
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(fjcgwoszf.fhuxbfaga(1870152362), System.Drawing.FontStyle), CType(iagzqmkzi.inkcqwfpq(-121535597), System.Drawing.GraphicsUnit), CType(qrbkhswxc.nnvkfffoj(981906626), Byte))
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915539), qrbkhswxc.nnvkfffoj(981906639))
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(CInt(pytdnaxrh.bstagbpio(-415996101)), CInt(xdgeowhfl.jkaqnveft(-1705517140)))
        Me.Label14.TabIndex = CInt(ojdzsvdcz.aysxhdxrt(-364870842))
        Me.Label14.Text = "Entradas Administrativa"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip4.GripStyle = CType(vwegasvoz.mtpjuzpck(562154403), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(CInt(kmfnqqauy.edkuklpgq(-1412999693)), CInt(ojdzsvdcz.aysxhdxrt(-364870871)))
        Me.ToolStrip4.Location = New System.Drawing.Point(rmwmzeytt.kbmvfdysg(-508456451), npzudocoz.xugfvkhlc(-193033077))
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = CType(imrakrpmo.qvtpewkse(1127107970), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip4.Size = New System.Drawing.Size(CInt(ybjyfsxvj.soirotqrw(-760658075)), CInt(shbqzqosw.ftfwgcxdk(1980270532)))
        Me.ToolStrip4.TabIndex = CInt(npzudocoz.xugfvkhlc(-193032969))
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'pnlSeries
        '
        Me.pnlSeries.BorderStyle = CType(unkpijqta.azncfocmn(-2118915584), System.Windows.Forms.BorderStyle)
        Me.pnlSeries.Controls.Add(Me.Panel22)
        Me.pnlSeries.Controls.Add(Me.GroupBox1)
        Me.pnlSeries.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165766918), dmqjuzmzl.fcgpgfnpb(-400113402))
        Me.pnlSeries.Name = "pnlSeries"
        Me.pnlSeries.Size = New System.Drawing.Size(CInt(ishhkkcaz.lhltnukbr(1728244896)), CInt(lkuufbgcw.rkqvqqfqq(1347181194)))
        Me.pnlSeries.TabIndex = CInt(ytbxanikz.jjcwbejoz(1722611119))
        Me.pnlSeries.Visible = CBool(cgtelwjhp.ztopjsrwa(1654687004))
        '
        'Panel22
        '
        Me.Panel22.AutoSize = CBool(zooulscnu.oxlrripkr(1436242999))
        Me.Panel22.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel22.BackgroundImageLayout = CType(shbqzqosw.ftfwgcxdk(1980270554), System.Windows.Forms.ImageLayout)
        Me.Panel22.Controls.Add(Me.Label22)
        Me.Panel22.Controls.Add(Me.ToolStrip1)
        Me.Panel22.Location = New System.Drawing.Point(dmqjuzmzl.fcgpgfnpb(-400113135), zrdelbchs.xemmqopiq(765856676))
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(CInt(gbyhyfvfp.jqasqtees(775117200)), CInt(vymebawbs.tfeshxlni(677337008)))
        Me.Panel22.TabIndex = CInt(nmfwefmoy.jcuryqrdg(1869483518))
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(htxtbqrpb.xomkorlwh(-727166062), System.Drawing.FontStyle), CType(rmwmzeytt.kbmvfdysg(-508456456), System.Drawing.GraphicsUnit), CType(junpqpovm.chyicbmao(-594934785), Byte))
        Me.Label22.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label22.Location = New System.Drawing.Point(rgbzdlglu.wqeawviae(1008511829), vzctcqygi.fbswqwork(-1024661599))
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(CInt(gbyhyfvfp.jqasqtees(775117806)), CInt(bmmibyune.klwsjprpb(-1491481948)))
        Me.Label22.TabIndex = CInt(junpqpovm.chyicbmao(-594934786))
        Me.Label22.Text = "Asignación de series"
        Me.Label22.TextAlign = CType(zooihptfx.jfavazaqv(-1682431735), System.Drawing.ContentAlignment)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripStyle = CType(twphkqrjj.ufsijbety(-1842954714), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(CInt(xeyntlekc.xidvhabkp(300797524)), CInt(gwppfjxyr.bnuzfsvbs(378191716)))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripButton8, Me.ToolStripButton7, Me.ToolStripButton10})
        Me.ToolStrip1.Location = New System.Drawing.Point(npzudocoz.xugfvkhlc(-193033077), gbyhyfvfp.jqasqtees(775117625))
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = CType(yqsjjmwcj.jgahqudth(1768944483), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip1.Size = New System.Drawing.Size(CInt(gyhfhztis.akbhrjovg(778011502)), CInt(iazawbref.rmfciayff(912553156)))
        Me.ToolStrip1.TabIndex = CInt(zrdelbchs.xemmqopiq(765856703))
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.si
        Me.ToolStripButton6.ImageAlign = CType(elaecckcb.mkheyhxby(1041980273), System.Drawing.ContentAlignment)
        Me.ToolStripButton6.ImageScaling = CType(yptghjfhg.cayauceqa(-925947273), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(CInt(fkcuyphid.iqrplkqgt(-1887091214)), CInt(jxsdbyehp.ogsokovqt(-1011542944)))
        Me.ToolStripButton6.Text = "Aceptar"
        Me.ToolStripButton6.TextImageRelation = CType(fkcuyphid.iqrplkqgt(-1887091263), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageAlign = CType(pxwutykyn.nqxfypvdc(556215392), System.Drawing.ContentAlignment)
        Me.ToolStripButton8.ImageScaling = CType(lkuufbgcw.rkqvqqfqq(1347181869), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(CInt(nmsvoutmz.mpcauaset(1225170426)), CInt(zrdelbchs.xemmqopiq(765856710)))
        Me.ToolStripButton8.Text = " Gen Masiva"
        Me.ToolStripButton8.TextAlign = CType(tqgeethxt.qmoqubggu(-773507373), System.Drawing.ContentAlignment)
        Me.ToolStripButton8.TextImageRelation = CType(idpfxozoa.teazfctbz(2077938048), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.cross
        Me.ToolStripButton7.ImageAlign = CType(kwdepctcq.buqiowzgc(-890897425), System.Drawing.ContentAlignment)
        Me.ToolStripButton7.ImageScaling = CType(shbqzqosw.ftfwgcxdk(1980270559), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(CInt(aqvmbadwl.ulihbavez(-424345645)), CInt(qnzyfoqnu.nscvgtyst(-864547195)))
        Me.ToolStripButton7.Text = "Cancelar"
        Me.ToolStripButton7.TextAlign = CType(rgbzdlglu.wqeawviae(1008506006), System.Drawing.ContentAlignment)
        Me.ToolStripButton7.TextImageRelation = CType(zncolakzc.uyxyshhda(-2086212474), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = CType(gegohrhmu.tqzpdwrxj(658301759), System.Windows.Forms.ToolStripItemDisplayStyle)
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(CInt(rytkzkahk.kzbkicogf(1200557345)), CInt(ygtlissva.coetgspau(1334230668)))
        Me.ToolStripButton10.Text = "ToolStripButton10"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlGenMasi)
        Me.GroupBox1.Controls.Add(Me.dgvSeries)
        Me.GroupBox1.Location = New System.Drawing.Point(qqmdtofun.vvtcmzazb(-1847870174), kwdepctcq.buqiowzgc(-890897457))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(CInt(mgpbjmkqz.sbcmgpbyn(985642961)), CInt(zrdelbchs.xemmqopiq(765856547)))
        Me.GroupBox1.TabIndex = CInt(myugogojf.cjsbwnqxs(160376461))
        Me.GroupBox1.TabStop = CBool(tqgeethxt.qmoqubggu(-773507885))
        '
        'pnlGenMasi
        '
        Me.pnlGenMasi.BorderStyle = CType(rykqojrez.hpftnsmwm(259892289), System.Windows.Forms.BorderStyle)
        Me.pnlGenMasi.Controls.Add(Me.Panel23)
        Me.pnlGenMasi.Controls.Add(Me.GroupBox2)
        Me.pnlGenMasi.Location = New System.Drawing.Point(vzctcqygi.fbswqwork(-1024661590), zncolakzc.uyxyshhda(-2086212427))
        Me.pnlGenMasi.Name = "pnlGenMasi"
        Me.pnlGenMasi.Size = New System.Drawing.Size(CInt(eadcctgxl.beseeeywc(709267581)), CInt(uuwxrmrjp.xduvcsgqn(-1015850395)))
        Me.pnlGenMasi.TabIndex = CInt(zrnuubnfo.hruzatmcl(-1650828094))
        Me.pnlGenMasi.Visible = CBool(uigeejoyx.kcujcruas(1693078362))
        '
        'Panel23
        '
        Me.Panel23.AutoSize = CBool(twphkqrjj.ufsijbety(-1842954713))
        Me.Panel23.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel23.BackgroundImageLayout = CType(wzzyrgmmz.evoggrnms(961733057), System.Windows.Forms.ImageLayout)
        Me.Panel23.Controls.Add(Me.Label25)
        Me.Panel23.Controls.Add(Me.ToolStrip7)
        Me.Panel23.Location = New System.Drawing.Point(zdvtejamj.aswkjhhaf(1992141293), lickqikkb.rxjojqfgm(2058735780))
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(CInt(nmsvoutmz.mpcauaset(1225169607)), CInt(iazawbref.rmfciayff(912553279)))
        Me.Panel23.TabIndex = CInt(lbjcdxwky.iojbmeisp(-1359512765))
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zjnvdvwuc.vmvadbgzz(-1627185778), System.Drawing.FontStyle), CType(xdgeowhfl.jkaqnveft(-1705517151), System.Drawing.GraphicsUnit), CType(nmsvoutmz.mpcauaset(1225169967), Byte))
        Me.Label25.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label25.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923275), lbjcdxwky.iojbmeisp(-1359512724))
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(CInt(ojdzsvdcz.aysxhdxrt(-364870665)), CInt(dmqjuzmzl.fcgpgfnpb(-400113103)))
        Me.Label25.TabIndex = CInt(wsetlokwc.ycevuwuzx(-1408417815))
        Me.Label25.Text = "Generación masiva de series"
        Me.Label25.TextAlign = CType(zrdelbchs.xemmqopiq(765856707), System.Drawing.ContentAlignment)
        '
        'ToolStrip7
        '
        Me.ToolStrip7.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip7.GripStyle = CType(imrakrpmo.qvtpewkse(1127107969), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(CInt(agkdwgdrj.bbllbjhff(536728200)), CInt(kmfnqqauy.edkuklpgq(-1412999693)))
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.ToolStripButton11})
        Me.ToolStrip7.Location = New System.Drawing.Point(iupgjntqt.jefbrghqi(-81437806), laqfajaig.wxeacymuk(-1240635966))
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.RenderMode = CType(nmfwefmoy.jcuryqrdg(1869483414), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip7.Size = New System.Drawing.Size(CInt(nmsvoutmz.mpcauaset(1225169607)), CInt(yqsjjmwcj.jgahqudth(1768944542)))
        Me.ToolStrip7.TabIndex = CInt(unkpijqta.azncfocmn(-2118915532))
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.si
        Me.ToolStripButton9.ImageAlign = CType(gyhfhztis.akbhrjovg(778014423), System.Drawing.ContentAlignment)
        Me.ToolStripButton9.ImageScaling = CType(lkuufbgcw.rkqvqqfqq(1347181869), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(CInt(elaecckcb.mkheyhxby(1041980207)), CInt(meryshpus.qtgevcvhy(-1968411726)))
        Me.ToolStripButton9.Text = "Aceptar"
        Me.ToolStripButton9.TextImageRelation = CType(uigeejoyx.kcujcruas(1693078361), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.cross
        Me.ToolStripButton11.ImageAlign = CType(shbqzqosw.ftfwgcxdk(1980270557), System.Drawing.ContentAlignment)
        Me.ToolStripButton11.ImageScaling = CType(vymebawbs.tfeshxlni(677336987), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(CInt(gyhfhztis.akbhrjovg(778014350)), CInt(cgtelwjhp.ztopjsrwa(1654687027)))
        Me.ToolStripButton11.Text = "Cancelar"
        Me.ToolStripButton11.TextAlign = CType(bmmibyune.klwsjprpb(-1491481468), System.Drawing.ContentAlignment)
        Me.ToolStripButton11.TextImageRelation = CType(npzudocoz.xugfvkhlc(-193033078), System.Windows.Forms.TextImageRelation)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.txtSerieIni)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtCanSerie)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Location = New System.Drawing.Point(qnzyfoqnu.nscvgtyst(-864547163), iazawbref.rmfciayff(912553160))
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(CInt(zzaljqypb.zoqjpvjea(1750319509)), CInt(zncolakzc.uyxyshhda(-2086212413)))
        Me.GroupBox2.TabIndex = CInt(zzaljqypb.zoqjpvjea(1750319301))
        Me.GroupBox2.TabStop = CBool(fkcuyphid.iqrplkqgt(-1887091258))
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = CType(rgevveyxo.nnodjwwnm(971234951), System.Windows.Forms.BorderStyle)
        Me.TextBox1.CharacterCasing = CType(kyvptfofd.tufzcbkyg(-615357107), System.Windows.Forms.CharacterCasing)
        Me.TextBox1.Location = New System.Drawing.Point(iraoqpexb.qhuvonmxn(-1885195337), imrakrpmo.qvtpewkse(1127108021))
        Me.TextBox1.MaxLength = CInt(uigeejoyx.kcujcruas(1693078351))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(CInt(npzudocoz.xugfvkhlc(-193032986)), CInt(lickqikkb.rxjojqfgm(2058735761)))
        Me.TextBox1.TabIndex = CInt(gyhfhztis.akbhrjovg(778014389))
        Me.TextBox1.TextAlign = CType(vwegasvoz.mtpjuzpck(562154404), System.Windows.Forms.HorizontalAlignment)
        Me.TextBox1.Visible = CBool(imrakrpmo.qvtpewkse(1127107969))
        '
        'txtSerieIni
        '
        Me.txtSerieIni.BackColor = System.Drawing.SystemColors.Control
        Me.txtSerieIni.BorderStyle = CType(zooihptfx.jfavazaqv(-1682431638), System.Windows.Forms.BorderStyle)
        Me.txtSerieIni.CharacterCasing = CType(fkcuyphid.iqrplkqgt(-1887091263), System.Windows.Forms.CharacterCasing)
        Me.txtSerieIni.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915073), gwcxaoohe.uspwrozcm(-1767657608))
        Me.txtSerieIni.MaxLength = CInt(ytbxanikz.jjcwbejoz(1722610810))
        Me.txtSerieIni.Name = "txtSerieIni"
        Me.txtSerieIni.Size = New System.Drawing.Size(CInt(iagzqmkzi.inkcqwfpq(-121536457)), CInt(nmsvoutmz.mpcauaset(1225170371)))
        Me.txtSerieIni.TabIndex = CInt(idpfxozoa.teazfctbz(2077938094))
        '
        'Label24
        '
        Me.Label24.AutoSize = CBool(junpqpovm.chyicbmao(-594934786))
        Me.Label24.Location = New System.Drawing.Point(zzaljqypb.zoqjpvjea(1750319273), qrbkhswxc.nnvkfffoj(981906667))
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(CInt(ygtlissva.coetgspau(1334230693)), CInt(vzctcqygi.fbswqwork(-1024661592)))
        Me.Label24.TabIndex = CInt(pxwutykyn.nqxfypvdc(556215300))
        Me.Label24.Text = "Serie inicial"
        '
        'txtCanSerie
        '
        Me.txtCanSerie.BackColor = System.Drawing.SystemColors.Control
        Me.txtCanSerie.BorderStyle = CType(lickqikkb.rxjojqfgm(2058735780), System.Windows.Forms.BorderStyle)
        Me.txtCanSerie.CharacterCasing = CType(dubiwluin.ptufntlqk(-655807756), System.Windows.Forms.CharacterCasing)
        Me.txtCanSerie.Location = New System.Drawing.Point(fjcgwoszf.fhuxbfaga(1870152431), cyztmlkwi.rhjtxcryb(-467027506))
        Me.txtCanSerie.MaxLength = CInt(zjnvdvwuc.vmvadbgzz(-1627185788))
        Me.txtCanSerie.Name = "txtCanSerie"
        Me.txtCanSerie.Size = New System.Drawing.Size(CInt(zjnvdvwuc.vmvadbgzz(-1627186132)), CInt(rykqojrez.hpftnsmwm(259892402)))
        Me.txtCanSerie.TabIndex = CInt(lofnaqyri.wzbkwtuov(-1770518993))
        Me.txtCanSerie.TextAlign = CType(npshqgdiq.qerpbwpkb(-1697580970), System.Windows.Forms.HorizontalAlignment)
        '
        'Label23
        '
        Me.Label23.AutoSize = CBool(bmmibyune.klwsjprpb(-1491481977))
        Me.Label23.Location = New System.Drawing.Point(ytsgujnjf.iwhuxvmyb(2139484858), vsabessao.pinbhzjnx(-662823075))
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(CInt(junpqpovm.chyicbmao(-594934866)), CInt(zncolakzc.uyxyshhda(-2086212430)))
        Me.Label23.TabIndex = CInt(wsetlokwc.ycevuwuzx(-1408417809))
        Me.Label23.Text = "Cantidad"
        '
        'dgvSeries
        '
        Me.dgvSeries.AllowUserToDeleteRows = CBool(fkcuyphid.iqrplkqgt(-1887091258))
        Me.dgvSeries.AllowUserToResizeColumns = CBool(ygtlissva.coetgspau(1334230625))
        Me.dgvSeries.AllowUserToResizeRows = CBool(cyztmlkwi.rhjtxcryb(-467027499))
        Me.dgvSeries.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvSeries.BorderStyle = CType(rgbzdlglu.wqeawviae(1008511720), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle135.Alignment = CType(vwegasvoz.mtpjuzpck(562154419), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle135.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ybjyfsxvj.soirotqrw(-760658538), System.Drawing.FontStyle), CType(ypfozjagq.zxqudsvis(-1141490354), System.Drawing.GraphicsUnit), CType(uuwxrmrjp.xduvcsgqn(-1015850291), Byte))
        DataGridViewCellStyle135.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle135.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle135.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle135.WrapMode = CType(kmfnqqauy.edkuklpgq(-1412999708), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeries.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle135
        Me.dgvSeries.ColumnHeadersHeight = CInt(ztlgmfqzt.dadjpqgpa(1470719619))
        Me.dgvSeries.ColumnHeadersHeightSizeMode = CType(kngnayqka.icaolijmn(1345040756), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvSeries.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn44})
        DataGridViewCellStyle136.Alignment = CType(dubiwluin.ptufntlqk(-655807769), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle136.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(mgpbjmkqz.sbcmgpbyn(985642727), System.Drawing.FontStyle), CType(uigeejoyx.kcujcruas(1693078343), System.Drawing.GraphicsUnit), CType(pxwutykyn.nqxfypvdc(556215398), Byte))
        DataGridViewCellStyle136.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle136.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle136.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle136.WrapMode = CType(cgtelwjhp.ztopjsrwa(1654686994), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeries.DefaultCellStyle = DataGridViewCellStyle136
        Me.dgvSeries.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270554), meryshpus.qtgevcvhy(-1968411756))
        Me.dgvSeries.Name = "dgvSeries"
        DataGridViewCellStyle137.Alignment = CType(eadcctgxl.beseeeywc(709271317), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle137.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle137.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(gbyhyfvfp.jqasqtees(775117625), System.Drawing.FontStyle), CType(rgevveyxo.nnodjwwnm(971234969), System.Drawing.GraphicsUnit), CType(rgbzdlglu.wqeawviae(1008511638), Byte))
        DataGridViewCellStyle137.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle137.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle137.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle137.WrapMode = CType(tqgeethxt.qmoqubggu(-773507876), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeries.RowHeadersDefaultCellStyle = DataGridViewCellStyle137
        Me.dgvSeries.RowHeadersVisible = CBool(mgpbjmkqz.sbcmgpbyn(985642727))
        Me.dgvSeries.RowHeadersWidth = CInt(rmwmzeytt.kbmvfdysg(-508456455))
        Me.dgvSeries.Size = New System.Drawing.Size(CInt(fjcgwoszf.fhuxbfaga(1870152623)), CInt(yptghjfhg.cayauceqa(-925947163)))
        Me.dgvSeries.TabIndex = CInt(npzudocoz.xugfvkhlc(-193033019))
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.AutoSizeMode = CType(ybjyfsxvj.soirotqrw(-760658330), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        DataGridViewCellStyle138.Alignment = CType(ishhkkcaz.lhltnukbr(1728244655), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn44.DefaultCellStyle = DataGridViewCellStyle138
        Me.DataGridViewTextBoxColumn44.HeaderText = "Series"
        Me.DataGridViewTextBoxColumn44.MinimumWidth = CInt(vsabessao.pinbhzjnx(-662823081))
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Resizable = CType(wzzyrgmmz.evoggrnms(961733070), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn44.SortMode = CType(elaecckcb.mkheyhxby(1041980275), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'pnlSubProd
        '
        Me.pnlSubProd.BorderStyle = CType(lofnaqyri.wzbkwtuov(-1770518837), System.Windows.Forms.BorderStyle)
        Me.pnlSubProd.Controls.Add(Me.Panel24)
        Me.pnlSubProd.Controls.Add(Me.GroupBox5)
        Me.pnlSubProd.Location = New System.Drawing.Point(enyrqfxnx.wtdszdmay(-1530033355), usyfqvtun.hjcfynouq(1615621909))
        Me.pnlSubProd.Name = "pnlSubProd"
        Me.pnlSubProd.Size = New System.Drawing.Size(CInt(zooihptfx.jfavazaqv(-1682431109)), CInt(gwppfjxyr.bnuzfsvbs(378191861)))
        Me.pnlSubProd.TabIndex = CInt(fkcuyphid.iqrplkqgt(-1887091319))
        Me.pnlSubProd.Visible = CBool(ttzgdebbm.pmerwxdqx(-176427754))
        '
        'Panel24
        '
        Me.Panel24.AutoSize = CBool(vymebawbs.tfeshxlni(677336986))
        Me.Panel24.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel24.BackgroundImageLayout = CType(zrdelbchs.xemmqopiq(765856678), System.Windows.Forms.ImageLayout)
        Me.Panel24.Controls.Add(Me.Label26)
        Me.Panel24.Controls.Add(Me.ToolStrip8)
        Me.Panel24.Location = New System.Drawing.Point(agkdwgdrj.bbllbjhff(536728308), rgbzdlglu.wqeawviae(1008511721))
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(CInt(htxtbqrpb.xomkorlwh(-727166563)), CInt(fdyzikats.vadcbgeup(728661784)))
        Me.Panel24.TabIndex = CInt(wsetlokwc.ycevuwuzx(-1408417822))
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(gwppfjxyr.bnuzfsvbs(378191689), System.Drawing.FontStyle), CType(uuwxrmrjp.xduvcsgqn(-1015850290), System.Drawing.GraphicsUnit), CType(imrakrpmo.qvtpewkse(1127107969), Byte))
        Me.Label26.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label26.Location = New System.Drawing.Point(ojdzsvdcz.aysxhdxrt(-364871157), htxtbqrpb.xomkorlwh(-727166063))
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(CInt(pxwutykyn.nqxfypvdc(556215793)), CInt(zooulscnu.oxlrripkr(1436242969)))
        Me.Label26.TabIndex = CInt(hehpvyadq.tdtsddlfc(-266542219))
        Me.Label26.Text = "Subproductos"
        Me.Label26.TextAlign = CType(kyvptfofd.tufzcbkyg(-615357138), System.Drawing.ContentAlignment)
        '
        'ToolStrip8
        '
        Me.ToolStrip8.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip8.GripStyle = CType(agkdwgdrj.bbllbjhff(536728308), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip8.ImageScalingSize = New System.Drawing.Size(CInt(rgbzdlglu.wqeawviae(1008511738)), CInt(meryshpus.qtgevcvhy(-1968411743)))
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton12, Me.ToolStripButton15})
        Me.ToolStrip8.Location = New System.Drawing.Point(aqvmbadwl.ulihbavez(-424346092), iagzqmkzi.inkcqwfpq(-121535634))
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.RenderMode = CType(fjcgwoszf.fhuxbfaga(1870152362), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip8.Size = New System.Drawing.Size(CInt(ytsgujnjf.iwhuxvmyb(2139484332)), CInt(gyhfhztis.akbhrjovg(778014387)))
        Me.ToolStrip8.TabIndex = CInt(gbyhyfvfp.jqasqtees(775117613))
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.si
        Me.ToolStripButton12.ImageAlign = CType(iraoqpexb.qhuvonmxn(-1885195402), System.Drawing.ContentAlignment)
        Me.ToolStripButton12.ImageScaling = CType(nmsvoutmz.mpcauaset(1225169967), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(CInt(lbjcdxwky.iojbmeisp(-1359512738)), CInt(zrdelbchs.xemmqopiq(765856710)))
        Me.ToolStripButton12.Text = "Aceptar"
        Me.ToolStripButton12.TextImageRelation = CType(ykcndzuzj.kudzhoibe(1379054385), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Image = My.Resources.Resources.cross
        Me.ToolStripButton15.ImageAlign = CType(rgbzdlglu.wqeawviae(1008511720), System.Drawing.ContentAlignment)
        Me.ToolStripButton15.ImageScaling = CType(rgevveyxo.nnodjwwnm(971234950), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(CInt(vsabessao.pinbhzjnx(-662823806)), CInt(zdvtejamj.aswkjhhaf(1992141064)))
        Me.ToolStripButton15.Text = "Cancelar"
        Me.ToolStripButton15.TextAlign = CType(pminguudz.gckpmwovb(1967763293), System.Drawing.ContentAlignment)
        Me.ToolStripButton15.TextImageRelation = CType(eiucgrdqk.bsdepmzwn(-2137020075), System.Windows.Forms.TextImageRelation)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.dgvSubProd)
        Me.GroupBox5.Location = New System.Drawing.Point(ztlgmfqzt.dadjpqgpa(1470719720), aijtxtbxh.ggrulbyao(655310754))
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(CInt(vymebawbs.tfeshxlni(677336464)), CInt(zdvtejamj.aswkjhhaf(1992141165)))
        Me.GroupBox5.TabIndex = CInt(cgtelwjhp.ztopjsrwa(1654687037))
        Me.GroupBox5.TabStop = CBool(tqgeethxt.qmoqubggu(-773507885))
        '
        'dgvSubProd
        '
        Me.dgvSubProd.AllowUserToAddRows = CBool(zncolakzc.uyxyshhda(-2086212475))
        Me.dgvSubProd.AllowUserToDeleteRows = CBool(lbjcdxwky.iojbmeisp(-1359512726))
        Me.dgvSubProd.AllowUserToResizeColumns = CBool(kmfnqqauy.edkuklpgq(-1412999705))
        Me.dgvSubProd.AllowUserToResizeRows = CBool(fkcuyphid.iqrplkqgt(-1887091258))
        Me.dgvSubProd.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvSubProd.BorderStyle = CType(lickqikkb.rxjojqfgm(2058735783), System.Windows.Forms.BorderStyle)
    End Sub

End Class
