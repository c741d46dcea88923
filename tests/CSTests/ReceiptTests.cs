using System;
using System.IO;
using System.Linq;
using POSStandard;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// POSStandard's receipts: with PrintReceipt on, a finished sale's journal file goes
    /// through OPOSPrinter (setting OposPrinterExe) to the printer stand-in, whose output file is
    /// named by PRINTER_OUTPUT; a print that fails shows ERROR_PRINT_RECEIPT.
    /// </summary>
    public class ReceiptTests : IClassFixture<StubFixture>, IDisposable
    {
        /// <summary>
        /// Reached by reflection. The print thread sets this static flag, so it is cleared for each
        /// test and then polled.
        /// </summary>
        private static readonly System.Reflection.PropertyInfo ReceiptResult =
            typeof(WebService).Assembly.GetType("POSStandard.ReceiptManager").GetProperty("ReceiptResult");
        private readonly StubFixture mStub;
        private readonly PosStandardWindow mProgram;
        /// <summary>
        /// A new name for each test, so a printout left by one test cannot satisfy another test's
        /// checks.
        /// </summary>
        private readonly string mPrinted = Path.Combine(Path.GetTempPath(), "ReceiptTests-" + Guid.NewGuid().ToString("N") + ".txt");

        public ReceiptTests(StubFixture stub)
        {
            mStub = stub;
            mProgram = new PosStandardWindow(stub);
            // Set after the PosStandardWindow constructor, which turns printing off.
            PosStandardWindow.Settings["PrintReceipt"] = true;
            // OPOSPrinter inherits these; the printer stand-in reads them.
            Environment.SetEnvironmentVariable("PRINTER_OUTPUT", mPrinted);
            ReceiptResult.SetValue(null, false, null);
        }

        public void Dispose()
        {
            mProgram.Dispose();
            Environment.SetEnvironmentVariable("PRINTER_OUTPUT", null);
            Environment.SetEnvironmentVariable("PRINTER_FAULT", null);
            File.Delete(mPrinted);
        }

        [Fact]
        public void AFinishedSalePrintsItsJournalAsTheReceipt()
        {
            SellAndFinish();

            // The cut marker is the receipt's last line, so finding it means the whole printout
            // has been written.
            Assert.True(PosStandardWindow.WaitUntil(() => File.Exists(mPrinted) && File.ReadAllText(mPrinted).Contains("[paper cut]"), 60000),
                "nothing was printed: " + string.Join(" | ", mProgram.Messages));
            // The print thread has seen OPOSPrinter exit with 0.
            Assert.True(PosStandardWindow.WaitUntil(() => (bool)ReceiptResult.GetValue(null, null), 30000));
            string[] receipt = Lines(File.ReadAllText(mPrinted));
            // The shop header, then the journal shown on the screen, then the cut.
            string[] expected = Lines(mProgram.Find("tbJournalTitle").Text).Concat(new[] { "" }).Concat(Lines(mProgram.Find("tbJournal").Text)).ToArray();
            Assert.Equal(expected, receipt.Take(expected.Length));
            // 20.00 deposited less 7.50 sold leaves 12.50.
            Assert.Contains("                  CHANGE        12.50", receipt);
            Assert.Equal("[paper cut]", receipt.Last());
            Assert.Empty(mProgram.Messages);
        }

        [Fact]
        public void AReceiptThePrinterCannotPrintShowsThePrintError()
        {
            // Set before the sale, so OPOSPrinter inherits it when the receipt starts it.
            Environment.SetEnvironmentVariable("PRINTER_FAULT", "off");

            // The error frmMessage is read and closed inside Answer. The inner wait keeps the
            // action running until that message has arrived.
            mProgram.Answer(() =>
            {
                SellAndFinish();
                PosStandardWindow.WaitUntil(() => mProgram.Messages.Count > 0, 60000);
            });

            Assert.Equal(new[] { POSStandard.Properties.Resources.ERROR_PRINT_RECEIPT }, mProgram.Messages);
            Assert.False(File.Exists(mPrinted));
        }

        /// <summary>A sale of 7.50 paid with 20.00, finished with FINAL.</summary>
        private void SellAndFinish()
        {
            mProgram.Open();
            mProgram.Click("btnStart");
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnFinal").Enabled));
            mStub.Send("insert 2000x1");
            // One 2000 inserted shows as 20.00, formatted with the current culture's N2.
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("tbDeposit").Text == 20.0.ToString("N2")));
            foreach (string key in new[] { "btnKey7", "btnKeyDecimalPoint", "btnKey5", "btnSubTotal" })
            {
                mProgram.Click(key);
            }
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnFinal").Enabled));
            mProgram.Click("btnFinal");
            Assert.True(PosStandardWindow.WaitUntil(() => mProgram.Find("btnStart").Enabled));
        }

        private static string[] Lines(string text)
        {
            var lines = text.Split(new[] { "\r\n", "\n" }, StringSplitOptions.None).ToList();
            // Trailing empty lines are dropped so that a final newline does not add an empty entry
            // and break the prefix comparison.
            while (lines.Count > 0 && lines[lines.Count - 1] == "")
            {
                lines.RemoveAt(lines.Count - 1);
            }
            return lines.ToArray();
        }
    }
}
