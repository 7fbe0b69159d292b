using System.Runtime.InteropServices;

/// <summary>
/// Each import sits in its own class, so the same member name (Check, Query, Compute, Run) can
/// repeat across entry points with identical signatures. Folding two of them into one class would
/// make their signatures clash, and callers would have to be renamed.
/// </summary>
public class CyvaFenImport001 {
	/// <summary>
	/// The runtime resolves EntryPoint by exact name on the first call, not at startup. If the
	/// export is misspelled or absent, the call throws EntryPointNotFoundException at that moment,
	/// and every other import keeps working.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="ouvhekycb", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport002 {
	/// <summary>
	/// StdCall means the callee pops the two-int stack frame. If the native export actually uses
	/// cdecl, a 32-bit process would unbalance the stack on return. A 64-bit process ignores this
	/// setting.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="azncfocmn", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport003 {
	/// <summary>
	/// This import has the same signature as CyvaFenImport001 but binds a different export. The
	/// class number, not the method name, identifies which native function gets called.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="qpbjnuqzs", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport004 {
	[DllImport("CyvaFenX.dll", EntryPoint="orneheqkr", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport005 {
	[DllImport("CyvaFenX.dll", EntryPoint="tirtjjyqx", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport006 {
	[DllImport("CyvaFenX.dll", EntryPoint="thvbzyeqk", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport007 {
	/// <summary>
	/// Run takes no arguments and returns nothing, so a native failure can only surface as an
	/// exception from the marshaler or as a crash. There is no status value here for callers to
	/// check.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="dwdqavfbv", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport008 {
	[DllImport("CyvaFenX.dll", EntryPoint="hjcfynouq", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport009 {
	/// <summary>
	/// Compute passes both ints by value. The native side cannot write back to the caller's
	/// variables through these parameters.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="qbccqcmsq", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport010 {
	/// <summary>
	/// The library file is located with the standard Windows DLL search order the first time any
	/// import in this file is called. A missing CyvaFenX.dll throws DllNotFoundException there, not
	/// when the tool starts.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="xduvcsgqn", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport011 {
	/// <summary>
	/// After a successful load, the library stays loaded for the life of the process. Later calls
	/// to any import here reuse that same module and any state it keeps between calls.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="deivktuos", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport012 {
	[DllImport("CyvaFenX.dll", EntryPoint="lvagrnbpq", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport013 {
	/// <summary>
	/// Run, like every import here, is a public static extern. Any code in the assembly can invoke
	/// it directly, in any order relative to the checks.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="alyiyunsk", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport014 {
	[DllImport("CyvaFenX.dll", EntryPoint="crbsajeah", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport015 {
	[DllImport("CyvaFenX.dll", EntryPoint="wbbiqhfob", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport016 {
	[DllImport("CyvaFenX.dll", EntryPoint="oeyybqjyh", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport017 {
	/// <summary>
	/// Compute returns a plain int with no out parameters. Any error has to be encoded in that
	/// value, and callers must know the convention used by the native export.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="xjjpcahuf", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport018 {
	/// <summary>
	/// The two int parameters are pushed in declaration order, x first. Swapping x and y at a call
	/// site compiles cleanly but passes the values to the wrong native parameters.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="gpakhdkwi", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport019 {
	[DllImport("CyvaFenX.dll", EntryPoint="sincqbolc", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport020 {
	[DllImport("CyvaFenX.dll", EntryPoint="zysejrwvx", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport021 {
	[DllImport("CyvaFenX.dll", EntryPoint="deihzxykg", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport022 {
	[DllImport("CyvaFenX.dll", EntryPoint="fjnxermgo", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport023 {
	[DllImport("CyvaFenX.dll", EntryPoint="eqylgxjfy", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport024 {
	/// <summary>
	/// The native library must match the process bitness. A 32-bit CyvaFenX.dll cannot load into a
	/// 64-bit process, which fails with BadImageFormatException on the first call.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="svmzthbrp", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport025 {
	[DllImport("CyvaFenX.dll", EntryPoint="xfywfvdml", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport026 {
	[DllImport("CyvaFenX.dll", EntryPoint="aexhqgmoj", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport027 {
	[DllImport("CyvaFenX.dll", EntryPoint="kebbvivbw", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport028 {
	[DllImport("CyvaFenX.dll", EntryPoint="fielypnqn", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport029 {
	[DllImport("CyvaFenX.dll", EntryPoint="xpsvzfeng", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport030 {
	[DllImport("CyvaFenX.dll", EntryPoint="yoalqjwep", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport031 {
	/// <summary>
	/// Query is called synchronously on the caller's thread. Calling it from a Windows Forms UI
	/// thread blocks the UI until the native function returns.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="xgigdsezk", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport032 {
	[DllImport("CyvaFenX.dll", EntryPoint="uaqfuaacn", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport033 {
	[DllImport("CyvaFenX.dll", EntryPoint="boezidgpd", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport034 {
	[DllImport("CyvaFenX.dll", EntryPoint="pinbhzjnx", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport035 {
	[DllImport("CyvaFenX.dll", EntryPoint="udcqrwiyp", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport036 {
	[DllImport("CyvaFenX.dll", EntryPoint="ayfzkyyzp", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport037 {
	[DllImport("CyvaFenX.dll", EntryPoint="mtpjuzpck", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport038 {
	[DllImport("CyvaFenX.dll", EntryPoint="agxtcvwkw", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport039 {
	[DllImport("CyvaFenX.dll", EntryPoint="tfeshxlni", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport040 {
	[DllImport("CyvaFenX.dll", EntryPoint="fbswqwork", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport041 {
	[DllImport("CyvaFenX.dll", EntryPoint="qmiidvaao", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport042 {
	[DllImport("CyvaFenX.dll", EntryPoint="dekaegycn", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport043 {
	[DllImport("CyvaFenX.dll", EntryPoint="jcmryuucy", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport044 {
	[DllImport("CyvaFenX.dll", EntryPoint="vwuzmhhqi", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport045 {
	/// <summary>
	/// None of these imports set ExactSpelling, so for the default ANSI charset the runtime may
	/// also probe name variants. Exports named exactly as written are found first.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="ivpcqmowl", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport046 {
	[DllImport("CyvaFenX.dll", EntryPoint="rpdbatoyt", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport047 {
	[DllImport("CyvaFenX.dll", EntryPoint="ixcgffnpt", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport048 {
	[DllImport("CyvaFenX.dll", EntryPoint="tvmopbwlz", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport049 {
	[DllImport("CyvaFenX.dll", EntryPoint="syfzgbrak", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport050 {
	[DllImport("CyvaFenX.dll", EntryPoint="lwqakojyc", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport051 {
	[DllImport("CyvaFenX.dll", EntryPoint="vtvmpiuts", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport052 {
	[DllImport("CyvaFenX.dll", EntryPoint="emyxpffjh", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport053 {
	[DllImport("CyvaFenX.dll", EntryPoint="trxyxggbu", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport054 {
	[DllImport("CyvaFenX.dll", EntryPoint="fsjusonhw", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport055 {
	[DllImport("CyvaFenX.dll", EntryPoint="wngrgqrfo", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport056 {
	[DllImport("CyvaFenX.dll", EntryPoint="nifssasjt", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport057 {
	[DllImport("CyvaFenX.dll", EntryPoint="ycevuwuzx", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport058 {
	[DllImport("CyvaFenX.dll", EntryPoint="besipsphu", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport059 {
	[DllImport("CyvaFenX.dll", EntryPoint="vubmqhvmw", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport060 {
	[DllImport("CyvaFenX.dll", EntryPoint="knhkkdtnp", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport061 {
	[DllImport("CyvaFenX.dll", EntryPoint="wybiolczu", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport062 {
	[DllImport("CyvaFenX.dll", EntryPoint="mgimxjxuo", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport063 {
	[DllImport("CyvaFenX.dll", EntryPoint="evoggrnms", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport064 {
	/// <summary>
	/// Adding an import means adding a new class with its own number. The runtime does not detect
	/// two classes pointing at the same EntryPoint, and both would call the same export.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="fjyofrazq", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport065 {
	[DllImport("CyvaFenX.dll", EntryPoint="cpjmtnauj", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport066 {
	[DllImport("CyvaFenX.dll", EntryPoint="zgjxeqljw", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport067 {
	[DllImport("CyvaFenX.dll", EntryPoint="jkaqnveft", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport068 {
	[DllImport("CyvaFenX.dll", EntryPoint="qvfjoxzqd", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport069 {
	[DllImport("CyvaFenX.dll", EntryPoint="xjdslnili", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport070 {
	[DllImport("CyvaFenX.dll", EntryPoint="xidvhabkp", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport071 {
	[DllImport("CyvaFenX.dll", EntryPoint="zlpkerqxi", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport072 {
	[DllImport("CyvaFenX.dll", EntryPoint="kloymquzm", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport073 {
	[DllImport("CyvaFenX.dll", EntryPoint="fucgxcrxe", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport074 {
	[DllImport("CyvaFenX.dll", EntryPoint="pqqvwyejc", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport075 {
	[DllImport("CyvaFenX.dll", EntryPoint="ruoapxvqs", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport076 {
	[DllImport("CyvaFenX.dll", EntryPoint="mbbwklkpv", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport077 {
	[DllImport("CyvaFenX.dll", EntryPoint="xikhfqgbq", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport078 {
	[DllImport("CyvaFenX.dll", EntryPoint="hdpyifgcr", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport079 {
	[DllImport("CyvaFenX.dll", EntryPoint="ffdtwjwyi", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport080 {
	[DllImport("CyvaFenX.dll", EntryPoint="sryumoqgs", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport081 {
	[DllImport("CyvaFenX.dll", EntryPoint="igsujkdzp", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport082 {
	[DllImport("CyvaFenX.dll", EntryPoint="soirotqrw", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport083 {
	[DllImport("CyvaFenX.dll", EntryPoint="lzdpbnjmx", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport084 {
	[DllImport("CyvaFenX.dll", EntryPoint="gnlacnjjd", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport085 {
	[DllImport("CyvaFenX.dll", EntryPoint="bwkmqrrlw", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport086 {
	[DllImport("CyvaFenX.dll", EntryPoint="hghmqksye", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport087 {
	[DllImport("CyvaFenX.dll", EntryPoint="coetgspau", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport088 {
	[DllImport("CyvaFenX.dll", EntryPoint="gtqgjzgni", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport089 {
	[DllImport("CyvaFenX.dll", EntryPoint="fnwtfmusj", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport090 {
	[DllImport("CyvaFenX.dll", EntryPoint="kudzhoibe", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport091 {
	[DllImport("CyvaFenX.dll", EntryPoint="fneehnfwz", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport092 {
	[DllImport("CyvaFenX.dll", EntryPoint="gytzbblij", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport093 {
	[DllImport("CyvaFenX.dll", EntryPoint="zxqudsvis", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport094 {
	[DllImport("CyvaFenX.dll", EntryPoint="cayauceqa", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport095 {
	[DllImport("CyvaFenX.dll", EntryPoint="cfuexnbae", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport096 {
	[DllImport("CyvaFenX.dll", EntryPoint="jgahqudth", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport097 {
	[DllImport("CyvaFenX.dll", EntryPoint="nkjtymarv", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport098 {
	[DllImport("CyvaFenX.dll", EntryPoint="mydmrcnvy", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport099 {
	[DllImport("CyvaFenX.dll", EntryPoint="jjcwbejoz", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport100 {
	[DllImport("CyvaFenX.dll", EntryPoint="oqozicakc", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport101 {
	[DllImport("CyvaFenX.dll", EntryPoint="iwhuxvmyb", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport102 {
	[DllImport("CyvaFenX.dll", EntryPoint="zipcegjom", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport103 {
	[DllImport("CyvaFenX.dll", EntryPoint="cljskhqci", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport104 {
	/// <summary>
	/// Run exports are called with no arguments, so any precondition must already be satisfied by
	/// earlier calls into the same library.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="unrwlsyza", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
public class CyvaFenImport105 {
	[DllImport("CyvaFenX.dll", EntryPoint="hdlysdmgf", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport106 {
	[DllImport("CyvaFenX.dll", EntryPoint="tychytlbe", CallingConvention=CallingConvention.StdCall)]
	public static extern int Compute(int x, int y);
}
public class CyvaFenImport107 {
	[DllImport("CyvaFenX.dll", EntryPoint="kiwvrrezo", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport108 {
	[DllImport("CyvaFenX.dll", EntryPoint="gudqkoxhw", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport109 {
	[DllImport("CyvaFenX.dll", EntryPoint="nibwowivn", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport110 {
	[DllImport("CyvaFenX.dll", EntryPoint="aswkjhhaf", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport111 {
	[DllImport("CyvaFenX.dll", EntryPoint="vlezwpygl", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport112 {
	[DllImport("CyvaFenX.dll", EntryPoint="ljkbltmxa", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport113 {
	[DllImport("CyvaFenX.dll", EntryPoint="zsaskjinn", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport114 {
	[DllImport("CyvaFenX.dll", EntryPoint="forhgdjdy", CallingConvention=CallingConvention.StdCall)]
	public static extern bool Check(int x, int y);
}
public class CyvaFenImport115 {
	[DllImport("CyvaFenX.dll", EntryPoint="vmvadbgzz", CallingConvention=CallingConvention.StdCall)]
	public static extern int Query(int x);
}
public class CyvaFenImport116 {
	/// <summary>
	/// This is the last declared import. Native exports without a matching class here cannot be
	/// reached from managed code in this file.
	/// </summary>
	[DllImport("CyvaFenX.dll", EntryPoint="fyzakfbcz", CallingConvention=CallingConvention.StdCall)]
	public static extern void Run();
}
