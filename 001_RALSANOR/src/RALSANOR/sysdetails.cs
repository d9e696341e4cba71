using Microsoft.VisualBasic.Devices;
using RALSANOR.allclassfile;
using System;
using System.Diagnostics;
using System.IO;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace RALSANOR
{
    /// <summary>
    /// System information: the computer, operating system, processor, memory, screen and drives
    /// of this machine, one property a row.
    /// </summary>
    public partial class sysdetails : Form
    {
        private Adminform _mdiParent;
        private popup _popup;
        private string brid = CommonClass.SessionManager.Get("brid");
        private string Compid = CommonClass.SessionManager.Get("Compid");

        public sysdetails(Adminform mdiParent, popup parentPopup)
        {
            try
            {
                InitializeComponent();
                _mdiParent = mdiParent;
                _popup = parentPopup;
                LoadSystemDetails();
                InitializeAsync();
            }
            catch (Exception ex)
            {
                ShowError("constructor", ex);
            }
        }

        public void LoadSystemDetails()
        {
            try
            {
                ComputerInfo info = new ComputerInfo();
                dgvinfo.Rows.Clear();
                dgvinfo.Rows.Add("Computer Name", Environment.MachineName);
                dgvinfo.Rows.Add("User Name", Environment.UserName);
                dgvinfo.Rows.Add("Operating System", info.OSFullName + " (" + Environment.OSVersion.VersionString + ")");
                dgvinfo.Rows.Add("64-bit Operating System", Environment.Is64BitOperatingSystem ? "Yes" : "No");
                dgvinfo.Rows.Add("Processors", Environment.ProcessorCount.ToString());
                dgvinfo.Rows.Add("Total Memory", ToGB(info.TotalPhysicalMemory));
                dgvinfo.Rows.Add("Available Memory", ToGB(info.AvailablePhysicalMemory));
                dgvinfo.Rows.Add("Screen Resolution", Screen.PrimaryScreen.Bounds.Width + " x " + Screen.PrimaryScreen.Bounds.Height);
                dgvinfo.Rows.Add("Runtime Version", Environment.Version.ToString());
                foreach (DriveInfo drive in DriveInfo.GetDrives())
                {
                    if (drive.IsReady)
                    {
                        dgvinfo.Rows.Add("Drive " + drive.Name, drive.DriveType + ", " + ToGB((ulong)drive.AvailableFreeSpace) + " free of " + ToGB((ulong)drive.TotalSize));
                    }
                }
            }
            catch (Exception ex)
            {
                ShowError("LoadSystemDetails", ex);
            }
        }

        private static string ToGB(ulong bytes)
        {
            return (bytes / 1073741824.0).ToString("0.00") + " GB";
        }

        private async void InitializeAsync()
        {
            try
            {
                await LoadStatus();
            }
            catch (Exception ex)
            {
                ShowError("InitializeAsync_sysdetails", ex);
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
                ShowError("LoadStatus_sysdetails", ex);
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
                ShowError("LoadsbStatus_sysdetails", ex);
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
            CommonClass.MailErrorAPI(CommonClass.p.softname + "sysdetails", function, p, ex.Message, line);
        }
    }
}
