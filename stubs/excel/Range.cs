// Stand-in for Microsoft.Office.Interop.Excel: Range and what hangs from it (Font, Interior,
// Borders, Border), the Xl* enums and Constants, with the values the code relies on.
// See Excel.cs for what the stand-in as a whole does.
using System;
using System.Globalization;
using System.Linq;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    internal enum TipoRango { Celdas, Filas, Columnas }

    public class Range
    {
        internal readonly Worksheet Hoja;
        internal readonly int F1, C1, F2, C2;
        private readonly TipoRango tipo;

        internal Range(Worksheet hoja, int f1, int c1, int f2, int c2, TipoRango tipo)
        {
            Hoja = hoja; F1 = f1; C1 = c1; F2 = f2; C2 = c2; this.tipo = tipo;
        }

        private IXLWorksheet Ws { get { return Hoja.Xl; } }
        private IXLRange Xl { get { return Ws.Range(F1, C1, F2, C2); } }
        private bool FilasCompletas { get { return C1 == 1 && C2 == XLHelper.MaxColumnNumber; } }
        private bool ColumnasCompletas { get { return F1 == 1 && F2 == XLHelper.MaxRowNumber; } }

        // Style of the range; whole rows and columns are styled as rows and columns.
        internal IXLStyle Estilo
        {
            get
            {
                if (FilasCompletas && ColumnasCompletas) return Ws.Style;
                if (FilasCompletas) return Ws.Rows(F1, F2).Style;
                if (ColumnasCompletas) return Ws.Columns(C1, C2).Style;
                return Xl.Style;
            }
        }

        private IXLCell Primera { get { return Ws.Cell(F1, C1); } }

        // Default member: Cells(r, c) (c a number or a column letter), Rows(i), Columns(i | "D:D"), Range("A1:B2")(i).
        public object this[object RowIndex, object ColumnIndex = null]
        {
            get { return Elemento(RowIndex, ColumnIndex); }
            set { ((Range)Elemento(RowIndex, ColumnIndex)).Value = value; }
        }

        private object Elemento(object fila, object columna)
        {
            if (columna != null)
                return Celda(F1 + Convert.ToInt32(fila) - 1, C1 + (columna is string ? XLHelper.GetColumnNumberFromLetter((string)columna) : Convert.ToInt32(columna)) - 1);
            var texto = fila as string;
            if (texto != null)
            {
                if (tipo == TipoRango.Columnas && !texto.Any(char.IsDigit))
                {
                    string[] p = texto.Split(':');
                    int a = XLHelper.GetColumnNumberFromLetter(p[0]), b = XLHelper.GetColumnNumberFromLetter(p[p.Length - 1]);
                    return new Range(Hoja, F1, C1 + a - 1, F2, C1 + b - 1, TipoRango.Columnas);
                }
                if (tipo == TipoRango.Filas && !texto.Any(char.IsLetter))
                {
                    string[] p = texto.Split(':');
                    return new Range(Hoja, F1 + int.Parse(p[0]) - 1, C1, F1 + int.Parse(p[p.Length - 1]) - 1, C2, TipoRango.Filas);
                }
                Range r = Hoja.Rango(texto);
                return new Range(Hoja, F1 + r.F1 - 1, C1 + r.C1 - 1, F1 + r.F2 - 1, C1 + r.C2 - 1, TipoRango.Celdas);
            }
            int i = Convert.ToInt32(fila);
            if (tipo == TipoRango.Filas) return new Range(Hoja, F1 + i - 1, C1, F1 + i - 1, C2, TipoRango.Filas);
            if (tipo == TipoRango.Columnas) return new Range(Hoja, F1, C1 + i - 1, F2, C1 + i - 1, TipoRango.Columnas);
            int ancho = C2 - C1 + 1;
            return Celda(F1 + (i - 1) / ancho, C1 + (i - 1) % ancho);
        }

        private Range Celda(int f, int c) { return new Range(Hoja, f, c, f, c, TipoRango.Celdas); }

        public Range Cells { get { return new Range(Hoja, F1, C1, F2, C2, TipoRango.Celdas); } }
        public Range Rows { get { return new Range(Hoja, F1, C1, F2, C2, TipoRango.Filas); } }
        public Range Columns { get { return new Range(Hoja, F1, C1, F2, C2, TipoRango.Columnas); } }
        public Range EntireColumn { get { return new Range(Hoja, 1, C1, XLHelper.MaxRowNumber, C2, TipoRango.Columnas); } }

        public Range CurrentRegion
        {
            get
            {
                IXLRangeAddress d = Primera.CurrentRegion.RangeAddress;
                return new Range(Hoja, d.FirstAddress.RowNumber, d.FirstAddress.ColumnNumber, d.LastAddress.RowNumber, d.LastAddress.ColumnNumber, TipoRango.Celdas);
            }
        }

        // One cell: its value (Nothing when empty). Several: a 1-based two-dimensional array.
        public object Value
        {
            get
            {
                if (F1 == F2 && C1 == C2) return ValorDe(Primera);
                var datos = (object[,])Array.CreateInstance(typeof(object), new[] { F2 - F1 + 1, C2 - C1 + 1 }, new[] { 1, 1 });
                for (int f = F1; f <= F2; f++)
                    for (int c = C1; c <= C2; c++) datos[f - F1 + 1, c - C1 + 1] = ValorDe(Ws.Cell(f, c));
                return datos;
            }
            set
            {
                var otro = value as Range;
                // An object[,] is not spread over the cells here: Asignar turns it into its type
                // name in every cell, while Excel writes each array element into the matching
                // cell.
                object v = otro != null ? otro.Value : value;
                for (int f = F1; f <= F2; f++)
                    for (int c = C1; c <= C2; c++) Asignar(Ws.Cell(f, c), v);
                // A workbook already shown (Visible = True before it is filled) is saved again, as
                // Excel would show the new values in its window.
                Workbook libro = Hoja.Libro;
                if (libro != null && libro.App != null && libro.App.Visible && libro.FullName != null && !libro.DeArchivo) libro.Xl.Save();
            }
        }

        private static object ValorDe(IXLCell celda)
        {
            XLCellValue v = celda.Value;
            switch (v.Type)
            {
                case XLDataType.Blank: return null;
                case XLDataType.Number: return v.GetNumber();
                case XLDataType.Boolean: return v.GetBoolean();
                case XLDataType.DateTime: return v.GetDateTime();
                case XLDataType.TimeSpan: return v.GetTimeSpan().TotalDays;
                case XLDataType.Text: return v.GetText();
                default: return v.ToString();
            }
        }

        // As in Excel, a text that reads as a number is stored as a number unless the cell's
        // format is text ("@"); text that reads as infinity or NaN ("Infinity", "Infinito", "NaN"),
        // which Excel does not take as a number, stays text.
        private static void Asignar(IXLCell celda, object v)
        {
            if (v == null || v is DBNull) { celda.Value = Blank.Value; return; }
            if (v is string)
            {
                var s = (string)v;
                // Text that starts with "=" is a formula, as Excel takes it.
                if (s.Length > 1 && s[0] == '=') { celda.FormulaA1 = s.Substring(1); return; }
                double n;
                if (celda.Style.NumberFormat.Format != "@" && s.Trim().Length > 0 &&
                    double.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, out n) && !double.IsNaN(n) && !double.IsInfinity(n))
                    celda.Value = n;
                else
                    celda.Value = s;
                return;
            }
            if (v is bool) { celda.Value = (bool)v; return; }
            if (v is DateTime) { celda.Value = (DateTime)v; return; }
            if (v is TimeSpan) { celda.Value = (TimeSpan)v; return; }
            if (v is IConvertible && v.GetType().IsPrimitive || v is decimal) { celda.Value = Convert.ToDouble(v); return; }
            celda.Value = Convert.ToString(v);
        }

        public Font Font { get { return new Font(this); } }
        public Interior Interior { get { return new Interior(this); } }
        public Borders Borders { get { return new Borders(this); } }

        public object HorizontalAlignment
        {
            // The getter gives ClosedXML's alignment name as text, such as "Center", while Excel
            // returns its numeric constant, such as -4108.
            get { return Primera.Style.Alignment.Horizontal.ToString(); }
            set
            {
                // xlHAlignDistributed (-4117) falls to General here, unlike Excel, which applies
                // distributed alignment.
                switch (Convert.ToInt32(value))
                {
                    case -4108: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.Center; break;
                    case -4131: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.Left; break;
                    case -4152: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.Right; break;
                    case 5: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.Fill; break;
                    case 7: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.CenterContinuous; break;
                    case -4130: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.Justify; break;
                    default: Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.General; break;
                }
            }
        }

        public object VerticalAlignment
        {
            // As with HorizontalAlignment, the getter returns ClosedXML's name as text rather than
            // Excel's number.
            get { return Primera.Style.Alignment.Vertical.ToString(); }
            set
            {
                // xlVAlignDistributed (-4117) falls to Bottom here, unlike Excel, which applies
                // distributed alignment.
                switch (Convert.ToInt32(value))
                {
                    case -4108: Estilo.Alignment.Vertical = XLAlignmentVerticalValues.Center; break;
                    case -4160: Estilo.Alignment.Vertical = XLAlignmentVerticalValues.Top; break;
                    case -4130: Estilo.Alignment.Vertical = XLAlignmentVerticalValues.Justify; break;
                    default: Estilo.Alignment.Vertical = XLAlignmentVerticalValues.Bottom; break;
                }
            }
        }

        public object WrapText
        {
            get { return Primera.Style.Alignment.WrapText; }
            set { Estilo.Alignment.WrapText = Convert.ToBoolean(value); }
        }

        public object Orientation
        {
            get { return Primera.Style.Alignment.TextRotation; }
            // Only -4128 (xlHorizontal) is translated; Excel's other named orientations, such as
            // xlUpward (-4171), are passed on here as rotation values instead of being turned into
            // angles.
            set { int g = Convert.ToInt32(value); Estilo.Alignment.TextRotation = g == -4128 ? 0 : g; }
        }

        /// <summary>
        /// Only stored: setting it changes no cell, unlike Excel.
        /// </summary>
        public object AddIndent { get; set; }

        public object IndentLevel
        {
            get { return Primera.Style.Alignment.Indent; }
            set
            {
                // Excel left-aligns a centred range when it is given an indent; ClosedXML refuses the indent instead.
                int sangria = Convert.ToInt32(value);
                var horizontal = Primera.Style.Alignment.Horizontal;
                if (sangria > 0 && horizontal != XLAlignmentHorizontalValues.Left && horizontal != XLAlignmentHorizontalValues.Right && horizontal != XLAlignmentHorizontalValues.Distributed)
                    Estilo.Alignment.Horizontal = XLAlignmentHorizontalValues.Left;
                Estilo.Alignment.Indent = sangria;
            }
        }

        public object ShrinkToFit
        {
            get { return Primera.Style.Alignment.ShrinkToFit; }
            set { Estilo.Alignment.ShrinkToFit = Convert.ToBoolean(value); }
        }

        public object ReadingOrder
        {
            // Returns ClosedXML's enum number, not the xlLTR (-5003) or xlRTL (-5004) constants
            // that Excel returns and that the setter accepts.
            get { return (int)Primera.Style.Alignment.ReadingOrder; }
            set
            {
                int v = Convert.ToInt32(value);
                Estilo.Alignment.ReadingOrder = v == -5003 ? XLAlignmentReadingOrderValues.LeftToRight
                    : v == -5004 ? XLAlignmentReadingOrderValues.RightToLeft : XLAlignmentReadingOrderValues.ContextDependent;
            }
        }

        public object NumberFormat
        {
            get { return Primera.Style.NumberFormat.Format; }
            set { Estilo.NumberFormat.Format = Convert.ToString(value); }
        }

        public object Locked
        {
            get { return Primera.Style.Protection.Locked; }
            set { Estilo.Protection.Locked = Convert.ToBoolean(value); }
        }

        public object ColumnWidth
        {
            // Reads the first column only, where Excel returns null when the columns' widths
            // differ.
            get { return Ws.Column(C1).Width; }
            set { Ws.Columns(C1, C2).Width = Convert.ToDouble(value); }
        }

        public object MergeCells
        {
            // Looks at the first cell only, where Excel returns null for a range that is partly
            // merged.
            get { return Primera.IsMerged(); }
            set
            {
                if (Convert.ToBoolean(value)) Merge();
                else foreach (IXLRange m in Solapados()) m.Unmerge();
            }
        }

        private IXLRange[] Solapados()
        {
            IXLRange propio = Xl;
            return Ws.MergedRanges.Where(m => m.Intersects(propio)).ToArray();
        }

        // As in Excel, merging over merged cells makes one merge of the whole area; with Across,
        // each row of the range is merged on its own.
        public void Merge(object Across = null)
        {
            if (Convert.ToBoolean(Across))
            {
                for (int f = F1; f <= F2; f++) new Range(Hoja, f, C1, f, C2, tipo).Merge();
                return;
            }
            if (F1 == F2 && C1 == C2) return;
            foreach (IXLRange m in Solapados()) m.Unmerge();
            Xl.Merge();
        }

        public object BorderAround(object LineStyle = null, XlBorderWeight Weight = XlBorderWeight.xlThin,
            XlColorIndex ColorIndex = XlColorIndex.xlColorIndexAutomatic, object Color = null)
        {
            Contorno(LineStyle, Weight, ColorIndex, Color);
            return true;
        }

        public object BorderAround2(object LineStyle = null, XlBorderWeight Weight = XlBorderWeight.xlThin,
            XlColorIndex ColorIndex = XlColorIndex.xlColorIndexAutomatic, object Color = null, object ThemeColor = null)
        {
            Contorno(LineStyle, Weight, ColorIndex, Color);
            return true;
        }

        private void Contorno(object estilo, XlBorderWeight grosor, XlColorIndex indice, object color)
        {
            XLBorderStyleValues linea = Colores.Linea(estilo, grosor);
            IXLBorder borde = Estilo.Border;
            borde.OutsideBorder = linea;
            XLColor c = Colores.De(color, (int)indice);
            if (c != null) borde.OutsideBorderColor = c;
        }

        public object Copy(object Destination = null)
        {
            // Destination is ignored and nothing is copied yet: the range is only remembered for
            // PasteSpecial, whereas Excel copies straight to Destination when one is given.
            Hoja.Libro.App.Portapapeles = this;
            return true;
        }

        // Only the paste the code uses: the copied columns' widths.
        public object PasteSpecial(XlPasteType Paste = XlPasteType.xlPasteAll,
            XlPasteSpecialOperation Operation = XlPasteSpecialOperation.xlPasteSpecialOperationNone,
            object SkipBlanks = null, object Transpose = null)
        {
            Range origen = Hoja.Libro.App.Portapapeles;
            if (origen == null) throw new InvalidOperationException("No hay nada copiado");
            if (Paste != XlPasteType.xlPasteColumnWidths) throw new NotSupportedException("Pegado especial no disponible: " + Paste);
            for (int c = origen.C1; c <= origen.C2; c++)
                Ws.Column(C1 + c - origen.C1).Width = origen.Ws.Column(c).Width;
            return true;
        }

        public object AutoFit()
        {
            // Only as far as the sheet is used, as whole-sheet ranges reach column XFD.
            IXLRange usado = Ws.RangeUsed();
            if (usado == null) return true;
            if (tipo == TipoRango.Filas)
            {
                int f2 = Math.Min(F2, usado.RangeAddress.LastAddress.RowNumber);
                if (F1 <= f2) Ws.Rows(F1, f2).AdjustToContents();
            }
            else
            {
                int c2 = Math.Min(C2, usado.RangeAddress.LastAddress.ColumnNumber);
                if (C1 <= c2) Ws.Columns(C1, c2).AdjustToContents();
            }
            return true;
        }
    }

    public class Font
    {
        private readonly Range r;

        internal Font(Range r) { this.r = r; }

        public object Bold
        {
            get { return r.Estilo.Font.Bold; }
            set { r.Estilo.Font.Bold = Convert.ToBoolean(value); }
        }

        public object Size
        {
            get { return r.Estilo.Font.FontSize; }
            set { r.Estilo.Font.FontSize = Convert.ToDouble(value); }
        }

        public object Name
        {
            get { return r.Estilo.Font.FontName; }
            set { r.Estilo.Font.FontName = Convert.ToString(value); }
        }

        public object Color
        {
            get { return Colores.AWin32(r.Estilo.Font.FontColor); }
            set { r.Estilo.Font.FontColor = Colores.De(value, 0); }
        }

        public object ColorIndex
        {
            get { return r.Estilo.Font.FontColor.Indexed - 7; }
            set { r.Estilo.Font.FontColor = Colores.De(null, Convert.ToInt32(value)) ?? XLColor.Black; }
        }
    }

    public class Interior
    {
        private readonly Range r;

        internal Interior(Range r) { this.r = r; }

        public object Color
        {
            get { return Colores.AWin32(r.Estilo.Fill.BackgroundColor); }
            set { r.Estilo.Fill.BackgroundColor = Colores.De(value, 0); }
        }
    }

    public class Borders
    {
        private readonly Range r;

        internal Borders(Range r) { this.r = r; }

        // All the edges of every cell of the range.
        public object LineStyle
        {
            // Reads only the top edge of the range's style; Excel returns null when the cells'
            // borders differ.
            get { return r.Estilo.Border.TopBorder == XLBorderStyleValues.None ? (int)XlLineStyle.xlLineStyleNone : (int)XlLineStyle.xlContinuous; }
            set
            {
                XLBorderStyleValues linea = Colores.Linea(value, XlBorderWeight.xlThin);
                r.Estilo.Border.OutsideBorder = linea;
                r.Estilo.Border.InsideBorder = linea;
            }
        }

        public Border this[XlBordersIndex Index] { get { return new Border(r, Index); } }
    }

    public class Border
    {
        private readonly Range r;
        private readonly XlBordersIndex lado;

        internal Border(Range r, XlBordersIndex lado) { this.r = r; this.lado = lado; }

        public object LineStyle
        {
            // Always answers xlContinuous, whatever the edge holds, unlike Excel.
            get { return (int)XlLineStyle.xlContinuous; }
            set
            {
                XLBorderStyleValues linea = Colores.Linea(value, XlBorderWeight.xlThin);
                IXLBorder b = r.Estilo.Border;
                switch (lado)
                {
                    case XlBordersIndex.xlEdgeTop: b.TopBorder = linea; break;
                    case XlBordersIndex.xlEdgeBottom: b.BottomBorder = linea; break;
                    case XlBordersIndex.xlEdgeLeft: b.LeftBorder = linea; break;
                    case XlBordersIndex.xlEdgeRight: b.RightBorder = linea; break;
                    // Either inside index sets InsideBorder, which covers both directions, so
                    // setting xlInsideHorizontal also draws the vertical inner lines, unlike
                    // Excel.
                    case XlBordersIndex.xlInsideHorizontal:
                    case XlBordersIndex.xlInsideVertical: b.InsideBorder = linea; break;
                }
            }
        }
    }

    internal static class Colores
    {
        // A Win32 colour (RGB() or ColorTranslator.ToWin32: red in the low byte), or else an
        // Excel colour index (1 black, 2 white, 3 red...), which is indexed colour n + 7 of the file.
        internal static XLColor De(object win32, int indice)
        {
            if (win32 != null && !(win32 is DBNull))
            {
                int v = Convert.ToInt32(win32);
                return XLColor.FromArgb(v & 0xFF, (v >> 8) & 0xFF, (v >> 16) & 0xFF);
            }
            if (indice >= 1 && indice <= 56) return XLColor.FromIndex(indice + 7);
            return null;
        }

        internal static int AWin32(XLColor c)
        {
            if (c == null || c.ColorType != XLColorType.Color) return 0;
            System.Drawing.Color d = c.Color;
            return d.R | (d.G << 8) | (d.B << 16);
        }

        internal static XLBorderStyleValues Linea(object estilo, XlBorderWeight grosor)
        {
            if (estilo != null && !(estilo is DBNull) && !(estilo is System.Reflection.Missing)) // Type.Missing: the default line
            {
                int e = Convert.ToInt32(estilo);
                if (e == (int)XlLineStyle.xlLineStyleNone) return XLBorderStyleValues.None;
                if (e == (int)XlLineStyle.xlDash) return XLBorderStyleValues.Dashed;
                if (e == (int)XlLineStyle.xlDot) return XLBorderStyleValues.Dotted;
                if (e == (int)XlLineStyle.xlDouble) return XLBorderStyleValues.Double;
            }
            switch (grosor)
            {
                case XlBorderWeight.xlHairline: return XLBorderStyleValues.Hair;
                case XlBorderWeight.xlMedium: return XLBorderStyleValues.Medium;
                case XlBorderWeight.xlThick: return XLBorderStyleValues.Thick;
                default: return XLBorderStyleValues.Thin;
            }
        }
    }

    public enum Constants
    {
        xlBottom = -4107, xlCenter = -4108, xlContext = -5002, xlContinuous = 1, xlFill = 5,
        xlGeneral = 1, xlLTR = -5003, xlLeft = -4131, xlRight = -4152, xlTop = -4160
    }

    public enum XlBorderWeight { xlHairline = 1, xlThin = 2, xlMedium = -4138, xlThick = 4 }

    public enum XlBordersIndex
    {
        xlEdgeLeft = 7, xlEdgeTop = 8, xlEdgeBottom = 9, xlEdgeRight = 10, xlInsideVertical = 11, xlInsideHorizontal = 12
    }

    public enum XlColorIndex { xlColorIndexAutomatic = -4105, xlColorIndexNone = -4142 }

    public enum XlHAlign
    {
        xlHAlignCenter = -4108, xlHAlignCenterAcrossSelection = 7, xlHAlignFill = 5, xlHAlignGeneral = 1,
        xlHAlignLeft = -4131, xlHAlignRight = -4152
    }

    public enum XlLineStyle { xlContinuous = 1, xlDash = -4115, xlDot = -4118, xlDouble = -4119, xlLineStyleNone = -4142 }

    public enum XlPageOrientation { xlPortrait = 1, xlLandscape = 2 }

    public enum XlPasteType { xlPasteAll = -4104, xlPasteColumnWidths = 8 }

    public enum XlPasteSpecialOperation { xlPasteSpecialOperationNone = -4142 }

    public enum XlFileFormat { xlWorkbookDefault = 51 }

    public enum XlFixedFormatType { xlTypePDF = 0 }

    public enum XlFixedFormatQuality { xlQualityStandard = 0 }
}
