using System;

namespace Librerias
{
    /// <summary>
    /// Used by 001 (FrmGen001_Empresas) when the company window is destroyed, right after its
    /// OleDb connection is disposed: Destruir releases what that connection and the SDK left
    /// waiting for finalization (file handles on the company tables, COM objects).
    /// </summary>
    public class semdesh
    {
        public void Destruir()
        {
            GC.Collect();
            GC.WaitForPendingFinalizers();
        }
    }
}
