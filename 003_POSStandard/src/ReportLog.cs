/*
 * Keeps two daily comma-separated logs, one for transactions and one for collect/charge, and turns
 * them, or live cassette data, into SpreadsheetML report files built from XML templates. The two
 * write methods format one line that starts with user, date and time. They hand that line to
 * writeLog, which appends it in shift_jis to the path getLogFile returns. getLogFile records each
 * day's file name in a manage file kept per log and creates the day file on first use. The report
 * methods copy a template line by line and replace lines holding placeholders such as __Title__,
 * __Now__ and __AddList__ with generated content. The collect/charge report relies on setDenomi to
 * map each logged denomination to a fixed column, using the same sorted inventory lists that
 * produce the column titles.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;

namespace POSStandard
{
    /// <summary>
    /// This class manage the transaction log and report creation.
    /// </summary>
    public class ReportLog
    {
        /// <summary>
        /// This method writes to Transaction log by the parameters.
        /// </summary>
        /// <param name="inUser"></param>
        /// <param name="inTotal"></param>
        /// <param name="inDeposit"></param>
        /// <param name="inDispense"></param>
        /// <param name="inOperation"></param>
        public static void writeTranLog(String inUser, double inTotal, double inDeposit, double inDispense, String inOperation)
        {
            // Fields go in the order that createTransactionReport reads back: 0 user, 1 date, 2
            // time, 3 operation, 4 total, 5 deposit, 6 dispense. Amounts use F2, so 12.5 is
            // written as 12.50. inUser and inOperation must not contain commas, because the report
            // splits each line on commas and reads fields by position.
            String buf = String.Format("{0},{1},{2},{3},{4:F2},{5:F2},{6:F2}",
                                    inUser,
                                    DateTime.Now.ToString("yyyy/MM/dd"),    //yyyy/MM/dd
                                    DateTime.Now.ToString("HH:mm:ss"),      //hh:mm:ss
                                    inOperation,
                                    inTotal,
                                    inDeposit,
                                    inDispense
                                    );
            //Write into the Transaction log.
            writeLog(getLogFile("TransactionLog"), buf, true);
        }

        /// <summary>
        /// This method writes to Collect/Charge log by the parameters.
        /// </summary>
        /// <param name="inUser"></param>
        /// <param name="inType"></param>
        /// <param name="inCashType"></param>
        public static void writeCollectChargeLog(String inUser, String inType, POSStandard.glory.lantafen.CashType inCashType)
        {
            // Collects one ",value:Piece:devid" entry per denomination. Each entry carries its own
            // leading comma, so the line never ends with a separator. With no entries the line
            // keeps only its four leading fields.
            String tmpDenomi = String.Empty;

            // A null Denomination array is accepted and gives a line with only user, date, time
            // and type.
            if (inCashType.Denomination != null)
            {
                for (int i=0; i< inCashType.Denomination.Length; i++)
                {
                    // fv goes through CommonUtility.getDoubleTextValue, is divided by 100 and is
                    // printed with two decimals. If that value is 500 with 3 pieces and devid 2,
                    // the entry is ",5.00:3:2". setDenomi later splits this on ':' and compares
                    // the first part as text, so the separator and precision here must stay in
                    // step with it.
                    tmpDenomi += String.Format(",{0:F2}:{1}:{2}",
                    CommonUtility.getDoubleTextValue(inCashType.Denomination[i].fv) / 100,
                    inCashType.Denomination[i].Piece,
                    inCashType.Denomination[i].devid);
                }
            }


            // Positions 0 to 3 hold user, date, time and type. createCollectChargeReport peels off
            // these same four positions before it reads the denomination entries that follow.
            String buf = String.Format("{0},{1},{2},{3}{4}",
                                    inUser,
                                    DateTime.Now.ToString("yyyy/MM/dd"),    //yyyy/MM/dd
                                    DateTime.Now.ToString("HH:mm:ss"),      //hh:mm:ss
                                    inType,
                                    tmpDenomi
                                    );
            //Write into the Collect/Charge log.
            writeLog(getLogFile("CollectChargeLog"), buf, true);
        }


        /// <summary>
        /// This method writes to a file by the parameters.
        /// </summary>
        /// <param name="inFilePath"></param>
        /// <param name="inWriteData"></param>
        /// <param name="inIsAppend"></param>
        private static void writeLog(String inFilePath, String inWriteData, Boolean inIsAppend)
        {
            // shift_jis is the encoding for every log and manage file this class writes or reads.
            // Any reader of these files, such as File.ReadAllLines in the report methods, must
            // pass the same encoding.
            System.Text.Encoding enc = System.Text.Encoding.GetEncoding("shift_jis");
            // The append flag decides whether the line goes to the end of the file or replaces its
            // contents. The using block flushes and closes the file after each line, so each entry
            // is on disk when the method returns and no handle is held between calls.
            using (StreamWriter w = new StreamWriter(inFilePath, inIsAppend, enc))
            {
                w.WriteLine(inWriteData);
            }
        }


        /// <summary>
        /// This method returns a date file string by day.
        /// </summary>
        /// <param name="inFileName"></param>
        /// <returns></returns>
        public static String getLogFile(String inFileName)
        {
            // Any name other than the two handled below matches neither branch, and the method
            // returns this empty string.
            String outLogFile = String.Empty;

            //Create a manage file
            if (inFileName == "TransactionLog")
            {
                // The directory from getTranLogDir is joined by plain concatenation, so it must
                // end with a path separator for the manage file to land inside it.
                String tmpManageFile = CommonUtility.getTranLogDir() + "TranLogManager.txt";
                //The manage file doesn't exist.
                if(!File.Exists(tmpManageFile))
                {
                         // Creating and closing at once leaves an empty manage file and releases
                         // its handle before ReadAllLines opens it below.
                         File.Create(tmpManageFile).Close();
                }

                //Get the current date.
                Boolean flag = false;
                // The day file name is the log name, then the yyyyMMdd digits of the local date,
                // then .log. The first write after local midnight therefore starts a new file.
                String tmpLogNameByDay = inFileName + DateTime.Now.ToString("yyyyMMdd") + ".log";
                outLogFile = CommonUtility.getTranLogDir() + tmpLogNameByDay;

                //Check whether log of today exists in manage file or not.
                foreach (String inManageFile in File.ReadAllLines(tmpManageFile, System.Text.Encoding.GetEncoding("shift_jis")))
                {
                    // Contains is a substring test, so any manage line that includes the day file
                    // name counts as a match. The first match ends the scan.
                    if (inManageFile.Contains(tmpLogNameByDay))
                    {
                        flag = true;
                        break;
                    }
                }
                //The log of today doesn't exist in Managemnet File.
                if (!flag)
                {
                    //Write into the Management File.
                    using (TextWriter w = new StreamWriter(tmpManageFile, true, System.Text.Encoding.GetEncoding("shift_jis")))
                    {
                        // The name is registered before the file is created, so later calls on the
                        // same day find it and skip creation. File.Create replaces any existing
                        // file with an empty one, so this entry is what keeps an existing day log
                        // from being emptied.
                        w.WriteLine(tmpLogNameByDay);
                    }
                    //Create the log of today
                    File.Create(outLogFile).Close();
                }
            }
            else if (inFileName == "CollectChargeLog")
            {
                // Same scheme as the transaction branch, but with its own directory and manage
                // file. The two logs therefore keep separate lists of day files.
                String tmpManageFile = CommonUtility.getCollectChargeLogDir() + "CollectChargeManagerFile.txt";
                //The manage file doesn't exist.
                if (!File.Exists(tmpManageFile))
                {
                    File.Create(tmpManageFile).Close();
                }

                //Get the current date.
                Boolean flag = false;
                // The name is built like the transaction one, so the two logs differ only in
                // prefix and directory.
                String tmpLogNameByDay = inFileName + DateTime.Now.ToString("yyyyMMdd") + ".log";
                outLogFile = CommonUtility.getCollectChargeLogDir() + tmpLogNameByDay;

                //Check whether log of today exists in manage file or not.
                foreach (String inManageFile in File.ReadAllLines(tmpManageFile, System.Text.Encoding.GetEncoding("shift_jis")))
                {
                    // Same substring test as above. A manage line that contains the name anywhere
                    // prevents the day file from being recreated.
                    if (inManageFile.Contains(tmpLogNameByDay))
                    {
                        flag = true;
                        break;
                    }
                }
                //The log of today doesn't exist in Managemnet File.
                if (!flag)
                {
                    //Write into the Management File.
                    using (TextWriter w = new StreamWriter(tmpManageFile, true, System.Text.Encoding.GetEncoding("shift_jis")))
                    {
                        // Registered before creation, as in the transaction branch.
                        w.WriteLine(tmpLogNameByDay);
                    }
                    //Create the log of today
                    File.Create(outLogFile).Close();
                }
            }
            // For the two known names this is the day file path. If that file was removed while
            // its manage entry remains, the StreamWriter in writeLog creates it again on the next
            // write.
            return outLogFile;
        }
    

        /// <summary>
        /// This method creates Transaction Report from Transaction log and template.
        /// </summary>
        /// <param name="inReportFile"></param>
        /// <param name="inLogFile"></param>
        public static void createTransactionReport(String inReportFile, String inLogFile)
        {
            //Get the template file.
            String tmpTemplateFile = CommonUtility.getCurrentDir() + "Template_TransactionLog.xml";
            // Errors of any kind, including a malformed log line or a missing template, leave
            // through the catch below to the caller.
            try
            {
                //The outputted file exists, so delete it.
                if (File.Exists(inReportFile))
                {
                    // The writer below opens in append mode, so the old report must be deleted
                    // first. Without this step a second run would add a new report after the old
                    // one.
                    File.Delete(inReportFile);
                }
                // If the template is missing, the old report is already gone and the exception
                // below leaves no report file at all.
                if (File.Exists(Path.GetFullPath(tmpTemplateFile)))
                {
                    // Holds the current template line. The template is read with StreamReader's
                    // default encoding, while the log below is read as shift_jis.
                    String inputLine;
                    //Create Report File
                    using (StreamReader templateSr = new StreamReader(Path.GetFullPath(tmpTemplateFile)))
                    using (StreamWriter writer = new StreamWriter(inReportFile, true))
                    {
                        //Read each line from template file.
                        while ((inputLine = templateSr.ReadLine()) != null)
                        {
                            // The order of the checks decides what a line with several
                            // placeholders becomes: __AddList__ wins. The placeholder line itself
                            // is never copied; only the generated rows replace it.
                            if (inputLine.Contains("__AddList__"))
                            {
                                //Read each line from Transaction Log.
                                foreach (String inLogData in File.ReadAllLines(inLogFile, System.Text.Encoding.GetEncoding("shift_jis")))
                                {
                                    // Each log line must have at least seven comma-separated
                                    // fields, as writeTranLog writes them. A shorter or empty line
                                    // makes the index access throw and aborts the whole report.
                                    String[] logData = inLogData.Split(',');
                                    // Fields 4 to 6 hold the amounts. They are parsed back with
                                    // getDoubleTextValue so they can be reformatted in
                                    // CultureResources.Culture.
                                    double tmpTotal = CommonUtility.getDoubleTextValue(logData[4]);
                                    double tmpDeposit = CommonUtility.getDoubleTextValue(logData[5]);
                                    double tmpDispense = CommonUtility.getDoubleTextValue(logData[6]);
                                    //Write into a report file.
                                    writer.WriteLine("<Row ss:AutoFitHeight=\"0\">");
                                    // The first cell starts at column 2 and every cell merges four
                                    // columns. Date, time and operation are copied as text, the
                                    // three amounts follow, and the user name comes last.
                                    writer.WriteLine("<Cell ss:Index=\"2\" ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[1] + "</Data></Cell>");
                                    writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[2] + "</Data></Cell>");
                                    writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[3] + "</Data></Cell>");
                                    // N2 adds group separators and two decimals following
                                    // CultureResources.Culture. For example, 1234.5 becomes
                                    // 1,234.50 in a culture that groups with commas.
                                    writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", tmpTotal));
                                    writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", tmpDeposit));
                                    writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", tmpDispense));
                                    writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[0] + "</Data></Cell>");
                                    writer.WriteLine("</Row>");
                                }
                            }
                            else if (inputLine.Contains("__Title__"))
                            {
                                // Only the placeholder text is replaced, so the rest of the
                                // template line, including its markup, is kept.
                                writer.WriteLine(inputLine.Replace("__Title__", "Transaction Report"));
                            }
                            else if (inputLine.Contains("__Now__"))
                            {
                                // DateTime.Now.ToString() formats with the thread's current
                                // culture, not with CultureResources.Culture as the amounts do.
                                writer.WriteLine(inputLine.Replace("__Now__", DateTime.Now.ToString()));
                            }
                            else
                            {
                                //Write into a report file.
                                writer.WriteLine(inputLine);
                            }
                        }
                    }
                }
                else
                {
                    // Thrown inside the try, so it also reaches the caller through the catch
                    // below.
                    throw new Exception("Template file is not found.");
                }
            }
            catch (Exception e)
            {
                // Every exception from this method, including the missing-template one, reaches
                // the caller as the same exception object.
                throw e;
            }
        }


        /// <summary>
        /// This method creates Collect/Charge Report from Collect/Charge log and template.
        /// </summary>
        /// <param name="inReportFile"></param>
        /// <param name="inLogFile"></param>
        public static void createCollectChargeReport(String inReportFile, String inLogFile)
        {
        //Get the template file.
        String tmpTemplateFile = CommonUtility.getCurrentDir() + "Template_CollectReplenishLog.xml";
        // Shared cursor for the field parsing below. It holds where the current field ends within
        // tmpLogData.
        int tmpTargetIndex = 0;
        try
        {
            //The outputted file exists, so delete it.
            if (File.Exists(inReportFile))
            {
                File.Delete(inReportFile);
            }
            if (File.Exists(Path.GetFullPath(tmpTemplateFile)))
            {
                String inputLine;
                //Create Report File
                using (StreamReader templateSr = new StreamReader(Path.GetFullPath(tmpTemplateFile)))
                using (StreamWriter writer = new StreamWriter(inReportFile, true))
                {
                    //Read each line from template file.
                    while ((inputLine = templateSr.ReadLine()) != null)
                    {
                        // The title cells come from the same inventory lists, sort order and
                        // reverse indexing that setDenomi uses. That shared order is what lines
                        // each title up with the column that gets that denomination's count.
                        if (inputLine.Contains("__DenomiTitle__"))
                        {
                             // The sort runs through MultiKeyComp with Cc compared ascending and
                             // Fv descending. The loop below then reads from the end of the list,
                             // walking it in the opposite order.
                             List<Denomination> denomiCoin = InventoryInformation.getInventoryType4CoinDenomi(Properties.Settings.Default.MainCurrency);
                                denomiCoin.Sort(new MultiKeyComp<Denomination>(
                                    delegate(Denomination x, Denomination y)
                                    { return x.Cc.CompareTo(y.Cc); },
                                    delegate(Denomination x, Denomination y)
                                    { return y.Fv.CompareTo(x.Fv); }
                                    ));
                                // Exactly NUMBER_OF_COIN_MAX title cells are written, whatever the
                                // inventory holds. Surplus denominations are left out and missing
                                // ones get a "-" cell, so the header width stays fixed. Example:
                                // with 3 coin entries and a maximum of 6, the last, middle and
                                // first entries fill three cells and three "-" cells follow.
                                for (int i = 0; i < Const.Report.NUMBER_OF_COIN_MAX; i++)
                                {
                                    if (denomiCoin.Count > i)
                                    {
                                        // Fv is divided by 100 and shown with N2, so an Fv of 500
                                        // appears as 5.00, followed by a space and the Cc text.
                                        string strCoin = String.Format(CultureResources.Culture, "{0:N2}", (denomiCoin[denomiCoin.Count - 1 - i].Fv / 100D));
                                        string tempStr = strCoin + " " + denomiCoin[denomiCoin.Count - 1 - i].Cc;
                                        writer.WriteLine("    <Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">" + tempStr + "</Data></Cell>");
                                    }
                                    else
                                    {
                                        writer.WriteLine("    <Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">-</Data></Cell>");
                                    }
                                }

                                // Note titles follow the coin titles and use the same fixed-count
                                // rule, with NUMBER_OF_BILL_MAX as the limit.
                                List<Denomination> denomiNote = InventoryInformation.getInventoryType4NoteDenomi(Properties.Settings.Default.MainCurrency);
                                denomiNote.Sort(new MultiKeyComp<Denomination>(
                                    delegate(Denomination x, Denomination y)
                                    { return x.Cc.CompareTo(y.Cc); },
                                    delegate(Denomination x, Denomination y)
                                    { return y.Fv.CompareTo(x.Fv); }
                                    ));
                                // The same fill-or-dash rule applies here, so setDenomi's note
                                // lookup meets the titles in the same order.
                                for (int i = 0; i < Const.Report.NUMBER_OF_BILL_MAX; i++)
                                {
                                    if (denomiNote.Count > i)
                                    {
                                        string strNote = String.Format(CultureResources.Culture, "{0:N2}", (denomiNote[denomiNote.Count - 1 - i].Fv / 100D));
                                        string tempStr = strNote + " " + denomiNote[denomiNote.Count - 1 - i].Cc;
                                        writer.WriteLine("    <Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">" + tempStr + "</Data></Cell>");
                                    }
                                    else
                                    {
                                        writer.WriteLine("    <Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">-</Data></Cell>");
                                    }
                                }
                         }
                        else if (inputLine.Contains("__AddList__"))
                        {
                            //Read each line from Collect/Charge Log.
                            String[] inLogDatas =File.ReadAllLines(inLogFile, System.Text.Encoding.GetEncoding("shift_jis"));
                            // Each log line becomes one report row. An empty log adds no rows.
                            for (int j = 0; j <inLogDatas.Length ; j++)
                            {

                                // Slots 0 to 3 take user, date, time and type. Slots from
                                // FIRST_COLUMN_OF_DENOMI up to 14 take piece counts placed by
                                // setDenomi, and slot 15 takes the cash total.
                                String[] logData = new String[16];
                                String tmpLogData= inLogDatas[j];
                                // Count slots start as "0", so denominations absent from the line
                                // still print a zero.
                                for (int k = Const.Report.FIRST_COLUMN_OF_DENOMI; k < logData.Length; k++)
                                {
                                    logData[k] = "0";
                                }
                                // Peels off the first four comma-separated fields one at a time,
                                // shortening tmpLogData to whatever follows each comma.
                                for (int k = 0; k< 4; k++)
                                {
                                    // With no comma left, the whole remainder is the field.
                                    // Setting tmpTargetIndex to Length - 1 makes the Substring
                                    // take all of it and leaves an empty remainder for the next
                                    // pass.
                                    if (tmpLogData.IndexOf(",") < 0)
                                    {
                                        tmpTargetIndex = tmpLogData.Length - 1;
                                        logData[k] = tmpLogData.Substring(0, tmpTargetIndex + 1);
                                    }
                                    else
                                    {
                                        tmpTargetIndex = tmpLogData.IndexOf(",");
                                        logData[k] = tmpLogData.Substring(0, tmpTargetIndex);
                                        
                                    }
                                    // An empty remainder ends the loop. A line such as "a,b"
                                    // therefore gives "a", "b", an empty slot 2 and a null slot 3,
                                    // and both of those print as empty cells.
                                    if (tmpLogData.Length <= 0)
                                        break;

                                    // Drops the field and its comma. For "a,b" the remainder after
                                    // the first pass is "b".
                                    tmpLogData = tmpLogData.Substring(tmpTargetIndex + 1, tmpLogData.Length - tmpTargetIndex - 1);
                                }
                                // Sum of value times pieces over the entries that setDenomi
                                // manages to place.
                                double tmpCash = 0;
                                // Reads at most 15 - FIRST_COLUMN_OF_DENOMI entries of the form
                                // value:pieces:devid, and any further entries are ignored. k only
                                // limits the count; setDenomi, not k, chooses the slot.
                                for (int k = Const.Report.FIRST_COLUMN_OF_DENOMI; k < 15; k++)
                                {
                                    // For the last entry the end index is the full length. The
                                    // break below uses this to tell that no comma remained.
                                    if (tmpLogData.IndexOf(",") < 0)
                                    {
                                        tmpTargetIndex = tmpLogData.Length;
                                    }
                                    else
                                    {
                                        tmpTargetIndex = tmpLogData.IndexOf(",");
                                    }
                                    String temp = tmpLogData.Substring(0, tmpTargetIndex);

                                    // Empty tokens are skipped, such as the remainder of a line
                                    // that has no entries or an empty field between two commas.
                                    if (temp != "")
                                    {
                                        // If two entries map to the same slot, the later count
                                        // replaces the earlier one, while both amounts are added
                                        // to tmpCash.
                                        tmpCash += setDenomi(temp, ref logData);
                                    }
                                    // Reaching the full length means this was the last entry, so
                                    // the loop stops before the Substring call.
                                    if (tmpTargetIndex == tmpLogData.Length)
                                    {
                                        break;
                                    }
                                    tmpLogData = tmpLogData.Substring(tmpTargetIndex + 1, tmpLogData.Length - tmpTargetIndex - 1);
                                }
                                // Formatted with N2 in CultureResources.Culture. Entries that
                                // setDenomi could not place add nothing to this total.
                                logData[15] = String.Format(CultureResources.Culture, "{0:N2}", tmpCash);

                                //Write into a report file.
                                writer.WriteLine("<Row ss:AutoFitHeight=\"0\">");
                                // Row layout: date, time and type, then the count columns, then
                                // the total, and the user name last.
                                writer.WriteLine("<Cell ss:Index=\"2\" ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[1] + "</Data></Cell>");
                                writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[2] + "</Data></Cell>");
                                writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[3] + "</Data></Cell>");
                                for (int l = Const.Report.FIRST_COLUMN_OF_DENOMI; l < 15; l++)
                                {
                                    // Each count slot prints, zeros included, and merges three
                                    // columns like the title cells it sits under.
                                    writer.WriteLine("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[l] + "</Data></Cell>");
                                }
                                writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[15] + "</Data></Cell>");
                                writer.WriteLine("<Cell ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">" + logData[0] + "</Data></Cell>");
                                writer.WriteLine("</Row>");
                            }
                        }
                        else if (inputLine.Contains("__Title__"))
                        {
                                // Only the placeholder text changes; the surrounding template
                                // markup is kept.
                                writer.WriteLine(inputLine.Replace("__Title__", "CollectCharge Report"));
                        }
                        else if (inputLine.Contains("__Now__"))
                        {
                            // Uses the thread's current culture for the timestamp.
                            writer.WriteLine(inputLine.Replace("__Now__", DateTime.Now.ToString()));
                        }
                        else
                        {
                            //Write into a report file.
                            writer.WriteLine(inputLine);
                        }

                    }
                }
            }
            else
            {
                // Thrown inside the try and passed on through the catch below.
                throw new Exception("Template file is not found.");
            }
        }
        catch (Exception e)
        {
            // Every exception from this method reaches the caller as the same object.
            throw e;
        }
    }

    /// <summary>
    /// Places one value:pieces:devid entry into its report slot in inReportData and returns value
    /// times pieces. It returns 0 when no slot matches.
    /// </summary>
    private static double setDenomi(String denomi, ref String[] inReportData)
    {
        double cash = 0;
        String fv = "";
        String num = "";
        String devid = "";
        int index = -1;
        String[] temps;
        // The entry must split into at least three parts on ':'. Fewer parts make the index access
        // throw and stop the report.
        temps = denomi.Split(':');
        fv = temps[0];
        num = temps[1];
        devid = temps[2];

        // devid "2" is looked up in the coin list and "1" in the note list. Any other devid leaves
        // index at -1, so the entry is not placed and counts as 0.
        if ("2" == devid)
        {
            List<Denomination> denomInfo = InventoryInformation.getInventoryType4CoinDenomi(Properties.Settings.Default.MainCurrency);
            // This sort and the reverse indexing below must match the title row in
            // createCollectChargeReport. Otherwise counts would sit under the wrong titles.
            denomInfo.Sort(new MultiKeyComp<Denomination>(
                        delegate(Denomination x, Denomination y)
                        { return x.Cc.CompareTo(y.Cc); },
                        delegate(Denomination x, Denomination y)
                        { return y.Fv.CompareTo(x.Fv); }
                        ));
            // Stops at whichever is shorter, the list or NUMBER_OF_COIN_MAX. A value that has no
            // title column therefore finds no slot.
            for (int i = 0; i < Const.Report.NUMBER_OF_COIN_MAX; i++)
            {
                if (denomInfo.Count <= i)
                {
                    break;
                }
                // The inventory value is written with F2 in CultureResources.Culture, so an Fv of
                // 500 becomes 5.00.
                string str = String.Format(CultureResources.Culture, "{0:F2}", (denomInfo[denomInfo.Count - 1 - i].Fv / 100D));
                // fv is a string, so the N2 format leaves it unchanged. The logged text must equal
                // str exactly, decimal separator included; a logged 5.00 matches an Fv of 500.
                if (denomInfo.Count > i && String.Format("{0:N2}", fv) == str)
                {
                    // Coin slots start at FIRST_COLUMN_OF_DENOMI, with the i-th title column
                    // mapped to the i-th slot.
                    index = Const.Report.FIRST_COLUMN_OF_DENOMI + i;
                    break;
                }
            }
        }
        else if ("1" == devid)
        {
            // The note list is sorted the same way as the note title cells.
            List<Denomination> denomInfo = InventoryInformation.getInventoryType4NoteDenomi(Properties.Settings.Default.MainCurrency);
            denomInfo.Sort(new MultiKeyComp<Denomination>(
                        delegate(Denomination x, Denomination y)
                        { return x.Cc.CompareTo(y.Cc); },
                        delegate(Denomination x, Denomination y)
                        { return y.Fv.CompareTo(x.Fv); }
                        ));
            for (int i = 0; i < Const.Report.NUMBER_OF_BILL_MAX; i++)
            {
                if (denomInfo.Count <= i)
                {
                    break;
                }
                // Same F2 rendering as the coin branch, so notes are matched on the same text
                // form.
                string str = String.Format(CultureResources.Culture, "{0:F2}", (denomInfo[denomInfo.Count - 1 - i].Fv / 100D));
                if (denomInfo.Count > i && String.Format("{0:N2}", fv) == str)
                {
                    // Note slots start at 12, whatever FIRST_COLUMN_OF_DENOMI is.
                    // createCollectChargeReport writes slots only up to 14, and slot 15 holds the
                    // total.
                    index = 12 + i;
                    break;
                }
            }
        }

        // index stays -1 when nothing matched, and then the entry is dropped.
        if (index > 0)
        {
            inReportData[index] = num;
            // Example: if 5.00:3:2 matches a coin column, "3" is stored there and the method
            // returns 5 * 3 = 15, taking getDoubleTextValue to read 5.00 as 5. Int32.Parse throws
            // if the pieces part is not an integer.
            cash = CommonUtility.getDoubleTextValue(fv) * Int32.Parse(num);
        }
        return cash;
    }

    /// <summary>
    /// Lays out the two unit lists in turn, inRCWList totalled in the coin variables and inRBWList
    /// in the note variables. In each list the last entry supplies every one of its Denom entries
    /// as a collection section. Both lists need at least one entry, and each unit that gets a
    /// cassette row needs a non-empty Denom.
    /// </summary>
    public static void createInventoryReport(string inReportFile, List<CashUnit> inRBWList, List<CashUnit> inRCWList)
    {

        //Get the template file.
        String tmpTemplateFile = CommonUtility.getCurrentDir() + "Template_InventoryLog.xml";
        // The sheet row number the next written row occupies. It starts at 5 and grows by one for
        // each row written without an index. The template's rows before __AddList__ must therefore
        // end at row 4 for the explicit indexes to line up.
        int rowIndex = 5;

        // Working values for the row being written, reused by every section below.
        int denom_unitNo=0;
        int denom_quantity = 0;
        double denom_value=0;
        double lineAmount = 0;
        // There are four subtotals, cassettes and collection for each list. They are combined into
        // overallTotal for each list and for both at the end.
        double coinCassetteTotal = 0;
        double coinCollectionTotal=0;
        double noteCassetteTotal = 0;
        double noteCollectionTotal = 0;
        double overallTotal=0;

        try
        {
            //The outputted file exists, so delete it.
            if (File.Exists(inReportFile))
            {
                // Removed first because the writer opens in append mode; otherwise a rerun would
                // extend the old file.
                File.Delete(inReportFile);
         
            }
            if (File.Exists(Path.GetFullPath(tmpTemplateFile)))
            {
                String inputLine;
                //Create Report File
                StreamReader templateSr = new StreamReader(Path.GetFullPath(tmpTemplateFile));
                StreamWriter writer = new StreamWriter(inReportFile, true);
                   

                //Read each line from template file.
                while ((inputLine = templateSr.ReadLine()) != null)
                {

                    // The whole generated body replaces the __AddList__ line. The other
                    // placeholders are single-line replacements.
                    if (inputLine.Contains("__AddList__"))
                    {
                        //collect cassette start
                        for (int i = 0; i < inRCWList.Count-1; i++)
                        {
                            // Every inRCWList entry except the last gets one row, taken from its
                            // first Denom entry.
                            denom_unitNo = inRCWList[i].UnitNo;
                            // Fv / 100D gives the value in units. An Fv of 100 with Piece 50 gives
                            // 1.00 and a line amount of 50.00.
                            denom_value = inRCWList[i].Denom[0].Fv / 100D;
                            denom_quantity = inRCWList[i].Denom[0].Piece;

                            lineAmount = denom_value * denom_quantity;
                            coinCassetteTotal += lineAmount;

                            //Write into a report file.
                            writer.WriteLine("<Row ss:AutoFitHeight=\"0\">");
                            writer.WriteLine(String.Format("<Cell ss:Index=\"3\" ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0}</Data></Cell>", denom_unitNo));
                            writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", denom_value));
                            writer.WriteLine(String.Format("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0}</Data></Cell>", denom_quantity));
                            writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", lineAmount));
                            writer.WriteLine("</Row>");
                            // Keeps rowIndex in step with the unindexed row just written.
                            rowIndex++;
                        }

                        // The row index is set explicitly here and in the summary rows below. This
                        // is why rowIndex must be increased for each detail row.
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        // This summary row carries an explicit index, so it lands exactly where
                        // rowIndex says.
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">The amount of cash in cassettes</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", coinCassetteTotal));
                        writer.WriteLine("</Row>");
                        // Adding 2 leaves one blank row between the summary and the next heading.
                        rowIndex += 2;
                       
                        // Label row for the collection section of the first list.
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">CollectionCassette</Data></Cell>");
                        writer.WriteLine("</Row>");

                        // The header row goes directly under the label.
                        rowIndex += 1;
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"7\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Value</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Number</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Sum</Data></Cell>");
                        writer.WriteLine("</Row>");
                        //collect cassette end

                        //collect cassette denom start
                        rowIndex += 1;
                        // The last inRCWList entry supplies one row per Denom entry. With an empty
                        // list the index Count - 1 is -1 and the access throws.
                        for (int j = 0; j < inRCWList[inRCWList.Count-1].Denom.Length; j++)
                        {
                            denom_value = inRCWList[inRCWList.Count - 1].Denom[j].Fv / 100D;
                            denom_quantity = inRCWList[inRCWList.Count - 1].Denom[j].Piece;
                            lineAmount =denom_value * denom_quantity;
                            coinCollectionTotal = coinCollectionTotal + lineAmount;
                            // These rows have no ss:Index and follow the previous row, so rowIndex
                            // goes up once per row to stay in step.
                            writer.WriteLine("<Row ss:AutoFitHeight=\"0\">");
                            writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"7\" ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", denom_value));
                            writer.WriteLine(String.Format("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0}</Data></Cell>", denom_quantity));
                            writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", lineAmount));
                            writer.WriteLine("</Row>");
                            rowIndex++;
                        }

                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">The amount of cash in the Collection</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", coinCollectionTotal));
                        writer.WriteLine("</Row>");
                        // One blank row follows the collection summary.
                        rowIndex += 2;
                        //collect cassette denom end
                        overallTotal = coinCassetteTotal + coinCollectionTotal;
                        
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">Overall condition cash</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", overallTotal));
                        writer.WriteLine("</Row>");
                        // Adding 3 leaves two blank rows before the notes heading.
                        rowIndex += 3;


                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        // The heading text comes from Properties.Resources.NOTES.
                        writer.WriteLine("<Cell ss:Index=\"2\" ss:StyleID=\"styleTitle2\"><Data ss:Type=\"String\">" + Properties.Resources.NOTES + "</Data></Cell>");
                        writer.WriteLine("</Row>");

                        //Reserve cassette start
                        rowIndex += 1;
                        // Column header row for the second list's cassette rows.
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:MergeAcross=\"3\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Cassette No</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Value</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Number</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Sum</Data></Cell>");
                        writer.WriteLine("</Row>");
                        rowIndex += 1;
                        

                        // Unlike the first list, this loop covers every inRBWList entry, the last
                        // one included, and leaves out only UnitNo 4. rowIndex grows only for rows
                        // actually written.
                        for (int i = 0; i < inRBWList.Count; i++)
                        {
                            //Skip unit 4.
                            if (inRBWList[i].UnitNo != 4)
                            {
                                denom_unitNo = inRBWList[i].UnitNo;
                                denom_value = inRBWList[i].Denom[0].Fv / 100D;
                                denom_quantity = inRBWList[i].Denom[0].Piece;
                                lineAmount = denom_value * denom_quantity;
                                noteCassetteTotal += lineAmount;

                                writer.WriteLine("<Row ss:AutoFitHeight=\"0\">");
                                writer.WriteLine(String.Format("<Cell ss:Index=\"3\" ss:MergeAcross=\"3\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0}</Data></Cell>", denom_unitNo));
                                writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", denom_value));
                                writer.WriteLine(String.Format("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0}</Data></Cell>", denom_quantity));
                                writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", lineAmount));
                                writer.WriteLine("</Row>");
                                rowIndex++;
                            }
                        }

                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">The amount of cash in cassettes</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", noteCassetteTotal));
                        writer.WriteLine("</Row>");
                        // One blank row before the collection label.
                        rowIndex += 2;
                        //Reserve Cassette end

                        //Collect cassette start
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">CollectionCassette</Data></Cell>");
                        writer.WriteLine("</Row>");

                        rowIndex += 1;
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"7\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Value</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Number</Data></Cell>");
                        writer.WriteLine("<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">Sum</Data></Cell>");
                        writer.WriteLine("</Row>");
                        rowIndex += 1;

                        // The last inRBWList entry supplies the collection rows, one per Denom
                        // entry.
                        for (int j = 0; j < inRBWList[inRBWList.Count - 1].Denom.Length; j++)
                        {
                            denom_value = inRBWList[inRBWList.Count - 1].Denom[j].Fv / 100D;
                            denom_quantity = inRBWList[inRBWList.Count - 1].Denom[j].Piece;
                            lineAmount = denom_value * denom_quantity;
                            noteCollectionTotal += lineAmount;
                            writer.WriteLine("<Row ss:AutoFitHeight=\"0\">");
                            writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"7\" ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", denom_value));
                            writer.WriteLine(String.Format("<Cell ss:MergeAcross=\"2\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0}</Data></Cell>", denom_quantity));
                            writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:MergeAcross=\"5\" ss:StyleID=\"boxDetails1\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", lineAmount));
                            writer.WriteLine("</Row>");
                            rowIndex++;
                        }

                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">The amount of cash in the Collection</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", noteCollectionTotal));
                        writer.WriteLine("</Row>");
                        // One blank row before the second list's overall line.
                        rowIndex += 2;
                        //collect cassette end

                        overallTotal = noteCollectionTotal + noteCassetteTotal;

                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">Overall condition cash</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", overallTotal));
                        writer.WriteLine("</Row>");

                        // Two blank rows before the TOTAL heading.
                        rowIndex += 3;

                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"2\" ss:StyleID=\"styleTitle2\"><Data ss:Type=\"String\">TOTAL</Data></Cell>");
                        writer.WriteLine("</Row>");

                        rowIndex ++;
                        // The grand total adds all four subtotals. For example, 50, 10, 200 and 30
                        // give 290.
                        overallTotal = noteCollectionTotal + noteCassetteTotal + coinCollectionTotal + coinCassetteTotal;
                        writer.WriteLine("<Row ss:Index=\"" + rowIndex + "\" ss:AutoFitHeight=\"0\">");
                        writer.WriteLine("<Cell ss:Index=\"3\" ss:StyleID=\"Default\"><Data ss:Type=\"String\">Overall condition cash</Data></Cell>");
                        writer.WriteLine(String.Format(CultureResources.Culture, "<Cell ss:Index=\"16\" ss:MergeAcross=\"5\" ss:StyleID=\"boxTitle\"><Data ss:Type=\"String\">{0:N2}</Data></Cell>", overallTotal));
                        writer.WriteLine("</Row>");
                        rowIndex += 2;


                    }
                    else if (inputLine.Contains("__Title__"))
                    {
                        writer.WriteLine(inputLine.Replace("__Title__", "Inventory Report"));
                    }
                    else if (inputLine.Contains("__Now__"))
                    {
                        writer.WriteLine(inputLine.Replace("__Now__", DateTime.Now.ToString()));
                    }
                    else if (inputLine.Contains("__Machine__"))
                    {
                        // __Machine__ is filled from Properties.Resources.COINS.
                        writer.WriteLine(inputLine.Replace("__Machine__", Properties.Resources.COINS));
                    }
                    else
                    {
                        //Write into a report file.
                        writer.WriteLine(inputLine);
                    }

                }
                templateSr.Close();
                // Closing the writer flushes the buffered report to disk.
                writer.Close();
            }
            else
            {
                // Raised after the old report was deleted, so no report file remains.
                throw new Exception("Template file is not found.");
            }
        }
        catch (Exception e)
        {
            // Every exception from this method reaches the caller as the same object.
            throw e;
        }
    }


    }
}
