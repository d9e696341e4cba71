using System.Threading.Tasks;
using Xunit;

namespace RALSANOR.Tests
{
    [Collection("api")]
    public class SignInTests
    {
        [Fact]
        public async Task GoodUserStoresTheSessionKeysTheScreensRead()
        {
            CommonClass.SessionManager.Clear();

            LoginResponse reply = await login.SignInAsync("tester", "tester123");

            Assert.True(login.StartSession(reply));
            Assert.Equal("1", CommonClass.SessionManager.Get("Compid"));
            Assert.Equal("1", CommonClass.SessionManager.Get("brid"));
            Assert.Equal("3", CommonClass.SessionManager.Get("finid"));
            Assert.Equal("101", CommonClass.SessionManager.Get("byuser"));
        }

        [Fact]
        public async Task WrongPasswordIsRefusedWithTheRepliesMessageAndNoSession()
        {
            CommonClass.SessionManager.Clear();

            LoginResponse reply = await login.SignInAsync("tester", "wrong");

            Assert.False(login.StartSession(reply));
            Assert.Equal("Invalid user name or password.", reply.Message);
            Assert.Null(CommonClass.SessionManager.Get("Compid"));
        }
    }
}
