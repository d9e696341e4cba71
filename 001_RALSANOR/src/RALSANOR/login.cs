using Newtonsoft.Json;
using PROSCAN.Properties;
using RALSANOR.allclassfile;
using System;
using System.Diagnostics;
using System.Linq;
using System.Net.Http;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace RALSANOR
{
    /// <summary>
    /// Sign-in screen. The user name and password are posted to the sign-in web API
    /// (Settings.LoginUrl); an accepted reply fills the session and opens Adminform, a refusal
    /// shows the reply's Message.
    /// </summary>
    public partial class login : Form
    {
        public login()
        {
            try
            {
                InitializeComponent();
            }
            catch (Exception ex)
            {
                ShowError("constructor", ex);
            }
        }

        private async void btnlogin_Click(object sender, EventArgs e)
        {
            try
            {
                btnlogin.Enabled = false;
                LoginResponse result = await SignInAsync(txtusername.Text.Trim(), txtpassword.Text);
                if (StartSession(result))
                {
                    OpenAdminform();
                }
                else
                {
                    MessageBox.Show(result?.Message ?? "No reply from the sign-in service.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    txtpassword.Clear();
                    txtpassword.Focus();
                }
            }
            catch (Exception ex)
            {
                ShowError("btnlogin_Click", ex);
            }
            finally
            {
                btnlogin.Enabled = true;
            }
        }

        /// <summary>
        /// Posts the user name and password to the sign-in web API and returns its reply. A
        /// transport failure or a non-success HTTP status throws.
        /// </summary>
        public static async Task<LoginResponse> SignInAsync(string userName, string password)
        {
            using (var client = new HttpClient())
            {
                var requestData = new
                {
                    UserName = userName,
                    Password = password,
                    appid = CommonClass.p.dfltappid
                };
                var content = new StringContent(JsonConvert.SerializeObject(requestData), Encoding.UTF8, "application/json");
                var response = await client.PostAsync(new Uri(Settings.Default.LoginUrl), content);
                response.EnsureSuccessStatusCode();
                return JsonConvert.DeserializeObject<LoginResponse>(await response.Content.ReadAsStringAsync());
            }
        }

        /// <summary>
        /// A reply with Status 1 and a Data row signs the user in: the session gets the keys the
        /// test screens read. Any other reply leaves the session as it was and returns false.
        /// </summary>
        public static bool StartSession(LoginResponse result)
        {
            if (result == null || result.Status != 1 || result.Data == null || result.Data.Count == 0)
            {
                return false;
            }
            Data user = result.Data[0];
            CommonClass.SessionManager.Set("Compid", user.CompId);
            CommonClass.SessionManager.Set("brid", user.brid);
            CommonClass.SessionManager.Set("finid", user.finid);
            CommonClass.SessionManager.Set("byuser", user.byuser);
            return true;
        }

        private void OpenAdminform()
        {
            Adminform admin = new Adminform();
            admin.FormClosed += (s, e) => ExitWhenNoneShown(admin);
            Hide();
            admin.Show();
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            base.OnFormClosed(e);
            ExitWhenNoneShown(this);
        }

        /// <summary>
        /// The first login form stays hidden behind Adminform as the application's main form, so
        /// the program ends here once the last shown window is closed.
        /// </summary>
        private static void ExitWhenNoneShown(Form closed)
        {
            if (!Application.OpenForms.Cast<Form>().Any(f => f != closed && f.Visible))
            {
                Application.Exit();
            }
        }

        private void ShowError(string function, Exception ex)
        {
            MessageBox.Show("An error occurred: " + ex.Message);
            allnfo p = new allnfo();
            MessageBox.Show("Error: " + ex.Message, "Hardware Status", MessageBoxButtons.OK, MessageBoxIcon.Error);
            var st = new StackTrace(ex, true);
            var line = st.GetFrame(0).GetFileLineNumber();
            CommonClass.MailErrorAPI(CommonClass.p.softname + "login", function, p, ex.Message, line);
        }
    }
}
