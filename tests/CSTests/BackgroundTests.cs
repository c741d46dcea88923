using System;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using POSStandard;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// What happens behind the sale screen: the machine's heartbeat decides whether new
    /// operations may start, and every asynchronous call gives up after AsyncTimeoutValue seconds.
    /// </summary>
    public class BackgroundTests : IClassFixture<StubFixture>, IDisposable
    {
        private readonly StubFixture mStub;
        private readonly PosStandardWindow mProgram;

        public BackgroundTests(StubFixture stub)
        {
            mStub = stub;
            mProgram = new PosStandardWindow(stub);
            PosStandardWindow.Settings["PrintReceipt"] = false;
        }

        public void Dispose()
        {
            mStub.Send("heartbeat on");
            mProgram.Dispose();
        }

        [Fact]
        public void WithoutTheHeartbeatNewOperationsAreRefusedUntilItComesBack()
        {
            mProgram.Open();
            int starts = Count("CALL StartCashinRequest");
            // The heartbeat timer starts with this window's first heartbeat: turn it off only after that.
            string ownHeartbeat = ":" + PosStandardWindow.Settings["RegisterEventPort"] + " <BbxEventRequest><HeartBeatEvent/>";
            Assert.True(mStub.WaitForOutput(ownHeartbeat, 30000));

            mStub.Send("heartbeat off");
            // EventListener gives up after 60 one-second ticks with no heartbeat.
            Assert.True(PosStandardWindow.WaitUntil(() => !HeartbeatReceived, 100000));
            mProgram.Answer(() => mProgram.Click("btnStart"));
            mStub.Send("heartbeat on");
            Assert.True(PosStandardWindow.WaitUntil(() => HeartbeatReceived, 40000));
            mProgram.Click("btnStart");
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnCancel").Enabled));

            Assert.Equal(new[] { POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST }, mProgram.Messages);
            Assert.Equal(starts + 1, Count("CALL StartCashinRequest"));
            mProgram.Answer(() =>
            {
                mProgram.Click("btnCancel");
                PosStandardWindow.WaitUntil(() => mProgram.Find("btnStart").Enabled);
            });
        }

        [Fact]
        public void AChangeTheMachineHoldsOpenTimesOutAfterAsyncTimeoutValue()
        {
            PosStandardWindow.Settings["AsyncTimeoutValue"] = "2";
            mProgram.Open();
            StartSale();
            try
            {
                Stopwatch watch = Stopwatch.StartNew();
                mProgram.Answer(() =>
                {
                    mProgram.Click("btnFinal");
                    PosStandardWindow.WaitUntil(() => mProgram.Messages.Any());
                });

                Assert.Equal(new[] { POSStandard.Properties.Resources.ERROR_TIMEOUT }, mProgram.Messages);
                Assert.InRange(watch.Elapsed.TotalSeconds, 2, 10);
                // The sale is abandoned: the screen is back at its start.
                Assert.True(mProgram.Find("btnStart").Enabled);
                Assert.Equal("0.00", mProgram.Find("tbTotal").Text);
            }
            finally
            {
                ResetMachine();
            }
        }

        [Theory]
        [InlineData("7 1 1", "btnMenu1", "StartReplenishmentFromEntranceRequest")]
        [InlineData("7 7", "btnMenu1", "ResetRequest")]
        public void WithTheHeartbeatLostAnOperationIsRefusedWithTheHeartbeatMessage(string menus, string button, string request)
        {
            mProgram.Open();
            mStub.Send("heartbeat off");
            // What EventListener calls when the heartbeat has stayed away for a minute (while the
            // login's own job still runs this also tells so: only the refusal below counts).
            mProgram.Answer(() => mProgram.Form.lostHeartBeat());
            foreach (string menu in menus.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries))
            {
                mProgram.Click("btnMenu" + menu);
            }
            int calls = Count("CALL " + request);
            mProgram.Messages.Clear();

            mProgram.Answer(() => mProgram.Click(button));

            Assert.Equal(new[] { POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST }, mProgram.Messages);
            Assert.Equal(calls, Count("CALL " + request));
        }

        [Fact]
        public void LosingTheHeartbeatWhileAnOperationRunsAbandonsItWithTheLostMessage()
        {
            mProgram.Open();
            StartSale();
            int waiting = Count("change: waiting");
            mStub.Send("heartbeat off");
            try
            {
                mProgram.Click("btnFinal");
                Assert.True(PosStandardWindow.WaitUntil(() => Count("change: waiting") > waiting));

                mProgram.Answer(() => mProgram.Form.lostHeartBeat());

                Assert.Equal(new[] { POSStandard.Properties.Resources.ERROR_RECEIVE_HEARTBEAT }, mProgram.Messages);
                Assert.Equal("0.00", mProgram.Find("tbTotal").Text);
            }
            finally
            {
                mStub.Send("heartbeat on");
                mProgram.Form.receiveHeartBeat();
                // The change is still open on the machine (and on the program's service proxy,
                // so no reset can go out): the customer pays and it settles.
                int changes = Count("REPLY <n:ChangeResponse");
                mProgram.Answer(() =>
                {
                    mStub.Send("insert 500x1");
                    PosStandardWindow.WaitUntil(() => Count("REPLY <n:ChangeResponse") > changes
                        && WebService.Instance.clsChangeResInfo.response != null);
                });
            }
        }

        /// <summary>Start, 4.00 typed on the keys, SUBTOTAL: a sale waiting for cash.</summary>
        private void StartSale()
        {
            mProgram.Click("btnStart");
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnKey4").Enabled));
            mProgram.Click("btnKey4");
            mProgram.Click("btnSubTotal");
            // FINAL only once SUBTOTAL's RefreshSalesTotal has been answered: the service proxy
            // takes one call at a time, and under Mono a call is outstanding until its answer has
            // been handled on the window's thread.
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("tbTotal").Text == "4.00"
                && WebService.Instance.clsRefreshSalesTotalResInfo.response != null));
        }

        /// <summary>
        /// Function, Maintenance, Reset: ends what the machine still holds open after a timeout,
        /// so the next test finds it idle.
        /// </summary>
        private void ResetMachine()
        {
            int resets = Count("REPLY <n:ResetResponse");
            mProgram.Answer(() =>
            {
                mProgram.Click("btnMenu7");
                mProgram.Click("btnMenu7");
                mProgram.Click("btnMenu1");
                Assert.True(PosStandardWindow.WaitUntil(() => Count("REPLY <n:ResetResponse") > resets
                    && WebService.Instance.clsResetResInfo.response != null));
            });
        }

        private bool HeartbeatReceived
        {
            get
            {
                return (bool)typeof(frmProcess).GetField("mIsHeartBeatReceived", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(mProgram.Form);
            }
        }

        private int Count(string text)
        {
            return Regex.Matches(mStub.Output, Regex.Escape(text)).Count;
        }
    }

    /// <summary>
    /// A device error event opens frmRecovery. On a stand-in of its own: the windows of earlier
    /// tests keep listening, and one that reconnects late would bring the error into a later test.
    /// </summary>
    public class RecoveryTests : IClassFixture<StubFixture>, IDisposable
    {
        private readonly StubFixture mStub;
        private readonly PosStandardWindow mProgram;

        public RecoveryTests(StubFixture stub)
        {
            mStub = stub;
            mProgram = new PosStandardWindow(stub);
        }

        public void Dispose()
        {
            mProgram.Dispose();
        }

        [Fact]
        public void ADeviceErrorOpensRecoveryWithTheMachinesImageAndItsResetRecovers()
        {
            mProgram.Open();
            string idle = mProgram.Find("lblStatusFCC").Text;
            string code = null, status = null;
            Size image = Size.Empty;
            int resets = Count("REPLY <n:ResetResponse");

            mProgram.Answer(() =>
            {
                mStub.Send("error 258");
                Assert.True(PosStandardWindow.WaitUntil(() => Count("REPLY <n:ResetResponse") > resets
                    && !Application.OpenForms.OfType<frmRecovery>().Any() && mProgram.Find("lblStatusFCC").Text == idle));
            }, form =>
            {
                code = PosStandardWindow.Find(form, "lblErrorCode").Text;
                image = ((PictureBox)PosStandardWindow.Find(form, "pbRecovery")).Image.Size;
                status = mProgram.Find("lblStatusFCC").Text;
                form.BeginInvoke(new Action(((Button)PosStandardWindow.Find(form, "btnReset")).PerformClick));
            });

            Assert.Equal("0x0102", code);
            Assert.Equal(new Size(320, 240), image);
            Assert.Contains("GET /recovery/258.png", mStub.Output);
            Assert.NotEqual(idle, status);
            Assert.Empty(mProgram.Messages);
        }

        private int Count(string text)
        {
            return Regex.Matches(mStub.Output, Regex.Escape(text)).Count;
        }
    }
}
