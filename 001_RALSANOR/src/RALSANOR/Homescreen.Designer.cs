namespace RALSANOR
{
    partial class Homescreen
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Homescreen));
            this.hmkbrdbtn = new System.Windows.Forms.Button();
            this.hmscrnbtn = new System.Windows.Forms.Button();
            this.hmtochpdbtn = new System.Windows.Forms.Button();
            this.hmblutohbtn = new System.Windows.Forms.Button();
            this.hmcmrabtn = new System.Windows.Forms.Button();
            this.hmsundtohbtn = new System.Windows.Forms.Button();
            this.hmmicbtn = new System.Windows.Forms.Button();
            this.hmwifibtn = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // hmkbrdbtn
            // 
            this.hmkbrdbtn.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.hmkbrdbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmkbrdbtn.Image = ((System.Drawing.Image)(resources.GetObject("hmkbrdbtn.Image")));
            this.hmkbrdbtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmkbrdbtn.Location = new System.Drawing.Point(52, 30);
            this.hmkbrdbtn.Name = "hmkbrdbtn";
            this.hmkbrdbtn.Size = new System.Drawing.Size(173, 140);
            this.hmkbrdbtn.TabIndex = 0;
            this.hmkbrdbtn.Text = "Keyboard Test";
            this.hmkbrdbtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmkbrdbtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmkbrdbtn.UseVisualStyleBackColor = true;
            this.hmkbrdbtn.Click += new System.EventHandler(this.hmkbrdbtn_Click);
            // 
            // hmscrnbtn
            // 
            this.hmscrnbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmscrnbtn.Image = ((System.Drawing.Image)(resources.GetObject("hmscrnbtn.Image")));
            this.hmscrnbtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmscrnbtn.Location = new System.Drawing.Point(285, 30);
            this.hmscrnbtn.Name = "hmscrnbtn";
            this.hmscrnbtn.Size = new System.Drawing.Size(173, 140);
            this.hmscrnbtn.TabIndex = 1;
            this.hmscrnbtn.Text = "Screen Test";
            this.hmscrnbtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmscrnbtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmscrnbtn.UseVisualStyleBackColor = true;
            this.hmscrnbtn.Click += new System.EventHandler(this.hmscrnbtn_Click);
            // 
            // hmtochpdbtn
            // 
            this.hmtochpdbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmtochpdbtn.Image = ((System.Drawing.Image)(resources.GetObject("hmtochpdbtn.Image")));
            this.hmtochpdbtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmtochpdbtn.Location = new System.Drawing.Point(523, 30);
            this.hmtochpdbtn.Name = "hmtochpdbtn";
            this.hmtochpdbtn.Size = new System.Drawing.Size(173, 140);
            this.hmtochpdbtn.TabIndex = 2;
            this.hmtochpdbtn.Text = "Touch Pad";
            this.hmtochpdbtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmtochpdbtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmtochpdbtn.UseVisualStyleBackColor = true;
            this.hmtochpdbtn.Click += new System.EventHandler(this.hmtochpdbtn_Click);
            // 
            // hmblutohbtn
            // 
            this.hmblutohbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmblutohbtn.Image = ((System.Drawing.Image)(resources.GetObject("hmblutohbtn.Image")));
            this.hmblutohbtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmblutohbtn.Location = new System.Drawing.Point(766, 30);
            this.hmblutohbtn.Name = "hmblutohbtn";
            this.hmblutohbtn.Size = new System.Drawing.Size(173, 140);
            this.hmblutohbtn.TabIndex = 3;
            this.hmblutohbtn.Text = "Bluetooth";
            this.hmblutohbtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmblutohbtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmblutohbtn.UseVisualStyleBackColor = true;
            this.hmblutohbtn.Click += new System.EventHandler(this.hmblutohbtn_Click);
            // 
            // hmcmrabtn
            // 
            this.hmcmrabtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmcmrabtn.Image = ((System.Drawing.Image)(resources.GetObject("hmcmrabtn.Image")));
            this.hmcmrabtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmcmrabtn.Location = new System.Drawing.Point(52, 246);
            this.hmcmrabtn.Name = "hmcmrabtn";
            this.hmcmrabtn.Size = new System.Drawing.Size(173, 140);
            this.hmcmrabtn.TabIndex = 4;
            this.hmcmrabtn.Text = "Camera";
            this.hmcmrabtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmcmrabtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmcmrabtn.UseVisualStyleBackColor = true;
            this.hmcmrabtn.Click += new System.EventHandler(this.hmcmrabtn_Click);
            // 
            // hmsundtohbtn
            // 
            this.hmsundtohbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmsundtohbtn.Image = ((System.Drawing.Image)(resources.GetObject("hmsundtohbtn.Image")));
            this.hmsundtohbtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmsundtohbtn.Location = new System.Drawing.Point(285, 246);
            this.hmsundtohbtn.Name = "hmsundtohbtn";
            this.hmsundtohbtn.Size = new System.Drawing.Size(173, 140);
            this.hmsundtohbtn.TabIndex = 5;
            this.hmsundtohbtn.Text = "Sound";
            this.hmsundtohbtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmsundtohbtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmsundtohbtn.UseVisualStyleBackColor = true;
            this.hmsundtohbtn.Click += new System.EventHandler(this.hmsundtohbtn_Click);
            // 
            // hmmicbtn
            // 
            this.hmmicbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmmicbtn.Image = ((System.Drawing.Image)(resources.GetObject("hmmicbtn.Image")));
            this.hmmicbtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmmicbtn.Location = new System.Drawing.Point(523, 246);
            this.hmmicbtn.Name = "hmmicbtn";
            this.hmmicbtn.Size = new System.Drawing.Size(173, 140);
            this.hmmicbtn.TabIndex = 6;
            this.hmmicbtn.Text = "Mic";
            this.hmmicbtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmmicbtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmmicbtn.UseVisualStyleBackColor = true;
            this.hmmicbtn.Click += new System.EventHandler(this.hmmicbtn_Click);
            // 
            // hmwifibtn
            // 
            this.hmwifibtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.hmwifibtn.Image = ((System.Drawing.Image)(resources.GetObject("hmwifibtn.Image")));
            this.hmwifibtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.hmwifibtn.Location = new System.Drawing.Point(766, 246);
            this.hmwifibtn.Name = "hmwifibtn";
            this.hmwifibtn.Size = new System.Drawing.Size(173, 140);
            this.hmwifibtn.TabIndex = 7;
            this.hmwifibtn.Text = "Wi-Fi";
            this.hmwifibtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.hmwifibtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.hmwifibtn.UseVisualStyleBackColor = true;
            this.hmwifibtn.Click += new System.EventHandler(this.hmwifibtn_Click);
            // 
            // Homescreen
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(1512, 731);
            this.ControlBox = false;
            this.Controls.Add(this.hmwifibtn);
            this.Controls.Add(this.hmmicbtn);
            this.Controls.Add(this.hmsundtohbtn);
            this.Controls.Add(this.hmcmrabtn);
            this.Controls.Add(this.hmblutohbtn);
            this.Controls.Add(this.hmtochpdbtn);
            this.Controls.Add(this.hmscrnbtn);
            this.Controls.Add(this.hmkbrdbtn);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Homescreen";
            this.ShowIcon = false;
            this.Text = "Homescreen";
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Button hmkbrdbtn;
        private System.Windows.Forms.Button hmscrnbtn;
        private System.Windows.Forms.Button hmtochpdbtn;
        private System.Windows.Forms.Button hmblutohbtn;
        private System.Windows.Forms.Button hmcmrabtn;
        private System.Windows.Forms.Button hmsundtohbtn;
        private System.Windows.Forms.Button hmmicbtn;
        private System.Windows.Forms.Button hmwifibtn;
    }
}
