namespace Librerias
{
    /// <summary>
    /// Receives from SL.Verificar the host that holds the data: the remote host of a UNC data path,
    /// or 127.0.0.1 for a local one.
    /// </summary>
    public class Modulos
    {
        public string Servidor { get; private set; } = "";

        public void Conexion(string host)
        {
            Servidor = host;
        }
    }
}
