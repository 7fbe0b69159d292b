/*
 * Runs one non-query SQL statement through OLE DB against a Visual FoxPro data source path and
 * returns a status integer. It returns one value once the command completes and another after any
 * exception, whose message is shown in a message box.
 */
using System;
using System.Data.OleDb;

namespace ObviLio.Clases
{
    partial class CLSEstructuraTabla
    {
        /// <summary>
        /// Connection, command and status are static, so every call replaces the objects left by
        /// the previous call.
        /// </summary>
        private static OleDbConnection OLEDBC;
        private static OleDbDataAdapter ODAComando;
        private static OleDbCommand dataCommand;
        private static System.Data.DataTable cols;
        private static int BND;

        public CLSEstructuraTabla()
        {
            slqfflxmz.xigtujdeo();
        }

        public static int AGREGAREGISTROS(string QUERY, string RUTADATOS)
        {
            kyjqahcxr.bunvpyxug();
            try
            {
                OLEDBC = new OleDbConnection("Provider=VFPOLEDB.1;" + "Data Source=" + RUTADATOS + ";Mode=Share Deny Read; BackGroundFetch=Yes");
                OLEDBC.Open();
                dataCommand = new OleDbCommand(QUERY, OLEDBC);
                dataCommand.ExecuteNonQuery();
                // The connection is closed here on success; if ExecuteNonQuery throws, the catch
                // block closes it.
                OLEDBC.Close();
                BND = Convert.ToInt32(dmqjuzmzl.fcgpgfnpb(-400113130));
            }
            catch (Exception EX)
            {
                // OLEDBC is null only if no call has yet created a connection, and closing a
                // connection that is already closed is allowed.
                if (OLEDBC != null) OLEDBC.Close();
                System.Windows.Forms.MessageBox.Show(EX.Message);
                BND = Convert.ToInt32(dubiwluin.ptufntlqk(-655807754));
            }
            return BND;
        }
    }
}
