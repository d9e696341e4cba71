namespace RALSANOR
{
    partial class keyboard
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
            this.pnlkeys = new System.Windows.Forms.FlowLayoutPanel();
            this.lbllastkey = new System.Windows.Forms.Label();
            this.lblcount = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.drpstats = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.drpsbsts = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.txtrmrk = new System.Windows.Forms.TextBox();
            this.SuspendLayout();
            // 
            // pnlkeys
            // 
            this.pnlkeys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlkeys.Location = new System.Drawing.Point(20, 20);
            this.pnlkeys.Name = "pnlkeys";
            this.pnlkeys.Padding = new System.Windows.Forms.Padding(6);
            this.pnlkeys.Size = new System.Drawing.Size(1100, 380);
            this.pnlkeys.TabIndex = 0;
            // 
            // lbllastkey
            // 
            this.lbllastkey.AutoSize = true;
            this.lbllastkey.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F);
            this.lbllastkey.Location = new System.Drawing.Point(20, 415);
            this.lbllastkey.Name = "lbllastkey";
            this.lbllastkey.Text = "Last key: -";
            // 
            // lblcount
            // 
            this.lblcount.AutoSize = true;
            this.lblcount.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F);
            this.lblcount.Location = new System.Drawing.Point(400, 415);
            this.lblcount.Name = "lblcount";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(1150, 20);
            this.label1.Name = "label1";
            this.label1.Text = "Status";
            // 
            // drpstats
            // 
            this.drpstats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.drpstats.Location = new System.Drawing.Point(1150, 42);
            this.drpstats.Name = "drpstats";
            this.drpstats.Size = new System.Drawing.Size(243, 24);
            this.drpstats.TabIndex = 1;
            this.drpstats.SelectedIndexChanged += new System.EventHandler(this.drpstats_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(1150, 80);
            this.label2.Name = "label2";
            this.label2.Text = "Sub Status";
            // 
            // drpsbsts
            // 
            this.drpsbsts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.drpsbsts.Location = new System.Drawing.Point(1150, 102);
            this.drpsbsts.Name = "drpsbsts";
            this.drpsbsts.Size = new System.Drawing.Size(243, 24);
            this.drpsbsts.TabIndex = 2;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(1150, 140);
            this.label3.Name = "label3";
            this.label3.Text = "Remark";
            // 
            // txtrmrk
            // 
            this.txtrmrk.Location = new System.Drawing.Point(1150, 162);
            this.txtrmrk.Multiline = true;
            this.txtrmrk.Name = "txtrmrk";
            this.txtrmrk.Size = new System.Drawing.Size(243, 98);
            this.txtrmrk.TabIndex = 3;
            // 
            // keyboard
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(1420, 470);
            this.ControlBox = false;
            this.Controls.Add(this.txtrmrk);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.drpsbsts);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.drpstats);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblcount);
            this.Controls.Add(this.lbllastkey);
            this.Controls.Add(this.pnlkeys);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "keyboard";
            this.ShowIcon = false;
            this.Text = "Test Keyboard";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.FlowLayoutPanel pnlkeys;
        private System.Windows.Forms.Label lbllastkey;
        private System.Windows.Forms.Label lblcount;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox drpstats;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox drpsbsts;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox txtrmrk;
    }
}
