Partial Class FrmGen08
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Gdescrip.Name = "Gdescrip"
        Me.Gdescrip.Resizable = CType(htxtbqrpb.xomkorlwh(-727166061), System.Windows.Forms.DataGridViewTriState)
        Me.Gdescrip.SortMode = CType(ttzgdebbm.pmerwxdqx(-176427754), System.Windows.Forms.DataGridViewColumnSortMode)
        Me.Gident.DataPropertyName = "ident"
        Me.Gident.HeaderText = "ident"
        Me.Gident.MinimumWidth = trogghziu.vivbivcuf(881754053)
        Me.Gident.Name = "Gident"
        Me.Gident.ReadOnly = ytsgujnjf.iwhuxvmyb(2139484863) <> 0
        Me.Gident.Visible = eadcctgxl.beseeeywc(709271397) <> 0
        Me.Gident.Width = xeyntlekc.xidvhabkp(300797615)
        Me.tbpTesoreria.BackColor = System.Drawing.Color.Transparent
        Me.tbpTesoreria.Controls.Add(Me.Panel2)
        Me.tbpTesoreria.Controls.Add(Me.dgvCatTesoreria)
        Me.tbpTesoreria.Location = New System.Drawing.Point(hndugjphd.qtecqtrso(13660318), snrktospe.hfrhdpcnj(688728976))
        Me.tbpTesoreria.Name = "tbpTesoreria"
        Me.tbpTesoreria.Padding = New System.Windows.Forms.Padding(wsetlokwc.ycevuwuzx(-1408418040))
        Me.tbpTesoreria.Size = New System.Drawing.Size(vzctcqygi.fbswqwork(-1024662447), ishhkkcaz.lhltnukbr(1728244786))
        Me.tbpTesoreria.TabIndex = hndugjphd.qtecqtrso(13660318)
        Me.tbpTesoreria.Text = "Tesorería"
        Me.tbpTesoreria.UseVisualStyleBackColor = vzctcqygi.fbswqwork(-1024661596) <> 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(vpnvhxyjy.xgigdsezk(989559380), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel2.BackgroundImageLayout = CType(ybjyfsxvj.soirotqrw(-760658327), System.Windows.Forms.ImageLayout)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(junpqpovm.chyicbmao(-594934843), iazawbref.rmfciayff(912553183))
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137019439), zdvtejamj.aswkjhhaf(1992141302))
        Me.Panel2.TabIndex = rytkzkahk.kzbkicogf(1200557548)
        '
        'Label2
        '
        Me.Label2.AutoSize = zrnuubnfo.hruzatmcl(-1650827510) <> 0
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(eiucgrdqk.bsdepmzwn(-2137020075), System.Drawing.FontStyle), CType(vpnvhxyjy.xgigdsezk(989559386), System.Drawing.GraphicsUnit), CType(dmqjuzmzl.fcgpgfnpb(-400113135), Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915523), zooihptfx.jfavazaqv(-1682431637))
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(zzaljqypb.zoqjpvjea(1750319542), usyfqvtun.hjcfynouq(1615621640))
        Me.Label2.TabIndex = gbyhyfvfp.jqasqtees(775117606)
        Me.Label2.Text = "Catálogo de motivos de crédito rechazado"
        '
        'dgvCatTesoreria
        '
        Me.dgvCatTesoreria.AllowUserToDeleteRows = zncolakzc.uyxyshhda(-2086212475) <> 0
        Me.dgvCatTesoreria.AllowUserToResizeColumns = mgpbjmkqz.sbcmgpbyn(985642727) <> 0
        Me.dgvCatTesoreria.AllowUserToResizeRows = dubiwluin.ptufntlqk(-655807753) <> 0
        Me.dgvCatTesoreria.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatTesoreria.BorderStyle = CType(ztlgmfqzt.dadjpqgpa(1470719720), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle49.Alignment = CType(junpqpovm.chyicbmao(-594934847), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(hehpvyadq.tdtsddlfc(-266542220), System.Drawing.FontStyle), CType(zzaljqypb.zoqjpvjea(1750319271), System.Drawing.GraphicsUnit), CType(hehpvyadq.tdtsddlfc(-266542220), Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = CType(rgbzdlglu.wqeawviae(1008511721), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatTesoreria.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.dgvCatTesoreria.ColumnHeadersHeightSizeMode = CType(chcismzbv.cvghyngyd(-165766671), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Dim columnasTesoreria As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(kngnayqka.icaolijmn(1345040758) - 1) {}
        columnasTesoreria(ybjyfsxvj.soirotqrw(-760658538)) = Me.Tdescrip
        columnasTesoreria(zdvtejamj.aswkjhhaf(1992141290)) = Me.Tident
        columnasTesoreria(laqfajaig.wxeacymuk(-1240635964)) = Me.Tdepto
        Me.dgvCatTesoreria.Columns.AddRange(columnasTesoreria)
        DataGridViewCellStyle50.Alignment = CType(kmfnqqauy.edkuklpgq(-1412999689), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zzaljqypb.zoqjpvjea(1750319266), System.Drawing.FontStyle), CType(pxwutykyn.nqxfypvdc(556215395), System.Drawing.GraphicsUnit), CType(vpnvhxyjy.xgigdsezk(989559385), Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = CType(pytdnaxrh.bstagbpio(-415996015), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatTesoreria.DefaultCellStyle = DataGridViewCellStyle50
        Me.dgvCatTesoreria.Location = New System.Drawing.Point(yptghjfhg.cayauceqa(-925947279), fkcuyphid.iqrplkqgt(-1887091226))
        Me.dgvCatTesoreria.Margin = New System.Windows.Forms.Padding(snrktospe.hfrhdpcnj(688729018))
        Me.dgvCatTesoreria.MultiSelect = laqfajaig.wxeacymuk(-1240635966) <> 0
        Me.dgvCatTesoreria.Name = "dgvCatTesoreria"
        DataGridViewCellStyle57.Alignment = CType(fjcgwoszf.fhuxbfaga(1870152379), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(gegohrhmu.tqzpdwrxj(658301753), System.Drawing.FontStyle), CType(ypfozjagq.zxqudsvis(-1141490354), System.Drawing.GraphicsUnit), CType(rgevveyxo.nnodjwwnm(971234950), Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = CType(lkuufbgcw.rkqvqqfqq(1347181870), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatTesoreria.RowHeadersDefaultCellStyle = DataGridViewCellStyle57
        Me.dgvCatTesoreria.RowHeadersVisible = dmqjuzmzl.fcgpgfnpb(-400113135) <> 0
        Me.dgvCatTesoreria.RowHeadersWidth = vsabessao.pinbhzjnx(-662823752)
        Me.dgvCatTesoreria.ScrollBars = CType(gyhfhztis.akbhrjovg(778014423), System.Windows.Forms.ScrollBars)
        Me.dgvCatTesoreria.SelectionMode = CType(whzzjuxqg.lwqakojyc(-218803893), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvCatTesoreria.Size = New System.Drawing.Size(fjcgwoszf.fhuxbfaga(1870380078), npzudocoz.xugfvkhlc(-193032415))
        Me.dgvCatTesoreria.StandardTab = iagzqmkzi.inkcqwfpq(-121535599) <> 0
        Me.dgvCatTesoreria.TabIndex = chcismzbv.cvghyngyd(-165766671)
        '
        'Tdescrip
        '
        Me.Tdescrip.AutoSizeMode = CType(iraoqpexb.qhuvonmxn(-1885195420), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Tdescrip.DataPropertyName = "descrip"
        Me.Tdescrip.HeaderText = "Descripción"
        Me.Tdescrip.MinimumWidth = iazawbref.rmfciayff(912553188)
        Me.Tdescrip.Name = "Tdescrip"
        Me.Tdescrip.Resizable = CType(rgevveyxo.nnodjwwnm(971234968), System.Windows.Forms.DataGridViewTriState)
        Me.Tdescrip.SortMode = CType(cgtelwjhp.ztopjsrwa(1654687004), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'Tident
        '
        Me.Tident.DataPropertyName = "ident"
        Me.Tident.HeaderText = "ident"
        Me.Tident.MinimumWidth = ojdzsvdcz.aysxhdxrt(-364870821)
        Me.Tident.Name = "Tident"
        Me.Tident.ReadOnly = laqfajaig.wxeacymuk(-1240635965) <> 0
        Me.Tident.Visible = xeyntlekc.xidvhabkp(300797472) <> 0
        Me.Tident.Width = fdyzikats.vadcbgeup(728661926)
        '
        'Tdepto
        '
        Me.Tdepto.DataPropertyName = "depto"
        Me.Tdepto.HeaderText = "depto"
        Me.Tdepto.MinimumWidth = aqvmbadwl.ulihbavez(-424346098)
        Me.Tdepto.Name = "Tdepto"
        Me.Tdepto.Visible = zooulscnu.oxlrripkr(1436242998) <> 0
        Me.Tdepto.Width = meryshpus.qtgevcvhy(-1968411880)
        '
        'tbpAlmacenes
        '
        Me.tbpAlmacenes.BackColor = System.Drawing.Color.Transparent
        Me.tbpAlmacenes.Controls.Add(Me.btnConcepto)
        Me.tbpAlmacenes.Controls.Add(Me.Panel4)
        Me.tbpAlmacenes.Controls.Add(Me.txtAlm)
        Me.tbpAlmacenes.Controls.Add(Me.Label21)
        Me.tbpAlmacenes.Controls.Add(Me.Panel36)
        Me.tbpAlmacenes.Controls.Add(Me.Panel8)
        Me.tbpAlmacenes.Controls.Add(Me.Panel12)
        Me.tbpAlmacenes.Controls.Add(Me.dgvCatAlmacenes)
        Me.tbpAlmacenes.Controls.Add(Me.dgvCatAConcep)
        Me.tbpAlmacenes.Location = New System.Drawing.Point(iraoqpexb.qhuvonmxn(-1885195416), lbjcdxwky.iojbmeisp(-1359512750))
        Me.tbpAlmacenes.Name = "tbpAlmacenes"
        Me.tbpAlmacenes.Padding = New System.Windows.Forms.Padding(ykcndzuzj.kudzhoibe(1379054391))
        Me.tbpAlmacenes.Size = New System.Drawing.Size(zncolakzc.uyxyshhda(-2086212039), hndugjphd.qtecqtrso(13660957))
        Me.tbpAlmacenes.TabIndex = gwcxaoohe.uspwrozcm(-1767657639)
        Me.tbpAlmacenes.Text = "Almacenes"
        Me.tbpAlmacenes.UseVisualStyleBackColor = twphkqrjj.ufsijbety(-1842954713) <> 0
        '
        'btnConcepto
        '
        Me.btnConcepto.Image = My.Resources.Resources.magnifier_zoom_actual_equal
        Me.btnConcepto.ImageAlign = CType(kwdepctcq.buqiowzgc(-890897443), System.Drawing.ContentAlignment)
        Me.btnConcepto.Location = New System.Drawing.Point(iupgjntqt.jefbrghqi(-81438164), idpfxozoa.teazfctbz(2077937914))
        Me.btnConcepto.Name = "btnConcepto"
        Me.btnConcepto.Size = New System.Drawing.Size(ybjyfsxvj.soirotqrw(-760658353), vsabessao.pinbhzjnx(-662823772))
        Me.btnConcepto.TabIndex = pxwutykyn.nqxfypvdc(556215772)
        Me.btnConcepto.Text = "F3"
        Me.btnConcepto.TextAlign = CType(bmmibyune.klwsjprpb(-1491482044), System.Drawing.ContentAlignment)
        Me.btnConcepto.UseVisualStyleBackColor = chcismzbv.cvghyngyd(-165766672) <> 0
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = CType(zrdelbchs.xemmqopiq(765856676), System.Windows.Forms.BorderStyle)
        Me.Panel4.Location = New System.Drawing.Point(lofnaqyri.wzbkwtuov(-1770518954), jxsdbyehp.ogsokovqt(-1011542755))
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(lbjcdxwky.iojbmeisp(-1359512907), rmwmzeytt.kbmvfdysg(-508456450))
        Me.Panel4.TabIndex = ytbxanikz.jjcwbejoz(1722611150)
        '
        'txtAlm
        '
        Me.txtAlm.BackColor = System.Drawing.Color.White
        Me.txtAlm.BorderStyle = CType(chcismzbv.cvghyngyd(-165766669), System.Windows.Forms.BorderStyle)
        Me.txtAlm.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677336838), uigeejoyx.kcujcruas(1693078250))
        Me.txtAlm.Name = "txtAlm"
        Me.txtAlm.Size = New System.Drawing.Size(aijtxtbxh.ggrulbyao(655310617), laqfajaig.wxeacymuk(-1240635953))
        Me.txtAlm.TabIndex = xeyntlekc.xidvhabkp(300797591)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(xeyntlekc.xidvhabkp(300797476), zdvtejamj.aswkjhhaf(1992140891))
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(imrakrpmo.qvtpewkse(1127107896), eadcctgxl.beseeeywc(709271317))
        Me.Label21.TabIndex = dmqjuzmzl.fcgpgfnpb(-400113051)
        Me.Label21.Text = "Costo promedio por almacén"
        '
        'Panel36
        '
        Me.Panel36.Anchor = CType(ypfozjagq.zxqudsvis(-1141490364), System.Windows.Forms.AnchorStyles)
        Me.Panel36.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel36.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel36.BackgroundImageLayout = CType(qrbkhswxc.nnvkfffoj(981906639), System.Windows.Forms.ImageLayout)
        Me.Panel36.Controls.Add(Me.Label39)
        Me.Panel36.Location = New System.Drawing.Point(shbqzqosw.ftfwgcxdk(1980270554), ypfozjagq.zxqudsvis(-1141490668))
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(whzzjuxqg.lwqakojyc(-218804002), junpqpovm.chyicbmao(-594934830))
        Me.Panel36.TabIndex = nmfwefmoy.jcuryqrdg(1869483456)
        '
        'Label39
        '
        Me.Label39.AutoSize = ypfozjagq.zxqudsvis(-1141490320) <> 0
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(dubiwluin.ptufntlqk(-655807756), System.Drawing.FontStyle), CType(yqsjjmwcj.jgahqudth(1768944509), System.Drawing.GraphicsUnit), CType(myugogojf.cjsbwnqxs(160376492), Byte))
        Me.Label39.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label39.Location = New System.Drawing.Point(unkpijqta.azncfocmn(-2118915523), pxwutykyn.nqxfypvdc(556215392))
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(twphkqrjj.ufsijbety(-1842954409), elaecckcb.mkheyhxby(1041980162))
        Me.Label39.TabIndex = zdvtejamj.aswkjhhaf(1992141288)
        Me.Label39.Text = "Catálogo de conceptos de movimientos de almacén"
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(cyztmlkwi.rhjtxcryb(-467027512), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel8.BackgroundImageLayout = CType(enyrqfxnx.wtdszdmay(-1530033556), System.Windows.Forms.ImageLayout)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(trogghziu.vivbivcuf(881754054), qqmdtofun.vvtcmzazb(-1847869699))
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(ybjyfsxvj.soirotqrw(-760657949), htxtbqrpb.xomkorlwh(-727166074))
        Me.Panel8.TabIndex = vsabessao.pinbhzjnx(-662823781)
        '
        'Label9
        '
        Me.Label9.AutoSize = kmfnqqauy.edkuklpgq(-1412999708) <> 0
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(mgpbjmkqz.sbcmgpbyn(985642726), System.Drawing.FontStyle), CType(ypfozjagq.zxqudsvis(-1141490354), System.Drawing.GraphicsUnit), CType(yqsjjmwcj.jgahqudth(1768944480), Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(rgevveyxo.nnodjwwnm(971234972), wsetlokwc.ycevuwuzx(-1408418039))
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(aqvmbadwl.ulihbavez(-424345828), unkpijqta.azncfocmn(-2118915534))
        Me.Label9.TabIndex = zjnvdvwuc.vmvadbgzz(-1627185780)
        Me.Label9.Text = "Catálogo de movimientos de almacén"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = CType(npshqgdiq.qerpbwpkb(-1697580970), System.Windows.Forms.BorderStyle)
        Me.Panel12.Controls.Add(Me.chkListaMat)
        Me.Panel12.Controls.Add(Me.chkAlmEstruc)
        Me.Panel12.Controls.Add(Me.chkEntradaLotesCompletos)
        Me.Panel12.Controls.Add(Me.chkAlmAdmon)
        Me.Panel12.Controls.Add(Me.chkFechaMov)
        Me.Panel12.Controls.Add(Me.Panel1)
        Me.Panel12.Controls.Add(Me.txtTiempoTolerancia)
        Me.Panel12.Controls.Add(Me.Label22)
        Me.Panel12.Controls.Add(Me.chkFacEmpaque)
        Me.Panel12.Controls.Add(Me.Label15)
        Me.Panel12.Location = New System.Drawing.Point(pminguudz.gckpmwovb(1967761744), gyhfhztis.akbhrjovg(778014423))
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(chcismzbv.cvghyngyd(-165766332), zrnuubnfo.hruzatmcl(-1650828051))
        Me.Panel12.TabIndex = elaecckcb.mkheyhxby(1041980273)
        '
        'chkListaMat
        '
        Me.chkListaMat.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923381), usyfqvtun.hjcfynouq(1615622110))
        Me.chkListaMat.Name = "chkListaMat"
        Me.chkListaMat.RightToLeft = CType(hkyczvsil.oszobgsjq(-663923379), System.Windows.Forms.RightToLeft)
        Me.chkListaMat.Size = New System.Drawing.Size(gwppfjxyr.bnuzfsvbs(378191436), aqvmbadwl.ulihbavez(-424346053))
        Me.chkListaMat.TabIndex = vpnvhxyjy.xgigdsezk(989559533)
        Me.chkListaMat.Text = "Validar existencias en la lista de materiales"
        Me.chkListaMat.UseVisualStyleBackColor = ykcndzuzj.kudzhoibe(1379054385) <> 0
        '
        'chkAlmEstruc
        '
        Me.chkAlmEstruc.Location = New System.Drawing.Point(lofnaqyri.wzbkwtuov(-1770518842), ygtlissva.coetgspau(1334230708))
        Me.chkAlmEstruc.Name = "chkAlmEstruc"
        Me.chkAlmEstruc.RightToLeft = CType(nmsvoutmz.mpcauaset(1225169967), System.Windows.Forms.RightToLeft)
        Me.chkAlmEstruc.Size = New System.Drawing.Size(cgtelwjhp.ztopjsrwa(1654686943), pminguudz.gckpmwovb(1967761740))
        Me.chkAlmEstruc.TabIndex = zjnvdvwuc.vmvadbgzz(-1627186116)
        Me.chkAlmEstruc.Text = "Permitir almacenes en la estructura      "
        Me.chkAlmEstruc.UseVisualStyleBackColor = zjnvdvwuc.vmvadbgzz(-1627185778) <> 0
        '
        'chkEntradaLotesCompletos
        '
        Me.chkEntradaLotesCompletos.Location = New System.Drawing.Point(cyztmlkwi.rhjtxcryb(-467027501), npshqgdiq.qerpbwpkb(-1697581026))
        Me.chkEntradaLotesCompletos.Name = "chkEntradaLotesCompletos"
        Me.chkEntradaLotesCompletos.RightToLeft = CType(fdyzikats.vadcbgeup(728661795), System.Windows.Forms.RightToLeft)
        Me.chkEntradaLotesCompletos.Size = New System.Drawing.Size(pytdnaxrh.bstagbpio(-415997701), ojdzsvdcz.aysxhdxrt(-364870826))
        Me.chkEntradaLotesCompletos.TabIndex = kwdepctcq.buqiowzgc(-890897507)
        Me.chkEntradaLotesCompletos.Text = "Permitir entrada de producción solo de lotes completos "
        Me.chkEntradaLotesCompletos.UseVisualStyleBackColor = uigeejoyx.kcujcruas(1693078361) <> 0
        Me.chkEntradaLotesCompletos.Visible = kmfnqqauy.edkuklpgq(-1412999705) <> 0
        '
        'chkAlmAdmon
        '
        Me.chkAlmAdmon.Location = New System.Drawing.Point(xdgeowhfl.jkaqnveft(-1705517146), xdgeowhfl.jkaqnveft(-1705517128))
        Me.chkAlmAdmon.Name = "chkAlmAdmon"
        Me.chkAlmAdmon.RightToLeft = CType(fjcgwoszf.fhuxbfaga(1870152363), System.Windows.Forms.RightToLeft)
        Me.chkAlmAdmon.Size = New System.Drawing.Size(junpqpovm.chyicbmao(-594935061), hndugjphd.qtecqtrso(13660299))
        Me.chkAlmAdmon.TabIndex = gwppfjxyr.bnuzfsvbs(378191770)
        Me.chkAlmAdmon.Text = "Respetar almacén del sistema administrativo"
        Me.chkAlmAdmon.UseVisualStyleBackColor = hndugjphd.qtecqtrso(13660315) <> 0
        '
        'chkFechaMov
        '
        Me.chkFechaMov.Location = New System.Drawing.Point(iraoqpexb.qhuvonmxn(-1885195414), iraoqpexb.qhuvonmxn(-1885195422))
        Me.chkFechaMov.Name = "chkFechaMov"
        Me.chkFechaMov.RightToLeft = CType(vwegasvoz.mtpjuzpck(562154403), System.Windows.Forms.RightToLeft)
        Me.chkFechaMov.Size = New System.Drawing.Size(trogghziu.vivbivcuf(881752369), twphkqrjj.ufsijbety(-1842954729))
        Me.chkFechaMov.TabIndex = rmwmzeytt.kbmvfdysg(-508456370)
        Me.chkFechaMov.Text = "Permitir modificar fechas en movimientos de almacén      "
        Me.chkFechaMov.UseVisualStyleBackColor = iraoqpexb.qhuvonmxn(-1885195401) <> 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = CType(gyhfhztis.akbhrjovg(778014422), System.Windows.Forms.BorderStyle)
        Me.Panel1.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923089), unkpijqta.azncfocmn(-2118915127))
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(qkwryqitl.qfczaleax(-774706250), jxsdbyehp.ogsokovqt(-1011542910))
        Me.Panel1.TabIndex = myugogojf.cjsbwnqxs(160376547)
        Me.Panel1.Visible = ykcndzuzj.kudzhoibe(1379054386) <> 0
        '
        'txtTiempoTolerancia
        '
        Me.txtTiempoTolerancia.BackColor = System.Drawing.Color.White
        Me.txtTiempoTolerancia.BorderStyle = CType(meryshpus.qtgevcvhy(-1968411747), System.Windows.Forms.BorderStyle)
        Me.txtTiempoTolerancia.CharacterCasing = CType(ytbxanikz.jjcwbejoz(1722610800), System.Windows.Forms.CharacterCasing)
        Me.txtTiempoTolerancia.Location = New System.Drawing.Point(mgpbjmkqz.sbcmgpbyn(985642937), pxwutykyn.nqxfypvdc(556215307))
        Me.txtTiempoTolerancia.Name = "txtTiempoTolerancia"
        Me.txtTiempoTolerancia.Size = New System.Drawing.Size(ojdzsvdcz.aysxhdxrt(-364870674), ygtlissva.coetgspau(1334230678))
        Me.txtTiempoTolerancia.TabIndex = zdvtejamj.aswkjhhaf(1992141119)
        Me.txtTiempoTolerancia.TextAlign = CType(imrakrpmo.qvtpewkse(1127107971), System.Windows.Forms.HorizontalAlignment)
        Me.txtTiempoTolerancia.Visible = qqmdtofun.vvtcmzazb(-1847870176) <> 0
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(hkyczvsil.oszobgsjq(-663923117), nmsvoutmz.mpcauaset(1225169964))
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(enyrqfxnx.wtdszdmay(-1530033253), kwdepctcq.buqiowzgc(-890897488))
        Me.Label22.TabIndex = gwppfjxyr.bnuzfsvbs(378191696)
        Me.Label22.Text = "Tiempo de Tolerancia Seguimiento de Producción"
        Me.Label22.Visible = zrnuubnfo.hruzatmcl(-1650827509) <> 0
        '
        'chkFacEmpaque
        '
        Me.chkFacEmpaque.AutoSize = gbyhyfvfp.jqasqtees(775117624) <> 0
        Me.chkFacEmpaque.Location = New System.Drawing.Point(whzzjuxqg.lwqakojyc(-218803903), ojdzsvdcz.aysxhdxrt(-364870842))
        Me.chkFacEmpaque.Name = "chkFacEmpaque"
        Me.chkFacEmpaque.Size = New System.Drawing.Size(zrdelbchs.xemmqopiq(765856690), meryshpus.qtgevcvhy(-1968411729))
        Me.chkFacEmpaque.TabIndex = ybjyfsxvj.soirotqrw(-760658537)
        Me.chkFacEmpaque.UseVisualStyleBackColor = qnzyfoqnu.nscvgtyst(-864547161) <> 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = CType(hndugjphd.qtecqtrso(13660315), System.Windows.Forms.FlatStyle)
        Me.Label15.Location = New System.Drawing.Point(ygtlissva.coetgspau(1334230687), zooihptfx.jfavazaqv(-1682431637))
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = CType(yptghjfhg.cayauceqa(-925947273), System.Windows.Forms.RightToLeft)
        Me.Label15.Size = New System.Drawing.Size(yptghjfhg.cayauceqa(-925944564), cyztmlkwi.rhjtxcryb(-467027512))
        Me.Label15.TabIndex = kngnayqka.icaolijmn(1345040755)
        Me.Label15.Text = "Revisar factor de empaque"
        Me.Label15.TextAlign = CType(imrakrpmo.qvtpewkse(1127108017), System.Drawing.ContentAlignment)
        '
        'dgvCatAlmacenes
        '
        Me.dgvCatAlmacenes.AllowUserToAddRows = wzzyrgmmz.evoggrnms(961733068) <> 0
        Me.dgvCatAlmacenes.AllowUserToDeleteRows = yptghjfhg.cayauceqa(-925947273) <> 0
        Me.dgvCatAlmacenes.AllowUserToResizeColumns = kngnayqka.icaolijmn(1345040755) <> 0
        Me.dgvCatAlmacenes.AllowUserToResizeRows = ojdzsvdcz.aysxhdxrt(-364870843) <> 0
        Me.dgvCatAlmacenes.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatAlmacenes.BorderStyle = CType(gbyhyfvfp.jqasqtees(775117607), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle58.Alignment = CType(kwdepctcq.buqiowzgc(-890897425), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(idpfxozoa.teazfctbz(2077938049), System.Drawing.FontStyle), CType(fdyzikats.vadcbgeup(728661792), System.Drawing.GraphicsUnit), CType(dmqjuzmzl.fcgpgfnpb(-400113135), Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = CType(ttzgdebbm.pmerwxdqx(-176427735), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatAlmacenes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.dgvCatAlmacenes.ColumnHeadersHeightSizeMode = CType(nmfwefmoy.jcuryqrdg(1869483409), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Dim columnasAlmacenes As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(elaecckcb.mkheyhxby(1041980286) - 1) {}
        columnasAlmacenes(enyrqfxnx.wtdszdmay(-1530033559)) = Me.Adescrip
        columnasAlmacenes(pxwutykyn.nqxfypvdc(556215393)) = Me.Aclave
        columnasAlmacenes(laqfajaig.wxeacymuk(-1240635964)) = Me.Aident
        Me.dgvCatAlmacenes.Columns.AddRange(columnasAlmacenes)
        DataGridViewCellStyle59.Alignment = CType(uigeejoyx.kcujcruas(1693078346), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kyvptfofd.tufzcbkyg(-615357106), System.Drawing.FontStyle), CType(aijtxtbxh.ggrulbyao(655310403), System.Drawing.GraphicsUnit), CType(ztlgmfqzt.dadjpqgpa(1470719726), Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = CType(uuwxrmrjp.xduvcsgqn(-1015850289), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatAlmacenes.DefaultCellStyle = DataGridViewCellStyle59
        Me.dgvCatAlmacenes.Location = New System.Drawing.Point(npzudocoz.xugfvkhlc(-193033080), lkuufbgcw.rkqvqqfqq(1347181279))
        Me.dgvCatAlmacenes.Margin = New System.Windows.Forms.Padding(twphkqrjj.ufsijbety(-1842954716))
        Me.dgvCatAlmacenes.MultiSelect = meryshpus.qtgevcvhy(-1968411747) <> 0
        Me.dgvCatAlmacenes.Name = "dgvCatAlmacenes"
        Me.dgvCatAlmacenes.ReadOnly = qkwryqitl.qfczaleax(-774704018) <> 0
        DataGridViewCellStyle60.Alignment = CType(htxtbqrpb.xomkorlwh(-727166051), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(zdvtejamj.aswkjhhaf(1992141293), System.Drawing.FontStyle), CType(gwppfjxyr.bnuzfsvbs(378191691), System.Drawing.GraphicsUnit), CType(zjnvdvwuc.vmvadbgzz(-1627185775), Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = CType(junpqpovm.chyicbmao(-594934786), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatAlmacenes.RowHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dgvCatAlmacenes.RowHeadersVisible = qkwryqitl.qfczaleax(-774704023) <> 0
        Me.dgvCatAlmacenes.RowHeadersWidth = pminguudz.gckpmwovb(1967761760)
        Me.dgvCatAlmacenes.ScrollBars = CType(vpnvhxyjy.xgigdsezk(989559387), System.Windows.Forms.ScrollBars)
        Me.dgvCatAlmacenes.SelectionMode = CType(bmmibyune.klwsjprpb(-1491481980), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvCatAlmacenes.Size = New System.Drawing.Size(myugogojf.cjsbwnqxs(160376097), rytkzkahk.kzbkicogf(1200557526))
        Me.dgvCatAlmacenes.StandardTab = lkuufbgcw.rkqvqqfqq(1347181870) <> 0
        Me.dgvCatAlmacenes.TabIndex = qnzyfoqnu.nscvgtyst(-864547163)
        '
        'Adescrip
        '
        Me.Adescrip.AutoSizeMode = CType(lickqikkb.rxjojqfgm(2058735765), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Adescrip.DataPropertyName = "descrip"
        Me.Adescrip.HeaderText = "Descripción"
        Me.Adescrip.MinimumWidth = yptghjfhg.cayauceqa(-925947279)
        Me.Adescrip.Name = "Adescrip"
        Me.Adescrip.ReadOnly = lickqikkb.rxjojqfgm(2058735780) <> 0
        Me.Adescrip.Resizable = CType(aijtxtbxh.ggrulbyao(655310402), System.Windows.Forms.DataGridViewTriState)
        Me.Adescrip.SortMode = CType(vzctcqygi.fbswqwork(-1024661595), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'Aclave
        '
        Me.Aclave.DataPropertyName = "clave"
        Me.Aclave.HeaderText = "Clave"
        Me.Aclave.MinimumWidth = kngnayqka.icaolijmn(1345040761)
        Me.Aclave.Name = "Aclave"
        Me.Aclave.ReadOnly = unkpijqta.azncfocmn(-2118915584) <> 0
        Me.Aclave.Visible = gwppfjxyr.bnuzfsvbs(378191688) <> 0
        Me.Aclave.Width = vpnvhxyjy.xgigdsezk(989559599)
        '
        'Aident
        '
        Me.Aident.DataPropertyName = "ident"
        Me.Aident.HeaderText = "ident"
        Me.Aident.MinimumWidth = zdvtejamj.aswkjhhaf(1992141287)
        Me.Aident.Name = "Aident"
        Me.Aident.ReadOnly = enyrqfxnx.wtdszdmay(-1530033554) <> 0
        Me.Aident.Visible = lbjcdxwky.iojbmeisp(-1359512726) <> 0
        Me.Aident.Width = zzaljqypb.zoqjpvjea(1750319393)
        '
        'dgvCatAConcep
        '
        Me.dgvCatAConcep.AllowUserToAddRows = zncolakzc.uyxyshhda(-2086212475) <> 0
        Me.dgvCatAConcep.AllowUserToDeleteRows = ojdzsvdcz.aysxhdxrt(-364870843) <> 0
        Me.dgvCatAConcep.AllowUserToResizeColumns = vwegasvoz.mtpjuzpck(562154403) <> 0
        Me.dgvCatAConcep.AllowUserToResizeRows = uigeejoyx.kcujcruas(1693078362) <> 0
        Me.dgvCatAConcep.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatAConcep.BorderStyle = CType(lickqikkb.rxjojqfgm(2058735783), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle61.Alignment = CType(hndugjphd.qtecqtrso(13660316), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(nmfwefmoy.jcuryqrdg(1869483415), System.Drawing.FontStyle), CType(zncolakzc.uyxyshhda(-2086212472), System.Drawing.GraphicsUnit), CType(ypfozjagq.zxqudsvis(-1141490319), Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = CType(zzaljqypb.zoqjpvjea(1750319269), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatAConcep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.dgvCatAConcep.ColumnHeadersHeightSizeMode = CType(bmmibyune.klwsjprpb(-1491481978), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Dim columnasConceptos As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(elaecckcb.mkheyhxby(1041980273) - 1) {}
        columnasConceptos(unkpijqta.azncfocmn(-2118915581)) = Me.ACdescrip
        columnasConceptos(ypfozjagq.zxqudsvis(-1141490320)) = Me.ACselec
        Me.dgvCatAConcep.Columns.AddRange(columnasConceptos)
        DataGridViewCellStyle62.Alignment = CType(pminguudz.gckpmwovb(1967761741), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(cyztmlkwi.rhjtxcryb(-467027499), System.Drawing.FontStyle), CType(vpnvhxyjy.xgigdsezk(989559386), System.Drawing.GraphicsUnit), CType(iazawbref.rmfciayff(912553194), Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = CType(zrnuubnfo.hruzatmcl(-1650827499), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatAConcep.DefaultCellStyle = DataGridViewCellStyle62
        Me.dgvCatAConcep.Location = New System.Drawing.Point(kwdepctcq.buqiowzgc(-890897432), vymebawbs.tfeshxlni(677336937))
        Me.dgvCatAConcep.Margin = New System.Windows.Forms.Padding(fdyzikats.vadcbgeup(728661793))
        Me.dgvCatAConcep.MultiSelect = htxtbqrpb.xomkorlwh(-727165971) <> 0
        Me.dgvCatAConcep.Name = "dgvCatAConcep"
        DataGridViewCellStyle63.Alignment = CType(eiucgrdqk.bsdepmzwn(-2137020090), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(vzctcqygi.fbswqwork(-1024661595), System.Drawing.FontStyle), CType(ytsgujnjf.iwhuxvmyb(2139484857), System.Drawing.GraphicsUnit), CType(shbqzqosw.ftfwgcxdk(1980270559), Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = CType(ytbxanikz.jjcwbejoz(1722610800), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatAConcep.RowHeadersDefaultCellStyle = DataGridViewCellStyle63
        Me.dgvCatAConcep.RowHeadersVisible = laqfajaig.wxeacymuk(-1240635966) <> 0
        Me.dgvCatAConcep.RowHeadersWidth = mgpbjmkqz.sbcmgpbyn(985642664)
        Me.dgvCatAConcep.ScrollBars = CType(iazawbref.rmfciayff(912553192), System.Windows.Forms.ScrollBars)
        Me.dgvCatAConcep.SelectionMode = CType(rytkzkahk.kzbkicogf(1200557369), System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvCatAConcep.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137019431), ygtlissva.coetgspau(1334230776))
        Me.dgvCatAConcep.StandardTab = hkyczvsil.oszobgsjq(-663923378) <> 0
        Me.dgvCatAConcep.TabIndex = iazawbref.rmfciayff(912553190)
        '
        'ACdescrip
        '
        Me.ACdescrip.AutoSizeMode = CType(kngnayqka.icaolijmn(1345040643), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.ACdescrip.DataPropertyName = "descrip"
        Me.ACdescrip.HeaderText = "Descripción"
        Me.ACdescrip.MinimumWidth = ypfozjagq.zxqudsvis(-1141490357)
        Me.ACdescrip.Name = "ACdescrip"
        Me.ACdescrip.Resizable = CType(imrakrpmo.qvtpewkse(1127107971), System.Windows.Forms.DataGridViewTriState)
        Me.ACdescrip.SortMode = CType(mgpbjmkqz.sbcmgpbyn(985642727), System.Windows.Forms.DataGridViewColumnSortMode)
        '
        'ACselec
        '
        Me.ACselec.DataPropertyName = "selec"
        Me.ACselec.HeaderText = "Selección"
        Me.ACselec.MinimumWidth = gyhfhztis.akbhrjovg(778014419)
        Me.ACselec.Name = "ACselec"
        Me.ACselec.Resizable = CType(iagzqmkzi.inkcqwfpq(-121535600), System.Windows.Forms.DataGridViewTriState)
        Me.ACselec.Width = pytdnaxrh.bstagbpio(-415995989)
        '
        'tbpIngenieria
        '
        Me.tbpIngenieria.BackColor = System.Drawing.Color.Transparent
        Me.tbpIngenieria.Controls.Add(Me.Panel28)
        Me.tbpIngenieria.Controls.Add(Me.Panel5)
        Me.tbpIngenieria.Controls.Add(Me.Panel18)
        Me.tbpIngenieria.Controls.Add(Me.dgvCatIngenieria)
        Me.tbpIngenieria.Controls.Add(Me.dgvCatIMoldes)
        Me.tbpIngenieria.Location = New System.Drawing.Point(gwppfjxyr.bnuzfsvbs(378191700), lofnaqyri.wzbkwtuov(-1770519004))
        Me.tbpIngenieria.Name = "tbpIngenieria"
        Me.tbpIngenieria.Padding = New System.Windows.Forms.Padding(idpfxozoa.teazfctbz(2077938050))
        Me.tbpIngenieria.Size = New System.Drawing.Size(iupgjntqt.jefbrghqi(-81438082), ytbxanikz.jjcwbejoz(1722612466))
        Me.tbpIngenieria.TabIndex = zrdelbchs.xemmqopiq(765856677)
        Me.tbpIngenieria.Text = "Ingeniería"
        Me.tbpIngenieria.UseVisualStyleBackColor = dmqjuzmzl.fcgpgfnpb(-400113130) <> 0
        '
        'Panel28
        '
        Me.Panel28.Anchor = CType(npshqgdiq.qerpbwpkb(-1697580990), System.Windows.Forms.AnchorStyles)
        Me.Panel28.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel28.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel28.BackgroundImageLayout = CType(gwppfjxyr.bnuzfsvbs(378191691), System.Windows.Forms.ImageLayout)
        Me.Panel28.Controls.Add(Me.Label29)
        Me.Panel28.Location = New System.Drawing.Point(zrnuubnfo.hruzatmcl(-1650827503), hehpvyadq.tdtsddlfc(-266541982))
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(trogghziu.vivbivcuf(881752388), dubiwluin.ptufntlqk(-655807766))
        Me.Panel28.TabIndex = cgtelwjhp.ztopjsrwa(1654687053)
        '
        'Label29
        '
        Me.Label29.AutoSize = xeyntlekc.xidvhabkp(300797475) <> 0
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(jxsdbyehp.ogsokovqt(-1011542910), System.Drawing.FontStyle), CType(myugogojf.cjsbwnqxs(160376495), System.Drawing.GraphicsUnit), CType(ttzgdebbm.pmerwxdqx(-176427754), Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(chcismzbv.cvghyngyd(-165766707), qnzyfoqnu.nscvgtyst(-864547162))
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(fdyzikats.vadcbgeup(728661559), chcismzbv.cvghyngyd(-165766718))
        Me.Label29.TabIndex = usyfqvtun.hjcfynouq(1615621636)
        Me.Label29.Text = "Catálogo de propietarios de operaciones"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(idpfxozoa.teazfctbz(2077938076), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel5.BackgroundImageLayout = CType(agkdwgdrj.bbllbjhff(536728315), System.Windows.Forms.ImageLayout)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887091236), myugogojf.cjsbwnqxs(160376381))
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(lofnaqyri.wzbkwtuov(-1770518713), iagzqmkzi.inkcqwfpq(-121535613))
        Me.Panel5.TabIndex = xeyntlekc.xidvhabkp(300797584)
        '
        'Label5
        '
        Me.Label5.AutoSize = elaecckcb.mkheyhxby(1041980272) <> 0
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(pminguudz.gckpmwovb(1967761746), System.Drawing.FontStyle), CType(cyztmlkwi.rhjtxcryb(-467027498), System.Drawing.GraphicsUnit), CType(agkdwgdrj.bbllbjhff(536728308), Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(zooihptfx.jfavazaqv(-1682431635), ytbxanikz.jjcwbejoz(1722610803))
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(xeyntlekc.xidvhabkp(300797703), hehpvyadq.tdtsddlfc(-266541951))
        Me.Label5.TabIndex = enyrqfxnx.wtdszdmay(-1530033556)
        Me.Label5.Text = "Catálogo de elementos en la estructura"
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = CType(eadcctgxl.beseeeywc(709271394), System.Windows.Forms.BorderStyle)
        Me.Panel18.Controls.Add(Me.CheckBox2)
        Me.Panel18.Controls.Add(Me.Label90)
        Me.Panel18.Controls.Add(Me.chkMermaEstr)
        Me.Panel18.Controls.Add(Me.Label89)
        Me.Panel18.Controls.Add(Me.Label75)
        Me.Panel18.Controls.Add(Me.chkFormulas)
        Me.Panel18.Controls.Add(Me.chkNombreEstruc)
        Me.Panel18.Controls.Add(Me.Label74)
        Me.Panel18.Controls.Add(Me.chkLoteProd)
        Me.Panel18.Controls.Add(Me.Label67)
        Me.Panel18.Controls.Add(Me.lblTexto)
        Me.Panel18.Controls.Add(Me.chkDecimalProd)
        Me.Panel18.Controls.Add(Me.Label30)
        Me.Panel18.Controls.Add(Me.chkRangoDesv)
        Me.Panel18.Controls.Add(Me.nuddecimales)
        Me.Panel18.Controls.Add(Me.lbldecimal)
        Me.Panel18.Controls.Add(Me.chkCartaAprob)
        Me.Panel18.Controls.Add(Me.Label17)
        Me.Panel18.Controls.Add(Me.Label18)
        Me.Panel18.Controls.Add(Me.chkEstructura)
        Me.Panel18.Location = New System.Drawing.Point(trogghziu.vivbivcuf(881754055), iupgjntqt.jefbrghqi(-81437809))
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(zooulscnu.oxlrripkr(1436242602), elaecckcb.mkheyhxby(1041980391))
        Me.Panel18.TabIndex = whzzjuxqg.lwqakojyc(-218803899)
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = ojdzsvdcz.aysxhdxrt(-364870842) <> 0
        Me.CheckBox2.Location = New System.Drawing.Point(wzzyrgmmz.evoggrnms(961732846), zjnvdvwuc.vmvadbgzz(-1627186087))
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(rmwmzeytt.kbmvfdysg(-508456564), qqmdtofun.vvtcmzazb(-1847870162))
        Me.CheckBox2.TabIndex = wsetlokwc.ycevuwuzx(-1408417873)
        Me.CheckBox2.UseVisualStyleBackColor = qrbkhswxc.nnvkfffoj(981906637) <> 0
        Me.CheckBox2.Visible = junpqpovm.chyicbmao(-594934785) <> 0
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(vymebawbs.tfeshxlni(677336936), pytdnaxrh.bstagbpio(-415995985))
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(gbyhyfvfp.jqasqtees(775117736), vwegasvoz.mtpjuzpck(562154418))
        Me.Label90.TabIndex = kwdepctcq.buqiowzgc(-890897536)
        Me.Label90.Text = "Fórmulas"
        Me.Label90.Visible = kngnayqka.icaolijmn(1345040755) <> 0
        '
        'chkMermaEstr
        '
        Me.chkMermaEstr.AutoSize = aijtxtbxh.ggrulbyao(655310413) <> 0
        Me.chkMermaEstr.Location = New System.Drawing.Point(htxtbqrpb.xomkorlwh(-727166733), zjnvdvwuc.vmvadbgzz(-1627186072))
        Me.chkMermaEstr.Name = "chkMermaEstr"
        Me.chkMermaEstr.Size = New System.Drawing.Size(xeyntlekc.xidvhabkp(300797521), ypfozjagq.zxqudsvis(-1141490365))
        Me.chkMermaEstr.TabIndex = mgpbjmkqz.sbcmgpbyn(985642625)
        Me.chkMermaEstr.UseVisualStyleBackColor = ttzgdebbm.pmerwxdqx(-176427735) <> 0
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(rykqojrez.hpftnsmwm(259893075), snrktospe.hfrhdpcnj(688728977))
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(eiucgrdqk.bsdepmzwn(-2137020219), npshqgdiq.qerpbwpkb(-1697580992))
        Me.Label89.TabIndex = hehpvyadq.tdtsddlfc(-266541875)
        Me.Label89.Text = "Merma en la estructura"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(qkwryqitl.qfczaleax(-774704009), xdgeowhfl.jkaqnveft(-1705517245))
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(tqgeethxt.qmoqubggu(-773508022), lofnaqyri.wzbkwtuov(-1770518819))
        Me.Label75.TabIndex = eadcctgxl.beseeeywc(709271517)
        Me.Label75.Text = "Fórmulas"
        '
        'chkFormulas
        '
        Me.chkFormulas.AutoSize = ybjyfsxvj.soirotqrw(-760658537) <> 0
        Me.chkFormulas.Location = New System.Drawing.Point(htxtbqrpb.xomkorlwh(-727166053), rmwmzeytt.kbmvfdysg(-508456546))
        Me.chkFormulas.Name = "chkFormulas"
        Me.chkFormulas.Size = New System.Drawing.Size(ytbxanikz.jjcwbejoz(1722611078), lbjcdxwky.iojbmeisp(-1359512712))
        Me.chkFormulas.TabIndex = qqmdtofun.vvtcmzazb(-1847869705)
        Me.chkFormulas.UseVisualStyleBackColor = jxsdbyehp.ogsokovqt(-1011542910) <> 0
        '
        'chkNombreEstruc
        '
        Me.chkNombreEstruc.AutoSize = qkwryqitl.qfczaleax(-774704018) <> 0
        Me.chkNombreEstruc.Location = New System.Drawing.Point(junpqpovm.chyicbmao(-594934839), ttzgdebbm.pmerwxdqx(-176427834))
        Me.chkNombreEstruc.Name = "chkNombreEstruc"
        Me.chkNombreEstruc.Size = New System.Drawing.Size(gegohrhmu.tqzpdwrxj(658301736), qkwryqitl.qfczaleax(-774704005))
        Me.chkNombreEstruc.TabIndex = shbqzqosw.ftfwgcxdk(1980270473)
        Me.chkNombreEstruc.UseVisualStyleBackColor = qqmdtofun.vvtcmzazb(-1847870175) <> 0
        '
        'Label74
        '
        Me.Label74.AutoSize = ttzgdebbm.pmerwxdqx(-176427735) <> 0
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(gwppfjxyr.bnuzfsvbs(378191724), lbjcdxwky.iojbmeisp(-1359512742))
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(zncolakzc.uyxyshhda(-2086211817), ttzgdebbm.pmerwxdqx(-176427739))
        Me.Label74.TabIndex = zjnvdvwuc.vmvadbgzz(-1627186118)
        Me.Label74.Text = "Nombre a la estructura"
        '
        'chkLoteProd
        '
        Me.chkLoteProd.AutoSize = wsetlokwc.ycevuwuzx(-1408418038) <> 0
        Me.chkLoteProd.Location = New System.Drawing.Point(kwdepctcq.buqiowzgc(-890897449), fjcgwoszf.fhuxbfaga(1870152377))
        Me.chkLoteProd.Name = "chkLoteProd"
        Me.chkLoteProd.Size = New System.Drawing.Size(vymebawbs.tfeshxlni(677336972), vzctcqygi.fbswqwork(-1024661545))
        Me.chkLoteProd.TabIndex = cyztmlkwi.rhjtxcryb(-467027967)
        Me.chkLoteProd.UseVisualStyleBackColor = zrnuubnfo.hruzatmcl(-1650827510) <> 0
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(trogghziu.vivbivcuf(881752126), rgbzdlglu.wqeawviae(1008511736))
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(iupgjntqt.jefbrghqi(-81437856), fjcgwoszf.fhuxbfaga(1870152356))
        Me.Label67.TabIndex = qrbkhswxc.nnvkfffoj(981906623)
        Me.Label67.Text = "Solicitar lote productivo de entrega"
        '
        'lblTexto
        '
        Me.lblTexto.BackColor = System.Drawing.Color.Transparent
        Me.lblTexto.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTexto.Location = New System.Drawing.Point(zooulscnu.oxlrripkr(1436242999), wsetlokwc.ycevuwuzx(-1408417861))
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(ybjyfsxvj.soirotqrw(-760657952), nmfwefmoy.jcuryqrdg(1869483515))
        Me.lblTexto.TabIndex = shbqzqosw.ftfwgcxdk(1980270477)
        Me.lblTexto.Text = "Nota: Los cálculos de costos e inventario se tomarán en base a los decimales del " &
    "Sistema Administrativo"
        '
        'chkDecimalProd
        '
        Me.chkDecimalProd.AutoSize = yqsjjmwcj.jgahqudth(1768944483) <> 0
        Me.chkDecimalProd.Location = New System.Drawing.Point(zooulscnu.oxlrripkr(1436243408), ttzgdebbm.pmerwxdqx(-176427716))
        Me.chkDecimalProd.Name = "chkDecimalProd"
        Me.chkDecimalProd.Size = New System.Drawing.Size(pxwutykyn.nqxfypvdc(556215319), lickqikkb.rxjojqfgm(2058735771))
        Me.chkDecimalProd.TabIndex = yptghjfhg.cayauceqa(-925947194)
        Me.chkDecimalProd.UseVisualStyleBackColor = jxsdbyehp.ogsokovqt(-1011542910) <> 0
        '
        'Label30
        '
        Me.Label30.AutoSize = vsabessao.pinbhzjnx(-662823094) <> 0
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(fkcuyphid.iqrplkqgt(-1887090995), lkuufbgcw.rkqvqqfqq(1347181866))
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(ypfozjagq.zxqudsvis(-1141490459), vzctcqygi.fbswqwork(-1024661592))
        Me.Label30.TabIndex = jxsdbyehp.ogsokovqt(-1011542989)
        Me.Label30.Text = "Rango de desviación"
        '
        'chkRangoDesv
        '
        Me.chkRangoDesv.AutoSize = qrbkhswxc.nnvkfffoj(981906637) <> 0
        Me.chkRangoDesv.Location = New System.Drawing.Point(eadcctgxl.beseeeywc(709267523), iraoqpexb.qhuvonmxn(-1885195416))
        Me.chkRangoDesv.Name = "chkRangoDesv"
        Me.chkRangoDesv.Size = New System.Drawing.Size(kngnayqka.icaolijmn(1345040642), whzzjuxqg.lwqakojyc(-218803879))
        Me.chkRangoDesv.TabIndex = npzudocoz.xugfvkhlc(-193033164)
        Me.chkRangoDesv.UseVisualStyleBackColor = gegohrhmu.tqzpdwrxj(658301758) <> 0
        '
        'nuddecimales
        '
        Me.nuddecimales.Location = New System.Drawing.Point(lickqikkb.rxjojqfgm(2058736235), zncolakzc.uyxyshhda(-2086212424))
        Dim maximoDecimales As Integer() = New Integer(yptghjfhg.cayauceqa(-925947277) - 1) {}
        maximoDecimales(ttzgdebbm.pmerwxdqx(-176427754)) = gbyhyfvfp.jqasqtees(775117602)
        Me.nuddecimales.Maximum = New Decimal(maximoDecimales)
        Me.nuddecimales.Name = "nuddecimales"
        Me.nuddecimales.Size = New System.Drawing.Size(aqvmbadwl.ulihbavez(-424346080), vzctcqygi.fbswqwork(-1024661551))
        Me.nuddecimales.TabIndex = ztlgmfqzt.dadjpqgpa(1470719722)
        Me.nuddecimales.TextAlign = CType(zdvtejamj.aswkjhhaf(1992141291), System.Windows.Forms.HorizontalAlignment)
        '
        'lbldecimal
        '
        Me.lbldecimal.AutoSize = vpnvhxyjy.xgigdsezk(989559384) <> 0
        Me.lbldecimal.BackColor = System.Drawing.Color.Transparent
        Me.lbldecimal.Location = New System.Drawing.Point(iazawbref.rmfciayff(912553462), yptghjfhg.cayauceqa(-925947263))
        Me.lbldecimal.Name = "lbldecimal"
        Me.lbldecimal.Size = New System.Drawing.Size(twphkqrjj.ufsijbety(-1842954642), twphkqrjj.ufsijbety(-1842954725))
        Me.lbldecimal.TabIndex = wzzyrgmmz.evoggrnms(961733057)
        Me.lbldecimal.Text = "Decimales"
        '
        'chkCartaAprob
        '
        Me.chkCartaAprob.AutoSize = yqsjjmwcj.jgahqudth(1768944483) <> 0
        Me.chkCartaAprob.Location = New System.Drawing.Point(hehpvyadq.tdtsddlfc(-266542210), eadcctgxl.beseeeywc(709271333))
        Me.chkCartaAprob.Name = "chkCartaAprob"
        Me.chkCartaAprob.Size = New System.Drawing.Size(vzctcqygi.fbswqwork(-1024661546), zncolakzc.uyxyshhda(-2086212429))
        Me.chkCartaAprob.TabIndex = ztlgmfqzt.dadjpqgpa(1470719720)
        Me.chkCartaAprob.UseVisualStyleBackColor = xeyntlekc.xidvhabkp(300797475) <> 0
        Me.chkCartaAprob.Visible = vymebawbs.tfeshxlni(677336987) <> 0
        '
        'Label17
        '
        Me.Label17.AutoSize = fdyzikats.vadcbgeup(728661794) <> 0
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(ztlgmfqzt.dadjpqgpa(1470719617), yptghjfhg.cayauceqa(-925947276))
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(bmmibyune.klwsjprpb(-1491482013), jxsdbyehp.ogsokovqt(-1011542898))
        Me.Label17.TabIndex = lbjcdxwky.iojbmeisp(-1359512726)
        Me.Label17.Text = "Revisar estructura"
        '
        'Label18
        '
        Me.Label18.AutoSize = kwdepctcq.buqiowzgc(-890897426) <> 0
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(vpnvhxyjy.xgigdsezk(989559458), junpqpovm.chyicbmao(-594934849))
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(nmfwefmoy.jcuryqrdg(1869483268), dmqjuzmzl.fcgpgfnpb(-400113118))
        Me.Label18.TabIndex = gwppfjxyr.bnuzfsvbs(378191688)
        Me.Label18.Text = "Revisar Carta de Aprobación"
        Me.Label18.Visible = rgevveyxo.nnodjwwnm(971234950) <> 0
        '
        'chkEstructura
        '
        Me.chkEstructura.AutoSize = lickqikkb.rxjojqfgm(2058735780) <> 0
        Me.chkEstructura.Enabled = rgbzdlglu.wqeawviae(1008511638) <> 0
        Me.chkEstructura.Location = New System.Drawing.Point(kmfnqqauy.edkuklpgq(-1412999683), zrdelbchs.xemmqopiq(765856678))
        Me.chkEstructura.Name = "chkEstructura"
        Me.chkEstructura.Size = New System.Drawing.Size(ytsgujnjf.iwhuxvmyb(2139484845), chcismzbv.cvghyngyd(-165766715))
        Me.chkEstructura.TabIndex = jxsdbyehp.ogsokovqt(-1011542910)
        Me.chkEstructura.UseVisualStyleBackColor = dubiwluin.ptufntlqk(-655807756) <> 0
        '
        'dgvCatIngenieria
        '
        Me.dgvCatIngenieria.AllowUserToAddRows = zrnuubnfo.hruzatmcl(-1650827509) <> 0
        Me.dgvCatIngenieria.AllowUserToDeleteRows = zncolakzc.uyxyshhda(-2086212475) <> 0
        Me.dgvCatIngenieria.AllowUserToResizeColumns = trogghziu.vivbivcuf(881754051) <> 0
        Me.dgvCatIngenieria.AllowUserToResizeRows = unkpijqta.azncfocmn(-2118915581) <> 0
        Me.dgvCatIngenieria.BackgroundColor = System.Drawing.Color.White
        Me.dgvCatIngenieria.BorderStyle = CType(ytsgujnjf.iwhuxvmyb(2139484862), System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle64.Alignment = CType(fjcgwoszf.fhuxbfaga(1870152361), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle64.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(kwdepctcq.buqiowzgc(-890897427), System.Drawing.FontStyle), CType(eiucgrdqk.bsdepmzwn(-2137020077), System.Drawing.GraphicsUnit), CType(lbjcdxwky.iojbmeisp(-1359512726), Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle64.WrapMode = CType(cyztmlkwi.rhjtxcryb(-467027500), System.Windows.Forms.DataGridViewTriState)
        Me.dgvCatIngenieria.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle64
        Me.dgvCatIngenieria.ColumnHeadersHeightSizeMode = CType(zncolakzc.uyxyshhda(-2086212473), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
    End Sub

End Class
