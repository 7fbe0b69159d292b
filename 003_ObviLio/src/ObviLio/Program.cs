/*
 * The entry point runs a startup call, turns on visual styles, sets the text rendering default,
 * and then shows FrmCng03 until it closes.
 */
using System;
using System.Windows.Forms;

namespace ObviLio
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            xdrrzwwia.xjdslnili();
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(qrbkhswxc.nnvkfffoj(981906626) != 0);
            Application.Run(new FrmCng03());
        }
    }
}
