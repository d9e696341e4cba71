using RALSANOR.allclassfile;
using System;
using System.Diagnostics;
using System.Windows.Forms;

namespace RALSANOR
{
    /// <summary>
    /// System Analyzer: runs the screen, sound/mic and camera tests one after another in a popup
    /// (screen.LoadScreen chains into soundmic, which chains into camera), each result saved
    /// under the system serial number given here.
    /// </summary>
    public partial class analyze : Form
    {
        public analyze()
        {
            try
            {
                InitializeComponent();
                txtsrno.Text = Environment.MachineName;
            }
            catch (Exception ex)
            {
                ShowError("constructor", ex);
            }
        }

        private void strtbtn_Click(object sender, EventArgs e)
        {
            try
            {
                Adminform mdiParent = this.MdiParent as Adminform;
                popup testpopup = new popup(mdiParent);
                screen firstTest = new screen(mdiParent, testpopup, txtsrno.Text.Trim());
                testpopup.LoadForm(firstTest);
                testpopup.Show();
                firstTest.LoadScreen();
            }
            catch (Exception ex)
            {
                ShowError("strtbtn_Click", ex);
            }
        }

        private void ShowError(string function, Exception ex)
        {
            MessageBox.Show("An error occurred: " + ex.Message);
            allnfo p = new allnfo();
            MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
            int line = new StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
            CommonClass.MailErrorAPI(CommonClass.p.softname + "analyze", function, p, ex.Message, line);
        }
    }
}
