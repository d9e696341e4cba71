namespace RALSANOR
{
    partial class camera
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(camera));
            this.camerabx = new System.Windows.Forms.PictureBox();
            this.cpturbtn = new System.Windows.Forms.Button();
            this.cpturimgbx = new System.Windows.Forms.PictureBox();
            this.drpstats = new System.Windows.Forms.ComboBox();
            this.drpsbsts = new System.Windows.Forms.ComboBox();
            this.txtrmrk = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.camerabx)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cpturimgbx)).BeginInit();
            this.SuspendLayout();
            // 
            // camerabx
            // 
            this.camerabx.Location = new System.Drawing.Point(90, 40);
            this.camerabx.Name = "camerabx";
            this.camerabx.Size = new System.Drawing.Size(602, 428);
            this.camerabx.TabIndex = 0;
            this.camerabx.TabStop = false;
            // 
            // cpturbtn
            // 
            this.cpturbtn.Location = new System.Drawing.Point(189, 497);
            this.cpturbtn.Margin = new System.Windows.Forms.Padding(2, 2, 2, 2);
            this.cpturbtn.Name = "cpturbtn";
            this.cpturbtn.Size = new System.Drawing.Size(154, 54);
            this.cpturbtn.TabIndex = 1;
            this.cpturbtn.Text = "Capture";
            this.cpturbtn.UseVisualStyleBackColor = true;
            this.cpturbtn.Click += new System.EventHandler(this.cpturbtn_Click);
            // 
            // cpturimgbx
            // 
            this.cpturimgbx.Location = new System.Drawing.Point(914, 40);
            this.cpturimgbx.Margin = new System.Windows.Forms.Padding(2, 2, 2, 2);
            this.cpturimgbx.Name = "cpturimgbx";
            this.cpturimgbx.Size = new System.Drawing.Size(285, 235);
            this.cpturimgbx.TabIndex = 2;
            this.cpturimgbx.TabStop = false;
            // 
            // drpstats
            // 
            this.drpstats.FormattingEnabled = true;
            this.drpstats.Location = new System.Drawing.Point(374, 515);
            this.drpstats.Name = "drpstats";
            this.drpstats.Size = new System.Drawing.Size(121, 21);
            this.drpstats.TabIndex = 18;
            this.drpstats.SelectedIndexChanged += new System.EventHandler(this.drpstats_SelectedIndexChanged);
            // 
            // drpsbsts
            // 
            this.drpsbsts.FormattingEnabled = true;
            this.drpsbsts.Location = new System.Drawing.Point(526, 515);
            this.drpsbsts.Name = "drpsbsts";
            this.drpsbsts.Size = new System.Drawing.Size(121, 21);
            this.drpsbsts.TabIndex = 19;
            // 
            // txtrmrk
            // 
            this.txtrmrk.Location = new System.Drawing.Point(670, 474);
            this.txtrmrk.Multiline = true;
            this.txtrmrk.Name = "txtrmrk";
            this.txtrmrk.Size = new System.Drawing.Size(121, 80);
            this.txtrmrk.TabIndex = 20;
            // 
            // camera
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1240, 581);
            this.Controls.Add(this.txtrmrk);
            this.Controls.Add(this.drpsbsts);
            this.Controls.Add(this.drpstats);
            this.Controls.Add(this.cpturimgbx);
            this.Controls.Add(this.cpturbtn);
            this.Controls.Add(this.camerabx);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "camera";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Test Camera";
            ((System.ComponentModel.ISupportInitialize)(this.camerabx)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cpturimgbx)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.PictureBox camerabx;
        private System.Windows.Forms.Button cpturbtn;
        private System.Windows.Forms.PictureBox cpturimgbx;
        private System.Windows.Forms.ComboBox drpstats;
        private System.Windows.Forms.ComboBox drpsbsts;
        private System.Windows.Forms.TextBox txtrmrk;
    }
}
