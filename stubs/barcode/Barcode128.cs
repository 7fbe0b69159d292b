// Stand-in for iTextSharp.text.pdf.Barcode / Barcode128 (iTextSharp). 001 (FrmGen22, FrmIng22)
// only sets BarHeight, Code, GenerateChecksum and CodeType = CODE128 and calls
// CreateDrawingImage(fore, back), drawing the result into a label. This encodes Code 128 itself
// (code sets B and C, with the mandatory check symbol) and draws one pixel per module.
using System;
using System.Collections.Generic;
using System.Drawing;

namespace iTextSharp.text.pdf
{
    public abstract class Barcode
    {
        public const int CODE128 = 9;

        public float BarHeight { get; set; }
        public string Code { get; set; }
        public bool GenerateChecksum { get; set; }
        public int CodeType { get; set; }

        public abstract Image CreateDrawingImage(Color foreground, Color background);
    }

    public class Barcode128 : Barcode
    {
        // Bar/space widths of the 107 symbols (values 0..105, then STOP).
        private static readonly string[] Patrones = {
            "212222","222122","222221","121223","121322","131222","122213","122312","132212","221213",
            "221312","231212","112232","122132","122231","113222","123122","123221","223211","221132",
            "221231","213212","223112","312131","311222","321122","321221","312212","322112","322211",
            "212123","212321","232121","111323","131123","131321","112313","132113","132311","211313",
            "231113","231311","112133","112331","132131","113123","113321","133121","313121","211331",
            "231131","213113","213311","213131","311123","311321","331121","312113","312311","332111",
            "314111","221411","431111","111224","111422","121124","121421","141122","141221","112214",
            "112412","122114","122411","142112","142211","241211","221114","413111","241112","134111",
            "111242","121142","121241","114212","124112","124211","411212","421112","421211","212141",
            "214121","412121","111143","111341","131141","114113","114311","411113","411311","113141",
            "114131","311141","411131","211412","211214","211232","2331112" };

        private const int START_B = 104, START_C = 105, CODE_B = 100, CODE_C = 99, STOP = 106;

        public Barcode128()
        {
            BarHeight = 50;
            CodeType = CODE128;
            GenerateChecksum = true;
        }

        // Symbol values for the text: set C for runs of 4 or more digits (and an all-digit
        // text of even length), set B for the rest, then the check symbol and STOP.
        public static List<int> Simbolos(string texto)
        {
            var s = new List<int>();
            int i = 0, n = texto.Length, juego = 0;
            while (i < n)
            {
                int digitos = 0;
                while (i + digitos < n && char.IsDigit(texto[i + digitos])) digitos++;
                bool usarC = digitos >= 4 || (digitos == n && n >= 2 && n % 2 == 0);
                if (usarC)
                {
                    int pares = digitos / 2;
                    if (juego != START_C)
                    {
                        s.Add(juego == 0 ? START_C : CODE_C);
                        juego = START_C;
                    }
                    for (int k = 0; k < pares; k++, i += 2)
                        s.Add((texto[i] - '0') * 10 + (texto[i + 1] - '0'));
                    if (digitos % 2 == 0) continue;
                }
                if (juego != START_B)
                {
                    s.Add(juego == 0 ? START_B : CODE_B);
                    juego = START_B;
                }
                char c = texto[i++];
                // Control characters below 32 throw here, while iTextSharp's Barcode128 encodes
                // them through code set A.
                if (c < 32 || c > 126) throw new ArgumentException("Carácter no válido en Code 128: " + (int)c);
                s.Add(c - 32);
            }
            if (s.Count == 0) s.Add(START_B);
            int suma = s[0];
            for (int k = 1; k < s.Count; k++) suma += s[k] * k;
            s.Add(suma % 103);
            s.Add(STOP);
            return s;
        }

        public override Image CreateDrawingImage(Color foreground, Color background)
        {
            // CodeType is never read here, so a CODE128_RAW or CODE128_UCC code, which iTextSharp
            // treats differently, is drawn as plain Code 128 text.
            List<int> simbolos = Simbolos(Code ?? "");
            var anchos = new List<int>();
            foreach (int v in simbolos)
                foreach (char w in Patrones[v]) anchos.Add(w - '0');
            int ancho = 0;
            foreach (int w in anchos) ancho += w;
            int alto = Math.Max(1, (int)BarHeight);
            var bmp = new Bitmap(ancho, alto);
            using (Graphics g = Graphics.FromImage(bmp))
            using (var fondo = new SolidBrush(background))
            using (var barra = new SolidBrush(foreground))
            {
                g.FillRectangle(fondo, 0, 0, ancho, alto);
                int x = 0;
                for (int k = 0; k < anchos.Count; k++)
                {
                    if (k % 2 == 0) g.FillRectangle(barra, x, 0, anchos[k], alto);
                    x += anchos[k];
                }
            }
            return bmp;
        }
    }
}
