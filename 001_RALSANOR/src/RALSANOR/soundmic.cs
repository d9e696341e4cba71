/*
 * A Windows Forms screen for checking a machine's speaker and microphone. It reads a random
 * four-digit number aloud with speech synthesis and listens for a spoken number, using a
 * recognizer whose grammar holds every value from 1000 to 9999. When the recognized or typed text
 * equals the spoken number, it shows a fading success image. The constructor starts loading the
 * status list from the API without waiting for it, and choosing a status by hand then loads its
 * sub-statuses. The timed flow in Loadsoundmic speaks the number, waits, saves a record through a
 * stored procedure and then hands over to the camera form, and most methods catch, show and mail
 * their own exceptions.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Media;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Speech.Recognition;
using System.Speech.Synthesis;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using Newtonsoft.Json;

namespace RALSANOR
{
    /// <summary>
    /// generatedNumber is the state shared by speaking in StartSound and checking in VerifyInput,
    /// so a check is only meaningful after a play. Before any play it is 0, and no four-character
    /// entry equals "0", so every check fails.
    /// </summary>
    public class soundmic : Form
    {
        /// <summary>
        /// One recognizer lives for the whole form; InitializeSpeechRecognition loads the grammar
        /// into it, subscribes to it and starts continuous recognition.
        /// </summary>
        private SpeechRecognitionEngine recognizer = new SpeechRecognitionEngine();
        /// <summary>
        /// Reused by every StartSound call, which sets rate, volume and voice again each time.
        /// </summary>
        private SpeechSynthesizer synthesizer = new SpeechSynthesizer();
        private Random random = new Random();
        /// <summary>
        /// Target of Stopsound, which the stop button, form closing and the timed flow all call.
        /// </summary>
        private SoundPlayer player = new SoundPlayer();
        /// <summary>
        /// The number last spoken, in 1000..9998 because Random.Next excludes its upper bound;
        /// VerifyInput compares it as a string.
        /// </summary>
        private int generatedNumber;
        /// <summary>
        /// MDI host form; nxtbtn_Click checks it for null before opening the camera form, and
        /// Loadsoundmic passes it to the new popup and camera.
        /// </summary>
        private Adminform _mdiParent;
        private popup _popup;
        /// <summary>
        /// Static, so it is read once from the "MyDBConnection" config entry when the class is
        /// first used, and the static SaveData shares it.
        /// </summary>
        private static string connectionString = System.Configuration.ConfigurationManager.ConnectionStrings["MyDBConnection"].ConnectionString;
        /// <summary>
        /// brid and Compid are read from the session when the form is built and passed to both
        /// status lookups; SaveData reads its own copies from the session at save time.
        /// </summary>
        private string brid = CommonClass.SessionManager.Get("brid");
        private string Compid = CommonClass.SessionManager.Get("Compid");
        /// <summary>
        /// Static, so each new soundmic overwrites it; the static SaveData writes the serial number
        /// most recently passed to a constructor.
        /// </summary>
        private static string _sysrno;

        private Button plybtn;
        private TextBox txtRecognizedText;
        private ComboBox drpstats;
        private ComboBox drpsbsts;
        private TextBox txtrmrk;
        private TabControl devicetab;
        private TabPage tabinformation;
        private TabPage tabtesting;
        private Button strtmic;
        private Label sayword;
        private Label label2;
        private DataGridView dataGridView1;
        private PictureBox picSuccess;
        private ProgressBar prgrsbr;
        private IContainer components = null;


        /// <summary>
        /// Controls are built first so LoadStatus has a drpstats to bind. The status load is then
        /// started without being awaited, so the form can appear before the list arrives.
        /// </summary>
        public soundmic(Adminform mdiParent, popup parentPopup, string sysrno)
        {
            try
            {
                InitializeComponent();
                _sysrno = sysrno;
                _mdiParent = mdiParent;
                _popup = parentPopup;
                InitializeAsync();
            }
            catch (Exception ex)
            {
                // This catch pattern repeats through the form: the message is shown twice and a
                // fresh allnfo is built for the report.
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Line number of the throwing frame, taken from the stack trace; it comes back as
                // 0 when debug symbols are not available.
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                // Reports with the product name joined to "soundmic" and a tag naming the method,
                // so each catch in this form can be told apart.
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "constructor", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// async void so the constructor can fire it; LoadStatus catches its own exceptions, so
        /// this catch only sees faults that escape it.
        /// </summary>
        private async void InitializeAsync()
        {
            try
            {
                await LoadStatus();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "InitializeAsync_soundmic", allnfo, ex.Message, lineNumber);
            }
        }

        public async Task LoadStatus()
        {
            try
            {

                // Top-level statuses are requested with flag 0 and an empty parent filter, for the
                // session's branch and company.
                var response = await SystemAnalyzer.apicall.LoadStatusAsync("else", "stma", brid, Compid, 0, "");

                if (response != null && response.Data != null)
                {
                    // Each item shows its name and carries its srno as the value. Setting
                    // DataSource can raise SelectedIndexChanged, which the handler ignores because
                    // the combo is not focused at that moment.
                    drpstats.DataSource = response.Data;
                    drpstats.DisplayMember = "name";
                    drpstats.ValueMember = "srno";

                }
                else
                {
                    // A null response or null Data only shows a message, and the combo keeps
                    // whatever it held before.
                    MessageBox.Show("No data received from API.");
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "LoadStatus_soundmic", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Same binding shape as LoadStatus, but fills drpsbsts with the children of the chosen
        /// status srno.
        /// </summary>
        public async Task LoadsbStatus(string selectedStatus)
        {
            try
            {

                // Same lookup as LoadStatus, but with flag 1 and the parent srno as the filter.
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
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "LoadsbStatus_soundmic", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Each press speaks a new random number and replaces any earlier target.
        /// </summary>
        private void plybtn_Click(object sender, EventArgs e)
        {
            try
            {
                StartSound();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "plybtn_Click", allnfo, ex.Message, lineNumber);
            }
        }

        private void StartSound()
        {
            try
            {
                // The marquee bar is shown while speech is being set up.
                prgrsbr.Style = ProgressBarStyle.Marquee;
                prgrsbr.Visible = true;

                // Generate random 4-digit number
                generatedNumber = new Random().Next(1000, 9999);
                // Example: 4827 becomes "4827" and then "4 8 2 7", so the voice reads each digit
                // instead of "four thousand eight hundred twenty-seven".
                string numberToSpeak = generatedNumber.ToString();

                // Ensure correct pronunciation by inserting spaces between digits
                string formattedNumber = string.Join(" ", numberToSpeak.ToCharArray());

                // Set up the speech synthesizer
                synthesizer.Rate = -6;  // Slow speech for clarity
                synthesizer.Volume = 100;  // Max volume

                // Select a natural-sounding voice
                foreach (var voice in synthesizer.GetInstalledVoices())
                {
                    // The first installed voice whose name contains either string is selected; if
                    // none matches, the synthesizer keeps its current voice.
                    if (voice.VoiceInfo.Name.Contains("Heera") || voice.VoiceInfo.Name.Contains("Ravi"))
                    {
                        synthesizer.SelectVoice(voice.VoiceInfo.Name);
                        break;
                    }
                }

                // Speak the number
                synthesizer.SpeakAsync(formattedNumber);



                // SpeakAsync queues the text and returns at once, so this line runs while the
                // number is still being spoken.
                prgrsbr.Visible = false;




            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "StartSound", allnfo, ex.Message, lineNumber);

            }
        }

        /// <summary>
        /// The check runs only when the length is exactly 4, for example after typing the fourth
        /// digit or when the recognizer writes a four-digit result; shorter partial input is
        /// ignored.
        /// </summary>
        private void txtRecognizedText_TextChanged(object sender, EventArgs e)
        {
            try
            {
                if (txtRecognizedText.Text.Length == 4)
                {
                    VerifyInput();
                }


            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "txtRecognizedText_TextChanged", allnfo, ex.Message, lineNumber);
            }
        }

        private void VerifyInput()
        {
            try
            {
                // The text is trimmed and then compared as a string: a target of 4827 matches only
                // "4827". Because the box is Multiline, a typed line break counts toward the four
                // characters that trigger this check.
                string inputNumber = txtRecognizedText.Text.Trim();
                if (inputNumber == generatedNumber.ToString())
                {
                    ShowTickAnimation();
                }
                else
                {
                    // A wrong entry leaves both the text and the target unchanged; pressing play
                    // again picks a new target.
                    MessageBox.Show("Try again! Enter the correct number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "VerifyInput", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// async void so VerifyInput returns at once while the animation runs on the UI thread
        /// between awaits.
        /// </summary>
        private async void ShowTickAnimation()
        {
            try
            {
                picSuccess.Visible = true;

                // Eleven steps raise alpha from 0 to 100 at 50 ms each (about 0.55 s), then there
                // is a 1 s hold and eleven 500 ms steps back down (about 5.5 s), roughly 7 s in
                // all. Alpha peaks at 100 of 255, so the white backing is never opaque.
                for (int i = 0; i <= 100; i += 10) // Increase opacity
                {
                    picSuccess.BackColor = Color.FromArgb(i, Color.White);
                    await Task.Delay(50);
                }

                await Task.Delay(1000);

                for (int i = 100; i >= 0; i -= 10) // Decrease opacity
                {
                    picSuccess.BackColor = Color.FromArgb(i, Color.White);
                    await Task.Delay(500);
                }

                // Hide the success image after animation
                picSuccess.Visible = false;


            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "ShowTickAnimation", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Acts only while the combo has focus, that is, on a selection by the user; index changes
        /// caused by data binding in LoadStatus are skipped.
        /// </summary>
        private async void drpstats_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {

                if (this.drpstats.Focused)

                {
                    if (drpstats.SelectedItem != null)
                    {
                        // The cast relies on the bound list holding ApiResponse.DataItem objects
                        // as returned by LoadStatusAsync; srno becomes the parent filter for the
                        // sub-status lookup.
                        var selectedStatus = ((SystemAnalyzer.ApiResponse.DataItem)drpstats.SelectedItem).srno;
                        await LoadsbStatus(selectedStatus);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "drpstats_SelectedIndexChanged_soundmic", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Shows the spoken prompt and starts listening; the one-second delay only keeps the
        /// handler pending after recognition has begun.
        /// </summary>
        private async void strtmic_Click(object sender, EventArgs e)
        {
            try
            {
                sayword.Visible = true;
                InitializeSpeechRecognition();
                await Task.Delay(1000);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "strtmic_Click", allnfo, ex.Message, lineNumber);
            }

        }

        /// <summary>
        /// RecognizeAsync returns at once, and in Multiple mode it keeps raising SpeechRecognized
        /// for each matched phrase until recognition is stopped.
        /// </summary>
        private void InitializeSpeechRecognition()
        {
            try
            {
                prgrsbr.Style = ProgressBarStyle.Marquee;
                prgrsbr.Visible = true;

                // Set recognizer to use default audio input
                recognizer.SetInputToDefaultAudioDevice();

                // Load grammar with only numbers from 1000 to 9999
                recognizer.LoadGrammar(new Grammar(new GrammarBuilder(new Choices(GenerateNumberChoices()))));

                // Attach event handler for speech recognition
                recognizer.SpeechRecognized += Recognizer_SpeechRecognized;

                // Start recognition asynchronously (so UI doesn't freeze)
                recognizer.RecognizeAsync(RecognizeMode.Multiple);


                prgrsbr.Visible = false;


            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "InitializeSpeechRecognition", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Raised off the UI thread; Invoke runs the assignment on the UI thread, which raises
        /// TextChanged and so VerifyInput there. Result.Text is the matched choice, for example
        /// "4827".
        /// </summary>
        private void Recognizer_SpeechRecognized(object sender, SpeechRecognizedEventArgs e)
        {
            try
            {
                this.Invoke((MethodInvoker)delegate
                {
                    txtRecognizedText.Text = e.Result.Text;
                });
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "Recognizer_SpeechRecognized", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Index i - 1000 puts 1000 in slot 0 and 9999 in slot 8999, filling all 9000 slots, so the
        /// grammar accepts every value StartSound can produce. On error an empty array is returned.
        /// </summary>
        private string[] GenerateNumberChoices()
        {
            try
            {
                string[] numbers = new string[9000]; // 9000 numbers (1000-9999)
                for (int i = 1000; i <= 9999; i++)
                {
                    numbers[i - 1000] = i.ToString();
                }
                return numbers;
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "GenerateNumberChoices", allnfo, ex.Message, lineNumber);
                return new string[0];
            }
        }

        /// <summary>
        /// Stops only the SoundPlayer; the synthesizer and recognizer are not touched here.
        /// </summary>
        private void Stopsound()
        {
            try
            {
                player.Stop();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "Stopsound", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Stop button handler; it delegates to Stopsound, whose own catch handles most errors.
        /// </summary>
        private void stpbtn_Click(object sender, EventArgs e)
        {
            try
            {
                Stopsound();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "stpbtn_Click", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// The player is stopped before the base call, so FormClosing subscribers still run
        /// afterwards; an exception from either step is reported and not rethrown.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            try
            {
                Stopsound();
                base.OnFormClosing(e);
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "OnFormClosing", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Unattended run: speak, wait 10 s, stop, wait 5 s, then SaveData, which sleeps 5 s itself
        /// on a worker thread, so the camera step starts after about 20 s plus query time. The
        /// camera is built with a new popup p1 but loaded into this form's _popup, and LoadCamera
        /// is called one second after LoadForm.
        /// </summary>
        public async void Loadsoundmic()
        {
            try
            {
                StartSound();
                await Task.Delay(10000);
                Stopsound();
                await Task.Delay(5000);
                // "soun" is the form-name tag written to @frmnm.
                await SaveData("soun");
                popup p1 = new popup(_mdiParent);
                camera cm = new camera(_mdiParent, p1);
                _popup.LoadForm(cm);
                await Task.Delay(1000);
                cm.LoadCamera();
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "Loadsoundmic", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Stops the player, then opens the camera as an MDI child that reuses the current popup;
        /// if the host is null, it shows an error and opens nothing.
        /// </summary>
        private void nxtbtn_Click(object sender, EventArgs e)
        {
            try
            {
                if (_mdiParent == null)
                {
                    MessageBox.Show("Error: MDI Parent is null!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                Stopsound();
                _mdiParent.OpenChildForm(new camera(_mdiParent, _popup));
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "nxtbtn_Click", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Static, so it works without an instance but depends on the static _sysrno and
        /// connectionString. The work runs on a pool thread after a fixed 5 s pause. The inner
        /// catch handles connection and query errors, so the awaited task normally completes and
        /// the outer catch sees only faults raised outside the lambda.
        /// </summary>
        public static async Task SaveData(string frmnm)
        {
            try
            {
                await Task.Run(() =>
                {
                    try
                    {
                        Thread.Sleep(5000);
                        // Session values are read when the save runs, not when the form was built.
                        string finid = CommonClass.SessionManager.Get("finid");
                        string brid = CommonClass.SessionManager.Get("brid");
                        string Compid = CommonClass.SessionManager.Get("Compid");
                        string byuser = CommonClass.SessionManager.Get("byuser");

                        using (SqlConnection conn = new SqlConnection(connectionString))
                        {
                            conn.Open();

                            // tchpd_IN_UP receives the serial number, form tag and session ids,
                            // while the button, status, image and remark fields are sent empty
                            // from this form. Both using blocks dispose the connection and command
                            // even when the query throws.
                            using (SqlCommand cmd = new SqlCommand("tchpd_IN_UP", conn))
                            {
                                cmd.CommandType = CommandType.StoredProcedure;

                                cmd.Parameters.AddWithValue("@srlno", _sysrno);
                                cmd.Parameters.AddWithValue("@btnnme", "");
                                cmd.Parameters.AddWithValue("@btnid", "");
                                cmd.Parameters.AddWithValue("@status", "");
                                cmd.Parameters.AddWithValue("@sbstatus ", "");
                                cmd.Parameters.AddWithValue("@imgnme", "");
                                cmd.Parameters.AddWithValue("@imgpth", "");
                                cmd.Parameters.AddWithValue("@rmrk", "");
                                cmd.Parameters.AddWithValue("@frmnm", frmnm);
                                cmd.Parameters.AddWithValue("@finid", finid);
                                cmd.Parameters.AddWithValue("@brid", brid);
                                cmd.Parameters.AddWithValue("@Compid", Compid);
                                cmd.Parameters.AddWithValue("@byuser", byuser);
                                cmd.ExecuteNonQuery();
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("An error occurred: " + ex.Message);
                        RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                        MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                        CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "SaveData_soundmic", allnfo, ex.Message, lineNumber);
                    }
                });
            }
            catch (Exception ex)
            {
                MessageBox.Show("An error occurred: " + ex.Message);
                RALSANOR.allclassfile.allnfo allnfo = new RALSANOR.allclassfile.allnfo();
                MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
                int lineNumber = new System.Diagnostics.StackTrace(ex, true).GetFrame(0).GetFileLineNumber();
                CommonClass.MailErrorAPI(CommonClass.p.softname + "soundmic", "SaveData_soundmic", allnfo, ex.Message, lineNumber);
            }
        }

        /// <summary>
        /// Standard designer disposal: the components container is released only on an explicit
        /// dispose and only when it exists, then the base form cleans up.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout with two tabs, all test controls sitting on "Testing"; it wires the
        /// play, mic, text and status events. MaxLength 4 on txtRecognizedText caps typed input to
        /// match the length check, and picSuccess, sayword and the progress bar start hidden.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(soundmic));
            plybtn = new Button();
            txtRecognizedText = new TextBox();
            drpstats = new ComboBox();
            drpsbsts = new ComboBox();
            txtrmrk = new TextBox();
            devicetab = new TabControl();
            tabinformation = new TabPage();
            dataGridView1 = new DataGridView();
            tabtesting = new TabPage();
            label2 = new Label();
            sayword = new Label();
            strtmic = new Button();
            picSuccess = new PictureBox();
            prgrsbr = new ProgressBar();
            devicetab.SuspendLayout();
            tabinformation.SuspendLayout();
            ((ISupportInitialize)dataGridView1).BeginInit();
            tabtesting.SuspendLayout();
            ((ISupportInitialize)picSuccess).BeginInit();
            this.SuspendLayout();
            // 
            // plybtn
            // 
            plybtn.Location = new Point(31, 52);
            plybtn.Margin = new Padding(4);
            plybtn.Name = "plybtn";
            plybtn.Size = new Size(179, 78);
            plybtn.TabIndex = 1;
            plybtn.Text = "Play Sound";
            plybtn.UseVisualStyleBackColor = true;
            plybtn.Click += new EventHandler(plybtn_Click);
            // 
            // txtRecognizedText
            // 
            txtRecognizedText.BackColor = SystemColors.ButtonHighlight;
            txtRecognizedText.Font = new Font("Microsoft Sans Serif", 25f, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            txtRecognizedText.Location = new Point(367, 223);
            txtRecognizedText.Margin = new Padding(4);
            txtRecognizedText.MaxLength = 4;
            txtRecognizedText.Multiline = true;
            txtRecognizedText.Name = "txtRecognizedText";
            txtRecognizedText.Size = new Size(404, 67);
            txtRecognizedText.TabIndex = 3;
            txtRecognizedText.TextChanged += new EventHandler(txtRecognizedText_TextChanged);
            // 
            // drpstats
            // 
            drpstats.FormattingEnabled = true;
            drpstats.Location = new Point(1063, 68);
            drpstats.Margin = new Padding(4);
            drpstats.Name = "drpstats";
            drpstats.Size = new Size(243, 28);
            drpstats.TabIndex = 16;
            drpstats.SelectedIndexChanged += new EventHandler(drpstats_SelectedIndexChanged);
            // 
            // drpsbsts
            // 
            drpsbsts.FormattingEnabled = true;
            drpsbsts.Location = new Point(1063, 120);
            drpsbsts.Margin = new Padding(4);
            drpsbsts.Name = "drpsbsts";
            drpsbsts.Size = new Size(243, 28);
            drpsbsts.TabIndex = 17;
            // 
            // txtrmrk
            // 
            txtrmrk.Location = new Point(1063, 152);
            txtrmrk.Margin = new Padding(4);
            txtrmrk.Multiline = true;
            txtrmrk.Name = "txtrmrk";
            txtrmrk.Size = new Size(243, 98);
            txtrmrk.TabIndex = 18;
            // 
            // devicetab
            // 
            devicetab.Controls.Add(tabinformation);
            devicetab.Controls.Add(tabtesting);
            devicetab.Font = new Font("Microsoft Sans Serif", 12f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            devicetab.Location = new Point(12, 12);
            devicetab.Name = "devicetab";
            devicetab.Padding = new Point(30, 5);
            devicetab.SelectedIndex = 0;
            devicetab.ShowToolTips = true;
            devicetab.Size = new Size(1370, 605);
            devicetab.TabIndex = 19;
            // 
            // tabinformation
            // 
            tabinformation.BackColor = Color.White;
            tabinformation.Controls.Add(dataGridView1);
            tabinformation.Location = new Point(4, 38);
            tabinformation.Name = "tabinformation";
            tabinformation.Padding = new Padding(3);
            tabinformation.Size = new Size(1362, 563);
            tabinformation.TabIndex = 0;
            tabinformation.Text = "Information";
            // 
            // dataGridView1
            // 
            dataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridView1.Location = new Point(603, 163);
            dataGridView1.Name = "dataGridView1";
            dataGridView1.RowTemplate.Height = 24;
            dataGridView1.Size = new Size(240, 150);
            dataGridView1.TabIndex = 0;
            // 
            // tabtesting
            // 
            tabtesting.BackColor = Color.White;
            tabtesting.Controls.Add(prgrsbr);
            tabtesting.Controls.Add(picSuccess);
            tabtesting.Controls.Add(label2);
            tabtesting.Controls.Add(sayword);
            tabtesting.Controls.Add(strtmic);
            tabtesting.Controls.Add(plybtn);
            tabtesting.Controls.Add(txtrmrk);
            tabtesting.Controls.Add(drpsbsts);
            tabtesting.Controls.Add(drpstats);
            tabtesting.Controls.Add(txtRecognizedText);
            tabtesting.Font = new Font("Microsoft Sans Serif", 10f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            tabtesting.Location = new Point(4, 38);
            tabtesting.Name = "tabtesting";
            tabtesting.Padding = new Padding(3);
            tabtesting.Size = new Size(1362, 563);
            tabtesting.TabIndex = 1;
            tabtesting.Text = "Testing";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Font = new Font("Microsoft Sans Serif", 10f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            label2.Location = new Point(363, 199);
            label2.Name = "label2";
            label2.Size = new Size(282, 20);
            label2.TabIndex = 21;
            label2.Text = "Here will print Recorded information.";
            // 
            // sayword
            // 
            sayword.AutoSize = true;
            sayword.Font = new Font("Microsoft Sans Serif", 20f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            sayword.Location = new Point(268, 463);
            sayword.Name = "sayword";
            sayword.Size = new Size(639, 39);
            sayword.TabIndex = 20;
            sayword.Text = "Say Loudly \"PROSCAN is best Software\"";
            sayword.Visible = false;
            // 
            // strtmic
            // 
            strtmic.Location = new Point(31, 320);
            strtmic.Margin = new Padding(4);
            strtmic.Name = "strtmic";
            strtmic.Size = new Size(179, 78);
            strtmic.TabIndex = 19;
            strtmic.Text = "Start Mic";
            strtmic.UseVisualStyleBackColor = true;
            strtmic.Click += new EventHandler(strtmic_Click);
            // 
            // picSuccess
            // 
            picSuccess.Image = (Image)resources.GetObject("picSuccess.Image");
            picSuccess.Location = new Point(1172, 391);
            picSuccess.Name = "picSuccess";
            picSuccess.Size = new Size(186, 146);
            picSuccess.SizeMode = PictureBoxSizeMode.Zoom;
            picSuccess.TabIndex = 22;
            picSuccess.TabStop = false;
            picSuccess.Visible = false;
            // 
            // prgrsbr
            // 
            prgrsbr.Location = new Point(3, 544);
            prgrsbr.Margin = new Padding(4);
            prgrsbr.Name = "prgrsbr";
            prgrsbr.Size = new Size(1355, 15);
            prgrsbr.Step = 100;
            prgrsbr.Style = ProgressBarStyle.Marquee;
            prgrsbr.TabIndex = 23;
            prgrsbr.Visible = false;
            // 
            // soundmic
            // 
            this.AutoScaleDimensions = new SizeF(8f, 16f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(1394, 635);
            this.ControlBox = false;
            this.Controls.Add(devicetab);
            this.Icon = (Icon)resources.GetObject("$this.Icon");
            this.Margin = new Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "soundmic";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.Text = "Test Sound & Mic";
            devicetab.ResumeLayout(false);
            tabinformation.ResumeLayout(false);
            ((ISupportInitialize)dataGridView1).EndInit();
            tabtesting.ResumeLayout(false);
            tabtesting.PerformLayout();
            ((ISupportInitialize)picSuccess).EndInit();
            this.ResumeLayout(false);
        }
    }
}
