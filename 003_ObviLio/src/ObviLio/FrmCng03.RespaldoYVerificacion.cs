using System;
using ObviLio.Clases;
using System.Windows.Forms;
using System.Threading;

namespace ObviLio
{
    // The two stage handlers FrmCng03.Designer.cs wires, written in the
    // pattern of the other stages: bwLA -> bwCR, and the structure check bwVE that sets BANDERA2.
    public partial class FrmCng03
    {
        private void bwLA_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            try
            {
                // TT means the configuration could not be read: the task ends here.
                if (TTAP == "TT")
                {
                    TERMINARTAREA();
                }
                else
                {
                    pbi1.Image = ObviLio.Properties.Resources.respaldo;
                    pb1.Image = ObviLio.Properties.Resources.loading;
                    lblproc.Text = "RESPALDANDO TABLAS";
                    lblP.Text = "10 % Completado";

                    bwCR.RunWorkerAsync();
                }
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        private void bwVE_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                Thread.Sleep(Global.D533);

                // Compares the company tables with the template tables and restructures them.
                // A failure (0) ends the task through the TT path of bwVE_RunWorkerCompleted.
                BANDERA2 = ConsultaVersion.VERIFICARESTRUCTURA(RUTAADMINPAQ, TABLASARCHIVOCONFIGURACION, TABLASDENTROTEKNOPROD);

                if (BANDERA2 == 0)
                {
                    TTAP = "TT";
                }
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }
    }
}
