using System;

namespace Librerias
{
    partial class SL
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SL));
            this.label1 = new System.Windows.Forms.Label();
            this.txtCodActiva = new System.Windows.Forms.TextBox();
            this.cmbRegistrar = new System.Windows.Forms.Button();
            this.cmbDespues = new System.Windows.Forms.Button();
            this.backgroundWorker1 = new System.ComponentModel.BackgroundWorker();
            this.grpCodigo = new System.Windows.Forms.GroupBox();
            this.lblRegistro = new System.Windows.Forms.Label();
            this.grpIP = new System.Windows.Forms.GroupBox();
            this.lblListo = new System.Windows.Forms.Label();
            this.lblErrorRed = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.progressBar1 = new System.Windows.Forms.ProgressBar();
            this.lblMSN1 = new System.Windows.Forms.Label();
            this.backgroundWorker2 = new System.ComponentModel.BackgroundWorker();
            this.cmbAceptar = new System.Windows.Forms.Button();
            this.grpRegistro = new System.Windows.Forms.GroupBox();
            this.label7 = new System.Windows.Forms.Label();
            this.txtClvReg = new System.Windows.Forms.TextBox();
            this.lblHagotado = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.grpCodigo.SuspendLayout();
            this.grpIP.SuspendLayout();
            this.grpRegistro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(5, 48);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(214, 23);
            this.label1.TabIndex = 0;
            this.label1.Text = "Código de Sitio";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // txtCodActiva
            // 
            this.txtCodActiva.Location = new System.Drawing.Point(11, 75);
            this.txtCodActiva.Multiline = true;
            this.txtCodActiva.Name = "txtCodActiva";
            this.txtCodActiva.ReadOnly = true;
            this.txtCodActiva.Size = new System.Drawing.Size(201, 41);
            this.txtCodActiva.TabIndex = 7;
            this.txtCodActiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // cmbRegistrar
            // 
            this.cmbRegistrar.Location = new System.Drawing.Point(1013, 244);
            this.cmbRegistrar.Name = "cmbRegistrar";
            this.cmbRegistrar.Size = new System.Drawing.Size(112, 38);
            this.cmbRegistrar.TabIndex = 4;
            this.cmbRegistrar.Text = "Registrar";
            this.cmbRegistrar.UseVisualStyleBackColor = true;
            this.cmbRegistrar.Visible = false;
            this.cmbRegistrar.Click += new System.EventHandler(this.cmbRegistrar_Click);
            // 
            // cmbDespues
            // 
            this.cmbDespues.Location = new System.Drawing.Point(582, 244);
            this.cmbDespues.Name = "cmbDespues";
            this.cmbDespues.Size = new System.Drawing.Size(131, 38);
            this.cmbDespues.TabIndex = 5;
            this.cmbDespues.Text = "Recordar más tarde";
            this.cmbDespues.UseVisualStyleBackColor = true;
            this.cmbDespues.Visible = false;
            this.cmbDespues.Click += new System.EventHandler(this.cmbDespues_Click);
            // 
            // backgroundWorker1
            // 
            this.backgroundWorker1.WorkerReportsProgress = true;
            this.backgroundWorker1.WorkerSupportsCancellation = true;
            this.backgroundWorker1.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker1_DoWork);
            this.backgroundWorker1.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker1_RunWorkerCompleted);
            this.backgroundWorker1.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.backgroundWorker1_ProgressChanged);
            // 
            // grpCodigo
            // 
            this.grpCodigo.BackColor = System.Drawing.Color.Transparent;
            this.grpCodigo.Controls.Add(this.lblRegistro);
            this.grpCodigo.Controls.Add(this.label1);
            this.grpCodigo.Controls.Add(this.txtCodActiva);
            this.grpCodigo.Location = new System.Drawing.Point(80, 330);
            this.grpCodigo.Name = "grpCodigo";
            this.grpCodigo.Size = new System.Drawing.Size(1045, 210);
            this.grpCodigo.TabIndex = 3;
            this.grpCodigo.TabStop = false;
            this.grpCodigo.Visible = false;
            // 
            // lblRegistro
            // 
            this.lblRegistro.BackColor = System.Drawing.Color.Transparent;
            this.lblRegistro.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblRegistro.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(187)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.lblRegistro.Location = new System.Drawing.Point(225, 75);
            this.lblRegistro.Name = "lblRegistro";
            this.lblRegistro.Size = new System.Drawing.Size(820, 100);
            this.lblRegistro.TabIndex = 4;
            this.lblRegistro.Text = "Favor de enviar su código de sitio que aparece en el recuadro y su número de serie" +
    " del producto a la dirección activaciones@proveedor.example y comunicarse al 01800 00" +
    "0 0000";
            this.lblRegistro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lblRegistro.Visible = false;
            // 
            // grpIP
            // 
            this.grpIP.BackColor = System.Drawing.Color.Transparent;
            this.grpIP.Controls.Add(this.lblListo);
            this.grpIP.Controls.Add(this.lblErrorRed);
            this.grpIP.Controls.Add(this.label5);
            this.grpIP.Controls.Add(this.progressBar1);
            this.grpIP.Controls.Add(this.lblMSN1);
            this.grpIP.Location = new System.Drawing.Point(701, 66);
            this.grpIP.Name = "grpIP";
            this.grpIP.Size = new System.Drawing.Size(421, 229);
            this.grpIP.TabIndex = 2;
            this.grpIP.TabStop = false;
            // 
            // lblListo
            // 
            this.lblListo.BackColor = System.Drawing.Color.Transparent;
            this.lblListo.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblListo.ForeColor = System.Drawing.Color.LimeGreen;
            this.lblListo.Location = new System.Drawing.Point(5, 195);
            this.lblListo.Name = "lblListo";
            this.lblListo.Size = new System.Drawing.Size(407, 28);
            this.lblListo.TabIndex = 4;
            this.lblListo.Text = "Su producto se ha registrado exitosamente";
            this.lblListo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lblListo.Visible = false;
            // 
            // lblErrorRed
            // 
            this.lblErrorRed.BackColor = System.Drawing.Color.Transparent;
            this.lblErrorRed.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblErrorRed.ForeColor = System.Drawing.Color.Red;
            this.lblErrorRed.Location = new System.Drawing.Point(6, 195);
            this.lblErrorRed.Name = "lblErrorRed";
            this.lblErrorRed.Size = new System.Drawing.Size(406, 29);
            this.lblErrorRed.TabIndex = 4;
            this.lblErrorRed.Text = "Error, verifique tener acceso a internet e intentelo nuevamente.";
            this.lblErrorRed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lblErrorRed.Visible = false;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.Maroon;
            this.label5.Location = new System.Drawing.Point(57, 50);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(312, 15);
            this.label5.TabIndex = 0;
            this.label5.Text = "¡ FAVOR DE ESPERAR UN MOMENTO !";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // progressBar1
            // 
            this.progressBar1.Location = new System.Drawing.Point(44, 131);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new System.Drawing.Size(325, 23);
            this.progressBar1.TabIndex = 1;
            // 
            // lblMSN1
            // 
            this.lblMSN1.BackColor = System.Drawing.Color.Transparent;
            this.lblMSN1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMSN1.ForeColor = System.Drawing.Color.Maroon;
            this.lblMSN1.Location = new System.Drawing.Point(6, 107);
            this.lblMSN1.Name = "lblMSN1";
            this.lblMSN1.Size = new System.Drawing.Size(407, 45);
            this.lblMSN1.TabIndex = 0;
            this.lblMSN1.Text = "OBTENIENDO DATOS DESDE INTERNET";
            this.lblMSN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // backgroundWorker2
            // 
            this.backgroundWorker2.WorkerReportsProgress = true;
            this.backgroundWorker2.WorkerSupportsCancellation = true;
            this.backgroundWorker2.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker2_DoWork);
            this.backgroundWorker2.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker2_RunWorkerCompleted);
            this.backgroundWorker2.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.backgroundWorker2_ProgressChanged);
            // 
            // cmbAceptar
            // 
            this.cmbAceptar.Location = new System.Drawing.Point(863, 321);
            this.cmbAceptar.Name = "cmbAceptar";
            this.cmbAceptar.Size = new System.Drawing.Size(142, 37);
            this.cmbAceptar.TabIndex = 8;
            this.cmbAceptar.Text = "Aceptar";
            this.cmbAceptar.UseVisualStyleBackColor = true;
            this.cmbAceptar.Visible = false;
            this.cmbAceptar.Click += new System.EventHandler(this.cmbAceptar_Click);
            // 
            // grpRegistro
            // 
            this.grpRegistro.BackColor = System.Drawing.Color.Transparent;
            this.grpRegistro.Controls.Add(this.label7);
            this.grpRegistro.Controls.Add(this.txtClvReg);
            this.grpRegistro.Location = new System.Drawing.Point(80, 93);
            this.grpRegistro.Name = "grpRegistro";
            this.grpRegistro.Size = new System.Drawing.Size(576, 139);
            this.grpRegistro.TabIndex = 1;
            this.grpRegistro.TabStop = false;
            this.grpRegistro.Visible = false;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(119, 25);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(95, 13);
            this.label7.TabIndex = 0;
            this.label7.Text = "Clave de Registro";
            // 
            // txtClvReg
            // 
            this.txtClvReg.Location = new System.Drawing.Point(46, 41);
            this.txtClvReg.Name = "txtClvReg";
            this.txtClvReg.Size = new System.Drawing.Size(491, 41);
            this.txtClvReg.TabIndex = 3;
            this.txtClvReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // lblHagotado
            // 
            this.lblHagotado.BackColor = System.Drawing.Color.Transparent;
            this.lblHagotado.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblHagotado.ForeColor = System.Drawing.Color.Red;
            this.lblHagotado.Location = new System.Drawing.Point(190, 39);
            this.lblHagotado.Name = "lblHagotado";
            this.lblHagotado.Size = new System.Drawing.Size(292, 49);
            this.lblHagotado.TabIndex = 4;
            this.lblHagotado.Text = "Se han agotado el número de intentos permitidos.";
            this.lblHagotado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.lblHagotado.Visible = false;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.Maroon;
            this.label2.Location = new System.Drawing.Point(156, 6);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(763, 33);
            this.label2.TabIndex = 1;
            this.label2.Text = "SISTEMA DE LICENCIAMIENTO";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pictureBox2
            // 
            this.pictureBox2.BackColor = System.Drawing.Color.Transparent;
            this.pictureBox2.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox2.Image")));
            this.pictureBox2.Location = new System.Drawing.Point(14, 6);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(124, 82);
            this.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox2.TabIndex = 5;
            this.pictureBox2.TabStop = false;
            // 
            // SL
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1183, 552);
            this.ControlBox = false;
            this.Controls.Add(this.pictureBox2);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.lblHagotado);
            this.Controls.Add(this.grpRegistro);
            this.Controls.Add(this.grpIP);
            this.Controls.Add(this.cmbAceptar);
            this.Controls.Add(this.grpCodigo);
            this.Controls.Add(this.cmbDespues);
            this.Controls.Add(this.cmbRegistrar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "SL";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "SL";
            this.Load += new System.EventHandler(this.SL_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.SL_FormClosing);
            this.grpCodigo.ResumeLayout(false);
            this.grpCodigo.PerformLayout();
            this.grpIP.ResumeLayout(false);
            this.grpIP.PerformLayout();
            this.grpRegistro.ResumeLayout(false);
            this.grpRegistro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox txtCodActiva;
        private System.Windows.Forms.Button cmbRegistrar;
        private System.Windows.Forms.Button cmbDespues;
        private System.ComponentModel.BackgroundWorker backgroundWorker1;
        private System.Windows.Forms.GroupBox grpCodigo;
        private System.Windows.Forms.Label lblRegistro;
        private System.Windows.Forms.GroupBox grpIP;
        private System.Windows.Forms.Label lblErrorRed;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.ProgressBar progressBar1;
        private System.Windows.Forms.Label lblMSN1;
        private System.ComponentModel.BackgroundWorker backgroundWorker2;
        private System.Windows.Forms.Label lblListo;
        private System.Windows.Forms.Button cmbAceptar;
        private System.Windows.Forms.GroupBox grpRegistro;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox txtClvReg;
        private System.Windows.Forms.Label lblHagotado;
        private System.Windows.Forms.PictureBox pictureBox2;
        private System.Windows.Forms.Label label2;
    }
}
