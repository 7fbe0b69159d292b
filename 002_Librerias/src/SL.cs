/*
 * Registration gate form that first checks internet reachability in a background worker, then
 * shows either a site code with a key box or an error with a close button. ibconectado carries
 * each worker's outcome from DoWork to its RunWorkerCompleted handler: 0 means the ping succeeded,
 * 2 means it threw, and 1 or 3 means it returned without success. Pressing Registrar runs a second
 * worker that re-checks connectivity before RecData validates the typed key. Verificar is called
 * separately to choose the database host and may open this form modally. Closing the form ends the
 * whole application unless a key was accepted.
 */
using System;
using System.Windows.Forms;
using System.Management;
using System.Net.NetworkInformation;
using Microsoft.Win32;
using System.Security.Cryptography;
using System.Threading;

namespace Librerias
{
    public partial class SL : Form
    {
        RegistrySL Reg = new RegistrySL();
        ConexionSL Con = new ConexionSL();
        Cripto Cripto = new Cripto();
        /// <summary>
        /// Set to 1 only after a key validates; while it stays 0, SL_FormClosing exits the
        /// application.
        /// </summary>
        int nomostrarmas = 0;
        String RetIP ="";
        /// <summary>
        /// Number of rejected keys so far, incremented after each rejection in
        /// backgroundWorker2_RunWorkerCompleted.
        /// </summary>
        int cont1 = 0;
        SoloLectura o = new SoloLectura();
        Codactiva CodAc = new Codactiva();
        DataMod RecData = new DataMod();
        /// <summary>
        /// Written on the worker thread and read in the completed handlers. It starts at 1 so that
        /// a ping that returns without success (still 1) can be told apart from one that throws
        /// (2).
        /// </summary>
        int ibconectado = 1;

        public SL()
        {
            InitializeComponent();
        }
        private void SL_Load(object sender, EventArgs e)
        {
            // Runs the connectivity check off the UI thread; its completion handler decides which
            // controls become visible.
            backgroundWorker1.RunWorkerAsync();
        }
        /// <summary>
        /// Reads the data path from Reg and passes a host to ModulosX.Conexion. It returns false
        /// only when the user declines registration for a local path, and true in every other case,
        /// including after the modal form closes.
        /// </summary>
        public bool Verificar(ref Modulos ModulosX)
        {
            string carpeta;

            carpeta = Reg.LeerRegistro(1, "AdminPAQ");
            
            if (string.IsNullOrEmpty(carpeta))
            {
                MessageBox.Show("No se encuentra instalado AdminPaq","Atención");
                Application.Exit();
            }

            string carpetadatos ;

            carpetadatos = Reg.LeerRegistro(0, "AdminPAQ");

            if (string.IsNullOrEmpty(carpetadatos))
            {
                MessageBox.Show("No se encuentra la ruta de datos de AdminPaq","Atención");
                Application.Exit();
            }
            else if (carpetadatos.StartsWith("\\"))
            {
                // For a UNC path such as "\\SERVIDOR\datos", Split gives "", "", "SERVIDOR",
                // "datos", so index 2 is the machine name.
                string[] lineaid1 = carpetadatos.Split('\\');
                string NombreComp = lineaid1[2];

                // A share on another machine is connected directly; only a share on this same
                // machine goes through the Monousuario check.
                if (NombreComp.ToUpper() != System.Environment.MachineName.ToString().ToUpper())
                {
                    ModulosX.Conexion(NombreComp);
                }
                else
                {
                    string esMonousuario;

                    esMonousuario = o.Monousuario("");
                    if (string.IsNullOrEmpty(esMonousuario))
                    {
                        MessageBox.Show("El sistema de Evaluación solo esta disponible para instalaciones Monousuario" + Environment.NewLine + "La base de datos debe de localizarse de forma local","Atención");
                        // Opens this form modally, which starts the check through SL_Load;
                        // Verificar continues once the form closes.
                        ShowDialog();
                    }
                    else
                    {
                        ModulosX.Conexion(NombreComp);
                    }
                }
            }
            else
            {
                string esMonousuario;

                esMonousuario = o.Monousuario("");
                if (string.IsNullOrEmpty(esMonousuario))
                {
                    if ((MessageBox.Show("Sistema de Evaluación, ¿Desea registrar su producto? ", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) == DialogResult.Yes))
                    {
                        ShowDialog();
                    }
                    else
                    {
                        return false;
                    }
                }
                else
                {
                    // A local path with a non-empty Monousuario result connects through the
                    // loopback address.
                    ModulosX.Conexion("127.0.0.1");
                }
            }
            return true;
        }
        private void SL_FormClosing(object sender, FormClosingEventArgs e)
        {
            // When no key was accepted, closing this dialog, including through cmbDespues, ends
            // the program.
            if (nomostrarmas == 0)
            {
                Application.Exit();
            }
        }
        private void cmbDespues_Click(object sender, EventArgs e)
        {
            Close();
        }
        private void backgroundWorker1_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                Ping p = new Ping();
                // A timed-out ping returns a non-success status instead of throwing, so
                // ibconectado keeps its previous value.
                PingReply rep = p.Send("google.com", 5000);
                if (rep.Status == IPStatus.Success)
                {
                    ibconectado = 0;
                }
                // Ten steps of 1 raise the bar to 10 over roughly five seconds.
                for (int i = 0; i <= 9; i++)
                {
                    System.Threading.Thread.Sleep(500);
                    backgroundWorker1.ReportProgress(1);
                }
            }
            catch (Exception)
            {
                // Any exception sets state 2, which leaves the default internet-access message
                // from the designer in lblErrorRed.
                ibconectado = 2;
            }
        }
        private void backgroundWorker1_ProgressChanged(object sender, System.ComponentModel.ProgressChangedEventArgs e)
        {
            // We can use this property to determine the progress percentage
            progressBar1.Value = progressBar1.Value + e.ProgressPercentage;
        }
        private void backgroundWorker1_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            if (ibconectado == 0)
            {
                grpCodigo.Visible = true;
                grpRegistro.Visible = true;
                grpIP.Visible = false;
                cmbRegistrar.Visible = true;
                cmbDespues.Visible = true;
                lblRegistro.Visible = true;
                txtCodActiva.Text = CodAc.RetCod();
            }
            else
            {
                // State 1 or 3, a ping that completed without success, replaces the text with a
                // server-connection message.
                if (ibconectado != 2)
                {
                    lblErrorRed.Text = "No se concretó la conexión al servidor, intentelo nuevamente.";
                }
                lblErrorRed.Visible = true;
                cmbDespues.Text = "Cerrar";
                cmbDespues.Visible = true;
            }
        }     
        private void cmbRegistrar_Click(object sender, EventArgs e)
        {
            // The bar is reset so the second worker's ten steps of 10 reach exactly 100, the
            // ProgressBar's default maximum.
            progressBar1.Value = 0;
            // Clears the 0 left by the first check, so only a new successful ping lets the key be
            // validated.
            ibconectado = 3;

            lblErrorRed.Visible = false;
            // Restores the default message, because a previous attempt may have replaced it.
            lblErrorRed.Text = "Error, verifique tener acceso a internet e intentelo nuevamente.";
            lblMSN1.Text = "VALIDANDO CLAVE DE REGISTRO DESDE EL SERVIDOR";
            cmbDespues.Text = "Recordar más tarde";
            grpCodigo.Visible = false;

            grpRegistro.Enabled = true;
            grpIP.Visible = true;
            cmbRegistrar.Visible = false;
            cmbDespues.Visible = false;
            backgroundWorker2.RunWorkerAsync();
        }
        private void backgroundWorker2_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            try
            {
                Ping p = new Ping();
                // This ping waits up to 50 seconds.
                PingReply rep = p.Send("google.com", 50000);
                if (rep.Status == IPStatus.Success)
                {
                    ibconectado = 0;
                }
                for (int i = 0; i <= 9; i++)
                {
                    System.Threading.Thread.Sleep(100);
                    backgroundWorker2.ReportProgress(10);
                }
            }
            catch (Exception)
            {
                ibconectado = 2;
            }
         }
        private void backgroundWorker2_ProgressChanged(object sender, System.ComponentModel.ProgressChangedEventArgs e)
        {
            // We can use this property to determine the progress percentage
            progressBar1.Value = progressBar1.Value + e.ProgressPercentage;
        }
        private void backgroundWorker2_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            if (ibconectado == 0)
            {
                // The key is checked only after the second ping has succeeded.
                if (RecData.ValidarClvReg(txtClvReg.Text))
                {
                    nomostrarmas = 1;

                    grpRegistro.Visible = true;
                    lblListo.Visible = true;
                    cmbAceptar.Visible = true;
                }
                else
                {
                    
                    lblErrorRed.Text = "Clave de registro invalida, intentelo nuevamente.";
                    // cont1 counts earlier rejections: rejections one to three (cont1 0, 1, 2)
                    // allow a retry, and the fourth (cont1 3) hides the key box and shows
                    // lblHagotado.
                    if ((cont1 == 3))
                    {
                        grpRegistro.Visible = false;
                        lblErrorRed.Visible = false;
                        lblHagotado.Visible = true;
                        cmbDespues.Text = "Cerrar";
                        cmbDespues.Visible = true;
                    }
                    else
                    {
                        lblErrorRed.Visible = true;
                        grpRegistro.Enabled = true;
                        txtClvReg.Focus();
                        txtClvReg.SelectAll();
                        cmbRegistrar.Visible = true;
                        cmbDespues.Visible = true;
                    }
                    cont1 = cont1 + 1;
                }
            }
            else
            {
                // Uses the same message rule as the first check, and also hides the key box so no
                // further retry is possible.
                if (ibconectado != 2)
                {
                    lblErrorRed.Text = "No se concretó la conexión al servidor, intentelo nuevamente.";
                }
                grpRegistro.Visible = false;
                lblErrorRed.Visible = true;
                cmbDespues.Text = "Cerrar";
                cmbDespues.Visible = true;                
            }
        }
        private void cmbAceptar_Click(object sender, EventArgs e)
        {
            // REini opens modally after a successful registration. The Close that follows does not
            // exit the application because nomostrarmas is already 1.
            REini ventanaREini = new REini();
            ventanaREini.ShowDialog();
            this.Close();
        }
    }
}
