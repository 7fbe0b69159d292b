using System;
using System.Drawing;
using System.Windows.Forms;

namespace Librerias
{
    /// <summary>
    /// Shown by SL after a key is accepted, before SL closes: the registration takes effect when
    /// the program is started again.
    /// </summary>
    public class REini : Form
    {
        public REini()
        {
            Label lblMensaje = new Label();
            Button cmbAceptar = new Button();
            lblMensaje.Text = "Registro completado. Reinicie el sistema para aplicar el registro.";
            lblMensaje.SetBounds(12, 12, 300, 40);
            cmbAceptar.Text = "Aceptar";
            cmbAceptar.SetBounds(120, 60, 80, 25);
            cmbAceptar.Click += (s, e) => Close();
            Text = "Registro";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterScreen;
            ClientSize = new Size(324, 97);
            ControlBox = false;
            AcceptButton = cmbAceptar;
            Controls.Add(lblMensaje);
            Controls.Add(cmbAceptar);
        }
    }
}
