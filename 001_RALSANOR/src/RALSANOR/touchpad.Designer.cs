namespace RALSANOR
{
    partial class touchpad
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
            this.picpad = new System.Windows.Forms.PictureBox();
            this.lblresult = new System.Windows.Forms.Label();
            this.clrbtn = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.drpstats = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.drpsbsts = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.txtrmrk = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.picpad)).BeginInit();
            this.SuspendLayout();
            // 
            // picpad
            // 
            this.picpad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picpad.Location = new System.Drawing.Point(20, 20);
            this.picpad.Name = "picpad";
            this.picpad.Size = new System.Drawing.Size(1100, 380);
            this.picpad.TabIndex = 0;
            this.picpad.TabStop = false;
            this.picpad.MouseClick += new System.Windows.Forms.MouseEventHandler(this.picpad_MouseClick);
            this.picpad.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.picpad_MouseDoubleClick);
            this.picpad.MouseLeave += new System.EventHandler(this.picpad_MouseLeave);
            this.picpad.MouseMove += new System.Windows.Forms.MouseEventHandler(this.picpad_MouseMove);
            this.picpad.MouseWheel += new System.Windows.Forms.MouseEventHandler(this.picpad_MouseWheel);
            // 
            // lblresult
            // 
            this.lblresult.AutoSize = true;
            this.lblresult.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F);
            this.lblresult.Location = new System.Drawing.Point(20, 415);
            this.lblresult.Name = "lblresult";
            // 
            // clrbtn
            // 
            this.clrbtn.Location = new System.Drawing.Point(1000, 410);
            this.clrbtn.Name = "clrbtn";
            this.clrbtn.Size = new System.Drawing.Size(120, 36);
            this.clrbtn.TabIndex = 4;
            this.clrbtn.Text = "Clear";
            this.clrbtn.UseVisualStyleBackColor = true;
            this.clrbtn.Click += new System.EventHandler(this.clrbtn_Click);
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
            // touchpad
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
            this.Controls.Add(this.clrbtn);
            this.Controls.Add(this.lblresult);
            this.Controls.Add(this.picpad);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "touchpad";
            this.ShowIcon = false;
            this.Text = "Test Touchpad";
            ((System.ComponentModel.ISupportInitialize)(this.picpad)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.PictureBox picpad;
        private System.Windows.Forms.Label lblresult;
        private System.Windows.Forms.Button clrbtn;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox drpstats;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox drpsbsts;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox txtrmrk;
    }
}
