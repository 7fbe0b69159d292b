''' <summary>
''' ConstantsNN y NumbersNN son otros nombres de las clases de CyvaFenX.dll (ObviLio): cada
''' Decode pasa su argumento a la clase que representa, sin resolver nada aquí.
''' </summary>
Public Class Constants01
    ''' <summary>
    ''' Decode hands valor to one named method and returns that method's result unchanged. Each
    ''' NumbersNN class below makes the same call as one ConstantsNN class, and Constants25 is the
    ''' only class with no twin. Numbers99.Decode makes the identical call to this one, so either
    ''' class can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ytbxanikz.jjcwbejoz(valor)
    End Function
End Class
Public Class Constants02
    ''' <summary>
    ''' Identical call to Numbers98.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return chcismzbv.cvghyngyd(valor)
    End Function
End Class
Public Class Constants03
    ''' <summary>
    ''' Identical call to Numbers27.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iazawbref.rmfciayff(valor)
    End Function
End Class
Public Class Constants04
    ''' <summary>
    ''' Identical call to Numbers48.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lbjcdxwky.iojbmeisp(valor)
    End Function
End Class
Public Class Constants05
    ''' <summary>
    ''' Identical call to Numbers65.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zooihptfx.jfavazaqv(valor)
    End Function
End Class
Public Class Constants06
    ''' <summary>
    ''' Identical call to Numbers25.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kwdepctcq.buqiowzgc(valor)
    End Function
End Class
Public Class Constants07
    ''' <summary>
    ''' Identical call to Numbers95.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return fkcuyphid.iqrplkqgt(valor)
    End Function
End Class
Public Class Constants08
    ''' <summary>
    ''' Identical call to Numbers34.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return dmqjuzmzl.fcgpgfnpb(valor)
    End Function
End Class
Public Class Constants09
    ''' <summary>
    ''' Identical call to Numbers66.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return elaecckcb.mkheyhxby(valor)
    End Function
End Class
Public Class Constants10
    ''' <summary>
    ''' Identical call to Numbers37.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lickqikkb.rxjojqfgm(valor)
    End Function
End Class
Public Class Constants11
    ''' <summary>
    ''' Identical call to Numbers67.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return trogghziu.vivbivcuf(valor)
    End Function
End Class
Public Class Constants12
    ''' <summary>
    ''' Identical call to Numbers23.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return whzzjuxqg.lwqakojyc(valor)
    End Function
End Class
Public Class Constants13
    ''' <summary>
    ''' Identical call to Numbers32.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rgevveyxo.nnodjwwnm(valor)
    End Function
End Class
Public Class Constants14
    ''' <summary>
    ''' Identical call to Numbers56.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rykqojrez.hpftnsmwm(valor)
    End Function
End Class
Public Class Constants15
    ''' <summary>
    ''' Identical call to Numbers83.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ybjyfsxvj.soirotqrw(valor)
    End Function
End Class
Public Class Constants16
    ''' <summary>
    ''' Identical call to Numbers10.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zooulscnu.oxlrripkr(valor)
    End Function
End Class
Public Class Constants17
    ''' <summary>
    ''' Identical call to Numbers54.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qqmdtofun.vvtcmzazb(valor)
    End Function
End Class
Public Class Constants18
    ''' <summary>
    ''' Identical call to Numbers86.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return hndugjphd.qtecqtrso(valor)
    End Function
End Class
Public Class Constants19
    ''' <summary>
    ''' Identical call to Numbers84.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return enyrqfxnx.wtdszdmay(valor)
    End Function
End Class
Public Class Constants20
    ''' <summary>
    ''' Identical call to Numbers49.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return mgpbjmkqz.sbcmgpbyn(valor)
    End Function
End Class
Public Class Constants21
    ''' <summary>
    ''' Identical call to Numbers78.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gegohrhmu.tqzpdwrxj(valor)
    End Function
End Class
Public Class Constants22
    ''' <summary>
    ''' Identical call to Numbers90.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return usyfqvtun.hjcfynouq(valor)
    End Function
End Class
Public Class Constants23
    ''' <summary>
    ''' Identical call to Numbers29.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return nmfwefmoy.jcuryqrdg(valor)
    End Function
End Class
Public Class Constants24
    ''' <summary>
    ''' Identical call to Numbers08.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return wzzyrgmmz.evoggrnms(valor)
    End Function
End Class
Public Class Constants25
    ''' <summary>
    ''' No NumbersNN class calls this method, so Constants25 is the only way to reach it from here.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return uigeejoyx.kcujcruas(valor)
    End Function
End Class
Public Class Constants26
    ''' <summary>
    ''' Identical call to Numbers06.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return imrakrpmo.qvtpewkse(valor)
    End Function
End Class
Public Class Constants27
    ''' <summary>
    ''' Identical call to Numbers88.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zrnuubnfo.hruzatmcl(valor)
    End Function
End Class
Public Class Constants28
    ''' <summary>
    ''' Identical call to Numbers38.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return fjcgwoszf.fhuxbfaga(valor)
    End Function
End Class
Public Class Constants29
    ''' <summary>
    ''' Identical call to Numbers12.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return xeyntlekc.xidvhabkp(valor)
    End Function
End Class
Public Class Constants30
    ''' <summary>
    ''' Identical call to Numbers68.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return hkyczvsil.oszobgsjq(valor)
    End Function
End Class
Public Class Constants31
    ''' <summary>
    ''' Identical call to Numbers14.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iraoqpexb.qhuvonmxn(valor)
    End Function
End Class
Public Class Constants32
    ''' <summary>
    ''' Identical call to Numbers16.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kyvptfofd.tufzcbkyg(valor)
    End Function
End Class
Public Class Constants33
    ''' <summary>
    ''' Identical call to Numbers79.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return cgtelwjhp.ztopjsrwa(valor)
    End Function
End Class
Public Class Constants34
    ''' <summary>
    ''' Identical call to Numbers73.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gwppfjxyr.bnuzfsvbs(valor)
    End Function
End Class
Public Class Constants35
    ''' <summary>
    ''' Identical call to Numbers35.Decode, one of the few pairs that share their number.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return meryshpus.qtgevcvhy(valor)
    End Function
End Class
Public Class Constants36
    ''' <summary>
    ''' Identical call to Numbers51.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kmfnqqauy.edkuklpgq(valor)
    End Function
End Class
Public Class Constants37
    ''' <summary>
    ''' Identical call to Numbers59.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return uuwxrmrjp.xduvcsgqn(valor)
    End Function
End Class
Public Class Constants38
    ''' <summary>
    ''' Identical call to Numbers26.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return yptghjfhg.cayauceqa(valor)
    End Function
End Class
Public Class Constants39
    ''' <summary>
    ''' Identical call to Numbers18.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return myugogojf.cjsbwnqxs(valor)
    End Function
End Class
Public Class Constants40
    ''' <summary>
    ''' Identical call to Numbers57.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ttzgdebbm.pmerwxdqx(valor)
    End Function
End Class
Public Class Constants41
    ''' <summary>
    ''' Identical call to Numbers87.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rmwmzeytt.kbmvfdysg(valor)
    End Function
End Class
Public Class Constants42
    ''' <summary>
    ''' Identical call to Numbers93.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return pytdnaxrh.bstagbpio(valor)
    End Function
End Class
Public Class Constants43
    ''' <summary>
    ''' Identical call to Numbers80.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return htxtbqrpb.xomkorlwh(valor)
    End Function
End Class
Public Class Constants44
    ''' <summary>
    ''' Identical call to Numbers69.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return eadcctgxl.beseeeywc(valor)
    End Function
End Class
Public Class Constants45
    ''' <summary>
    ''' Identical call to Numbers46.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ztlgmfqzt.dadjpqgpa(valor)
    End Function
End Class
Public Class Constants46
    ''' <summary>
    ''' Identical call to Numbers97.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return xdgeowhfl.jkaqnveft(valor)
    End Function
End Class
Public Class Constants47
    ''' <summary>
    ''' Identical call to Numbers47.Decode, one of the few pairs that share their number.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rgbzdlglu.wqeawviae(valor)
    End Function
End Class
Public Class Constants48
    ''' <summary>
    ''' Identical call to Numbers70.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ojdzsvdcz.aysxhdxrt(valor)
    End Function
End Class
Public Class Constants49
    ''' <summary>
    ''' Identical call to Numbers28.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rytkzkahk.kzbkicogf(valor)
    End Function
End Class
Public Class Constants50
    ''' <summary>
    ''' Identical call to Numbers41.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ypfozjagq.zxqudsvis(valor)
    End Function
End Class
Public Class Constants51
    ''' <summary>
    ''' Identical call to Numbers94.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zncolakzc.uyxyshhda(valor)
    End Function
End Class
Public Class Constants52
    ''' <summary>
    ''' Identical call to Numbers61.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return junpqpovm.chyicbmao(valor)
    End Function
End Class
Public Class Constants53
    ''' <summary>
    ''' Identical call to Numbers82.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return npzudocoz.xugfvkhlc(valor)
    End Function
End Class
Public Class Constants54
    ''' <summary>
    ''' Identical call to Numbers44.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kngnayqka.icaolijmn(valor)
    End Function
End Class
Public Class Constants55
    ''' <summary>
    ''' Identical call to Numbers55.Decode, one of the few pairs that share their number.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return fdyzikats.vadcbgeup(valor)
    End Function
End Class
Public Class Constants56
    ''' <summary>
    ''' Identical call to Numbers71.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return pxwutykyn.nqxfypvdc(valor)
    End Function
End Class
Public Class Constants57
    ''' <summary>
    ''' Identical call to Numbers24.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return laqfajaig.wxeacymuk(valor)
    End Function
End Class
Public Class Constants58
    ''' <summary>
    ''' Identical call to Numbers92.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vsabessao.pinbhzjnx(valor)
    End Function
End Class
Public Class Constants59
    ''' <summary>
    ''' Identical call to Numbers52.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return idpfxozoa.teazfctbz(valor)
    End Function
End Class
Public Class Constants60
    ''' <summary>
    ''' Identical call to Numbers40.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ykcndzuzj.kudzhoibe(valor)
    End Function
End Class
Public Class Constants61
    ''' <summary>
    ''' Identical call to Numbers36.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zjnvdvwuc.vmvadbgzz(valor)
    End Function
End Class
Public Class Constants62
    ''' <summary>
    ''' Identical call to Numbers30.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return aijtxtbxh.ggrulbyao(valor)
    End Function
End Class
Public Class Constants63
    ''' <summary>
    ''' Identical call to Numbers63.Decode, one of the few pairs that share their number.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gbyhyfvfp.jqasqtees(valor)
    End Function
End Class
Public Class Constants64
    ''' <summary>
    ''' Identical call to Numbers72.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return unkpijqta.azncfocmn(valor)
    End Function
End Class
Public Class Constants65
    ''' <summary>
    ''' Identical call to Numbers74.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vymebawbs.tfeshxlni(valor)
    End Function
End Class
Public Class Constants66
    ''' <summary>
    ''' Identical call to Numbers76.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return pminguudz.gckpmwovb(valor)
    End Function
End Class
Public Class Constants67
    ''' <summary>
    ''' Identical call to Numbers33.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vpnvhxyjy.xgigdsezk(valor)
    End Function
End Class
Public Class Constants68
    ''' <summary>
    ''' Identical call to Numbers81.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return npshqgdiq.qerpbwpkb(valor)
    End Function
End Class
Public Class Constants69
    ''' <summary>
    ''' Identical call to Numbers31.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return shbqzqosw.ftfwgcxdk(valor)
    End Function
End Class
Public Class Constants70
    ''' <summary>
    ''' Identical call to Numbers96.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return nmsvoutmz.mpcauaset(valor)
    End Function
End Class
Public Class Constants71
    ''' <summary>
    ''' Identical call to Numbers01.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ishhkkcaz.lhltnukbr(valor)
    End Function
End Class
Public Class Constants72
    ''' <summary>
    ''' Identical call to Numbers07.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return aqvmbadwl.ulihbavez(valor)
    End Function
End Class
Public Class Constants73
    ''' <summary>
    ''' Identical call to Numbers50.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return hehpvyadq.tdtsddlfc(valor)
    End Function
End Class
Public Class Constants74
    ''' <summary>
    ''' Identical call to Numbers22.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lkuufbgcw.rkqvqqfqq(valor)
    End Function
End Class
Public Class Constants75
    ''' <summary>
    ''' Identical call to Numbers21.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vwegasvoz.mtpjuzpck(valor)
    End Function
End Class
Public Class Constants76
    ''' <summary>
    ''' Identical call to Numbers20.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return eiucgrdqk.bsdepmzwn(valor)
    End Function
End Class
Public Class Constants77
    ''' <summary>
    ''' Identical call to Numbers60.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return snrktospe.hfrhdpcnj(valor)
    End Function
End Class
Public Class Constants78
    ''' <summary>
    ''' Identical call to Numbers13.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return tqgeethxt.qmoqubggu(valor)
    End Function
End Class
Public Class Constants79
    ''' <summary>
    ''' Identical call to Numbers45.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gyhfhztis.akbhrjovg(valor)
    End Function
End Class
Public Class Constants80
    ''' <summary>
    ''' Identical call to Numbers77.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qnzyfoqnu.nscvgtyst(valor)
    End Function
End Class
Public Class Constants81
    ''' <summary>
    ''' Identical call to Numbers17.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return yqsjjmwcj.jgahqudth(valor)
    End Function
End Class
Public Class Constants82
    ''' <summary>
    ''' Identical call to Numbers85.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return twphkqrjj.ufsijbety(valor)
    End Function
End Class
Public Class Constants83
    ''' <summary>
    ''' Identical call to Numbers19.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return wsetlokwc.ycevuwuzx(valor)
    End Function
End Class
Public Class Constants84
    ''' <summary>
    ''' Identical call to Numbers02.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return dubiwluin.ptufntlqk(valor)
    End Function
End Class
Public Class Constants85
    ''' <summary>
    ''' Identical call to Numbers03.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return cyztmlkwi.rhjtxcryb(valor)
    End Function
End Class
Public Class Constants86
    ''' <summary>
    ''' Identical call to Numbers04.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return jxsdbyehp.ogsokovqt(valor)
    End Function
End Class
Public Class Constants87
    ''' <summary>
    ''' Identical call to Numbers64.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gwcxaoohe.uspwrozcm(valor)
    End Function
End Class
Public Class Constants88
    ''' <summary>
    ''' Identical call to Numbers09.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iupgjntqt.jefbrghqi(valor)
    End Function
End Class
Public Class Constants89
    ''' <summary>
    ''' Identical call to Numbers42.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zdvtejamj.aswkjhhaf(valor)
    End Function
End Class
Public Class Constants90
    ''' <summary>
    ''' Identical call to Numbers75.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lofnaqyri.wzbkwtuov(valor)
    End Function
End Class
Public Class Constants91
    ''' <summary>
    ''' Identical call to Numbers58.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qkwryqitl.qfczaleax(valor)
    End Function
End Class
Public Class Constants92
    ''' <summary>
    ''' Identical call to Numbers89.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vzctcqygi.fbswqwork(valor)
    End Function
End Class
Public Class Constants93
    ''' <summary>
    ''' Identical call to Numbers91.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return bmmibyune.klwsjprpb(valor)
    End Function
End Class
Public Class Constants94
    ''' <summary>
    ''' Identical call to Numbers43.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ygtlissva.coetgspau(valor)
    End Function
End Class
Public Class Constants95
    ''' <summary>
    ''' Identical call to Numbers15.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qrbkhswxc.nnvkfffoj(valor)
    End Function
End Class
Public Class Constants96
    ''' <summary>
    ''' Identical call to Numbers53.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return agkdwgdrj.bbllbjhff(valor)
    End Function
End Class
Public Class Constants97
    ''' <summary>
    ''' Identical call to Numbers39.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zrdelbchs.xemmqopiq(valor)
    End Function
End Class
Public Class Constants98
    ''' <summary>
    ''' Identical call to Numbers62.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iagzqmkzi.inkcqwfpq(valor)
    End Function
End Class
Public Class Constants99
    ''' <summary>
    ''' Identical call to Numbers11.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ytsgujnjf.iwhuxvmyb(valor)
    End Function
End Class
Public Class Constants100
    ''' <summary>
    ''' Identical call to Numbers05.Decode, so either can replace the other.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zzaljqypb.zoqjpvjea(valor)
    End Function
End Class
Public Class Numbers01
    ''' <summary>
    ''' Each NumbersNN Decode repeats the call of one ConstantsNN Decode, usually with a different
    ''' number, so the 99 Numbers classes reach 99 of the 100 Constants targets. This one matches
    ''' Constants71.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ishhkkcaz.lhltnukbr(valor)
    End Function
End Class
Public Class Numbers02
    ''' <summary>
    ''' Identical call to Constants84.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return dubiwluin.ptufntlqk(valor)
    End Function
End Class
Public Class Numbers03
    ''' <summary>
    ''' Identical call to Constants85.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return cyztmlkwi.rhjtxcryb(valor)
    End Function
End Class
Public Class Numbers04
    ''' <summary>
    ''' Identical call to Constants86.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return jxsdbyehp.ogsokovqt(valor)
    End Function
End Class
Public Class Numbers05
    ''' <summary>
    ''' Identical call to Constants100.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zzaljqypb.zoqjpvjea(valor)
    End Function
End Class
Public Class Numbers06
    ''' <summary>
    ''' Identical call to Constants26.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return imrakrpmo.qvtpewkse(valor)
    End Function
End Class
Public Class Numbers07
    ''' <summary>
    ''' Identical call to Constants72.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return aqvmbadwl.ulihbavez(valor)
    End Function
End Class
Public Class Numbers08
    ''' <summary>
    ''' Identical call to Constants24.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return wzzyrgmmz.evoggrnms(valor)
    End Function
End Class
Public Class Numbers09
    ''' <summary>
    ''' Identical call to Constants88.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iupgjntqt.jefbrghqi(valor)
    End Function
End Class
Public Class Numbers10
    ''' <summary>
    ''' Identical call to Constants16.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zooulscnu.oxlrripkr(valor)
    End Function
End Class
Public Class Numbers11
    ''' <summary>
    ''' Identical call to Constants99.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ytsgujnjf.iwhuxvmyb(valor)
    End Function
End Class
Public Class Numbers12
    ''' <summary>
    ''' Identical call to Constants29.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return xeyntlekc.xidvhabkp(valor)
    End Function
End Class
Public Class Numbers13
    ''' <summary>
    ''' Identical call to Constants78.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return tqgeethxt.qmoqubggu(valor)
    End Function
End Class
Public Class Numbers14
    ''' <summary>
    ''' Identical call to Constants31.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iraoqpexb.qhuvonmxn(valor)
    End Function
End Class
Public Class Numbers15
    ''' <summary>
    ''' Identical call to Constants95.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qrbkhswxc.nnvkfffoj(valor)
    End Function
End Class
Public Class Numbers16
    ''' <summary>
    ''' Identical call to Constants32.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kyvptfofd.tufzcbkyg(valor)
    End Function
End Class
Public Class Numbers17
    ''' <summary>
    ''' Identical call to Constants81.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return yqsjjmwcj.jgahqudth(valor)
    End Function
End Class
Public Class Numbers18
    ''' <summary>
    ''' Identical call to Constants39.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return myugogojf.cjsbwnqxs(valor)
    End Function
End Class
Public Class Numbers19
    ''' <summary>
    ''' Identical call to Constants83.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return wsetlokwc.ycevuwuzx(valor)
    End Function
End Class
Public Class Numbers20
    ''' <summary>
    ''' Identical call to Constants76.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return eiucgrdqk.bsdepmzwn(valor)
    End Function
End Class
Public Class Numbers21
    ''' <summary>
    ''' Identical call to Constants75.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vwegasvoz.mtpjuzpck(valor)
    End Function
End Class
Public Class Numbers22
    ''' <summary>
    ''' Identical call to Constants74.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lkuufbgcw.rkqvqqfqq(valor)
    End Function
End Class
Public Class Numbers23
    ''' <summary>
    ''' Identical call to Constants12.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return whzzjuxqg.lwqakojyc(valor)
    End Function
End Class
Public Class Numbers24
    ''' <summary>
    ''' Identical call to Constants57.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return laqfajaig.wxeacymuk(valor)
    End Function
End Class
Public Class Numbers25
    ''' <summary>
    ''' Identical call to Constants06.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kwdepctcq.buqiowzgc(valor)
    End Function
End Class
Public Class Numbers26
    ''' <summary>
    ''' Identical call to Constants38.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return yptghjfhg.cayauceqa(valor)
    End Function
End Class
Public Class Numbers27
    ''' <summary>
    ''' Identical call to Constants03.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iazawbref.rmfciayff(valor)
    End Function
End Class
Public Class Numbers28
    ''' <summary>
    ''' Identical call to Constants49.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rytkzkahk.kzbkicogf(valor)
    End Function
End Class
Public Class Numbers29
    ''' <summary>
    ''' Identical call to Constants23.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return nmfwefmoy.jcuryqrdg(valor)
    End Function
End Class
Public Class Numbers30
    ''' <summary>
    ''' Identical call to Constants62.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return aijtxtbxh.ggrulbyao(valor)
    End Function
End Class
Public Class Numbers31
    ''' <summary>
    ''' Identical call to Constants69.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return shbqzqosw.ftfwgcxdk(valor)
    End Function
End Class
Public Class Numbers32
    ''' <summary>
    ''' Identical call to Constants13.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rgevveyxo.nnodjwwnm(valor)
    End Function
End Class
Public Class Numbers33
    ''' <summary>
    ''' Identical call to Constants67.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vpnvhxyjy.xgigdsezk(valor)
    End Function
End Class
Public Class Numbers34
    ''' <summary>
    ''' Identical call to Constants08.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return dmqjuzmzl.fcgpgfnpb(valor)
    End Function
End Class
Public Class Numbers35
    ''' <summary>
    ''' Identical call to Constants35.Decode, the same number on both sides.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return meryshpus.qtgevcvhy(valor)
    End Function
End Class
Public Class Numbers36
    ''' <summary>
    ''' Identical call to Constants61.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zjnvdvwuc.vmvadbgzz(valor)
    End Function
End Class
Public Class Numbers37
    ''' <summary>
    ''' Identical call to Constants10.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lickqikkb.rxjojqfgm(valor)
    End Function
End Class
Public Class Numbers38
    ''' <summary>
    ''' Identical call to Constants28.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return fjcgwoszf.fhuxbfaga(valor)
    End Function
End Class
Public Class Numbers39
    ''' <summary>
    ''' Identical call to Constants97.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zrdelbchs.xemmqopiq(valor)
    End Function
End Class
Public Class Numbers40
    ''' <summary>
    ''' Identical call to Constants60.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ykcndzuzj.kudzhoibe(valor)
    End Function
End Class
Public Class Numbers41
    ''' <summary>
    ''' Identical call to Constants50.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ypfozjagq.zxqudsvis(valor)
    End Function
End Class
Public Class Numbers42
    ''' <summary>
    ''' Identical call to Constants89.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zdvtejamj.aswkjhhaf(valor)
    End Function
End Class
Public Class Numbers43
    ''' <summary>
    ''' Identical call to Constants94.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ygtlissva.coetgspau(valor)
    End Function
End Class
Public Class Numbers44
    ''' <summary>
    ''' Identical call to Constants54.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kngnayqka.icaolijmn(valor)
    End Function
End Class
Public Class Numbers45
    ''' <summary>
    ''' Identical call to Constants79.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gyhfhztis.akbhrjovg(valor)
    End Function
End Class
Public Class Numbers46
    ''' <summary>
    ''' Identical call to Constants45.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ztlgmfqzt.dadjpqgpa(valor)
    End Function
End Class
Public Class Numbers47
    ''' <summary>
    ''' Identical call to Constants47.Decode, the same number on both sides.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rgbzdlglu.wqeawviae(valor)
    End Function
End Class
Public Class Numbers48
    ''' <summary>
    ''' Identical call to Constants04.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lbjcdxwky.iojbmeisp(valor)
    End Function
End Class
Public Class Numbers49
    ''' <summary>
    ''' Identical call to Constants20.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return mgpbjmkqz.sbcmgpbyn(valor)
    End Function
End Class
Public Class Numbers50
    ''' <summary>
    ''' Identical call to Constants73.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return hehpvyadq.tdtsddlfc(valor)
    End Function
End Class
Public Class Numbers51
    ''' <summary>
    ''' Identical call to Constants36.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return kmfnqqauy.edkuklpgq(valor)
    End Function
End Class
Public Class Numbers52
    ''' <summary>
    ''' Identical call to Constants59.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return idpfxozoa.teazfctbz(valor)
    End Function
End Class
Public Class Numbers53
    ''' <summary>
    ''' Identical call to Constants96.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return agkdwgdrj.bbllbjhff(valor)
    End Function
End Class
Public Class Numbers54
    ''' <summary>
    ''' Identical call to Constants17.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qqmdtofun.vvtcmzazb(valor)
    End Function
End Class
Public Class Numbers55
    ''' <summary>
    ''' Identical call to Constants55.Decode, the same number on both sides.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return fdyzikats.vadcbgeup(valor)
    End Function
End Class
Public Class Numbers56
    ''' <summary>
    ''' Identical call to Constants14.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rykqojrez.hpftnsmwm(valor)
    End Function
End Class
Public Class Numbers57
    ''' <summary>
    ''' Identical call to Constants40.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ttzgdebbm.pmerwxdqx(valor)
    End Function
End Class
Public Class Numbers58
    ''' <summary>
    ''' Identical call to Constants91.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qkwryqitl.qfczaleax(valor)
    End Function
End Class
Public Class Numbers59
    ''' <summary>
    ''' Identical call to Constants37.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return uuwxrmrjp.xduvcsgqn(valor)
    End Function
End Class
Public Class Numbers60
    ''' <summary>
    ''' Identical call to Constants77.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return snrktospe.hfrhdpcnj(valor)
    End Function
End Class
Public Class Numbers61
    ''' <summary>
    ''' Identical call to Constants52.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return junpqpovm.chyicbmao(valor)
    End Function
End Class
Public Class Numbers62
    ''' <summary>
    ''' Identical call to Constants98.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return iagzqmkzi.inkcqwfpq(valor)
    End Function
End Class
Public Class Numbers63
    ''' <summary>
    ''' Identical call to Constants63.Decode, the same number on both sides.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gbyhyfvfp.jqasqtees(valor)
    End Function
End Class
Public Class Numbers64
    ''' <summary>
    ''' Identical call to Constants87.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gwcxaoohe.uspwrozcm(valor)
    End Function
End Class
Public Class Numbers65
    ''' <summary>
    ''' Identical call to Constants05.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zooihptfx.jfavazaqv(valor)
    End Function
End Class
Public Class Numbers66
    ''' <summary>
    ''' Identical call to Constants09.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return elaecckcb.mkheyhxby(valor)
    End Function
End Class
Public Class Numbers67
    ''' <summary>
    ''' Identical call to Constants11.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return trogghziu.vivbivcuf(valor)
    End Function
End Class
Public Class Numbers68
    ''' <summary>
    ''' Identical call to Constants30.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return hkyczvsil.oszobgsjq(valor)
    End Function
End Class
Public Class Numbers69
    ''' <summary>
    ''' Identical call to Constants44.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return eadcctgxl.beseeeywc(valor)
    End Function
End Class
Public Class Numbers70
    ''' <summary>
    ''' Identical call to Constants48.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ojdzsvdcz.aysxhdxrt(valor)
    End Function
End Class
Public Class Numbers71
    ''' <summary>
    ''' Identical call to Constants56.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return pxwutykyn.nqxfypvdc(valor)
    End Function
End Class
Public Class Numbers72
    ''' <summary>
    ''' Identical call to Constants64.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return unkpijqta.azncfocmn(valor)
    End Function
End Class
Public Class Numbers73
    ''' <summary>
    ''' Identical call to Constants34.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gwppfjxyr.bnuzfsvbs(valor)
    End Function
End Class
Public Class Numbers74
    ''' <summary>
    ''' Identical call to Constants65.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vymebawbs.tfeshxlni(valor)
    End Function
End Class
Public Class Numbers75
    ''' <summary>
    ''' Identical call to Constants90.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return lofnaqyri.wzbkwtuov(valor)
    End Function
End Class
Public Class Numbers76
    ''' <summary>
    ''' Identical call to Constants66.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return pminguudz.gckpmwovb(valor)
    End Function
End Class
Public Class Numbers77
    ''' <summary>
    ''' Identical call to Constants80.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return qnzyfoqnu.nscvgtyst(valor)
    End Function
End Class
Public Class Numbers78
    ''' <summary>
    ''' Identical call to Constants21.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return gegohrhmu.tqzpdwrxj(valor)
    End Function
End Class
Public Class Numbers79
    ''' <summary>
    ''' Identical call to Constants33.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return cgtelwjhp.ztopjsrwa(valor)
    End Function
End Class
Public Class Numbers80
    ''' <summary>
    ''' Identical call to Constants43.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return htxtbqrpb.xomkorlwh(valor)
    End Function
End Class
Public Class Numbers81
    ''' <summary>
    ''' Identical call to Constants68.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return npshqgdiq.qerpbwpkb(valor)
    End Function
End Class
Public Class Numbers82
    ''' <summary>
    ''' Identical call to Constants53.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return npzudocoz.xugfvkhlc(valor)
    End Function
End Class
Public Class Numbers83
    ''' <summary>
    ''' Identical call to Constants15.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ybjyfsxvj.soirotqrw(valor)
    End Function
End Class
Public Class Numbers84
    ''' <summary>
    ''' Identical call to Constants19.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return enyrqfxnx.wtdszdmay(valor)
    End Function
End Class
Public Class Numbers85
    ''' <summary>
    ''' Identical call to Constants82.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return twphkqrjj.ufsijbety(valor)
    End Function
End Class
Public Class Numbers86
    ''' <summary>
    ''' Identical call to Constants18.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return hndugjphd.qtecqtrso(valor)
    End Function
End Class
Public Class Numbers87
    ''' <summary>
    ''' Identical call to Constants41.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return rmwmzeytt.kbmvfdysg(valor)
    End Function
End Class
Public Class Numbers88
    ''' <summary>
    ''' Identical call to Constants27.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zrnuubnfo.hruzatmcl(valor)
    End Function
End Class
Public Class Numbers89
    ''' <summary>
    ''' Identical call to Constants92.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vzctcqygi.fbswqwork(valor)
    End Function
End Class
Public Class Numbers90
    ''' <summary>
    ''' Identical call to Constants22.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return usyfqvtun.hjcfynouq(valor)
    End Function
End Class
Public Class Numbers91
    ''' <summary>
    ''' Identical call to Constants93.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return bmmibyune.klwsjprpb(valor)
    End Function
End Class
Public Class Numbers92
    ''' <summary>
    ''' Identical call to Constants58.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return vsabessao.pinbhzjnx(valor)
    End Function
End Class
Public Class Numbers93
    ''' <summary>
    ''' Identical call to Constants42.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return pytdnaxrh.bstagbpio(valor)
    End Function
End Class
Public Class Numbers94
    ''' <summary>
    ''' Identical call to Constants51.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return zncolakzc.uyxyshhda(valor)
    End Function
End Class
Public Class Numbers95
    ''' <summary>
    ''' Identical call to Constants07.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return fkcuyphid.iqrplkqgt(valor)
    End Function
End Class
Public Class Numbers96
    ''' <summary>
    ''' Identical call to Constants70.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return nmsvoutmz.mpcauaset(valor)
    End Function
End Class
Public Class Numbers97
    ''' <summary>
    ''' Identical call to Constants46.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return xdgeowhfl.jkaqnveft(valor)
    End Function
End Class
Public Class Numbers98
    ''' <summary>
    ''' Identical call to Constants02.Decode.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return chcismzbv.cvghyngyd(valor)
    End Function
End Class
Public Class Numbers99
    ''' <summary>
    ''' Identical call to Constants01.Decode, which closes the set: every Constants target except
    ''' Constants25's has exactly one Numbers twin.
    ''' </summary>
    Public Shared Function Decode(valor As Integer) As Integer
        Return ytbxanikz.jjcwbejoz(valor)
    End Function
End Class
