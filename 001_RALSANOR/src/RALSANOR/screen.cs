/*
 * Loads status choices from an API into the first drop-down, and when the user picks one, loads
 * matching sub-status choices into the second. It can also cover the screen with a full-screen
 * overlay that changes colour once a second through twelve colours and then closes; Escape closes
 * it early. LoadScreen runs a short wait, then the overlay until it ends, then another wait, and
 * then hands a soundmic form, built from the same parent, popup and serial, to the popup. Every
 * method catches its own exceptions, shows two message boxes and reports through
 * CommonClass.MailErrorAPI with a method label and a line number.
 */
using AForge.Video;
using AForge.Video.DirectShow;
using Gma.System.MouseKeyHook;
using Newtonsoft.Json;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;
using System.Windows.Forms;
using System.Xml.Serialization;


namespace RALSANOR
{
    public partial class screen : Form
    {


        /// <summary>
        /// Kept only to be passed on to the soundmic form that LoadScreen creates; _popup also
        /// hosts that form.
        /// </summary>
        private Adminform _mdiParent;
        private popup _popup;

        private string _sysrno;


        /// <summary>
        /// Field initializers run before the constructor body, so both session values are read once
        /// per instance and sent with every status request.
        /// </summary>
        private string brid = CommonClass.SessionManager.Get("brid");
        private string Compid = CommonClass.SessionManager.Get("Compid");

        public screen(Adminform mdiParent, popup parentPopup, string sysrno)
        {
            try
            {
                InitializeComponent();
                _sysrno = sysrno;
                _mdiParent = mdiParent;
                _popup = parentPopup;
                // Not awaited: the constructor returns before the status list arrives, and load
                // failures are handled inside InitializeAsync and LoadStatus.
                InitializeAsync();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // With true, the trace keeps file information; frame 0 is the method that threw,
                // and GetFileLineNumber gives 0 when no debug symbols are available.
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "constructor", p, ex.Message, line);


            }
        }



        /// <summary>
        /// Declared async void so the constructor can start it; because no caller awaits it, its
        /// catch is the only place an escaping fault is seen.
        /// </summary>
        private async void InitializeAsync()
        {
            try
            {
                // Wait for LoadStatus() to complete
                await LoadStatus();

            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "InitializeAsync_screen", p, ex.Message, line);


            }
        }


        /// <summary>
        /// Requests the top-level list with "stma", flag 0 and an empty filter, and binds the
        /// returned items to drpstats, showing "name" and using "srno" as the value. On a null
        /// response or null Data a message is shown and the drop-down keeps whatever it had.
        /// </summary>
        public async Task LoadStatus()
        {
            try
            {
                SystemAnalyzer.ApiResponse apiResponse = await SystemAnalyzer.apicall.LoadStatusAsync("else", "stma", brid, Compid, 0, "");

                if (apiResponse != null && apiResponse.Data != null)
                {
                    // Binding can raise SelectedIndexChanged; the Focused check in
                    // drpstats_SelectedIndexChanged keeps that from loading sub-statuses by
                    // itself.
                    drpstats.DataSource = apiResponse.Data;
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
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "LoadStatus_screen", p, ex.Message, line);

            }
        }

        /// <summary>
        /// Same request as LoadStatus but with "sbma", flag 1 and the chosen status srno as filter;
        /// each call replaces the drpsbsts data source with the new list.
        /// </summary>
        public async Task LoadsbStatus(string selectedStatus)
        {

            try
            {


                SystemAnalyzer.ApiResponse apiResponse = await SystemAnalyzer.apicall.LoadStatusAsync("else", "sbma", brid, Compid, 1, selectedStatus);

                if (apiResponse != null && apiResponse.Data != null)
                {
                    drpsbsts.DataSource = apiResponse.Data;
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
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "LoadsbStatus_screen", p, ex.Message, line);

            }
        }




        /// <summary>
        /// Async void, so callers cannot await it or see its failures. Sequence: 500 ms pause, the
        /// overlay until it closes, 1000 ms pause, then the soundmic form is created.
        /// </summary>
        public async void LoadScreen()
        {
            try
            {

              await Task.Delay(500);

                // Call StartColorCyclingOverlay and wait for it to finish
                await StartColorCyclingOverlayAsync();

                // Wait for 1 second after StartColorCyclingOverlayAsync completes
                await Task.Delay(1000);

                // Now show the soundmic form after a short delay
                soundmic f5 = new soundmic(_mdiParent, _popup, _sysrno);
                // The new form is placed in the popup first and only then started with
                // Loadsoundmic.
                _popup.LoadForm(f5);
                f5.Loadsoundmic();

            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "LoadScreen", p, ex.Message, line);

            }
        }


        /// <summary>
        /// Returns a task that completes when the overlay ends, which happens in one of three ways:
        /// the colours run out, Escape is pressed, or a tick finds the overlay already disposed.
        /// </summary>
        private Task StartColorCyclingOverlayAsync()
        {

            try
            {
                // TrySetResult is used on every path because more than one path may try to finish
                // the same task, and a second SetResult would throw.
                var tcs = new TaskCompletionSource<bool>();

                Form overlay = new Form

                {
                    WindowState = FormWindowState.Maximized,
                    FormBorderStyle = FormBorderStyle.None,
                    TopMost = true,
                    BackColor = Color.White,
                    KeyPreview = true
                };

                // Focus lets the KeyPreview form receive the Escape key without a click first.
                overlay.Load += (s, e) => overlay.Focus();
                overlay.Show();

                // The index is shared across ticks; the tick after the last colour ends the cycle.
                int index = 0;
                Color[] colors = {
                Color.Red, Color.Blue, Color.Green, Color.Yellow,
                Color.Purple, Color.Orange, Color.Cyan, Color.Magenta,
                Color.Brown, Color.Pink, Color.Gray, Color.Lime
            };

                // A Windows Forms timer, so ticks run on the UI thread and can set overlay
                // properties directly. The first tick comes after 1000 ms, so the screen is white
                // for one second. Ticks 1 to 12 set the twelve colours, and tick 13 closes the
                // overlay, about 13 seconds in all.
                Timer timer = new Timer { Interval = 1000 };
                timer.Tick += (sender, args) =>
                {
                    // Covers the overlay being closed some other way while the timer still runs:
                    // the timer stops and the task still completes.
                    if (overlay.IsDisposed)
                    {
                        timer.Stop();
                        tcs.TrySetResult(true); // Complete the task when the timer ends
                    }
                    else if (index == colors.Length)
                    {
                        // Every colour was shown for its tick; the overlay closes instead of looping.
                        overlay.Close();
                        timer.Stop();
                        tcs.TrySetResult(true); // Complete the task when the timer ends
                    }
                    else
                    {
                        overlay.BackColor = colors[index];
                        index++;
                    }

                };

                overlay.KeyDown += (senderOverlay, keyEventArgs) =>
                {
                    // Stopping the timer before closing keeps later ticks from touching the closed
                    // form.
                    if (keyEventArgs.KeyCode == Keys.Escape)
                    {
                        timer.Stop();
                        overlay.Close();
                        tcs.TrySetResult(true); // Complete the task when the timer ends
                    }
                };

                timer.Start();

                // Returned right after the timer starts; the caller's await resumes only when one
                // of the completion paths runs.
                return tcs.Task; // Return the task that will complete after the color cycling
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "StartColorCyclingOverlayAsync", p, ex.Message, line);
                // A completed task lets an awaiting LoadScreen carry on to the soundmic step even
                // when the overlay failed to start.
                return Task.CompletedTask;

            }

        }




        /// <summary>
        /// Starts the overlay without awaiting it: the handler returns at once and nothing runs
        /// when the overlay ends, so soundmic is not opened from this button.
        /// </summary>
        private void strtbtn_Click(object sender, EventArgs e)
        {
            try
            {

                StartColorCyclingOverlayAsync();


            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "strtbtn_Click", p, ex.Message, line);

            }
        }


        private void nxtbtn_Click(object sender, EventArgs e)
        {
          

        }

        /// <summary>
        /// Calls the base method so FormClosing subscribers still run; anything they throw is
        /// caught and reported here.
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
                RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                var st = new StackTrace(ex, true);
                var frame = st.GetFrame(0);
                int line = frame.GetFileLineNumber();

                CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "OnFormClosing", p, ex.Message, line);

            }
        }

        /// <summary>
        /// Acts only while drpstats has focus, so changes made in code, such as the DataSource
        /// binding in LoadStatus, do not trigger a sub-status request.
        /// </summary>
        private async void drpstats_SelectedIndexChanged(object sender, EventArgs e)
        {
           

            {
                try
                {
                    if (drpstats.Focused)
                    {
                        if (drpstats.SelectedItem != null)
                        {
                            // The cast needs the items to be ApiResponse.DataItem, as bound from
                            // apiResponse.Data; any other item type throws and ends up in the
                            // catch below.
                            string selectedStatus = ((SystemAnalyzer.ApiResponse.DataItem)drpstats.SelectedItem).srno;
                            await LoadsbStatus(selectedStatus);
                        }

                    }
                }

                catch (Exception ex)
                {
                    MessageBox.Show("An error occurred: " + ex.Message);
                    RALSANOR.allclassfile.allnfo p = new RALSANOR.allclassfile.allnfo();
                    MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    var st = new StackTrace(ex, true);
                    var frame = st.GetFrame(0);
                    int line = frame.GetFileLineNumber();

                    CommonClass.MailErrorAPI(CommonClass.p.softname + "screen", "drpstats_SelectedIndexChanged", p, ex.Message, line);

                }
            }
        }



    }
}
