/*
 * Home form with one button per hardware test. Each click builds a fresh test form and passes it
 * to the Adminform given at construction, which shows it through OpenChildForm. Construction
 * failures are shown on screen and reported by mail instead of being rethrown.
 */
using PROSCAN.Properties;
using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO.Ports;
using System.Management;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using RALSANOR.allclassfile;

namespace RALSANOR
{
    public partial class Homescreen : Form
    {
        private Adminform adminForm;
        public Homescreen(Adminform mdiParent, popup parentPopup, string sysrno)
        {
            try
            {
                InitializeComponent();
                // Assigned only after InitializeComponent succeeds. If layout throws, adminForm
                // stays null and the form is still returned to the caller.
                adminForm = mdiParent;
            }
            catch (Exception ex)
            {
                MessageBox.Show($"An error occurred: {ex.Message}");
                allnfo p = new allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                // Frame 0 is where the exception was thrown. GetFileLineNumber returns 0 when no
                // debug symbols are available.
                var line = st.GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "Homescreen", "constructor", p, ex.Message, line);
            }
        }

        private void hmkbrdbtn_Click(object sender, EventArgs e)
        {
            // A new keyboard form is created on every click, and earlier instances are not reused.
            adminForm.OpenChildForm(new keyboard(adminForm, null, null));
        }

        private void hmscrnbtn_Click(object sender, EventArgs e)
        {
            adminForm.OpenChildForm(new screen(adminForm, null, null));
        }

        private void hmtochpdbtn_Click(object sender, EventArgs e)
        {
            adminForm.OpenChildForm(new touchpad(adminForm, null, null));
        }

        /// <summary>
        /// The Bluetooth and Wi-Fi buttons both open the same network form.
        /// </summary>
        private void hmblutohbtn_Click(object sender, EventArgs e)
        {
            adminForm.OpenChildForm(new network(adminForm, null));
        }

        private void hmcmrabtn_Click(object sender, EventArgs e)
        {
            adminForm.OpenChildForm(new camera(adminForm, null));
        }

        private void hmsundtohbtn_Click(object sender, EventArgs e)
        {
            adminForm.OpenChildForm(new soundmic(adminForm, null, null));
        }

        private void hmmicbtn_Click(object sender, EventArgs e)
        {

        }

        private void hmwifibtn_Click(object sender, EventArgs e)
        {
            adminForm.OpenChildForm(new network(adminForm, null));
        }
    }
}
