// Stands in for SQL Server (TDS front end over PostgreSQL): the TDS 7.4 wire format, the subset
// Mono's System.Data.SqlClient uses (PRELOGIN without TLS, LOGIN7, SQL batch, RPC sp_executesql,
// ATTENTION) and the response tokens (ENVCHANGE, LOGINACK, COLMETADATA, ROW, DONE, ERROR).
using System.Buffers.Binary;
using System.Globalization;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

class Mensaje
{
    public byte Tipo;
    public bool Reinicia;          // RESETCONNECTION bit of a pooled connection
    public byte[] Datos = Array.Empty<byte>();
}

enum TipoTds { Entero, Bit, Flotante, Decimal, FechaHora, Fecha, Texto, Binario }

class ColumnaTds
{
    public string Nombre = "";
    public TipoTds Tipo;
    public byte Largo = 4;         // INTN/FLTN byte width
    public byte Precision = 38, Escala;
    public bool Max;               // nvarchar(max)/varbinary(max) sent as PLP
}

static class Tds
{
    public static readonly byte[] Colacion = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

    public static Mensaje Lee(NetworkStream red)
    {
        var m = new Mensaje();
        var cuerpo = new MemoryStream();
        var cab = new byte[8];
        bool primero = true;
        while (true)
        {
            if (!LeeExacto(red, cab, 8)) return null;
            int largo = BinaryPrimitives.ReadUInt16BigEndian(cab.AsSpan(2));
            var datos = new byte[largo - 8];
            if (!LeeExacto(red, datos, datos.Length)) return null;
            if (primero) { m.Tipo = cab[0]; m.Reinicia = (cab[1] & 0x18) != 0; primero = false; }
            cuerpo.Write(datos);
            if ((cab[1] & 0x01) != 0) break;
        }
        m.Datos = cuerpo.ToArray();
        return m;
    }

    static bool LeeExacto(NetworkStream red, byte[] b, int n)
    {
        int leido = 0;
        while (leido < n)
        {
            int k = red.Read(b, leido, n - leido);
            if (k <= 0) return false;
            leido += k;
        }
        return true;
    }

    public static void Envia(NetworkStream red, byte tipo, byte[] datos, int tamPaquete)
    {
        int max = tamPaquete - 8, pos = 0; byte id = 1;
        do
        {
            int n = Math.Min(max, datos.Length - pos);
            var p = new byte[n + 8];
            p[0] = tipo; p[1] = (byte)(pos + n >= datos.Length ? 1 : 0);
            BinaryPrimitives.WriteUInt16BigEndian(p.AsSpan(2), (ushort)(n + 8));
            p[6] = id++;
            Array.Copy(datos, pos, p, 8, n);
            red.Write(p);
            pos += n;
        } while (pos < datos.Length);
    }

    public static byte[] RespuestaPrelogin()
    {
        // VERSION 15.0.2000, ENCRYPTION = NOT_SUP, INSTOPT, THREADID, MARS off
        var opciones = new (byte, byte[])[] {
            (0, new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }),
            (3, Array.Empty<byte>()), (4, new byte[] { 0 }) };
        var ms = new MemoryStream();
        int desplaz = opciones.Length * 5 + 1;
        foreach (var (t, d) in opciones)
        {
            ms.WriteByte(t);
            ms.WriteByte((byte)(desplaz >> 8)); ms.WriteByte((byte)desplaz);
            ms.WriteByte((byte)(d.Length >> 8)); ms.WriteByte((byte)d.Length);
            desplaz += d.Length;
        }
        ms.WriteByte(0xFF);
        foreach (var (_, d) in opciones) ms.Write(d);
        return ms.ToArray();
    }

    // LOGIN7: user, database and the packet size asked for
    public static (string usuario, string baseDatos, int paquete) LeeLogin(byte[] d)
    {
        int paquete = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(8));
        string Campo(int pos)
        {
            int ib = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(pos));
            int cch = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(pos + 2));
            return Encoding.Unicode.GetString(d, ib, cch * 2);
        }
        // Only the user name and the database are read. The password field is never read, while
        // SQL Server authenticates the login with it.
        return (Campo(40), Campo(68), paquete);
    }

    // SQLBatch: ALL_HEADERS then the UCS-2 text
    public static string LeeLote(byte[] d)
    {
        int h = BinaryPrimitives.ReadInt32LittleEndian(d);
        return Encoding.Unicode.GetString(d, h, d.Length - h);
    }

    // RPC: returns the procedure (name or id) and its parameters (name, value)
    public static (string proc, List<(string, object)> parametros) LeeRpc(byte[] d)
    {
        int p = BinaryPrimitives.ReadInt32LittleEndian(d);
        string proc;
        int largoNombre = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(p)); p += 2;
        if (largoNombre == 0xFFFF)
        {
            int id = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(p)); p += 2;
            proc = id == 10 ? "sp_executesql" : "proc" + id;
        }
        else { proc = Encoding.Unicode.GetString(d, p, largoNombre * 2); p += largoNombre * 2; }
        p += 2; // option flags
        var lista = new List<(string, object)>();
        while (p < d.Length)
        {
            int ln = d[p++];
            var nombre = Encoding.Unicode.GetString(d, p, ln * 2); p += ln * 2;
            // The status byte is skipped, so an OUTPUT parameter gets no value back, whereas SQL
            // Server returns it in a RETURNVALUE token.
            p++; // status flags
            lista.Add((nombre, LeeValor(d, ref p)));
        }
        return (proc, lista);
    }

    static object LeeValor(byte[] d, ref int p)
    {
        byte tipo = d[p++];
        switch (tipo)
        {
            case 0x26: // INTN
                {
                    p++; int n = d[p++]; if (n == 0) return DBNull.Value;
                    var span = d.AsSpan(p); p += n;
                    return n switch { 1 => (object)(int)span[0], 2 => (int)BinaryPrimitives.ReadInt16LittleEndian(span), 4 => BinaryPrimitives.ReadInt32LittleEndian(span), _ => BinaryPrimitives.ReadInt64LittleEndian(span) };
                }
            case 0x68: { p++; int n = d[p++]; if (n == 0) return DBNull.Value; return (short)d[p++]; }
            case 0x6D:
                {
                    p++; int n = d[p++]; if (n == 0) return DBNull.Value;
                    object v = n == 4 ? BitConverter.ToSingle(d, p) : BitConverter.ToDouble(d, p); p += n; return v;
                }
            case 0x6A: case 0x6C:
                {
                    p++; p++; byte escala = d[p++]; int n = d[p++]; if (n == 0) return DBNull.Value;
                    bool positivo = d[p] == 1;
                    var entero = new BigInteger(d.AsSpan(p + 1, n - 1), isUnsigned: true); p += n;
                    var v = (decimal)entero / (decimal)Math.Pow(10, escala);
                    return positivo ? v : -v;
                }
            case 0x6E: case 0x3C: case 0x7A:
                {
                    int n;
                    if (tipo == 0x6E) { p++; n = d[p++]; } else n = tipo == 0x3C ? 8 : 4;
                    if (n == 0) return DBNull.Value;
                    long v = n == 4 ? BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(p))
                        : ((long)BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(p)) << 32) | BinaryPrimitives.ReadUInt32LittleEndian(d.AsSpan(p + 4));
                    p += n; return v / 10000m;
                }
            case 0x6F:
                {
                    p++; int n = d[p++]; if (n == 0) return DBNull.Value;
                    var v = FechaHora(d, p, n); p += n; return v;
                }
            case 0x28:
                {
                    int n = d[p++]; if (n == 0) return DBNull.Value;
                    var v = new DateTime(1, 1, 1).AddDays(d[p] | d[p + 1] << 8 | d[p + 2] << 16); p += 3; return v;
                }
            case 0x2A:
                {
                    byte escala = d[p++]; int n = d[p++]; if (n == 0) return DBNull.Value;
                    int lt = n - 3; long t = 0;
                    for (int i = 0; i < lt; i++) t |= (long)d[p + i] << (8 * i);
                    var dia = new DateTime(1, 1, 1).AddDays(d[p + lt] | d[p + lt + 1] << 8 | d[p + lt + 2] << 16);
                    p += n;
                    return dia.AddTicks(t * (long)Math.Pow(10, 7 - escala));
                }
            case 0xE7: case 0xA7: case 0xEF: case 0xAF: case 0xA5: case 0xAD:
                {
                    int max = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(p)); p += 2;
                    bool binario = tipo == 0xA5 || tipo == 0xAD;
                    if (!binario) p += 5;
                    byte[] bytes;
                    if (max == 0xFFFF)
                    {
                        ulong total = BinaryPrimitives.ReadUInt64LittleEndian(d.AsSpan(p)); p += 8;
                        if (total == ulong.MaxValue) return DBNull.Value;
                        var ms = new MemoryStream();
                        while (true)
                        {
                            int c = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(p)); p += 4;
                            if (c == 0) break;
                            ms.Write(d, p, c); p += c;
                        }
                        bytes = ms.ToArray();
                    }
                    else
                    {
                        int n = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(p)); p += 2;
                        if (n == 0xFFFF) return DBNull.Value;
                        bytes = d.AsSpan(p, n).ToArray(); p += n;
                    }
                    if (binario) return bytes;
                    // Non-Unicode text is decoded as Latin-1 whatever collation the five skipped
                    // bytes carried, whereas SQL Server uses that collation's code page.
                    return tipo == 0xE7 || tipo == 0xEF ? Encoding.Unicode.GetString(bytes) : Encoding.Latin1.GetString(bytes);
                }
            default:
                // Types not listed here, such as uniqueidentifier, time or datetimeoffset, fail
                // with 8016, whereas SQL Server accepts them as parameters.
                throw new ErrorTraduccion(8016, $"Parameter type 0x{tipo:X2} is not handled by the stand-in.");
        }
    }

    static DateTime FechaHora(byte[] d, int p, int n)
    {
        if (n == 4)
            return new DateTime(1900, 1, 1).AddDays(BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(p))).AddMinutes(BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(p + 2)));
        int dias = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(p));
        uint tics = BinaryPrimitives.ReadUInt32LittleEndian(d.AsSpan(p + 4));
        return new DateTime(1900, 1, 1).AddDays(dias).AddMilliseconds(Math.Round(tics / 0.3));
    }
}

// Builds the token stream of one response.
class Respuesta
{
    readonly MemoryStream _ms = new();
    public byte[] Bytes => _ms.ToArray();

    void B(byte b) => _ms.WriteByte(b);
    void U16(int v) { Span<byte> s = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(s, (ushort)v); _ms.Write(s); }
    void I32(int v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(s, v); _ms.Write(s); }
    void I64(long v) { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(s, v); _ms.Write(s); }
    void BVarchar(string s) { B((byte)s.Length); _ms.Write(Encoding.Unicode.GetBytes(s)); }
    void UsVarchar(string s) { U16(s.Length); _ms.Write(Encoding.Unicode.GetBytes(s)); }

    public void Crudo(byte[] datos) => _ms.Write(datos);

    public void EnvChange(byte tipo, string nuevo, string viejo)
    {
        B(0xE3); U16(3 + 2 * (nuevo.Length + viejo.Length)); B(tipo); BVarchar(nuevo); BVarchar(viejo);
    }

    public void EnvColacion() { B(0xE3); U16(8); B(7); B(5); _ms.Write(Tds.Colacion); B(0); }

    public void LoginAck()
    {
        const string prog = "Microsoft SQL Server";
        B(0xAD); U16(1 + 4 + 1 + prog.Length * 2 + 4); B(1);
        B(0x74); B(0); B(0); B(0x04);
        // The version reported is always 15.0.2000, unlike SQL Server, which reports its own
        // build.
        BVarchar(prog); B(15); B(0); B(0x07); B(0xD0);
    }

    public void Done(ushort estado, byte comando, long filas, byte token = 0xFD)
    {
        B(token); U16(estado); U16(comando); I64(filas);
    }

    public void Error(int numero, string mensaje, byte clase = 16)
    {
        if (mensaje.Length > 2000) mensaje = mensaje[..2000];
        var serv = "STANDIN";
        B(0xAA); U16(4 + 1 + 1 + 2 + mensaje.Length * 2 + 1 + serv.Length * 2 + 1 + 4);
        I32(numero); B(1); B(clase); UsVarchar(mensaje); BVarchar(serv); BVarchar(""); I32(1);
    }

    public void ReturnStatus(int v) { B(0x79); I32(v); }

    public void Metadatos(List<ColumnaTds> cols)
    {
        B(0x81); U16(cols.Count);
        foreach (var c in cols)
        {
            // Every column is flagged nullable with user type 0, even one declared NOT NULL, which
            // SQL Server marks non-nullable.
            I32(0); U16(0x0001 | 0x0008);
            switch (c.Tipo)
            {
                case TipoTds.Entero: B(0x26); B(c.Largo); break;
                case TipoTds.Bit: B(0x68); B(1); break;
                case TipoTds.Flotante: B(0x6D); B(c.Largo); break;
                case TipoTds.Decimal: B(0x6A); B(17); B(c.Precision); B(c.Escala); break;
                // Every timestamp goes out as 8-byte datetime, so datetime2 and smalldatetime
                // columns are described as datetime, unlike SQL Server.
                case TipoTds.FechaHora: B(0x6F); B(8); break;
                case TipoTds.Fecha: B(0x28); break;
                // Text is always described as nvarchar of 8000 bytes or max, not with the declared
                // type and length that SQL Server reports.
                case TipoTds.Texto: B(0xE7); U16(c.Max ? 0xFFFF : 8000); _ms.Write(Tds.Colacion); break;
                case TipoTds.Binario: B(0xA5); U16(c.Max ? 0xFFFF : 8000); break;
            }
            BVarchar(c.Nombre);
        }
    }

    public void Fila(List<ColumnaTds> cols, object[] valores)
    {
        B(0xD1);
        for (int i = 0; i < cols.Count; i++)
        {
            var c = cols[i]; var v = valores[i];
            bool nulo = v == null || v is DBNull;
            switch (c.Tipo)
            {
                case TipoTds.Entero:
                    if (nulo) { B(0); break; }
                    B(c.Largo);
                    long l = Convert.ToInt64(v, CultureInfo.InvariantCulture);
                    if (c.Largo == 8) I64(l); else if (c.Largo == 2) U16((ushort)(short)l); else I32(checked((int)l));
                    break;
                case TipoTds.Bit:
                    if (nulo) { B(0); break; }
                    B(1); B((byte)(v is bool bo ? (bo ? 1 : 0) : Convert.ToInt64(v, CultureInfo.InvariantCulture) != 0 ? 1 : 0));
                    break;
                case TipoTds.Flotante:
                    if (nulo) { B(0); break; }
                    if (c.Largo == 4) { B(4); _ms.Write(BitConverter.GetBytes(Convert.ToSingle(v, CultureInfo.InvariantCulture))); }
                    else { B(8); _ms.Write(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture))); }
                    break;
                case TipoTds.Decimal:
                    {
                        if (nulo) { B(0); break; }
                        var dec = Convert.ToDecimal(v, CultureInfo.InvariantCulture);
                        var entero = BigInteger.Parse(Math.Abs(Math.Round(dec, c.Escala)).ToString("F" + c.Escala, CultureInfo.InvariantCulture).Replace(".", ""));
                        var bytes = new byte[16];
                        entero.TryWriteBytes(bytes, out _, isUnsigned: true);
                        B(17); B((byte)(dec < 0 ? 0 : 1)); _ms.Write(bytes);
                        break;
                    }
                case TipoTds.FechaHora:
                    {
                        if (nulo) { B(0); break; }
                        var f = (DateTime)v;
                        var dia = f.Date;
                        B(8); I32((int)(dia - new DateTime(1900, 1, 1)).TotalDays);
                        I32((int)Math.Round((f - dia).TotalMilliseconds * 0.3));
                        break;
                    }
                case TipoTds.Fecha:
                    {
                        if (nulo) { B(0); break; }
                        var f = v is DateOnly d0 ? d0.ToDateTime(TimeOnly.MinValue) : (DateTime)v;
                        int dias = (int)(f.Date - new DateTime(1, 1, 1)).TotalDays;
                        B(3); B((byte)dias); B((byte)(dias >> 8)); B((byte)(dias >> 16));
                        break;
                    }
                case TipoTds.Texto:
                case TipoTds.Binario:
                    {
                        byte[] bytes = nulo ? null : c.Tipo == TipoTds.Binario ? (byte[])v : Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture));
                        if (c.Max)
                        {
                            if (bytes == null) { I64(-1); break; }
                            I64(bytes.Length);
                            if (bytes.Length > 0) { I32(bytes.Length); _ms.Write(bytes); }
                            I32(0);
                        }
                        else if (bytes == null) U16(0xFFFF);
                        else { U16(bytes.Length); _ms.Write(bytes); }
                        break;
                    }
            }
        }
    }
}
