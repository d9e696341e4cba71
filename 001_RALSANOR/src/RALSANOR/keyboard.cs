using RALSANOR.allclassfile;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace RALSANOR
{
    /// <summary>
    /// Keyboard test: every key pressed while the form is active turns green on the drawn
    /// keyboard, and the count of tested keys is shown.
    /// </summary>
    public partial class keyboard : Form
    {
        private Adminform _mdiParent;
        private popup _popup;
        private string _sysrno;
        private string brid = CommonClass.SessionManager.Get("brid");
        private string Compid = CommonClass.SessionManager.Get("Compid");

        private static readonly Keys[][] layout =
        {
            new[] { Keys.Escape, Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12 },
            new[] { Keys.Oemtilde, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.D0, Keys.OemMinus, Keys.Oemplus, Keys.Back },
            new[] { Keys.Tab, Keys.Q, Keys.W, Keys.E, Keys.R, Keys.T, Keys.Y, Keys.U, Keys.I, Keys.O, Keys.P, Keys.OemOpenBrackets, Keys.OemCloseBrackets, Keys.OemPipe },
            new[] { Keys.CapsLock, Keys.A, Keys.S, Keys.D, Keys.F, Keys.G, Keys.H, Keys.J, Keys.K, Keys.L, Keys.OemSemicolon, Keys.OemQuotes, Keys.Enter },
            new[] { Keys.ShiftKey, Keys.Z, Keys.X, Keys.C, Keys.V, Keys.B, Keys.N, Keys.M, Keys.Oemcomma, Keys.OemPeriod, Keys.OemQuestion },
            new[] { Keys.ControlKey, Keys.Menu, Keys.Space, Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Delete }
        };

        private static readonly Dictionary<Keys, string> captions = new Dictionary<Keys, string>
        {
            { Keys.Escape, "Esc" }, { Keys.Oemtilde, "`" }, { Keys.OemMinus, "-" }, { Keys.Oemplus, "=" },
            { Keys.Back, "Backspace" }, { Keys.OemOpenBrackets, "[" }, { Keys.OemCloseBrackets, "]" },
            { Keys.OemPipe, "\\" }, { Keys.CapsLock, "Caps" }, { Keys.OemSemicolon, ";" }, { Keys.OemQuotes, "'" },
            { Keys.ShiftKey, "Shift" }, { Keys.Oemcomma, "," }, { Keys.OemPeriod, "." }, { Keys.OemQuestion, "/" },
            { Keys.ControlKey, "Ctrl" }, { Keys.Menu, "Alt" }, { Keys.Delete, "Del" }
        };

        private readonly Dictionary<Keys, Label> keyLabels = new Dictionary<Keys, Label>();
        private readonly HashSet<Keys> testedKeys = new HashSet<Keys>();

        public keyboard(Adminform mdiParent, popup parentPopup, string sysrno)
        {
            try
            {
                InitializeComponent();
                _mdiParent = mdiParent;
                _popup = parentPopup;
                _sysrno = sysrno;
                BuildKeys();
                InitializeAsync();
            }
            catch (Exception ex)
            {
                ShowError("constructor", ex);
            }
        }

        private void BuildKeys()
        {
            foreach (Keys[] row in layout)
            {
                for (int i = 0; i < row.Length; i++)
                {
                    Label key = new Label
                    {
                        Text = Caption(row[i]),
                        TextAlign = ContentAlignment.MiddleCenter,
                        BorderStyle = BorderStyle.FixedSingle,
                        BackColor = Color.White,
                        Size = new Size(row[i] == Keys.Space ? 300 : 56, 40),
                        Margin = new Padding(3)
                    };
                    keyLabels[row[i]] = key;
                    pnlkeys.Controls.Add(key);
                    pnlkeys.SetFlowBreak(key, i == row.Length - 1);
                }
            }
            ShowCount();
        }

        private static string Caption(Keys key)
        {
            if (captions.ContainsKey(key)) return captions[key];
            if (key >= Keys.D0 && key <= Keys.D9) return (key - Keys.D0).ToString();
            return key.ToString();
        }

        /// <summary>
        /// Every key press passes here before any control handles it, including Tab, Enter and
        /// the arrows that never reach KeyDown.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            MarkKey(keyData & Keys.KeyCode);
            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>
        /// The left and right Shift, Ctrl and Alt keys are counted as one key each.
        /// </summary>
        public void MarkKey(Keys key)
        {
            if (key == Keys.LShiftKey || key == Keys.RShiftKey) key = Keys.ShiftKey;
            if (key == Keys.LControlKey || key == Keys.RControlKey) key = Keys.ControlKey;
            if (key == Keys.LMenu || key == Keys.RMenu) key = Keys.Menu;
            lbllastkey.Text = "Last key: " + key;
            if (keyLabels.ContainsKey(key) && testedKeys.Add(key))
            {
                keyLabels[key].BackColor = Color.LightGreen;
                ShowCount();
            }
        }

        private void ShowCount()
        {
            lblcount.Text = "Keys tested: " + testedKeys.Count + " / " + keyLabels.Count;
        }

        private async void InitializeAsync()
        {
            try
            {
                await LoadStatus();
            }
            catch (Exception ex)
            {
                ShowError("InitializeAsync_keyboard", ex);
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
                ShowError("LoadStatus_keyboard", ex);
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
                ShowError("LoadsbStatus_keyboard", ex);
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
            CommonClass.MailErrorAPI(CommonClass.p.softname + "keyboard", function, p, ex.Message, line);
        }
    }
}
