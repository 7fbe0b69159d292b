// Part of the Microsoft.Office.Interop.Excel stand-in (see Excel.cs): the plain PDF that
// Workbook.ExportAsFixedFormat writes, lines of text in Courier, one or more pages per sheet.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Microsoft.Office.Interop.Excel
{
    internal static class TextoPdf
    {
        private const double Puntos = 8, Interlinea = 10, Margen = 36;

        internal sealed class Pagina
        {
            public double Ancho, Alto;
            public List<string> Lineas = new List<string>();
        }

        /// <summary>
        /// This stub cuts any line longer than the page width instead of wrapping it, and it puts
        /// the title at the top of every page; Excel's own export lays out the sheet's cells with
        /// their formatting rather than plain Courier text.
        /// </summary>
        internal static IEnumerable<Pagina> Paginar(string titulo, List<string> lineas, bool horizontal)
        {
            double ancho = horizontal ? 842 : 595, alto = horizontal ? 595 : 842;
            int porPagina = (int)((alto - 2 * Margen) / Interlinea) - 2;
            int caracteres = (int)((ancho - 2 * Margen) / (Puntos * 0.6));
            int i = 0;
            do
            {
                var p = new Pagina { Ancho = ancho, Alto = alto };
                p.Lineas.Add(titulo);
                p.Lineas.Add("");
                for (int k = 0; k < porPagina && i < lineas.Count; k++, i++)
                    p.Lineas.Add(lineas[i].Length > caracteres ? lineas[i].Substring(0, caracteres) : lineas[i]);
                yield return p;
            } while (i < lineas.Count);
        }

        private static string Escapar(string s)
        {
            var b = new StringBuilder();
            foreach (char c in s)
            {
                if (c == '\\' || c == '(' || c == ')') b.Append('\\');
                // This stub writes any character above 255 as '?', so text outside Latin-1 is
                // lost, while Excel's own PDF export keeps such characters.
                b.Append(c > 255 ? '?' : c);
            }
            return b.ToString();
        }

        internal static void Escribir(string ruta, List<Pagina> paginas)
        {
            Encoding latin = Encoding.GetEncoding(28591);
            var objetos = new List<string>();
            // 1 catalogue, 2 page tree, 3 font, then a page and its content per page.
            var hijos = new StringBuilder();
            for (int i = 0; i < paginas.Count; i++) hijos.Append(4 + 2 * i).Append(" 0 R ");
            objetos.Add("<< /Type /Catalog /Pages 2 0 R >>");
            objetos.Add("<< /Type /Pages /Kids [" + hijos + "] /Count " + paginas.Count + " >>");
            objetos.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>");
            var ci = System.Globalization.CultureInfo.InvariantCulture;
            for (int i = 0; i < paginas.Count; i++)
            {
                Pagina p = paginas[i];
                var flujo = new StringBuilder();
                flujo.Append("BT /F1 ").Append(Puntos.ToString(ci)).Append(" Tf ").Append(Interlinea.ToString(ci)).Append(" TL ");
                flujo.Append(Margen.ToString(ci)).Append(' ').Append((p.Alto - Margen).ToString(ci)).Append(" Td\n");
                foreach (string l in p.Lineas) flujo.Append('(').Append(Escapar(l)).Append(") Tj T*\n");
                flujo.Append("ET");
                string contenido = flujo.ToString();
                objetos.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " + p.Ancho.ToString(ci) + " " + p.Alto.ToString(ci) +
                            "] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (5 + 2 * i) + " 0 R >>");
                objetos.Add("<< /Length " + latin.GetByteCount(contenido) + " >>\nstream\n" + contenido + "\nendstream");
            }
            using (var salida = new MemoryStream())
            {
                var posiciones = new List<long>();
                Action<string> escribe = t => { byte[] b = latin.GetBytes(t); salida.Write(b, 0, b.Length); };
                escribe("%PDF-1.4\n");
                for (int i = 0; i < objetos.Count; i++)
                {
                    posiciones.Add(salida.Position);
                    escribe((i + 1) + " 0 obj\n" + objetos[i] + "\nendobj\n");
                }
                long xref = salida.Position;
                var tabla = new StringBuilder();
                tabla.Append("xref\n0 ").Append(objetos.Count + 1).Append("\n0000000000 65535 f \n");
                foreach (long pos in posiciones) tabla.Append(pos.ToString("D10")).Append(" 00000 n \n");
                tabla.Append("trailer\n<< /Size ").Append(objetos.Count + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
                escribe(tabla.ToString());
                File.WriteAllBytes(ruta, salida.ToArray());
            }
        }
    }
}
