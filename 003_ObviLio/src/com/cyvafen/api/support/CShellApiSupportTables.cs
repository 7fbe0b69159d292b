namespace com.cyvafen.api.support {
    /// <summary>
    /// Cipher tables of the protection channel read by CShellApiBase.getCipherByte. Their content
    /// is not in the sources and is not reconstructed: only the names are declared.
    /// </summary>
    internal static class CShellApiSupportTables {
        public static readonly int[] TABLE_967, TABLE_971, TABLE_977, TABLE_983, TABLE_991, TABLE_997;
    }
}
