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
        public async Task OpenThenGetStatusReportsAnIdleMachine()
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
            Assert.Same(done.Task, await Task.WhenAny(done.Task, Task.Delay(15000)));

            Assert.Equal("0", service.clsGetStatusResInfo.response.result);
            Assert.Equal(1, DeviceStatus.getStatusCode());
            Assert.Equal("1000", DeviceStatus.getRBWStatus());
            Assert.Equal("1000", DeviceStatus.getRCWStatus());
        }
    }
}
