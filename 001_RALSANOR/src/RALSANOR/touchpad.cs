using RALSANOR.allclassfile;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace RALSANOR
{
    /// <summary>
    /// Touchpad test: pointer movement over the pad draws a trail, and left, right and double
    /// clicks and wheel turns are counted.
    /// </summary>
    public partial class touchpad : Form
    {
        private Adminform _mdiParent;
        private popup _popup;
        private string _sysrno;
        private string brid = CommonClass.SessionManager.Get("brid");
        private string Compid = CommonClass.SessionManager.Get("Compid");

        private Point? lastPoint;
        private int leftClicks, rightClicks, doubleClicks, scrolls;

        public touchpad(Adminform mdiParent, popup parentPopup, string sysrno)
        {
            try
            {
                InitializeComponent();
                _mdiParent = mdiParent;
                _popup = parentPopup;
                _sysrno = sysrno;
                ClearPad();
                InitializeAsync();
            }
            catch (Exception ex)
            {
                ShowError("constructor", ex);
            }
        }

        private void ClearPad()
        {
            picpad.Image?.Dispose();
            Bitmap pad = new Bitmap(picpad.Width, picpad.Height);
            using (Graphics g = Graphics.FromImage(pad))
            {
                g.Clear(Color.White);
            }
            picpad.Image = pad;
            lastPoint = null;
            leftClicks = rightClicks = doubleClicks = scrolls = 0;
            ShowCounts();
        }

        private void picpad_MouseMove(object sender, MouseEventArgs e)
        {
            if (lastPoint.HasValue)
            {
                using (Graphics g = Graphics.FromImage(picpad.Image))
                using (Pen pen = new Pen(Color.RoyalBlue, 3))
                {
                    g.DrawLine(pen, lastPoint.Value, e.Location);
                }
                picpad.Invalidate();
            }
            lastPoint = e.Location;
        }

        private void picpad_MouseLeave(object sender, EventArgs e)
        {
            lastPoint = null;
        }

        private void picpad_MouseClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left) leftClicks++;
            if (e.Button == MouseButtons.Right) rightClicks++;
            picpad.Focus();
            ShowCounts();
        }

        private void picpad_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            doubleClicks++;
            ShowCounts();
        }

        private void picpad_MouseWheel(object sender, MouseEventArgs e)
        {
            scrolls++;
            ShowCounts();
        }

        private void clrbtn_Click(object sender, EventArgs e)
        {
            ClearPad();
        }

        private void ShowCounts()
        {
            lblresult.Text = "Left clicks: " + leftClicks + "    Right clicks: " + rightClicks
                + "    Double clicks: " + doubleClicks + "    Scrolls: " + scrolls;
        }

        private async void InitializeAsync()
        {
            try
            {
                await LoadStatus();
            }
            catch (Exception ex)
            {
                ShowError("InitializeAsync_touchpad", ex);
            }
        }

        public async Task LoadStatus()
        {
            try
            {
                var response = await SystemAnalyzer.apicall.LoadStatusAsync("else", "stma", brid, Compid, 0, "");
                if (response != null && response.Data != null)
                {
                    drpstats.DataSource = response.Data;
                    drpstats.DisplayMember = "name";
                    drpstats.ValueMember = "srno";
                }
                else
                {
                    MessageBox.Show("No data received from API.");
                }
            }
            catch (Exception ex)
            {
                ShowError("LoadStatus_touchpad", ex);
            }
        }

        public async Task LoadsbStatus(string selectedStatus)
        {
            try
            {
                var response = await SystemAnalyzer.apicall.LoadStatusAsync("else", "sbma", brid, Compid, 1, selectedStatus);
                if (response != null && response.Data != null)
                {
                    drpsbsts.DataSource = response.Data;
                    drpsbsts.DisplayMember = "name";
                    drpsbsts.ValueMember = "srno";
                }
                else
                {
                    MessageBox.Show("No data received from API.");
                }
            }
            catch (Exception ex)
            {
                ShowError("LoadsbStatus_touchpad", ex);
            }
        }

        private async void drpstats_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                if (drpstats.Focused && drpstats.SelectedItem != null)
                {
                    string selectedStatus = ((SystemAnalyzer.ApiResponse.DataItem)drpstats.SelectedItem).srno;
                    await LoadsbStatus(selectedStatus);
                }
            }
            catch (Exception ex)
            {
                ShowError("drpstats_SelectedIndexChanged", ex);
            }
        }

        private void ShowError(string function, Exception ex)
        {
            MessageBox.Show("An error occurred: " + ex.Message);
            allnfo p = new allnfo();
            MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
            int line = new StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
            CommonClass.MailErrorAPI(CommonClass.p.softname + "touchpad", function, p, ex.Message, line);
        }
    }
}
