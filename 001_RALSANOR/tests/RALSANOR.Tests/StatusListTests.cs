using System.Windows.Forms;
using Xunit;

namespace RALSANOR.Tests
{
    [Collection("api")]
    public class StatusListTests
    {
        [Fact]
        public void TestScreenFillsStatusesAndTheSubStatusesOfTheChosenStatus()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new screen(null, null, null))
                {
                    var drpstats = ApiServer.Field<ComboBox>(form, "drpstats");
                    var drpsbsts = ApiServer.Field<ComboBox>(form, "drpsbsts");
                    ApiServer.PumpUntil(() => drpstats.Items.Count > 0);

                    Assert.Equal(new[] { "Pass", "Fail", "Not Tested" }, new[] { drpstats.GetItemText(drpstats.Items[0]), drpstats.GetItemText(drpstats.Items[1]), drpstats.GetItemText(drpstats.Items[2]) });

                    var load = form.LoadsbStatus("2");
                    ApiServer.PumpUntil(() => load.IsCompleted);

                    Assert.Equal(2, drpsbsts.Items.Count);
                    Assert.Equal("Not working", drpsbsts.GetItemText(drpsbsts.Items[0]));
                    Assert.Equal("21", (string)drpsbsts.SelectedValue);
                }
            });
        }
    }
}
