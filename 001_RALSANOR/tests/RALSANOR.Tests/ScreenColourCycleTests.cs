using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Threading.Tasks;
using System.Windows.Forms;
using Xunit;

namespace RALSANOR.Tests
{
    [Collection("api")]
    public class ScreenColourCycleTests
    {
        private static Task StartCycle(screen form)
        {
            return (Task)typeof(screen).GetMethod("StartColorCyclingOverlayAsync", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, null);
        }

        private static Form Overlay()
        {
            return Application.OpenForms.Cast<Form>().Last(f => f.TopMost && f.FormBorderStyle == FormBorderStyle.None);
        }

        [Fact]
        public void ColourCycleShowsEachColourOnceInOrderThenCloses()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new screen(null, null, null))
                {
                    Task cycle = StartCycle(form);
                    Form overlay = Overlay();
                    var shown = new List<Color> { overlay.BackColor };
                    ApiServer.PumpUntil(() =>
                    {
                        if (!overlay.IsDisposed && overlay.BackColor != shown.Last()) shown.Add(overlay.BackColor);
                        return cycle.IsCompleted;
                    }, 30);

                    Assert.Equal(new[] { Color.White, Color.Red, Color.Blue, Color.Green, Color.Yellow, Color.Purple, Color.Orange,
                        Color.Cyan, Color.Magenta, Color.Brown, Color.Pink, Color.Gray, Color.Lime }, shown);
                    Assert.True(overlay.IsDisposed);
                }
            });
        }

        [Fact]
        public void EscapeStopsTheColourCycle()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new screen(null, null, null))
                {
                    Task cycle = StartCycle(form);
                    Form overlay = Overlay();
                    ApiServer.PumpUntil(() => overlay.BackColor == Color.Red);

                    typeof(Control).GetMethod("OnKeyDown", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(overlay, new object[] { new KeyEventArgs(Keys.Escape) });
                    ApiServer.PumpUntil(() => cycle.IsCompleted, 2);

                    Assert.True(overlay.IsDisposed);
                    Assert.Equal(Color.Red, overlay.BackColor);
                }
            });
        }
    }
}
