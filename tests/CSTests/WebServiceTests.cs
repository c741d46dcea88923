using System;
using System.Threading.Tasks;
using POSStandard;
using Xunit;

namespace CSTests
{
    public class WebServiceTests : IClassFixture<StubFixture>
    {
        private readonly StubFixture mStub;

        public WebServiceTests(StubFixture stub)
        {
            mStub = stub;
            // The proxies take their Url from the app's settings when WebService creates them.
            new PosStandardWindow(stub).Dispose();
        }

        [Fact]
        public void OpenThenGetStatusReportsAnIdleMachine()
        {
            UserInformation.ID = "";
            UserInformation.User = "pos";
            UserInformation.Password = "pos";
            var service = new WebService();

            var open = service.OpenOperation();
            Assert.Equal("0", open.result);
            Assert.False(string.IsNullOrEmpty(UserInformation.SessionID));

            var done = new TaskCompletionSource<bool>();
            service.CompleteGetStatus += (s, e) => done.TrySetResult(true);
            service.GetStatusOperation();
            // Waiting in the message loop keeps the test on its thread (an await would move the
            // later tests off the thread the windows of earlier tests were made on).
            Assert.True(PosStandardWindow.WaitUntil(() => done.Task.IsCompleted, 15000));

            Assert.Equal("0", service.clsGetStatusResInfo.response.result);
            Assert.Equal(1, DeviceStatus.getStatusCode());
            Assert.Equal("1000", DeviceStatus.getRBWStatus());
            Assert.Equal("1000", DeviceStatus.getRCWStatus());
        }
    }
}
