/*
 * Builds fixed-width text receipts of 37 to 38 columns for cash transactions (change, charge,
 * exchange, cashout, collect, refill, cancelled cash-in) and writes them to disk. All state is
 * static: initialize loads the centered header and footer lines from an XML settings file and
 * clears the buffer. A header method resets mJournal, detail methods append to it, and an end
 * method appends totals and calls writeTransactionJournal. That call saves the buffer as a
 * numbered per-transaction file in today's folder, appends it to a daily cumulative file, and
 * optionally starts receipt printing. Cashout, refill and collect replace the buffer outright
 * instead of building on a header.
 */
using System;
using System.Text;
using System.IO;
using System.Xml;

namespace POSStandard
{
    /// <summary>        
    /// 機　能　名  ：取引ジャーナル制御クラス                                             <br />
    /// データ説明  ：取引ジャーナル制御クラス                                             <br />
    /// 注　　　意  ：システム設定ファイルよりヘッダー、フッターの情報を読み込み<br />
    ///               取引ジャーナル出力		                                         <br />
    ///</summary>
    class Journal
    {
        #region フィールド
        /// <summary>
        /// Sequence number of the current transaction file. getSeqNo sets it on every write, and
        /// getTransactionJournalFilePath reads it right afterwards, so those two calls must keep
        /// that order.
        /// </summary>
        private static int mSeqNo = 0;                      //連番
        /// <summary>
        /// Sum of the face values counted by getExchangeDepositJournal. getExchangeDispenseJournal
        /// later passes it to the transaction log, so the deposit step must run before the dispense
        /// step.
        /// </summary>
        private static double mExchangeDeposit;             //両替入金額
        /// <summary>
        /// Receipt text of the transaction in progress. Header methods overwrite it, detail methods
        /// append to it, and writeTransactionJournal persists it.
        /// </summary>
        private static string mJournal;                     //取引ジャーナル情報
        private static string mHeader;                      //取引ジャーナルヘッダー情報
        private static string mFooter;                      //取引ジャーナルフッター情報
        /// <summary>
        /// Set to true by initialize and to false once writeJournal has appended the buffer to the
        /// daily file.
        /// </summary>
        private static bool mIsInitialize;                  //取引ジャーナルが初期状態かどうか
        #endregion
        #region プロパティ

        /// <summary>
        /// 取引ジャーナルヘッダー情報
        /// </summary>
        public static string Header
        {
            get
            {
                return mHeader;
            }
        }

        /// <summary>
        /// 取引ジャーナルが初期状態かどうか
        /// </summary>
        public static bool IsInitialize
        {
            get { return mIsInitialize; }
        }
        #endregion

        /// <summary>
        /// 取引ジャーナルの初期化
        /// </summary>
        public static void initialize()
        {
            // Header and footer must be loaded before any receipt is built. The change end methods
            // append mFooter, and each new transaction file starts with mHeader.
            readJournalSetting();

            mJournal = "";
            mIsInitialize = true;
        }

        /// <summary>
        /// 取引ジャーナルのヘッダー・フッターを読み込む
        /// </summary>
        private static void readJournalSetting()
        {
            //初期化
            mHeader = "";
            mFooter = "";

            //ジャーナル設定ファイルをフルパスに変更
            String Journalpath = Properties.Settings.Default.JornalSettingFile;
            // A configured name without a backslash is treated as relative and resolved against
            // the current directory. Any value containing a backslash is used exactly as given.
            if (Journalpath.IndexOf('\\') < 0)
            {
                Journalpath = CommonUtility.getCurrentDir() + Journalpath;
            }
            //ジャーナル設定ファイルを開いて
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(Journalpath);
            // Indexers on XmlNode return null for a missing child. Only the Message level may be
            // absent here, because a missing Journal, Header or Footer element makes the next
            // indexer run on null.
            XmlNode headerNode = xmlDoc["Journal"]["Header"]["Message"];
            XmlNode footerNode = xmlDoc["Journal"]["Footer"]["Message"];

            //ヘッダーフッター情報の読み込み
            //ヘッダー/フッターがなければ読み込まない
            if (headerNode != null)
            {
                // Walks the first Message and every sibling after it, whatever the node type. Each
                // InnerText becomes its own centered line ending in CRLF.
                for (; headerNode != null; headerNode = headerNode.NextSibling)
                {
                    mHeader += getJournalCenter(headerNode.InnerText, ' ');
                }
            }
            if (footerNode != null)
            {
                for (; footerNode != null; footerNode = footerNode.NextSibling)
                {
                    mFooter += getJournalCenter(footerNode.InnerText, ' ');
                }
            }
        }

        /// <summary>
        /// 取引ジャーナルに書き込む
        /// </summary>
        /// <param name="inOperation">取引内容</param>
        /// <returns>取引ジャーナルファイルのパス</returns>
        public static string writeTransactionJournal(string inOperation)
        {
            // Both the per-transaction file and the daily file are written in Shift_JIS.
            System.Text.Encoding sjisEnc = System.Text.Encoding.GetEncoding("shift_jis");

            //連番取得
            mSeqNo = getSeqNo();

            //ファイルパスの設定
            string journalFilePath = getTransactionJournalFilePath(inOperation);

            if (!File.Exists(journalFilePath))
            {
                // A new transaction file starts with the header, a blank line, and the buffer.
                // Since getSeqNo picks one past the highest existing number, the file normally
                // does not exist yet.
                File.WriteAllText(journalFilePath, mHeader + "\r\n" + mJournal, sjisEnc);
            }
            // Runs after the transaction file is created. The leading CRLF that writeJournal adds
            // to mJournal therefore appears only in the daily file.
            writeJournal();
            if (Properties.Settings.Default.PrintReceipt)
            {
                //印字
                ReceiptPrintThread.Instance.filePath = journalFilePath;
                // The printer thread is pointed at the per-transaction file, not the daily
                // cumulative file.
                ReceiptPrintThread.Instance.beginThread();
            }

            return journalFilePath;
        }

        /// <summary>
        /// 取引ジャーナルファイル名を作成する
        /// </summary>
        /// <param name="inOperation">取引内容</param>
        /// <returns>取引ジャーナルファイルパス</returns>
        private static string getTransactionJournalFilePath(string inOperation)
        {
            string dir = CommonUtility.getJournalLogDir();
            string s = "Journal";
            // Files are grouped in one folder per day, named "Journal" followed by the eight-digit
            // date.
            s += System.DateTime.Now.ToString("yyyyMMdd");
            string path = dir + s;

            if (!System.IO.Directory.Exists(path))
            {
                System.IO.Directory.CreateDirectory(path);
            }
            // The sequence number is zero-padded to four digits. For example, 7 with "Change"
            // becomes 0007_Change.txt. Numbers above 9999 simply get more digits.
            return path + "\\" + String.Format("{0:d4}", mSeqNo) + "_" + inOperation + ".txt";
        }

        /// <summary>
        /// 取引ジャーナルファイルの連番を取得する
        /// </summary>
        /// <returns>連番</returns>
        private static int getSeqNo()
        {
            int seqNo = 0;
            string s = "Journal";
            s += System.DateTime.Now.ToString("yyyyMMdd");
            string path = CommonUtility.getJournalLogDir() + s;
            if (!System.IO.Directory.Exists(path))
            {
                System.IO.Directory.CreateDirectory(path);
            }
            else
            {
                // Only names with an underscore are checked. The text before the first underscore
                // must parse as an integer, otherwise the file is skipped. For example,
                // 0001_Change.txt and 0002_Charge.txt give a maximum of 2, so the next number is
                // 3.
                foreach (string fPath in System.IO.Directory.GetFiles(path, "*_*.txt"))
                {
                    string[] strSeq = System.IO.Path.GetFileNameWithoutExtension(fPath).Split('_');
                    int fileNo = 0;
                    try
                    {
                        fileNo = int.Parse(strSeq[0]);
                    }
                    catch
                    {
                        // Non-numeric prefixes, including an empty one, make int.Parse throw, and
                        // such files are ignored.
                        continue;
                    }
                    if (seqNo < fileNo)
                    {
                        seqNo = fileNo;
                    }
                }
            }
            // A new or empty folder leaves seqNo at 0, so the first file of the day is number 1.
            seqNo = seqNo + 1;
            return seqNo;
        }

        /// <summary>
        /// 取引ジャーナルを書き込む
        /// </summary>
        private static void writeJournal()
        {
            System.Text.Encoding sjisEnc = System.Text.Encoding.GetEncoding("shift_jis");
            string journalFilePath = getJournalFilePath();

            // The buffer keeps this leading CRLF afterwards. It separates entries in the daily
            // file.
            mJournal = "\r\n" + mJournal;
            if (!File.Exists(journalFilePath))
            {
                // The first write of the day creates the daily file; later writes append to it.
                File.WriteAllText(journalFilePath, mJournal, sjisEnc);
            }
            else
            {
                File.AppendAllText(journalFilePath, mJournal, sjisEnc);
            }
            mIsInitialize = false;
        }

        /// <summary>
        /// 取引ジャーナルファイル名を作成する　
        /// </summary>
        /// <returns>取引ジャーナルファイルパス</returns>
        private static string getJournalFilePath()
        {
            string strFileName = Path.GetFileNameWithoutExtension(Properties.Settings.Default.JournalFileBaseName);
            // The date is inserted between the configured base name and its extension. For
            // example, a base of Daily.log becomes Daily, then the eight-digit date, then .log.
            strFileName = strFileName + System.DateTime.Now.ToString("yyyyMMdd") + Path.GetExtension(Properties.Settings.Default.JournalFileBaseName);
            // The daily file sits in the same dated folder as the numbered transaction files.
            return CommonUtility.getJournalLogDir() + "Journal" + System.DateTime.Now.ToString("yyyyMMdd") + "\\" + strFileName;
        }

        #region 両替取引ジャーナル

        /// <summary>
        /// 両替取引 [Journal Header]を取得する。
        /// </summary>
        /// <returns>両替取引[Journal Header]文</returns>
        public static String getChangeHeader()
        {
            string s = "Name                 QTY       Amount\r\n";
            s += getJournalBorder('-');
            // Starts a new change receipt by replacing any earlier buffer contents with the column
            // headings.
            mJournal = s;
            return s;
        }

        /// <summary>
        /// 両替取引ジャーナル
        /// </summary>
        /// <param name="inName">表示名</param>
        /// <param name="inNumber">枚数</param>
        /// <param name="inAmount">金額</param>
        /// <returns>両替取引ジャーナル記述文</returns>
        public static string getChangeJournal(string inName, int inNumber, double inAmount)
        {
            string tmpItem = string.Empty;
            string s = inName;
            // Spaces left for padding between the name and the quantity within the
            // NAME_NUMBER_MAX_LENGTH budget. For example, name "Coin" (4 characters) with quantity
            // 12 (2 digits) leaves the constant minus 6.
            int length = Const.Journal.NAME_NUMBER_MAX_LENGTH - inName.Length - inNumber.ToString().Length;
            if (length > 0)
            {
                for (int i = 0; i < length; i++)
                {
                    s = s + " ";
                }
                s = s + inNumber.ToString();
                // The padded name-plus-quantity is right-aligned in 23 columns and the amount in
                // 14 columns with two decimals, giving a 37-column line.
                tmpItem = string.Format(CultureResources.Culture, "{0, 23}{1,14:N2}\r\n", s, inAmount);
            }
            else
            {
                // When the name is too long to share a line, it gets its own 37-column line.
                // Quantity and amount follow on a second line.
                tmpItem = string.Format("{0,-37}\r\n", inName);
                tmpItem += string.Format(CultureResources.Culture, "{0,23}{1,14:N2}\r\n", inNumber, inAmount);
            }
            mJournal += tmpItem;
            return tmpItem;
        }

        /// <summary>
        /// 両替取引[Journal Footer]
        /// </summary>
        /// <param name="inTotal">最終入金額</param>
        /// <param name="inDeposit">総入金額</param>
        /// <returns>両替取引[Journal Footer]</returns>
        public static string getChangeEndJournal(double inTotal, double inDeposit)
        {
            // Change due is deposit minus total. For example, a total of 1500 and a deposit of
            // 2000 print CHANGE 500.00.
            double balance = inDeposit - inTotal;
            string tmpItem = getJournalBorder('=');
            // Label and value widths always add to 37 (23+14, 22+15, 24+13), so the values line up
            // on the right.
            tmpItem += string.Format(CultureResources.Culture, "{0,23}{1,14:N2}\r\n", "TOTAL", inTotal);
            tmpItem += "\r\n";
            tmpItem += string.Format(CultureResources.Culture, "{0,22}{1,15:N2}\r\n", "CASH", inDeposit);
            tmpItem += string.Format(CultureResources.Culture, "{0,24}{1,13:N2}\r\n", "CHANGE", balance);
            tmpItem += "\r\n";
            tmpItem += "\r\n";
            // The configured footer lines appear only on change receipts. The other transaction
            // types do not add mFooter.
            tmpItem += mFooter;
            tmpItem += getJournalBorder('=');
            mJournal += tmpItem;

            // The receipt is saved and printed before the transaction log entry is written.
            writeTransactionJournal("Change");

            ReportLog.writeTranLog("", inTotal, inDeposit, balance, "Change");

            return tmpItem;
        }

        /// <summary>
        /// 両替取引[Journal Footer]
        /// </summary>
        /// <param name="inTotal">精算金額</param>
        /// <param name="inMainDeposit">メイン通貨での入金額</param>
        /// <param name="inSubDeposit">サブ通貨での入金額</param>
        /// <param name="inExRate">為替</param>
        /// <returns>両替取引[Journal Footer]</returns>
        public static string getChangeEndJournal(double inTotal, double inMainDeposit, double inSubDeposit, double inExRate)
        {
            // Change due adds both deposits without applying inExRate. The rate is only printed.
            double balance = inMainDeposit + inSubDeposit - inTotal;
            string tmpItem = getJournalBorder('=');
            tmpItem += string.Format(CultureResources.Culture, "{0,20}{1,17:N2}\r\n", "TOTAL", inTotal);
            tmpItem += "\r\n";
            tmpItem += string.Format(CultureResources.Culture, "{0,19}{1,18:N2}\r\n", "CASH", (inMainDeposit + inSubDeposit));
            tmpItem += string.Format(CultureResources.Culture, "{0,20}{1,17:N2}\r\n", "Main", inMainDeposit);
            // Labels the sub-currency line with the configured currency code.
            string subUnit = "Sub(" + Properties.Settings.Default.SubCurrency + ")";
            tmpItem += string.Format(CultureResources.Culture, "{0,24}{1,13:N2}\r\n", subUnit, inSubDeposit);
            tmpItem += string.Format(CultureResources.Culture, "{0,22}{1,15:N2}\r\n", "ExRate", inExRate);
            tmpItem += string.Format(CultureResources.Culture, "{0,21}{1,16:N2}\r\n", "CHANGE", balance);
            tmpItem += "\r\n";
            tmpItem += "\r\n";
            tmpItem += mFooter;
            tmpItem += getJournalBorder('=');
            mJournal += tmpItem;

            writeTransactionJournal("Change");

            ReportLog.writeTranLog("", inTotal, (inMainDeposit + inSubDeposit), balance, "Change");

            return tmpItem;
        }
        #endregion

        #region キャンセル現金入金ジャーナル

        /// <summary>
        /// キャンセル現金入金ジャーナル
        /// </summary>
        /// <returns>キャンセル現金入金ジャーナル記述文</returns>
        public static string getCancelCashinJournal(glory.lantafen.CashType[] inCashType)
        {
            // Two running totals, indexed by the position of each CashType. Slot 0 collects the
            // first entry and slot 1 the second, so at most two entries are expected.
            double[] total = new double[2] { 0.0, 0.0 };
            string tmpItem = getJournalBorder('-');
            tmpItem += getJournalCenter("CANCELLED", '*');
            if (inCashType != null)
            {
                for (int i = 0; i < inCashType.Length; i++)
                {
                    if (inCashType[i] != null)
                    {
                        if (inCashType[i].type == ((int)glory.lantafen.CashStatus.CashIn).ToString())
                        {
                            tmpItem += getJournalCenter("Cash In Details", ' ');
                        }
                        else if (inCashType[i].type == ((int)glory.lantafen.CashStatus.CashReturn).ToString())
                        {
                            // In multi-currency mode, a blank line separates the returned section
                            // from the cash-in section above it.
                            if (Properties.Settings.Default.IsEnableSubCurrency)
                            {
                                tmpItem += "\r\n";
                            }
                            tmpItem += getJournalCenter("Returned Cash Details", ' ');
                        }
                        if (Properties.Settings.Default.IsEnableSubCurrency)
                        {
                            tmpItem += getMultiJournalDenomi(inCashType[i].Denomination, ref total[i]);
                        }
                        else
                        {
                            tmpItem += getCashTypeDenomi(inCashType[i].Denomination, ref total[i]);
                        }
                    }
                }

            }

            // A mismatch between the first and second totals adds a notice with the difference.
            // For example, 1000 in and 800 returned shows 200.00.
            if (total[0] != total[1])
            {
                tmpItem += getJournalBorder('!');
                tmpItem += "Please goto customer desk with this";
                tmpItem += string.Format(CultureResources.Culture, "ticket and get cash. {0:N2}", (total[0] - total[1]));
                tmpItem += getJournalBorder('!');
            }
            tmpItem += getJournalBorder('=');
            mJournal += tmpItem;

            // Appends to the existing buffer rather than replacing it, so it follows whatever the
            // current transaction already recorded.
            writeTransactionJournal("CashinCancel");
            return tmpItem;
        }

        #endregion

        #region チャージジャーナル
        /// <summary>
        /// チャージジャーナルヘッダー
        /// </summary>
        /// <returns>チャージジャーナルヘッダー記述文</returns>
        public static string getChargeHeaderJournal()
        {
            string tmpItem = getJournalCenter("Charge", ' ');
            tmpItem += "Denomination         QTY       Amount\r\n";
            tmpItem += getJournalBorder('-');
            // Starts a new charge receipt by replacing the buffer.
            mJournal = tmpItem;
            return tmpItem;
        }

        /// <summary>
        /// チャージジャーナル
        /// </summary>
        /// <param name="inCashType">入金内容</param>
        /// <returns>チャージジャーナル記述文</returns>
        public static string getChargeEndJournal(glory.lantafen.CashType inCashType)
        {
            double total = 0d;
            string tmpItem = string.Empty;
            // The multi-currency branch reads inCashType.Denomination without a null check, so
            // inCashType must be non-null in that mode.
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                // getMultiJournalDenomi prints its own section totals, so only a closing border is
                // added here.
                tmpItem += getMultiJournalDenomi(inCashType.Denomination, ref total);
                tmpItem += getJournalBorder('=');
            }
            else
            {
                if (inCashType != null)
                {
                    tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
                }
                tmpItem += getJournalBorder('-');
                // Eighteen spaces plus "Total" fill 23 columns, and the amount takes 14, matching
                // the 37-column layout.
                tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", total);
                tmpItem += getJournalBorder('=');
            }
            mJournal += tmpItem;

            writeTransactionJournal("Charge");

            ReportLog.writeCollectChargeLog("", "Charge", inCashType);

            return tmpItem;
        }
        #endregion

        #region 両替ジャーナル

        /// <summary>
        /// 両替取引ジャーナルヘッダー
        /// </summary>
        /// <returns>両替取引ジャーナルヘッダー</returns>
        public static string getExchangeHeaderJournal()
        {
            string tmpItem = getJournalCenter("Exchange", ' ');
            tmpItem += getJournalBorder('-');
            // Starts a new exchange receipt. The deposit and dispense methods append to it in that
            // order.
            mJournal = tmpItem;
            return tmpItem;
        }

        /// <summary>
        /// 両替入金ジャーナル
        /// </summary>
        /// <param name="inCashType">入金内容</param>
        /// <param name="inDepositAmount">入金金額</param>
        /// <returns>両替入金ジャーナル</returns>
        public static string getExchangeDepositJournal(glory.lantafen.CashType inCashType, double inDepositAmount)
        {
            double total = 0d;
            string tmpItem = getJournalCenter("Cash In Details", ' ');
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                string strExRate = Properties.Settings.Default.ExRate;

                tmpItem += getMultiExchangeDepositJournal(inCashType.Denomination, ref total);
                tmpItem += getJournalBorder('-');
                // Prints the caller's inDepositAmount, not the face-value sum computed into total.
                tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", inDepositAmount);
                // The rate comes from settings as a string, so N2 has no effect on it. It is only
                // right-aligned in 15 columns.
                tmpItem += string.Format(CultureResources.Culture, "                  Rate{0,15:N2}\r\n", strExRate);
                tmpItem += "\r\n";
            }
            else
            {
                tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
            }
            mJournal += tmpItem;

            // Stores the raw face-value sum for getExchangeDispenseJournal. Main and sub amounts
            // are added without conversion.
            mExchangeDeposit = total;

            return tmpItem;
        }

        /// <summary>
        /// 多通貨両替入金ジャーナル記述文
        /// </summary>
        /// <param name="inDenomi">指定された通貨の金種情報</param>
        /// <param name="refTotal">総額情報</param>
        /// <returns>多通貨両替入金ジャーナル記述文</returns>
        public static string getMultiExchangeDepositJournal(glory.lantafen.DenominationType[] inDenomi, ref double refTotal)
        {
            string tmpItem = string.Empty;
            string subItem = string.Empty;

            double mainTotal = 0;
            double subTotal = 0;
            bool isMain = false;

            string tmp = tmpItem;

            if (inDenomi != null)
            {
                // Main-currency lines go straight into the output, while sub-currency lines are
                // gathered separately and appended after them.
                tmpItem += "[Main]\r\n";
                for (int i = 0; i < inDenomi.Length; i++)
                {
                    double subUnitValue = 0.0;
                    {
                        //メイン通貨の場合
                        if (inDenomi[i].cc == Properties.Settings.Default.MainCurrency)
                        {
                            isMain = true;
                            // fv is treated as hundredths of the unit. For example, fv 1000 with
                            // Piece 3 gives 10.00 each and 30.00 in all.
                            double mainUnitValue = CommonUtility.getDoubleTextValue(inDenomi[i].fv) / 100d;
                            subUnitValue = mainUnitValue * CommonUtility.getDoubleTextValue(inDenomi[i].Piece);
                            mainTotal += subUnitValue;

                            tmpItem += string.Format(CultureResources.Culture, "{0,-20:N2}{1,3:N2}{2,14:N2}\r\n", mainUnitValue, inDenomi[i].Piece, subUnitValue);
                        }
                        //サブ通貨の場合
                        else if (inDenomi[i].cc == Properties.Settings.Default.SubCurrency)
                        {
                            double tmp_subUnitValue = CommonUtility.getDoubleTextValue(inDenomi[i].fv) / 100d;
                            subUnitValue = tmp_subUnitValue * CommonUtility.getDoubleTextValue(inDenomi[i].Piece);
                            subTotal += subUnitValue;

                            subItem += string.Format(CultureResources.Culture, "{0,-20:N2}{1,3:N2}{2,14:N2}\r\n", tmp_subUnitValue, inDenomi[i].Piece, subUnitValue);
                        }
                    }
                }
            }
            tmp += tmpItem;
            // Adds to the caller's running total rather than resetting it.
            refTotal = refTotal + mainTotal + subTotal;

            // "Nothing" appears when no main-currency entry was found, including when inDenomi is
            // null. In the null case the "[Main]" heading is never added.
            if (!isMain)
            {
                tmp += getJournalCenter("Nothing", ' ');
            }

            if (String.Empty != subItem)
            {
                tmp += "[Sub(" + Properties.Settings.Default.SubCurrency + ")]\r\n" + subItem;
            }

            return tmp;
        }


        /// <summary>
        /// 両替払出ジャーナル
        /// </summary>
        /// <param name="inCashType">払出内容</param>
        /// <returns>両替払出ジャーナル</returns>
        public static string getExchangeDispenseJournal(glory.lantafen.CashType inCashType)
        {
            double total = 0d;
            string tmpItem = getJournalCenter("Returned Cash Details", ' ');
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                tmpItem += "[Main]";
                tmpItem += "\r\n";

                // In multi-currency mode every denomination is listed under "[Main]" by
                // getCashTypeDenomi, without checking the currency code.
                tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
                tmpItem += "\r\n";
                tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", total);
            }
            else
            {
                tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
            }
            tmpItem += getJournalBorder('=');
            mJournal += tmpItem;

            // Receipt writing comes before logging. The log takes the deposit recorded by
            // getExchangeDepositJournal as the deposit and this dispensed total as the change.
            writeTransactionJournal("Exchange");

            ReportLog.writeTranLog("", 0, mExchangeDeposit, total, "Exchange");
            return tmpItem;
        }

        #endregion

        #region 現金払出ジャーナル

        /// <summary>
        /// 現金払出ジャーナル記述文出力
        /// </summary>
        /// <param name="inCashType">該当金種</param>
        /// <param name="inReason">払出理由</param>
        /// <returns>ジャーナル記述文</returns>
        public static string getCashoutJournal(glory.lantafen.CashType inCashType, string inReason)
        {
            double total = 0d;
            string tmpItem = getJournalCenter("Cashout", ' ');
            if (inReason != null && inReason.Length > 0)
            {
                // The reason is left-aligned in 30 columns after the seven-character "Reason:",
                // making 37. Longer reasons extend past that width.
                tmpItem += String.Format("Reason:{0,-30}\r\n", inReason);
            }
            tmpItem += "Denomination         QTY       Amount\r\n";
            tmpItem += getJournalBorder('-');
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                tmpItem += getMultiJournalDenomi(inCashType.Denomination, ref total);
                tmpItem += getJournalBorder('=');
            }
            else
            {
                if (inCashType != null)
                {
                    tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
                }
                tmpItem += getJournalBorder('-');
                tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", total);
                tmpItem += getJournalBorder('=');
            }
            // Replaces the buffer instead of appending, so a cashout receipt needs no earlier
            // header call.
            mJournal = tmpItem;

            writeTransactionJournal("Cashout");

            ReportLog.writeTranLog("", 0, 0, total, "Cashout");
            return tmpItem;
        }
        #endregion

        #region 回収ジャーナル
        /// <summary>
        /// 回収ジャーナル記述文出力
        /// </summary>
        /// <param name="inCashType">該当金種</param>
        /// <returns>ジャーナル記述文</returns>
        public static string getCollectJournal(glory.lantafen.CashType inCashType)
        {
            double total = 0d;
            string tmpItem = "";
            // inCashType.type is read here, so inCashType must be non-null for this method. The
            // title depends on the collection kind.
            if (inCashType.type == ((int)glory.lantafen.CashStatus.ColllectCofb).ToString())
            {
                tmpItem = getJournalCenter("Collect (to COFB)", ' ');
            }
            else if (inCashType.type == ((int)glory.lantafen.CashStatus.MoveFromMixToReject).ToString())
            {
                if (MixStackerStatus.IsUsedMix == false)
                {
                    // A move from the MIX stacker while it is unused yields an empty string and
                    // writes no collect log.
                    return tmpItem;
                }
                tmpItem = getJournalCenter("Collect (from MIX)", ' ');
            }
            else if (inCashType.type == ((int)glory.lantafen.CashStatus.CollectCassetteIF).ToString())
            {
                tmpItem = getJournalCenter("Collect (I/F Cassette)", ' ');
            }
            else
            {
                tmpItem = getJournalCenter("Collect", ' ');
            }
            tmpItem += "Denomination         QTY       Amount\r\n";
            tmpItem += getJournalBorder('-');
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                if (inCashType != null)
                {
                    tmpItem += getMultiJournalDenomi(inCashType.Denomination, ref total);
                    tmpItem += getJournalBorder('=');
                    tmpItem += "\r\n";
                }
                else
                {
                    tmpItem += getJournalBorder('-');
                    tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", total);
                    tmpItem += getJournalBorder('=');
                    tmpItem += "\r\n";
                }
            }
            else
            {
                if (inCashType != null)
                {
                    tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
                }
                tmpItem += getJournalBorder('-');
                tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", total);
                tmpItem += getJournalBorder('=');
            }

            // Only builds and logs the text. Saving it is left to writeCollectJournal, which
            // receives the text from the caller.
            ReportLog.writeCollectChargeLog("", "Collect", inCashType);

            return tmpItem;
        }

        /// <summary>
        /// 回収ジャーナルを書き込む
        /// </summary>
        /// <param name="inJournal">journal information</param>
        public static string writeCollectJournal(string inJournal)
        {
            // The given text replaces the buffer entirely and is saved as a "Collect" transaction.
            mJournal = inJournal;
            writeTransactionJournal("Collect");

            return inJournal;
        }
        #endregion

        #region 補充ジャーナル
        /// <summary>
        /// 補充ジャーナル記述文出力
        /// </summary>
        /// <param name="inCashType">該当金種</param>
        /// <returns>ジャーナル記述文</returns>
        public static string getRefillJournal(glory.lantafen.CashType inCashType)
        {
            double total = 0d;
            string tmpItem = getJournalCenter("Refill", ' ');
            tmpItem += "Denomination         QTY       Amount\r\n";
            tmpItem += getJournalBorder('-');
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                tmpItem += getMultiJournalDenomi(inCashType.Denomination, ref total);
                tmpItem += getJournalBorder('=');
            }
            else
            {
                if (inCashType != null)
                {
                    tmpItem += getCashTypeDenomi(inCashType.Denomination, ref total);
                }
                tmpItem += getJournalBorder('-');
                tmpItem += string.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", total);
                tmpItem += getJournalBorder('=');
            }
            // Like cashout, refill replaces the buffer instead of appending to a header.
            mJournal = tmpItem;

            writeTransactionJournal("Refill");

            ReportLog.writeCollectChargeLog("", "Refill", inCashType);

            return tmpItem;
        }
        #endregion
        #region その他

        /// <summary>
        /// 入金内容を取得する
        /// </summary>
        /// <param name="inDenomi">指定された金種情報</param>
        /// <param name="refTotal">総額情報</param>
        /// <returns>現金入金取引ジャーナル記述文</returns>
        private static String getCashTypeDenomi(glory.lantafen.DenominationType[] inDenomi, ref double refTotal)
        {
            string tmpItem = String.Empty;
            double subUnitValue = 0.0;

            if (inDenomi != null)
            {
                for (int i = 0; i < inDenomi.Length; i++)
                {
                    // Lists every entry regardless of currency code. fv is in hundredths, so fv
                    // 500 with Piece 4 gives 5.00 and 20.00.
                    double mainUnitValue = CommonUtility.getDoubleTextValue(inDenomi[i].fv) / 100d;
                    subUnitValue = mainUnitValue * CommonUtility.getDoubleTextValue(inDenomi[i].Piece);
                    refTotal = refTotal + subUnitValue;
                    tmpItem += string.Format(CultureResources.Culture, "{0,-20:N2}{1,3:N2}{2,14:N2}\r\n", mainUnitValue, inDenomi[i].Piece, subUnitValue);
                }
            }
            else
            {
                // Only a null array prints "Nothing". An empty array returns an empty string, and
                // refTotal is unchanged in both cases.
                tmpItem = getJournalCenter("Nothing", ' ');
            }


            return tmpItem;
        }

        /// <summary>
        /// 多通貨入金内容を取得する
        /// </summary>
        /// <param name="inDenomi">指定された通貨の金種情報</param>
        /// <param name="refTotal">総額情報</param>
        /// <returns>多通貨入金取引ジャーナル記述文</returns>
        private static String getMultiJournalDenomi(glory.lantafen.DenominationType[] inDenomi, ref double refTotal)
        {
            string tmpItem = String.Empty;
            string subItem = String.Empty;

            double mainTotal = 0d;
            double subTotal = 0d;
            if (inDenomi != null)
            {
                tmpItem += "[Main]\r\n";
                for (int i = 0; i < inDenomi.Length; i++)
                {
                    double subUnitValue = 0.0;
                    {
                        //メイン通貨の場合
                        if (inDenomi[i].cc == Properties.Settings.Default.MainCurrency)
                        {
                            double mainUnitValue = CommonUtility.getDoubleTextValue(inDenomi[i].fv) / 100d;
                            subUnitValue = mainUnitValue * CommonUtility.getDoubleTextValue(inDenomi[i].Piece);
                            mainTotal += subUnitValue;

                            tmpItem += String.Format(CultureResources.Culture, "{0,-20:N2}{1,3:N2}{2,14:N2}\r\n", mainUnitValue, inDenomi[i].Piece, subUnitValue);
                        }
                        //サブ通貨の場合
                        else if (inDenomi[i].cc == Properties.Settings.Default.SubCurrency)
                        {
                            double tmp_subUnitValue = CommonUtility.getDoubleTextValue(inDenomi[i].fv) / 100d;
                            subUnitValue = tmp_subUnitValue * CommonUtility.getDoubleTextValue(inDenomi[i].Piece);
                            subTotal += subUnitValue;

                            subItem += String.Format(CultureResources.Culture, "{0,-20:N2}{1,3:N2}{2,14:N2}\r\n", tmp_subUnitValue, inDenomi[i].Piece, subUnitValue);
                        }
                    }
                }
            }

            // Adds main and sub amounts together without conversion, on top of the caller's
            // existing total.
            refTotal = refTotal + mainTotal + subTotal;

            // The main total line is always printed, showing 0.00 when there were no main entries
            // or the array was null.
            tmpItem += getJournalBorder('-');
            tmpItem += String.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", mainTotal);

            // The sub-currency section and its total appear only when at least one sub-currency
            // entry was found.
            if (String.Empty != subItem)
            {
                tmpItem += "\r\n";
                tmpItem += "[Sub(" + Properties.Settings.Default.SubCurrency + ")]\r\n" + subItem;
                tmpItem += getJournalBorder('-');
                tmpItem += String.Format(CultureResources.Culture, "                  Total{0,14:N2}\r\n", subTotal);
            }

            return tmpItem;
        }

        /// <summary>
        /// 文字列を指定された文字で真ん中寄せにする。
        /// </summary>
        /// <param name="inJournal">指定された文字列</param>
        /// <param name="inChar">指定された文字</param>
        /// <returns>真ん中寄せ文字列</returns>
        private static String getJournalCenter(string inJournal, Char inChar)
        {
            string journal = inJournal;
            // Pads each side with floor((38 - length) / 2) characters. "Charge" (6) gets 16 per
            // side and reaches 38 columns, while "CANCELLED" (9) gets 14 and reaches 37. Text of
            // 38 or more characters gets no padding.
            int length = (int)Math.Floor((38 - inJournal.Length) / 2m);
            for (int i = 0; i < length; i++)
            {
                journal = inChar + journal;
            }
            for (int i = 0; i < length; i++)
            {
                journal = journal + inChar;
            }
            journal += "\r\n";
            return journal;
        }
        /// <summary>
        /// ボーダ情報を取得する。
        /// </summary>
        /// <param name="inChar">指定された文字</param>
        /// <returns>ボーダ情報</returns>
        private static String getJournalBorder(Char inChar)
        {
            string tmpBorder = string.Empty;
            // Borders are always 37 characters followed by CRLF.
            for (int i = 0; i < 37; i++)
            {
                tmpBorder += inChar;
            }
            tmpBorder += "\r\n";
            return tmpBorder;
        }
        #endregion
    }
}
