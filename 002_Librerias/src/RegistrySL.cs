using Microsoft.Win32;

namespace Librerias
{
    /// <summary>
    /// Reads what the host product (AdminPAQ and its siblings) keeps in the registry under
    /// HKLM\SOFTWARE[\Wow6432Node]\Sistemas Modelo\&lt;producto&gt;, as 001's
    /// RegistroAdminPaq.get_information_winpaq does. An empty string means "not found".
    /// </summary>
    public class RegistrySL
    {
        /// <summary>
        /// opcion: 1 install folder (DIRECTORIOBASE); 0 or 2 data folder (DIRECTORIODATOS);
        /// 3 reports folder (DIRECTORIOREPORTES); 4 major version (VERSION up to its first dot).
        /// </summary>
        public string LeerRegistro(int opcion, string producto)
        {
            string sResultado = string.Empty;
            RegistryKey aKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Wow6432Node\\Sistemas Modelo\\" + producto, false);
            if (aKey == null)
            {
                // Para Equipos de 32 Bits
                aKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Sistemas Modelo\\" + producto, false);
            }
            if (aKey == null)
            {
                return sResultado;
            }
            using (aKey)
            {
                string valor = null;
                switch (opcion)
                {
                    case 1: valor = "DIRECTORIOBASE"; break;
                    case 0:
                    case 2: valor = "DIRECTORIODATOS"; break;
                    case 3: valor = "DIRECTORIOREPORTES"; break;
                    case 4: valor = "VERSION"; break;
                }
                object dato = valor == null ? null : aKey.GetValue(valor);
                if (dato != null)
                {
                    sResultado = dato.ToString();
                    if (opcion == 4 && sResultado.IndexOf('.') >= 0)
                    {
                        sResultado = sResultado.Substring(0, sResultado.IndexOf('.'));
                    }
                }
            }
            return sResultado;
        }
    }
}
