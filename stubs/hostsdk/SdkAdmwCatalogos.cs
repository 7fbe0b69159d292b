// Stand-in for the host accounting system's SDK library (see SdkAdmw.cs).
// This file: what hangs off a movement (characteristics, layers and series), products
// (admProductos), stock and standard cost reads, and addresses (admDomicilios).
using System;
using System.Collections.Generic;
using System.Linq;

namespace HostSdk
{
    public static partial class SdkAdmw
    {
        static int idProducto;
        static Dictionary<string, object> datosProd;

        static readonly Dictionary<string, string> camposProducto = Mapa(
            "CCODIGOP01=CCODIGOPRODUCTO", "CNOMBREP01=CNOMBREPRODUCTO", "CFECHAAL01=CFECHAALTAPRODUCTO",
            "CIMPUESTO1=CIMPUESTO1", "CMETODOC01=CMETODOCOSTEO", "CSTATUSP01=CSTATUSPRODUCTO",
            "CTIPOPRO01=CTIPOPRODUCTO", "CIDUNIDA01=CIDUNIDADBASE");

        static object[] Movimiento(int idMov)
        {
            return Fila("SELECT CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CIDALMACEN, CFECHA, CCOSTOCAPTURADO, CUNIDADES " +
                        "FROM admMovimientos WHERE CIDMOVIMIENTO = @p0", idMov);
        }

        /// <summary>
        /// Adds a child movement with the characteristic values; the parent movement's units
        /// become the sum of its children.
        /// </summary>
        public static int fAltaMovimientoCaracteristicas(int aIdMovimiento, ref int aIdMovtoCaracteristicas, double aUnidades,
            string aValorCaracteristica1, string aValorCaracteristica2, string aValorCaracteristica3)
        {
            int id = 0;
            int r = Llama(() =>
            {
                var m = Movimiento(aIdMovimiento);
                if (m == null) return ErrMovimiento;
                id = SiguienteId("admMovimientos", "CIDMOVIMIENTO");
                // Only the first characteristic value is looked up and stored;
                // aValorCaracteristica2 and aValorCaracteristica3 are ignored in this stub,
                // whereas the host SDK records all three values on the child movement.
                var datos = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                {
                    { "CIDMOVIMIENTO", id }, { "CIDDOCUMENTO", m[0] }, { "CIDDOCUMENTODE", m[1] }, { "CIDPRODUCTO", m[2] },
                    { "CIDALMACEN", m[3] }, { "CFECHA", m[4] }, { "CUNIDADES", aUnidades }, { "CUNIDADESCAPTURADAS", aUnidades },
                    { "CIDMOVTOOWNER", aIdMovimiento }, { "CIDVALORCARACTERISTICA1", ValorCaracteristica(aValorCaracteristica1) }
                };
                Inserta("admMovimientos", datos);
                Ejecuta("UPDATE admMovimientos SET CUNIDADES = (SELECT SUM(CUNIDADES) FROM admMovimientos WHERE CIDMOVTOOWNER = @p0) " +
                        "WHERE CIDMOVIMIENTO = @p0", aIdMovimiento);
                return 0;
            });
            if (r == 0) aIdMovtoCaracteristicas = id;
            return r;
        }

        static int ValorCaracteristica(string valor)
        {
            if (Texto(valor) == "" || !ExisteTabla("admCaracteristicasValores")) return 0;
            var f = Fila("SELECT CIDVALORCARACTERISTICA FROM admCaracteristicasValores WHERE LTRIM(RTRIM(CVALORCARACTERISTICA)) = @p0", Texto(valor));
            return f == null ? 0 : Convert.ToInt32(f[0]);
        }

        /// <summary>
        /// Entry side: a new serial number (when aSeries is given) or a new layer (lot/customs
        /// data) for the movement's product and warehouse, linked to the movement.
        /// </summary>
        public static int fAltaMovimientoSeriesCapas(int aIdMovimiento, double aUnidades, string aSeries, string aPedimento,
            string aAgencia, string aFechaPedimento, string aNumeroLote, string aFechaFabricacion, string aFechaCaducidad)
        {
            return Llama(() =>
            {
                var m = Movimiento(aIdMovimiento);
                if (m == null) return ErrMovimiento;
                if (Texto(aSeries) != "")
                {
                    int idSerie = SiguienteId("admNumerosSerie", "CIDSERIE");
                    Inserta("admNumerosSerie", new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                    {
                        { "CIDSERIE", idSerie }, { "CIDPRODUCTO", m[2] }, { "CIDALMACEN", m[3] }, { "CNUMEROSERIE", Texto(aSeries) },
                        { "CNUMEROLOTE", Texto(aNumeroLote) }, { "CPEDIMENTO", Texto(aPedimento) }, { "CESTADO", 1 },
                        { "CCOSTO", m[5] }, { "CFECHAFABRICACION", FechaOpcional(aFechaFabricacion) },
                        { "CFECHACADUCIDAD", FechaOpcional(aFechaCaducidad) }
                    });
                    Inserta("admMovimientosSerie", new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                    { { "CIDMOVIMIENTO", aIdMovimiento }, { "CIDSERIE", idSerie }, { "CFECHA", m[4] } });
                    return 0;
                }
                int idCapa = SiguienteId("admCapasProducto", "CIDCAPA");
                Inserta("admCapasProducto", new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                {
                    { "CIDCAPA", idCapa }, { "CIDPRODUCTO", m[2] }, { "CIDALMACEN", m[3] }, { "CFECHA", m[4] },
                    { "CNUMEROLOTE", Texto(aNumeroLote) }, { "CPEDIMENTO", Texto(aPedimento) }, { "CADUANA", Texto(aAgencia) },
                    { "CFECHAPEDIMENTO", FechaOpcional(aFechaPedimento) }, { "CFECHAFABRICACION", FechaOpcional(aFechaFabricacion) },
                    { "CFECHACADUCIDAD", FechaOpcional(aFechaCaducidad) }, { "CEXISTENCIA", aUnidades }, { "CCOSTO", m[5] },
                    { "CTIPOCAPA", Texto(aNumeroLote) != "" ? 3 : Texto(aPedimento) != "" ? 2 : 0 }
                });
                Inserta("admMovimientosCapas", new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                { { "CIDMOVIMIENTO", aIdMovimiento }, { "CIDCAPA", idCapa }, { "CFECHA", m[4] }, { "CUNIDADES", aUnidades } });
                UnidadesDeCapas(aIdMovimiento);
                return 0;
            });
        }

        /// <summary>Exit side: takes aUnidades from an existing layer (or marks an existing serial number used).</summary>
        public static int fAltaMovimientoIdSeriesCapas(int aIdCapa, int aIdMovimiento, double aUnidades, string aSeries)
        {
            return Llama(() =>
            {
                var m = Movimiento(aIdMovimiento);
                if (m == null) return ErrMovimiento;
                if (Texto(aSeries) != "")
                {
                    if (Ejecuta("UPDATE admNumerosSerie SET CESTADO = 2 WHERE CIDSERIE = @p0", aIdCapa) == 0) return ErrCapa;
                    Inserta("admMovimientosSerie", new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                    { { "CIDMOVIMIENTO", aIdMovimiento }, { "CIDSERIE", aIdCapa }, { "CFECHA", m[4] } });
                    return 0;
                }
                if (Ejecuta("UPDATE admCapasProducto SET CEXISTENCIA = CEXISTENCIA - @p0 WHERE CIDCAPA = @p1", aUnidades, aIdCapa) == 0)
                    return ErrCapa;
                Inserta("admMovimientosCapas", new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                { { "CIDMOVIMIENTO", aIdMovimiento }, { "CIDCAPA", aIdCapa }, { "CFECHA", m[4] }, { "CUNIDADES", aUnidades } });
                UnidadesDeCapas(aIdMovimiento);
                return 0;
            });
        }

        /// <summary>
        /// A movement with layers (created with 0 units, as the program does for lots and customs
        /// records) takes the sum of its layers' units, and the stock follows it.
        /// </summary>
        static void UnidadesDeCapas(int idMov)
        {
            Existencia(idMov, -1);
            Ejecuta("UPDATE admMovimientos SET CUNIDADES = (SELECT SUM(CUNIDADES) FROM admMovimientosCapas WHERE CIDMOVIMIENTO = @p0) " +
                    "WHERE CIDMOVIMIENTO = @p0", idMov);
            Existencia(idMov, 1);
        }

        static object FechaOpcional(string valor)
        {
            if (Texto(valor) == "") return null;
            try { return Fecha(valor); } catch (FormatException) { return null; }
        }

        // ---- stock and cost reads ----

        /// <summary>Entries less exits of a product (in one warehouse, or all when none is given) up to a date.</summary>
        public static int fRegresaExistencia(string aCodigoProducto, string aCodigoAlmacen, string aAnio, string aMes, string aDia, ref double aExistencia)
        {
            double existencia = 0;
            int r = Llama(() =>
            {
                var p = Fila("SELECT CIDPRODUCTO FROM admProductos WHERE LTRIM(RTRIM(CCODIGOPRODUCTO)) = @p0", Texto(aCodigoProducto));
                if (p == null) return ErrProducto;
                object idAlmacen = null;
                if (Texto(aCodigoAlmacen) != "")
                {
                    var a = Fila("SELECT CIDALMACEN FROM admAlmacenes WHERE LTRIM(RTRIM(CCODIGOALMACEN)) = @p0", Texto(aCodigoAlmacen));
                    if (a == null) return ErrAlmacen;
                    idAlmacen = a[0];
                }
                DateTime hasta;
                try { hasta = new DateTime((int)Numero(aAnio), (int)Numero(aMes), (int)Numero(aDia)).AddDays(1); }
                catch (Exception ex) when (ex is FormatException || ex is ArgumentOutOfRangeException) { return ErrValor; }
                if (!TieneColumna("admMovimientos", "CAFECTAEXISTENCIA")) return 0;
                foreach (var f in Consulta("SELECT M.CAFECTAEXISTENCIA, M.CUNIDADES, M.CIDALMACEN FROM admMovimientos M " +
                                           "INNER JOIN admDocumentos D ON D.CIDDOCUMENTO = M.CIDDOCUMENTO " +
                                           "WHERE M.CIDPRODUCTO = @p0 AND M.CFECHA < @p1 AND D.CCANCELADO = 0", p[0], hasta))
                {
                    if (idAlmacen != null && Numero(f[2]) != Numero(idAlmacen)) continue;
                    double afecta = Numero(f[0]);
                    if (afecta == 1) existencia += Numero(f[1]);
                    else if (afecta == 2) existencia -= Numero(f[1]);
                }
                return 0;
            });
            if (r == 0) aExistencia = existencia;
            return r;
        }

        public static int fRegresaCostoEstandar(string aCodigoProducto, ref string aCostoEstandar)
        {
            string costo = "";
            int r = Llama(() =>
            {
                var p = Fila("SELECT CCOSTOESTANDAR FROM admProductos WHERE LTRIM(RTRIM(CCODIGOPRODUCTO)) = @p0", Texto(aCodigoProducto));
                if (p == null) return ErrProducto;
                costo = Numero(p[0]).ToString("R", System.Globalization.CultureInfo.InvariantCulture);
                return 0;
            });
            if (r == 0) aCostoEstandar = costo;
            return r;
        }

        /// <summary>Recosting is the host's own work and is not rebuilt: only the product is checked.</summary>
        public static int fRecosteoProducto(string aCodigoProducto)
        {
            return Llama(() =>
                Fila("SELECT CIDPRODUCTO FROM admProductos WHERE LTRIM(RTRIM(CCODIGOPRODUCTO)) = @p0", Texto(aCodigoProducto)) == null
                    ? ErrProducto : 0);
        }

        // ---- products ----

        public static int fBuscaProducto(string aCodigoProducto)
        {
            return Llama(() =>
            {
                var p = Fila("SELECT CIDPRODUCTO FROM admProductos WHERE LTRIM(RTRIM(CCODIGOPRODUCTO)) = @p0", Texto(aCodigoProducto));
                if (p == null) return ErrProducto;
                idProducto = Convert.ToInt32(p[0]); datosProd = null;
                return 0;
            });
        }

        public static int fInsertaProducto()
        {
            return Llama(() =>
            {
                idProducto = 0;
                datosProd = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                return 0;
            });
        }

        public static int fSetDatoProducto(string aCampo, string aValor)
        {
            return Llama(() => datosProd == null ? ErrSinEdicion : PonDato("admProductos", camposProducto, datosProd, aCampo, aValor));
        }

        public static int fGuardaProducto()
        {
            return Llama(() =>
            {
                if (datosProd == null) return ErrSinEdicion;
                if (idProducto != 0)
                {
                    Actualiza("admProductos", datosProd, "CIDPRODUCTO", idProducto);
                    datosProd = null;
                    return 0;
                }
                string codigo = datosProd.ContainsKey("CCODIGOPRODUCTO") ? Texto(datosProd["CCODIGOPRODUCTO"]) : "";
                if (codigo == "") return ErrValor;
                if (Fila("SELECT CIDPRODUCTO FROM admProductos WHERE LTRIM(RTRIM(CCODIGOPRODUCTO)) = @p0", codigo) != null)
                    return ErrProductoExiste;
                int id = SiguienteId("admProductos", "CIDPRODUCTO");
                datosProd["CIDPRODUCTO"] = id;
                Inserta("admProductos", datosProd);
                idProducto = id; datosProd = null;
                return 0;
            });
        }

        public static int fBorraProducto()
        {
            return Llama(() =>
            {
                if (idProducto == 0) return ErrProducto;
                if (Fila("SELECT CIDMOVIMIENTO FROM admMovimientos WHERE CIDPRODUCTO = @p0", idProducto) != null)
                    return ErrProductoConMovimientos;
                Ejecuta("DELETE FROM admProductos WHERE CIDPRODUCTO = @p0", idProducto);
                idProducto = 0;
                return 0;
            });
        }

        // ---- addresses ----

        public static int fAltaDireccion(ref int aIdDireccion, string aCodCteProv, int aTipoCatalogo, int aTipoDireccion,
            string aNombreCalle, string aNumeroExterior, string aNumeroInterior, string aColonia, string aCodigoPostal,
            string aTelefono1, string aTelefono2, string aTelefono3, string aTelefono4, string aEmail, string aDireccionWeb,
            string aCiudad, string aEstado, string aPais, string aTextoExtra)
        {
            int id = 0;
            int r = Llama(() =>
            {
                var c = Fila("SELECT CIDCLIENTEPROVEEDOR FROM admClientes WHERE LTRIM(RTRIM(CCODIGOCLIENTE)) = @p0", Texto(aCodCteProv));
                if (c == null) return ErrCliente;
                bool conId = TieneColumna("admDomicilios", "CIDDIRECCION");
                if (conId) id = SiguienteId("admDomicilios", "CIDDIRECCION");
                var datos = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                {
                    { "CIDCATALOGO", c[0] }, { "CTIPOCATALOGO", aTipoCatalogo }, { "CTIPODIRECCION", aTipoDireccion },
                    { "CNOMBRECALLE", aNombreCalle }, { "CNUMEROEXTERIOR", aNumeroExterior }, { "CNUMEROINTERIOR", aNumeroInterior },
                    { "CCOLONIA", aColonia }, { "CCODIGOPOSTAL", aCodigoPostal }, { "CTELEFONO1", aTelefono1 },
                    { "CTELEFONO2", aTelefono2 }, { "CTELEFONO3", aTelefono3 }, { "CTELEFONO4", aTelefono4 },
                    { "CEMAIL", aEmail }, { "CDIRECCIONWEB", aDireccionWeb }, { "CCIUDAD", aCiudad }, { "CESTADO", aEstado },
                    { "CPAIS", aPais }, { "CTEXTOEXTRA", aTextoExtra }
                };
                if (conId) datos["CIDDIRECCION"] = id;
                foreach (var k in datos.Keys.ToList()) if (datos[k] is string s) datos[k] = Texto(s);
                Inserta("admDomicilios", datos);
                return 0;
            });
            if (r == 0) aIdDireccion = id;
            return r;
        }
    }
}
