/*
 * Drives the POSStandard sale screen end to end through PosStandardWindow, clicking its controls
 * by name and feeding cash through the stub, then checks the screen text, the calls the stub
 * logged and the journal and log files the program writes. Most tests open the window, start a
 * sale or an exchange, call Mark to remember how long the stub's output is, act, and then wait on
 * or inspect only the output logged after that mark. Helpers wrap clicks, keypad entry, cash
 * insertion and file paths built from today's date. Tests that leave a sale open end it with
 * CancelSale, which waits until Start is enabled again. InventoryViewTests separately checks the
 * stock panel against the stub's starting stock.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Windows.Forms;
using POSStandard;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// The sale screen of POSStandard driven through frmProcess's own buttons
    /// against the stand-in: a sale from Start to Final or Cancel in its three input modes, the
    /// manual cash-in, the exchange with and without patterns and the exit.
    /// </summary>
    public class SaleTests : IClassFixture<StubFixture>, IDisposable
    {
        /// <summary>
        /// Written into the program assembly's folder by the pattern-file test and deleted after
        /// every test in Dispose.
        /// </summary>
        private const string PatternFile = "SaleTestsExchangePattern.xml";
        private readonly StubFixture mStub;
        private readonly PosStandardWindow mProgram;
        /// <summary>
        /// Length of the stub's output at the last Mark; Since returns only the text after it, so
        /// checks ignore calls made by earlier steps or by earlier tests sharing the fixture.
        /// </summary>
        private int mMark;

        public SaleTests(StubFixture stub)
        {
            mStub = stub;
            // xUnit builds a new instance per test, so each test gets its own window wrapper while
            // the stub fixture is shared by the whole class.
            mProgram = new PosStandardWindow(stub);
        }

        public void Dispose()
        {
            mProgram.Dispose();
            // File.Delete raises no error for a missing file, so this can run after tests that
            // never wrote the pattern file.
            File.Delete(Path.Combine(ProgramDir, PatternFile));
        }

        [Fact]
        public void StartOpensTheSaleInDirectModeAndShowsTheCashPutIn()
        {
            mProgram.Open();
            StartSale();

            Assert.Equal(Res("DIRECT_MODE"), Text("lblModeDisplay"));
            // Before anything is booked, the journal holds only the column header and a
            // 37-character rule, the width of every journal line.
            Assert.Equal(new[] { "Name                 QTY       Amount", new string('-', 37) }, JournalLines());

            // 20.00 + 5.00 = 25.00 deposited with nothing sold, so the balance equals the deposit.
            Insert("2000x1 500x1", 25);
            // The balance (deposit less the sales total) is shown under the input.
            Assert.Equal(N2(25), Text("tbNumber"));
            CancelSale();
        }

        [Theory]
        [InlineData("direct", 12.50, "(Manual input)        1         12.50")]
        [InlineData("item", 4.00, "Tea                   2          4.00")]
        [InlineData("barcode", 3.80, "Cake                  1          3.80")]
        public void EachModeAddsAJournalLineAndRefreshesTheSalesTotal(string mode, double total, string line)
        {
            mProgram.Open();
            StartSale();
            Mark();
            switch (mode)
            {
                case "direct":
                    // In direct mode the typed 12.5 becomes a manual-input line once SUBTOTAL is
                    // pressed.
                    Keys("12.5");
                    Click("btnSubTotal");
                    break;
                case "item":
                    Click("btnMode");
                    Assert.Equal(Res("ITEM_MODE"), Text("lblModeDisplay"));
                    // C clears the box and 2 becomes the quantity, so picking Tea books 2 × 2.00 =
                    // 4.00.
                    Keys("C2");
                    DoubleClickItem("Tea");
                    break;
                case "barcode":
                    Click("btnMode");
                    Click("btnMode");
                    Assert.Equal(Res("BARCODE_MODE"), Text("lblModeDisplay"));
                    // The code is submitted with Enter; the expected line books it as Cake at
                    // 3.80.
                    Keys("C1004");
                    PressEnter("tbNumber");
                    break;
            }
            // The stub logs amounts in hundredths; Math.Round absorbs double error, since 3.8 ×
            // 100 gives 379.99999999999994, which rounds to 380.
            WaitFor("<Amount>" + Math.Round(total * 100) + "</Amount></RefreshSalesTotalRequest>");
            // Final is enabled again once the screen has handled the total.
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnFinal").Enabled));

            Assert.Equal(N2(total), Text("tbTotal"));
            Assert.Equal(line, JournalLines().Last());
            CancelSale();
        }

        [Fact]
        public void AnItemPickedWhileTheQuantityBoxShowsTheBalanceIsRefusedAsQuantityZero()
        {
            mProgram.Open();
            StartSale();
            Click("btnMode");
            Click("btnMenu1");
            // Inserting cash makes the number box show the balance, 10.00, instead of a typed
            // quantity.
            Insert("1000x1", 10);
            Assert.True(Find("dgvItemList").Visible);
            Assert.Equal(N2(10), Text("tbNumber"));

            // Answer runs the pick and collects the message the screen shows into Messages.
            mProgram.Answer(() => DoubleClickItem("Tea"));

            Assert.Equal(new[] { Res("ALERT_QUANTITY_ZERO") }, mProgram.Messages);
            // The refused pick books nothing, so the total stays 0.00.
            Assert.Equal(N2(0), Text("tbTotal"));
            CancelSale();
        }

        [Fact]
        public void ManualCashInAddsTheTypedAmountToTheDeposit()
        {
            mProgram.Open();
            StartSale();
            Insert("1000x1", 10);
            Mark();

            // In direct mode this button switches the number box to a cash-in amount.
            Click("btnMenu1");
            Assert.Equal(Res("CASHIN_AMOUNT"), Text("lblModeDisplay"));
            // 5 becomes 5.00, sent as 500 hundredths; the deposit goes from 10.00 to 15.00, and
            // with no sales the balance matches it.
            Keys("C5");
            Click("btnSubTotal");

            WaitFor("<Amount>500</Amount></UpdateManualDepositTotalRequest>");
            Assert.True(PosStandardWindow.WaitUntil(() => Text("tbDeposit") == N2(15)));
            Assert.Equal(N2(15), Text("tbNumber"));
            CancelSale();
        }

        [Theory]
        [InlineData(true, false)]
        [InlineData(false, true)]
        public void FinalSettlesTheSaleAndWritesTheJournalAndTheLog(bool autoChange, bool subCurrency)
        {
            // Settings are set before Open; the two InlineData rows cover automatic change with
            // one currency and manual STORE with a sub-currency.
            PosStandardWindow.Settings["AutoChange"] = autoChange;
            PosStandardWindow.Settings["IsEnableSubCurrency"] = subCurrency;
            mProgram.Open();
            StartSale();
            // 20.00 deposited against a 7.50 sale leaves 12.50 change.
            Insert("2000x1", 20);
            Keys("7.5");
            Click("btnSubTotal");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnFinal").Enabled));
            // FINAL only once SUBTOTAL's RefreshSalesTotal has been answered (see ReportTests).
            Assert.True(PosStandardWindow.WaitUntil(() => WebService.Instance.clsRefreshSalesTotalResInfo.response != null));
            // Receipt files already present are kept so that Except later yields just the one this
            // sale writes.
            string[] before = JournalFiles("Change");
            Mark();

            Click("btnFinal");
            if (!autoChange)
            {
                // Without automatic change FINAL only closes the sale; STORE settles it.
                Assert.Equal(Res("STORE"), Text("btnFinal"));
                Assert.DoesNotContain("ChangeRequest", Since());
                Click("btnFinal");
            }
            WaitFor("change: sale 7.50, deposit 20.00, paid out 12.50");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));

            // With a sub-currency the CASH line is split into main and Sub(USD) amounts with an
            // exchange rate; each footer line is 37 characters wide.
            string[] footer = subCurrency
                ? new[] { "               TOTAL             7.50", "", "               CASH             20.00",
                          "                Main            20.00", "                Sub(USD)         0.00",
                          "                ExRate           1.00", "               CHANGE           12.50" }
                : new[] { "                  TOTAL          7.50", "", "                  CASH          20.00",
                          "                  CHANGE        12.50" };
            string[] journal = JournalLines();
            // The footer is whatever follows the first line starting with '=', the rule under the
            // booked items.
            Assert.Equal(footer, journal.SkipWhile(l => !l.StartsWith("=")).Skip(1).Take(footer.Length));
            // The receipt file holds the shop header and the journal; the day's journal adds it.
            string file = Assert.Single(JournalFiles("Change").Except(before));
            // The receipt file is the title lines, one blank line, then the journal exactly as
            // shown.
            Assert.Equal(Lines(Text("tbJournalTitle")).Concat(new[] { "" }).Concat(journal), Lines(File.ReadAllText(file)));
            // Both sides are joined with \n after Lines normalises endings, so the receipt must
            // appear as one block inside the day's journal.
            Assert.Contains(string.Join("\n", journal), string.Join("\n", Lines(File.ReadAllText(DailyJournal()))));
            // The last transaction-log line ends with the operation, sale, deposit and change.
            Assert.EndsWith(",Change,7.50,20.00,12.50", File.ReadAllLines(TransactionLog()).Last());
        }

        [Fact]
        public void CancelReturnsTheCashAndJournalsItAsCancelled()
        {
            mProgram.Open();
            StartSale();
            // One 10.00 and one 2.00 give a 12.00 deposit.
            Insert("1000x1 200x1", 12);
            string[] before = JournalFiles("CashinCancel");
            Mark();

            CancelSale();

            Assert.Contains("CashinCancelRequest", Since());
            // Both the cash-in and the returned sections list each inserted denomination with its
            // count and amount.
            Assert.Equal(new[]
            {
                "**************CANCELLED**************",
                "           Cash In Details           ",
                "10.00                 1         10.00",
                "2.00                  1          2.00",
                "        Returned Cash Details        ",
                "10.00                 1         10.00",
                "2.00                  1          2.00",
                new string('=', 37),
            }, JournalLines().Skip(3).Take(8));
            // Exactly one new CashinCancel receipt is written for this cancel.
            Assert.Single(JournalFiles("CashinCancel").Except(before));
        }

        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void ExchangePatternPaysOutTheChosenCashForTheDeposit(bool subCurrency)
        {
            PosStandardWindow.Settings["IsEnableSubCurrency"] = subCurrency;
            mProgram.Open();
            StartExchange();
            var tabs = (TabControl)Find("tcExchange");
            // One tab per source in the pattern file: 20, 10 and 5 EUR.
            Assert.Equal(new[] { "20EUR", "10EUR", "5EUR" }, tabs.TabPages.Cast<TabPage>().Select(t => t.Text));

            Insert("1000x1", 10);
            Assert.True(PosStandardWindow.WaitUntil(() => tabs.Enabled));
            // A source the deposit does not reach keeps its patterns disabled.
            Assert.False(Find("btnExchange1_1").Enabled);
            Assert.True(Find("btnExchange2_2").Enabled);
            Assert.True(Find("btnExchange3_1").Enabled);
            Mark();

            // Tab 2 is the 10EUR source; its second pattern adds up to 5 + 4 + 1 = 10.
            ChoosePattern(2, 2);    // 5 + 2 x 2 + 1
            WaitFor("cashout 10.00: paid");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));

            Assert.Contains("EndCashinRequest", Since());
            Assert.Contains("        Returned Cash Details        ", JournalLines());
            Assert.Contains("5.00                  1          5.00", JournalLines());
            Assert.Contains("2.00                  2          4.00", JournalLines());
            // Exchange books no sale: 0.00 sold, 10.00 deposited and 10.00 paid out.
            Assert.EndsWith(",Exchange,0.00,10.00,10.00", File.ReadAllLines(TransactionLog()).Last());
        }

        [Fact]
        public void ExchangeWithoutPatternsPaysOutWhatTheExchangeWindowChose()
        {
            // With patterns off, btnMenu3 opens the exchange dialog, and the handler below fills
            // it in.
            PosStandardWindow.Settings["IsEnableExchangePattern"] = false;
            mProgram.Open();
            Mark();

            mProgram.Answer(() => Click("btnMenu3"), exchange =>
            {
                // The dialog opens before StartCashin is answered (cash put in before that is returned), and shows
                // the last cash-in's amount until the first event of this one (0.00) lands.
                Assert.True(PosStandardWindow.WaitUntil(() => Since().Contains("REPLY <n:StartCashinResponse") && PosStandardWindow.Find(exchange, "tbDeposit").Text == N2(0)));
                // Cash goes in while the dialog is open, from inside the handler.
                mStub.Send("insert 1000x1");
                Assert.True(PosStandardWindow.WaitUntil(() => PosStandardWindow.Find(exchange, "tbDeposit").Text == N2(10)));
                var grid = (DataGridView)PosStandardWindow.Find(exchange, "dgvDenomi");
                // The row whose first cell starts with "5.00 " gets a count of 2 in its third
                // column, so 2 × 5.00 matches the 10.00 deposit.
                grid.Rows.Cast<DataGridViewRow>().First(r => ((string)r.Cells[0].Value).StartsWith(N2(5) + " ")).Cells[2].Value = "2";
                ((Button)PosStandardWindow.Find(exchange, "btnOK")).PerformClick();
            });

            // The checks follow Answer directly, with no WaitFor.
            Assert.Contains("cashout 10.00: paid", Since());
            Assert.Contains("5.00                  2         10.00", JournalLines());
            Assert.EndsWith(",Exchange,0.00,10.00,10.00", File.ReadAllLines(TransactionLog()).Last());
            Assert.True(Find("btnStart").Enabled);
        }

        [Fact]
        public void BackDuringAnExchangeReturnsTheDeposit()
        {
            mProgram.Open();
            StartExchange();
            Insert("500x1", 5);
            Mark();

            // During an exchange btnMenu8 acts as Back: the 5.00 is returned, the journal shows
            // the cancellation and the pattern tabs are hidden.
            Click("btnMenu8");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));

            Assert.Contains("session cashin ended: returned 5.00", Since());
            Assert.Contains("**************CANCELLED**************", JournalLines());
            Assert.False(Find("tcExchange").Visible);
        }

        [Fact]
        public void ExitAsksFirstAndEndsOnlyOnOK()
        {
            mProgram.Open();
            string asked = null;

            // With no sale open, btnMenu8 asks before exiting; this handler reads the question and
            // presses Cancel.
            mProgram.Answer(() => Click("btnMenu8"), confirm =>
            {
                asked = PosStandardWindow.Find(confirm, "lblMessage").Text;
                ((Button)PosStandardWindow.Find(confirm, "btnCancel")).PerformClick();
            });
            Assert.Equal(Res("EXITMSG"), asked);
            // After Cancel the form stays up; after OK below it is disposed.
            Assert.True(mProgram.Form.Visible);

            mProgram.Answer(() => Click("btnMenu8"), confirm => ((Button)PosStandardWindow.Find(confirm, "btnOK")).PerformClick());
            Assert.True(mProgram.Form.IsDisposed);

            // The stub's output is checked only after End, for the unregistration and the session
            // close.
            PosStandardWindow.End();
            // The listener frmProcess registered, at the same address and port, then the session.
            Assert.Matches("CALL UnRegisterEventRequest .*127\\.0\\.0\\.1.*>" + PosStandardWindow.Settings["RegisterEventPort"] + "<", mStub.Output);
            Assert.Contains("CALL CloseRequest", mStub.Output);
        }

        [Theory]
        [InlineData("subtotal of nothing", "ALERT_SALES_ZERO")]
        [InlineData("final before a sale", "ALERT_ZERO_SALES")]
        [InlineData("quantity 0", "ALERT_QUANTITY_ZERO")]
        [InlineData("unknown code", "ALERT_NOITEM_FOUND")]
        [InlineData("store short of the total", "ALERT_DEPOSIT")]
        public void TheSaleRefusesWhatItCannotBook(string input, string alert)
        {
            // AutoChange is off only for the short deposit, so the first FINAL turns the button
            // into STORE and the press inside Answer is the refused store.
            PosStandardWindow.Settings["AutoChange"] = input != "store short of the total";
            mProgram.Open();
            StartSale();
            if (input == "store short of the total")
            {
                // 5.00 deposited against a 7.50 sale.
                Insert("500x1", 5);
                Keys("7.5");
                Click("btnSubTotal");
                Assert.True(PosStandardWindow.WaitUntil(() => Find("btnFinal").Enabled));
                Click("btnFinal");
            }
            // Marked after the setup, so the SUBTOTAL above does not count against the check that
            // no RefreshSalesTotal follows.
            Mark();

            mProgram.Answer(() =>
            {
                switch (input)
                {
                    case "subtotal of nothing":
                        Click("btnSubTotal");
                        break;
                    case "quantity 0":
                        Click("btnMode");
                        Keys("C0");
                        DoubleClickItem("Tea");
                        break;
                    case "unknown code":
                        Click("btnMode");
                        Click("btnMode");
                        Keys("C9999");
                        PressEnter("tbNumber");
                        break;
                    default:
                        // The default covers both FINAL before any sale and STORE short of the
                        // total.
                        Click("btnFinal");
                        break;
                }
            });

            // Exactly one message, the expected alert, and neither a total refresh nor a change
            // call.
            Assert.Equal(new[] { Res(alert) }, mProgram.Messages);
            Assert.DoesNotContain("RefreshSalesTotalRequest", Since());
            Assert.DoesNotContain("ChangeRequest", Since());
            CancelSale();
        }

        [Fact]
        public void ADepositAboveThePatternIsPaidBackWithIt()
        {
            mProgram.Open();
            StartExchange();
            Insert("1000x1 500x1", 15);
            Mark();

            // Source 2's first pattern pays 2 × 5.00; the 5.00 above the source's amount comes
            // back too, so three 5.00 notes pay out 15.00.
            ChoosePattern(2, 1);    // 5 x 2, and the 5.00 over it
            WaitFor("cashout 15.00: paid");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));

            Assert.Contains("5.00                  3         15.00", JournalLines());
            // Paid out equals the whole 15.00 deposit.
            Assert.EndsWith(",Exchange,0.00,15.00,15.00", File.ReadAllLines(TransactionLog()).Last());
        }

        [Theory]
        [InlineData("N500*2|C1*1000", null)]
        [InlineData("N500*2|N500*3", "ERROR_EXCHANGE_FORMAT")]
        public void ThePatternFileIsCheckedAgainstItsAmountAndTheStock(string calcs, string alert)
        {
            // Each '|'-separated entry becomes one Pattern element using the same text as both
            // Name and Calc.
            string patterns = string.Concat(calcs.Split('|').Select(c => "<Pattern><Name>" + c + "</Name><Calc>" + c + "</Calc></Pattern>"));
            // One EUR source with amount 1000 holds the patterns.
            File.WriteAllText(Path.Combine(ProgramDir, PatternFile),
                "<Exchange><Source cc=\"EUR\" amount=\"1000\">" + patterns + "</Source></Exchange>");
            // The setting gets only the file name; the file itself is written in the program
            // assembly's folder.
            PosStandardWindow.Settings["ExchangePatternFile"] = PatternFile;
            mProgram.Open();
            Mark();

            mProgram.Answer(() => Click("btnMenu3"));

            if (alert != null)
            {
                // A pattern that does not add up to its source's amount refuses the whole file.
                Assert.Equal(new[] { Res(alert) }, mProgram.Messages);
                // A refused file starts no cash-in.
                Assert.DoesNotContain("StartCashinRequest", Since());
                return;
            }
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnMenu8").Enabled));
            Insert("1000x1", 10);
            Assert.True(PosStandardWindow.WaitUntil(() => Find("tcExchange").Enabled));
            // 1000 coins of 0.01 are more than the machine holds: that pattern stays disabled.
            Assert.True(Find("btnExchange1_1").Enabled);
            Assert.False(Find("btnExchange1_2").Enabled);
            // Back returns the deposit so the screen ends at Start.
            Click("btnMenu8");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));
        }

        [Fact]
        public void ABusyMachineRetriesThePayoutFiveTimesThenReportsIt()
        {
            // Main logs the operations; the count of handled payouts is read from that log.
            Type logWriter = typeof(WebService).Assembly.GetType("POSStandard.LogWriter");
            logWriter.GetMethod("initialize").Invoke(null, new object[] { LogDir() + "\\", "Operation", "Debug" });
            // Another session opened as the deposit is stored keeps the machine busy (result 11).
            WebService.Instance.CompleteEndCashin += OpenOtherSession;
            mProgram.Open();
            StartExchange();
            Insert("1000x1", 10);
            Mark();

            // Answer covers the pattern choice and waits up to 30000 ms for the error message.
            mProgram.Answer(() =>
            {
                ChoosePattern(2, 1);
                PosStandardWindow.WaitUntil(() => mProgram.Messages.Count > 0, 30000);
            });
            WebService.Instance.CompleteEndCashin -= OpenOtherSession;
            // Cancelling the other session frees the machine for the second exchange.
            Soap("CashinCancel");

            // Six failing cashouts logged: the first try and five retries.
            Assert.Equal(6, Since().Split('\n').Count(l => l.Contains("cashout 10.00: result 11")));
            // The single message is the ERROR_CASHOUT text followed by the result code in
            // brackets.
            Assert.StartsWith(Res("ERROR_CASHOUT") + "(11)", mProgram.Messages.Single());

            // Giving up resets the screen; the next exchange pays out once and its reply is handled once.
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));
            // Successful payouts in today's operation log before the second exchange; afterwards
            // it must be exactly one more.
            int handled = PayoutsLogged();
            StartExchange();
            Insert("1000x1", 10);
            ChoosePattern(2, 1);
            WaitFor("cashout 10.00: paid");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));
            Assert.Equal(handled + 1, PayoutsLogged());
        }

        private void OpenOtherSession(object sender, EventArgs e)
        {
            // Opens a session for the stub's second client while the program's payout is pending.
            Soap("StartCashin");
        }

        /// <summary>Sends one bare operation to the stand-in, as a second client would.</summary>
        private void Soap(string operation)
        {
            // UploadString posts a SOAP 1.1 envelope to the stub's URL.
            using (var client = new WebClient())
            {
                client.Headers[HttpRequestHeader.ContentType] = "text/xml; charset=utf-8";
                // Id and SessionID are "other", apart from the program's session.
                client.UploadString(mStub.Url, "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body><"
                    + operation + "Request xmlns=\"http://www.glory.co.jp/lantafen.xsd\"><Id>other</Id><SeqNo>1</SeqNo><SessionID>other</SessionID></"
                    + operation + "Request></soap:Body></soap:Envelope>");
            }
        }

        private int PayoutsLogged()
        {
            // Today's operation log; a date change during the test would point at a different
            // file.
            string log = Path.Combine(LogDir(), "Operation", "Operation_" + DateTime.Now.ToString("yyyyMMdd") + ".log");
            // A missing log counts as no payouts.
            return File.Exists(log) ? File.ReadAllLines(log).Count(l => l.EndsWith("Cashout Operation result:0")) : 0;
        }

        private void StartSale()
        {
            Click("btnStart");
            // A failure lists any messages the program showed.
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnFinal").Enabled), "the sale did not start: " + string.Join(" | ", mProgram.Messages));
        }

        private void StartExchange()
        {
            Click("btnMenu3");
            Assert.True(PosStandardWindow.WaitUntil(() => Find("tcExchange").Visible && Find("btnMenu8").Enabled));
        }

        /// <summary>Shows the source's tab and presses one of its pattern buttons.</summary>
        private void ChoosePattern(int source, int pattern)
        {
            ((TabControl)Find("tcExchange")).SelectedIndex = source - 1;
            // The source's tab is selected before its pattern button is clicked.
            Click("btnExchange" + source + "_" + pattern);
        }

        private void CancelSale()
        {
            Click("btnCancel");
            // Start is enabled again once the cancel has gone through.
            Assert.True(PosStandardWindow.WaitUntil(() => Find("btnStart").Enabled));
        }

        /// <summary>Types cash into the stand-in and waits until the deposit shows it.</summary>
        private void Insert(string cash, double deposit)
        {
            mStub.Send("insert " + cash);
            // The deposit is compared as N2 text; a failure reports what the box showed.
            Assert.True(PosStandardWindow.WaitUntil(() => Text("tbDeposit") == N2(deposit)), "deposit shown: " + Text("tbDeposit"));
        }

        /// <summary>Presses the keypad: digits, '.' and 'C' (clear).</summary>
        private void Keys(string keys)
        {
            foreach (char key in keys)
            {
                // Maps each character to a button: "C2" presses btnKeyClear then btnKey2, and
                // "7.5" presses btnKey7, btnKeyDecimalPoint and btnKey5.
                Click(key == '.' ? "btnKeyDecimalPoint" : key == 'C' ? "btnKeyClear" : "btnKey" + key);
            }
        }

        private void DoubleClickItem(string name)
        {
            var grid = (DataGridView)Find("dgvItemList");
            // Makes the first cell of the row whose clmName equals name current; First throws if
            // no row matches.
            grid.CurrentCell = grid.Rows.Cast<DataGridViewRow>().First(r => (string)r.Cells["clmName"].Value == name).Cells[0];
            // Control.OnDoubleClick is protected, so it is invoked by reflection to raise the
            // grid's DoubleClick handlers.
            typeof(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(grid, new object[] { EventArgs.Empty });
        }

        private void PressEnter(string box)
        {
            // OnKeyDown is likewise protected; Return is passed as the key.
            typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(Find(box), new object[] { new KeyEventArgs(System.Windows.Forms.Keys.Return) });
        }

        private void Click(string name)
        {
            mProgram.Click(name);
        }

        private Control Find(string name)
        {
            return mProgram.Find(name);
        }

        private string Text(string name)
        {
            return Find(name).Text;
        }

        private string[] JournalLines()
        {
            return Lines(Text("tbJournal")).ToArray();
        }

        private static string[] Lines(string text)
        {
            // Splits on both line endings so text from the box and from files compares alike.
            var lines = text.Split(new[] { "\r\n", "\n" }, StringSplitOptions.None).ToList();
            // Only trailing empty lines are dropped; blank lines inside, such as the one in the
            // footer, stay.
            while (lines.Count > 0 && lines[lines.Count - 1] == "")
            {
                lines.RemoveAt(lines.Count - 1);
            }
            return lines.ToArray();
        }

        private void Mark()
        {
            mMark = mStub.Output.Length;
        }

        /// <summary>What the stand-in logged since the last Mark.</summary>
        private string Since()
        {
            // Relies on the stub's output only growing after Mark.
            return mStub.Output.Substring(mMark);
        }

        private void WaitFor(string text)
        {
            // A failure prints the missing text and everything logged since the mark.
            Assert.True(PosStandardWindow.WaitUntil(() => Since().Contains(text)), "the stand-in did not log: " + text + "\n" + Since());
        }

        private static string Res(string name)
        {
            // Reads the same resources the program uses, so expected texts follow the current UI
            // culture.
            return POSStandard.Properties.Resources.ResourceManager.GetString(name);
        }

        private static string N2(double value)
        {
            // Current-culture N2: 12.5 gives "12.50" under en-US, with group separators above 999.
            return value.ToString("N2", CultureInfo.CurrentCulture);
        }

        private static string ProgramDir
        {
            get { return Path.GetDirectoryName(typeof(WebService).Assembly.Location); }
        }

        /// <summary>The program's log folder in the user's documents (see CommonUtility.getLogDir).</summary>
        private static string LogDir()
        {
            // The Personal folder is the user's documents folder.
            return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Corvane", "POSStandard", "log");
        }

        private static string JournalDir()
        {
            // One journal folder per day, named after the date.
            return Path.Combine(LogDir(), "Journal", "Journal" + DateTime.Now.ToString("yyyyMMdd"));
        }

        private static string[] JournalFiles(string operation)
        {
            // Matches files ending in "_" plus the operation and ".txt"; a missing folder gives an
            // empty array.
            return Directory.Exists(JournalDir()) ? Directory.GetFiles(JournalDir(), "*_" + operation + ".txt") : new string[0];
        }

        private static string DailyJournal()
        {
            // The day's journal sits inside the day's folder.
            return Path.Combine(JournalDir(), "Journal" + DateTime.Now.ToString("yyyyMMdd") + ".txt");
        }

        private static string TransactionLog()
        {
            // One transaction log per day.
            return Path.Combine(LogDir(), "Transaction", "TransactionLog" + DateTime.Now.ToString("yyyyMMdd") + ".log");
        }
    }

    /// <summary>
    /// The inventory view of the sale screen (Process slot 5), on a machine of its own so that the
    /// stand-in's starting stock is what it shows.
    /// </summary>
    public class InventoryViewTests : IClassFixture<StubFixture>, IDisposable
    {
        private readonly PosStandardWindow mProgram;

        public InventoryViewTests(StubFixture stub)
        {
            // The fixture is used only to build the window.
            mProgram = new PosStandardWindow(stub);
        }

        public void Dispose()
        {
            mProgram.Dispose();
        }

        [Fact]
        public void InventoryShowsTheStockOfEachUnit()
        {
            mProgram.Open();

            // btnMenu5 shows the inventory panel; the second click below hides it again.
            mProgram.Click("btnMenu5");

            Assert.True(mProgram.Find("pnlInventory").Visible);
            Assert.True(mProgram.Find("gbNotes").Visible);
            Assert.True(mProgram.Find("gbCoins").Visible);
            // Note labels 1 to 3 carry the values 5, 10 and 20, and the boxes beside them their
            // counts.
            Assert.Equal(new[] { "5", "10", "20" }, Texts("lblNote", 3));
            Assert.Equal(new[] { "30", "30", "20" }, Texts("tbNote", 3));
            // Coin labels run from 2.00 down to 0.01, formatted as N2 in the current culture.
            Assert.Equal(new[] { 2, 1, 0.5, 0.2, 0.1, 0.05, 0.02, 0.01 }.Select(v => v.ToString("N2", CultureInfo.CurrentCulture)), Texts("lblCoin", 8));
            Assert.Equal(new[] { "30", "40", "40", "50", "50", "50", "50", "50" }, Texts("tbCoin", 8));
            Assert.Equal("0", mProgram.Find("tbCoinCOFB").Text);
            Assert.Equal("0", mProgram.Find("tbCoinMix").Text);

            mProgram.Click("btnMenu5");
            Assert.False(mProgram.Find("pnlInventory").Visible);
        }

        private string[] Texts(string prefix, int count)
        {
            // Reads prefix1 through prefix{count}, so "lblNote", 3 gives lblNote1, lblNote2 and
            // lblNote3.
            return Enumerable.Range(1, count).Select(i => mProgram.Find(prefix + i).Text).ToArray();
        }
    }
}
