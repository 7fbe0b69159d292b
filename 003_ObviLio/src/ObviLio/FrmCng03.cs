/*
 * Runs a staged update of the company folder set through Ruta as a chain of BackgroundWorker jobs:
 * loading starts bwLA, and bwCR's result can lead on to bwVE, then bwVR, then bwRV. From bwCR
 * onward, each stage is started from the previous stage's completion handler on the UI thread. The
 * stages share state through fields rather than worker results. BANDERA1 carries the status code
 * of the last ConsultaVersion or CLSVersion call, TTAP set to "TT" or "TF" tells a completion
 * handler to stop the chain, and Resul1 to Resul3 keep the codes of the record updates. A stage
 * that stops calls TERMINARTAREA, which shows the outcome, stores it in the static BAND (read
 * through Bnd) and runs bwFinalizar to close the form.
 */
using System;
using ObviLio.Clases;
using System.Windows.Forms;
using System.IO;
using System.Threading;

namespace ObviLio
{
    public partial class FrmCng03 : Form
    {
        #region METODO CONTRUCTOR
        public FrmCng03()
        {
            InitializeComponent();
        }

        #endregion

        #region  VARIABLES Y OBJETOS
        public static string rutaempresa = "";
        /// <summary>
        /// Static, so the outcome is shared by every instance and stays readable after the form
        /// closes. TERMINARTAREA sets it to Global.D0 for the success codes and Global.D1 for the
        /// error codes, and leaves it unchanged for any other BANDERA1.
        /// </summary>
        public static int BAND = Global.D0;
        /// <summary>
        /// Company folder path; it must be set through Ruta before the form loads, because Load
        /// shows it and every stage builds its paths from it.
        /// </summary>
        string RUTAADMINPAQ = "";
        /// <summary>
        /// The same array is passed to LEERARCHIVOTEMPORAL in bwLA and to
        /// VERIFICAARCHIVOVERSIONTEKNOPROD in bwRV, so its contents carry from the first stage to
        /// the last.
        /// </summary>
        string[,] TABLASARCHIVOCONFIGURACION = new string[Global.D32, Global.D2];
        /// <summary>
        /// Receives file names in bwCR; entries are read up to the first null, so unused slots must
        /// stay null.
        /// </summary>
        string[] TABLASDENTROTEKNOPROD = new string[Global.D125];
        /// <summary>
        /// UNOCERO, CEROUNO and UNOUNO are each passed once, in that order, to ACTUALIZARREGISTROS
        /// by bwVR.
        /// </summary>
        string[,] UNOCERO = new string[Global.D10, Global.D14];
        string[,] CEROUNO = new string[Global.D11, Global.D15];
        string[,] UNOUNO = new string[Global.D9, Global.D13];
        string[,] MODUNO = new string[Global.D20, Global.D22];
        /// <summary>
        /// These starting values matter: if bwVR stops early, the later Resul fields keep them when
        /// bwVR_RunWorkerCompleted tests them.
        /// </summary>
        int Resul1 = Global.D1, Resul2 = Global.D3, Resul3 = Global.D10, Resul4 = Global.D0;
        /// <summary>
        /// BANDERA1 holds the status code of the last step, and TERMINARTAREA uses it to pick the
        /// success or error display; BANDERA2 decides in bwVE_RunWorkerCompleted whether record
        /// checking starts.
        /// </summary>
        int BANDERA1 = Global.D24, BANDERA2 = Global.D0;
        /// <summary>
        /// Stop marker written by DoWork handlers and read by completion handlers: "TT" and "TF"
        /// end the chain, while an empty string lets it continue.
        /// </summary>
        string TTAP = "";
        #endregion

        #region PROPIEDADES
        public string Ruta
        {
            get { return RUTAADMINPAQ; }
            set { RUTAADMINPAQ = value; }
        }
        /// <summary>
        /// An instance property over the static BAND, so setting it on one form changes the value
        /// every instance sees.
        /// </summary>
        public int Bnd
        {
            get { return BAND; }
            set { BAND = value; }
        }

        #endregion

        #region METODOS
        /// <summary>
        /// Shows the step icon, step label and loading image, displays the company path and starts
        /// the first background stage; any exception is only reported in a message box.
        /// </summary>
        private void FrmCng03_Load(object sender, EventArgs e)
        {
            try
            {
                pbi1.Visible = Convert.ToBoolean(Global.D1);
                lblproc.Visible = Convert.ToBoolean(Global.D1);
                pb1.Visible = Convert.ToBoolean(Global.D1);
                lblemp.Text = RUTAADMINPAQ;
                bwLA.RunWorkerAsync();
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }

        }

        /// <summary>
        /// Runs on a worker thread and only sets fields; whether the TKTemp subfolder exists picks
        /// the branch.
        /// </summary>
        private void bwLA_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                Thread.Sleep(Global.D3);

                DirectoryInfo di = new DirectoryInfo(RUTAADMINPAQ + "\\TKTemp");
                // In this branch the temporary file is extracted first and read only if extraction
                // did not return Global.D13; in the other branch it is read directly, and a
                // Global.D0 result sets TTAP to TT.
                if (di.Exists == Convert.ToBoolean(Global.D0))
                {
                    BANDERA1 = ConsultaVersion.EXTRAERARCHIVOTEMPORAL(RUTAADMINPAQ);

                    if (BANDERA1 != Global.D13)
                    {
                        BANDERA1 = ConsultaVersion.LEERARCHIVOTEMPORAL(TABLASARCHIVOCONFIGURACION, RUTAADMINPAQ);
                    }
                }
                else
                {
                   
                    BANDERA1 = ConsultaVersion.LEERARCHIVOTEMPORAL(TABLASARCHIVOCONFIGURACION, RUTAADMINPAQ);

                    if (BANDERA1 == Global.D0)
                    {
                        TTAP = "TT";
                    }
                }
                
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        /// <summary>
        /// Collects file names into TABLASDENTROTEKNOPROD and, depending on the returned code,
        /// turns them into wildcard patterns and backs them up; the final code is left in BANDERA1
        /// for bwCR_RunWorkerCompleted.
        /// </summary>
        private void bwCR_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                Thread.Sleep(Global.D1000);

                string nombrearch = "";
                int Band = Global.D0;
                // nombrearch is passed by value, so the call cannot change this local.
                BANDERA1 = ConsultaVersion.OBTENERNOMBREARCHIVOS(TABLASDENTROTEKNOPROD, RUTAADMINPAQ, nombrearch);

                if (BANDERA1 == Global.D13)
                {
                    TTAP = "TT";
                }
                else
                    if (BANDERA1 == Global.D1)
                    {


                        // Stops at the array end or at the first null slot, so only the names
                        // actually returned are rewritten and counted in Band.
                        for (int i = 0; i <= TABLASDENTROTEKNOPROD.Length - 1 && TABLASDENTROTEKNOPROD[i] != null; i++)
                        {
                            // Replaces the extension with a wildcard, so "CLIENTES.DBF" becomes
                            // "CLIENTES.*". A name with no dot makes LastIndexOf return -1 and
                            // Substring throw, and the catch then shows the message with BANDERA1
                            // still holding the listing code.
                            TABLASDENTROTEKNOPROD[i] = TABLASDENTROTEKNOPROD[i].Substring(0, TABLASDENTROTEKNOPROD[i].LastIndexOf("."));
                            TABLASDENTROTEKNOPROD[i] = TABLASDENTROTEKNOPROD[i] + ".*";
                            Band += Global.D1;
                        }
                        // When exactly Global.D1 names were found, no backup is made and BANDERA1
                        // becomes Global.D12.
                        if (Band == Global.D1)
                        {
                            BANDERA1 = Global.D12;
                        }
                        else
                        {

                            BANDERA1 = ConsultaVersion.RESPALDATABLASTEKNOPROD(TABLASDENTROTEKNOPROD, RUTAADMINPAQ);
                        }

                    }
                    else
                        if (BANDERA1 == Global.D9)
                        {
                            TTAP = "TF";
                        }

            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        private void bwCR_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            try
            {
                // TF finishes the task here and returns without reaching the BANDERA1
                // checks below.
                if (TTAP == "TF")
                {
                    BANDERA1 = Global.D9;
                    TERMINARTAREA();
                    return;
                }

                // Global.D3 is the one code that moves on to structure checking; Global.D1
                // finishes with that code, and any other code is replaced by Global.D0 before
                // finishing.
                if (BANDERA1 == Global.D1)
                {
                    TERMINARTAREA();
                }
                else
                    if (BANDERA1 == Global.D3)
                    {
                        lblP.Text = "25 % Completado";
                        pgb.Value = Global.D11;
                        // The message box blocks the UI thread, so bwVE starts only after the user
                        // confirms the backup.
                        MessageBox.Show("Por favor realizé un respaldo a través del sistema\nde administración ADMINPAQ. Una vez realizado \npresione ACEPTAR para  continuar", "Respaldo BD", MessageBoxButtons.OK, MessageBoxIcon.Information);

                        pbi1.Image = ObviLio.Properties.Resources.verificar;
                        pb1.Image = ObviLio.Properties.Resources.loading;
                        lblproc.Text = "VERIFICANDO ESTRUCTURA";
                        lblP.Text = "28 % Completado";
                        // pgb.Value must stay between the bar's Minimum and Maximum or the setter
                        // throws; the designer leaves both at their defaults.
                        pgb.Value = Global.D15;

                        bwVE.RunWorkerAsync();
                    }
                    else
                    {
                        BANDERA1 = Global.D0;
                        TERMINARTAREA();
                    }


            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        /// <summary>
        /// TT from the previous stage ends the chain with Global.D2. Otherwise record checking runs
        /// only when BANDERA2 is Global.D1 or Global.D32; for any other value no worker starts and
        /// TERMINARTAREA is not called here.
        /// </summary>
        private void bwVE_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            try
            {
                if (TTAP == "TT")
                {
                    BANDERA1 = Global.D2;
                    TERMINARTAREA();
                }
                else
                {
                    if (BANDERA2 == Global.D1 || BANDERA2 == Global.D32)
                    {

                        pbi1.Image = ObviLio.Properties.Resources.registros;
                        pb1.Image = ObviLio.Properties.Resources.loading;
                        lblproc.Text = "VERIFICANDO REGISTROS";
                        lblP.Text = "52 % Completado";
                        pgb.Value = Global.D29;

                        bwVR.RunWorkerAsync();
                    }
                }



            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        /// <summary>
        /// Runs up to three record updates in order, each only if the previous one did not return
        /// its own stop code (Global.D101, Global.D111, Global.D15), and saves each accepted code
        /// in Resul1, Resul2 or Resul3.
        /// </summary>
        private void bwVR_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {

                Thread.Sleep(Global.D533);


                string valor = "";
                // Drops the last path segment, so the PRINOVIO folder is looked up beside the company
                // folder. For example, "C:\Datos\Empresa" gives "C:\Datos\Predeterminada\PRINOVIO".
                valor = RUTAADMINPAQ.Substring(0, RUTAADMINPAQ.LastIndexOf("\\"));
                // Takes the substring at offset Global.D2 with length Global.D1 to decide whether
                // the derived path gets an extra leading backslash; the other two branches build
                // the same path.
                string directoriostr = RUTAADMINPAQ.Substring(Global.D2, Global.D1);

                if (directoriostr == "\\")
                {
                    valor = "\\" + valor + "\\Predeterminada\\PRINOVIO";
                }
                else
                    if (directoriostr == "\\\\")
                    {
                        valor = valor + "\\Predeterminada\\PRINOVIO";
                    }
                    else
                    {
                        valor = valor + "\\Predeterminada\\PRINOVIO";
                    }

                BANDERA1 = ConsultaVersion.ACTUALIZARREGISTROS(RUTAADMINPAQ, valor, UNOCERO);

                if (BANDERA1 == Global.D101)
                {
                    TTAP = "TT";
                }
                else
                {
                    Resul1 = BANDERA1;
                    
                    BANDERA1 = ConsultaVersion.ACTUALIZARREGISTROS(RUTAADMINPAQ, valor, CEROUNO);

                    if (BANDERA1 == Global.D111)
                    {
                        TTAP = "TT";
                    }
                    else
                    {
                        Resul2 = BANDERA1;

                        BANDERA1 = ConsultaVersion.ACTUALIZARREGISTROS(RUTAADMINPAQ, valor, UNOUNO);
                     
                        if (BANDERA1 == Global.D15)
                        {
                            TTAP = "TT";
                        }
                        else
                        {
                            Resul3 = BANDERA1;

                        }
                    }
                }

            }
            catch (Exception ex)
            {
                // Any exception also ends the chain, so bwVR_RunWorkerCompleted goes straight to
                // TERMINARTAREA.
                TTAP = "TT";
                MessageBox.Show(ex.Message);
            }
        }

        private void bwVR_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            try
            {

                if (TTAP == "TT")
                {
                    BANDERA1 = Global.D1;
                    TERMINARTAREA();
                }
                else
                if (Resul1 < Global.D0 || Resul2 < Global.D0 || Resul3 >= Global.D0)
                {
                    pbi1.Image = ObviLio.Properties.Resources.rver;
                    pb1.Image = ObviLio.Properties.Resources.loading;
                    lblproc.Text = "REGISTRANDO VERSIÓN";
                    lblP.Text = "85% Completado";
                    pgb.Value = Global.D54;

                    bwRV.RunWorkerAsync();
                }
                else
                {
                    BANDERA1 = Global.D1;
                    TERMINARTAREA();
                }
                  
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        private void bwRV_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {

                Thread.Sleep(Global.D34);

                // Uses the configuration table read in bwLA. A Global.D2 result becomes a stop, so
                // the completion handler finishes with Global.D54, one of the error codes in
                // TERMINARTAREA.
                BANDERA1 = CLSVersion.VERIFICAARCHIVOVERSIONTEKNOPROD(1, RUTAADMINPAQ, TABLASARCHIVOCONFIGURACION, Global.D83);

                if (BANDERA1 == Global.D2)
                {
                    TTAP = "TT";
                }

            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

              

       
        private void bwRV_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            try
            {

                // Only TT or a BANDERA1 of Global.D0 or Global.D1 finishes here; any other code
                // leaves the form open without starting bwFinalizar.
                if (TTAP == "TT")
                {
                    BANDERA1 = Global.D54;
                    TERMINARTAREA();
                }
                else
                    if (BANDERA1 == Global.D0 || BANDERA1 == Global.D1)
                    {
                        TERMINARTAREA();
                    }
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        private void bwFinalizar_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                // Only waits, so the final status stays on screen before the completion handler
                // closes the form.
                Thread.Sleep(Global.D266);
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }

        }

        private void bwFinalizar_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            try
            {
                // Close runs on the UI thread, because RunWorkerCompleted is raised there for a
                // worker started from the UI thread.
                this.Close();
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }
        #endregion

        #region SUBRUTINAS
        /// <summary>
        /// Called on the UI thread by each completion handler that ends the chain; it must run at
        /// most once per form, because RunWorkerAsync throws while bwFinalizar is still busy.
        /// </summary>
        private void TERMINARTAREA()
        {
            try
            {
                // Both progress updates run in one UI-thread call without pumping messages, so
                // only the 100% state is painted.
                lblP.Text = "89 % Completado";
                pgb.Value = Global.D34;
                
                lblP.Text = "100 % Completado";
                pgb.Value = pgb.Maximum;

                // Hides the progress widgets so lblpt and pb6 take their place.
                pgb.Visible = Convert.ToBoolean(Global.D0);
                lblproc.Visible = Convert.ToBoolean(Global.D0);
                lblP.Visible = Convert.ToBoolean(Global.D0);
                pbi1.Visible = Convert.ToBoolean(Global.D0);

                    // Global.D0 and Global.D7 show the success label and icon and set BAND to
                    // Global.D0; Global.D11, Global.D2, Global.D9 and Global.D54 show the error
                    // ones and set BAND to Global.D1; any other code leaves lblpt, pb6 and BAND as
                    // they are.
                    if (BANDERA1 == Global.D0 || BANDERA1 == Global.D7)
                    {
                        pb6.Image = ObviLio.Properties.Resources.ok1;
                        // Convert.ToBoolean on an integer gives true for any nonzero value.
                        lblpt.Visible = Convert.ToBoolean(Global.D3);
                        pb6.Visible = Convert.ToBoolean(Global.D9);
                        BAND = Global.D0;
                        
                    }
                    else
                    if (BANDERA1 == Global.D11 || BANDERA1 == Global.D2 || BANDERA1 == Global.D9 || BANDERA1 == Global.D54)
                        {
                            lblpt.Text = "ERROR AL ACTUALIZAR";
                            pb6.Image = ObviLio.Properties.Resources.serror;
                            lblpt.ForeColor = System.Drawing.Color.Red;
                            lblpt.Visible = Convert.ToBoolean(Global.D1);
                            pb6.Visible = Convert.ToBoolean(Global.D1);
                            BAND = Global.D1;
                            
                        }
                        

                // Reached on every path that gets past the display code without an exception, so
                // the form closes after the delay whatever the code.
                bwFinalizar.RunWorkerAsync();
            }
            catch (Exception ex)
            { MessageBox.Show(ex.Message); }
        }

        #endregion

               
    }
}
