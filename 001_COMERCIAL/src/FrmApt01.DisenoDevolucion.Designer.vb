Partial Class FrmApt01
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmApt01))
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle33.Alignment = CType(npshqgdiq.qerpbwpkb(-1697580985), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(wsetlokwc.ycevuwuzx(-1408418037), System.Drawing.FontStyle), CType(ishhkkcaz.lhltnukbr(1728244658), System.Drawing.GraphicsUnit), CType(zooihptfx.jfavazaqv(-1682431639), Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = CType(hkyczvsil.oszobgsjq(-663923378), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSubProd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvSubProd.ColumnHeadersHeight = fjcgwoszf.fhuxbfaga(1870152374)
        Me.dgvSubProd.ColumnHeadersHeightSizeMode = CType(ygtlissva.coetgspau(1334230626), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvSubProd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSubCod, Me.cSubProd, Me.cSubCos, Me.cSubCant, Me.cSubSel, Me.cIdSel})
        DataGridViewCellStyle34.Alignment = CType(rgbzdlglu.wqeawviae(1008511718), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(ztlgmfqzt.dadjpqgpa(1470719726), System.Drawing.FontStyle), CType(kyvptfofd.tufzcbkyg(-615357117), System.Drawing.GraphicsUnit), CType(enyrqfxnx.wtdszdmay(-1530033559), Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = CType(ishhkkcaz.lhltnukbr(1728244657), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSubProd.DefaultCellStyle = DataGridViewCellStyle34
        Me.dgvSubProd.Location = New System.Drawing.Point(gegohrhmu.tqzpdwrxj(658301759), hndugjphd.qtecqtrso(13660307))
        Me.dgvSubProd.Name = "dgvSubProd"
        DataGridViewCellStyle35.Alignment = CType(zrnuubnfo.hruzatmcl(-1650827493), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(nmfwefmoy.jcuryqrdg(1869483415), System.Drawing.FontStyle), CType(elaecckcb.mkheyhxby(1041980286), System.Drawing.GraphicsUnit), CType(zjnvdvwuc.vmvadbgzz(-1627185775), Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSubProd.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvSubProd.RowHeadersVisible = usyfqvtun.hjcfynouq(1615621639) <> 0
        Me.dgvSubProd.RowHeadersWidth = gwppfjxyr.bnuzfsvbs(378191700)
        Me.dgvSubProd.SelectionMode = CType(qrbkhswxc.nnvkfffoj(981906626), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvSubProd.Size = New System.Drawing.Size(ytbxanikz.jjcwbejoz(1722612350), fdyzikats.vadcbgeup(728661841))
        Me.dgvSubProd.TabIndex = uuwxrmrjp.xduvcsgqn(-1015850317)
        DataGridViewCellStyle36.Alignment = CType(imrakrpmo.qvtpewkse(1127108017), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cSubCod.DefaultCellStyle = DataGridViewCellStyle36
        Me.cSubCod.HeaderText = "Código"
        Me.cSubCod.MinimumWidth = zncolakzc.uyxyshhda(-2086212469)
        Me.cSubCod.Name = "cSubCod"
        Me.cSubCod.ReadOnly = lbjcdxwky.iojbmeisp(-1359512725) <> 0
        Me.cSubCod.Resizable = CType(tqgeethxt.qmoqubggu(-773507875), System.Windows.Forms.DataGridViewTriState)
        Me.cSubCod.SortMode = CType(ztlgmfqzt.dadjpqgpa(1470719726), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cSubCod.Width = snrktospe.hfrhdpcnj(688729049)
        Me.cSubProd.HeaderText = "Subproducto"
        Me.cSubProd.MinimumWidth = usyfqvtun.hjcfynouq(1615621633)
        Me.cSubProd.Name = "cSubProd"
        Me.cSubProd.ReadOnly = unkpijqta.azncfocmn(-2118915584) <> 0
        Me.cSubProd.Width = wsetlokwc.ycevuwuzx(-1408421837)
        DataGridViewCellStyle37.Alignment = CType(npzudocoz.xugfvkhlc(-193033013), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cSubCos.DefaultCellStyle = DataGridViewCellStyle37
        Me.cSubCos.HeaderText = "Costo"
        Me.cSubCos.MinimumWidth = chcismzbv.cvghyngyd(-165766707)
        Me.cSubCos.Name = "cSubCos"
        Me.cSubCos.ReadOnly = eiucgrdqk.bsdepmzwn(-2137020075) <> 0
        Me.cSubCos.Resizable = CType(pytdnaxrh.bstagbpio(-415996016), System.Windows.Forms.DataGridViewTriState)
        Me.cSubCos.Width = trogghziu.vivbivcuf(881752180)
        DataGridViewCellStyle25.Alignment = CType(xeyntlekc.xidvhabkp(300797536), System.Windows.Forms.DataGridViewContentAlignment)
        Me.cSubCant.DefaultCellStyle = DataGridViewCellStyle25
        Me.cSubCant.HeaderText = "Cantidad"
        Me.cSubCant.MinimumWidth = ykcndzuzj.kudzhoibe(1379054388)
        Me.cSubCant.Name = "cSubCant"
        Me.cSubCant.Width = vymebawbs.tfeshxlni(677337030)
        Me.cSubSel.AutoSizeMode = CType(myugogojf.cjsbwnqxs(160376476), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.cSubSel.HeaderText = "Sel"
        Me.cSubSel.MinimumWidth = jxsdbyehp.ogsokovqt(-1011542907)
        Me.cSubSel.Name = "cSubSel"
        Me.cSubSel.Resizable = CType(uigeejoyx.kcujcruas(1693078361), System.Windows.Forms.DataGridViewTriState)
        Me.cSubSel.SortMode = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cIdSel.HeaderText = "idSel"
        Me.cIdSel.MinimumWidth = rmwmzeytt.kbmvfdysg(-508456453)
        Me.cIdSel.Name = "cIdSel"
        Me.cIdSel.Visible = cyztmlkwi.rhjtxcryb(-467027499) <> 0
        Me.cIdSel.Width = qkwryqitl.qfczaleax(-774706198)
        Me.GroupBox6.Controls.Add(Me.dgvCapasDev)
        Me.GroupBox6.Location = New System.Drawing.Point(rmwmzeytt.kbmvfdysg(-508456451), zrdelbchs.xemmqopiq(765856735))
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885195784), meryshpus.qtgevcvhy(-1968411885))
        Me.GroupBox6.TabIndex = lickqikkb.rxjojqfgm(2058735748)
        Me.GroupBox6.TabStop = gwcxaoohe.uspwrozcm(-1767657658) <> 0
        '
        'dgvCapasDev
        '
        Me.dgvCapasDev.AllowUserToAddRows = laqfajaig.wxeacymuk(-1240635966) <> 0
        Me.dgvCapasDev.AllowUserToDeleteRows = idpfxozoa.teazfctbz(2077938049) <> 0
        Me.dgvCapasDev.AllowUserToResizeColumns = snrktospe.hfrhdpcnj(688729016) <> 0
        Me.dgvCapasDev.AllowUserToResizeRows = zooulscnu.oxlrripkr(1436242998) <> 0
        Me.dgvCapasDev.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvCapasDev.BorderStyle = CType(hkyczvsil.oszobgsjq(-663923377), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle23.Alignment = CType(fdyzikats.vadcbgeup(728661811), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zdvtejamj.aswkjhhaf(1992141293), System.Drawing.FontStyle), CType(htxtbqrpb.xomkorlwh(-727166064), System.Drawing.GraphicsUnit), CType(zdvtejamj.aswkjhhaf(1992141293), Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = CType(vsabessao.pinbhzjnx(-662823094), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCapasDev.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvCapasDev.ColumnHeadersHeight = iazawbref.rmfciayff(912553165)
        Me.dgvCapasDev.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CIDMOVIMIENTO, Me.LOTEOP, Me.LOTEPROD, Me.LOTECOM, Me.COSTO_LOTE, Me.CFECHAFABRICACION, Me.CFECHACADUCIDAD, Me.CEXISTENCIA, Me.CCANTIDAD, Me.CIDCAPA, Me.CFOLIO})
        DataGridViewCellStyle24.Alignment = CType(ykcndzuzj.kudzhoibe(1379054338), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(pxwutykyn.nqxfypvdc(556215398), System.Drawing.FontStyle), CType(enyrqfxnx.wtdszdmay(-1530033556), System.Drawing.GraphicsUnit), CType(vpnvhxyjy.xgigdsezk(989559385), Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = CType(zzaljqypb.zoqjpvjea(1750319268), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCapasDev.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvCapasDev.Location = New System.Drawing.Point(elaecckcb.mkheyhxby(1041980273), fjcgwoszf.fhuxbfaga(1870152354))
        Me.dgvCapasDev.Name = "dgvCapasDev"
        DataGridViewCellStyle28.Alignment = CType(dubiwluin.ptufntlqk(-655807769), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kwdepctcq.buqiowzgc(-890897427), System.Drawing.FontStyle), CType(meryshpus.qtgevcvhy(-1968411758), System.Drawing.GraphicsUnit), CType(gyhfhztis.akbhrjovg(778014421), Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = CType(aqvmbadwl.ulihbavez(-424346101), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCapasDev.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvCapasDev.RowHeadersVisible = nmfwefmoy.jcuryqrdg(1869483415) <> 0
        Me.dgvCapasDev.RowHeadersWidth = wzzyrgmmz.evoggrnms(961733056)
        Me.dgvCapasDev.SelectionMode = CType(zrdelbchs.xemmqopiq(765856675), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvCapasDev.Size = New System.Drawing.Size(gegohrhmu.tqzpdwrxj(658302414), pytdnaxrh.bstagbpio(-415996050))
        Me.dgvCapasDev.TabIndex = zooulscnu.oxlrripkr(1436243060)
        '
        'CIDMOVIMIENTO
        '
        Me.CIDMOVIMIENTO.Frozen = iazawbref.rmfciayff(912553193) <> 0
        Me.CIDMOVIMIENTO.HeaderText = "Movto"
        Me.CIDMOVIMIENTO.MinimumWidth = vymebawbs.tfeshxlni(677336981)
        Me.CIDMOVIMIENTO.Name = "CIDMOVIMIENTO"
        Me.CIDMOVIMIENTO.Visible = elaecckcb.mkheyhxby(1041980275) <> 0
        Me.CIDMOVIMIENTO.Width = ojdzsvdcz.aysxhdxrt(-364870851)
        '
        'LOTEOP
        '
        DataGridViewCellStyle29.Alignment = CType(chcismzbv.cvghyngyd(-165766717), System.Windows.Forms.DataGridViewContentAlignment)
        Me.LOTEOP.DefaultCellStyle = DataGridViewCellStyle29
        Me.LOTEOP.Frozen = junpqpovm.chyicbmao(-594934786) <> 0
        Me.LOTEOP.HeaderText = "L.Operativo"
        Me.LOTEOP.MinimumWidth = kyvptfofd.tufzcbkyg(-615357120)
        Me.LOTEOP.Name = "LOTEOP"
        Me.LOTEOP.ReadOnly = wzzyrgmmz.evoggrnms(961733071) <> 0
        Me.LOTEOP.Resizable = CType(jxsdbyehp.ogsokovqt(-1011542911), System.Windows.Forms.DataGridViewTriState)
        Me.LOTEOP.SortMode = CType(ztlgmfqzt.dadjpqgpa(1470719726), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.LOTEOP.Width = lickqikkb.rxjojqfgm(2058736469)
        '
        'LOTEPROD
        '
        Me.LOTEPROD.Frozen = aqvmbadwl.ulihbavez(-424346101) <> 0
        Me.LOTEPROD.HeaderText = "L.Productivo"
        Me.LOTEPROD.MinimumWidth = ishhkkcaz.lhltnukbr(1728244661)
        Me.LOTEPROD.Name = "LOTEPROD"
        Me.LOTEPROD.ReadOnly = ojdzsvdcz.aysxhdxrt(-364870842) <> 0
        Me.LOTEPROD.Resizable = CType(qnzyfoqnu.nscvgtyst(-864547162), System.Windows.Forms.DataGridViewTriState)
        Me.LOTEPROD.SortMode = CType(rytkzkahk.kzbkicogf(1200557369), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.LOTEPROD.Width = ypfozjagq.zxqudsvis(-1141490559)
        '
        'LOTECOM
        '
        Me.LOTECOM.Frozen = npshqgdiq.qerpbwpkb(-1697580970) <> 0
        Me.LOTECOM.HeaderText = "L.Comercial"
        Me.LOTECOM.MinimumWidth = cgtelwjhp.ztopjsrwa(1654686998)
        Me.LOTECOM.Name = "LOTECOM"
        Me.LOTECOM.ReadOnly = iazawbref.rmfciayff(912553193) <> 0
        Me.LOTECOM.Resizable = CType(wzzyrgmmz.evoggrnms(961733070), System.Windows.Forms.DataGridViewTriState)
        Me.LOTECOM.SortMode = CType(uigeejoyx.kcujcruas(1693078362), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.LOTECOM.Width = imrakrpmo.qvtpewkse(1127107953)
        '
        'COSTO_LOTE
        '
        Me.COSTO_LOTE.Frozen = vwegasvoz.mtpjuzpck(562154404) <> 0
        Me.COSTO_LOTE.HeaderText = "Costo"
        Me.COSTO_LOTE.MinimumWidth = gegohrhmu.tqzpdwrxj(658301731)
        Me.COSTO_LOTE.Name = "COSTO_LOTE"
        Me.COSTO_LOTE.ReadOnly = idpfxozoa.teazfctbz(2077938048) <> 0
        Me.COSTO_LOTE.Resizable = CType(usyfqvtun.hjcfynouq(1615621637), System.Windows.Forms.DataGridViewTriState)
        Me.COSTO_LOTE.SortMode = CType(ykcndzuzj.kudzhoibe(1379054386), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.COSTO_LOTE.Width = npzudocoz.xugfvkhlc(-193033011)
        '
        'CFECHAFABRICACION
        '
        Me.CFECHAFABRICACION.Frozen = uuwxrmrjp.xduvcsgqn(-1015850292) <> 0
        Me.CFECHAFABRICACION.HeaderText = "F. Fabricación"
        Me.CFECHAFABRICACION.MinimumWidth = tqgeethxt.qmoqubggu(-773507879)
        Me.CFECHAFABRICACION.Name = "CFECHAFABRICACION"
        Me.CFECHAFABRICACION.Resizable = CType(npshqgdiq.qerpbwpkb(-1697580971), System.Windows.Forms.DataGridViewTriState)
        Me.CFECHAFABRICACION.SortMode = CType(vwegasvoz.mtpjuzpck(562154403), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.CFECHAFABRICACION.Width = kngnayqka.icaolijmn(1345040835)
        '
        'CFECHACADUCIDAD
        '
        DataGridViewCellStyle30.Alignment = CType(lofnaqyri.wzbkwtuov(-1770518837), System.Windows.Forms.DataGridViewContentAlignment)
        Me.CFECHACADUCIDAD.DefaultCellStyle = DataGridViewCellStyle30
        Me.CFECHACADUCIDAD.Frozen = gwcxaoohe.uspwrozcm(-1767657657) <> 0
        Me.CFECHACADUCIDAD.HeaderText = "F. Caducidad"
        Me.CFECHACADUCIDAD.MinimumWidth = gwppfjxyr.bnuzfsvbs(378191702)
        Me.CFECHACADUCIDAD.Name = "CFECHACADUCIDAD"
        Me.CFECHACADUCIDAD.Resizable = CType(nmsvoutmz.mpcauaset(1225169965), System.Windows.Forms.DataGridViewTriState)
        Me.CFECHACADUCIDAD.SortMode = CType(aijtxtbxh.ggrulbyao(655310412), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.CFECHACADUCIDAD.Width = vymebawbs.tfeshxlni(677337035)
        '
        'CEXISTENCIA
        '
        Me.CEXISTENCIA.Frozen = ytbxanikz.jjcwbejoz(1722610800) <> 0
        Me.CEXISTENCIA.HeaderText = "Existencia"
        Me.CEXISTENCIA.MinimumWidth = ygtlissva.coetgspau(1334230639)
        Me.CEXISTENCIA.Name = "CEXISTENCIA"
        Me.CEXISTENCIA.ReadOnly = junpqpovm.chyicbmao(-594934786) <> 0
        Me.CEXISTENCIA.Resizable = CType(zjnvdvwuc.vmvadbgzz(-1627185777), System.Windows.Forms.DataGridViewTriState)
        Me.CEXISTENCIA.SortMode = CType(kmfnqqauy.edkuklpgq(-1412999705), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.CEXISTENCIA.Width = dubiwluin.ptufntlqk(-655807687)
        '
        'CCANTIDAD
        '
        DataGridViewCellStyle31.Alignment = CType(htxtbqrpb.xomkorlwh(-727166035), System.Windows.Forms.DataGridViewContentAlignment)
        Me.CCANTIDAD.DefaultCellStyle = DataGridViewCellStyle31
        Me.CCANTIDAD.Frozen = iagzqmkzi.inkcqwfpq(-121535599) <> 0
        Me.CCANTIDAD.HeaderText = "Cantidad"
        Me.CCANTIDAD.MinimumWidth = idpfxozoa.teazfctbz(2077938055)
        Me.CCANTIDAD.Name = "CCANTIDAD"
        Me.CCANTIDAD.Width = vymebawbs.tfeshxlni(677337033)
        '
        'CIDCAPA
        '
        Me.CIDCAPA.Frozen = rmwmzeytt.kbmvfdysg(-508456450) <> 0
        Me.CIDCAPA.HeaderText = "CIDCAPA"
        Me.CIDCAPA.MinimumWidth = zrnuubnfo.hruzatmcl(-1650827503)
        Me.CIDCAPA.Name = "CIDCAPA"
        Me.CIDCAPA.Visible = aqvmbadwl.ulihbavez(-424346092) <> 0
        Me.CIDCAPA.Width = eiucgrdqk.bsdepmzwn(-2137020183)
        '
        'CFOLIO
        '
        Me.CFOLIO.Frozen = kngnayqka.icaolijmn(1345040756) <> 0
        Me.CFOLIO.HeaderText = "CFOLIO"
        Me.CFOLIO.MinimumWidth = ypfozjagq.zxqudsvis(-1141490357)
        Me.CFOLIO.Name = "CFOLIO"
        Me.CFOLIO.Visible = rykqojrez.hpftnsmwm(259892318) <> 0
        Me.CFOLIO.Width = pytdnaxrh.bstagbpio(-415996140)
        '
        'Panel28
        '
        Me.Panel28.AutoSize = ytbxanikz.jjcwbejoz(1722610800) <> 0
        Me.Panel28.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel28.BackgroundImageLayout = CType(ztlgmfqzt.dadjpqgpa(1470719721), System.Windows.Forms.ImageLayout)
        Me.Panel28.Controls.Add(Me.ToolStrip9)
        Me.Panel28.Controls.Add(Me.Label28)
        Me.Panel28.Location = New System.Drawing.Point(ypfozjagq.zxqudsvis(-1141490319), qkwryqitl.qfczaleax(-774704005))
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(xeyntlekc.xidvhabkp(300790108), ttzgdebbm.pmerwxdqx(-176427837))
        Me.Panel28.TabIndex = iraoqpexb.qhuvonmxn(-1885195425)
        '
        'ToolStrip9
        '
        Me.ToolStrip9.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip9.GripStyle = CType(ytsgujnjf.iwhuxvmyb(2139484860), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip9.ImageScalingSize = New System.Drawing.Size(ishhkkcaz.lhltnukbr(1728244643), zooihptfx.jfavazaqv(-1682431619))
        Me.ToolStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarDev, Me.tsbCancelarDev, Me.ToolStripSeparator6, Me.ToolStripButton17})
        Me.ToolStrip9.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-615357106), nmfwefmoy.jcuryqrdg(1869483415))
        Me.ToolStrip9.Name = "ToolStrip9"
        Me.ToolStrip9.RenderMode = CType(kwdepctcq.buqiowzgc(-890897426), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip9.Size = New System.Drawing.Size(snrktospe.hfrhdpcnj(688727180), meryshpus.qtgevcvhy(-1968411721))
        Me.ToolStrip9.TabIndex = lickqikkb.rxjojqfgm(2058735768)
        Me.ToolStrip9.Text = "ToolStrip9"
        '
        'tsbAceptarDev
        '
        Me.tsbAceptarDev.Image = My.Resources.Resources.si
        Me.tsbAceptarDev.ImageAlign = CType(vymebawbs.tfeshxlni(677336985), System.Drawing.ContentAlignment)
        Me.tsbAceptarDev.ImageScaling = CType(unkpijqta.azncfocmn(-2118915581), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbAceptarDev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarDev.Name = "tsbAceptarDev"
        Me.tsbAceptarDev.Size = New System.Drawing.Size(elaecckcb.mkheyhxby(1041980207), kwdepctcq.buqiowzgc(-890897464))
        Me.tsbAceptarDev.Text = "Aceptar"
        Me.tsbAceptarDev.TextImageRelation = CType(qkwryqitl.qfczaleax(-774704018), System.Windows.Forms.TextImageRelation)
        '
        'tsbCancelarDev
        '
        Me.tsbCancelarDev.Image = My.Resources.Resources.cross
        Me.tsbCancelarDev.ImageAlign = CType(iagzqmkzi.inkcqwfpq(-121535600), System.Drawing.ContentAlignment)
        Me.tsbCancelarDev.ImageScaling = CType(zooulscnu.oxlrripkr(1436242998), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbCancelarDev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarDev.Name = "tsbCancelarDev"
        Me.tsbCancelarDev.Size = New System.Drawing.Size(cgtelwjhp.ztopjsrwa(1654687013), kmfnqqauy.edkuklpgq(-1412999742))
        Me.tsbCancelarDev.Text = "Cancelar"
        Me.tsbCancelarDev.TextAlign = CType(cyztmlkwi.rhjtxcryb(-467026987), System.Drawing.ContentAlignment)
        Me.tsbCancelarDev.TextImageRelation = CType(kyvptfofd.tufzcbkyg(-615357107), System.Windows.Forms.TextImageRelation)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(dubiwluin.ptufntlqk(-655807751), pminguudz.gckpmwovb(1967761783))
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageAlign = CType(dubiwluin.ptufntlqk(-655807755), System.Drawing.ContentAlignment)
        Me.ToolStripButton17.ImageScaling = CType(xdgeowhfl.jkaqnveft(-1705517156), System.Windows.Forms.ToolStripItemImageScaling)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(kngnayqka.icaolijmn(1345040666), npzudocoz.xugfvkhlc(-193032984))
        Me.ToolStripButton17.Text = "  Salir"
        Me.ToolStripButton17.TextAlign = CType(cyztmlkwi.rhjtxcryb(-467026987), System.Drawing.ContentAlignment)
        Me.ToolStripButton17.TextImageRelation = CType(dubiwluin.ptufntlqk(-655807756), System.Windows.Forms.TextImageRelation)
        Me.ToolStripButton17.Visible = tqgeethxt.qmoqubggu(-773507885) <> 0
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(ishhkkcaz.lhltnukbr(1728244656), System.Drawing.FontStyle), CType(lkuufbgcw.rkqvqqfqq(1347181864), System.Drawing.GraphicsUnit), CType(xdgeowhfl.jkaqnveft(-1705517156), Byte))
        Me.Label28.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label28.Location = New System.Drawing.Point(kmfnqqauy.edkuklpgq(-1413002665), gyhfhztis.akbhrjovg(778014417))
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(gwcxaoohe.uspwrozcm(-1767657475), ttzgdebbm.pmerwxdqx(-176427722))
        Me.Label28.TabIndex = unkpijqta.azncfocmn(-2118915584)
        Me.Label28.Text = "Asignación de Lotes"
        Me.Label28.TextAlign = CType(gwppfjxyr.bnuzfsvbs(378191720), System.Drawing.ContentAlignment)
        '
        'pnlMovCapasDev
        '
        Me.pnlMovCapasDev.BorderStyle = CType(dmqjuzmzl.fcgpgfnpb(-400113130), System.Windows.Forms.BorderStyle)
        Me.pnlMovCapasDev.Controls.Add(Me.Label30)
        Me.pnlMovCapasDev.Controls.Add(Me.Panel28)
        Me.pnlMovCapasDev.Controls.Add(Me.GroupBox6)
        Me.pnlMovCapasDev.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270485), yptghjfhg.cayauceqa(-925944442))
        Me.pnlMovCapasDev.Name = "pnlMovCapasDev"
        Me.pnlMovCapasDev.Size = New System.Drawing.Size(vsabessao.pinbhzjnx(-662826299), pytdnaxrh.bstagbpio(-415996122))
        Me.pnlMovCapasDev.TabIndex = unkpijqta.azncfocmn(-2118915127)
        Me.pnlMovCapasDev.Visible = rykqojrez.hpftnsmwm(259892318) <> 0
        '
        'Label30
        '
        Me.Label30.AutoSize = gwcxaoohe.uspwrozcm(-1767657657) <> 0
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(meryshpus.qtgevcvhy(-1968411747), System.Drawing.FontStyle), CType(eadcctgxl.beseeeywc(709271392), System.Drawing.GraphicsUnit), CType(zdvtejamj.aswkjhhaf(1992141293), Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(zooihptfx.jfavazaqv(-1682431638), chcismzbv.cvghyngyd(-165766672))
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(unkpijqta.azncfocmn(-2118915538), enyrqfxnx.wtdszdmay(-1530033542))
        Me.Label30.TabIndex = pminguudz.gckpmwovb(1967761795)
        Me.Label30.Text = ">>"
        '
        'pnlSeriesDev
        '
        Me.pnlSeriesDev.BorderStyle = CType(npshqgdiq.qerpbwpkb(-1697580970), System.Windows.Forms.BorderStyle)
        Me.pnlSeriesDev.Controls.Add(Me.Panel29)
        Me.pnlSeriesDev.Controls.Add(Me.GroupBox7)
        Me.pnlSeriesDev.Location = New System.Drawing.Point(ojdzsvdcz.aysxhdxrt(-364871091), gbyhyfvfp.jqasqtees(775117521))
        Me.pnlSeriesDev.Name = "pnlSeriesDev"
        Me.pnlSeriesDev.Size = New System.Drawing.Size(zrdelbchs.xemmqopiq(765855926), lickqikkb.rxjojqfgm(2058736602))
        Me.pnlSeriesDev.TabIndex = aijtxtbxh.ggrulbyao(655310731)
        Me.pnlSeriesDev.Visible = iazawbref.rmfciayff(912553194) <> 0
        '
        'Panel29
        '
        Me.Panel29.AutoSize = lickqikkb.rxjojqfgm(2058735780) <> 0
        Me.Panel29.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel29.BackgroundImageLayout = CType(aqvmbadwl.ulihbavez(-424346103), System.Windows.Forms.ImageLayout)
        Me.Panel29.Controls.Add(Me.ToolStrip10)
        Me.Panel29.Controls.Add(Me.Label31)
        Me.Panel29.Location = New System.Drawing.Point(ojdzsvdcz.aysxhdxrt(-364870843), trogghziu.vivbivcuf(881754048))
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(junpqpovm.chyicbmao(-594935128), zooulscnu.oxlrripkr(1436242953))
        Me.Panel29.TabIndex = rytkzkahk.kzbkicogf(1200557350)
        '
        'ToolStrip10
        '
        Me.ToolStrip10.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip10.GripStyle = CType(trogghziu.vivbivcuf(881754051), System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip10.ImageScalingSize = New System.Drawing.Size(imrakrpmo.qvtpewkse(1127108029), hehpvyadq.tdtsddlfc(-266541944))
        Me.ToolStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptarSerieDev, Me.tsbCancelarSerieDev, Me.tsbAgregarSerie, Me.ToolStripSeparator7})
        Me.ToolStrip10.Location = New System.Drawing.Point(ybjyfsxvj.soirotqrw(-760658538), imrakrpmo.qvtpewkse(1127107969))
        Me.ToolStrip10.Name = "ToolStrip10"
        Me.ToolStrip10.RenderMode = CType(kmfnqqauy.edkuklpgq(-1412999708), System.Windows.Forms.ToolStripRenderMode)
        Me.ToolStrip10.Size = New System.Drawing.Size(hehpvyadq.tdtsddlfc(-266541665), gegohrhmu.tqzpdwrxj(658301699))
        Me.ToolStrip10.TabIndex = vwegasvoz.mtpjuzpck(562154431)
        Me.ToolStrip10.Text = "ToolStrip10"
        '
        'tsbAceptarSerieDev
        '
        Me.tsbAceptarSerieDev.Image = My.Resources.Resources.si
        Me.tsbAceptarSerieDev.ImageAlign = CType(gyhfhztis.akbhrjovg(778014423), System.Drawing.ContentAlignment)
        Me.tsbAceptarSerieDev.ImageScaling = CType(snrktospe.hfrhdpcnj(688729016), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbAceptarSerieDev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAceptarSerieDev.Name = "tsbAceptarSerieDev"
        Me.tsbAceptarSerieDev.Size = New System.Drawing.Size(fjcgwoszf.fhuxbfaga(1870152415), nmsvoutmz.mpcauaset(1225170386))
        Me.tsbAceptarSerieDev.Text = "Aceptar"
        Me.tsbAceptarSerieDev.TextImageRelation = CType(uuwxrmrjp.xduvcsgqn(-1015850292), System.Windows.Forms.TextImageRelation)
        '
        'tsbCancelarSerieDev
        '
        Me.tsbCancelarSerieDev.Image = My.Resources.Resources.cross
        Me.tsbCancelarSerieDev.ImageAlign = CType(ishhkkcaz.lhltnukbr(1728244657), System.Drawing.ContentAlignment)
        Me.tsbCancelarSerieDev.ImageScaling = CType(iupgjntqt.jefbrghqi(-81437806), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbCancelarSerieDev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelarSerieDev.Name = "tsbCancelarSerieDev"
        Me.tsbCancelarSerieDev.Size = New System.Drawing.Size(kyvptfofd.tufzcbkyg(-615357131), tqgeethxt.qmoqubggu(-773507906))
        Me.tsbCancelarSerieDev.Text = "Cancelar"
        Me.tsbCancelarSerieDev.TextAlign = CType(bmmibyune.klwsjprpb(-1491481468), System.Drawing.ContentAlignment)
        Me.tsbCancelarSerieDev.TextImageRelation = CType(zdvtejamj.aswkjhhaf(1992141290), System.Windows.Forms.TextImageRelation)
        '
        'tsbAgregarSerie
        '
        Me.tsbAgregarSerie.Image = My.Resources.Resources.cards_stack
        Me.tsbAgregarSerie.ImageAlign = CType(vzctcqygi.fbswqwork(-1024661597), System.Drawing.ContentAlignment)
        Me.tsbAgregarSerie.ImageScaling = CType(dmqjuzmzl.fcgpgfnpb(-400113135), System.Windows.Forms.ToolStripItemImageScaling)
        Me.tsbAgregarSerie.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAgregarSerie.Name = "tsbAgregarSerie"
        Me.tsbAgregarSerie.Size = New System.Drawing.Size(pminguudz.gckpmwovb(1967761816), kngnayqka.icaolijmn(1345040662))
        Me.tsbAgregarSerie.Text = "  Agregar"
        Me.tsbAgregarSerie.TextImageRelation = CType(unkpijqta.azncfocmn(-2118915584), System.Windows.Forms.TextImageRelation)
        Me.tsbAgregarSerie.ToolTipText = "Agregar"
        Me.tsbAgregarSerie.Visible = lickqikkb.rxjojqfgm(2058735781) <> 0
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(zrdelbchs.xemmqopiq(765856697), fjcgwoszf.fhuxbfaga(1870152397))
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(whzzjuxqg.lwqakojyc(-218803894), System.Drawing.FontStyle), CType(whzzjuxqg.lwqakojyc(-218803900), System.Drawing.GraphicsUnit), CType(xdgeowhfl.jkaqnveft(-1705517156), Byte))
        Me.Label31.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label31.Location = New System.Drawing.Point(iagzqmkzi.inkcqwfpq(-121536478), gbyhyfvfp.jqasqtees(775117607))
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137020287), wsetlokwc.ycevuwuzx(-1408417813))
        Me.Label31.TabIndex = kmfnqqauy.edkuklpgq(-1412999708)
        Me.Label31.Text = "Asignación de Series"
        Me.Label31.TextAlign = CType(xeyntlekc.xidvhabkp(300797504), System.Drawing.ContentAlignment)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.dgvSeriesDev)
        Me.GroupBox7.Controls.Add(Me.btnSelecTodo)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.txtCantidadSerie)
        Me.GroupBox7.Location = New System.Drawing.Point(zdvtejamj.aswkjhhaf(1992141291), rgevveyxo.nnodjwwnm(971235197))
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(yptghjfhg.cayauceqa(-925944435), zooihptfx.jfavazaqv(-1682431615))
        Me.GroupBox7.TabIndex = uuwxrmrjp.xduvcsgqn(-1015850324)
        Me.GroupBox7.TabStop = hehpvyadq.tdtsddlfc(-266542220) <> 0
        '
        'dgvSeriesDev
        '
        Me.dgvSeriesDev.AllowUserToAddRows = hehpvyadq.tdtsddlfc(-266542220) <> 0
        Me.dgvSeriesDev.AllowUserToDeleteRows = ytsgujnjf.iwhuxvmyb(2139484860) <> 0
        Me.dgvSeriesDev.AllowUserToResizeColumns = ishhkkcaz.lhltnukbr(1728244671) <> 0
        Me.dgvSeriesDev.AllowUserToResizeRows = zjnvdvwuc.vmvadbgzz(-1627185775) <> 0
        Me.dgvSeriesDev.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvSeriesDev.BorderStyle = CType(imrakrpmo.qvtpewkse(1127107971), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle26.Alignment = CType(rytkzkahk.kzbkicogf(1200557353), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(aijtxtbxh.ggrulbyao(655310412), System.Drawing.FontStyle), CType(gyhfhztis.akbhrjovg(778014416), System.Drawing.GraphicsUnit), CType(ztlgmfqzt.dadjpqgpa(1470719726), Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = CType(aijtxtbxh.ggrulbyao(655310413), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeriesDev.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvSeriesDev.ColumnHeadersHeight = fdyzikats.vadcbgeup(728661766)
        Me.dgvSeriesDev.ColumnHeadersHeightSizeMode = CType(iazawbref.rmfciayff(912553193), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvSeriesDev.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn45, Me.cSelec, Me.DataGridViewTextBoxColumn46, Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn47, Me.cfolioDoc})
        DataGridViewCellStyle27.Alignment = CType(ypfozjagq.zxqudsvis(-1141490367), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(iraoqpexb.qhuvonmxn(-1885195404), System.Drawing.FontStyle), CType(shbqzqosw.ftfwgcxdk(1980270554), System.Drawing.GraphicsUnit), CType(chcismzbv.cvghyngyd(-165766669), Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = CType(nmfwefmoy.jcuryqrdg(1869483409), System.Windows.Forms.DataGridViewTriState)
        Me.dgvSeriesDev.DefaultCellStyle = DataGridViewCellStyle27
        Me.dgvSeriesDev.Location = New System.Drawing.Point(kyvptfofd.tufzcbkyg(-615357118), wzzyrgmmz.evoggrnms(961732666))
        Me.dgvSeriesDev.Name = "dgvSeriesDev"
        Me.dgvSeriesDev.RowHeadersVisible = twphkqrjj.ufsijbety(-1842954714) <> 0
        Me.dgvSeriesDev.RowHeadersWidth = laqfajaig.wxeacymuk(-1240635962)
        Me.dgvSeriesDev.Size = New System.Drawing.Size(ojdzsvdcz.aysxhdxrt(-364871097), eiucgrdqk.bsdepmzwn(-2137020179))
        Me.dgvSeriesDev.TabIndex = zdvtejamj.aswkjhhaf(1992141103)
        '
        'DataGridViewTextBoxColumn45
        '
        DataGridViewCellStyle32.Alignment = CType(yptghjfhg.cayauceqa(-925947274), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn45.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn45.HeaderText = "Series"
        Me.DataGridViewTextBoxColumn45.MinimumWidth = qqmdtofun.vvtcmzazb(-1847870170)
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Resizable = CType(fkcuyphid.iqrplkqgt(-1887091264), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn45.SortMode = CType(snrktospe.hfrhdpcnj(688729016), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn45.Width = unkpijqta.azncfocmn(-2118915205)
        '
        'cSelec
        '
        Me.cSelec.HeaderText = "Seleccion"
        Me.cSelec.MinimumWidth = bmmibyune.klwsjprpb(-1491481926)
        Me.cSelec.Name = "cSelec"
        Me.cSelec.Visible = ojdzsvdcz.aysxhdxrt(-364870843) <> 0
        Me.cSelec.Width = zooulscnu.oxlrripkr(1436243387)
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewCellStyle38.Alignment = CType(rgevveyxo.nnodjwwnm(971234970), System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn46.HeaderText = "idCapa"
        Me.DataGridViewTextBoxColumn46.MinimumWidth = gegohrhmu.tqzpdwrxj(658301731)
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = shbqzqosw.ftfwgcxdk(1980270556) <> 0
        Me.DataGridViewTextBoxColumn46.Visible = ttzgdebbm.pmerwxdqx(-176427754) <> 0
        Me.DataGridViewTextBoxColumn46.Width = rgbzdlglu.wqeawviae(1008511792)
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = CType(pminguudz.gckpmwovb(1967761741), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        DataGridViewCellStyle39.Alignment = CType(elaecckcb.mkheyhxby(1041980273), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle39.NullValue = Nothing
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewImageColumn1.HeaderText = "Sel."
        Me.DataGridViewImageColumn1.MinimumWidth = vzctcqygi.fbswqwork(-1024661585)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = CType(gyhfhztis.akbhrjovg(778014422), System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewImageColumn1.SortMode = CType(ishhkkcaz.lhltnukbr(1728244656), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.HeaderText = "ccosto"
        Me.DataGridViewTextBoxColumn47.MinimumWidth = vpnvhxyjy.xgigdsezk(989559391)
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Visible = vpnvhxyjy.xgigdsezk(989559385) <> 0
        Me.DataGridViewTextBoxColumn47.Width = nmsvoutmz.mpcauaset(1225170344)
        '
        'cfolioDoc
        '
        Me.cfolioDoc.HeaderText = "cfolioDoc"
        Me.cfolioDoc.MinimumWidth = chcismzbv.cvghyngyd(-165766707)
        Me.cfolioDoc.Name = "cfolioDoc"
        Me.cfolioDoc.Visible = ygtlissva.coetgspau(1334230625) <> 0
        Me.cfolioDoc.Width = xdgeowhfl.jkaqnveft(-1705517281)
        '
        'btnSelecTodo
        '
        Me.btnSelecTodo.Image = My.Resources.Resources.si
        Me.btnSelecTodo.ImageAlign = CType(iupgjntqt.jefbrghqi(-81437822), System.Drawing.ContentAlignment)
        Me.btnSelecTodo.Location = New System.Drawing.Point(kmfnqqauy.edkuklpgq(-1412999688), zdvtejamj.aswkjhhaf(1992141152))
        Me.btnSelecTodo.Name = "btnSelecTodo"
        Me.btnSelecTodo.Size = New System.Drawing.Size(iraoqpexb.qhuvonmxn(-1885195482), gegohrhmu.tqzpdwrxj(658301715))
        Me.btnSelecTodo.TabIndex = enyrqfxnx.wtdszdmay(-1530033221)
        Me.btnSelecTodo.Text = "Total Req."
        Me.btnSelecTodo.TextAlign = CType(iazawbref.rmfciayff(912553258), System.Drawing.ContentAlignment)
        Me.btnSelecTodo.UseVisualStyleBackColor = ypfozjagq.zxqudsvis(-1141490320) <> 0
        '
        'Label32
        '
        Me.Label32.AutoSize = zooulscnu.oxlrripkr(1436242999) <> 0
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(rmwmzeytt.kbmvfdysg(-508456451), System.Drawing.FontStyle), CType(zzaljqypb.zoqjpvjea(1750319271), System.Drawing.GraphicsUnit), CType(hkyczvsil.oszobgsjq(-663923379), Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(mgpbjmkqz.sbcmgpbyn(985642835), vymebawbs.tfeshxlni(677336843))
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(hehpvyadq.tdtsddlfc(-266541915), idpfxozoa.teazfctbz(2077938076))
        Me.Label32.TabIndex = lickqikkb.rxjojqfgm(2058736472)
        Me.Label32.Text = "Cantidad"
        '
        'txtCantidadSerie
        '
        Me.txtCantidadSerie.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCantidadSerie.CharacterCasing = CType(npshqgdiq.qerpbwpkb(-1697580970), System.Windows.Forms.CharacterCasing)
        Me.txtCantidadSerie.Enabled = jxsdbyehp.ogsokovqt(-1011542909) <> 0
        Me.txtCantidadSerie.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887091428), idpfxozoa.teazfctbz(2077937693))
        Me.txtCantidadSerie.Name = "txtCantidadSerie"
        Me.txtCantidadSerie.Size = New System.Drawing.Size(rytkzkahk.kzbkicogf(1200557563), uuwxrmrjp.xduvcsgqn(-1015850279))
        Me.txtCantidadSerie.TabIndex = jxsdbyehp.ogsokovqt(-1011542961)
        Me.txtCantidadSerie.TextAlign = CType(idpfxozoa.teazfctbz(2077938048), System.Windows.Forms.HorizontalAlignment)
        '
        'pnlSeguimiento
        '
        Me.pnlSeguimiento.BorderStyle = CType(shbqzqosw.ftfwgcxdk(1980270556), System.Windows.Forms.BorderStyle)
        Me.pnlSeguimiento.Controls.Add(Me.Button3)
        Me.pnlSeguimiento.Controls.Add(Me.TreeGridView1)
        Me.pnlSeguimiento.Controls.Add(Me.Label33)
        Me.pnlSeguimiento.Location = New System.Drawing.Point(kmfnqqauy.edkuklpgq(-1413003120), fdyzikats.vadcbgeup(728661822))
        Me.pnlSeguimiento.Name = "pnlSeguimiento"
        Me.pnlSeguimiento.Size = New System.Drawing.Size(enyrqfxnx.wtdszdmay(-1530033138), laqfajaig.wxeacymuk(-1240635410))
        Me.pnlSeguimiento.TabIndex = dubiwluin.ptufntlqk(-655807700)
        Me.pnlSeguimiento.Visible = zjnvdvwuc.vmvadbgzz(-1627185775) <> 0
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, CType(unkpijqta.azncfocmn(-2118915584), System.Drawing.FontStyle), CType(qqmdtofun.vvtcmzazb(-1847870173), System.Drawing.GraphicsUnit), CType(npshqgdiq.qerpbwpkb(-1697580969), Byte))
        Me.Button3.Image = My.Resources.Resources.cross
        Me.Button3.ImageAlign = CType(htxtbqrpb.xomkorlwh(-727166051), System.Drawing.ContentAlignment)
        Me.Button3.Location = New System.Drawing.Point(yptghjfhg.cayauceqa(-925944780), kyvptfofd.tufzcbkyg(-615357120))
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(snrktospe.hfrhdpcnj(688728963), vzctcqygi.fbswqwork(-1024661538))
        Me.Button3.TabIndex = kwdepctcq.buqiowzgc(-890897528)
        Me.Button3.TextAlign = CType(tqgeethxt.qmoqubggu(-773507901), System.Drawing.ContentAlignment)
        Me.Button3.UseVisualStyleBackColor = dubiwluin.ptufntlqk(-655807756) <> 0
        '
        'TreeGridView1
        '
        Me.TreeGridView1.AllowUserToAddRows = ykcndzuzj.kudzhoibe(1379054386) <> 0
        Me.TreeGridView1.AllowUserToDeleteRows = gyhfhztis.akbhrjovg(778014421) <> 0
        Me.TreeGridView1.AllowUserToResizeColumns = vsabessao.pinbhzjnx(-662823091) <> 0
        Me.TreeGridView1.AllowUserToResizeRows = enyrqfxnx.wtdszdmay(-1530033559) <> 0
        Me.TreeGridView1.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.TreeGridView1.CellBorderStyle = CType(whzzjuxqg.lwqakojyc(-218803897), System.Windows.Forms.DataGridViewCellBorderStyle)
        Me.TreeGridView1.ColumnHeadersHeight = uuwxrmrjp.xduvcsgqn(-1015850288)
        Me.TreeGridView1.ColumnHeadersHeightSizeMode = CType(rgbzdlglu.wqeawviae(1008511721), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.TreeGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCodigo, Me.cDescrip, Me.cProd, Me.cEntrega, Me.cSaldo})
        Me.TreeGridView1.EditMode = CType(unkpijqta.azncfocmn(-2118915521), System.Windows.Forms.DataGridViewEditMode)
        Me.TreeGridView1.ImageList = Me.ImageList2
        Me.TreeGridView1.Location = New System.Drawing.Point(zrnuubnfo.hruzatmcl(-1650827497), pminguudz.gckpmwovb(1967761782))
        Me.TreeGridView1.Name = "TreeGridView1"
        Me.TreeGridView1.RowHeadersVisible = rytkzkahk.kzbkicogf(1200557369) <> 0
        Me.TreeGridView1.RowHeadersWidth = fdyzikats.vadcbgeup(728661775)
        Me.TreeGridView1.RowHeadersWidthSizeMode = CType(shbqzqosw.ftfwgcxdk(1980270556), System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode)
        Me.TreeGridView1.Size = New System.Drawing.Size(qqmdtofun.vvtcmzazb(-1847869576), iupgjntqt.jefbrghqi(-81438128))
        Me.TreeGridView1.TabIndex = dubiwluin.ptufntlqk(-655807699)
        '
        'cCodigo
        '
        Me.cCodigo.DefaultNodeImage = Nothing
        Me.cCodigo.HeaderText = "Código"
        Me.cCodigo.MinimumWidth = rytkzkahk.kzbkicogf(1200557363)
        Me.cCodigo.Name = "cCodigo"
        Me.cCodigo.SortMode = CType(fdyzikats.vadcbgeup(728661795), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cCodigo.Width = usyfqvtun.hjcfynouq(1615622042)
        '
        'cDescrip
        '
        Me.cDescrip.HeaderText = "Descripción"
        Me.cDescrip.MinimumWidth = bmmibyune.klwsjprpb(-1491481926)
        Me.cDescrip.Name = "cDescrip"
        Me.cDescrip.SortMode = CType(shbqzqosw.ftfwgcxdk(1980270559), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cDescrip.Width = vwegasvoz.mtpjuzpck(562154272)
        '
        'cProd
        '
        Me.cProd.HeaderText = "Producir"
        Me.cProd.MinimumWidth = ygtlissva.coetgspau(1334230639)
        Me.cProd.Name = "cProd"
        Me.cProd.SortMode = CType(lkuufbgcw.rkqvqqfqq(1347181869), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cProd.Width = imrakrpmo.qvtpewkse(1127107846)
        '
        'cEntrega
        '
        Me.cEntrega.HeaderText = "Entrega"
        Me.cEntrega.MinimumWidth = imrakrpmo.qvtpewkse(1127107983)
        Me.cEntrega.Name = "cEntrega"
        Me.cEntrega.SortMode = CType(iraoqpexb.qhuvonmxn(-1885195404), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cEntrega.Width = mgpbjmkqz.sbcmgpbyn(985642850)
        '
        'cSaldo
        '
        Me.cSaldo.HeaderText = "Saldo"
        Me.cSaldo.MinimumWidth = pytdnaxrh.bstagbpio(-415996003)
        Me.cSaldo.Name = "cSaldo"
        Me.cSaldo.SortMode = CType(gwcxaoohe.uspwrozcm(-1767657658), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.cSaldo.Width = ytbxanikz.jjcwbejoz(1722611188)
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(usyfqvtun.hjcfynouq(1615621639), "jar.png")
        Me.ImageList2.Images.SetKeyName(vpnvhxyjy.xgigdsezk(989559384), "configuracion.png")
        Me.ImageList2.Images.SetKeyName(elaecckcb.mkheyhxby(1041980273), "VICE01D.ICO")
        Me.ImageList2.Images.SetKeyName(chcismzbv.cvghyngyd(-165766706), "SCREW00A.ICO")
        Me.ImageList2.Images.SetKeyName(myugogojf.cjsbwnqxs(160376488), "flask.png")
        Me.ImageList2.Images.SetKeyName(myugogojf.cjsbwnqxs(160376489), "COGS02C.ICO")
        Me.ImageList2.Images.SetKeyName(gwcxaoohe.uspwrozcm(-1767657636), "box-label.png")
        Me.ImageList2.Images.SetKeyName(twphkqrjj.ufsijbety(-1842954719), "Calc 1.ico")
        Me.ImageList2.Images.SetKeyName(bmmibyune.klwsjprpb(-1491481924), "1262723459.png")
        Me.ImageList2.Images.SetKeyName(vpnvhxyjy.xgigdsezk(989559376), "industria.png")
        Me.ImageList2.Images.SetKeyName(lickqikkb.rxjojqfgm(2058735775), "flask-empty.png")
        Me.ImageList2.Images.SetKeyName(mgpbjmkqz.sbcmgpbyn(985642704), "car-red.png")
        Me.ImageList2.Images.SetKeyName(aqvmbadwl.ulihbavez(-424346112), "cog.png")
        Me.ImageList2.Images.SetKeyName(myugogojf.cjsbwnqxs(160376481), "kde6.png")
        Me.ImageList2.Images.SetKeyName(dubiwluin.ptufntlqk(-655807775), "Run.png")
        Me.ImageList2.Images.SetKeyName(pminguudz.gckpmwovb(1967761740), "DRILL01C.ICO")
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.SteelBlue
        Me.Label33.BorderStyle = CType(rytkzkahk.kzbkicogf(1200557374), System.Windows.Forms.BorderStyle)
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(yqsjjmwcj.jgahqudth(1768944483), System.Drawing.FontStyle), CType(vymebawbs.tfeshxlni(677336984), System.Drawing.GraphicsUnit), CType(lickqikkb.rxjojqfgm(2058735781), Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553193), zzaljqypb.zoqjpvjea(1750319268))
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(ztlgmfqzt.dadjpqgpa(1470719171), vpnvhxyjy.xgigdsezk(989559462))
        Me.Label33.TabIndex = vsabessao.pinbhzjnx(-662823707)
        Me.Label33.Text = "      Seguimiento de Producción"
        Me.Label33.TextAlign = CType(ttzgdebbm.pmerwxdqx(-176427738), System.Drawing.ContentAlignment)
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = kyvptfofd.tufzcbkyg(-615357120)
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = laqfajaig.wxeacymuk(-1240635965) <> 0
        Me.DataGridViewTextBoxColumn1.Width = ypfozjagq.zxqudsvis(-1141490532)
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Producto"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = bmmibyune.klwsjprpb(-1491481926)
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = vsabessao.pinbhzjnx(-662823094) <> 0
        Me.DataGridViewTextBoxColumn2.Width = ojdzsvdcz.aysxhdxrt(-364870747)
    End Sub

End Class
