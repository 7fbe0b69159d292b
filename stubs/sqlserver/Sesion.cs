// Stands in for SQL Server (TDS front end over PostgreSQL): one client session. Runs the
// translated statements on PostgreSQL (one schema per T-SQL database) and turns their results
// into TDS result sets, DONE row counts and errors with SQL Server's numbers.
using System.Globalization;
using Npgsql;
using NpgsqlTypes;

namespace SqlServerStandIn;

class Sesion : IDisposable
{
    readonly NpgsqlConnection _pg;
    string _baseLogin = "", _base = "";
    // (table oid, attnum) -> (type name, declared spelling of the column)
    readonly Dictionary<(uint, int), (string tipo, string nombre)> _columnas = new();

    public string Base => _base;
    volatile NpgsqlCommand _actual;

    /// <summary>ATTENTION: cancels the statement running on PostgreSQL.</summary>
    public void Cancela()
    {
        try { _actual?.Cancel(); } catch (Exception e) { Console.Error.WriteLine("cancel: " + e.Message); }
    }

    public Sesion(string cadenaPg)
    {
        _pg = new NpgsqlConnection(cadenaPg + ";Include Error Detail=true");
        _pg.Open();
        Npgsql("SET DateStyle = 'ISO, MDY'");
    }

    public void Dispose() => _pg.Dispose();

    void Npgsql(string sql)
    {
        using var c = new NpgsqlCommand(sql, _pg);
        c.ExecuteNonQuery();
    }

    bool ExisteBase(string nombre)
    {
        using var c = new NpgsqlCommand("SELECT 1 FROM pg_namespace WHERE nspname = @n", _pg);
        c.Parameters.AddWithValue("n", nombre.ToLowerInvariant());
        return c.ExecuteScalar() != null;
    }

    public bool CambiaBase(string nombre, bool login = false)
    {
        if (!ExisteBase(nombre)) return false;
        Npgsql($"SET search_path = {Traductor.IdTexto(nombre)}, tsql, public");
        _base = nombre;
        if (login) _baseLogin = nombre;
        return true;
    }

    /// <summary>
    /// Switching back to the login database is all this method does, whereas SQL Server's
    /// connection reset also drops temporary tables, rolls back an open transaction and restores
    /// SET options.
    /// </summary>
    public void Reinicia()
    {
        if (_baseLogin != "" && !string.Equals(_base, _baseLogin, StringComparison.OrdinalIgnoreCase)) CambiaBase(_baseLogin);
    }

    // ---- DONE tokens: the last one of a response goes out without DONE_MORE ----
    (ushort estado, byte cmd, long filas)? _pendiente;
    byte _tokenDone = 0xFD;

    void Pendiente(Respuesta r)
    {
        if (_pendiente is { } p) r.Done((ushort)(p.estado | 0x0001), p.cmd, p.filas, _tokenDone);
        _pendiente = null;
    }

    void Done(Respuesta r, ushort estado, byte cmd, long filas)
    {
        Pendiente(r);
        _pendiente = (estado, cmd, filas);
    }

    void Error(Respuesta r, int numero, string mensaje)
    {
        Pendiente(r);
        Console.Error.WriteLine($"error {numero}: {mensaje}");
        r.Error(numero, mensaje);
        _pendiente = (0x0002, 0, 0);
    }

    /// <summary>Runs a batch (or the statement of sp_executesql) and writes its response.</summary>
    public int Ejecuta(string lote, List<(string, object)> parametros, Respuesta r, bool rpc)
    {
        _pendiente = null;
        _tokenDone = rpc ? (byte)0xFF : (byte)0xFD;
        int errores = 0;
        List<Sentencia> lista;
        try { lista = Traductor.Traduce(lote); }
        catch (ErrorTraduccion e) { Error(r, e.Numero, e.Message); lista = new(); errores++; }
        foreach (var s in lista)
        {
            try
            {
                switch (s.Tipo)
                {
                    case TipoSentencia.Nada: Done(r, 0, 0xC1, 0); break;
                    case TipoSentencia.Use:
                        if (!CambiaBase(s.Texto)) throw new ErrorTraduccion(911, $"Database '{s.Texto}' does not exist. Make sure that the name is entered correctly.");
                        Pendiente(r);
                        // The old value sent is the new name again, whereas SQL Server puts the
                        // previous database name there.
                        r.EnvChange(1, s.Texto, s.Texto);
                        Done(r, 0, 0xC1, 0);
                        break;
                    case TipoSentencia.CreaBase:
                        Npgsql($"CREATE SCHEMA IF NOT EXISTS {Traductor.IdTexto(s.Texto)}");
                        Done(r, 0, 0xC1, 0);
                        break;
                    case TipoSentencia.IdentityInsert:
                        if (!s.Activo) Npgsql($"SELECT tsql.sincroniza_identidad('{s.Texto.Replace("'", "''")}')");
                        Done(r, 0, 0xC1, 0);
                        break;
                    default: CorreSql(s, parametros, r); break;
                }
            }
            catch (ErrorTraduccion e) { Error(r, e.Numero, e.Message); errores++; break; }
            catch (InvalidOperationException e) { Error(r, 50000, e.Message); errores++; break; }
            catch (PostgresException e)
            {
                Error(r, Numero(e), e.MessageText + (e.Detail != null ? " " + e.Detail : ""));
                errores++;
                if (!e.SqlState.StartsWith("23")) break;
            }
        }
        if (rpc)
        {
            Pendiente(r);
            r.ReturnStatus(errores > 0 ? -6 : 0);
            r.Done((ushort)(errores > 0 ? 0x0002 : 0), 0, 0, 0xFE);
        }
        else
        {
            if (_pendiente is { } p) r.Done(p.estado, p.cmd, p.filas, 0xFD);
            else r.Done(0, 0, 0, 0xFD);
        }
        _pendiente = null;
        return errores;
    }

    /// <summary>
    /// A SQLSTATE not listed here reports 50000, whereas SQL Server would raise its own number. The
    /// message is always PostgreSQL's text, never SQL Server's wording.
    /// </summary>
    static int Numero(PostgresException e) => e.SqlState switch
    {
        "42P01" => 208, "42703" => 207, "42601" => 102, "23505" => 2627, "22012" => 8134,
        "22007" or "22008" => 241, "42883" => 195, "22P02" or "42804" or "22003" => 245, "23502" => 515,
        "42P07" => 2714, "42701" => 2705, "3F000" => 911, "42702" => 209, "42803" => 8120, "23503" => 547,
        _ => 50000,
    };

    void CorreSql(Sentencia s, List<(string, object)> parametros, Respuesta r)
    {
        var resultados = new List<(List<Npgsql.Schema.NpgsqlDbColumn> esquema, List<object[]> filas)>();
        int afectadas;
        using (var cmd = new NpgsqlCommand(s.Texto, _pg) { CommandTimeout = 0 })
        {
            _actual = cmd;
            foreach (var (nombre, valor) in parametros)
            {
                var p = cmd.Parameters.AddWithValue(nombre.TrimStart('@'), valor ?? DBNull.Value);
                if (valor is string) p.NpgsqlDbType = NpgsqlDbType.Text;
            }
            using var rd = cmd.ExecuteReader();
            do
            {
                if (rd.FieldCount == 0) continue;
                var esquema = rd.GetColumnSchema().ToList();
                var filas = new List<object[]>();
                while (rd.Read())
                {
                    var f = new object[rd.FieldCount];
                    for (int i = 0; i < f.Length; i++)
                        f[i] = rd.IsDBNull(i) ? DBNull.Value : rd.GetDataTypeName(i) is "date" ? rd.GetDateTime(i) : rd.GetValue(i);
                    filas.Add(f);
                }
                resultados.Add((esquema, filas));
            } while (rd.NextResult());
            afectadas = rd.RecordsAffected;
            _actual = null;
        }
        if (s.EsDdl) _columnas.Clear();
        foreach (var (esquema, filas) in resultados)
        {
            var cols = Columnas(esquema, filas, s.Alias);
            Pendiente(r);
            r.Metadatos(cols);
            foreach (var f in filas) r.Fila(cols, f);
            Done(r, 0x0010, 0xC1, filas.Count);
        }
        if (resultados.Count == 0)
        {
            if (s.Comando != 0xC1 && afectadas >= 0) Done(r, 0x0010, s.Comando, afectadas);
            else Done(r, 0, s.Comando, 0);
        }
    }

    (string tipo, string nombre) Columna(uint tabla, int att)
    {
        if (tabla == 0 || att <= 0) return (null, null);
        if (!_columnas.TryGetValue((tabla, att), out var v))
        {
            using var c = new NpgsqlCommand(
                "SELECT a.attnum, format_type(a.atttypid, a.atttypmod), coalesce(col_description(a.attrelid, a.attnum), a.attname) " +
                "FROM pg_attribute a WHERE a.attrelid = @t AND a.attnum > 0", _pg);
            c.Parameters.AddWithValue("t", NpgsqlDbType.Oid, tabla);
            using var rd = c.ExecuteReader();
            while (rd.Read()) _columnas[(tabla, rd.GetInt16(0))] = (rd.GetString(1), rd.GetString(2));
            _columnas.TryGetValue((tabla, att), out v);
        }
        return v;
    }

    List<ColumnaTds> Columnas(List<Npgsql.Schema.NpgsqlDbColumn> esquema, List<object[]> filas, HashSet<string> alias)
    {
        var lista = new List<ColumnaTds>();
        for (int i = 0; i < esquema.Count; i++)
        {
            var e = esquema[i];
            var (tipoTabla, nombreTabla) = Columna(e.TableOID, e.ColumnAttributeNumber ?? 0);
            var c = new ColumnaTds { Nombre = e.ColumnName == "?column?" ? "" : e.ColumnName };
            // an unaliased result column keeps the spelling the table was declared with
            var declarado = nombreTabla?.Split('|');
            if (declarado != null && e.ColumnName == declarado[0].ToLowerInvariant() && !alias.Contains(e.ColumnName)) c.Nombre = declarado[0];
            if (declarado?.Length > 1) tipoTabla = declarado[1];
            var tipo = tipoTabla != null && tipoTabla.StartsWith("numeric") ? tipoTabla : e.DataTypeName;
            if (tipoTabla != null && (tipoTabla == "tsql.bit" || tipoTabla.EndsWith("\"bit\""))) c.Tipo = TipoTds.Bit;
            else switch (tipo)
            {
                case "integer": case "bigint": c.Tipo = TipoTds.Entero; c.Largo = 4;
                    if (tipoTabla == "bigint" || filas.Any(f => f[i] is long l && (l > int.MaxValue || l < int.MinValue))) c.Largo = 8;
                    break;
                case "smallint": c.Tipo = TipoTds.Entero; c.Largo = 2; break;
                case "boolean": c.Tipo = TipoTds.Bit; break;
                case "double precision": c.Tipo = TipoTds.Flotante; c.Largo = 8; break;
                case "real": c.Tipo = TipoTds.Flotante; c.Largo = 4; break;
                case "date": c.Tipo = TipoTds.Fecha; break;
                case "bytea": c.Tipo = TipoTds.Binario; c.Max = filas.Any(f => f[i] is byte[] b && b.Length > 8000); break;
                default:
                    if (tipo.StartsWith("numeric"))
                    {
                        c.Tipo = TipoTds.Decimal;
                        var ps = tipo.Split('(', ',', ')');
                        if (ps.Length >= 3) { c.Precision = byte.Parse(ps[1]); c.Escala = byte.Parse(ps[2]); }
                        else if (e.NumericPrecision is int p && p > 0) { c.Precision = (byte)p; c.Escala = (byte)(e.NumericScale ?? 0); }
                        else c.Escala = (byte)Math.Min(28, filas.Select(f => f[i] is decimal d ? d.Scale : 0).DefaultIfEmpty(0).Max());
                    }
                    else if (tipo.StartsWith("timestamp")) c.Tipo = TipoTds.FechaHora;
                    else
                    {
                        c.Tipo = TipoTds.Texto;
                        for (int k = 0; k < filas.Count; k++)
                            if (filas[k][i] is not DBNull and not string)
                                filas[k][i] = Convert.ToString(filas[k][i], CultureInfo.InvariantCulture);
                        c.Max = filas.Any(f => f[i] is string t && t.Length > 4000);
                    }
                    break;
            }
            lista.Add(c);
        }
        return lista;
    }
}
