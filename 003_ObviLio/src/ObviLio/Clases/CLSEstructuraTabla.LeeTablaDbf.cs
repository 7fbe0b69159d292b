using System;
using System.Data;
using System.Data.OleDb;
using System.IO;
using System.Text;

namespace ObviLio.Clases
{
    // The two members ConsultaVersion calls.
    partial class CLSEstructuraTabla
    {
        /// <summary>
        /// Reads the field list from the header of the Visual FoxPro table TABLA in RUTA: per row
        /// of ESTRUCTURA the name, type, width and decimals. Autoincrement fields are added to
        /// AUTOINCREMENT (table, field, next value, step, TIPO: 1 empresa, 2 nueva). Returns 1
        /// when the structure was read and 0 when the table is missing or unreadable.
        /// </summary>
        public static int ESTRUCTURATABLADBF(string RUTA, string TABLA, string[,] ESTRUCTURA, string[,] AUTOINCREMENT, int TIPO, string RUTAEMPRESA)
        {
            try
            {
                // The arrays are reused for every table, so the rows of the previous one are cleared.
                Array.Clear(ESTRUCTURA, 0, ESTRUCTURA.Length);
                string ARCHIVO = Path.Combine(RUTA, Path.HasExtension(TABLA) ? TABLA : TABLA + ".dbf");
                if (!File.Exists(ARCHIVO))
                {
                    return 0;
                }
                byte[] ENCABEZADO;
                using (FileStream E = new FileStream(ARCHIVO, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                {
                    byte[] INICIO = new byte[32];
                    if (E.Read(INICIO, 0, 32) < 32) return 0;
                    int LARGO = BitConverter.ToUInt16(INICIO, 8);
                    ENCABEZADO = new byte[LARGO];
                    Array.Copy(INICIO, ENCABEZADO, 32);
                    E.Read(ENCABEZADO, 32, LARGO - 32);
                }
                int FILA = 0;
                for (int P = 32; P + 32 <= ENCABEZADO.Length && ENCABEZADO[P] != 0x0D; P += 32)
                {
                    string NOMBRE = Encoding.ASCII.GetString(ENCABEZADO, P, 11).Split('\0')[0];
                    ESTRUCTURA[FILA, 0] = NOMBRE;
                    ESTRUCTURA[FILA, 1] = ((char)ENCABEZADO[P + 11]).ToString();
                    ESTRUCTURA[FILA, 2] = ENCABEZADO[P + 16].ToString();
                    ESTRUCTURA[FILA, 3] = ENCABEZADO[P + 17].ToString();
                    // Flag 0x0C marks an autoincrement field: next value at 19, step at 23.
                    if ((ENCABEZADO[P + 18] & 0x0C) == 0x0C)
                    {
                        int I = 0;
                        while (AUTOINCREMENT[I, 0] != null) I++;
                        AUTOINCREMENT[I, 0] = TABLA;
                        AUTOINCREMENT[I, 1] = NOMBRE;
                        AUTOINCREMENT[I, 2] = BitConverter.ToInt32(ENCABEZADO, P + 19).ToString();
                        AUTOINCREMENT[I, 3] = ENCABEZADO[P + 23].ToString();
                        AUTOINCREMENT[I, 4] = TIPO.ToString();
                    }
                    FILA = FILA + 1;
                }
                return FILA > 0 ? 1 : 0;
            }
            catch (Exception EX)
            {
                System.Windows.Forms.MessageBox.Show(EX.Message);
                return 0;
            }
        }

        /// <summary>
        /// All rows of the table TABLA in RUTA (TIPO 1: the company's, 2: the template's, named so in
        /// DataSetName). On error the message is shown and the one table is empty.
        /// </summary>
        public static DataSet DevuelveConsulta(string RUTA, string TABLA, int TIPO, string RUTAEMPRESA)
        {
            DataSet DS = new DataSet(TIPO == 1 ? "EMPRESA" : "NUEVA");
            DataTable TBL = DS.Tables.Add(TABLA);
            try
            {
                OLEDBC = new OleDbConnection("Provider=VFPOLEDB.1;" + "Data Source=" + RUTA + ";");
                ODAComando = new OleDbDataAdapter("SELECT * FROM " + TABLA, OLEDBC);
                ODAComando.Fill(TBL);
                OLEDBC.Close();
            }
            catch (Exception EX)
            {
                System.Windows.Forms.MessageBox.Show(EX.Message);
            }
            return DS;
        }
    }
}
