// Stand-in for the host accounting system's SDK library (the Windows DLL that the
// program's Module SDK_ADMW declared its functions from). It is not the host: it opens
// the company database the program has open and keeps the documents, movements and
// products the program posts in that database's host tables (admDocumentos,
// admMovimientos, admProductos and the few beside them) through System.Data.SqlClient.
// This file: error codes and their texts, the open company, and the SQL helpers.
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using System.Text;

namespace HostSdk
{
    public static partial class SdkAdmw
    {
        // The stand-in's own error codes (0 = OK). They start at 101 so that they differ from
        // the small codes the program keeps for itself (3, 6, 7, 8, 9, 10, 30, 33, ...).
        public const int ErrSinEmpresa = 101;
        public const int ErrAbreEmpresa = 102;
        public const int ErrConcepto = 103;
        public const int ErrDocumento = 104;
        public const int ErrDocumentoExiste = 105;
        public const int ErrCliente = 106;
        public const int ErrAgente = 107;
        public const int ErrProducto = 108;
        public const int ErrAlmacen = 109;
        public const int ErrMovimiento = 110;
        public const int ErrCampo = 111;
        public const int ErrValor = 112;
        public const int ErrSinEdicion = 113;
        public const int ErrBaseDatos = 114;
        public const int ErrCapa = 115;
        public const int ErrCancelado = 116;
        public const int ErrProductoExiste = 117;
        public const int ErrProductoConMovimientos = 118;

        static readonly Dictionary<int, string> mensajes = new Dictionary<int, string>
        {
            { ErrSinEmpresa, "No hay una empresa abierta." },
            { ErrAbreEmpresa, "No se pudo abrir la empresa." },
            { ErrConcepto, "El concepto de documento no existe." },
            { ErrDocumento, "El documento no existe." },
            { ErrDocumentoExiste, "Ya existe un documento con ese concepto, serie y folio." },
            { ErrCliente, "El cliente o proveedor no existe." },
            { ErrAgente, "El agente no existe." },
            { ErrProducto, "El producto no existe." },
            { ErrAlmacen, "El almacén no existe." },
            { ErrMovimiento, "El movimiento no existe." },
            { ErrCampo, "El campo no existe." },
            { ErrValor, "El valor no es válido para el campo." },
            { ErrSinEdicion, "No hay un registro en captura o edición." },
            { ErrBaseDatos, "Error de la base de datos." },
            { ErrCapa, "La capa o el número de serie no existe." },
            { ErrCancelado, "El documento ya está cancelado." },
            { ErrProductoExiste, "Ya existe un producto con ese código." },
            { ErrProductoConMovimientos, "El producto tiene movimientos y no se puede borrar." },
        };

        static string cadenaConexion;
        static string detalleBaseDatos = "";
        static readonly Dictionary<string, Dictionary<string, Type>> columnas =
            new Dictionary<string, Dictionary<string, Type>>(StringComparer.OrdinalIgnoreCase);

        /// <summary>Text of one of the stand-in's codes, cut to aLongitud characters.</summary>
        public static int fError(int aNumError, ref string aMensaje, int aLongitud)
        {
            string texto;
            if (aNumError == 0) texto = "";
            else if (!mensajes.TryGetValue(aNumError, out texto)) texto = "Código de error desconocido: " + aNumError + ".";
            else if ((aNumError == ErrBaseDatos || aNumError == ErrAbreEmpresa) && detalleBaseDatos != "") texto += " " + detalleBaseDatos;
            if (aLongitud > 0 && texto.Length > aLongitud) texto = texto.Substring(0, aLongitud);
            aMensaje = texto;
            return 0;
        }

        /// <summary>
        /// Opens the company: aRuta is the company the program has open (a database name, or a
        /// path whose last segment is the database name); the server and login are the program's.
        /// </summary>
        public static int fAbreEmpresa(string aRuta, string aServidor, string aUsuario, string aContrasena)
        {
            Limpia();
            cadenaConexion = null;
            string ruta = Texto(aRuta).TrimEnd('\\', '/');
            string baseDatos = ruta.Substring(Math.Max(ruta.LastIndexOf('\\'), ruta.LastIndexOf('/')) + 1);
            if (baseDatos == "") return ErrAbreEmpresa;
            var cadena = new SqlConnectionStringBuilder
            {
                DataSource = Texto(aServidor),
                InitialCatalog = baseDatos,
                UserID = Texto(aUsuario),
                Password = aContrasena ?? ""
            }.ConnectionString;
            try
            {
                using (var cn = new SqlConnection(cadena))
                using (var cmd = new SqlCommand("SELECT COUNT(*) FROM admParametros", cn))
                {
                    cn.Open();
                    cmd.ExecuteScalar();
                }
            }
            catch (Exception ex)
            {
                detalleBaseDatos = ex.Message;
                return ErrAbreEmpresa;
            }
            cadenaConexion = cadena;
            return 0;
        }

        public static int fCierraEmpresa()
        {
            Limpia();
            cadenaConexion = null;
            return 0;
        }

        public static int fTerminaSDK()
        {
            return fCierraEmpresa();
        }

        static void Limpia()
        {
            idDocumento = 0; idMovimiento = 0; idProducto = 0;
            datosDoc = null; datosMov = null; datosProd = null;
            columnas.Clear();
            detalleBaseDatos = "";
        }

        // ---- SQL helpers (values always go as parameters) ----

        static SqlCommand Comando(SqlConnection cn, string sql, object[] valores)
        {
            var cmd = new SqlCommand(sql, cn);
            for (int i = 0; i < valores.Length; i++)
                cmd.Parameters.AddWithValue("@p" + i, valores[i] ?? DBNull.Value);
            return cmd;
        }

        static List<object[]> Consulta(string sql, params object[] valores)
        {
            var filas = new List<object[]>();
            using (var cn = new SqlConnection(cadenaConexion))
            {
                cn.Open();
                using (var cmd = Comando(cn, sql, valores))
                using (var rd = cmd.ExecuteReader())
                    while (rd.Read())
                    {
                        var fila = new object[rd.FieldCount];
                        rd.GetValues(fila);
                        filas.Add(fila.Select(v => v is DBNull ? null : v).ToArray());
                    }
            }
            return filas;
        }

        static object[] Fila(string sql, params object[] valores)
        {
            return Consulta(sql, valores).FirstOrDefault();
        }

        static int Ejecuta(string sql, params object[] valores)
        {
            using (var cn = new SqlConnection(cadenaConexion))
            {
                cn.Open();
                using (var cmd = Comando(cn, sql, valores))
                    return cmd.ExecuteNonQuery();
            }
        }

        /// <summary>Column names and types of a host table, read once per open company.</summary>
        static Dictionary<string, Type> Columnas(string tabla)
        {
            Dictionary<string, Type> cols;
            if (columnas.TryGetValue(tabla, out cols)) return cols;
            cols = new Dictionary<string, Type>(StringComparer.OrdinalIgnoreCase);
            using (var cn = new SqlConnection(cadenaConexion))
            {
                cn.Open();
                using (var cmd = new SqlCommand("SELECT * FROM " + tabla + " WHERE 1=0", cn))
                using (var rd = cmd.ExecuteReader())
                    for (int i = 0; i < rd.FieldCount; i++) cols[rd.GetName(i)] = rd.GetFieldType(i);
            }
            columnas[tabla] = cols;
            return cols;
        }

        static int SiguienteId(string tabla, string columna)
        {
            var f = Fila("SELECT MAX(" + columna + ") FROM " + tabla);
            return (f == null || f[0] == null ? 0 : Convert.ToInt32(f[0])) + 1;
        }

        /// <summary>Inserts the values whose column the table has; the others are left out.</summary>
        static void Inserta(string tabla, Dictionary<string, object> datos)
        {
            var cols = Columnas(tabla);
            var usados = datos.Where(kv => cols.ContainsKey(kv.Key)).ToList();
            string sql = "INSERT INTO " + tabla + " (" + string.Join(", ", usados.Select(kv => kv.Key)) +
                         ") VALUES (" + string.Join(", ", usados.Select((kv, i) => "@p" + i)) + ")";
            Ejecuta(sql, usados.Select(kv => Convierte(kv.Value, cols[kv.Key])).ToArray());
        }

        static void Actualiza(string tabla, Dictionary<string, object> datos, string llave, int id)
        {
            var cols = Columnas(tabla);
            var usados = datos.Where(kv => cols.ContainsKey(kv.Key)).ToList();
            if (usados.Count == 0) return;
            string sql = "UPDATE " + tabla + " SET " + string.Join(", ", usados.Select((kv, i) => kv.Key + " = @p" + i)) +
                         " WHERE " + llave + " = @p" + usados.Count;
            var valores = usados.Select(kv => Convierte(kv.Value, cols[kv.Key])).ToList();
            valores.Add(id);
            Ejecuta(sql, valores.ToArray());
        }

        static bool TieneColumna(string tabla, string columna)
        {
            return ExisteTabla(tabla) && Columnas(tabla).ContainsKey(columna);
        }

        static bool ExisteTabla(string tabla)
        {
            try { Columnas(tabla); return true; }
            catch (SqlException) { return false; }
        }

        /// <summary>Runs one SDK call: no company gives 101, a database failure gives 114.</summary>
        static int Llama(Func<int> accion)
        {
            if (cadenaConexion == null) return ErrSinEmpresa;
            try
            {
                return accion();
            }
            catch (SqlException ex)
            {
                detalleBaseDatos = ex.Message;
                return ErrBaseDatos;
            }
            catch (InvalidOperationException ex)
            {
                detalleBaseDatos = ex.Message;
                return ErrBaseDatos;
            }
            catch (FormatException)
            {
                return ErrValor;
            }
        }

        // ---- values as the program passes them (padded strings, numbers as text, MM/dd/yyyy) ----

        static string Texto(object v)
        {
            if (v == null) return "";
            string s = v is byte[] b ? Encoding.UTF8.GetString(b) : Convert.ToString(v, CultureInfo.InvariantCulture);
            int nulo = s.IndexOf('\0');
            if (nulo >= 0) s = s.Substring(0, nulo);
            return s.Trim();
        }

        static double Numero(object v)
        {
            if (v == null) return 0;
            if (!(v is string) && v is IConvertible) return Convert.ToDouble(v, CultureInfo.InvariantCulture);
            string s = Texto(v);
            if (s == "") return 0;
            double d;
            if (double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, out d)) return d;
            if (double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out d)) return d;
            throw new FormatException(s);
        }

        static DateTime Fecha(object v)
        {
            if (v is DateTime dt) return dt;
            string s = Texto(v);
            DateTime d;
            string[] formatos = { "MM/dd/yyyy", "M/d/yyyy", "MM/dd/yyyy HH:mm:ss", "yyyyMMdd", "yyyy-MM-dd", "yyyy/MM/dd" };
            if (DateTime.TryParseExact(s, formatos, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            if (DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)) return d;
            throw new FormatException(s);
        }

        static object Convierte(object v, Type tipo)
        {
            if (v == null) return DBNull.Value;
            if (tipo == typeof(string)) return Texto(v);
            if (tipo == typeof(DateTime)) return Fecha(v);
            if (tipo == typeof(int)) return (int)Math.Round(Numero(v));
            if (tipo == typeof(short)) return (short)Math.Round(Numero(v));
            if (tipo == typeof(long)) return (long)Math.Round(Numero(v));
            if (tipo == typeof(byte)) return (byte)Math.Round(Numero(v));
            if (tipo == typeof(bool)) return Numero(v) != 0;
            if (tipo == typeof(decimal)) return (decimal)Numero(v);
            if (tipo == typeof(float)) return (float)Numero(v);
            return Numero(v);
        }
    }
}
