namespace RALSANOR
{
    partial class sysdetails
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
            this.dgvinfo = new System.Windows.Forms.DataGridView();
            this.prprty = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.prvalue = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.label1 = new System.Windows.Forms.Label();
            this.drpstats = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.drpsbsts = new System.Windows.Forms.ComboBox();
            this.label3 = new System.Windows.Forms.Label();
            this.txtrmrk = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.dgvinfo)).BeginInit();
            this.SuspendLayout();
            // 
            // dgvinfo
            // 
            this.dgvinfo.AllowUserToAddRows = false;
            this.dgvinfo.AllowUserToDeleteRows = false;
            this.dgvinfo.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight;
            this.dgvinfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvinfo.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.prprty,
            this.prvalue});
            this.dgvinfo.Location = new System.Drawing.Point(20, 20);
            this.dgvinfo.Name = "dgvinfo";
            this.dgvinfo.ReadOnly = true;
            this.dgvinfo.RowHeadersVisible = false;
            this.dgvinfo.Size = new System.Drawing.Size(1100, 430);
            this.dgvinfo.TabIndex = 0;
            // 
            // prprty
            // 
            this.prprty.HeaderText = "Property";
            this.prprty.Name = "prprty";
            this.prprty.ReadOnly = true;
            this.prprty.Width = 250;
            // 
            // prvalue
            // 
            this.prvalue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.prvalue.HeaderText = "Value";
            this.prvalue.Name = "prvalue";
            this.prvalue.ReadOnly = true;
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
            // sysdetails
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
            this.Controls.Add(this.dgvinfo);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "sysdetails";
            this.ShowIcon = false;
            this.Text = "System Information";
            ((System.ComponentModel.ISupportInitialize)(this.dgvinfo)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.DataGridView dgvinfo;
        private System.Windows.Forms.DataGridViewTextBoxColumn prprty;
        private System.Windows.Forms.DataGridViewTextBoxColumn prvalue;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox drpstats;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox drpsbsts;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox txtrmrk;
    }
}
