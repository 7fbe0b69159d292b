// Stand-in for Microsoft.Office.Interop.Excel (the Excel COM object model), used by 21 files of
// 001 and by ClsAutomatizacionOffice. Only the members those files call. Workbooks are real
// .xlsx files, written and read through ClosedXML; no Excel is needed. What Excel would only
// show on screen is done here as follows: Application.Visible = True saves every workbook not
// yet saved (or opened from a file and not saved since) to the temp folder as LibroN.xlsx and asks
// the desktop to open it; Quit does nothing; Close drops the workbook from the application.
// Workbook.ExportAsFixedFormat writes a real PDF, but a plain one: the text of each sheet's used
// cells in rows and columns (Courier), without borders, colours, merges or images.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    // C# lets no member share its class's name, so Application.Application comes from here.
    public abstract class _Application
    {
        public Application Application { get { return (Application)this; } }
    }

    public class Application : _Application
    {
        internal readonly List<Workbook> Libros = new List<Workbook>();
        internal Range Portapapeles;
        private bool visible;

        public Application()
        {
            Workbooks = new Workbooks(this);
            DisplayAlerts = true;
        }

        public Workbooks Workbooks { get; private set; }
        public bool DisplayAlerts { get; set; }

        internal Workbook LibroActivo { get { return Libros.Count == 0 ? null : Libros[Libros.Count - 1]; } }

        public Window ActiveWindow
        {
            get
            {
                Workbook libro = LibroActivo;
                return libro == null ? null : new Window(libro.HojaActiva);
            }
        }

        // There is no Excel window: a visible workbook is a saved file opened by the desktop.
        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (!value) return;
                foreach (Workbook libro in Libros)
                {
                    if (libro.FullName == null || libro.DeArchivo) libro.GuardarTemporal();
                    try
                    {
                        System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo(libro.FullName) { UseShellExecute = true });
                    }
                    catch (Exception)
                    {
                        // No program to show .xlsx files: the file stays where FullName says.
                    }
                }
            }
        }

        public void Quit() { }
    }

    public class Workbooks
    {
        private readonly Application app;

        internal Workbooks(Application app) { this.app = app; }

        public Workbook Add(object Template = null)
        {
            var xl = new XLWorkbook();
            xl.Worksheets.Add("Hoja1");
            var libro = new Workbook(app, xl, null);
            app.Libros.Add(libro);
            return libro;
        }

        public Workbook Open(string Filename)
        {
            var libro = new Workbook(app, new XLWorkbook(Filename), Path.GetFullPath(Filename));
            app.Libros.Add(libro);
            return libro;
        }
    }

    public class Workbook
    {
        internal readonly Application App;
        internal readonly XLWorkbook Xl;
        internal Worksheet HojaActiva;
        private readonly Dictionary<IXLWorksheet, Worksheet> hojas = new Dictionary<IXLWorksheet, Worksheet>();

        public Workbook() { }

        internal Workbook(Application app, XLWorkbook xl, string ruta)
        {
            App = app;
            Xl = xl;
            FullName = ruta;
            DeArchivo = ruta != null;
            Worksheets = new Sheets(this);
            HojaActiva = Hoja(xl.Worksheets.First());
        }

        public Sheets Worksheets { get; private set; }

        // Path of the file the workbook was opened from or last saved to; Nothing before that.
        public string FullName { get; private set; }

        // Opened from a file (a template) and not saved since: shown, it goes to a new file.
        internal bool DeArchivo;

        internal Worksheet Hoja(IXLWorksheet ws)
        {
            Worksheet h;
            if (!hojas.TryGetValue(ws, out h))
            {
                h = new Worksheet(this, ws);
                hojas[ws] = h;
            }
            return h;
        }

        internal void Quitar(Worksheet hoja)
        {
            hojas.Remove(hoja.Xl);
            if (HojaActiva == hoja) HojaActiva = Xl.Worksheets.Count > 0 ? Hoja(Xl.Worksheets.First()) : null;
        }

        public void SaveAs(object Filename, object FileFormat = null)
        {
            string ruta = Path.GetFullPath(Convert.ToString(Filename));
            Xl.SaveAs(ruta);
            FullName = ruta;
            DeArchivo = false;
        }

        // Closes the workbook without saving (SaveChanges True saves it first, to FullName).
        public void Close(object SaveChanges = null)
        {
            if (SaveChanges != null && Convert.ToBoolean(SaveChanges)) Xl.Save();
            App.Libros.Remove(this);
            Xl.Dispose();
        }

        internal void GuardarTemporal()
        {
            int n = 1;
            string ruta;
            do { ruta = Path.Combine(Path.GetTempPath(), "Libro" + n++ + ".xlsx"); } while (File.Exists(ruta));
            SaveAs(ruta);
        }

        public void ExportAsFixedFormat(XlFixedFormatType Type, object Filename = null, object Quality = null,
            object IncludeDocProperties = null, object IgnorePrintAreas = null, object From = null, object To = null,
            object OpenAfterPublish = null, object FixedFormatExtClassPtr = null)
        {
            if (Type != XlFixedFormatType.xlTypePDF) throw new NotSupportedException("Solo se exporta a PDF");
            string ruta = Filename == null ? Path.ChangeExtension(FullName ?? Path.Combine(Path.GetTempPath(), "Libro1"), ".pdf") : Convert.ToString(Filename);
            var paginas = new List<TextoPdf.Pagina>();
            foreach (IXLWorksheet ws in Xl.Worksheets)
            {
                var lineas = new List<string>();
                IXLRange usado = ws.RangeUsed();
                if (usado != null)
                {
                    int c1 = usado.RangeAddress.FirstAddress.ColumnNumber, c2 = usado.RangeAddress.LastAddress.ColumnNumber;
                    foreach (IXLRangeRow fila in usado.Rows())
                    {
                        var texto = new System.Text.StringBuilder();
                        for (int c = c1; c <= c2; c++)
                        {
                            int ancho = Math.Max(2, (int)Math.Round(ws.Column(c).Width));
                            string v = ws.Cell(fila.RowNumber(), c).GetFormattedString();
                            texto.Append(v.Length >= ancho ? v.Substring(0, ancho - 1) + " " : v.PadRight(ancho));
                        }
                        lineas.Add(texto.ToString().TrimEnd());
                    }
                }
                bool horizontal = ws.PageSetup.PageOrientation == XLPageOrientation.Landscape;
                paginas.AddRange(TextoPdf.Paginar(ws.Name, lineas, horizontal));
            }
            TextoPdf.Escribir(ruta, paginas);
        }
    }

    public class Sheets
    {
        private readonly Workbook libro;

        internal Sheets(Workbook libro) { this.libro = libro; }

        public int Count { get { return libro.Xl.Worksheets.Count; } }

        // As in Excel, the new sheet goes before the active one and becomes the active one.
        public object Add(object Before = null, object After = null, object Count = null, object Type = null)
        {
            int n = libro.Xl.Worksheets.Count + 1;
            while (libro.Xl.Worksheets.Contains("Hoja" + n)) n++;
            int posicion = libro.HojaActiva != null ? libro.HojaActiva.Xl.Position : 1;
            Worksheet hoja = libro.Hoja(libro.Xl.Worksheets.Add("Hoja" + n, posicion));
            libro.HojaActiva = hoja;
            return hoja;
        }

        public object this[object Index]
        {
            get
            {
                IXLWorksheet ws;
                if (Index is string) ws = libro.Xl.Worksheet((string)Index);
                else ws = libro.Xl.Worksheet(Convert.ToInt32(Index));
                return libro.Hoja(ws);
            }
        }
    }

    public class Worksheet
    {
        internal readonly Workbook Libro;
        internal readonly IXLWorksheet Xl;

        // The code creates orphan sheets with New and then replaces them with a real one.
        public Worksheet() { }

        internal Worksheet(Workbook libro, IXLWorksheet ws)
        {
            Libro = libro;
            Xl = ws;
            PageSetup = new PageSetup(ws);
        }

        public string Name
        {
            get { return Xl.Name; }
            set { Xl.Name = value; }
        }

        public PageSetup PageSetup { get; private set; }

        public Range Cells { get { return new Range(this, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, TipoRango.Celdas); } }
        public Range Rows { get { return new Range(this, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, TipoRango.Filas); } }
        public Range Columns { get { return new Range(this, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, TipoRango.Columnas); } }

        public Range Range(object Cell1, object Cell2 = null)
        {
            Range a = Rango(Cell1);
            if (Cell2 == null) return a;
            Range b = Rango(Cell2);
            return new Range(this, Math.Min(a.F1, b.F1), Math.Min(a.C1, b.C1), Math.Max(a.F2, b.F2), Math.Max(a.C2, b.C2), TipoRango.Celdas);
        }

        internal Range Rango(object celda)
        {
            var r = celda as Range;
            if (r != null) return r;
            IXLRangeAddress dir = Xl.Range(Convert.ToString(celda)).RangeAddress;
            return new Range(this, dir.FirstAddress.RowNumber, dir.FirstAddress.ColumnNumber, dir.LastAddress.RowNumber, dir.LastAddress.ColumnNumber, TipoRango.Celdas);
        }

        public void Activate()
        {
            Libro.HojaActiva = this;
            Xl.SetTabActive();
        }

        public void Delete()
        {
            Libro.Quitar(this);
            Xl.Delete();
        }
    }

    public class Window
    {
        private readonly Worksheet hoja;

        internal Window(Worksheet hoja) { this.hoja = hoja; }

        public bool DisplayGridlines
        {
            get { return hoja.Xl.ShowGridLines; }
            set { hoja.Xl.ShowGridLines = value; }
        }
    }

    public class PageSetup
    {
        private readonly IXLWorksheet ws;

        internal PageSetup(IXLWorksheet ws) { this.ws = ws; }

        public XlPageOrientation Orientation
        {
            get { return ws.PageSetup.PageOrientation == XLPageOrientation.Landscape ? XlPageOrientation.xlLandscape : XlPageOrientation.xlPortrait; }
            set { ws.PageSetup.PageOrientation = value == XlPageOrientation.xlLandscape ? XLPageOrientation.Landscape : XLPageOrientation.Portrait; }
        }

        // False means "fit to pages" decides the scale; a number is a percentage.
        public object Zoom
        {
            get { return ws.PageSetup.Scale; }
            set { if (!(value is bool)) ws.PageSetup.Scale = Convert.ToInt32(value); }
        }

        public object FitToPagesWide
        {
            get { return ws.PageSetup.PagesWide; }
            set { ws.PageSetup.FitToPages(value is bool ? 0 : Convert.ToInt32(value), ws.PageSetup.PagesTall); }
        }

        public object FitToPagesTall
        {
            get { return ws.PageSetup.PagesTall; }
            set { ws.PageSetup.FitToPages(ws.PageSetup.PagesWide, value is bool ? 0 : Convert.ToInt32(value)); }
        }

        // "$14:$15" repeats rows 14 to 15 on every page; "$A:$B" repeats columns A to B.
        public string PrintTitleRows
        {
            get { return ""; }
            set
            {
                if (string.IsNullOrEmpty(value)) return;
                string[] p = value.Replace("$", "").Split(':');
                ws.PageSetup.SetRowsToRepeatAtTop(int.Parse(p[0]), int.Parse(p[p.Length - 1]));
            }
        }

        public string PrintTitleColumns
        {
            get { return ""; }
            set
            {
                if (string.IsNullOrEmpty(value)) return;
                string[] p = value.Replace("$", "").Split(':');
                ws.PageSetup.SetColumnsToRepeatAtLeft(XLHelper.GetColumnNumberFromLetter(p[0]), XLHelper.GetColumnNumberFromLetter(p[p.Length - 1]));
            }
        }
    }
}
