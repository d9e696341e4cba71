/*
 * Runs a webcam preview form: the first DirectShow video input device streams frames into the
 * camerabx preview, and a capture copies the current frame into cpturimgbx and writes it as a PNG
 * file. Two combo boxes are filled from the status API, and the second is reloaded whenever the
 * user picks an entry in the first. The constructor captures the UI synchronization context that
 * the frame handler later posts to, starts the status load without waiting, and starts the preview
 * itself only when no popup is given. With a popup, LoadCamera drives a timed run that starts the
 * camera, captures once, saves the "camr" data and closes the popup, while OnFormClosing stops the
 * capture thread.
 */
using System;
using System.Drawing;
using System.IO;
using System.Threading.Tasks;
using System.Windows.Forms;
using AForge.Video;
using AForge.Video.DirectShow;
using Newtonsoft.Json;
using static SystemAnalyzer.apicall;
using static SystemAnalyzer.ApiResponse;
namespace RALSANOR
{
    public partial class camera : Form
    {
        private Adminform _mdiParent;
        private FilterInfoCollection videoDevices;
        /// <summary>
        /// videoSource stays null when no device is found or StartCamera never ran, which
        /// OnFormClosing checks before stopping it.
        /// </summary>
        private VideoCaptureDevice videoSource;
        /// <summary>
        /// Popup that LoadCamera closes once a timed run is done; null means the form was opened on
        /// its own.
        /// </summary>
        private popup _popup;
        /// <summary>
        /// Captured on the UI thread that builds the form; video_NewFrame posts preview updates to
        /// it from the capture thread.
        /// </summary>
        private System.Threading.SynchronizationContext uiContext;
        /// <summary>
        /// Branch and company ids are read from the session once, when the form is built, and
        /// passed to every status lookup.
        /// </summary>
        string brid = CommonClass.SessionManager.Get("brid");
        string Compid = CommonClass.SessionManager.Get("Compid");
        public camera(Adminform mdiParent,popup parentPopup)
        {
            
            try
            {
                InitializeComponent();
                uiContext = System.Threading.SynchronizationContext.Current;
                _mdiParent = mdiParent;
                _popup = parentPopup;
                // Not awaited: the constructor returns at once and drpstats fills in when the API
                // answers.
                InitializeAsync();
                // Opened on its own rather than in the analyzer's popup chain, where LoadCamera
                // starts it, the preview starts here so that Capture has a frame to take.
                if (_popup == null)
                {
                    StartCamera();
                }
            }
            catch (Exception ex)
            {
                // Every method repeats this handler: two message boxes, then the message, the
                // method name, a new allnfo and the line number of the exception's top stack frame
                // go to CommonClass.MailErrorAPI; that line number is 0 when no symbol file is
                // available.
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK,MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "constructor", z, ex.Message, linenumb);
            }
           
        }

        private async void InitializeAsync()
        {
            try
            {
                await LoadStatus();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "InitializeAsync_camera", z, ex.Message, linenumb);
            }
        }
        public async Task LoadStatus()
        {
            try
            {
                // Top-level list, asked for with "stma", flag 0 and no parent value. Items show
                // their name and carry srno as their value, which drpstats_SelectedIndexChanged
                // reads to load the sub-statuses.
                var response = await LoadStatusAsync("else", "stma", this.brid, Compid, 0, "");
                if (response != null && response.Data != null)
                {
                    // Binding a new DataSource selects its first item and raises
                    // SelectedIndexChanged; the focus check in that handler keeps this from
                    // loading sub-statuses while the box is not focused.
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
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "LoadStatus_camera", z, ex.Message, linenumb);
            }
        }

        public async Task LoadsbStatus(string selectedStatus)
        {
            try
            {
                // Same lookup with "sbma", flag 1 and the chosen status srno, so the second list
                // holds only entries under that status. Each call replaces the whole DataSource.
                var response = await LoadStatusAsync("else", "sbma", this.brid, Compid, 1, selectedStatus);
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
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "LoadsbStatus_camera", z, ex.Message, linenumb);
            }
        }
        /// <summary>
        /// async void, so callers cannot await it and every failure ends in the catch below. The
        /// first five-second wait gives the device time to deliver frames, since captureimage does
        /// nothing while the preview is empty; the second runs before the "camr" data is saved and
        /// the popup closed, so a run takes at least ten seconds.
        /// </summary>
        public async void LoadCamera()
        {
            try
            {
                StartCamera();
                await Task.Delay(5000);
                captureimage();
                await Task.Delay(5000);
                await soundmic.SaveData("camr");
                MessageBox.Show("Scanning Completed");
                _popup.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "LoadCamera", z, ex.Message, linenumb);
            }
        }
        private void StartCamera()
        {
            try
            {
                // Enumerates DirectShow video input devices on every call; only the first one
                // found is used.
                videoDevices = new FilterInfoCollection(FilterCategory.VideoInputDevice);
                if (videoDevices.Count == 0)
                {
                    // With no device the method returns leaving videoSource null, so the preview
                    // stays blank and captures are skipped.
                    MessageBox.Show("No camera found.");
                    return;
                }

                videoSource = new VideoCaptureDevice(videoDevices[0].MonikerString);
                videoSource.NewFrame += new NewFrameEventHandler(video_NewFrame);
                // Start returns at once; frames then arrive on the capture thread through
                // video_NewFrame.
                videoSource.Start();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "StartCamera", z, ex.Message, linenumb);
            }
        }

        private void video_NewFrame(object sender, NewFrameEventArgs eventArgs)
        {
            try
            {
                // Frames arrive on the capture thread, and AForge reuses the frame bitmap after
                // the handler returns, so it is cloned before being kept. The PictureBox is set
                // on the UI thread through that thread's synchronization context, which works
                // before the form has a window handle, and the image it replaces is disposed.
                Bitmap frame = (Bitmap)eventArgs.Frame.Clone();
                uiContext.Post(state =>
                {
                    Image oldFrame = camerabx.Image;
                    camerabx.Image = frame;
                    oldFrame?.Dispose();
                }, null);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "video_NewFrame", z, ex.Message, linenumb);
            }
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            try
            {
                // SignalToStop followed by WaitForStop blocks until the capture thread ends, so no
                // further frames are delivered once the form goes on closing; base.OnFormClosing
                // is raised only after that.
                if (videoSource != null && videoSource.IsRunning)
                {
                    videoSource.SignalToStop();
                    videoSource.WaitForStop();
                }
                base.OnFormClosing(e);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "OnFormClosing", z, ex.Message, linenumb);
            }
        }
        /// <summary>
        /// Two clones are taken because the preview image is disposed as soon as the next frame
        /// replaces it: cpturimgbx keeps its own copy, and a second copy is saved and disposed at
        /// once so the displayed one stays valid. When no frame has arrived yet nothing is shown or
        /// saved.
        /// </summary>
        private void captureimage() {
            try
            {
                if (camerabx.Image != null)
                {
                    // The previous capture is disposed only after the new one is assigned, so the
                    // box never holds a disposed image.
                    Image oldCapture = cpturimgbx.Image;
                    cpturimgbx.Image = (Bitmap)camerabx.Image.Clone();
                    oldCapture?.Dispose();
                    using (Bitmap shot = (Bitmap)camerabx.Image.Clone())
                    {
                        SaveImage(shot);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "captureimage", z, ex.Message, linenumb);
            }
        }
        private void cpturbtn_Click(object sender, EventArgs e)
        {
            try
            {
                captureimage();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "cpturbtn_Click", z, ex.Message, linenumb);
            }
        }
        private void SaveImage(Bitmap image)
        {
            try
            {
                // Fixed absolute directory; CreateDirectory also builds any missing parent
                // folders.
                string directoryPath = @"D:/ICT/SMS/PROSCAN/PROSCAN/cpturimg";
                if (!Directory.Exists(directoryPath))
                {
                    Directory.CreateDirectory(directoryPath);
                }
                // The name is Image_ followed by an eight-digit date, an underscore and a
                // six-digit time, so its resolution is one second and two captures within the same
                // second target the same file.
                string fileName = "Image_" + DateTime.Now.ToString("yyyyMMdd_HHmmss") + ".png";
                string filePath = Path.Combine(directoryPath, fileName);

                // -1 means no invalid character was found; otherwise the save is skipped with a
                // message.
                if (filePath.IndexOfAny(Path.GetInvalidPathChars()) == -1)
                {
                    image.Save(filePath, System.Drawing.Imaging.ImageFormat.Png);
                }
                else
                {
                    MessageBox.Show("The file path contains invalid characters.");
                }

            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "SaveImage", z, ex.Message, linenumb);
            }
        }
        private async void drpstats_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                // Only a change made while the list has focus loads sub-statuses, so the selection
                // set when LoadStatus binds DataSource does not trigger a lookup.
                if (drpstats.Focused)
                {
                    if (drpstats.SelectedItem != null)
                    {
                        // The cast expects the bound items to be DataItem, as bound by LoadStatus;
                        // their srno is the parent value sent to LoadsbStatus.
                        string selectedStatus = ((DataItem)drpstats.SelectedItem).srno;
                        await LoadsbStatus(selectedStatus);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo z = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int linenumb = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "camera", "drpstats_SelectedIndexChanged", z, ex.Message, linenumb);
            }
        }
    }
}
