/*
 * Runs the updater helpers against real files in a fresh temporary folder made for each test.
 * ConsultaVersion is checked on three inputs: the ADMINRESP.DAT backup list, the binary version
 * file under TKTemp that is read into a seven-column string array, and the ALTER TABLE lines built
 * from two table structures. CLSEstructuraTabla supplies those structures by reading FoxPro
 * headers that EscribeDbf writes. Every test builds its own files first, so the tests do not
 * depend on one another's order.
 */
using System;
using System.IO;
using System.Text;
using ObviLio.Clases;
using Xunit;

public class ConsultaVersionTests : IDisposable
{
    // The updater joins paths as RUTA + "\\FILE"; the tests build the same names, so they run on
    // any system.
    readonly string RUTA = Path.Combine(Path.GetTempPath(), "obvilio" + Guid.NewGuid().ToString("N"));

    public ConsultaVersionTests() { Directory.CreateDirectory(RUTA); }

    public void Dispose()
    {
        // On Windows, names built as RUTA + "\\FILE" land inside the folder. Elsewhere they become
        // sibling files whose names start with the folder's name, so those are deleted before the
        // folder itself.
        foreach (string f in Directory.GetFiles(Path.GetDirectoryName(RUTA), Path.GetFileName(RUTA) + "*")) File.Delete(f);
        Directory.Delete(RUTA, true);
    }

    [Fact]
    public void RespaldoAgregaSoloLasTablasQueFaltanEnAdminResp()
    {
        // TKPROD01 is already in the list and TKPROD02 is not. Only slots 26 and 27 are filled,
        // and the other slots of the 30 stay null.
        File.WriteAllLines(RUTA + "\\ADMINRESP.DAT", new[] { "MGW10008.*", "TKPROD01.*" });
        string[] tablas = new string[30];
        tablas[26] = "TKPROD01.*";
        tablas[27] = "TKPROD02.*";

        // Result 1 means the list was merged. The file keeps its two lines in order, and only the
        // missing TKPROD02 is appended.
        Assert.Equal(1, ConsultaVersion.RESPALDATABLASTEKNOPROD(tablas, RUTA));
        Assert.Equal(new[] { "MGW10008.*", "TKPROD01.*", "TKPROD02.*" }, File.ReadAllLines(RUTA + "\\ADMINRESP.DAT"));
    }

    [Fact]
    public void SinAdminRespNoSeEscribeRespaldo()
    {
        string[] tablas = new string[30];
        tablas[26] = "TKPROD02.*";

        // With no ADMINRESP.DAT the call returns 2 and creates no file.
        Assert.Equal(2, ConsultaVersion.RESPALDATABLASTEKNOPROD(tablas, RUTA));
        Assert.False(File.Exists(RUTA + "\\ADMINRESP.DAT"));
    }

    [Fact]
    public void ArchivoDeVersionSeLeeEnSieteColumnasPorRegistro()
    {
        Directory.CreateDirectory(RUTA + "\\TKTemp");
        string archivo = RUTA + "\\TKTemp\\ VersionPRINOVIO.prinovio";
        // Before the version file exists the read gives 2.
        Assert.Equal(2, ConsultaVersion.LEERARCHIVOTEMPORAL(new string[2, 7], RUTA));

        using (BinaryWriter w = new BinaryWriter(File.Create(archivo)))
        {
            for (int r = 0; r < 2; r++)
            {
                // Each record is int, string, int, int, string, int, string, which is seven values
                // for one row of the array. Record r carries r in each field, so its row can be
                // told apart.
                w.Write(r); w.Write("TABLA" + r); w.Write(10 + r); w.Write(20 + r); w.Write("NUEVA" + r); w.Write(30 + r); w.Write("1.0." + r);
            }
        }
        string[,] tablas = new string[3, 7];
        // Three rows for two records: the read succeeds, and row 1 holds record 1's values as
        // text.
        Assert.Equal(1, ConsultaVersion.LEERARCHIVOTEMPORAL(tablas, RUTA));
        Assert.Equal(new[] { "1", "TABLA1", "11", "21", "NUEVA1", "31", "1.0.1" },
            new[] { tablas[1, 0], tablas[1, 1], tablas[1, 2], tablas[1, 3], tablas[1, 4], tablas[1, 5], tablas[1, 6] });
        // The third row is never written and stays null.
        Assert.Null(tablas[2, 0]);
    }

    // Two records for one row: the read fails (0, its message closed) and does not leave the file open.
    [Fact]
    public void LecturaFallidaNoDejaAbiertoElArchivoDeVersion()
    {
        Directory.CreateDirectory(RUTA + "\\TKTemp");
        string archivo = RUTA + "\\TKTemp\\ VersionPRINOVIO.prinovio";
        using (BinaryWriter w = new BinaryWriter(File.Create(archivo)))
            for (int r = 0; r < 2; r++) { w.Write(r); w.Write("TABLA"); w.Write(1); w.Write(2); w.Write("NUEVA"); w.Write(3); w.Write("1.0"); }
        // The failing read shows a message. This timer closes every open form every 200 ms so the
        // call can return instead of waiting for a user.
        using (var cierra = new System.Windows.Forms.Timer { Interval = 200 })
        {
            cierra.Tick += (s, e) => { foreach (var f in new System.Collections.ArrayList(System.Windows.Forms.Application.OpenForms)) ((System.Windows.Forms.Form)f).Close(); };
            cierra.Start();
            // Two records into a one-row array make the read return 0.
            Assert.Equal(0, ConsultaVersion.LEERARCHIVOTEMPORAL(new string[1, 7], RUTA));
        }
        // Opening with FileShare.None throws an IOException if the read still holds the file, so
        // the test passes only when the file was closed.
        using (new FileStream(archivo, FileMode.Open, FileAccess.ReadWrite, FileShare.None)) { }
    }

    // Writes a FoxPro table header with the given fields (name, type, width, decimals, flags).
    static void EscribeDbf(string archivo, params object[][] campos)
    {
        // Size of the header: 32 bytes, then 32 per field, then one end byte. Two fields give 32 +
        // 64 + 1 = 97.
        int largo = 32 + 32 * campos.Length + 1;
        byte[] b = new byte[largo];
        b[0] = 0x30;
        // Bytes 8 and 9 hold the header length, which tells a reader where the field list ends.
        BitConverter.GetBytes((ushort)largo).CopyTo(b, 8);
        for (int i = 0; i < campos.Length; i++)
        {
            int p = 32 + 32 * i;
            Encoding.ASCII.GetBytes((string)campos[i][0]).CopyTo(b, p);
            b[p + 11] = (byte)((string)campos[i][1])[0];
            b[p + 16] = (byte)(int)campos[i][2];
            b[p + 17] = (byte)(int)campos[i][3];
            b[p + 18] = (byte)(int)campos[i][4];
            // When both flag bits 0x0C are set, 57 goes into the four bytes at 19 and 1 into byte
            // 23. The autoinc assertion later expects these same two values.
            if (((int)campos[i][4] & 0x0C) == 0x0C) { BitConverter.GetBytes(57).CopyTo(b, p + 19); b[p + 23] = 1; }
        }
        // The 0x0D byte marks the end of the field descriptors.
        b[largo - 1] = 0x0D;
        File.WriteAllBytes(archivo, b);
    }

    [Fact]
    public void EstructuraDeEmpresaYNuevaDanLosCambiosDeTabla()
    {
        string nueva = Path.Combine(RUTA, "nueva");
        Directory.CreateDirectory(nueva);
        EscribeDbf(Path.Combine(RUTA, "TKPROD01.dbf"), new object[] { "CIDPROD", "I", 4, 0, 0x0C }, new object[] { "CNOMBRE", "C", 30, 0, 0 });
        EscribeDbf(Path.Combine(nueva, "TKPROD01.dbf"), new object[] { "CIDPROD", "I", 4, 0, 0x0C }, new object[] { "CNOMBRE", "C", 60, 0, 0 }, new object[] { "CPRECIO", "N", 12, 2, 0 });
        string[,] empresa = new string[50, 15], plantilla = new string[50, 15], autoinc = new string[305, 16];

        // Mode 1 reads the company table. Mode 2 reads the new template and is also given the
        // company folder.
        Assert.Equal(1, CLSEstructuraTabla.ESTRUCTURATABLADBF(RUTA, "TKPROD01", empresa, autoinc, 1, ""));
        Assert.Equal(1, CLSEstructuraTabla.ESTRUCTURATABLADBF(nueva, "TKPROD01", plantilla, autoinc, 2, RUTA));
        // A table with no file gives 0.
        Assert.Equal(0, CLSEstructuraTabla.ESTRUCTURATABLADBF(nueva, "NOEXISTE", plantilla, autoinc, 2, RUTA));
        // Row 0 of autoinc records the table, the field, 57, 1 and 1, taken from the flagged
        // CIDPROD field.
        Assert.Equal(new[] { "TKPROD01", "CIDPROD", "57", "1", "1" }, new[] { autoinc[0, 0], autoinc[0, 1], autoinc[0, 2], autoinc[0, 3], autoinc[0, 4] });

        CLSEstructuraTabla.ESTRUCTURATABLADBF(nueva, "TKPROD01", plantilla, autoinc, 2, RUTA);
        // CNOMBRE widens from 30 to 60, which gives an ALTER COLUMN. CPRECIO exists only in the
        // new table, which gives an ADD COLUMN with width and decimals. CIDPROD is unchanged and
        // produces no line.
        Assert.Equal(new[] {
            "ALTER TABLE TKPROD01 ALTER COLUMN CNOMBRE C(60)",
            "ALTER TABLE TKPROD01 ADD COLUMN CPRECIO N(12,2)" },
            ConsultaVersion.CAMBIOSESTRUCTURA(empresa, plantilla, "TKPROD01").ToArray());
    }
}
