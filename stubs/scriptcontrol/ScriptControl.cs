// Stand-in for the COM MSScriptControl.ScriptControl (VBScript engine). 001 (FrmIng23, FrmPln06,
// FrmVts08) sets Language = "VBScript" and calls Eval on product-structure formulas whose [x]
// placeholders are already replaced by numbers, so Eval computes VBScript arithmetic:
// numbers, + - * / \ ^ Mod, unary sign, parentheses and Round/Int/Fix/Abs/Sqr. UseSafeSubset (set by
// all three) is only kept: this evaluator creates no objects at all, so the safe subset always holds.
using System;
using System.Globalization;

namespace MSScriptControl
{
    public class ScriptControl
    {
        public string Language { get; set; }

        public bool UseSafeSubset { get; set; }

        /// <summary>
        /// Language is not consulted. Only numeric expressions and Round, Int, Fix, Abs and Sqr are
        /// understood, the result is always a double, and anything else throws FormatException. The
        /// COM control evaluates any VBScript expression.
        /// </summary>
        public object Eval(string Expression)
        {
            return new Evaluador(Expression ?? "").Evaluar();
        }

        private sealed class Evaluador
        {
            private readonly string texto;
            private int pos;

            public Evaluador(string s) { texto = s; }

            public double Evaluar()
            {
                double r = Suma();
                Blancos();
                if (pos < texto.Length) throw Error();
                return r;
            }

            private Exception Error()
            {
                return new FormatException("Expresión no válida: " + texto);
            }

            private void Blancos()
            {
                while (pos < texto.Length && char.IsWhiteSpace(texto[pos])) pos++;
            }

            private bool Toma(string op)
            {
                Blancos();
                if (string.Compare(texto, pos, op, 0, op.Length, StringComparison.OrdinalIgnoreCase) != 0) return false;
                if (char.IsLetter(op[0]) && pos + op.Length < texto.Length && char.IsLetterOrDigit(texto[pos + op.Length])) return false;
                pos += op.Length;
                return true;
            }

            // VBScript precedence, lowest first: + -, Mod, \, * /, unary -, ^
            private double Suma()
            {
                double r = Modulo();
                while (true)
                {
                    if (Toma("+")) r += Modulo();
                    else if (Toma("-")) r -= Modulo();
                    else return r;
                }
            }

            private double Modulo()
            {
                double r = DivEntera();
                while (Toma("Mod"))
                {
                    long b = Redondea(DivEntera());
                    // A zero divisor throws DivideByZeroException here, and likewise for \ and /.
                    // The COM control reports VBScript's division-by-zero run-time error instead.
                    if (b == 0) throw new DivideByZeroException();
                    r = Redondea(r) % b;
                }
                return r;
            }

            private double DivEntera()
            {
                double r = Producto();
                while (Toma("\\"))
                {
                    long b = Redondea(Producto());
                    if (b == 0) throw new DivideByZeroException();
                    r = Redondea(r) / b;
                }
                return r;
            }

            private double Producto()
            {
                double r = Signo();
                while (true)
                {
                    if (Toma("*")) r *= Signo();
                    else if (Toma("/"))
                    {
                        double b = Signo();
                        if (b == 0) throw new DivideByZeroException();
                        r /= b;
                    }
                    else return r;
                }
            }

            private double Signo()
            {
                if (Toma("-")) return -Signo();
                if (Toma("+")) return Signo();
                return Potencia();
            }

            private double Potencia()
            {
                double r = Primario();
                while (Toma("^")) r = Math.Pow(r, PrimarioConSigno());
                return r;
            }

            private double PrimarioConSigno()
            {
                if (Toma("-")) return -PrimarioConSigno();
                if (Toma("+")) return PrimarioConSigno();
                return Primario();
            }

            private double Primario()
            {
                Blancos();
                if (Toma("("))
                {
                    double r = Suma();
                    if (!Toma(")")) throw Error();
                    return r;
                }
                int ini = pos;
                if (pos < texto.Length && char.IsLetter(texto[pos]))
                {
                    while (pos < texto.Length && char.IsLetterOrDigit(texto[pos])) pos++;
                    return Funcion(texto.Substring(ini, pos - ini));
                }
                while (pos < texto.Length && (char.IsDigit(texto[pos]) || texto[pos] == '.')) pos++;
                if (pos < texto.Length && (texto[pos] == 'E' || texto[pos] == 'e') && pos > ini)
                {
                    int marca = pos++;
                    if (pos < texto.Length && (texto[pos] == '+' || texto[pos] == '-')) pos++;
                    if (pos < texto.Length && char.IsDigit(texto[pos]))
                        while (pos < texto.Length && char.IsDigit(texto[pos])) pos++;
                    else pos = marca;
                }
                double n;
                if (pos == ini || !double.TryParse(texto.Substring(ini, pos - ini), NumberStyles.Float, CultureInfo.InvariantCulture, out n))
                    throw Error();
                return n;
            }

            private double Funcion(string nombre)
            {
                if (!Toma("(")) throw Error();
                double a = Suma();
                double b = 0;
                bool dos = Toma(",");
                if (dos) b = Suma();
                if (!Toma(")")) throw Error();
                switch (nombre.ToLowerInvariant())
                {
                    case "round": return Math.Round(a, dos ? (int)b : 0, MidpointRounding.ToEven);
                    case "int": return Math.Floor(a);
                    case "fix": return Math.Truncate(a);
                    case "abs": return Math.Abs(a);
                    // Sqr of a negative number gives NaN here, where VBScript raises an invalid
                    // procedure call error.
                    case "sqr": return Math.Sqrt(a);
                    default: throw Error();
                }
            }

            // VBScript rounds the operands of \ and Mod to whole numbers (banker's rounding).
            private static long Redondea(double d)
            {
                return (long)Math.Round(d, MidpointRounding.ToEven);
            }
        }
    }
}
