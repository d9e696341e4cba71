using System.Reflection;
using Xunit;

namespace RALSANOR.Tests
{
    [Collection("api")]
    public class NetworkTests
    {
        [Fact]
        public void AdapterAddressIsItsFirstIPv4AddressOrNoneAssigned()
        {
            ApiServer.OnUiThread(() =>
            {
                using (var form = new network(null, null))
                {
                    MethodInfo getIPAddress = typeof(network).GetMethod("GetIPAddress", BindingFlags.Instance | BindingFlags.NonPublic);

                    Assert.Equal("127.0.0.1", getIPAddress.Invoke(form, new object[] { "lo" }));
                    Assert.Equal("No IP Assigned", getIPAddress.Invoke(form, new object[] { "no-such-adapter" }));
                }
            });
        }
    }
}
