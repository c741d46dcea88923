/*
 * Tests the report paths two ways. Some tests log in and walk the menus through OpenReport, which
 * answers frmReport by choosing Excel or the printer, clicking OK, and returning the file path the
 * dialog showed. Others call ReportLog directly with hand-built CashType, Cash and CashUnit data.
 * Rows parses each written file as SpreadsheetML, and AssertNoMarkers checks that no __Word__
 * marker is left in it. Dispose closes the window first, then deletes the files handed out by
 * TempFile.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;
using POSStandard;
using POSStandard.glory.lantafen;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// The administrator's reports (Function, Admin, Report): the transaction, inventory and
    /// collect/charge reports written as SpreadsheetML from the templates through frmReport, and
    /// printed through ExcelControl (the Excel stand-in writes REPORT.print.txt).
    /// </summary>
    public class ReportTests : IClassFixture<StubFixture>, IDisposable
    {
        private readonly StubFixture mStub;
        private readonly PosStandardWindow mProgram;
        private readonly List<string> mFiles = new List<string>();

        public ReportTests(StubFixture stub)
        {
            mStub = stub;
            mProgram = new PosStandardWindow(stub);
            // Kept off so that finishing the sale below does not start OPOSPrinter.
            PosStandardWindow.Settings["PrintReceipt"] = false;
        }

        public void Dispose()
        {
            mProgram.Dispose();
            mFiles.ForEach(File.Delete);
        }

        [Fact]
        public void ASaleShowsAsARowOfTheDaysTransactionReport()
        {
            mProgram.Open();
            mProgram.Click("btnStart");
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnKey1").Enabled));
            // The keys 1 2 3 4 . 5 type 1234.5 as the amount.
            foreach (string key in new[] { "1", "2", "3", "4", "DecimalPoint", "5" })
            {
                mProgram.Click("btnKey" + key);
            }
            mProgram.Click("btnSubTotal");
            // 62 notes of 2000 make the 1,240.00 deposit, so the change is 1,240.00 - 1,234.50 =
            // 5.50.
            mStub.Send("insert 2000x62");
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("tbDeposit").Text == "1,240.00"));
            // FINAL only once SUBTOTAL's RefreshSalesTotal has been answered: the service proxy
            // takes one call at a time, and under Mono a call is outstanding until its answer has
            // been handled on the window's thread.
            Assert.True(PosStandardWindow.WaitUntil(() => WebService.Instance.clsRefreshSalesTotalResInfo.response != null));
            mProgram.Answer(() => mProgram.Click("btnFinal"));
            // Waiting for CHANGE in the journal as well ensures the sale has finished before the
            // report reads the log.
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnStart").Enabled && mProgram.Find("tbJournal").Text.Contains("CHANGE")));

            string report = OpenReport(1, false);

            Assert.Equal(new[] { POSStandard.Properties.Resources.END_REPORT }, mProgram.Messages);
            // The last row is this sale. Its time cell, row[1], is compared with the last
            // TransactionLog line and not with the clock.
            string[] row = Rows(report).Last();
            // Date, operation, total, deposit and dispense, plus the user cell.
            Assert.Equal(new[] { DateTime.Now.ToString("yyyy/MM/dd"), "Change", "1,234.50", "1,240.00", "5.50", "" },
                new[] { row[0], row[2], row[3], row[4], row[5], row[6] });
            Assert.Equal(File.ReadAllLines(ReportLog.getLogFile("TransactionLog")).Last().Split(',')[2], row[1]);
            AssertNoMarkers(report);
        }

        [Theory]
        [InlineData(1, "Transaction Report", "Date\tTime\tOperation\tTotal\tDeposit\tDispense\tUser")]
        [InlineData(2, "Inventory Report", "Cassette No\tValue\tNumber\tSum")]
        [InlineData(3, "CollectCharge Report", "Date\tTime\tOperation\t0.01 EUR\t0.02 EUR\t0.05 EUR\t0.10 EUR\t0.20 EUR\t0.50 EUR\t1.00 EUR\t2.00 EUR\t5.00 EUR\t10.00 EUR\t20.00 EUR\tTotal\tUser")]
        public void EachReportIsWrittenAndPrintedFromTheReportMenu(int slot, string title, string heading)
        {
            mProgram.Open();
            int inventories = Regex.Matches(mStub.Output, ":type=\"3\"").Count;

            string report = OpenReport(slot, true);

            Assert.Equal(new[] { POSStandard.Properties.Resources.END_REPORT }, mProgram.Messages);
            string[] printed = File.ReadAllLines(report + ".print.txt");
            Assert.Equal(new[] { "[Report]", title }, printed.Take(2));
            Assert.Contains(heading, printed);
            Assert.Equal(inventories + (slot == 2 ? 1 : 0), Regex.Matches(mStub.Output, ":type=\"3\"").Count);
        }

        [Fact]
        public void AfterCollectAllTheInventoryReportShowsTheStandInsCollectionBoxes()
        {
            // On a stand-in of its own: the collect empties the stock the sale test pays change from.
            using (var stub = new StubFixture())
            using (var program = new PosStandardWindow(stub).Open())
            {
                // Menus 7, 1 and 2, then button 1 inside Answer, whose confirmation dialog is
                // answered with OK. Text containing Total in the journal and an enabled btnMenu7
                // mark the collect as done.
                foreach (int menu in new[] { 7, 1, 2 })
                {
                    program.Click("btnMenu" + menu);
                }
                program.Answer(() => program.Click("btnMenu1"), dialog => ((Button)PosStandardWindow.Find(dialog, "btnOK")).PerformClick());
                Assert.True(PosStandardWindow.WaitUntil(() => program.Find("tbJournal").Text.Contains("Total") && program.Find("btnMenu7").Enabled));

                List<string> text = Rows(OpenReport(2, false, program)).Select(r => string.Join("|", r)).ToList();

                stub.Send("status");
                Assert.True(stub.WaitForOutput("sales total", 10000));
                Match stock = Regex.Match(stub.Output, @"notes ([\d.]+), coins ([\d.]+), doors");
                decimal notes = decimal.Parse(stock.Groups[1].Value, CultureInfo.InvariantCulture);
                decimal coins = decimal.Parse(stock.Groups[2].Value, CultureInfo.InvariantCulture);
                // Coins first, then notes: the stackers are empty, each collection box holds its stock.
                Assert.Equal(new[] { "0.00", Money(coins), "0.00", Money(notes) },
                    text.Where(r => r.StartsWith("The amount of cash in")).Select(r => r.Split('|')[1]));
                Assert.Equal("Overall condition cash|" + Money(notes + coins), text.Last());
                // Each coin collection box row: Value|Number|Sum, the Sum with two decimals.
                List<string[]> cofb = text.SkipWhile(r => r != "CollectionCassette").Skip(2)
                    .TakeWhile(r => !r.StartsWith("The amount of cash in")).Select(r => r.Split('|')).ToList();
                // These rows lie after the coin CollectionCassette row and its Value|Number|Sum
                // heading (hence Skip(2)), and before its cash total line. Each Sum must equal
                // Value × Number, for example 2.00 × 3 giving 6.00.
                Assert.NotEmpty(cofb);
                Assert.All(cofb, r => Assert.Equal(Money(decimal.Parse(r[0], CultureInfo.InvariantCulture) * int.Parse(r[1])), r[2]));
            }
        }

        [Fact]
        public void TheCollectLogLinePutsEachCountUnderItsDenomination()
        {
            // The denomination columns come from the machine's stock (type 4), read at login.
            mProgram.Open();
            // The expected row below has eight coin columns, 0.01 to 2.00, which depend on these
            // denominations having been loaded.
            Assert.True(PosStandardWindow.WaitUntil(() => InventoryInformation.getInventoryType4CoinDenomi("EUR").Count == 8));
            string report = TempFile();
            // Face values are in cents, followed by piece count and devid. For example, 50, 4, 2
            // is four 0.50 coins on device 2.
            var cash = new CashType
            {
                type = "2",
                Denomination = new[] { Denomi("50", "4", "2"), Denomi("1000", "2", "1"), Denomi("5", "10", "2") },
            };

            ReportLog.writeCollectChargeLog("", "Collect", cash);
            ReportLog.createCollectChargeReport(report, ReportLog.getLogFile("CollectChargeLog"));

            // The log keeps the given order as value:piece:devid. The report total is 0.05 × 10 +
            // 0.50 × 4 + 10.00 × 2 = 0.50 + 2.00 + 20.00 = 22.50, and uncollected denominations
            // show 0.
            Assert.EndsWith(",Collect,0.50:4:2,10.00:2:1,0.05:10:2", File.ReadAllLines(ReportLog.getLogFile("CollectChargeLog")).Last());
            // 0.01 .. 2.00 coins, 5.00 .. 20.00 notes, total, user.
            Assert.Equal(new[] { "Collect", "0", "0", "10", "0", "0", "4", "0", "0", "0", "2", "0", "22.50", "" },
                Rows(report).Last().Skip(2));
            AssertNoMarkers(report);
        }

        [Fact]
        public void ANoteOfAThousandOrMoreKeepsItsCountInTheCollectLogAndReport()
        {
            // A machine whose note unit takes a 1000.00 note, beside a 0.50 coin.
            Cash stock = InventoryInformation.ClsCashType4;
            // ClsCashType4 is static, so the saved stock is put back in finally for the tests
            // after this one. An Fv of 100000 is a 1000.00 note.
            InventoryInformation.ClsCashType4 = new Cash { Denom = new[] { new Denomination { Cc = "EUR", Fv = 50, Devid = 2 }, new Denomination { Cc = "EUR", Fv = 100000, Devid = 1 } } };
            try
            {
                string report = TempFile();
                // The log is written note first, yet the report puts the 0.50 column first. The
                // total is 2 × 1000.00 + 4 × 0.50 = 2002.00, formatted with the current culture.
                ReportLog.writeCollectChargeLog("", "Collect", new CashType { type = "2", Denomination = new[] { Denomi("100000", "2", "1"), Denomi("50", "4", "2") } });
                ReportLog.createCollectChargeReport(report, ReportLog.getLogFile("CollectChargeLog"));

                // The coin columns (0.50 first), the note columns (1000.00 first), total, user.
                Assert.Equal(new[] { "Collect", "4", "0", "0", "0", "0", "0", "0", "0", "2", "0", "0", string.Format(CultureInfo.CurrentCulture, "{0:N2}", 2002.0), "" },
                    Rows(report).Last().Skip(2));
            }
            finally
            {
                InventoryInformation.ClsCashType4 = stock;
            }
        }

        [Fact]
        public void TheInventoryReportListsCassettesThenTheCollectionCassetteOfEachUnit()
        {
            string report = TempFile();
            // Coins: two stackers and the collection cassette (the last entry); notes: one stacker
            // and the merged collection cassette (unit 4).
            var coins = new List<CashUnit> { Unit(1, Denomi("10", "5", "2")), Unit(2, Denomi("20", "1", "2")), Unit(8, Denomi("200", "3", "2"), Denomi("100", "2", "2")) };
            var notes = new List<CashUnit> { Unit(1, Denomi("500", "4", "1")), Unit(4, Denomi("1000", "2", "1"), Denomi("2000", "1", "1")) };

            // Notes are passed before coins, yet coins come first in the report. Coins: 5 × 0.10 +
            // 1 × 0.20 = 0.70 in the stackers, plus 3 × 2.00 + 2 × 1.00 = 8.00 in the collection,
            // gives 8.70. Notes: 20.00 + 40.00 = 60.00. Total 68.70.
            ReportLog.createInventoryReport(report, notes, coins);

            List<string[]> rows = Rows(report);
            Assert.Equal("Inventory Report", rows[0][0]);
            string[] text = rows.Select(r => string.Join("|", r)).ToArray();
            // Skip(2) passes over the title row and the time row.
            Assert.Equal(new[]
            {
                "Coins", "Cassette No|Value|Number|Sum", "1|0.10|5|0.50", "2|0.20|1|0.20", "The amount of cash in cassettes|0.70",
                "CollectionCassette", "Value|Number|Sum", "2.00|3|6.00", "1.00|2|2.00", "The amount of cash in the Collection|8.00",
                "Overall condition cash|8.70",
                "Notes", "Cassette No|Value|Number|Sum", "1|5.00|4|20.00", "The amount of cash in cassettes|20.00",
                "CollectionCassette", "Value|Number|Sum", "10.00|2|20.00", "20.00|1|20.00", "The amount of cash in the Collection|40.00",
                "Overall condition cash|60.00",
                "TOTAL", "Overall condition cash|68.70",
            }, text.Skip(2));
            AssertNoMarkers(report);
        }

        [Fact]
        public void WithNoLogYetTheReportOffersTodayAndWritesAnEmptyReport()
        {
            mProgram.Open();
            string folder = Path.GetDirectoryName(ReportLog.getLogFile("CollectChargeLog"));
            string moved = folder + ".moved";
            // Moving the log folder away leaves the program with no log. In finally, the folder at
            // the old path is deleted and the original is moved back.
            Directory.Move(folder, moved);
            try
            {
                string report = OpenReport(3, false);

                Assert.Equal(new[] { POSStandard.Properties.Resources.END_REPORT }, mProgram.Messages);
                // The offered file name carries today's date as yyyyMMdd.
                Assert.EndsWith("CollectChargeReport" + DateTime.Now.ToString("yyyyMMdd") + ".xls", report);
                // Title, time and the heading: no rows.
                Assert.Equal(3, Rows(report).Count);
            }
            finally
            {
                Directory.Delete(folder, true);
                Directory.Move(moved, folder);
            }
        }

        /// <summary>
        /// Function, Admin, Report, then the report's button: frmReport opens; the report is
        /// written (to Excel or printed) with OK. Returns the report file it names.
        /// </summary>
        private string OpenReport(int slot, bool printer, PosStandardWindow program = null)
        {
            program = program ?? mProgram;
            // Function, Admin, Report. Slot 1, 2 or 3 then picks the transaction, inventory or
            // collect/charge report.
            foreach (int menu in new[] { 7, 1, 7 })
            {
                program.Click("btnMenu" + menu);
            }
            string report = null;
            // Cleared so the caller's assertions see only the messages from this report, such as
            // END_REPORT.
            program.Messages.Clear();
            program.Answer(() => program.Click("btnMenu" + slot), form =>
            {
                // The path is taken from the dialog's label before OK is clicked.
                report = PosStandardWindow.Find(form, "lblFilePathContent").Text;
                ((RadioButton)PosStandardWindow.Find(form, printer ? "rbnPrinter" : "rbnExcel")).Checked = true;
                // Clicked from the dialog's own loop, so the answering goes on while OK runs.
                form.BeginInvoke(new Action(((Button)PosStandardWindow.Find(form, "btnOK")).PerformClick));
            });
            // The assertion message is the path, so a failure names the file that was not written.
            Assert.True(File.Exists(report), report);
            return report;
        }

        private string TempFile()
        {
            mFiles.Add(Path.GetTempFileName());
            return mFiles.Last();
        }

        /// <summary>The text of each row's cells (the report must be well-formed SpreadsheetML).</summary>
        private static List<string[]> Rows(string report)
        {
            var doc = new XmlDocument();
            doc.Load(report);
            var ns = new XmlNamespaceManager(doc.NameTable);
            ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet");
            // Every Row anywhere in the workbook, returned as the trimmed text of its cells in
            // document order.
            return doc.SelectNodes("//ss:Row", ns).Cast<XmlNode>()
                .Select(row => row.SelectNodes("ss:Cell", ns).Cast<XmlNode>().Select(cell => cell.InnerText.Trim()).ToArray())
                .ToList();
        }

        private static string Money(decimal amount)
        {
            // Invariant culture, so 1234.5 gives "1,234.50" on any machine.
            return amount.ToString("N2", CultureInfo.InvariantCulture);
        }

        private static void AssertNoMarkers(string report)
        {
            // A __Word__ left in the file means a template marker was not replaced.
            Assert.DoesNotMatch("__[A-Za-z]+__", File.ReadAllText(report));
        }

        private static DenominationType Denomi(string fv, string piece, string devid)
        {
            // Every denomination is EUR with rev 0 and Status 1. Only the face value, piece count
            // and devid vary.
            return new DenominationType { cc = "EUR", fv = fv, rev = "0", devid = devid, Piece = piece, Status = "1" };
        }

        private static CashUnit Unit(int number, params DenominationType[] denominations)
        {
            var unit = new CashUnit();
            // initialize receives the denomination count first, then putData receives the unit
            // number and the denominations.
            unit.initialize(denominations.Length);
            unit.putData(number, 0, denominations);
            return unit;
        }
    }
}
