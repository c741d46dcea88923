using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using POSStandard;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// The start of POSStandard after its settings dialog: the login against the shipped user
    /// list, then frmProcess connecting to the machine (the stand-in).
    /// </summary>
    public class StartupTests : IClassFixture<StubFixture>, IDisposable
    {
        private readonly StubFixture mStub;
        private readonly PosStandardWindow mProgram;

        public StartupTests(StubFixture stub)
        {
            mStub = stub;
            mProgram = new PosStandardWindow(stub);
        }

        public void Dispose()
        {
            mProgram.Dispose();
        }

        [Fact]
        public void AdministratorLoginOpensTheSaleScreenConnectedToTheMachine()
        {
            mProgram.Open("0001", "1111");

            Assert.Equal("administrator", UserInformation.Power);
            Assert.False(string.IsNullOrEmpty(UserInformation.SessionID));
            // GetStatus found the machine idle (Start enabled), events were registered and the
            // stock was read.
            Assert.Contains("RegisterEventRequest", mStub.Output);
            Assert.Contains("InventoryRequest", mStub.Output);
            Assert.Equal(1, DeviceStatus.getStatusCode());
            Assert.Equal("1000", DeviceStatus.getRBWStatus());
            Assert.Equal("1000", DeviceStatus.getRCWStatus());
        }

        [Theory]
        [InlineData("0001", "9999", "ALERT_USERINFO")]
        [InlineData("0009", "1111", "ALERT_USERINFO")]
        [InlineData("", "1111", "ALERT_USERID")]
        [InlineData("0001", "", "ALERT_PASSWORD")]
        public void LoginRefusesWhatTheUserListDoesNotMatch(string userID, string password, string alert)
        {
            var login = new frmLogin();
            login.Show();
            string message = PressOK(login, userID, password);
            bool stillOpen = login.Visible;
            login.Close();

            Assert.Equal(POSStandard.Properties.Resources.ResourceManager.GetString(alert), message);
            Assert.True(stillOpen);
            Assert.Equal("", UserInformation.Power);
        }

        /// <summary>Types the ID and password and presses OK; returns the message it showed, or null.</summary>
        private string PressOK(Form login, string userID, string password)
        {
            login.Controls.Find("tbUserID", true)[0].Text = userID;
            login.Controls.Find("tbPassword", true)[0].Text = password;
            mProgram.Messages.Clear();
            mProgram.Answer(() => ((Button)login.Controls.Find("btnOK", true)[0]).PerformClick());
            return mProgram.Messages.FirstOrDefault();
        }
    }
}
