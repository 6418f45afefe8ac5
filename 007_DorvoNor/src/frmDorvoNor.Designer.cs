namespace DorvoNor
{
    partial class frmDorvoNor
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
            this.components = new System.ComponentModel.Container();
            this.lstLog = new System.Windows.Forms.ListBox();
            this.lblCoda = new System.Windows.Forms.Label();
            this.timerCoda = new System.Windows.Forms.Timer(this.components);
            this.SuspendLayout();
            // 
            // lstLog
            // 
            this.lstLog.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lstLog.HorizontalScrollbar = true;
            this.lstLog.IntegralHeight = false;
            this.lstLog.Location = new System.Drawing.Point(0, 0);
            this.lstLog.Name = "lstLog";
            this.lstLog.Size = new System.Drawing.Size(640, 296);
            this.lstLog.TabIndex = 0;
            // 
            // lblCoda
            // 
            this.lblCoda.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.lblCoda.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCoda.Location = new System.Drawing.Point(0, 296);
            this.lblCoda.Name = "lblCoda";
            this.lblCoda.Size = new System.Drawing.Size(640, 24);
            this.lblCoda.TabIndex = 1;
            this.lblCoda.Text = "Documenti in coda: 0";
            this.lblCoda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // timerCoda
            // 
            this.timerCoda.Interval = 60000;
            this.timerCoda.Tick += new System.EventHandler(this.timerCoda_Tick);
            // 
            // frmDorvoNor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(640, 320);
            this.Controls.Add(this.lstLog);
            this.Controls.Add(this.lblCoda);
            this.Name = "frmDorvoNor";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "DorvoNor - Connettore SIST";
            this.Load += new System.EventHandler(this.frmDorvoNor_Load);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.ListBox lstLog;
        private System.Windows.Forms.Label lblCoda;
        private System.Windows.Forms.Timer timerCoda;
    }
}
