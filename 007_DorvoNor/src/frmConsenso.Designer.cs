namespace DorvoNor
{
    partial class frmConsenso
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.lblPaziente = new System.Windows.Forms.Label();
            this.lblConsenso = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.lblAlimentazione = new System.Windows.Forms.Label();
            this.lblConsultazione = new System.Windows.Forms.Label();
            this.lblPregresso = new System.Windows.Forms.Label();
            this.button5 = new System.Windows.Forms.Button();
            this.panel3 = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.rdoAlimentazione2 = new System.Windows.Forms.RadioButton();
            this.rdoAlimentazione1 = new System.Windows.Forms.RadioButton();
            this.button8 = new System.Windows.Forms.Button();
            this.btnConsultazione = new System.Windows.Forms.Button();
            this.rdoConsultazione2 = new System.Windows.Forms.RadioButton();
            this.rdoConsultazione1 = new System.Windows.Forms.RadioButton();
            this.panel4 = new System.Windows.Forms.Panel();
            this.button10 = new System.Windows.Forms.Button();
            this.btnPregresso = new System.Windows.Forms.Button();
            this.rdoPregresso2 = new System.Windows.Forms.RadioButton();
            this.rdoPregresso1 = new System.Windows.Forms.RadioButton();
            this.button2 = new System.Windows.Forms.Button();
            this.pnlMinore = new System.Windows.Forms.Panel();
            this.radioButton2 = new System.Windows.Forms.RadioButton();
            this.radioButton1 = new System.Windows.Forms.RadioButton();
            this.txtLegale = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.button1 = new System.Windows.Forms.Button();
            this.btnConsenso = new System.Windows.Forms.Button();
            this.lblStatus = new System.Windows.Forms.Label();
            this.panel3.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel4.SuspendLayout();
            this.pnlMinore.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblPaziente
            // 
            this.lblPaziente.AutoSize = true;
            this.lblPaziente.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPaziente.Location = new System.Drawing.Point(278, 19);
            this.lblPaziente.Name = "lblPaziente";
            this.lblPaziente.Size = new System.Drawing.Size(0, 20);
            this.lblPaziente.TabIndex = 31;
            // 
            // lblConsenso
            // 
            this.lblConsenso.AutoSize = true;
            this.lblConsenso.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblConsenso.Location = new System.Drawing.Point(278, 88);
            this.lblConsenso.Name = "lblConsenso";
            this.lblConsenso.Size = new System.Drawing.Size(39, 20);
            this.lblConsenso.TabIndex = 37;
            this.lblConsenso.Text = "n.p.";
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(97, 19);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(164, 20);
            this.label1.TabIndex = 42;
            this.label1.Text = "Paziente:";
            this.label1.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label2
            // 
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(97, 88);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(164, 20);
            this.label2.TabIndex = 43;
            this.label2.Text = "Informativa privacy:";
            this.label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label3
            // 
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(16, 127);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(245, 20);
            this.label3.TabIndex = 44;
            this.label3.Text = "Alimentazione del FSE:";
            this.label3.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(20, 166);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(241, 20);
            this.label4.TabIndex = 45;
            this.label4.Text = "Consultazione del FSE:";
            this.label4.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label5
            // 
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(12, 205);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(249, 20);
            this.label5.TabIndex = 46;
            this.label5.Text = "Consenso al pregresso:";
            this.label5.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblAlimentazione
            // 
            this.lblAlimentazione.AutoSize = true;
            this.lblAlimentazione.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblAlimentazione.Location = new System.Drawing.Point(278, 127);
            this.lblAlimentazione.Name = "lblAlimentazione";
            this.lblAlimentazione.Size = new System.Drawing.Size(39, 20);
            this.lblAlimentazione.TabIndex = 48;
            this.lblAlimentazione.Text = "n.p.";
            // 
            // lblConsultazione
            // 
            this.lblConsultazione.AutoSize = true;
            this.lblConsultazione.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblConsultazione.Location = new System.Drawing.Point(278, 166);
            this.lblConsultazione.Name = "lblConsultazione";
            this.lblConsultazione.Size = new System.Drawing.Size(39, 20);
            this.lblConsultazione.TabIndex = 49;
            this.lblConsultazione.Text = "n.p.";
            // 
            // lblPregresso
            // 
            this.lblPregresso.AutoSize = true;
            this.lblPregresso.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPregresso.Location = new System.Drawing.Point(278, 205);
            this.lblPregresso.Name = "lblPregresso";
            this.lblPregresso.Size = new System.Drawing.Size(39, 20);
            this.lblPregresso.TabIndex = 50;
            this.lblPregresso.Text = "n.p.";
            // 
            // button5
            // 
            this.button5.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button5.Location = new System.Drawing.Point(341, 201);
            this.button5.Name = "button5";
            this.button5.Size = new System.Drawing.Size(130, 30);
            this.button5.TabIndex = 53;
            this.button5.Text = "MODIFICA";
            this.button5.UseVisualStyleBackColor = true;
            this.button5.Click += new System.EventHandler(this.button5_Click);
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.panel1);
            this.panel3.Controls.Add(this.button8);
            this.panel3.Controls.Add(this.btnConsultazione);
            this.panel3.Controls.Add(this.rdoConsultazione2);
            this.panel3.Controls.Add(this.rdoConsultazione1);
            this.panel3.Location = new System.Drawing.Point(323, 84);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(376, 160);
            this.panel3.TabIndex = 48;
            this.panel3.Visible = false;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.rdoAlimentazione2);
            this.panel1.Controls.Add(this.rdoAlimentazione1);
            this.panel1.Location = new System.Drawing.Point(3, 36);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(313, 40);
            this.panel1.TabIndex = 6;
            // 
            // rdoAlimentazione2
            // 
            this.rdoAlimentazione2.AutoSize = true;
            this.rdoAlimentazione2.Location = new System.Drawing.Point(112, 10);
            this.rdoAlimentazione2.Name = "rdoAlimentazione2";
            this.rdoAlimentazione2.Size = new System.Drawing.Size(105, 17);
            this.rdoAlimentazione2.TabIndex = 7;
            this.rdoAlimentazione2.TabStop = true;
            this.rdoAlimentazione2.Text = "nega il consenso";
            this.rdoAlimentazione2.UseVisualStyleBackColor = true;
            this.rdoAlimentazione2.CheckedChanged += new System.EventHandler(this.rdoAlimentazione2_CheckedChanged);
            // 
            // rdoAlimentazione1
            // 
            this.rdoAlimentazione1.AutoSize = true;
            this.rdoAlimentazione1.Location = new System.Drawing.Point(5, 10);
            this.rdoAlimentazione1.Name = "rdoAlimentazione1";
            this.rdoAlimentazione1.Size = new System.Drawing.Size(110, 17);
            this.rdoAlimentazione1.TabIndex = 6;
            this.rdoAlimentazione1.TabStop = true;
            this.rdoAlimentazione1.Text = "presta il consenso";
            this.rdoAlimentazione1.UseVisualStyleBackColor = true;
            // 
            // button8
            // 
            this.button8.Location = new System.Drawing.Point(287, 82);
            this.button8.Name = "button8";
            this.button8.Size = new System.Drawing.Size(62, 26);
            this.button8.TabIndex = 3;
            this.button8.Text = "Annulla";
            this.button8.UseVisualStyleBackColor = true;
            this.button8.Click += new System.EventHandler(this.button8_Click);
            // 
            // btnConsultazione
            // 
            this.btnConsultazione.Location = new System.Drawing.Point(219, 82);
            this.btnConsultazione.Name = "btnConsultazione";
            this.btnConsultazione.Size = new System.Drawing.Size(62, 26);
            this.btnConsultazione.TabIndex = 2;
            this.btnConsultazione.Text = "Salva";
            this.btnConsultazione.UseVisualStyleBackColor = true;
            this.btnConsultazione.Click += new System.EventHandler(this.btnConsultazione_Click);
            // 
            // rdoConsultazione2
            // 
            this.rdoConsultazione2.AutoSize = true;
            this.rdoConsultazione2.Location = new System.Drawing.Point(115, 87);
            this.rdoConsultazione2.Name = "rdoConsultazione2";
            this.rdoConsultazione2.Size = new System.Drawing.Size(105, 17);
            this.rdoConsultazione2.TabIndex = 1;
            this.rdoConsultazione2.TabStop = true;
            this.rdoConsultazione2.Text = "nega il consenso";
            this.rdoConsultazione2.UseVisualStyleBackColor = true;
            this.rdoConsultazione2.Click += new System.EventHandler(this.rdoConsultazione2_Click);
            // 
            // rdoConsultazione1
            // 
            this.rdoConsultazione1.AutoSize = true;
            this.rdoConsultazione1.Location = new System.Drawing.Point(8, 87);
            this.rdoConsultazione1.Name = "rdoConsultazione1";
            this.rdoConsultazione1.Size = new System.Drawing.Size(110, 17);
            this.rdoConsultazione1.TabIndex = 0;
            this.rdoConsultazione1.TabStop = true;
            this.rdoConsultazione1.Text = "presta il consenso";
            this.rdoConsultazione1.UseVisualStyleBackColor = true;
            this.rdoConsultazione1.CheckedChanged += new System.EventHandler(this.rdoConsultazione1_CheckedChanged);
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.button10);
            this.panel4.Controls.Add(this.btnPregresso);
            this.panel4.Controls.Add(this.rdoPregresso2);
            this.panel4.Controls.Add(this.rdoPregresso1);
            this.panel4.Location = new System.Drawing.Point(323, 84);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(376, 163);
            this.panel4.TabIndex = 48;
            this.panel4.Visible = false;
            // 
            // button10
            // 
            this.button10.Location = new System.Drawing.Point(287, 121);
            this.button10.Name = "button10";
            this.button10.Size = new System.Drawing.Size(62, 26);
            this.button10.TabIndex = 3;
            this.button10.Text = "Annulla";
            this.button10.UseVisualStyleBackColor = true;
            this.button10.Click += new System.EventHandler(this.button10_Click);
            // 
            // btnPregresso
            // 
            this.btnPregresso.Location = new System.Drawing.Point(219, 121);
            this.btnPregresso.Name = "btnPregresso";
            this.btnPregresso.Size = new System.Drawing.Size(62, 26);
            this.btnPregresso.TabIndex = 2;
            this.btnPregresso.Text = "Salva";
            this.btnPregresso.UseVisualStyleBackColor = true;
            this.btnPregresso.Click += new System.EventHandler(this.btnPregresso_Click);
            // 
            // rdoPregresso2
            // 
            this.rdoPregresso2.AutoSize = true;
            this.rdoPregresso2.Location = new System.Drawing.Point(115, 126);
            this.rdoPregresso2.Name = "rdoPregresso2";
            this.rdoPregresso2.Size = new System.Drawing.Size(105, 17);
            this.rdoPregresso2.TabIndex = 1;
            this.rdoPregresso2.TabStop = true;
            this.rdoPregresso2.Text = "nega il consenso";
            this.rdoPregresso2.UseVisualStyleBackColor = true;
            // 
            // rdoPregresso1
            // 
            this.rdoPregresso1.AutoSize = true;
            this.rdoPregresso1.Location = new System.Drawing.Point(8, 126);
            this.rdoPregresso1.Name = "rdoPregresso1";
            this.rdoPregresso1.Size = new System.Drawing.Size(110, 17);
            this.rdoPregresso1.TabIndex = 0;
            this.rdoPregresso1.TabStop = true;
            this.rdoPregresso1.Text = "presta il consenso";
            this.rdoPregresso1.UseVisualStyleBackColor = true;
            // 
            // button2
            // 
            this.button2.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button2.Location = new System.Drawing.Point(341, 137);
            this.button2.Name = "button2";
            this.button2.Size = new System.Drawing.Size(130, 30);
            this.button2.TabIndex = 54;
            this.button2.Text = "MODIFICA";
            this.button2.UseVisualStyleBackColor = true;
            this.button2.Click += new System.EventHandler(this.button2_Click);
            // 
            // pnlMinore
            // 
            this.pnlMinore.Controls.Add(this.radioButton2);
            this.pnlMinore.Controls.Add(this.radioButton1);
            this.pnlMinore.Controls.Add(this.txtLegale);
            this.pnlMinore.Controls.Add(this.label6);
            this.pnlMinore.Location = new System.Drawing.Point(180, 40);
            this.pnlMinore.Name = "pnlMinore";
            this.pnlMinore.Size = new System.Drawing.Size(446, 35);
            this.pnlMinore.TabIndex = 55;
            // 
            // radioButton2
            // 
            this.radioButton2.AutoSize = true;
            this.radioButton2.Location = new System.Drawing.Point(362, 18);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new System.Drawing.Size(56, 17);
            this.radioButton2.TabIndex = 4;
            this.radioButton2.TabStop = true;
            this.radioButton2.Text = "Tutore";
            this.radioButton2.UseVisualStyleBackColor = true;
            // 
            // radioButton1
            // 
            this.radioButton1.AutoSize = true;
            this.radioButton1.Checked = true;
            this.radioButton1.Location = new System.Drawing.Point(362, 3);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new System.Drawing.Size(65, 17);
            this.radioButton1.TabIndex = 2;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "Genitore";
            this.radioButton1.UseVisualStyleBackColor = true;
            // 
            // txtLegale
            // 
            this.txtLegale.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold);
            this.txtLegale.Location = new System.Drawing.Point(130, 6);
            this.txtLegale.Name = "txtLegale";
            this.txtLegale.Size = new System.Drawing.Size(226, 26);
            this.txtLegale.TabIndex = 1;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(15, 13);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(109, 13);
            this.label6.TabIndex = 0;
            this.label6.Text = "C.F. Legale rappr:";
            // 
            // button1
            // 
            this.button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button1.Location = new System.Drawing.Point(496, 84);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(184, 30);
            this.button1.TabIndex = 56;
            this.button1.Text = "Visualizza informativa";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // btnConsenso
            // 
            this.btnConsenso.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnConsenso.Location = new System.Drawing.Point(331, 84);
            this.btnConsenso.Name = "btnConsenso";
            this.btnConsenso.Size = new System.Drawing.Size(159, 30);
            this.btnConsenso.TabIndex = 57;
            this.btnConsenso.Text = "Presta il consenso";
            this.btnConsenso.UseVisualStyleBackColor = true;
            this.btnConsenso.Click += new System.EventHandler(this.btnConsenso_Click);
            // 
            // lblStatus
            // 
            this.lblStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold);
            this.lblStatus.ForeColor = System.Drawing.Color.Red;
            this.lblStatus.Location = new System.Drawing.Point(12, 255);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(711, 24);
            this.lblStatus.TabIndex = 58;
            this.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // frmConsenso
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(735, 277);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panel4);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.pnlMinore);
            this.Controls.Add(this.button2);
            this.Controls.Add(this.button5);
            this.Controls.Add(this.lblPregresso);
            this.Controls.Add(this.lblConsultazione);
            this.Controls.Add(this.lblAlimentazione);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblConsenso);
            this.Controls.Add(this.lblPaziente);
            this.Controls.Add(this.btnConsenso);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmConsenso";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Gestione Consenso al Fascicolo Sanitario Elettronico";
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.pnlMinore.ResumeLayout(false);
            this.pnlMinore.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lblPaziente;
        private System.Windows.Forms.Label lblConsenso;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label lblAlimentazione;
        private System.Windows.Forms.Label lblConsultazione;
        private System.Windows.Forms.Label lblPregresso;
        private System.Windows.Forms.Button button5;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Button button8;
        private System.Windows.Forms.Button btnConsultazione;
        private System.Windows.Forms.RadioButton rdoConsultazione2;
        private System.Windows.Forms.RadioButton rdoConsultazione1;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.Button button10;
        private System.Windows.Forms.Button btnPregresso;
        private System.Windows.Forms.RadioButton rdoPregresso2;
        private System.Windows.Forms.RadioButton rdoPregresso1;
        private System.Windows.Forms.Button button2;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.RadioButton rdoAlimentazione2;
        private System.Windows.Forms.RadioButton rdoAlimentazione1;
        private System.Windows.Forms.Panel pnlMinore;
        private System.Windows.Forms.RadioButton radioButton2;
        private System.Windows.Forms.RadioButton radioButton1;
        private System.Windows.Forms.TextBox txtLegale;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.Button btnConsenso;
        private System.Windows.Forms.Label lblStatus;
    }
}
