namespace DorvoNor
{
    partial class frmPrivacy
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
            this.lblMedico = new System.Windows.Forms.Label();
            this.txtInformativa = new System.Windows.Forms.TextBox();
            this.btnChiudi = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblPaziente
            // 
            this.lblPaziente.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPaziente.Location = new System.Drawing.Point(12, 9);
            this.lblPaziente.Name = "lblPaziente";
            this.lblPaziente.Size = new System.Drawing.Size(611, 20);
            this.lblPaziente.TabIndex = 0;
            // 
            // lblMedico
            // 
            this.lblMedico.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMedico.Location = new System.Drawing.Point(12, 33);
            this.lblMedico.Name = "lblMedico";
            this.lblMedico.Size = new System.Drawing.Size(611, 18);
            this.lblMedico.TabIndex = 1;
            // 
            // txtInformativa
            // 
            this.txtInformativa.BackColor = System.Drawing.SystemColors.Window;
            this.txtInformativa.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtInformativa.Location = new System.Drawing.Point(12, 58);
            this.txtInformativa.Multiline = true;
            this.txtInformativa.Name = "txtInformativa";
            this.txtInformativa.ReadOnly = true;
            this.txtInformativa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.txtInformativa.Size = new System.Drawing.Size(611, 300);
            this.txtInformativa.TabIndex = 2;
            // 
            // btnChiudi
            // 
            this.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnChiudi.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnChiudi.Location = new System.Drawing.Point(503, 368);
            this.btnChiudi.Name = "btnChiudi";
            this.btnChiudi.Size = new System.Drawing.Size(120, 30);
            this.btnChiudi.TabIndex = 3;
            this.btnChiudi.Text = "Chiudi";
            this.btnChiudi.UseVisualStyleBackColor = true;
            // 
            // frmPrivacy
            // 
            this.AcceptButton = this.btnChiudi;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnChiudi;
            this.ClientSize = new System.Drawing.Size(635, 410);
            this.Controls.Add(this.btnChiudi);
            this.Controls.Add(this.txtInformativa);
            this.Controls.Add(this.lblMedico);
            this.Controls.Add(this.lblPaziente);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmPrivacy";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Informativa sul Fascicolo Sanitario Elettronico";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lblPaziente;
        private System.Windows.Forms.Label lblMedico;
        private System.Windows.Forms.TextBox txtInformativa;
        private System.Windows.Forms.Button btnChiudi;
    }
}
