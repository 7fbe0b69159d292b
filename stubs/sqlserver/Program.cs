// Stands in for SQL Server (TDS front end over PostgreSQL): listens on 127.0.0.1 for the
// program's System.Data.SqlClient and serves each connection with a session on PostgreSQL.
//   SqlServerStandIn --pg "<Npgsql connection string>" [--puerto 1433]
//   SqlServerStandIn --pg "<...>" --carga script.sql     runs a T-SQL script (GO-separated) and exits
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;

namespace SqlServerStandIn;

static class Program
{
    static int Main(string[] args)
    {
        string Arg(string n, string def) { int i = Array.IndexOf(args, n); return i >= 0 && i + 1 < args.Length ? args[i + 1] : def; }
        var pg = Arg("--pg", null);
        if (pg == null) { Console.Error.WriteLine("falta --pg"); return 2; }
        var carga = Arg("--carga", null);
        if (carga != null) return Carga(pg, carga);

        var escucha = new TcpListener(IPAddress.Loopback, int.Parse(Arg("--puerto", "1433")));
        escucha.Start();
        Console.Error.WriteLine($"escuchando en {escucha.LocalEndpoint}");
        while (true)
        {
            var cliente = escucha.AcceptTcpClient();
            cliente.NoDelay = true;
            new Thread(() => Atiende(cliente, pg)) { IsBackground = true }.Start();
        }
    }

    static int Carga(string pg, string archivo)
    {
        using var ses = new Sesion(pg);
        ses.CambiaBase("master", true);
        int errores = 0;
        foreach (var lote in Regex.Split(File.ReadAllText(archivo), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
        {
            if (lote.Trim() == "") continue;
            var r = new Respuesta();
            if (ses.Ejecuta(lote, new(), r, false) > 0)
            {
                errores++;
                Console.Error.WriteLine("error en el lote:\n" + lote);
            }
        }
        return errores == 0 ? 0 : 1;
    }

    // One thread reads the client's messages so that an ATTENTION can cancel the running statement;
    // the requests themselves are served in order on the connection's thread.
    static void Atiende(TcpClient cliente, string pg)
    {
        int paquete = 4096;
        Sesion ses = null;
        bool ocupado = false, atencion = false;
        var cola = new System.Collections.Concurrent.BlockingCollection<Mensaje>();
        using var red = cliente.GetStream();
        var lector = new Thread(() =>
        {
            try
            {
                Mensaje m;
                while ((m = Tds.Lee(red)) != null)
                {
                    if (m.Tipo != 0x06) { cola.Add(m); continue; }
                    lock (red)
                    {
                        if (!ocupado && cola.Count == 0) { var r = new Respuesta(); r.Done(0x0020, 0, 0); Tds.Envia(red, 4, r.Bytes, paquete); }
                        else { atencion = true; ses?.Cancela(); }
                    }
                }
            }
            catch (Exception) { }
            cola.CompleteAdding();
        }) { IsBackground = true };
        lector.Start();
        try
        {
            foreach (var m in cola.GetConsumingEnumerable())
            {
                lock (red) ocupado = true;
                var r = new Respuesta();
                if (!Responde(m, r, pg, ref ses, ref paquete)) { Tds.Envia(red, 4, r.Bytes, paquete); break; }
                lock (red)
                {
                    if (atencion) r.Done(0x0020, 0, 0);
                    atencion = ocupado = false;
                    Tds.Envia(red, 4, r.Bytes, paquete);
                }
            }
        }
        catch (Exception e) when (e is IOException or SocketException or ObjectDisposedException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { ses?.Dispose(); cliente.Dispose(); }
    }

    // Serves one request; false ends the connection (failed login).
    static bool Responde(Mensaje m, Respuesta r, string pg, ref Sesion ses, ref int paquete)
    {
        switch (m.Tipo)
        {
            case 0x12:
                r.Crudo(Tds.RespuestaPrelogin());
                break;
            case 0x10:
                {
                    // No credentials are checked: any login gets a session once its database
                    // opens, whereas SQL Server authenticates the login first.
                    var (_, bd, p) = Tds.LeeLogin(m.Datos);
                    if (p >= 512 && p <= 32767) paquete = p;
                    if (bd == "") bd = "master";
                    ses = new Sesion(pg);
                    if (!ses.CambiaBase(bd, true))
                    {
                        r.Error(4060, $"Cannot open database \"{bd}\" requested by the login. The login failed.", 11);
                        r.Done(0x0002, 0, 0);
                        return false;
                    }
                    r.EnvChange(1, bd, "master");
                    r.EnvColacion();
                    r.EnvChange(2, "us_english", "");
                    r.LoginAck();
                    r.EnvChange(4, paquete.ToString(), "4096");
                    r.Done(0, 0, 0);
                    break;
                }
            case 0x01:
                {
                    if (m.Reinicia) ses.Reinicia();
                    var lote = Tds.LeeLote(m.Datos);
                    if (ses.Ejecuta(lote, new(), r, false) > 0) Console.Error.WriteLine("[" + ses.Base + "] " + lote);
                    break;
                }
            case 0x03:
                {
                    if (m.Reinicia) ses.Reinicia();
                    var (proc, ps) = Tds.LeeRpc(m.Datos);
                    // Only sp_executesql is run, with the statement taken from its first parameter
                    // and the parameters after the second passed to the batch. Any other procedure
                    // name gets error 2812, where SQL Server would execute it.
                    if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) && ps.Count > 0)
                    {
                        var lote = Convert.ToString(ps[0].Item2);
                        if (ses.Ejecuta(lote, ps.Skip(2).ToList(), r, true) > 0) Console.Error.WriteLine("[" + ses.Base + "] " + lote);
                    }
                    else
                    {
                        r.Error(2812, $"Could not find stored procedure '{proc}'.");
                        r.Done(0x0002, 0, 0, 0xFE);
                    }
                    break;
                }
            // Message types other than prelogin, login, SQL batch, RPC and attention, such as
            // transaction manager requests, get error 4002 rather than being served as SQL Server
            // would serve them.
            default:
                r.Error(4002, $"The stand-in does not handle TDS message type 0x{m.Tipo:X2}.");
                r.Done(0x0002, 0, 0);
                break;
        }
        return true;
    }
}
