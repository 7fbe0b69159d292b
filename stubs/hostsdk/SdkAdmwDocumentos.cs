// Stand-in for the host accounting system's SDK library (see SdkAdmw.cs).
// This file: documents (admDocumentos) and their movements (admMovimientos): folios,
// create, find, edit field by field, save, print mark, cancel and delete.
using System;
using System.Collections.Generic;
using System.Linq;

namespace HostSdk
{
    public static partial class SdkAdmw
    {
        static int idDocumento, idMovimiento;
        static Dictionary<string, object> datosDoc, datosMov;

        // Field names the program sets: its FoxPro-era short names and the host's names.
        static readonly Dictionary<string, string> camposDocumento = Mapa(
            "CIDDOCUM02=CIDDOCUMENTODE", "CIDCONCE01=CIDCONCEPTODOCUMENTO", "CSERIEDO01=CSERIEDOCUMENTO",
            "CREFEREN01=CREFERENCIA", "CUSACLIE01=CUSACLIENTE", "CIDCLIEN01=CIDCLIENTEPROVEEDOR",
            "CRAZONSO01=CRAZONSOCIAL", "CFECHAVE01=CFECHAVENCIMIENTO", "CFECHAEN01=CFECHAENTREGARECEPCION",
            "CTIPOCAM01=CTIPOCAMBIO", "CTEXTOEX01=CTEXTOEXTRA1", "CTEXTOEX02=CTEXTOEXTRA2", "CTEXTOEX03=CTEXTOEXTRA3",
            "COBSERVA01=COBSERVACIONES", "CNATURAL01=CNATURALEZA", "CESTADOC01=CESTADOCONTABLE",
            "CTOTALUN01=CTOTALUNIDADES", "CUNIDADE01=CUNIDADESPENDIENTES", "CSISTORIG=CSISTORIG",
            "CFECHA=CFECHA", "CFOLIO=CFOLIO", "CRFC=CRFC", "CNETO=CNETO", "CIMPUESTO1=CIMPUESTO1",
            "CIDMONEDA=CIDMONEDA", "CIMPRESO=CIMPRESO", "CCODIGOAGENTE=CCODIGOAGENTE");

        static readonly Dictionary<string, string> camposMovimiento = Mapa(
            "CIDPRODU01=CIDPRODUCTO", "CIDALMACEN01=CIDALMACEN", "CCOSTOCA01=CCOSTOCAPTURADO",
            "CPORCENT01=CPORCENTAJEIMPUESTO1", "CIDMOVTO02=CIDMOVTOORIGEN", "CAFECTAD01=CAFECTADOSALDOS",
            "CAFECTAD02=CAFECTADOINVENTARIO", "CFECHAEX01=CFECHAEXTRA", "CREFEREN01=CREFERENCIA",
            "CIDDOCUMENTO=CIDDOCUMENTO", "CNUMEROMOVIMIENTO=CNUMEROMOVIMIENTO", "CUNIDADES=CUNIDADES",
            "CUNIDADESCAPTURADAS=CUNIDADESCAPTURADAS", "CUNIDADESORIGEN=CUNIDADESORIGEN", "CPRECIO=CPRECIO",
            "CCOSTOCAPTURADO=CCOSTOCAPTURADO", "CPORCENTAJEDESCUENTO1=CPORCENTAJEDESCUENTO1",
            "CPORCENTAJEDESCUENTO2=CPORCENTAJEDESCUENTO2", "CIMPUESTO1=CIMPUESTO1", "CIMPUESTO2=CIMPUESTO2",
            "CPORCENTAJEIMPUESTO1=CPORCENTAJEIMPUESTO1", "CIDUNIDAD=CIDUNIDAD", "CSCMOVTO=CSCMOVTO",
            "CFECHAEXTRA=CFECHAEXTRA", "CREFERENCIA=CREFERENCIA", "CIMPORTEEXTRA1=CIMPORTEEXTRA1",
            "CIMPORTEEXTRA2=CIMPORTEEXTRA2", "CIMPORTEEXTRA3=CIMPORTEEXTRA3", "CIMPORTEEXTRA4=CIMPORTEEXTRA4",
            "CTEXTOEXTRA1=CTEXTOEXTRA1", "CTEXTOEXTRA2=CTEXTOEXTRA2", "CTEXTOEXTRA3=CTEXTOEXTRA3");

        static Dictionary<string, string> Mapa(params string[] pares)
        {
            return pares.Select(p => p.Split('=')).ToDictionary(p => p[0], p => p[1], StringComparer.OrdinalIgnoreCase);
        }

        // ---- concepts and folios ----

        /// <summary>id, document model, default series and last folio of a concept, or null.</summary>
        static object[] Concepto(string codigo)
        {
            return Fila("SELECT CIDCONCEPTODOCUMENTO, CIDDOCUMENTODE, CSERIEPOROMISION, CNOFOLIO FROM admConceptos " +
                        "WHERE LTRIM(RTRIM(CCODIGOCONCEPTO)) = @p0", Texto(codigo));
        }

        static double Folio(object[] concepto, string serie)
        {
            var f = Fila("SELECT MAX(CFOLIO) FROM admDocumentos WHERE CIDCONCEPTODOCUMENTO = @p0 " +
                         "AND COALESCE(LTRIM(RTRIM(CSERIEDOCUMENTO)), '') = @p1", concepto[0], serie);
            double ultimo = f == null || f[0] == null ? 0 : Numero(f[0]);
            return Math.Max(ultimo, Numero(concepto[3])) + 1;
        }

        public static int fSiguienteFolio(string aCodConcepto, ref string aSerie, ref double aFolio)
        {
            string serie = aSerie;
            double folio = 0;
            int r = Llama(() =>
            {
                var c = Concepto(aCodConcepto);
                if (c == null) return ErrConcepto;
                if (Texto(serie) == "") serie = Texto(c[2]);
                folio = Folio(c, Texto(serie));
                return 0;
            });
            if (r == 0) { aSerie = Texto(serie); aFolio = folio; }
            return r;
        }

        // ---- documents ----

        public static int fAltaDocumento(ref int aIdDocumento, string aCodConcepto, string aSerie, double aFolio,
            string aFecha, string aCodigoCteProv, string aCodigoAgente, string aReferencia, int aNumMoneda,
            double aTipoCambio, double aImporte, int aAfecta, int aSistemaOrigen)
        {
            int id = 0;
            int r = Llama(() =>
            {
                var c = Concepto(aCodConcepto);
                if (c == null) return ErrConcepto;
                string serie = Texto(aSerie) == "" ? Texto(c[2]) : Texto(aSerie);
                double folio = aFolio > 0 ? aFolio : Folio(c, serie);
                if (BuscaId(c, serie, folio) != 0) return ErrDocumentoExiste;
                var datos = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                {
                    { "CIDCONCEPTODOCUMENTO", c[0] }, { "CIDDOCUMENTODE", c[1] }, { "CSERIEDOCUMENTO", serie },
                    { "CFOLIO", folio }, { "CFECHA", Texto(aFecha) == "" ? DateTime.Today : Fecha(aFecha) },
                    { "CREFERENCIA", Texto(aReferencia) }, { "CIDMONEDA", aNumMoneda > 0 ? aNumMoneda : 1 },
                    { "CTIPOCAMBIO", aTipoCambio > 0 ? aTipoCambio : 1 }, { "CNETO", aImporte }, { "CTOTAL", aImporte },
                    { "CAFECTADO", aAfecta }, { "CSISTORIG", aSistemaOrigen }, { "CCANCELADO", 0 }, { "CIMPRESO", 0 },
                    { "CTOTALUNIDADES", 0 }, { "CIDCLIENTEPROVEEDOR", 0 }, { "CIDAGENTE", 0 }
                };
                datos["CFECHAVENCIMIENTO"] = datos["CFECHAENTREGARECEPCION"] = datos["CFECHA"];
                int e = Cliente(aCodigoCteProv, datos);
                if (e == 0) e = Agente(aCodigoAgente, datos);
                if (e != 0) return e;
                id = SiguienteId("admDocumentos", "CIDDOCUMENTO");
                datos["CIDDOCUMENTO"] = id;
                Inserta("admDocumentos", datos);
                UltimoFolio(c, folio);
                idDocumento = id; idMovimiento = 0;
                return 0;
            });
            if (r == 0) aIdDocumento = id;
            return r;
        }

        /// <summary>The concept's and its document model's last folio move up to the one just used.</summary>
        static void UltimoFolio(object[] concepto, double folio)
        {
            Ejecuta("UPDATE admConceptos SET CNOFOLIO = @p0 WHERE CIDCONCEPTODOCUMENTO = @p1 AND CNOFOLIO < @p0", folio, concepto[0]);
            Ejecuta("UPDATE admDocumentosModelo SET CNOFOLIO = @p0 WHERE CIDDOCUMENTODE = @p1 AND CNOFOLIO < @p0", folio, concepto[1]);
        }

        static int Cliente(string codigo, Dictionary<string, object> datos)
        {
            if (Texto(codigo) == "") return 0;
            var f = Fila("SELECT CIDCLIENTEPROVEEDOR, CRAZONSOCIAL, CRFC FROM admClientes WHERE LTRIM(RTRIM(CCODIGOCLIENTE)) = @p0", Texto(codigo));
            if (f == null) return ErrCliente;
            datos["CIDCLIENTEPROVEEDOR"] = f[0]; datos["CRAZONSOCIAL"] = f[1]; datos["CRFC"] = f[2];
            return 0;
        }

        static int Agente(string codigo, Dictionary<string, object> datos)
        {
            if (Texto(codigo) == "") return 0;
            var f = Fila("SELECT CIDAGENTE FROM admAgentes WHERE LTRIM(RTRIM(CCODIGOAGENTE)) = @p0", Texto(codigo));
            if (f == null) return ErrAgente;
            datos["CIDAGENTE"] = f[0]; datos["CCODIGOAGENTE"] = Texto(codigo);
            return 0;
        }

        static int BuscaId(object[] concepto, string serie, double folio)
        {
            var f = Fila("SELECT CIDDOCUMENTO FROM admDocumentos WHERE CIDCONCEPTODOCUMENTO = @p0 " +
                         "AND COALESCE(LTRIM(RTRIM(CSERIEDOCUMENTO)), '') = @p1 AND CFOLIO = @p2", concepto[0], serie, folio);
            return f == null ? 0 : Convert.ToInt32(f[0]);
        }

        /// <summary>Finds a document by concept code, series and folio and makes it the current one.</summary>
        public static int fBuscaDocumento(byte[] aCodConcepto, byte[] aSerie, double aFolio)
        {
            return fBuscarDocumento(Texto(aCodConcepto), Texto(aSerie), aFolio.ToString("R", System.Globalization.CultureInfo.InvariantCulture));
        }

        public static int fBuscarDocumento(string aCodConcepto, string aSerie, string aFolio)
        {
            return Llama(() =>
            {
                var c = Concepto(aCodConcepto);
                if (c == null) return ErrConcepto;
                double folio;
                try { folio = Numero(aFolio); } catch (FormatException) { return ErrValor; }
                int id = BuscaId(c, Texto(aSerie), folio);
                if (id == 0) return ErrDocumento;
                idDocumento = id; idMovimiento = 0; datosDoc = null; datosMov = null;
                return 0;
            });
        }

        static bool ExisteDocumento(int id)
        {
            return Fila("SELECT CIDDOCUMENTO FROM admDocumentos WHERE CIDDOCUMENTO = @p0", id) != null;
        }

        public static int fAfectaDocto(byte[] aCodConcepto, byte[] aSerie, double aFolio, bool aAfecta)
        {
            int r = fBuscaDocumento(aCodConcepto, aSerie, aFolio);
            if (r != 0) return r;
            return Llama(() =>
            {
                Actualiza("admDocumentos", new Dictionary<string, object> { { "CAFECTADO", aAfecta ? 1 : 0 } }, "CIDDOCUMENTO", idDocumento);
                return 0;
            });
        }

        public static int fDocumentoImpreso(bool aImpreso)
        {
            return Llama(() =>
            {
                if (idDocumento == 0) return ErrDocumento;
                Actualiza("admDocumentos", new Dictionary<string, object> { { "CIMPRESO", aImpreso ? 1 : 0 } }, "CIDDOCUMENTO", idDocumento);
                return 0;
            });
        }

        /// <summary>Starts a new document; the fields come with fSetDatoDocumento, fGuardaDocumento writes it.</summary>
        public static int fInsertarDocumento()
        {
            return Llama(() =>
            {
                idDocumento = 0; idMovimiento = 0; datosMov = null;
                datosDoc = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                return 0;
            });
        }

        public static int fEditarDocumento()
        {
            return Llama(() =>
            {
                if (idDocumento == 0 || !ExisteDocumento(idDocumento)) return ErrDocumento;
                datosDoc = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                return 0;
            });
        }

        public static int fSetDatoDocumento(string aCampo, string aValor)
        {
            return Llama(() =>
            {
                if (datosDoc == null) return ErrSinEdicion;
                if (string.Equals(Texto(aCampo), "CCODIGOAGENTE", StringComparison.OrdinalIgnoreCase))
                    return Agente(aValor, datosDoc);
                return PonDato("admDocumentos", camposDocumento, datosDoc, aCampo, aValor);
            });
        }

        /// <summary>Keeps a field's value for the record being captured; checks the name and the value.</summary>
        static int PonDato(string tabla, Dictionary<string, string> campos, Dictionary<string, object> datos, string aCampo, string aValor)
        {
            string campo = Texto(aCampo);
            string columna;
            if (!campos.TryGetValue(campo, out columna))
            {
                if (!TieneColumna(tabla, campo)) return ErrCampo;
                columna = campo;
            }
            Type tipo;
            if (Columnas(tabla).TryGetValue(columna, out tipo))
            {
                try { Convierte(aValor, tipo); }
                catch (FormatException) { return ErrValor; }
                catch (OverflowException) { return ErrValor; }
            }
            datos[columna] = Texto(aValor);
            return 0;
        }

        public static int fGuardaDocumento()
        {
            return Llama(() =>
            {
                if (datosDoc == null) return ErrSinEdicion;
                var datos = datosDoc;
                if (idDocumento != 0)
                {
                    Actualiza("admDocumentos", datos, "CIDDOCUMENTO", idDocumento);
                    datosDoc = null;
                    return 0;
                }
                object idConcepto;
                if (!datos.TryGetValue("CIDCONCEPTODOCUMENTO", out idConcepto)) return ErrConcepto;
                var c = Fila("SELECT CIDCONCEPTODOCUMENTO, CIDDOCUMENTODE, CSERIEPOROMISION, CNOFOLIO FROM admConceptos " +
                             "WHERE CIDCONCEPTODOCUMENTO = @p0", (int)Math.Round(Numero(idConcepto)));
                if (c == null) return ErrConcepto;
                if (!datos.ContainsKey("CIDDOCUMENTODE")) datos["CIDDOCUMENTODE"] = c[1];
                string serie = datos.ContainsKey("CSERIEDOCUMENTO") ? Texto(datos["CSERIEDOCUMENTO"]) : Texto(c[2]);
                datos["CSERIEDOCUMENTO"] = serie;
                double folio = datos.ContainsKey("CFOLIO") ? Numero(datos["CFOLIO"]) : 0;
                if (folio <= 0) folio = Folio(c, serie);
                datos["CFOLIO"] = folio;
                if (BuscaId(c, serie, folio) != 0) return ErrDocumentoExiste;
                if (!datos.ContainsKey("CFECHA")) datos["CFECHA"] = DateTime.Today;
                if (!datos.ContainsKey("CCANCELADO")) datos["CCANCELADO"] = 0;
                int id = SiguienteId("admDocumentos", "CIDDOCUMENTO");
                datos["CIDDOCUMENTO"] = id;
                Inserta("admDocumentos", datos);
                UltimoFolio(c, folio);
                idDocumento = id; datosDoc = null;
                return 0;
            });
        }

        public static int fCancelarModificacionDocumento()
        {
            datosDoc = null;
            return 0;
        }

        /// <summary>Deletes the current document with its movements and their layer/series links.</summary>
        public static int fBorraDocumento()
        {
            return Llama(() =>
            {
                datosDoc = null;
                if (idDocumento == 0 || !ExisteDocumento(idDocumento)) return ErrDocumento;
                foreach (var m in Consulta("SELECT CIDMOVIMIENTO FROM admMovimientos WHERE CIDDOCUMENTO = @p0", idDocumento))
                {
                    BorraLigas(Convert.ToInt32(m[0]));
                    Existencia(Convert.ToInt32(m[0]), -1);
                }
                Ejecuta("DELETE FROM admMovimientos WHERE CIDDOCUMENTO = @p0", idDocumento);
                Ejecuta("DELETE FROM admDocumentos WHERE CIDDOCUMENTO = @p0", idDocumento);
                idDocumento = 0; idMovimiento = 0; datosMov = null;
                return 0;
            });
        }

        public static int fCancelaDocumento()
        {
            return Llama(() =>
            {
                if (idDocumento == 0) return ErrDocumento;
                var f = Fila("SELECT CCANCELADO FROM admDocumentos WHERE CIDDOCUMENTO = @p0", idDocumento);
                if (f == null) return ErrDocumento;
                if (Numero(f[0]) != 0) return ErrCancelado;
                foreach (var m in Consulta("SELECT CIDMOVIMIENTO FROM admMovimientos WHERE CIDDOCUMENTO = @p0", idDocumento))
                    Existencia(Convert.ToInt32(m[0]), -1);
                Ejecuta("UPDATE admDocumentos SET CCANCELADO = 1 WHERE CIDDOCUMENTO = @p0", idDocumento);
                return 0;
            });
        }

        // ---- movements ----

        public static int fAltaMovimiento(int aIdDocumento, ref int aIdMovimiento, int aConsecutivo, double aUnidades,
            double aPrecio, double aCosto, string aCodProdSer, string aCodAlmacen, string aReferencia, string aCodClasificacion)
        {
            int id = 0;
            int r = Llama(() =>
            {
                var d = Fila("SELECT CIDDOCUMENTODE, CFECHA FROM admDocumentos WHERE CIDDOCUMENTO = @p0", aIdDocumento);
                if (d == null) return ErrDocumento;
                var p = Fila("SELECT CIDPRODUCTO, CIDUNIDADBASE, CIMPUESTO1 FROM admProductos WHERE LTRIM(RTRIM(CCODIGOPRODUCTO)) = @p0", Texto(aCodProdSer));
                if (p == null) return ErrProducto;
                object idAlmacen = 0;
                if (Texto(aCodAlmacen) != "")
                {
                    var a = Fila("SELECT CIDALMACEN FROM admAlmacenes WHERE LTRIM(RTRIM(CCODIGOALMACEN)) = @p0", Texto(aCodAlmacen));
                    if (a == null) return ErrAlmacen;
                    idAlmacen = a[0];
                }
                id = SiguienteId("admMovimientos", "CIDMOVIMIENTO");
                // The line's tax takes the product's tax rate (admProductos.CIMPUESTO1, a percentage).
                double neto = aUnidades * aPrecio, impuesto = neto * (p[2] == null ? 0 : Numero(p[2])) / 100;
                var datos = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
                {
                    { "CIDMOVIMIENTO", id }, { "CIDDOCUMENTO", aIdDocumento }, { "CIDDOCUMENTODE", d[0] },
                    { "CNUMEROMOVIMIENTO", aConsecutivo }, { "CIDPRODUCTO", p[0] }, { "CIDALMACEN", idAlmacen },
                    { "CIDUNIDAD", p[1] ?? 0 }, { "CUNIDADES", aUnidades }, { "CUNIDADESCAPTURADAS", aUnidades },
                    { "CUNIDADESPENDIENTES", aUnidades }, { "CPRECIO", aPrecio }, { "CPRECIOCAPTURADO", aPrecio },
                    { "CCOSTOCAPTURADO", aCosto }, { "CNETO", neto }, { "CPORCENTAJEIMPUESTO1", p[2] ?? 0 }, { "CIMPUESTO1", impuesto }, { "CTOTAL", neto + impuesto }, { "CREFERENCIA", Texto(aReferencia) },
                    { "CFECHA", d[1] ?? DateTime.Today }, { "CFECHAEXTRA", d[1] ?? DateTime.Today }, { "CIDMOVTOOWNER", 0 }, { "CIDMOVTOORIGEN", 0 },
                    { "CAFECTAEXISTENCIA", AfectaExistencia(d[0]) }
                };
                Inserta("admMovimientos", datos);
                Totales(aIdDocumento);
                Existencia(id, 1);
                idDocumento = aIdDocumento; idMovimiento = id; datosMov = null;
                return 0;
            });
            if (r == 0) aIdMovimiento = id;
            return r;
        }

        /// <summary>The document's amounts and units are the sums of its movements'.</summary>
        static void Totales(int idDoc)
        {
            Ejecuta("UPDATE admDocumentos SET CNETO = (SELECT SUM(CNETO) FROM admMovimientos WHERE CIDDOCUMENTO = @p0), " +
                    "CIMPUESTO1 = (SELECT SUM(CIMPUESTO1) FROM admMovimientos WHERE CIDDOCUMENTO = @p0), " +
                    "CTOTAL = (SELECT SUM(CTOTAL) FROM admMovimientos WHERE CIDDOCUMENTO = @p0), " +
                    "CTOTALUNIDADES = (SELECT SUM(CUNIDADES) FROM admMovimientos WHERE CIDDOCUMENTO = @p0) WHERE CIDDOCUMENTO = @p0", idDoc);
        }

        /// <summary>1 entry, 2 exit, 0 none: from the document model when the table carries it.</summary>
        static int AfectaExistencia(object idDocumentoDe)
        {
            if (idDocumentoDe == null || !TieneColumna("admDocumentosModelo", "CAFECTAEXISTENCIA")) return 0;
            var f = Fila("SELECT CAFECTAEXISTENCIA FROM admDocumentosModelo WHERE CIDDOCUMENTODE = @p0", idDocumentoDe);
            return f == null || f[0] == null ? 0 : (int)Numero(f[0]);
        }

        /// <summary>
        /// Keeps the host's stock (admExistenciaCosto: exercise of the movement's year, product,
        /// warehouse, the month's entries or exits) as a movement that affects stock is posted
        /// (signo 1) or taken back (signo -1).
        /// </summary>
        static void Existencia(int idMov, int signo)
        {
            // A cancelled document's stock was already taken back when it was cancelled.
            var m = Fila("SELECT M.CIDPRODUCTO, M.CIDALMACEN, M.CUNIDADES, M.CAFECTAEXISTENCIA, M.CFECHA FROM admMovimientos M " +
                         "LEFT JOIN admDocumentos D ON D.CIDDOCUMENTO = M.CIDDOCUMENTO WHERE M.CIDMOVIMIENTO = @p0 AND COALESCE(D.CCANCELADO, 0) = 0", idMov);
            if (m == null || m[3] == null || m[4] == null) return;
            int afecta = (int)Numero(m[3]);
            if (afecta != 1 && afecta != 2) return;
            DateTime fecha = Fecha(m[4]);
            var ejercicio = Fila("SELECT CIDEJERCICIO FROM admEjercicios WHERE CEJERCICIO = @p0", fecha.Year);
            if (ejercicio == null) return;
            string columna = (afecta == 1 ? "CENTRADASPERIODO" : "CSALIDASPERIODO") + fecha.Month;
            object[] llave = { ejercicio[0], m[0], m[1] ?? 0 };
            if (Fila("SELECT CIDPRODUCTO FROM admExistenciaCosto WHERE CIDEJERCICIO = @p0 AND CIDPRODUCTO = @p1 AND CIDALMACEN = @p2 AND CTIPOEXISTENCIA = 1", llave) == null)
                Ejecuta("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CTIPOEXISTENCIA) VALUES (@p0, @p1, @p2, 1)", llave);
            Ejecuta("UPDATE admExistenciaCosto SET " + columna + " = COALESCE(" + columna + ", 0) + @p3 " +
                    "WHERE CIDEJERCICIO = @p0 AND CIDPRODUCTO = @p1 AND CIDALMACEN = @p2 AND CTIPOEXISTENCIA = 1", llave[0], llave[1], llave[2], signo * Numero(m[2]));
        }

        public static int fBuscarIdMovimiento(int aIdMovimiento)
        {
            return Llama(() =>
            {
                var f = Fila("SELECT CIDDOCUMENTO FROM admMovimientos WHERE CIDMOVIMIENTO = @p0", aIdMovimiento);
                if (f == null) return ErrMovimiento;
                idMovimiento = aIdMovimiento; idDocumento = Convert.ToInt32(f[0]); datosMov = null;
                return 0;
            });
        }

        /// <summary>Starts a new movement; CIDDOCUMENTO and the rest come with fSetDatoMovimiento.</summary>
        public static int fInsertarMovimiento()
        {
            return Llama(() =>
            {
                idMovimiento = 0;
                datosMov = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                return 0;
            });
        }

        public static int fEditarMovimiento()
        {
            return Llama(() =>
            {
                if (idMovimiento == 0 || Fila("SELECT CIDMOVIMIENTO FROM admMovimientos WHERE CIDMOVIMIENTO = @p0", idMovimiento) == null)
                    return ErrMovimiento;
                datosMov = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                return 0;
            });
        }

        public static int fSetDatoMovimiento(string aCampo, string aValor)
        {
            return Llama(() =>
            {
                if (datosMov == null) return ErrSinEdicion;
                return PonDato("admMovimientos", camposMovimiento, datosMov, aCampo, aValor);
            });
        }

        public static int fGuardaMovimiento()
        {
            return Llama(() =>
            {
                if (datosMov == null) return ErrSinEdicion;
                var datos = datosMov;
                if (idMovimiento != 0)
                {
                    Existencia(idMovimiento, -1);
                    // Units and price edited: the units follow the captured units (one unit here), the
                    // pending units move by the change, and the line's and the document's amounts are
                    // worked out again as when the movement was added.
                    var antes = Fila("SELECT CUNIDADES FROM admMovimientos WHERE CIDMOVIMIENTO = @p0", idMovimiento);
                    if (datos.ContainsKey("CUNIDADESCAPTURADAS") && !datos.ContainsKey("CUNIDADES")) datos["CUNIDADES"] = datos["CUNIDADESCAPTURADAS"];
                    Actualiza("admMovimientos", datos, "CIDMOVIMIENTO", idMovimiento);
                    if (datos.ContainsKey("CUNIDADES") || datos.ContainsKey("CPRECIO"))
                    {
                        Ejecuta("UPDATE admMovimientos SET CUNIDADESPENDIENTES = COALESCE(CUNIDADESPENDIENTES, 0) + COALESCE(CUNIDADES, 0) - @p1, " +
                                "CNETO = COALESCE(CUNIDADES, 0) * COALESCE(CPRECIO, 0), " +
                                "CIMPUESTO1 = COALESCE(CUNIDADES, 0) * COALESCE(CPRECIO, 0) * COALESCE(CPORCENTAJEIMPUESTO1, 0) / 100, " +
                                "CTOTAL = COALESCE(CUNIDADES, 0) * COALESCE(CPRECIO, 0) * (1 + COALESCE(CPORCENTAJEIMPUESTO1, 0) / 100) " +
                                "WHERE CIDMOVIMIENTO = @p0", idMovimiento, Numero(antes[0]));
                        Totales(idDocumento);
                    }
                    Existencia(idMovimiento, 1);
                    datosMov = null;
                    return 0;
                }
                object idDoc;
                if (!datos.TryGetValue("CIDDOCUMENTO", out idDoc)) return ErrDocumento;
                var d = Fila("SELECT CIDDOCUMENTO, CIDDOCUMENTODE, CFECHA FROM admDocumentos WHERE CIDDOCUMENTO = @p0", (int)Math.Round(Numero(idDoc)));
                if (d == null) return ErrDocumento;
                if (datos.ContainsKey("CIDPRODUCTO") &&
                    Fila("SELECT CIDPRODUCTO FROM admProductos WHERE CIDPRODUCTO = @p0", (int)Math.Round(Numero(datos["CIDPRODUCTO"]))) == null)
                    return ErrProducto;
                if (!datos.ContainsKey("CIDDOCUMENTODE")) datos["CIDDOCUMENTODE"] = d[1];
                if (!datos.ContainsKey("CFECHA")) datos["CFECHA"] = d[2] ?? DateTime.Today;
                if (!datos.ContainsKey("CNETO"))
                    datos["CNETO"] = (datos.ContainsKey("CUNIDADES") ? Numero(datos["CUNIDADES"]) : 0) *
                                     (datos.ContainsKey("CPRECIO") ? Numero(datos["CPRECIO"]) : 0);
                if (!datos.ContainsKey("CAFECTAEXISTENCIA")) datos["CAFECTAEXISTENCIA"] = AfectaExistencia(d[1]);
                int id = SiguienteId("admMovimientos", "CIDMOVIMIENTO");
                datos["CIDMOVIMIENTO"] = id;
                Inserta("admMovimientos", datos);
                Existencia(id, 1);
                idDocumento = Convert.ToInt32(d[0]); idMovimiento = id; datosMov = null;
                return 0;
            });
        }

        public static int fCancelaCambiosMovimiento()
        {
            datosMov = null;
            return 0;
        }

        /// <summary>Deletes the current movement, which must belong to the current document.</summary>
        public static int fBorraMovimiento()
        {
            return Llama(() =>
            {
                datosMov = null;
                var f = Fila("SELECT CIDDOCUMENTO FROM admMovimientos WHERE CIDMOVIMIENTO = @p0", idMovimiento);
                if (idMovimiento == 0 || f == null || Convert.ToInt32(f[0]) != idDocumento) return ErrMovimiento;
                BorraLigas(idMovimiento);
                foreach (var m in Consulta("SELECT CIDMOVIMIENTO FROM admMovimientos WHERE CIDMOVIMIENTO = @p0 OR CIDMOVTOOWNER = @p0", idMovimiento))
                    Existencia(Convert.ToInt32(m[0]), -1);
                Ejecuta("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO = @p0 OR CIDMOVTOOWNER = @p0", idMovimiento);
                idMovimiento = 0;
                return 0;
            });
        }

        static void BorraLigas(int idMov)
        {
            if (ExisteTabla("admMovimientosCapas")) Ejecuta("DELETE FROM admMovimientosCapas WHERE CIDMOVIMIENTO = @p0", idMov);
            if (ExisteTabla("admMovimientosSerie")) Ejecuta("DELETE FROM admMovimientosSerie WHERE CIDMOVIMIENTO = @p0", idMov);
        }

        public static int fModificaCostoEntrada(string aIdMovimiento, string aCosto)
        {
            return Llama(() =>
            {
                double id, costo;
                try { id = Numero(aIdMovimiento); costo = Numero(aCosto); }
                catch (FormatException) { return ErrValor; }
                if (Ejecuta("UPDATE admMovimientos SET CCOSTOCAPTURADO = @p0 WHERE CIDMOVIMIENTO = @p1", costo, (int)id) == 0)
                    return ErrMovimiento;
                return 0;
            });
        }
    }
}
