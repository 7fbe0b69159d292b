/*
 * Platform invoke declarations for the Windows clock read used by getRandom64 and for three
 * stdcall entry points of the native library that CShellApiBase.invoke drives.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace com.cyvafen.api.support {
    internal sealed class CShellApiNatives {
        /// <summary>
        /// Fills the struct with the current UTC time as 100-nanosecond ticks since 1601.
        /// </summary>
        [DllImport("kernel32.dll", EntryPoint = "GetSystemTimeAsFileTime")]
        public static extern void GetSystemTimeAsFileTime(out System.Runtime.InteropServices.ComTypes.FILETIME lpSystemTimeAsFileTime);

        [DllImport("CyvaFenX.dll", EntryPoint = "f0", CallingConvention = CallingConvention.StdCall)]
        public static extern int f0();

        [DllImport("CyvaFenX.dll", EntryPoint = "f1", CallingConvention = CallingConvention.StdCall)]
        public static extern int f1(int x);

        [DllImport("CyvaFenX.dll", EntryPoint = "f2", CallingConvention = CallingConvention.StdCall)]
        public static extern int f2(int x, int y);
    }
}
