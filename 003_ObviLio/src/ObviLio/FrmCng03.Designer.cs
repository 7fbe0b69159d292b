namespace ObviLio
{
    partial class FrmCng03
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label label1;
        internal System.Windows.Forms.PictureBox pb1;
        internal System.Windows.Forms.PictureBox pbi1;
        private System.Windows.Forms.ProgressBar pgb;
        internal System.Windows.Forms.Label lblproc;
        internal System.Windows.Forms.Label lblpt;
        internal System.Windows.Forms.PictureBox pb6;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label lblP;
        private System.ComponentModel.BackgroundWorker bwLA;
        private System.ComponentModel.BackgroundWorker bwCR;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label lblemp;
        private System.ComponentModel.BackgroundWorker bwVE;
        private System.ComponentModel.BackgroundWorker bwVR;
        private System.ComponentModel.BackgroundWorker bwRV;
        private System.ComponentModel.BackgroundWorker bwVersion;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label2;
        private System.ComponentModel.BackgroundWorker bwFinalizar;
        private System.Windows.Forms.PictureBox pictureBox1;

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
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel3 = new System.Windows.Forms.Panel();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.label2 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.lblP = new System.Windows.Forms.Label();
            this.pgb = new System.Windows.Forms.ProgressBar();
            this.pb6 = new System.Windows.Forms.PictureBox();
            this.lblproc = new System.Windows.Forms.Label();
            this.lblpt = new System.Windows.Forms.Label();
            this.pbi1 = new System.Windows.Forms.PictureBox();
            this.label1 = new System.Windows.Forms.Label();
            this.pb1 = new System.Windows.Forms.PictureBox();
            this.lblemp = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.bwLA = new System.ComponentModel.BackgroundWorker();
            this.bwCR = new System.ComponentModel.BackgroundWorker();
            this.bwVE = new System.ComponentModel.BackgroundWorker();
            this.bwVR = new System.ComponentModel.BackgroundWorker();
            this.bwRV = new System.ComponentModel.BackgroundWorker();
            this.bwVersion = new System.ComponentModel.BackgroundWorker();
            this.bwFinalizar = new System.ComponentModel.BackgroundWorker();
            this.panel1.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pb6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbi1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel1.Controls.Add(this.panel3);
            this.panel1.Location = new System.Drawing.Point(6, 9);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(416, 209);
            this.panel1.TabIndex = 0;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.pictureBox1);
            this.panel3.Controls.Add(this.label2);
            this.panel3.Controls.Add(this.panel2);
            this.panel3.Enabled = false;
            this.panel3.Location = new System.Drawing.Point(-329, 134);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(844, 74);
            this.panel3.TabIndex = 27;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = global::ObviLio.Properties.Resources.EMBLEMA_B;
            this.pictureBox1.Location = new System.Drawing.Point(541, 17);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(300, 50);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Lucida Sans", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.Red;
            this.label2.Location = new System.Drawing.Point(330, 14);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(183, 16);
            this.label2.TabIndex = 27;
            this.label2.Text = "ACTUALIZACIÓN TEKNOPROD";
            // 
            // panel2
            // 
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel2.Controls.Add(this.lblP);
            this.panel2.Controls.Add(this.pgb);
            this.panel2.Controls.Add(this.pb6);
            this.panel2.Controls.Add(this.lblproc);
            this.panel2.Controls.Add(this.lblpt);
            this.panel2.Controls.Add(this.pbi1);
            this.panel2.Enabled = false;
            this.panel2.Location = new System.Drawing.Point(315, 35);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(199, 68);
            this.panel2.TabIndex = 28;
            // 
            // lblP
            // 
            this.lblP.AutoSize = true;
            this.lblP.Location = new System.Drawing.Point(33, 51);
            this.lblP.Name = "lblP";
            this.lblP.Size = new System.Drawing.Size(125, 13);
            this.lblP.TabIndex = 30;
            this.lblP.Text = "0% Completado";
            this.lblP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // pgb
            // 
            this.pgb.Location = new System.Drawing.Point(37, 33);
            this.pgb.Name = "pgb";
            this.pgb.Size = new System.Drawing.Size(120, 11);
            this.pgb.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
            this.pgb.TabIndex = 16;
            // 
            // pb6
            // 
            this.pb6.Image = global::ObviLio.Properties.Resources.ok1;
            this.pb6.Location = new System.Drawing.Point(77, 3);
            this.pb6.Name = "pb6";
            this.pb6.Size = new System.Drawing.Size(35, 27);
            this.pb6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pb6.TabIndex = 23;
            this.pb6.TabStop = false;
            // 
            // lblproc
            // 
            this.lblproc.AutoSize = true;
            this.lblproc.Font = new System.Drawing.Font("Corbel", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblproc.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.lblproc.Location = new System.Drawing.Point(33, 15);
            this.lblproc.Name = "lblproc";
            this.lblproc.Size = new System.Drawing.Size(143, 17);
            this.lblproc.TabIndex = 13;
            this.lblproc.Text = "VERIFICANDO VERSIÓN";
            this.lblproc.Visible = false;
            // 
            // lblpt
            // 
            this.lblpt.AutoSize = true;
            this.lblpt.Font = new System.Drawing.Font("Corbel", 9.75F);
            this.lblpt.ForeColor = System.Drawing.Color.Green;
            this.lblpt.Location = new System.Drawing.Point(49, 15);
            this.lblpt.Name = "lblpt";
            this.lblpt.Size = new System.Drawing.Size(101, 17);
            this.lblpt.TabIndex = 11;
            this.lblpt.Text = "PROCESO TERMINADO";
            // 
            // pbi1
            // 
            this.pbi1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pbi1.Image = global::ObviLio.Properties.Resources.version2;
            this.pbi1.Location = new System.Drawing.Point(6, 2);
            this.pbi1.Name = "pbi1";
            this.pbi1.Size = new System.Drawing.Size(31, 30);
            this.pbi1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pbi1.TabIndex = 16;
            this.pbi1.TabStop = false;
            this.pbi1.Visible = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Calibri", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.Location = new System.Drawing.Point(131, 161);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(157, 19);
            this.label1.TabIndex = 14;
            this.label1.Text = "Espere un momento.....";
            // 
            // pb1
            // 
            this.pb1.BackColor = System.Drawing.Color.White;
            this.pb1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.pb1.Image = global::ObviLio.Properties.Resources.loading;
            this.pb1.Location = new System.Drawing.Point(51, 136);
            this.pb1.Name = "pb1";
            this.pb1.Size = new System.Drawing.Size(47, 48);
            this.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pb1.TabIndex = 36;
            this.pb1.TabStop = false;
            this.pb1.Visible = false;
            // 
            // lblemp
            // 
            this.lblemp.AutoSize = true;
            this.lblemp.Font = new System.Drawing.Font("Liberation Sans Narrow", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblemp.Location = new System.Drawing.Point(51, 113);
            this.lblemp.Name = "lblemp";
            this.lblemp.Size = new System.Drawing.Size(53, 20);
            this.lblemp.TabIndex = 38;
            this.lblemp.Text = "*******";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(319, 180);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(64, 13);
            this.label4.TabIndex = 37;
            this.label4.Text = "EMPRESA:";
            // 
            // bwLA
            // 
            this.bwLA.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwLA_DoWork);
            this.bwLA.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwLA_RunWorkerCompleted);
            // 
            // bwCR
            // 
            this.bwCR.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwCR_DoWork);
            this.bwCR.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwCR_RunWorkerCompleted);
            // 
            // bwVE
            // 
            this.bwVE.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwVE_DoWork);
            this.bwVE.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwVE_RunWorkerCompleted);
            // 
            // bwVR
            // 
            this.bwVR.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwVR_DoWork);
            this.bwVR.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwVR_RunWorkerCompleted);
            // 
            // bwRV
            // 
            this.bwRV.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwRV_DoWork);
            this.bwRV.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwRV_RunWorkerCompleted);
            // 
            // bwFinalizar
            // 
            this.bwFinalizar.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwFinalizar_DoWork);
            this.bwFinalizar.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwFinalizar_RunWorkerCompleted);
            // 
            // FrmCng03
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(429, 226);
            this.ControlBox = false;
            this.Controls.Add(this.label1);
            this.Controls.Add(this.pb1);
            this.Controls.Add(this.lblemp);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.label4);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmCng03";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(this.FrmCng03_Load);
            this.panel1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pb6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbi1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pb1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
