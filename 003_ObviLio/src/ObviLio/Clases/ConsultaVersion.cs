/*
 * Unpacks an embedded resource into a TKTemp folder, reads it back as rows of table data, appends
 * new table names to ADMINRESP.DAT, and hands each table pair to CLSEstructuraTabla for structure
 * comparison and record update. LEERARCHIVOTEMPORAL reads the file that EXTRAERARCHIVOTEMPORAL
 * writes, and returns 2 while that file is absent. Most methods report through the static field
 * BND: 1 for success, 0 for failure after showing the exception in a MessageBox, and 2 when the
 * expected file or data is missing. The grid walkers go row by row and stop at the first null key,
 * so rows after a gap are ignored.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Data;
using System.Windows.Forms;

namespace ObviLio.Clases
{
    partial class ConsultaVersion
    {

        //EXTRAE Y CREA EL ARCHIVO TEMPORAL
        public static int EXTRAERARCHIVOTEMPORAL(string RUTAEMPRESAADMIN)
        {
            BND = 0;

            try
            {
                // TKTemp under the admin path holds the unpacked file; it is created when missing
                // so the FileStream below can open a file inside it.
                DirectoryInfo Info = new DirectoryInfo(RUTAEMPRESAADMIN + "\\TKTemp");
                if (Info.Exists == false)
                {
                    Info.Create();
                }

                // Bytes of the embedded ArchivoConf resource, written out unchanged.
                byte[] ArchivoVersion = ObviLio.Properties.Resources.ArchivoConf;

                //CREA EL ARCHIVO
                FileStream E = new FileStream(RUTAEMPRESAADMIN + "\\TKTemp\\ VersionPRINOVIO.prinovio", FileMode.Create, FileAccess.Write);
                // FileMode.Create truncates any earlier copy, so each call leaves only the
                // resource bytes. The file name starts with a space after TKTemp\, and
                // LEERARCHIVOTEMPORAL spells the same path, so both must change together.
                E.Write(ArchivoVersion, 0, ArchivoVersion.Length);
                E.Flush();
                E.Close();

                // Reached only when the folder, the open and the write all succeeded; any
                // exception shows its message and returns 0.
                BND = 1;
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //LEE Y EXTRAE ZAS TABLAS PRESTABLECIDAS
        public static int LEERARCHIVOTEMPORAL(string[,] TABLASPREDETERMINADAS, string RUTAADMIN)
        {
            BND = 0;

            try
            {
                int CONT = 0;
                // A missing file is not treated as an error: it returns 2 without showing a
                // message.
                if (File.Exists(RUTAADMIN + "\\TKTemp\\ VersionPRINOVIO.prinovio"))
                {
                    using (FileStream E = new FileStream(RUTAADMIN + "\\TKTemp\\ VersionPRINOVIO.prinovio", FileMode.Open))
                    using (BinaryReader Leer = new BinaryReader(E))
                    {
                    //SI EL ARCHIVO NO LLEGO A SU FIN, EXTRAERA LOS DATOS
                    while (E.Length != E.Position)
                    {
                        // Each record has seven fields in fixed order (Int32, length-prefixed
                        // string, Int32, Int32, string, Int32, string), stored as text in columns
                        // 0 to 6 of row CONT. A truncated last record throws EndOfStreamException,
                        // and more records than the grid has rows throws IndexOutOfRangeException;
                        // both return 0 with earlier rows already filled.
                        TABLASPREDETERMINADAS[CONT, 0] = Convert.ToString(Leer.ReadInt32());
                        TABLASPREDETERMINADAS[CONT, 1] = Leer.ReadString();
                        TABLASPREDETERMINADAS[CONT, 2] = Convert.ToString(Leer.ReadInt32());
                        TABLASPREDETERMINADAS[CONT, 3] = Convert.ToString(Leer.ReadInt32());
                        TABLASPREDETERMINADAS[CONT, 4] = Leer.ReadString();
                        TABLASPREDETERMINADAS[CONT, 5] = Convert.ToString(Leer.ReadInt32());
                        TABLASPREDETERMINADAS[CONT, 6] = Leer.ReadString();
                        CONT = CONT + 1;
                    }
                    }
                    // 1 is returned even for an empty file that filled no row.
                    BND = 1;
                }
                else
                {
                    BND = 2;
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //REVISA LOS ARREGLOS
        public static int REVISARARREGLOS(string[,] ARREGLOS)
        {
            BND = 0;

            try
            {
                int I = 0;
                // GetLength(0) is the row count, so the loop stops at the last row or at the
                // first row whose column 0 is null.
                for (I = 0; I < ARREGLOS.GetLength(0); I = I + 1)
                {
                    // The result is therefore 1 exactly when row 0 has a non-null key; a grid with
                    // zero rows or an empty first row returns 0.
                    if (ARREGLOS[I, 0] != null)
                    {
                        BND = 1;
                    }
                    else
                    {
                        break;
                    }
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //RESPALDA LAS TABLAS ENCONTRADAS
        public static int RESPALDATABLASRENVORO(string[] TABLASRENVORO, string RUTAEMPRESA)
        {
            BND = 0;

            try
            {
                // Holds up to 300 lines of ADMINRESP.DAT; a longer file throws here and returns 0.
                // Unused slots stay null.
                string[] ARREGLO = new string[300];
                // At most 22 new names can be queued per call; a 23rd throws before anything is
                // written, so nothing is appended.
                string[] TABLASRESPALDO = new string[22];
                int CONT = 0;
                int I = 0;

                if (File.Exists(RUTAEMPRESA + "\\ADMINRESP.DAT"))
                {
                    // Every existing line is loaded so names already recorded are not appended
                    // again.
                    StreamReader Leer = new StreamReader(RUTAEMPRESA + "\\ADMINRESP.DAT");
                    string DATO = "";
                    while (DATO != null)
                    {
                        DATO = Leer.ReadLine();
                        if (DATO != null)
                        {
                            ARREGLO[CONT] = DATO;
                            CONT = CONT + 1;
                            BND = 1;
                        }
                    }
                    Leer.Close();

                    //REINICIA CONTADOR E INICIA OBTENCION DE RESPALDO
                    CONT = 0;
                    //CON ESTO SE EXTRAE TODAS LAS TABLAS ENCONTRADAS
                    for (I = 26; I <= TABLASRENVORO.Length - 1; I = I + 1)
                    {
                        // Only entries from index 26 on are checked. BUSCARDATOSARREGLOSBID
                        // returns 0 when the name is absent, -1 when present and 1 on error, so
                        // only absent names are queued. A null entry matches the null unused slots
                        // of ARREGLO (when the file has under 300 lines) and is skipped. Example:
                        // file holds A.dbf, entries 26 and 27 are A.dbf and B.dbf, so only B.dbf
                        // is queued.
                        int POSICION = BUSCARDATOSARREGLOSBID(ARREGLO, TABLASRENVORO, I);
                        if (POSICION == 0)
                        {
                            TABLASRESPALDO[CONT] = TABLASRENVORO[I];
                            CONT = CONT + 1;
                            // This value and the one set while reading are overwritten by the
                            // result of ESCRIBEARCHIVORESPALDO, so the method returns 1 if a name
                            // was appended and 2 if nothing was new.
                            BND = 1;
                        }
                    }
                    //ENVIA A ESCRIBIR
                    BND = ESCRIBEARCHIVORESPALDO(RUTAEMPRESA, TABLASRESPALDO);
                }
                else
                {
                    // 2 means ADMINRESP.DAT does not exist; this method never creates it, so it
                    // keeps returning 2 until the file is made.
                    BND = 2;
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //ESCRIBE EL ARCHIVO DE RESPALDO
        public static int ESCRIBEARCHIVORESPALDO(string RUTAEMPRESA, string[] ARREGLO)
        {
            try
            {
                int CONT = 0;
                // The true argument opens in append mode and creates the file if missing, so
                // existing lines are kept and new names go at the end.
                StreamWriter Escribir = new StreamWriter(RUTAEMPRESA + "\\ADMINRESP.DAT", true);
                //ESCRIBE EL ARCHIVO
                for (int I = 0; I <= ARREGLO.Length - 1; I = I + 1)
                {
                    // Writing stops at the first null slot, so names after a gap are not written.
                    if (ARREGLO[I] != null)
                    {
                        Escribir.WriteLine(ARREGLO[I]);
                        CONT = CONT + 1;
                    }
                    else if (ARREGLO[I] == null)
                    {
                        break;
                    }
                }
                Escribir.Close();

                // 2 means no line was written, though the file was still opened and so exists
                // afterwards.
                if (CONT > 0)
                {
                    BND = 1;
                }
                else
                {
                    BND = 2;
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //VERIFICA ESTRUCTURA
        public static int VERIFICARESTRUCTURA(string RUTAEMPRESA, string[,] TABLASARREGLOS, string[] ARCHIVOSDBF)
        {
            try
            {
                BND = 0;
                string NRUTA = "";
                // Substring keeps the path up to and including the last backslash, so the
                // template folder is a sibling of the company folder.
                NRUTA = RUTAEMPRESA.Substring(0, RUTAEMPRESA.LastIndexOf("\\") + 1);
                // No extra backslash is needed before Predeterminada because Substring kept it; a
                // path with no backslash gives LastIndexOf -1, hence the relative path
                // Predeterminada\PRINOVIO.
                NRUTA = NRUTA + "Predeterminada\\PRINOVIO";

                // ARCHIVOSDBF is passed on as is; the returned status is whatever the last
                // processed row produced.
                BND = OBTENERESTRUCTURATABLAS(TABLASARREGLOS, ARCHIVOSDBF, RUTAEMPRESA, NRUTA);
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //OBTIENE LOS NOMBRES DE LOS ARCHIVOS
        public static int OBTENERNOMBREARCHIVOS(string[] TABLASRENVORO, string RUTAADMINPAQ, string NUEVARUTA)
        {
            try
            {
                int CONT = 0;
                // The template folder is a sibling of the company folder: for
                // "\\srv\\Empresas\\Emp1" this gives "\\srv\\Empresas\\Predeterminada\\PRINOVIO".
                NUEVARUTA = RUTAADMINPAQ.Substring(0, RUTAADMINPAQ.LastIndexOf("\\"));
                // NUEVARUTA is a value parameter, so this path is used only locally and the
                // caller's string is unchanged. A path with no backslash makes LastIndexOf return
                // -1, Substring throw, and the method return 0.
                NUEVARUTA = NUEVARUTA + "\\Predeterminada\\PRINOVIO";

                //VERIFICA LA EXISTENTE DE \ AL INICIO
                string CONTENIDO = RUTAADMINPAQ.Substring(0, 1);
                if (CONTENIDO == "\\")
                {
                    // When the admin path starts with a backslash, one more is added in front of
                    // the built path.
                    NUEVARUTA = "\\" + NUEVARUTA;
                }

                //CON ESTO SE EXTRAE TODAS LAS TABLAS ENCONTRADAS
                string[] ARCHIVOSDBFNUEVO = System.IO.Directory.GetFiles(NUEVARUTA, "*.dbf");
                // GetFiles lists the template folder's .dbf files; a missing folder throws and
                // returns 0. Slots of TABLASRENVORO are filled from index 0 in the order returned.
                for (int I = 0; I <= ARCHIVOSDBFNUEVO.Length - 1; I = I + 1)
                {
                    if (ARCHIVOSDBFNUEVO[I] != null)
                    {
                        // Substring keeps from the last backslash on, so "...\PRINOVIO\T1.dbf"
                        // gives "\T1.dbf", and Remove drops that backslash to leave the bare file
                        // name with extension.
                        string NOMBRE = ARCHIVOSDBFNUEVO[I].Substring(ARCHIVOSDBFNUEVO[I].LastIndexOf("\\"));
                        TABLASRENVORO[CONT] = NOMBRE.Remove(0, 1);
                        CONT = CONT + 1;
                        BND = 1;
                    }
                    else
                    {
                        break;
                    }
                }

                // Returns 1 if at least one .dbf was found, otherwise 0; a folder holding more
                // files than TABLASRENVORO has slots throws.
                if (CONT == 0)
                {
                    BND = 0;
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //OBTIENE REESTRUCTURA
        public static int OBTENERESTRUCTURATABLAS(string[,] TABLASARREGLOS, string[] ARCHIVOSDBFS, string RUTAEMPRESA, string NUEVARUTA)
        {
            BND = 0;

            try
            {
                string NOMBRETABLA = "";
                string TABLANUEVA = "";
                string REMPLAZARARCHIVO = "";

                //CREA PREVIAMENTE EL ARREGLO PARA COMPARAR ESTRUCTURA
                string[,] ARREGLOTABLAADBF = new string[50, 15];
                // Both 50 by 15 grids are allocated once and passed to ESTRUCTURATABLADBF for
                // every row; this method does not clear them between rows.
                string[,] ARREGLOTABLANDBF = new string[50, 15];

                int VERIFICACIONCREACIONTMPORIGINAL = 0;
                int VERIFICACIONCREACIONTMPNUEVA = 0;

                for (int I = 0; I <= TABLASARREGLOS.GetLength(0) - 1; I = I + 1)
                {
                    // Column 1 names the company table, column 4 the template table, and column 7
                    // is passed on to the comparison.
                    if (TABLASARREGLOS[I, 0] != null)
                    {
                        //INICIA LA CREACION DE LAS TABLAS TEMPORALES
                        NOMBRETABLA = TABLASARREGLOS[I, 1];
                        TABLANUEVA = TABLASARREGLOS[I, 4];
                        REMPLAZARARCHIVO = TABLASARREGLOS[I, 7];

                        //CREA AMBAS TABLAS TEMPORALES UNA LA DE EMPRESA COMO TMP Y LAS NUEVAS CON EL CONTROLADOR
                        VERIFICACIONCREACIONTMPORIGINAL = CLSEstructuraTabla.ESTRUCTURATABLADBF(RUTAEMPRESA, NOMBRETABLA, ARREGLOTABLAADBF, AutoIncrement, 1, "");
                        // The company table is read from RUTAEMPRESA in mode 1 and the template
                        // table from NUEVARUTA in mode 2 with RUTAEMPRESA as an extra argument;
                        // both calls share the static AutoIncrement grid.
                        VERIFICACIONCREACIONTMPNUEVA = CLSEstructuraTabla.ESTRUCTURATABLADBF(NUEVARUTA, TABLANUEVA, ARREGLOTABLANDBF, AutoIncrement, 2, RUTAEMPRESA);

                        //SI AMBAS SE CREAN SE INICIA LA COMPARACION DE LOS ARREGLOS
                        if (VERIFICACIONCREACIONTMPORIGINAL == 0 && VERIFICACIONCREACIONTMPNUEVA == 0)
                        {
                            // When both calls return 0 the row is marked 3 and not compared; if
                            // either returns non-zero the comparison runs. BND is overwritten on
                            // each row, so only the last row's outcome is returned.
                            BND = 3;
                        }
                        else
                        {
                            BND = COMPARARESTRUCTURADBF(ARREGLOTABLAADBF, ARREGLOTABLANDBF, NOMBRETABLA, RUTAEMPRESA, REMPLAZARARCHIVO);
                        }
                    }
                    else
                    {
                        break;
                    }
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //COMPARAR ESTRUCTURAS DBF
        private static int COMPARARESTRUCTURADBF(string[,] ARREGLOTABLAADBF, string[,] ARREGLOTABLANDBF, string NOMBRETABLA, string RUTAEMPRESA, string REMPLAZARARCHIVO)
        {
            try
            {
                // Delegates to REESTRUCTURATABLASDBFS with the same arguments; an exception there
                // is shown and becomes 0.
                BND = REESTRUCTURATABLASDBFS(ARREGLOTABLAADBF, ARREGLOTABLANDBF, NOMBRETABLA, RUTAEMPRESA, REMPLAZARARCHIVO);
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 0;
            }

            return BND;
        }

        //EN ESTAS FUNCIONES SE ENCUENTRAN LOS AUXILIARES

        //BUSCAR DATOS EN ARREGLO AUXILIAR
        public static int BUSCARDATOSENARREGLO(string[] ARRAY, string DATOBUSCAR)
        {
            // A local BND hides the shared field, so this search leaves the static status
            // untouched. Returns 1 when found, 0 when not, -1 on error.
            int BND = 0;

            try
            {
                for (int I = 0; I < ARRAY.Length; I = I + 1)
                {
                    // String == compares by value and two nulls are equal, so searching for null
                    // finds any unused slot.
                    if (ARRAY[I] == DATOBUSCAR)
                    {
                        BND = 1;
                        break;
                    }
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = -1;
            }

            return BND;
        }

        //BUSCAR DATOS EN ARREGLO AUXILIAR
        public static int BUSCARDATOSARREGLOSBID(string[] ARRAYS, string[] DATOBUSCAR, int POSICION)
        {
            // Local BND again, with codes reversed from BUSCARDATOSENARREGLO: -1 when
            // DATOBUSCAR[POSICION] is in ARRAYS, 0 when not, 1 on error such as POSICION out of
            // range.
            int BND = 0;

            try
            {
                for (int I = 0; I < ARRAYS.Length; I = I + 1)
                {
                    if (ARRAYS[I] == DATOBUSCAR[POSICION])
                    {
                        BND = -1;
                        break;
                    }
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 1;
            }

            return BND;
        }

        //ACTUALIZAR REGISTROS
        public static int ACTUALIZARREGISTROS(string RUTA, string NRUTA, string[,] ARREGLO)
        {
            try
            {
                DataTable TBLA = new DataTable();
                DataTable TBLN = new DataTable();
                int I = 0;

                // Rows run until the first null in column 1; column 0 names the company table read
                // from RUTA in mode 1, column 1 the template table read from NRUTA in mode 2.
                for (I = 0; I <= ARREGLO.GetLength(0) - 1; I = I + 1)
                {
                    if (ARREGLO[I, 1] != null)
                    {
                        //CLASES DE CONSULTA DE REGISTROS, YA SEAN POR CONSULTA, INSERT O UPDATE
                        TBLA = CLSEstructuraTabla.DevuelveConsulta(RUTA, ARREGLO[I, 0], 1, "").Tables[0];
                        TBLN = CLSEstructuraTabla.DevuelveConsulta(NRUTA, ARREGLO[I, 1], 2, RUTA).Tables[0];
                        // The table with more rows goes first to REGISTRA, and ties send the
                        // template table first. Example: 10 company rows and 4 template rows call
                        // REGISTRA(TBLA, TBLN); 3 and 3 or 2 and 5 call REGISTRA(TBLN, TBLA).
                        int TABLAA = TBLA.Rows.Count;
                        int TABLAN = TBLN.Rows.Count;

                        //SE COMPARAN MASTER - DETAIL
                        if (TABLAA > TABLAN)
                        {
                            // A company table with rows but an empty template table is skipped,
                            // leaving BND as it was.
                            if (TABLAN != 0)
                            {
                                BND = REGISTRA(TBLA, TBLN, ARREGLO, I, RUTA);
                            }
                        }
                        else if (TABLAN > TABLAA)
                        {
                            BND = REGISTRA(TBLN, TBLA, ARREGLO, I, RUTA);
                        }
                        else if (TABLAA == TABLAN)
                        {
                            BND = REGISTRA(TBLN, TBLA, ARREGLO, I, RUTA);
                        }
                    }
                    else
                    {
                        break;
                    }
                }
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                BND = 1;
            }

            // BND is not reset at the start, so if no row reaches REGISTRA the value left by an
            // earlier call is returned; on error it is 1, unlike the other methods here.
            return BND;
        }
        /// <summary>
        /// Shared 305 by 16 grid handed to every ESTRUCTURATABLADBF call, so its contents persist
        /// across rows and calls.
        /// </summary>
        static string[,] AutoIncrement = new string[250 + 50 + 5, 8 + 8];
        /// <summary>
        /// Shared status written by most methods and returned as their result; being static, each
        /// call's value replaces the previous one.
        /// </summary>
        static int BND = 0;
    }
}
