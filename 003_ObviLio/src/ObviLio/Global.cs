namespace ObviLio
{
    /// <summary>
    /// Hidden numbers of the protection layer used by FrmCng03. A name is not its value: the
    /// values are not in the sources and none is given here.
    /// </summary>
    static class Global
    {
        public static readonly int D0, D1, D2, D3, D7, D9, D10, D11, D12, D13, D14, D15, D20, D22, D24, D29, D32, D34, D54, D83, D101, D111, D125, D266, D533, D1000;
    }
}
