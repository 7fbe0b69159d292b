// Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString (the VB6 compatibility
// library, which Mono does not ship). Only what 001 calls: New(length) and Value, which is always
// padded with spaces or cut to the length. Assembly VB6Compat, so it never clashes with the
// framework's Microsoft.VisualBasic.Compatibility.
namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public class FixedLengthString
    {
        private readonly int longitud;
        private string valor;

        public FixedLengthString(int length)
        {
            longitud = length;
            valor = new string(' ', length);
        }

        public string Value
        {
            get { return valor; }
            set
            {
                string s = value ?? "";
                valor = s.Length >= longitud ? s.Substring(0, longitud) : s.PadRight(longitud);
            }
        }

        public override string ToString() { return valor; }
    }
}
