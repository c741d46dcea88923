using System;
using System.Configuration;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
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
        private readonly string mFolder = Directory.GetCurrentDirectory();

        public StartupTests(StubFixture stub)
        {
            mStub = stub;
            var settings = (ApplicationSettingsBase)typeof(WebService).Assembly
                .GetType("POSStandard.Properties.Settings")
                .GetProperty("Default", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static)
                .GetValue(null, null);
            settings["POSStandard_WebReference_LantaFenService"] = stub.Url;
            settings["RegisterEventPort"] = FreePort();
            // WebService.Instance reads the URL once, when it is first made: start from a new one.
            typeof(WebService).GetField("_instance", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);

            // The menus and the logo are read relative to the working folder, as when the program
            // is started from its own folder.
            Directory.SetCurrentDirectory(Path.GetDirectoryName(typeof(WebService).Assembly.Location));
            // The menus' image table (internal), filled once as Main does.
            Type images = typeof(WebService).Assembly.GetType("POSStandard.ImageSrcData");
            if ("" == (string)images.GetMethod("getImageSrcData").Invoke(null, new object[] { "" }))
            {
                images.GetMethod("initialize").Invoke(null, null);
            }
            UserInformation.initialize();
        }

        public void Dispose()
        {
            Directory.SetCurrentDirectory(mFolder);
        }

        [Fact]
        public void AdministratorLoginOpensTheSaleScreenConnectedToTheMachine()
        {
            var login = new frmLogin();
            login.Show();
            Assert.Null(PressOK(login, "0001", "1111"));
            Assert.Equal(DialogResult.OK, login.DialogResult);
            Assert.Equal("administrator", UserInformation.Power);
            Assert.False(string.IsNullOrEmpty(UserInformation.SessionID));

            var process = new frmProcess { POS_IP_Address = "127.0.0.1", UserID = UserInformation.ID };
            process.Show();
            var start = (Button)process.Controls.Find("btnStart", true)[0];
            DateTime end = DateTime.UtcNow.AddSeconds(20);
            while (!start.Enabled && DateTime.UtcNow < end)
            {
                Application.DoEvents();
            }
            process.Close();

            // GetStatus found the machine idle, events were registered and the stock was read.
            Assert.True(start.Enabled, mStub.Output);
            Assert.Contains("RegisterEventRequest", mStub.Output);
            Assert.Contains("InventoryRequest", mStub.Output);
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

        /// <summary>
        /// Types the ID and password and presses OK; returns the text of the message box it
        /// showed (closed at once), or null.
        /// </summary>
        private static string PressOK(Form login, string userID, string password)
        {
            login.Controls.Find("tbUserID", true)[0].Text = userID;
            login.Controls.Find("tbPassword", true)[0].Text = password;
            string message = null;
            using (var closer = new Timer { Interval = 100 })
            {
                closer.Tick += (s, e) =>
                {
                    foreach (Form form in Application.OpenForms)
                    {
                        if (form is frmMessage)
                        {
                            message = form.Controls.Find("lblMessage", true)[0].Text;
                            form.Close();
                            return;
                        }
                    }
                };
                closer.Start();
                ((Button)login.Controls.Find("btnOK", true)[0]).PerformClick();
            }
            return message;
        }

        private static int FreePort()
        {
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }
    }
}
