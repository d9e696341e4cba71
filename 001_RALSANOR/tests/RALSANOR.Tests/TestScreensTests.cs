using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace RALSANOR.Tests
{
    [Collection("api")]
    public class TestScreensTests
    {
        private static void Call(object form, string method, params object[] args)
        {
            form.GetType().GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, args);
        }

        /// <summary>
        /// The camera stand-in serves this picture as its one device's frames.
        /// </summary>
        private static void UseFrameFile()
        {
            string frame = Path.Combine(Path.GetTempPath(), "ralsanor-frame.png");
            using (var picture = new Bitmap(64, 48))
            {
                picture.Save(frame, System.Drawing.Imaging.ImageFormat.Png);
            }
            Environment.SetEnvironmentVariable("CAMERA_FRAMES", frame);
        }

        [Fact]
        public void HomeScreenMenuOpensHomeScreenAndItsCameraButtonOpensTheCameraTest()
        {
            UseFrameFile();
            ApiServer.OnUiThread(() =>
            {
                using (var admin = new Adminform())
                {
                    admin.Show();
                    ApiServer.Field<ToolStripMenuItem>(admin, "homeScreenToolStripMenuItem").PerformClick();
                    var home = (Homescreen)admin.MdiChildren.Single();

                    ApiServer.Field<Button>(home, "hmcmrabtn").PerformClick();
                    Application.DoEvents();

                    Assert.IsType<camera>(admin.MdiChildren.Single(f => !f.IsDisposed));
                    admin.Close();
                }
            });
        }

        [Fact]
        public void CameraTestShowsTheLiveFrameAndCaptureKeepsAndSavesIt()
        {
            UseFrameFile();
            ApiServer.OnUiThread(() =>
            {
                using (var form = new camera(null, null))
                {
                    var camerabx = ApiServer.Field<PictureBox>(form, "camerabx");
                    ApiServer.PumpUntil(() => camerabx.Image != null);

                    Call(form, "cpturbtn_Click", form, EventArgs.Empty);

                    Assert.NotNull(ApiServer.Field<PictureBox>(form, "cpturimgbx").Image);
                    Assert.NotEmpty(Directory.GetFiles("D:/ICT/SMS/PROSCAN/PROSCAN/cpturimg", "Image_*.png"));
                    form.Close();
                }
            });
        }

        [Fact]
        public void KeyboardTestCountsEachLaidOutKeyOnce()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new keyboard(null, null, null))
                {
                    form.MarkKey(Keys.A);
                    form.MarkKey(Keys.A);
                    form.MarkKey(Keys.LShiftKey);
                    form.MarkKey(Keys.F13);

                    Assert.Equal("Keys tested: 2 / 73", ApiServer.Field<Label>(form, "lblcount").Text);
                    Assert.Equal("Last key: F13", ApiServer.Field<Label>(form, "lbllastkey").Text);
                }
            });
        }

        [Fact]
        public void TouchpadTestCountsClicksAndScrolls()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new touchpad(null, null, null))
                {
                    Call(form, "picpad_MouseClick", form, new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
                    Call(form, "picpad_MouseClick", form, new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
                    Call(form, "picpad_MouseWheel", form, new MouseEventArgs(MouseButtons.None, 0, 5, 5, 120));

                    Assert.Equal("Left clicks: 1    Right clicks: 1    Double clicks: 0    Scrolls: 1", ApiServer.Field<Label>(form, "lblresult").Text);
                }
            });
        }

        [Fact]
        public void SystemInformationListsThisMachineAndItsDrives()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new sysdetails(null, null))
                {
                    var rows = ApiServer.Field<DataGridView>(form, "dgvinfo").Rows.Cast<DataGridViewRow>()
                        .ToDictionary(r => (string)r.Cells[0].Value, r => (string)r.Cells[1].Value);

                    Assert.Equal(Environment.MachineName, rows["Computer Name"]);
                    Assert.Contains(rows.Keys, k => k.StartsWith("Drive "));
                }
            });
        }
    }
}
