namespace Librerias
{
    // The licence helpers of SL. The vendor's registration (its key algorithm, site code and
    // registration record) is not in the sources, and none is made here: every install is the
    // evaluation install and no key is ever accepted, so SL's checks stay in force as written.

    /// <summary>Registration state of this install: an empty result is the evaluation install.</summary>
    class SoloLectura
    {
        public string Monousuario(string producto)
        {
            // No registration record exists in this build.
            return string.Empty;
        }
    }

    /// <summary>Site code the user sends to the vendor. None is generated in this build.</summary>
    class Codactiva
    {
        public string RetCod()
        {
            return string.Empty;
        }
    }

    /// <summary>Check of the registration key typed in SL.</summary>
    class DataMod
    {
        public bool ValidarClvReg(string clave)
        {
            // The vendor's check is not in the sources: no key is accepted.
            return false;
        }
    }

    /// <summary>Connection helper held by SL (field Con); SL calls no member.</summary>
    class ConexionSL
    {
    }

    /// <summary>Cipher helper held by SL (field Cripto); SL calls no member.</summary>
    class Cripto
    {
    }
}
