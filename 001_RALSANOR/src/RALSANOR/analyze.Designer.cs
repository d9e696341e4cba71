namespace RALSANOR
{
    partial class analyze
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
            this.lblinfo = new System.Windows.Forms.Label();
            this.lblsrno = new System.Windows.Forms.Label();
            this.txtsrno = new System.Windows.Forms.TextBox();
            this.strtbtn = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblinfo
            // 
            this.lblinfo.AutoSize = true;
            this.lblinfo.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F);
            this.lblinfo.Location = new System.Drawing.Point(40, 30);
            this.lblinfo.Name = "lblinfo";
            this.lblinfo.Text = "Runs the screen, sound / mic and camera tests one after another and saves each result.";
            // 
            // lblsrno
            // 
            this.lblsrno.AutoSize = true;
            this.lblsrno.Location = new System.Drawing.Point(40, 84);
            this.lblsrno.Name = "lblsrno";
            this.lblsrno.Text = "System Serial No";
            // 
            // txtsrno
            // 
            this.txtsrno.Location = new System.Drawing.Point(180, 81);
            this.txtsrno.Name = "txtsrno";
            this.txtsrno.Size = new System.Drawing.Size(260, 22);
            this.txtsrno.TabIndex = 0;
            // 
            // strtbtn
            // 
            this.strtbtn.Location = new System.Drawing.Point(180, 125);
            this.strtbtn.Name = "strtbtn";
            this.strtbtn.Size = new System.Drawing.Size(150, 50);
            this.strtbtn.TabIndex = 1;
            this.strtbtn.Text = "Start Analyzing";
            this.strtbtn.UseVisualStyleBackColor = true;
            this.strtbtn.Click += new System.EventHandler(this.strtbtn_Click);
            // 
            // analyze
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(900, 220);
            this.ControlBox = false;
            this.Controls.Add(this.strtbtn);
            this.Controls.Add(this.txtsrno);
            this.Controls.Add(this.lblsrno);
            this.Controls.Add(this.lblinfo);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "analyze";
            this.ShowIcon = false;
            this.Text = "System Analyzer";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lblinfo;
        private System.Windows.Forms.Label lblsrno;
        private System.Windows.Forms.TextBox txtsrno;
        private System.Windows.Forms.Button strtbtn;
    }
}
