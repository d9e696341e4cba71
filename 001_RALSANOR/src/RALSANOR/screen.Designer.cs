namespace RALSANOR
{
    partial class screen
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(screen));
            this.strtbtn = new System.Windows.Forms.Button();
            this.drpstats = new System.Windows.Forms.ComboBox();
            this.drpsbsts = new System.Windows.Forms.ComboBox();
            this.txtrmrk = new System.Windows.Forms.TextBox();
            this.SuspendLayout();
            // 
            // strtbtn
            // 
            this.strtbtn.Location = new System.Drawing.Point(88, 100);
            this.strtbtn.Name = "strtbtn";
            this.strtbtn.Size = new System.Drawing.Size(119, 53);
            this.strtbtn.TabIndex = 0;
            this.strtbtn.Text = "Start";
            this.strtbtn.UseVisualStyleBackColor = true;
            this.strtbtn.Click += new System.EventHandler(this.strtbtn_Click);
            // 
            // drpstats
            // 
            this.drpstats.FormattingEnabled = true;
            this.drpstats.Location = new System.Drawing.Point(22, 238);
            this.drpstats.Name = "drpstats";
            this.drpstats.Size = new System.Drawing.Size(121, 21);
            this.drpstats.TabIndex = 15;
            this.drpstats.SelectedIndexChanged += new System.EventHandler(this.drpstats_SelectedIndexChanged);
            // 
            // drpsbsts
            // 
            this.drpsbsts.FormattingEnabled = true;
            this.drpsbsts.Location = new System.Drawing.Point(173, 238);
            this.drpsbsts.Name = "drpsbsts";
            this.drpsbsts.Size = new System.Drawing.Size(121, 21);
            this.drpsbsts.TabIndex = 16;
            // 
            // txtrmrk
            // 
            this.txtrmrk.Location = new System.Drawing.Point(333, 202);
            this.txtrmrk.Multiline = true;
            this.txtrmrk.Name = "txtrmrk";
            this.txtrmrk.Size = new System.Drawing.Size(121, 80);
            this.txtrmrk.TabIndex = 17;
            // 
            // screen
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(502, 354);
            this.ControlBox = false;
            this.Controls.Add(this.txtrmrk);
            this.Controls.Add(this.drpsbsts);
            this.Controls.Add(this.drpstats);
            this.Controls.Add(this.strtbtn);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "screen";
            this.ShowIcon = false;
            this.Text = "Test Screen";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Button strtbtn;
        private System.Windows.Forms.ComboBox drpstats;
        private System.Windows.Forms.ComboBox drpsbsts;
        private System.Windows.Forms.TextBox txtrmrk;
    }
}
