/// <summary>
/// Each wrapper class holds a single import, so the library is loaded only on the first call to any
/// member. A missing CyvaFenX.dll raises DllNotFoundException at that call, not at startup.
/// </summary>
public class CyvaFenNative01
{
    /// <summary>
    /// The method name must match the exported symbol exactly, because no EntryPoint is given.
    /// Renaming it causes EntryPointNotFoundException at the first call.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern bool nnakkiqfn(int x, int y);
}
public class CyvaFenNative02
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern bool kjjvnbjoi(int x, int y);
}
public class CyvaFenNative03
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int jfavazaqv(int x);
}
public class CyvaFenNative04
{
    /// <summary>
    /// int is always 32 bits on the managed side whatever the process bitness. The native side must
    /// use a 32-bit type too, or the stack is misread.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int zoqjpvjea(int x);
}
public class CyvaFenNative05
{
    /// <summary>
    /// SetLastError is not set on these imports, so Marshal.GetLastWin32Error does not reliably
    /// reflect failures from these calls.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern void xxbxdlgxb();
}
public class CyvaFenNative06
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern bool dfxcktypw(int x, int y);
}
public class CyvaFenNative07
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern bool ukdzlwcgw(int x, int y);
}
public class CyvaFenNative08
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int uyxyshhda(int x);
}
public class CyvaFenNative09
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int xemmqopiq(int x);
}
public class CyvaFenNative10
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int dtnbmjnvf(int x, int y);
}
public class CyvaFenNative11
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int lbtrzzkoh(int x, int y);
}
public class CyvaFenNative12
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int dadjpqgpa(int x);
}
public class CyvaFenNative13
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int hruzatmcl(int x);
}
public class CyvaFenNative14
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int oxlrripkr(int x);
}
public class CyvaFenNative15
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern void zenthesde();
}
public class CyvaFenNative16
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern void qmuaumxqk();
}
public class CyvaFenNative17
{
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern void ivebcqhpr();
}
public class CyvaFenNative18
{
    /// <summary>
    /// StdCall means the callee pops the arguments. If the export used cdecl instead, the stack
    /// would be unbalanced after each call.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CyvaFenX.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    public static extern int wgxqblccg(int x, int y);
}
