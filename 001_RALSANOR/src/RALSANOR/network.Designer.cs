namespace RALSANOR
{
    partial class network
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

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(network));
            this.shwdvcbtn = new System.Windows.Forms.Button();
            this.panel1 = new System.Windows.Forms.Panel();
            this.ntwrkdtgrd = new System.Windows.Forms.DataGridView();
            this.blthdtgrd = new System.Windows.Forms.DataGridView();
            this.label4 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.dvcnme = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.dvcid = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.panel3 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.txtrmrk = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.drpstats = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.drpsbsts = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.Status = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.NetworkType = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.AdapterName = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ConnectionName = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.MACAddress = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.IPAddress = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ntwrkdtgrd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.blthdtgrd)).BeginInit();
            this.panel3.SuspendLayout();
            this.SuspendLayout();
            // 
            // shwdvcbtn
            // 
            this.shwdvcbtn.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(47)))), ((int)(((byte)(59)))), ((int)(((byte)(230)))));
            this.shwdvcbtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.shwdvcbtn.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.shwdvcbtn.ForeColor = System.Drawing.SystemColors.ButtonHighlight;
            this.shwdvcbtn.Location = new System.Drawing.Point(13, 10);
            this.shwdvcbtn.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.shwdvcbtn.Name = "shwdvcbtn";
            this.shwdvcbtn.Size = new System.Drawing.Size(179, 41);
            this.shwdvcbtn.TabIndex = 7;
            this.shwdvcbtn.Text = "Start Scanning";
            this.shwdvcbtn.UseVisualStyleBackColor = false;
            this.shwdvcbtn.Click += new System.EventHandler(this.shwdvcbtn_Click);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.label5);
            this.panel1.Controls.Add(this.label4);
            this.panel1.Controls.Add(this.shwdvcbtn);
            this.panel1.Controls.Add(this.ntwrkdtgrd);
            this.panel1.Controls.Add(this.blthdtgrd);
            this.panel1.Location = new System.Drawing.Point(28, 16);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1158, 737);
            this.panel1.TabIndex = 45;
            // 
            // ntwrkdtgrd
            // 
            this.ntwrkdtgrd.AllowUserToAddRows = false;
            this.ntwrkdtgrd.AllowUserToDeleteRows = false;
            this.ntwrkdtgrd.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F);
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.ntwrkdtgrd.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.ntwrkdtgrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.ntwrkdtgrd.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.Status,
            this.NetworkType,
            this.AdapterName,
            this.ConnectionName,
            this.MACAddress,
            this.IPAddress});
            this.ntwrkdtgrd.Location = new System.Drawing.Point(13, 104);
            this.ntwrkdtgrd.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.ntwrkdtgrd.Name = "ntwrkdtgrd";
            this.ntwrkdtgrd.ReadOnly = true;
            this.ntwrkdtgrd.RowTemplate.Height = 24;
            this.ntwrkdtgrd.Size = new System.Drawing.Size(1140, 305);
            this.ntwrkdtgrd.TabIndex = 8;
            // 
            // blthdtgrd
            // 
            this.blthdtgrd.AllowUserToAddRows = false;
            this.blthdtgrd.AllowUserToDeleteRows = false;
            this.blthdtgrd.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight;
            this.blthdtgrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.blthdtgrd.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.dvcnme,
            this.dvcid});
            this.blthdtgrd.Location = new System.Drawing.Point(7, 440);
            this.blthdtgrd.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.blthdtgrd.Name = "blthdtgrd";
            this.blthdtgrd.ReadOnly = true;
            this.blthdtgrd.RowTemplate.Height = 24;
            this.blthdtgrd.Size = new System.Drawing.Size(1146, 289);
            this.blthdtgrd.TabIndex = 7;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(3, 78);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(158, 20);
            this.label4.TabIndex = 46;
            this.label4.Text = "Network Information";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(7, 418);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(168, 20);
            this.label5.TabIndex = 47;
            this.label5.Text = "Bluetooth Information";
            // 
            // dvcnme
            // 
            this.dvcnme.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.dvcnme.HeaderText = "DeviceName";
            this.dvcnme.Name = "dvcnme";
            this.dvcnme.ReadOnly = true;
            this.dvcnme.Width = 117;
            // 
            // dvcid
            // 
            this.dvcid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.dvcid.HeaderText = "DeviceID";
            this.dvcid.Name = "dvcid";
            this.dvcid.ReadOnly = true;
            this.dvcid.Width = 93;
            // 
            // panel3
            // 
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.label6);
            this.panel3.Controls.Add(this.txtrmrk);
            this.panel3.Controls.Add(this.label3);
            this.panel3.Controls.Add(this.drpstats);
            this.panel3.Controls.Add(this.label2);
            this.panel3.Controls.Add(this.drpsbsts);
            this.panel3.Controls.Add(this.label1);
            this.panel3.Location = new System.Drawing.Point(1195, 16);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(633, 246);
            this.panel3.TabIndex = 46;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(1, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(158, 20);
            this.label6.TabIndex = 44;
            this.label6.Text = "Required User Input";
            // 
            // txtrmrk
            // 
            this.txtrmrk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtrmrk.Location = new System.Drawing.Point(25, 122);
            this.txtrmrk.Margin = new System.Windows.Forms.Padding(4);
            this.txtrmrk.Multiline = true;
            this.txtrmrk.Name = "txtrmrk";
            this.txtrmrk.Size = new System.Drawing.Size(598, 109);
            this.txtrmrk.TabIndex = 38;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(22, 101);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(57, 17);
            this.label3.TabIndex = 41;
            this.label3.Text = "Remark";
            // 
            // drpstats
            // 
            this.drpstats.FormattingEnabled = true;
            this.drpstats.Location = new System.Drawing.Point(25, 56);
            this.drpstats.Margin = new System.Windows.Forms.Padding(4);
            this.drpstats.Name = "drpstats";
            this.drpstats.Size = new System.Drawing.Size(281, 24);
            this.drpstats.TabIndex = 36;
            this.drpstats.SelectedIndexChanged += new System.EventHandler(this.drpstats_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(323, 34);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(77, 17);
            this.label2.TabIndex = 40;
            this.label2.Text = "Sub Status";
            // 
            // drpsbsts
            // 
            this.drpsbsts.FormattingEnabled = true;
            this.drpsbsts.Location = new System.Drawing.Point(326, 56);
            this.drpsbsts.Margin = new System.Windows.Forms.Padding(4);
            this.drpsbsts.Name = "drpsbsts";
            this.drpsbsts.Size = new System.Drawing.Size(297, 24);
            this.drpsbsts.TabIndex = 37;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(21, 34);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(48, 17);
            this.label1.TabIndex = 39;
            this.label1.Text = "Status";
            // 
            // Status
            // 
            this.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.Status.HeaderText = "Status";
            this.Status.Name = "Status";
            this.Status.ReadOnly = true;
            this.Status.Width = 77;
            // 
            // NetworkType
            // 
            this.NetworkType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.NetworkType.HeaderText = "Network Type";
            this.NetworkType.Name = "NetworkType";
            this.NetworkType.ReadOnly = true;
            this.NetworkType.Width = 124;
            // 
            // AdapterName
            // 
            this.AdapterName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.AdapterName.HeaderText = "Adapter Name / SSID";
            this.AdapterName.Name = "AdapterName";
            this.AdapterName.ReadOnly = true;
            this.AdapterName.Width = 118;
            // 
            // ConnectionName
            // 
            this.ConnectionName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.ConnectionName.HeaderText = "Connection Name";
            this.ConnectionName.Name = "ConnectionName";
            this.ConnectionName.ReadOnly = true;
            this.ConnectionName.Width = 136;
            // 
            // MACAddress
            // 
            this.MACAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.MACAddress.HeaderText = "MAC Address";
            this.MACAddress.Name = "MACAddress";
            this.MACAddress.ReadOnly = true;
            this.MACAddress.Width = 112;
            // 
            // IPAddress
            // 
            this.IPAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
            this.IPAddress.HeaderText = "IP Address";
            this.IPAddress.Name = "IPAddress";
            this.IPAddress.ReadOnly = true;
            this.IPAddress.Width = 97;
            // 
            // network
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(1837, 777);
            this.ControlBox = false;
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "network";
            this.ShowIcon = false;
            this.Text = "Test Wifi and Bluetooth";
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ntwrkdtgrd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.blthdtgrd)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Button shwdvcbtn;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.DataGridView ntwrkdtgrd;
        private System.Windows.Forms.DataGridView blthdtgrd;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.DataGridViewTextBoxColumn dvcnme;
        private System.Windows.Forms.DataGridViewTextBoxColumn dvcid;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.TextBox txtrmrk;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox drpstats;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox drpsbsts;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.DataGridViewTextBoxColumn Status;
        private System.Windows.Forms.DataGridViewTextBoxColumn NetworkType;
        private System.Windows.Forms.DataGridViewTextBoxColumn AdapterName;
        private System.Windows.Forms.DataGridViewTextBoxColumn ConnectionName;
        private System.Windows.Forms.DataGridViewTextBoxColumn MACAddress;
        private System.Windows.Forms.DataGridViewTextBoxColumn IPAddress;
    }
}
