/*
 * Fills two grids from the local machine and loads two dependent drop-down lists from an API. The
 * constructor builds the controls, hides the scan button when a popup is passed in, and starts
 * InitializeAsync, which awaits LoadStatus to fill drpstats. When the user picks a status while
 * that combo has focus, its srno is passed to LoadsbStatus, which fills drpsbsts. The scan button
 * runs LoadNetworkDataAsync: GetBluetoothDevices fills blthdtgrd from WMI, then GetAllNetworks
 * fills ntwrkdtgrd from WMI adapters (using GetIPAddress for each one) and from netsh output.
 * Every method catches its own exceptions, shows message boxes and reports through
 * CommonClass.MailErrorAPI with the method name.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace RALSANOR
{
    public partial class network : Form
    {
        /// <summary>
        /// Used only by nextbtn_Click, which checks it for null before building a popup with it.
        /// </summary>
        private Adminform _mdiParent;
        private popup _popup;
        /// <summary>
        /// Read once, when the form is constructed, so later session changes are not seen. Both
        /// values go into every LoadStatusAsync call this form makes.
        /// </summary>
        private string brid = CommonClass.SessionManager.Get("brid");
        private string Compid = CommonClass.SessionManager.Get("Compid");

        /// <summary>
        /// mdiParent may be null here; only nextbtn_Click checks it. A non-null parentPopup hides
        /// the scan button, which leaves the public LoadNetworkDataAsync as the way to fill the
        /// grids from outside the form.
        /// </summary>
        public network(Adminform mdiParent, popup parentPopup)
        {
            try
            {
                InitializeComponent();
                _mdiParent = mdiParent;
                _popup = parentPopup; // Store the reference
                shwdvcbtn.Visible = (_popup == null);  // Hide the button if _popup is not null
                // InitializeAsync is async void, so the constructor returns before the status list
                // is loaded, and drpstats stays empty until the awaited API call completes.
                InitializeAsync(); // Ensure it's async
            }
            catch (Exception ex)
            {
                // The same error path repeats in every method: two message boxes, then a mail
                // report. GetFrame(0) is the frame where the exception was thrown, and
                // GetFileLineNumber gives 0 when no debug symbols are available.
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), "constructor", mylog, ex.Message, lineNumber);
            }

        }

        /// <summary>
        /// Being async void, nothing can await this method or catch exceptions from it, so this
        /// try/catch is the last handler for the status load.
        /// </summary>
        private async void InitializeAsync()
        {
            try
            {
                await LoadStatus(); // Wait for Status to load
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(InitializeAsync), mylog, ex.Message, lineNumber);
            }
        }

        public async Task LoadStatus()
        {
            try
            {
                // The status list is requested with 0 and an empty string. LoadsbStatus instead
                // passes 1 and the chosen status srno to the same call.
                var response = await SystemAnalyzer.apicall.LoadStatusAsync("else", "stma", brid, Compid,0,"");

                if (response != null && response.Data != null)
                {
                    // If assigning DataSource raises SelectedIndexChanged,
                    // drpstats_SelectedIndexChanged does nothing, because the combo is not focused
                    // during this load. DisplayMember and ValueMember must name properties of the
                    // returned items.
                    drpstats.DataSource = response.Data; // Use proper data source
                    drpstats.DisplayMember = "name"; // The name shown in the dropdown
                    drpstats.ValueMember = "srno"; // Use "srno" as the value
                }
                else
                {
                    MessageBox.Show("No data received from API.");
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(LoadStatus), mylog, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Each call replaces the sub status list. When the response or its Data is null, a message
        /// is shown and the previous list stays in the combo.
        /// </summary>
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
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(LoadsbStatus), mylog, ex.Message, lineNumber);
            }
        }
        /// <summary>
        /// Despite the name, this runs synchronously on the calling thread and blocks until both
        /// the WMI queries and the netsh processes finish. Each step catches its own errors, so a
        /// Bluetooth failure still lets the network grid be filled.
        /// </summary>
        public void LoadNetworkDataAsync()
        {
            try
            {
                GetBluetoothDevices(blthdtgrd);
                GetAllNetworks(ntwrkdtgrd);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(LoadNetworkDataAsync), mylog, ex.Message, lineNumber);
            }
        }
        private void shwdvcbtn_Click(object sender, EventArgs e)
        {
            try
            {
                LoadNetworkDataAsync();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(shwdvcbtn_Click), mylog, ex.Message, lineNumber);
            }
        }
        /// <summary>
        /// Scans every Plug and Play entity and keeps those whose name contains "Bluetooth".
        /// Contains is ordinal and case sensitive: "Generic Bluetooth Adapter" is listed, but
        /// "generic bluetooth adapter" is not. Matching rows fill both columns, while message rows
        /// fill only the first.
        /// </summary>
        public  void GetBluetoothDevices(DataGridView dataGridView)
        {
            try
            {
                var searcher = new System.Management.ManagementObjectSearcher("SELECT * FROM Win32_PnPEntity");
                bool bluetoothFound = false;

                // Clearing first makes a second scan replace the rows instead of appending
                // duplicates.
                dataGridView.Rows.Clear(); // Ensure clearing before adding

                // The using blocks dispose the searcher, the result collection and each
                // ManagementObject, including the ones that are not listed.
                using (searcher)
                using (var devices = searcher.Get())
                foreach (System.Management.ManagementObject device in devices)
                using (device)
                {
                    if (device["Name"] != null && device["DeviceID"] != null)
                    {
                        string deviceName = device["Name"].ToString();
                        string deviceId = device["DeviceID"].ToString();

                        // Both values must be non-empty after ToString. An entity whose Name is an
                        // empty string is skipped without reaching the fallback branch below.
                        if (!string.IsNullOrEmpty(deviceName) && !string.IsNullOrEmpty(deviceId))
                        {
                            if (deviceName.Contains("Bluetooth"))  // Simplified check
                            {
                                dataGridView.Rows.Add(deviceName, deviceId);
                                bluetoothFound = true;
                            }
                        }
                    }
                    else if ((device["Name"]?.ToString() ?? device["DeviceID"]?.ToString() ?? "").Contains("Bluetooth"))
                    {
                        // A Bluetooth entity missing Name or DeviceID adds this row and sets the
                        // found flag. After that, the "none found" row is not added.
                        dataGridView.Rows.Add("Bluetooth device found, but missing 'Name' or 'DeviceID'");
                        bluetoothFound = true;
                    }
                }

                // The placeholder is added only when no entity matched either branch.
                if (!bluetoothFound)
                {
                    dataGridView.Rows.Add("No Bluetooth devices found.");
                }
            }
            catch (Exception ex)
            {
                // This error row is appended after any rows added before the failure, so the grid
                // can hold partial results followed by the error.
                dataGridView.Rows.Add($"Error: {ex.Message}");
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(GetBluetoothDevices), mylog, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Lists WMI adapters first and visible Wi-Fi networks second into the same grid. Every WMI
        /// adapter row is labelled "LAN", wireless adapters included; Wi-Fi rows come only from
        /// netsh.
        /// </summary>
        public void GetAllNetworks(DataGridView dataGridView)
        {
            try
            {
                 // The query skips adapters whose NetConnectionID is null, so connectionName below
                 // normally has a value and "N/A" is only a guard.
                 dataGridView.Rows.Clear();
                bool found = false;

                // 1️⃣ Get All Network Adapters
                var adapterSearcher = new System.Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapter WHERE NetConnectionID IS NOT NULL");

                using (adapterSearcher)
                using (var adapters = adapterSearcher.Get())
                foreach (System.Management.ManagementObject adapter in adapters)
                using (adapter)
                {
                    string adapterName = adapter["Name"]?.ToString() ?? "Unknown";
                    string connectionName = adapter["NetConnectionID"]?.ToString() ?? "N/A";
                    string macAddress = adapter["MACAddress"]?.ToString() ?? "N/A";
                    // A null NetEnabled counts as "Disconnected". For example, an adapter
                    // reporting NetEnabled = true shows "Connected".
                    string status = (adapter["NetEnabled"] != null && (bool)adapter["NetEnabled"]) ? "Connected" : "Disconnected";
                    // The connection name (NetConnectionID) is passed, not the adapter name.
                    // GetIPAddress matches it against the interface name or the whole
                    // description.
                    string ipAddress = GetIPAddress(connectionName);

                    // The six values follow the grid's column order: Status, Network Type, Adapter
                    // Name / SSID, Connection Name, MAC Address, IP Address.
                    dataGridView.Rows.Add(status, "LAN", adapterName, connectionName, macAddress, ipAddress);
                    found = true;
                }

                // 2️⃣ Get Wi-Fi Networks
                var wifiAdapterCheck = new System.Diagnostics.ProcessStartInfo
                {
                    FileName = "cmd.exe",
                    Arguments = "/C netsh wlan show interfaces",
                    RedirectStandardOutput = true,
                    UseShellExecute = false,
                    CreateNoWindow = true
                };

                // Standard output is read to the end before WaitForExit; waiting first could block
                // if the redirected output filled its buffer.
                var wifiAdapterProcess = new System.Diagnostics.Process { StartInfo = wifiAdapterCheck };
                wifiAdapterProcess.Start();
                string wifiAdapterOutput = wifiAdapterProcess.StandardOutput.ReadToEnd();
                wifiAdapterProcess.WaitForExit();

                // This compares against a literal English message. Any other output, including an
                // error message, leads on to the second netsh call.
                if (!wifiAdapterOutput.Contains("There is no wireless interface on the system"))
                {
                    var wifiSearchInfo = new System.Diagnostics.ProcessStartInfo
                    {
                        FileName = "cmd.exe",
                        Arguments = "/C netsh wlan show networks",
                        RedirectStandardOutput = true,
                        UseShellExecute = false,
                        CreateNoWindow = true
                    };

                    var wifiSearchProcess = new System.Diagnostics.Process { StartInfo = wifiSearchInfo };
                    wifiSearchProcess.Start();
                    string wifiList = wifiSearchProcess.StandardOutput.ReadToEnd();
                    wifiSearchProcess.WaitForExit();

                    // A line such as "SSID 1 : HomeNet" captures "HomeNet". Because '.' matches
                    // '\r', the capture can end with a carriage return, which Trim removes; a
                    // hidden network line "SSID 2 : " gives an empty SSID.
                    var regex = new System.Text.RegularExpressions.Regex(@"SSID\s+\d+\s+:\s+(.*)");
                    var matches = regex.Matches(wifiList);

                    foreach (System.Text.RegularExpressions.Match match in matches)
                    {
                        if (match.Groups.Count > 1)
                        {
                            string ssid = match.Groups[1].Value.Trim();
                            // For these rows the Status column holds a label rather than a state,
                            // and the unknown columns are filled with "-".
                            dataGridView.Rows.Add("Available Wi-Fi Networks", "Wi-Fi", ssid, "-", "-", "-");
                            found = true;
                        }
                    }
                }

                // The placeholder appears only when there were no WMI adapters and no SSID
                // matches.
                if (!found)
                {
                    dataGridView.Rows.Add("No available networks found.");
                }
            }
            catch (Exception ex)
            {
                dataGridView.Rows.Add("Error: " + ex.Message);
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(GetAllNetworks), mylog, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Uses exact, case-sensitive equality against the interface Name or Description. It
        /// returns the first IPv4 unicast address of the first matching interface that has one;
        /// IPv6-only matches fall through to the next interface and finally to "No IP Assigned".
        /// </summary>
        private string GetIPAddress(string adapterName)
        {
            try
            {
                foreach (var nic in System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces())
                {
                    if (nic.Name == adapterName || nic.Description == adapterName)
                    {
                        foreach (var ip in nic.GetIPProperties().UnicastAddresses)
                        {
                            if (ip.Address.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork) // IPv4
                            {
                                return ip.Address.ToString();
                            }
                        }
                    }
                }
                return "No IP Assigned";
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(GetIPAddress), mylog, ex.Message, lineNumber);
                // Returning a string instead of throwing lets GetAllNetworks still add the adapter
                // row, with "Error" in the IP column.
                return "Error";
            }
        }
        /// <summary>
        /// Stops with an error box when no MDI parent was given, so popup is only constructed with
        /// a non-null parent.
        /// </summary>
        private void nextbtn_Click(object sender, EventArgs e)
        {
            try
            {
                if (_mdiParent == null)
                {
                    MessageBox.Show("Error: MDI Parent is null!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                popup networkform = new popup(_mdiParent);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(nextbtn_Click), mylog, ex.Message, lineNumber);
            }

        }

        /// <summary>
        /// Calling the base method raises FormClosing for subscribers. Any exception they throw is
        /// reported here instead of leaving the close path.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            try
            {
                base.OnFormClosing(e);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(OnFormClosing), mylog, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// The Focused check means only changes made while the combo has focus load sub statuses;
        /// changes made while focus is elsewhere, as during data binding, are ignored.
        /// </summary>
        private async void drpstats_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                if (drpstats.Focused && drpstats.SelectedItem != null)
                {
                    // The cast requires the bound items to be ApiResponse.DataItem, which holds
                    // for the Data list assigned in LoadStatus. The srno string becomes the filter
                    // argument for LoadsbStatus.
                    string selectedStatus = ((SystemAnalyzer.ApiResponse.DataItem)drpstats.SelectedItem).srno;
                    await LoadsbStatus(selectedStatus);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                allclassfile.allnfo mylog = new allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);

                var trace = new System.Diagnostics.StackTrace(ex, true); // 'true' includes file and line info
                var frame = trace.GetFrame(0); // Gets the top frame
                int lineNumber = frame.GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + nameof(network), nameof(drpstats_SelectedIndexChanged), mylog, ex.Message, lineNumber);
            }
        }
    }
}
