/*
 * Gives the rest of the program a set of static entry points, one class and one method each, for
 * calling native exports of CyvaFenX.dll. Most classes carry their own DllImport of the export
 * that shares the method's name. The later classes instead forward to a static member of a
 * CyvaFenImport or CyvaFenNative class, passing the arguments through and returning the result
 * unchanged. Parameters are one int, two ints or none (one extra overload takes long), and results
 * are int, void or bool. No state is kept in managed code, so any required order of calls is set
 * by the callers and the DLL, not here.
 */
using System.Runtime.InteropServices;

// The classes that the code calls as class.method (9 letters each), joined to the protection
// runtime CyvaFenX.dll by name, in the form of TpInit.cs: the method is the export of the same
// name. Where TpInit.cs or CyvaFenAuth2.cs already declares that export, the class forwards to it.
// Nothing here holds or computes a value: without CyvaFenX.dll the first call throws
// DllNotFoundException.
public class agkdwgdrj { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int bbllbjhff(int x); }
/// <summary>
/// A void export with no arguments gives the caller nothing to test, so whether it did its work
/// cannot be checked from this side.
/// </summary>
public class ahtbtpgpr { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void ocpyqvndx(); }
/// <summary>
/// CallingConvention.StdCall has to match how the export was built when the process runs as 32-bit.
/// In a 64-bit process Windows has a single calling convention and this setting has no effect.
/// </summary>
public class aijtxtbxh { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ggrulbyao(int x); }
/// <summary>
/// The two ints are passed positionally as 32-bit values in declaration order, so swapping x and y
/// at a call site changes what the export receives.
/// </summary>
public class alcmocypt { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int sabxieazf(int x, int y); }
public class aqvmbadwl { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ulihbavez(int x); }
public class baocuvbil { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void lgalkfpnp(); }
public class bhtfbtuvu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void ljwoeeozm(); }
/// <summary>
/// Each extern is bound on its own first call, not when its class loads. A DLL that lacks only this
/// export therefore throws EntryPointNotFoundException from this method alone, while the other
/// bindings keep working.
/// </summary>
public class bmmibyune { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int klwsjprpb(int x); }
public class bnqgsjyik { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int kbrpclahj(int x, int y); }
public class btjjhgfjp { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int hzbbcfpvt(int x, int y); }
public class calgppqwb { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void elwxpdkze(); }
public class ccoqkxurf { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int rnluevphv(int x, int y); }
/// <summary>
/// The int result is the export's return value copied unchanged; nothing here gives meaning to its
/// values, so that meaning lives with the callers.
/// </summary>
public class cgtelwjhp { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ztopjsrwa(int x); }
public class chcismzbv { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int cvghyngyd(int x); }
public class chtxyldfb { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int rqdfjcujd(int x, int y); }
public class cjovpinzy { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void ivaeiqdwv(); }
public class cjseghxnt { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void ezbnhptnt(); }
public class cyztmlkwi { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int rhjtxcryb(int x); }
public class dhyrdtwew { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void llxceaqpf(); }
public class dmqjuzmzl { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int fcgpgfnpb(int x); }
public class dubiwluin { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ptufntlqk(int x); }
public class eadcctgxl { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int beseeeywc(int x); }
/// <summary>
/// The bare name "CyvaFenX.dll" is resolved through the usual Windows DLL search, which begins with
/// the application's own folder. The file therefore has to be deployed where that search finds it.
/// </summary>
public class ecrekmrqy { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void tqslgemjg(); }
public class eiucgrdqk { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int bsdepmzwn(int x); }
public class elaecckcb { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int mkheyhxby(int x); }
public class enyrqfxnx { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int wtdszdmay(int x); }
public class fdyzikats { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int vadcbgeup(int x); }
public class fjcgwoszf { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int fhuxbfaga(int x); }
public class fkcuyphid { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int iqrplkqgt(int x); }
public class gbyhyfvfp { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int jqasqtees(int x); }
public class gegohrhmu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int tqzpdwrxj(int x); }
public class glwdtkwwu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int bgwmlhonb(int x, int y); }
public class gwcxaoohe { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int uspwrozcm(int x); }
public class gwppfjxyr { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int bnuzfsvbs(int x); }
public class gyhfhztis { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int akbhrjovg(int x); }
public class gyyqctztz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int eienuhlfs(int x, int y); }
public class hehpvyadq { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int tdtsddlfc(int x); }
public class hgfnvtlmu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int znmfqyfyd(int x); }
public class hixujmvev { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void qexzimqoc(); }
public class hkyczvsil { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int oszobgsjq(int x); }
public class hndugjphd { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qtecqtrso(int x); }
public class htxtbqrpb { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int xomkorlwh(int x); }
/// <summary>
/// Each class serves only to qualify its single static method and has no fields or constructor of
/// its own, so nothing is gained by creating an instance.
/// </summary>
public class hyiavaemj { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void pznmsyvad(); }
public class iagzqmkzi { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int inkcqwfpq(int x); }
public class iazawbref { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int rmfciayff(int x); }
public class idpfxozoa { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int teazfctbz(int x); }
public class imrakrpmo { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qvtpewkse(int x); }
public class iraoqpexb { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qhuvonmxn(int x); }
public class irmqembrm { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void cswljheyi(); }
public class ishhkkcaz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int lhltnukbr(int x); }
public class iupgjntqt { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int jefbrghqi(int x); }
public class iuxqnzium { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void qjseinirz(); }
public class izbxljrzh { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void yxelzzczv(); }
public class jfiihmnnn { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void jokvxiwdo(); }
public class junpqpovm { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int chyicbmao(int x); }
public class jwzyquvfi { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int djjegglfo(int x, int y); }
public class jxsdbyehp { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ogsokovqt(int x); }
public class kmfnqqauy { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int edkuklpgq(int x); }
public class kngnayqka { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int icaolijmn(int x); }
public class ksjebisdt { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int wmcanppwv(int x, int y); }
public class kwdepctcq { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int buqiowzgc(int x); }
public class kyjqahcxr { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void bunvpyxug(); }
public class kyvptfofd { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int tufzcbkyg(int x); }
public class laqfajaig { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int wxeacymuk(int x); }
public class lbjcdxwky { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int iojbmeisp(int x); }
public class lickqikkb { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int rxjojqfgm(int x); }
public class lkuufbgcw { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int rkqvqqfqq(int x); }
public class lofnaqyri { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int wzbkwtuov(int x); }
public class lrnzwkzfw { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int zpnywzcfk(int x, int y); }
/// <summary>
/// By default a bool return is marshalled as a 4-byte Win32 BOOL: zero becomes false and any
/// nonzero value becomes true. For example, a return of 2 reads as true, so callers see only the
/// boolean, never the raw number.
/// </summary>
public class lzdngdenq { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern bool bzlxzmfgp(int x, int y); }
public class meryshpus { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qtgevcvhy(int x); }
public class mgpbjmkqz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int sbcmgpbyn(int x); }
public class mlurlnwvc { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int brmjwitdp(int x, int y); }
public class moddsyrvu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void udismjcib(); }
public class myugogojf { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int cjsbwnqxs(int x); }
public class myzcmcigh { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int dfzkmrutz(int x, int y); }
public class nmfwefmoy { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int jcuryqrdg(int x); }
public class nmsvoutmz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int mpcauaset(int x); }
public class notoqzzpp { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void qlolualcf(); }
public class npshqgdiq { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qerpbwpkb(int x); }
public class npzudocoz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int xugfvkhlc(int x); }
public class nqwosizto { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int dzyprvsyj(int x, int y); }
public class nsaihxsru { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void rzgydomfz(); }
public class ocpwibykk { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ikscexhdk(int x, int y); }
public class ojdzsvdcz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int aysxhdxrt(int x); }
public class pminguudz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int gckpmwovb(int x); }
public class pxwutykyn { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int nqxfypvdc(int x); }
public class pytdnaxrh { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int bstagbpio(int x); }
public class qkwryqitl { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qfczaleax(int x); }
public class qnzyfoqnu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int nscvgtyst(int x); }
public class qqmdtofun { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int vvtcmzazb(int x); }
public class qrbkhswxc { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int nnvkfffoj(int x); }
/// <summary>
/// Two managed overloads reach the same export. The second is renamed through EntryPoint so both
/// can be declared, and the C# compiler chooses by argument type: wqeawviae(5) uses the int form,
/// while wqeawviae(5L) uses the long form, which passes a 64-bit value.
/// </summary>
public class rgbzdlglu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int wqeawviae(int x); [DllImport("CyvaFenX.dll", EntryPoint = "wqeawviae", CallingConvention = CallingConvention.StdCall)] public static extern int wqeawviae(long x); }
public class urvetehk { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int isxtbeqhl(int x); }
public class rgevveyxo { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int nnodjwwnm(int x); }
public class rgwanzhqo { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void intrrgzyb(); }
public class rmwmzeytt { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int kbmvfdysg(int x); }
public class rtqjlhenw { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void yrfexynqr(); }
public class rykqojrez { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int hpftnsmwm(int x); }
public class rytkzkahk { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int kzbkicogf(int x); }
public class shbqzqosw { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ftfwgcxdk(int x); }
public class slqfflxmz { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void xigtujdeo(); }
public class snrktospe { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int hfrhdpcnj(int x); }
public class tqgeethxt { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int qmoqubggu(int x); }
public class trogghziu { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int vivbivcuf(int x); }
public class ttzgdebbm { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int pmerwxdqx(int x); }
public class twphkqrjj { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int ufsijbety(int x); }
public class twpoftxum { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void oambgdnbn(); }
public class tzebzdypv { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int gsouhrxnu(int x, int y); }
public class uemjiagsk { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern void cmzfooipq(); }
public class uigeejoyx { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int kcujcruas(int x); }
public class uintvcwin { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int redjdztlo(int x); }
/// <summary>
/// From here most classes import nothing themselves: the call goes to Query on a CyvaFenImport
/// class, and the result comes back as is. Binding errors therefore surface from that target
/// member's declaration rather than from this line.
/// </summary>
public class unkpijqta { public static int azncfocmn(int x) { return CyvaFenImport002.Query(x); } }
public class usyfqvtun { public static int hjcfynouq(int x) { return CyvaFenImport008.Query(x); } }
public class uuwxrmrjp { public static int xduvcsgqn(int x) { return CyvaFenImport010.Query(x); } }
/// <summary>
/// Void forwards call Run on the target and return nothing, so a failure can reach the caller only
/// as an exception thrown by the target.
/// </summary>
public class uyszjtayn { public static void alyiyunsk() { CyvaFenImport013.Run(); } }
public class vazeiucwz { public static void wbbiqhfob() { CyvaFenImport015.Run(); } }
public class voalpkdmw { public static void xpsvzfeng() { CyvaFenImport029.Run(); } }
public class vpnvhxyjy { public static int xgigdsezk(int x) { return CyvaFenImport031.Query(x); } }
public class vsabessao { public static int pinbhzjnx(int x) { return CyvaFenImport034.Query(x); } }
public class vvgzcdvuw { public static void ayfzkyyzp() { CyvaFenImport036.Run(); } }
public class vwegasvoz { public static int mtpjuzpck(int x) { return CyvaFenImport037.Query(x); } }
public class vymebawbs { public static int tfeshxlni(int x) { return CyvaFenImport039.Query(x); } }
public class vzctcqygi { public static int fbswqwork(int x) { return CyvaFenImport040.Query(x); } }
public class vzkseilpc { public static void qmiidvaao() { CyvaFenImport041.Run(); } }
public class wffpfyocs { public static void tvmopbwlz() { CyvaFenImport048.Run(); } }
public class whzzjuxqg { public static int lwqakojyc(int x) { return CyvaFenImport050.Query(x); } }
public class wsetlokwc { public static int ycevuwuzx(int x) { return CyvaFenImport057.Query(x); } }
public class wzqraoatv { public static void wybiolczu() { CyvaFenImport061.Run(); } }
public class wzzyrgmmz { public static int evoggrnms(int x) { return CyvaFenImport063.Query(x); } }
public class xdgeowhfl { public static int jkaqnveft(int x) { return CyvaFenImport067.Query(x); } }
public class xdrrzwwia { public static void xjdslnili() { CyvaFenImport069.Run(); } }
public class xeyntlekc { public static int xidvhabkp(int x) { return CyvaFenImport070.Query(x); } }
/// <summary>
/// The only forward with two arguments: x and y reach Compute in the same order, so the positional
/// rule of the two-int imports applies here too.
/// </summary>
public class xmjeugqnu { public static int fucgxcrxe(int x, int y) { return CyvaFenImport073.Compute(x, y); } }
public class ybjyfsxvj { public static int soirotqrw(int x) { return CyvaFenImport082.Query(x); } }
public class ygtlissva { public static int coetgspau(int x) { return CyvaFenImport087.Query(x); } }
public class ykcndzuzj { public static int kudzhoibe(int x) { return CyvaFenImport090.Query(x); } }
public class ypfozjagq { public static int zxqudsvis(int x) { return CyvaFenImport093.Query(x); } }
public class yptghjfhg { public static int cayauceqa(int x) { return CyvaFenImport094.Query(x); } }
public class yqsjjmwcj { public static int jgahqudth(int x) { return CyvaFenImport096.Query(x); } }
/// <summary>
/// A direct DllImport placed among the forwarding classes; this binding is its own, so changes to
/// the CyvaFenImport or CyvaFenNative members do not reach it.
/// </summary>
public class yrmbrncfn { [DllImport("CyvaFenX.dll", CallingConvention = CallingConvention.StdCall)] public static extern int wnacxlqrd(int x); }
public class ytbxanikz { public static int jjcwbejoz(int x) { return CyvaFenImport099.Query(x); } }
public class ytsgujnjf { public static int iwhuxvmyb(int x) { return CyvaFenImport101.Query(x); } }
public class yxmxgiwmy { public static void cljskhqci() { CyvaFenImport103.Run(); } }
public class zdvtejamj { public static int aswkjhhaf(int x) { return CyvaFenImport110.Query(x); } }
public class zjnvdvwuc { public static int vmvadbgzz(int x) { return CyvaFenImport115.Query(x); } }
/// <summary>
/// The CyvaFenNative targets keep the wrapper's method name, which lets wrapper and target be
/// matched by name. Renaming one side without the other stops the build, because the forward names
/// its target explicitly.
/// </summary>
public class zkjfqgeql { public static void xxbxdlgxb() { CyvaFenNative05.xxbxdlgxb(); } }
public class zncolakzc { public static int uyxyshhda(int x) { return CyvaFenNative08.uyxyshhda(x); } }
public class zooihptfx { public static int jfavazaqv(int x) { return CyvaFenNative03.jfavazaqv(x); } }
public class zooulscnu { public static int oxlrripkr(int x) { return CyvaFenNative14.oxlrripkr(x); } }
public class zrdelbchs { public static int xemmqopiq(int x) { return CyvaFenNative09.xemmqopiq(x); } }
public class zrnuubnfo { public static int hruzatmcl(int x) { return CyvaFenNative13.hruzatmcl(x); } }
public class ztlgmfqzt { public static int dadjpqgpa(int x) { return CyvaFenNative12.dadjpqgpa(x); } }
/// <summary>
/// A new binding can take either form used here: a DllImport of an export named like the method, or
/// a static forward to a declaration that already exists. Declaring the same export both ways gives
/// two managed entry points to one native function.
/// </summary>
public class zzaljqypb { public static int zoqjpvjea(int x) { return CyvaFenNative04.zoqjpvjea(x); } }
