using System;
using System.Windows.Forms;
namespace RALSANOR
{
    public class Adminform : Form
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;    
        public Adminform()
        {
            try
            {
                InitializeComponent();
                this.IsMdiContainer = true;  // Make this an MDI Parent
                InitializeMenu();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo obj = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var exuMsg = new System.Diagnostics.StackTrace(ex, true);
                int ln = exuMsg.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "Adminform", "constructor", obj, ex.Message, ln);
            }
        }
        private void InitializeMenu()
        {
            try
            {
                var menuStrip = this.menuStrip1;
                this.MainMenuStrip = menuStrip;
                this.Controls.Add(menuStrip);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo obj = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var exuMsg = new System.Diagnostics.StackTrace(ex, true);
                int ln = exuMsg.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "Adminform", "InitializeMenu", obj, ex.Message, ln);
            }
        }
        private void systemAnalizerToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Openanalyze(new analyze());
        }
        void Openanalyze(Form analyze)
        {
            analyze.MdiParent = this;
            analyze.WindowState = FormWindowState.Maximized;
            analyze.Show();
        }
        private void testKeybaordToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new keyboard(this, null, null));
        }
        private void testScreenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new screen(this, null,null));
        }
        private void testSoundMicToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new soundmic(this, null, null));
        }
        private void testCameraToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new camera(this, null));
        }
        private void testTouchpadToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new touchpad(this, null,null));

        }
        private void testNetworksToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new network(this, null));
        }
        private void systemInformationToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new sysdetails(this,null));
        }
        public void OpenChildForm(Form childForm)
        {

            try
            {
                // Close all existing MDI children forms
                foreach (Form form in this.MdiChildren)
                {
                    form.Close();
                }

                // Open the new child form
                childForm.MdiParent = this; // Set the parent form
                childForm.WindowState = FormWindowState.Maximized; // Maximize the child form
                childForm.Show();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo obj = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var exuMsg = new System.Diagnostics.StackTrace(ex, true);
                int ln = exuMsg.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "Adminform", "OpenChildForm", obj, ex.Message, ln);
            }

        }


        private void testkeybrd_Click(object sender, EventArgs e)
        {
            OpenChildForm(new keyboard(this, null, null));
        }

        private void homeScreenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenChildForm(new Homescreen(this, null, null));
        }

        private void logOutToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                var result = MessageBox.Show(
         "Are you sure you want to log out?",
         "Confirm Logout",
         MessageBoxButtons.YesNo,
         MessageBoxIcon.Question
     );

                if (result == DialogResult.Yes)
                {
                    CommonClass.SessionManager.Clear();
                    // Open login form

                    login login = new login();
                    login.Show();

                    // Close the current form
                    this.Close();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo obj = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var exuMsg = new System.Diagnostics.StackTrace(ex, true);
                int ln = exuMsg.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "Adminform", "logOutToolStripMenuItem_Click", obj, ex.Message, ln);
            }
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private MenuStrip menuStrip1;
        private ToolStripMenuItem menuToolStripMenuItem;
        private ToolStripMenuItem systemAnalizerToolStripMenuItem;
        private ToolStripMenuItem informationToolStripMenuItem;
        private ToolStripMenuItem systemInformationToolStripMenuItem;
        private ToolStripMenuItem keyboardToolStripMenuItem;
        private ToolStripMenuItem testKeybaordToolStripMenuItem;
        private ToolStripMenuItem screenToolStripMenuItem;
        private ToolStripMenuItem testScreenToolStripMenuItem;
        private ToolStripMenuItem soundMicToolStripMenuItem;
        private ToolStripMenuItem testSoundMicToolStripMenuItem;
        private ToolStripMenuItem cameraToolStripMenuItem;
        private ToolStripMenuItem testCameraToolStripMenuItem;
        private ToolStripMenuItem touchpadToolStripMenuItem;
        private ToolStripMenuItem testTouchpadToolStripMenuItem;
        private ToolStripMenuItem networkToolStripMenuItem;
        private ToolStripMenuItem testNetworksToolStripMenuItem;
        private ToolStripMenuItem homeScreenToolStripMenuItem;
        private Panel panel1;
        private Label label1;
        private ToolStripMenuItem accountToolStripMenuItem;
        private ToolStripMenuItem logOutToolStripMenuItem;

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Adminform));
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.menuToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.systemAnalizerToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.homeScreenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.informationToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.systemInformationToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.networkToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.testNetworksToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.keyboardToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.testKeybaordToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.touchpadToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.testTouchpadToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.screenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.testScreenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.soundMicToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.testSoundMicToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.cameraToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.testCameraToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.panel1 = new System.Windows.Forms.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.accountToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.logOutToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.menuStrip1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // menuStrip1
            // 
            this.menuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuToolStripMenuItem,
            this.informationToolStripMenuItem,
            this.networkToolStripMenuItem,
            this.keyboardToolStripMenuItem,
            this.touchpadToolStripMenuItem,
            this.screenToolStripMenuItem,
            this.soundMicToolStripMenuItem,
            this.cameraToolStripMenuItem,
            this.accountToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Padding = new System.Windows.Forms.Padding(5, 2, 0, 2);
            this.menuStrip1.Size = new System.Drawing.Size(1539, 31);
            this.menuStrip1.TabIndex = 0;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // menuToolStripMenuItem
            // 
            this.menuToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.systemAnalizerToolStripMenuItem,
            this.homeScreenToolStripMenuItem});
            this.menuToolStripMenuItem.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.menuToolStripMenuItem.Name = "menuToolStripMenuItem";
            this.menuToolStripMenuItem.Size = new System.Drawing.Size(66, 27);
            this.menuToolStripMenuItem.Text = "Menu";
            // 
            // systemAnalizerToolStripMenuItem
            // 
            this.systemAnalizerToolStripMenuItem.Name = "systemAnalizerToolStripMenuItem";
            this.systemAnalizerToolStripMenuItem.Size = new System.Drawing.Size(206, 28);
            this.systemAnalizerToolStripMenuItem.Text = "System Analizer";
            this.systemAnalizerToolStripMenuItem.Click += new System.EventHandler(this.systemAnalizerToolStripMenuItem_Click);
            // 
            // homeScreenToolStripMenuItem
            // 
            this.homeScreenToolStripMenuItem.Name = "homeScreenToolStripMenuItem";
            this.homeScreenToolStripMenuItem.Size = new System.Drawing.Size(206, 28);
            this.homeScreenToolStripMenuItem.Text = "Home Screen";
            this.homeScreenToolStripMenuItem.Click += new System.EventHandler(this.homeScreenToolStripMenuItem_Click);
            // 
            // informationToolStripMenuItem
            // 
            this.informationToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.systemInformationToolStripMenuItem});
            this.informationToolStripMenuItem.Name = "informationToolStripMenuItem";
            this.informationToolStripMenuItem.Size = new System.Drawing.Size(99, 27);
            this.informationToolStripMenuItem.Text = "Information";
            // 
            // systemInformationToolStripMenuItem
            // 
            this.systemInformationToolStripMenuItem.Name = "systemInformationToolStripMenuItem";
            this.systemInformationToolStripMenuItem.Size = new System.Drawing.Size(213, 26);
            this.systemInformationToolStripMenuItem.Text = "System Information";
            this.systemInformationToolStripMenuItem.Click += new System.EventHandler(this.systemInformationToolStripMenuItem_Click);
            // 
            // networkToolStripMenuItem
            // 
            this.networkToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testNetworksToolStripMenuItem});
            this.networkToolStripMenuItem.Name = "networkToolStripMenuItem";
            this.networkToolStripMenuItem.Size = new System.Drawing.Size(83, 27);
            this.networkToolStripMenuItem.Text = "Networks";
            // 
            // testNetworksToolStripMenuItem
            // 
            this.testNetworksToolStripMenuItem.Name = "testNetworksToolStripMenuItem";
            this.testNetworksToolStripMenuItem.Size = new System.Drawing.Size(176, 26);
            this.testNetworksToolStripMenuItem.Text = "Test Networks";
            this.testNetworksToolStripMenuItem.Click += new System.EventHandler(this.testNetworksToolStripMenuItem_Click);
            // 
            // keyboardToolStripMenuItem
            // 
            this.keyboardToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testKeybaordToolStripMenuItem});
            this.keyboardToolStripMenuItem.Name = "keyboardToolStripMenuItem";
            this.keyboardToolStripMenuItem.Size = new System.Drawing.Size(85, 27);
            this.keyboardToolStripMenuItem.Text = "Keyboard";
            // 
            // testKeybaordToolStripMenuItem
            // 
            this.testKeybaordToolStripMenuItem.Name = "testKeybaordToolStripMenuItem";
            this.testKeybaordToolStripMenuItem.Size = new System.Drawing.Size(178, 26);
            this.testKeybaordToolStripMenuItem.Text = "Test Keybaord";
            this.testKeybaordToolStripMenuItem.Click += new System.EventHandler(this.testKeybaordToolStripMenuItem_Click);
            // 
            // touchpadToolStripMenuItem
            // 
            this.touchpadToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testTouchpadToolStripMenuItem});
            this.touchpadToolStripMenuItem.Name = "touchpadToolStripMenuItem";
            this.touchpadToolStripMenuItem.Size = new System.Drawing.Size(86, 27);
            this.touchpadToolStripMenuItem.Text = "Touchpad";
            // 
            // testTouchpadToolStripMenuItem
            // 
            this.testTouchpadToolStripMenuItem.Name = "testTouchpadToolStripMenuItem";
            this.testTouchpadToolStripMenuItem.Size = new System.Drawing.Size(179, 26);
            this.testTouchpadToolStripMenuItem.Text = "Test Touchpad";
            this.testTouchpadToolStripMenuItem.Click += new System.EventHandler(this.testTouchpadToolStripMenuItem_Click);
            // 
            // screenToolStripMenuItem
            // 
            this.screenToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testScreenToolStripMenuItem});
            this.screenToolStripMenuItem.Name = "screenToolStripMenuItem";
            this.screenToolStripMenuItem.Size = new System.Drawing.Size(65, 27);
            this.screenToolStripMenuItem.Text = "Screen";
            // 
            // testScreenToolStripMenuItem
            // 
            this.testScreenToolStripMenuItem.Name = "testScreenToolStripMenuItem";
            this.testScreenToolStripMenuItem.Size = new System.Drawing.Size(158, 26);
            this.testScreenToolStripMenuItem.Text = "Test Screen";
            this.testScreenToolStripMenuItem.Click += new System.EventHandler(this.testScreenToolStripMenuItem_Click);
            // 
            // soundMicToolStripMenuItem
            // 
            this.soundMicToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testSoundMicToolStripMenuItem});
            this.soundMicToolStripMenuItem.Name = "soundMicToolStripMenuItem";
            this.soundMicToolStripMenuItem.Size = new System.Drawing.Size(101, 27);
            this.soundMicToolStripMenuItem.Text = "Sound / Mic";
            // 
            // testSoundMicToolStripMenuItem
            // 
            this.testSoundMicToolStripMenuItem.Name = "testSoundMicToolStripMenuItem";
            this.testSoundMicToolStripMenuItem.Size = new System.Drawing.Size(194, 26);
            this.testSoundMicToolStripMenuItem.Text = "Test Sound / Mic";
            this.testSoundMicToolStripMenuItem.Click += new System.EventHandler(this.testSoundMicToolStripMenuItem_Click);
            // 
            // cameraToolStripMenuItem
            // 
            this.cameraToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testCameraToolStripMenuItem});
            this.cameraToolStripMenuItem.Name = "cameraToolStripMenuItem";
            this.cameraToolStripMenuItem.Size = new System.Drawing.Size(72, 27);
            this.cameraToolStripMenuItem.Text = "Camera";
            // 
            // testCameraToolStripMenuItem
            // 
            this.testCameraToolStripMenuItem.Name = "testCameraToolStripMenuItem";
            this.testCameraToolStripMenuItem.Size = new System.Drawing.Size(165, 26);
            this.testCameraToolStripMenuItem.Text = "Test Camera";
            this.testCameraToolStripMenuItem.Click += new System.EventHandler(this.testCameraToolStripMenuItem_Click);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.label1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 737);
            this.panel1.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1539, 31);
            this.panel1.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(139, 5);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(1177, 20);
            this.label1.TabIndex = 0;
            this.label1.Text = "© 2025. Northwind Systems, Springfield. All rights reserved. Contact- +00-0000000000, Support- support@vendor.example, Visit On- www.vendor.example";
            // 
            // accountToolStripMenuItem
            // 
            this.accountToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.logOutToolStripMenuItem});
            this.accountToolStripMenuItem.Name = "accountToolStripMenuItem";
            this.accountToolStripMenuItem.Size = new System.Drawing.Size(75, 27);
            this.accountToolStripMenuItem.Text = "Account";
            // 
            // logOutToolStripMenuItem
            // 
            this.logOutToolStripMenuItem.Name = "logOutToolStripMenuItem";
            this.logOutToolStripMenuItem.Size = new System.Drawing.Size(181, 26);
            this.logOutToolStripMenuItem.Text = "Log Out";
            this.logOutToolStripMenuItem.Click += new System.EventHandler(this.logOutToolStripMenuItem_Click);
            // 
            // Adminform
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoScroll = true;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(1539, 768);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.menuStrip1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MainMenuStrip = this.menuStrip1;
            this.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.Name = "Adminform";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "PROSCAN";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

    }
}
