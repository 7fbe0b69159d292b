using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;

namespace ObviLio.Clases
{
    // The members ConsultaVersion.cs and FrmCng03.cs call.
    partial class ConsultaVersion
    {
        //RESPALDA LAS TABLAS DE TEKNOPROD: the same job as RESPALDATABLASRENVORO, under the name FrmCng03 uses
        public static int RESPALDATABLASTEKNOPROD(string[] TABLASTEKNOPROD, string RUTAEMPRESA)
        {
            return RESPALDATABLASRENVORO(TABLASTEKNOPROD, RUTAEMPRESA);
        }

        //REESTRUCTURA LA TABLA DE EMPRESA CON LA ESTRUCTURA NUEVA
        // Fields of the template (ARREGLOTABLANDBF) that the company table lacks are added, and
        // fields whose type, width or decimals differ are altered. Returns 1 when the company table
        // matches or was changed, 0 when a change failed.
        public static int REESTRUCTURATABLASDBFS(string[,] ARREGLOTABLAADBF, string[,] ARREGLOTABLANDBF, string NOMBRETABLA, string RUTAEMPRESA, string REMPLAZARARCHIVO)
        {
            BND = 1;
            try
            {
                foreach (string QUERY in CAMBIOSESTRUCTURA(ARREGLOTABLAADBF, ARREGLOTABLANDBF, NOMBRETABLA))
                {
                    if (!EJECUTAR(QUERY, RUTAEMPRESA, new object[0]))
                    {
                        BND = 0;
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

        //SENTENCIAS ALTER TABLE QUE IGUALAN LA TABLA DE EMPRESA A LA NUEVA
        public static List<string> CAMBIOSESTRUCTURA(string[,] ARREGLOTABLAADBF, string[,] ARREGLOTABLANDBF, string NOMBRETABLA)
        {
            List<string> CAMBIOS = new List<string>();
            for (int N = 0; N < ARREGLOTABLANDBF.GetLength(0) && ARREGLOTABLANDBF[N, 0] != null; N++)
            {
                int A = 0;
                while (A < ARREGLOTABLAADBF.GetLength(0) && ARREGLOTABLAADBF[A, 0] != null
                    && !string.Equals(ARREGLOTABLAADBF[A, 0], ARREGLOTABLANDBF[N, 0], StringComparison.OrdinalIgnoreCase))
                {
                    A++;
                }
                bool EXISTE = A < ARREGLOTABLAADBF.GetLength(0) && ARREGLOTABLAADBF[A, 0] != null;
                if (!EXISTE)
                {
                    CAMBIOS.Add("ALTER TABLE " + NOMBRETABLA + " ADD COLUMN " + ARREGLOTABLANDBF[N, 0] + " " + TIPOCAMPO(ARREGLOTABLANDBF, N));
                }
                else if (ARREGLOTABLAADBF[A, 1] != ARREGLOTABLANDBF[N, 1] || ARREGLOTABLAADBF[A, 2] != ARREGLOTABLANDBF[N, 2] || ARREGLOTABLAADBF[A, 3] != ARREGLOTABLANDBF[N, 3])
                {
                    CAMBIOS.Add("ALTER TABLE " + NOMBRETABLA + " ALTER COLUMN " + ARREGLOTABLANDBF[N, 0] + " " + TIPOCAMPO(ARREGLOTABLANDBF, N));
                }
            }
            return CAMBIOS;
        }

        //TIPO DE CAMPO VFP CON SU ANCHO: C(10), N(12,2), D ...
        private static string TIPOCAMPO(string[,] ESTRUCTURA, int FILA)
        {
            string TIPO = ESTRUCTURA[FILA, 1];
            switch (TIPO)
            {
                case "C": case "V": case "Q":
                    return TIPO + "(" + ESTRUCTURA[FILA, 2] + ")";
                case "N": case "F":
                    return TIPO + "(" + ESTRUCTURA[FILA, 2] + "," + ESTRUCTURA[FILA, 3] + ")";
                case "B":
                    return TIPO + "(" + ESTRUCTURA[FILA, 3] + ")";
                default:
                    return TIPO;
            }
        }

        //REGISTRA LOS REGISTROS NUEVOS
        // Of the two tables, the template's (DataSetName "NUEVA", from DevuelveConsulta) gives the
        // rows: each whose first column is not in the company's table is inserted into
        // ARREGLO[POSICION, 0] in RUTA. Returns 1 on success, 0 when an insert failed.
        public static int REGISTRA(DataTable TABLAMAYOR, DataTable TABLAMENOR, string[,] ARREGLO, int POSICION, string RUTA)
        {
            BND = 1;
            try
            {
                bool MAYORNUEVA = TABLAMAYOR.DataSet != null && TABLAMAYOR.DataSet.DataSetName == "NUEVA";
                DataTable NUEVA = MAYORNUEVA ? TABLAMAYOR : TABLAMENOR;
                DataTable EMPRESA = MAYORNUEVA ? TABLAMENOR : TABLAMAYOR;
                if (NUEVA.Columns.Count == 0)
                {
                    return BND;
                }
                string LLAVE = NUEVA.Columns[0].ColumnName;
                HashSet<string> EXISTENTES = new HashSet<string>();
                if (EMPRESA.Columns.Contains(LLAVE))
                {
                    foreach (DataRow R in EMPRESA.Rows) EXISTENTES.Add(Convert.ToString(R[LLAVE]).Trim());
                }
                List<string> COLUMNAS = new List<string>();
                foreach (DataColumn C in NUEVA.Columns)
                {
                    if (EMPRESA.Columns.Count == 0 || EMPRESA.Columns.Contains(C.ColumnName)) COLUMNAS.Add(C.ColumnName);
                }
                string QUERY = "INSERT INTO " + ARREGLO[POSICION, 0] + " (" + string.Join(", ", COLUMNAS) + ") VALUES (" + string.Join(", ", COLUMNAS.ConvertAll(C => "?")) + ")";
                foreach (DataRow R in NUEVA.Rows)
                {
                    if (EXISTENTES.Contains(Convert.ToString(R[LLAVE]).Trim())) continue;
                    if (!EJECUTAR(QUERY, RUTA, COLUMNAS.ConvertAll(C => R[C]).ToArray()))
                    {
                        BND = 0;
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

        //EJECUTA UNA SENTENCIA CON SUS VALORES COMO PARAMETROS SOBRE LAS TABLAS VFP DE RUTA
        private static bool EJECUTAR(string QUERY, string RUTA, object[] VALORES)
        {
            try
            {
                using (OleDbConnection CON = new OleDbConnection("Provider=VFPOLEDB.1;" + "Data Source=" + RUTA + ";Mode=Share Deny Read"))
                using (OleDbCommand CMD = new OleDbCommand(QUERY, CON))
                {
                    foreach (object VALOR in VALORES) CMD.Parameters.AddWithValue("?", VALOR);
                    CON.Open();
                    CMD.ExecuteNonQuery();
                }
                return true;
            }
            catch (Exception E)
            {
                MessageBox.Show(E.Message);
                return false;
            }
        }
    }
}
