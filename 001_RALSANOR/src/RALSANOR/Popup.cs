/*
 * Container window that hosts one embedded form at a time inside panelContainer and keeps a
 * reference to the Adminform it was created for. Errors during construction or loading are shown
 * in message boxes and mailed through CommonClass.MailErrorAPI instead of propagating.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using RALSANOR.allclassfile;

namespace RALSANOR
{
    public partial class popup : Form
    {
        private Adminform _mdiParent;
        public popup(Adminform mdiParent)
        {
            try
            {
                InitializeComponent();
                _mdiParent = mdiParent;
            }
            catch (Exception ex)
            {
                MessageBox.Show($"An error occurred: {ex.Message}");
                allnfo p = new allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var line = st.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "popup", "constructor", p, ex.Message, line);
            }
        }

        public void LoadForm(Form form)
        {
            try
            {
                // Clearing first leaves at most one hosted form. Clear takes earlier forms out of
                // the panel but does not dispose them.
                panelContainer.Controls.Clear();
                // TopLevel must be false before the form is added to another control's Controls
                // collection, otherwise WinForms throws. The border is removed, and Fill docking
                // sizes the form to the panel.
                form.TopLevel = false;
                form.FormBorderStyle = FormBorderStyle.None;
                form.Dock = DockStyle.Fill;
                panelContainer.Controls.Add(form);
                form.Show();
            }
            catch (Exception ex)
            {
                MessageBox.Show($"An error occurred: {ex.Message}");
                allnfo p = new allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var line = st.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "popup", "LoadForm", p, ex.Message, line);
            }
        }
    }
}
