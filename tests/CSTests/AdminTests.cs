/*
 * Drives the program's administrator and maintenance jobs by pressing its menu buttons, then
 * checks what each job leaves in the on-screen journal, the log and journal files, and the text
 * the fixture records of requests and replies. Each test gets a fresh fixture and window from the
 * constructor, and Dispose tears both down. The constructor installs a Windows Forms
 * synchronization context before the window exists, and Dispose puts the previous one back. Admin
 * or Maintenance logs in and opens a menu. Press asserts each slot is enabled before clicking it.
 * Dialogs are answered through mProgram.Answer callbacks, and When defers any step that would open
 * a further message box.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using POSStandard;
using Xunit;
using R = POSStandard.Properties.Resources;

namespace CSTests
{
    /// <summary>
    /// The administrator's and the maintenance jobs of frmProcess, pressed through its menu
    /// buttons (Function 7, Others 1 leads to the admin menu; Function 7, Maintenance 7 to the
    /// maintenance menu) against a fresh stand-in per test, so each starts from the shipped stock.
    /// </summary>
    public class AdminTests : IDisposable
    {
        /// <summary>
        /// A field initializer, so each test instance starts with its own fixture: Send feeds it
        /// machine input such as inserted cash, and Output accumulates what passed through it.
        /// </summary>
        private readonly StubFixture mStub = new StubFixture();
        private readonly PosStandardWindow mProgram;
        /// <summary>
        /// Read before the constructor replaces the context, so Dispose can restore whatever
        /// context the test runner had.
        /// </summary>
        private readonly SynchronizationContext mContext = SynchronizationContext.Current;

        public AdminTests()
        {
            // As under Application.Run, the service's answers come back on the window's thread.
            SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
            // Built only after SetSynchronizationContext, so the Windows Forms context is already
            // current on this thread when the window is created.
            mProgram = new PosStandardWindow(mStub);
        }

        public void Dispose()
        {
            // Teardown runs in reverse order of setup: the window first, then the fixture it talks
            // to, and the context last.
            mProgram.Dispose();
            mStub.Dispose();
            SynchronizationContext.SetSynchronizationContext(mContext);
        }

        // ---------------------------------------------------------------- the jobs

        [Fact]
        public void ChargeCountsTheInsertedCashIntoTheJournalAndTheChargeLog()
        {
            Admin().Press(1, 1);
            Wait(() => Journal.Contains("Charge"));
            // Amounts are in hundredths: 1000x2 is two 10.00 notes and 200x3 is three 2.00 coins,
            // so 20.00 + 6.00 gives the 26.00 the deposit box must show.
            mStub.Send("insert 1000x2 200x3");
            // Slot 2 becoming enabled is the sign that the inserted cash has been counted.
            Wait(() => Find("btnMenu2").Enabled);
            Assert.Equal("26.00", Find("tbDeposit").Text);

            Press(2);

            Wait(() => Journal.Contains("Total         26.00"));
            Assert.Contains("10.00                 2         20.00", Journal);
            // Each entry reads face value, pieces and a third figure: 1 for the 10.00 note and 2
            // for the 2.00 coin. This matches the rule the CalcLCV test uses, where 5.00 and up
            // get 1.
            Assert.EndsWith(",Charge,10.00:2:1,2.00:3:2", LastLine("CollectChargeLog"));
            Assert.Contains("Total         26.00", LastJournalFile("Charge"));
            Assert.Contains("entrance ended: stored 26.00", mStub.Output);
        }

        [Fact]
        public void ChargeBackGivesTheInsertedCashBack()
        {
            Admin().Press(1, 1);
            Wait(() => Journal.Contains("Charge"));
            mStub.Send("insert 1000x2");
            Wait(() => Find("btnMenu2").Enabled);

            // Slot 8 abandons the charge: the counted cash goes back and the journal marks it
            // CANCELLED.
            Press(8);

            Wait(() => Journal.Contains("CANCELLED"));
            Assert.Contains("Returned Cash Details", Journal);
            Assert.Contains("session entrance ended: returned 20.00", mStub.Output);
            Assert.True(SaleScreen);
        }

        [Fact]
        public void CollectAllEmptiesTheStackersIntoTheJournalAndTheCollectLog()
        {
            Admin().Press(2);
            // The collect menu offers All, Number and Rest; slot 3 (collect(2)) is blank.
            Assert.False(Find("btnMenu3").Enabled);

            // Slot 1 (All) opens a confirmation dialog, which the callback accepts with OK.
            mProgram.Answer(() => Press(1), dialog => Click(dialog, "btnOK"));

            // The total is fixed because each test starts from the same shipped stock. The log
            // line shows part of it: 5.00x30, 10.00x30 and 20.00x20 make 850.00.
            Wait(() => Journal.Contains("Total        989.00"));
            Assert.Contains("Collect (to COFB)", Journal);
            Assert.Contains(",Collect,5.00:30:1,10.00:30:1,20.00:20:1,0.01:50:2,", LastLine("CollectChargeLog"));
            Assert.Contains("Total        989.00", LastJournalFile("Collect"));
        }

        [Fact]
        public void CollectByNumberTakesTheGivenPieces()
        {
            Admin().Press(2);

            mProgram.Answer(() => Press(2), dialog =>
            {
                // Sets 2 pieces in the grid row whose first cell reads 10.00 EUR.
                Quantity(dialog, "10.00 EUR", "2");
                Click(dialog, "btnOK");
            });

            Wait(() => Journal.Contains("Total         20.00"));
            Assert.Contains("10.00                 2         20.00", Journal);
            Assert.EndsWith(",Collect,10.00:2:1", LastLine("CollectChargeLog"));
            Assert.Contains("collect to collection box 20.00", mStub.Output);
        }

        [Fact]
        public void CollectRestEmptiesTheHoldUnit()
        {
            Admin().Press(2);

            // Slot 4 is Rest. It needs only OK, as the dialog takes no quantities.
            mProgram.Answer(() => Press(4), dialog => Click(dialog, "btnOK"));

            Wait(() => Journal.Contains("Nothing"));
            Assert.Matches("<Partial [^>]*type=\"2\"", mStub.Output);
            // No denomination entries follow ",Collect" on this log line.
            Assert.EndsWith(",Collect", LastLine("CollectChargeLog"));
        }

        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void CashoutByNumberPaysThePiecesWithTheReason(bool subCurrency)
        {
            // Both values of the setting must lead to the same journal, log line and journal file.
            PosStandardWindow.Settings["IsEnableSubCurrency"] = subCurrency;
            Admin().Press(3);

            mProgram.Answer(() => Press(1), dialog =>
            {
                Quantity(dialog, "5.00 EUR", "1");
                // The reason typed here must reach both the on-screen journal and the journal
                // file.
                PosStandardWindow.Find(dialog, "tbReason").Text = "float";
                Click(dialog, "btnOK");
            });

            Wait(() => Journal.Contains("Cashout"));
            Assert.Contains("Reason:float", Journal);
            Assert.Contains("5.00                  1          5.00", Journal);
            Assert.EndsWith(",Cashout,0.00,0.00,5.00", LastLine("TransactionLog"));
            Assert.Contains("Reason:float", LastJournalFile("Cashout"));
        }

        [Fact]
        public void CashoutByAmountSplitsItIntoDenominations()
        {
            // Another terminal has paid out every coin under 2.00: the largest-first split of 8.00
            // (5.00, 2.00) leaves 1.00, and CalcLCV's substitute counts pay it as 4 x 2.00.
            var other = new WebService.CashoutRequestInformation();
            // Face values in hundredths, 0.01 to 1.00. Each is paid out at 50 pieces below 0.50
            // and 40 from 0.50 up.
            int[] fvs = { 1, 2, 5, 10, 20, 50, 100 };
            other.ClsCash.initialize(fvs.Length);
            for (int i = 0; i < fvs.Length; i++)
            {
                other.ClsCash.Denom[i] = new Denomination();
                other.ClsCash.Denom[i].putData("EUR", fvs[i], 0, fvs[i] < 50 ? 50 : 40, 2);
            }
            Admin();
            // Called straight on the service, not through the window, as another terminal's payout
            // would be.
            new WebService().CashoutOperation(other);
            // Waits until every EUR denomination under 2.00 (value below 200) has no pieces left.
            Wait(() => InventoryInformation.getInventoryType4Denomi("EUR").All(d => d.Fv >= 200 || d.Piece == 0));
            Press(3);

            mProgram.Answer(() => Press(2), dialog =>
            {
                // The amount is typed as whole units: "8" means 8.00.
                PosStandardWindow.Find(dialog, "tbAmount").Text = "8";
                Click(dialog, "btnOK");
            });

            Wait(() => Journal.Contains("Cashout"));
            Assert.Contains("2.00                  4          8.00", Journal);
            Assert.Contains("cashout 8.00: paid", mStub.Output);
        }

        [Fact]
        public void RefillCountsTheCassetteAndEndRefillJournalsIt()
        {
            Admin();

            mProgram.Answer(() => Press(4), dialog => Click(dialog, "btnOK"));

            // While a refill runs, slot 4's label turns to END_REFILL and slot 8 stays disabled.
            Wait(() => R.END_REFILL == Find("lblMenu4").Text && Find("btnMenu4").Enabled);
            Assert.False(Find("btnMenu8").Enabled);
            // 2000x5 is 100.00 and 500x10 is 50.00, so the cassette must report 150.00.
            mStub.Send("insert 2000x5 500x10");
            mStub.WaitForOutput("cassette now holds 150.00", 10000);
            // A second press of slot 4, now labelled END_REFILL, ends the refill and journals it.
            Press(4);

            Wait(() => Journal.Contains("Total        150.00"));
            Assert.Contains("Refill", Journal);
            Assert.EndsWith(",Refill,5.00:10:1,20.00:5:1", LastLine("CollectChargeLog"));
            Admin();
            // After the refill ends, the admin menu offers REFILL again.
            Assert.Equal(R.REFILL, Find("lblMenu4").Text);
        }

        [Fact]
        public void SafeDoorUnlocksAndLocksThroughTheLockDialog()
        {
            Admin();
            // The first visit unlocks through the dialog's btnCoin.
            mProgram.Answer(() => Press(5), dialog => Click(dialog, "btnCoin"));
            Wait(() => LockUnlockUnitStatus.IsUnlockCoin && SaleScreen);
            Assert.Contains("UnLockUnitRequest", mStub.Output);

            string caption = null;
            Admin();
            mProgram.Answer(() => Press(5), dialog =>
            {
                // The caption is read inside the callback, while the dialog is still open. After
                // the coin unit was unlocked, it should read LOCK_SAFEDOOR.
                caption = PosStandardWindow.Find(dialog, "btnCoin").Text;
                Click(dialog, "btnCoin");
            });
            Wait(() => !LockUnlockUnitStatus.IsUnlockCoin && SaleScreen);

            Assert.Equal(R.LOCK_SAFEDOOR, caption);
            Assert.Contains("LockUnitRequest", mStub.Output);
        }

        [Fact]
        public void ExitCoverOpensAndCloses()
        {
            Admin();
            // With the exit cover open, slot 6 reads CLOSE_EXIT and slot 1 is disabled.
            mProgram.Answer(() => Press(6), dialog => Click(dialog, "btnOK"));
            Wait(() => R.CLOSE_EXIT == Find("lblMenu6").Text);
            Assert.False(Find("btnMenu1").Enabled);

            // Closing needs no dialog, so the slot is pressed without Answer.
            Press(6);
            Wait(() => SaleScreen);
            Assert.Contains("CALL CloseExitCoverRequest", mStub.Output);

            Admin();
            Assert.Equal(R.OPEN_EXIT, Find("lblMenu6").Text);
            Assert.True(Find("btnMenu1").Enabled);
        }

        [Fact]
        public void ResetReturnsToTheSaleScreen()
        {
            // Maintenance slot 1 sends ResetRequest; the test passes once its reply arrives and
            // the sale screen is back.
            Maintenance().Press(1);

            Wait(() => mStub.Output.Contains("REPLY <n:ResetResponse") && SaleScreen);
            Assert.True(Find("btnStart").Enabled);
        }

        [Theory]
        [InlineData(3, "1")]
        [InlineData(4, "0")]
        public void RebootAndShutdownPowerTheMachineAndCloseTheProgram(int slot, string type)
        {
            // Slot 3 must produce power control type 1 and slot 4 type 0.
            Maintenance().Press(slot);

            Wait(() => mProgram.Form.IsDisposed);
            Assert.Contains("power control type " + type, mStub.Output);
            // The machine is off: ending the session fails without stopping the program's end.
            mStub.Dispose();
            // Runs after the fixture is gone, so ending the session cannot reach the machine.
            PosStandardWindow.End();
        }

        // ---------------------------------------------------------------- rules and error paths

        [Fact]
        public void AUserReachesNoAdminOrMaintenanceJob()
        {
            // Login 0002 is a plain user, not the administrator used by Admin.
            mProgram.Open("0002", "2222");
            Press(7, 1);
            // Under Function 7, Others 1 the user sees all seven slots disabled and unlabelled.
            Assert.All(Enumerable.Range(1, 7), i => Assert.False(Find("btnMenu" + i).Enabled));
            Assert.All(Enumerable.Range(1, 7), i => Assert.Equal("", Find("lblMenu" + i).Text));

            Press(8, 7);
            // Slots 1, 3 and 4 are the ones the maintenance tests above use for reset, reboot and
            // shutdown.
            Assert.All(new[] { 1, 3, 4 }, i => Assert.False(Find("btnMenu" + i).Enabled));
        }

        [Theory]
        [InlineData("2,1", "btnCancel", "CollectRequest")]
        [InlineData("2,2", "btnCancel", "CollectRequest")]
        [InlineData("3,1", "btnCancel", "CashoutRequest")]
        [InlineData("4", "btnCancel", "StartReplenishmentFromCassetteRequest")]
        [InlineData("5", "btnCancel", "UnLockUnitRequest")]
        [InlineData("6", "btnCancel", "OpenExitCoverRequest")]
        public void CancellingTheDialogSendsNothing(string slots, string button, string request)
        {
            Admin();
            // For "2,1", slot 2 is pressed plainly and slot 1 inside Answer, so only the last
            // press's dialog receives the cancel click.
            int[] path = slots.Split(',').Select(int.Parse).ToArray();
            Press(path.Take(path.Length - 1).ToArray());

            mProgram.Answer(() => Press(path.Last()), dialog => Click(dialog, button));

            // The condition never holds, so this simply waits 500 ms. That gives any wrongly sent
            // request time to appear in Output.
            PosStandardWindow.WaitUntil(() => false, 500);
            Assert.DoesNotContain("CALL " + request, mStub.Output);
            Assert.Equal("", Journal);
        }

        /// <summary>
        /// Another terminal's replenishment keeps the machine busy: each admin job shows its
        /// error with the result code 11 and its text, and returns to the sale screen.
        /// </summary>
        [Theory]
        [InlineData("1,1", null, "ERROR_START_REPLENISHMENT_FROM_ENTRANCE")]
        [InlineData("2,1", "btnOK", "ERROR_COLLECT")]
        [InlineData("4", "btnOK", "ERROR_START_REPLENISHMENT_FROM_CASSETTE")]
        [InlineData("5", "btnBill", "ERROR_UNLOCK_UNIT")]
        [InlineData("6", "btnOK", "ERROR_OPEN_EXIT_COVER")]
        public void ABusyMachineRefusesTheJobWithResult11(string slots, string button, string error)
        {
            Admin();
            // A charge started straight on the service keeps the machine busy for the job under
            // test.
            new WebService().StartReplenishmentFromEntranceOperation();
            mStub.WaitForOutput("REPLY <n:StartReplenishmentFromEntranceResponse", 10000);

            mProgram.Answer(() =>
            {
                // Pressed inside Answer, so the error message box is answered and recorded in
                // Messages.
                Press(slots.Split(',').Select(int.Parse).ToArray());
                // For "1,1" the button is null and Click does nothing, because that job shows only
                // the message box.
                Wait(() => mProgram.Messages.Count > 0);
            }, dialog => Click(dialog, button));

            // The expected message is the job's error text, the code in brackets, a blank line,
            // then the text for result 11.
            Assert.Equal(R.ResourceManager.GetString(error) + "(11)\r\n\r\n" + R.RESULT_11_MSG, mProgram.Messages.Single());
            Wait(() => SaleScreen);
        }

        [Fact]
        public void CashoutOfMoreThanTheMachineHoldsAnswers10AndKeepsTheDialogOpen()
        {
            Admin().Press(3);
            bool stillOpen = false;

            mProgram.Answer(() => Press(1), dialog =>
            {
                // Asks for 20 x 20.00 = 400.00, every 20.00 note in the shipped stock. Once
                // another terminal pays one out, only 19 remain, and the machine answers result
                // 10.
                Quantity(dialog, "20.00 EUR", "20");
                // Meanwhile another terminal pays out one of the 20.00 notes.
                var other = new WebService.CashoutRequestInformation();
                other.ClsCash.initialize(1);
                other.ClsCash.Denom[0] = new Denomination();
                other.ClsCash.Denom[0].putData("EUR", 2000, 0, 1, 1);
                new WebService().CashoutOperation(other);
                mStub.WaitForOutput("cashout 20.00: paid", 10000);

                Click(dialog, "btnOK");
                // When lets the callback return first, so the harness can answer the error box. It
                // then records that the dialog is still visible and cancels it.
                When(() => mProgram.Messages.Count > 0 && PosStandardWindow.Find(dialog, "btnCancel").Enabled, () =>
                {
                    stillOpen = dialog.Visible;
                    Click(dialog, "btnCancel");
                });
            });

            Assert.Equal(R.ERROR_CASHOUT + "(10)\r\n\r\n" + R.RESULT_10_MSG, mProgram.Messages.Single());
            Assert.True(stillOpen);
            Assert.Contains("cashout 400.00: result 10", mStub.Output);
            Assert.Equal("", Journal);
        }

        [Theory]
        [InlineData(1, "20.00 EUR", "21", "ALERT_OVER_NUMBER")]
        [InlineData(1, null, null, "ALERT_INPUT_NUMBER")]
        [InlineData(2, null, "0", "ALERT_INPUT_NUMBER")]
        [InlineData(2, null, "1.005", "ALERT_INPUT_NUMBER")]
        [InlineData(2, null, "2000", "CANNOT_CASHOUT_MSG")]
        public void TheCashoutDialogRefusesWhatItCannotPay(int slot, string row, string input, string alert)
        {
            Admin().Press(3);

            mProgram.Answer(() => Press(slot), dialog =>
            {
                // Rows with a denomination fill the grid. Rows without one type into the amount
                // box or, for the null input, leave it blank.
                if (row != null) Quantity(dialog, row, input);
                else if (input != null) PosStandardWindow.Find(dialog, "tbAmount").Text = input;
                // A true condition runs the step on the first timer tick, after the callback has
                // returned. The alert opened by OK is then answered before Cancel closes the
                // dialog.
                When(() => true, () =>
                {
                    Click(dialog, "btnOK");
                    Click(dialog, "btnCancel");
                });
            });

            Assert.Equal(R.ResourceManager.GetString(alert), mProgram.Messages.Single());
            Assert.DoesNotContain("CALL CashoutRequest", mStub.Output);
        }

        /// <summary>CommonUtility.calcLCV: pieces per denomination from the stock, largest first, and the part it cannot pay.</summary>
        [Theory]
        [InlineData(1300, "1000x3 200x7 100x10", "1000x1 200x1 100x1", 0)]
        [InlineData(600, "500x1 200x3", "200x3", 0)]
        [InlineData(1000, "500x1 200x2", "500x1 200x2", 100)]
        public void CalcLCVSplitsAnAmountOverTheStock(long amount, string stock, string expected, long rest)
        {
            var list = stock.Split(' ').Select(s =>
            {
                // Parses "1000x3" into face value 1000 and 3 pieces, with the third figure 1 from
                // 500 up and 2 below.
                int[] f = s.Split('x').Select(int.Parse).ToArray();
                var d = new Denomination();
                d.putData("EUR", f[0], 0, f[1], f[0] >= 500 ? 1 : 2);
                return d;
            }).ToList();
            var result = new List<Denomination>();
            // The result list is passed in the argument array and read back through args[3] after
            // the call.
            object[] args = { "EUR", amount, list, result };

            // Looked up by name in the WebService assembly and invoked as a static method.
            object left = typeof(WebService).Assembly.GetType("POSStandard.CommonUtility").GetMethod("calcLCV").Invoke(null, args);

            // Row 3: 500 plus 2 x 200 pays 900 of 1000, leaving 100. Row 2 expects 3 x 200 rather
            // than 500, which would leave 100 that no 200 can pay.
            Assert.Equal(rest, (long)left);
            // Only denominations with pieces are compared, as "fvxpieces" joined by spaces.
            Assert.Equal(expected, string.Join(" ", ((List<Denomination>)args[3]).Where(d => d.Piece > 0).Select(d => d.Fv + "x" + d.Piece)));
        }

        // ---------------------------------------------------------------- helpers

        /// <summary>Logs in as the administrator (once) and goes to the admin menu.</summary>
        private AdminTests Admin()
        {
            // Logs in only when no form exists yet, so a second Admin call in a test reuses the
            // session.
            if (mProgram.Form == null) mProgram.Open("0001", "1111");
            Wait(() => SaleScreen && Find("btnMenu7").Enabled);
            return Press(7, 1);
        }

        private AdminTests Maintenance()
        {
            // Unlike Admin, this always opens a new login.
            mProgram.Open("0001", "1111");
            return Press(7, 7);
        }

        private AdminTests Press(params int[] slots)
        {
            foreach (int slot in slots)
            {
                // The failure message names the slot and its current label, to show where the menu
                // stood.
                Assert.True(Find("btnMenu" + slot).Enabled, "menu slot " + slot + " (" + Find("lblMenu" + slot).Text + ") is disabled");
                mProgram.Click("btnMenu" + slot);
            }
            return this;
        }

        /// <summary>
        /// Runs the step from a timer of its own once the condition holds, so that the dialog
        /// callback returns first and the harness keeps answering the message boxes the step opens.
        /// </summary>
        private static void When(Func<bool> condition, Action step)
        {
            // A Windows Forms timer ticks on the window's thread every 50 ms.
            var timer = new System.Windows.Forms.Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                if (!condition()) return;
                // The timer is stopped and disposed before the step runs, so the step runs once
                // even if it takes longer than a tick.
                timer.Stop();
                timer.Dispose();
                step();
            };
            timer.Start();
        }

        /// <summary>The sale screen's menu (the jobs end there through initialize).</summary>
        private bool SaleScreen
        {
            // The sale screen is recognised by slot 7 reading FUNCTION and slot 8 reading EXIT.
            get { return R.FUNCTION == Find("lblMenu7").Text && R.EXIT == Find("lblMenu8").Text; }
        }

        private Control Find(string name)
        {
            return mProgram.Find(name);
        }

        private string Journal
        {
            get { return Find("tbJournal").Text; }
        }

        private void Wait(Func<bool> condition)
        {
            // On timeout, the failure lists every message box the harness has seen.
            Assert.True(PosStandardWindow.WaitUntil(condition), "timed out; messages: " + string.Join(" | ", mProgram.Messages));
        }

        private static void Click(Form dialog, string button)
        {
            // A null button means no click, for jobs that open no dialog.
            if (button != null) ((Button)PosStandardWindow.Find(dialog, button)).PerformClick();
        }

        /// <summary>Types a quantity into the row of a denomination in frmCollect or frmCashout.</summary>
        private static void Quantity(Form dialog, string denomination, string pieces)
        {
            var grid = (DataGridView)PosStandardWindow.Find(dialog, "dgvDenomi");
            // Single throws unless exactly one row's first cell matches the text.
            DataGridViewRow row = grid.Rows.Cast<DataGridViewRow>().Single(r => denomination == (string)r.Cells[0].Value);
            row.Cells[grid.Columns["clmQuantity"].Index].Value = pieces;
        }

        private static string LastLine(string log)
        {
            // Log files are read as Shift_JIS, and only their last line is returned.
            return File.ReadAllLines(ReportLog.getLogFile(log), Encoding.GetEncoding("shift_jis")).Last();
        }

        /// <summary>The newest transaction journal file of the operation in today's journal folder.</summary>
        private static string LastJournalFile(string operation)
        {
            // Today's folder is the journal directory plus "Journal" and the date as yyyyMMdd.
            string dir = (string)typeof(WebService).Assembly.GetType("POSStandard.CommonUtility").GetMethod("getJournalLogDir").Invoke(null, null)
                + "Journal" + DateTime.Now.ToString("yyyyMMdd");
            // Picks the last file by name among those ending in "_" plus the operation.
            return File.ReadAllText(Directory.GetFiles(dir, "*_" + operation + ".txt").OrderBy(f => f).Last(), Encoding.GetEncoding("shift_jis"));
        }
    }
}
