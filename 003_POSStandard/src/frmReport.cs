/*
 * Lets the operator produce one of three Excel reports (transaction, collection and charge, or
 * inventory) and optionally print it. The caller sets ReportFileName before showing the form. Load
 * then calls initialize, which for the two log-based reports fills the combo box with dates from
 * an index file through addComboBox, and setFilePath turns the chosen date into the report and log
 * paths. OK builds the report through ReportLog, taking the inventory data from getInventory, and
 * prints it through ExcelControl when Printer is checked. The form closes on every path out of
 * that handler.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmReport : Form
    {
        /// <summary>
        /// Decides the layout and which report OK builds. Only the exact strings "InventryReport",
        /// "TransactionReport" and "CollectChargeReport" are handled.
        /// </summary>
        private string mReportFileName;
        /// <summary>
        /// Log name prefix. It is used both to strip file names in addComboBox and to build
        /// mLogFilePath, and it stays empty for the inventory report.
        /// </summary>
        private string mLogFileName = string.Empty;
        /// <summary>
        /// The log file read for the selected date; only setFilePath sets it, and only for the two
        /// log-based reports.
        /// </summary>
        private string mLogFilePath = string.Empty;

        /// <summary>
        /// レポートファイル名
        /// </summary>
        public string ReportFileName
        {
            // Write-only and read during Load, so it has to be set before ShowDialog.
            set { mReportFileName = value; }
        }

        /// <summary>
        /// フォームの初期化を行います。
        /// </summary>
        public frmReport()
        {
            InitializeComponent();
        }

        private void frmReport_Load(object sender, EventArgs e)
        {
            initialize();
        }

        /// <summary>
        /// 帳票選択画面初期化
        /// </summary>
        private void initialize()
        {
            if (mReportFileName == "InventryReport")
            {
                lblDate.Visible = false;
                cmbDate.Visible = false;
                // The inventory report has no date, so its path is the report directory plus the
                // name and ".xls".
                lblFilePathContent.Text = CommonUtility.getReportDir() + mReportFileName + ".xls";
            }
            else if (mReportFileName == "TransactionReport")
            {
                string logMngFile = CommonUtility.getTranLogDir() + "TranLogManager.txt";
                mLogFileName = "TransactionLog";
                // Called before the index file is read in the next step.
                ReportLog.getLogFile(mLogFileName);
                addComboBox(logMngFile, mLogFileName);
                // Needs at least one date from the index file. On a DropDownList box, setting Text
                // to an item's string selects that item, so the last listed date becomes the
                // default.
                cmbDate.Text = cmbDate.Items[cmbDate.Items.Count - 1].ToString();
                // Called directly, so the paths are set here whether or not the selection change
                // event fired.
                setFilePath();
            }
            else if (mReportFileName == "CollectChargeReport")
            {
                string logMngFile = CommonUtility.getCollectChargeLogDir() + "CollectChargeManagerFile.txt";
                mLogFileName = "CollectChargeLog";
                ReportLog.getLogFile(mLogFileName);
                addComboBox(logMngFile, mLogFileName);
                cmbDate.Text = cmbDate.Items[cmbDate.Items.Count - 1].ToString();
                setFilePath();
            }
        }

        private void addComboBox(string inLogMngFile, string inLogFileName)
        {
            // With no index file, the combo box stays empty.
            if (File.Exists(inLogMngFile))
            {
                //インデックスファイルを読みだす
                string[] tmpContents = File.ReadAllLines(inLogMngFile, System.Text.Encoding.GetEncoding("shift_jis"));

                //デフォルト情報を画面展開
                for (int i = 0; i < tmpContents.Length; i++)
                {
                    if (tmpContents[i] != string.Empty)
                    {
                        string tmp = Path.GetFileNameWithoutExtension(tmpContents[i]);
                        // Example: a line ending in "TransactionLogYYYYMMDD.log" loses the
                        // extension and then the prefix, leaving "YYYYMMDD".
                        tmp = tmp.Substring(inLogFileName.Length);
                        // Inserting at 6 before 4 keeps index 4 on the right digit: "YYYYMMDD"
                        // becomes "YYYYMM/DD" and then "YYYY/MM/DD", the form that setFilePath
                        // later turns back into digits.
                        tmp = tmp.Insert(6, "/");
                        tmp = tmp.Insert(4, "/");
                        cmbDate.Items.Add(tmp);
                    }
                }
            }
        }

        /// <summary>
        /// OKボタン
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            try
            {
                // Disabled so that a second OK cannot start while the report is built; the catch
                // paths turn them back on.
                enableControls(false);

                CommonUtility.getReportDir();

                //各種帳票
                if (mReportFileName == "TransactionReport")//入出金明細帳票
                {
                    // Writes the report to the path shown on screen, from the log file picked in
                    // setFilePath.
                    ReportLog.createTransactionReport(lblFilePathContent.Text, mLogFilePath);
                }
                else if (mReportFileName == "CollectChargeReport")//回収・補充明細帳票
                {
                    ReportLog.createCollectChargeReport(lblFilePathContent.Text, mLogFilePath);
                }
                else if (mReportFileName == "InventryReport")//納高確認帳票
                {
                    List<CashUnit> RBWList = new List<CashUnit>();
                    List<CashUnit> RCWList = new List<CashUnit>();

                    // getInventory has already shown and logged any failure. Returning here still
                    // runs finally, which closes the form.
                    if (!getInventory(ref RBWList, ref RCWList))
                    {
                        return;
                    }

                    ReportLog.createInventoryReport(lblFilePathContent.Text, RBWList, RCWList);
                }

                //印刷指定の場合
                if (rbnPrinter.Checked)
                {
                    //ファイルが作成されている場合
                    if (File.Exists(lblFilePathContent.Text))
                    {
                        // Printing runs only if the report file now exists. On a print failure,
                        // excelPrintout has already shown the error, and the return skips the
                        // completion message.
                        if (!excelPrintout(lblFilePathContent.Text))
                        {
                            //処理終了
                            return;
                        }
                    }
                }

                //印刷終了ダイアログ
                frmMessage objFrm = new frmMessage();
                // Shown once the report, and any printing, has succeeded.
                objFrm.Message = Properties.Resources.END_REPORT;
                objFrm.ShowDialog();

            }
            catch (Exception ex)
            {
                // Append error in event log
                string logMessage = Properties.Resources.ERROR_REPORT;
                frmMessage objFrm = new frmMessage();
                objFrm.Message = logMessage;
                objFrm.ShowDialog();

                LogWriter.writeDebugLog(logMessage + "\r\n" + ex.ToString());

                //各ボタン有効化
                enableControls(true);
                // The finally block still runs after this return and closes the form.
                return;
            }
            finally
            {
                //終了する
                Close();
            }
        }

        /// <summary>
        /// Excelの印刷処理
        /// </summary>
        /// <param name="inFilePath">出力元ファイルパス</param>
        /// <returns>処理結果</returns>
        private bool excelPrintout(string inFilePath)
        {
            try
            {
                ExcelControl excelCtl = new ExcelControl();

                // Open, Print, Close and Quit run in this order; a throw at any step skips the
                // rest and goes to the catch.
                excelCtl.Open(inFilePath);
                excelCtl.Print();
                excelCtl.Close();
                excelCtl.Quit();
            }
            catch (Exception ex)
            {
                //エラーを確認ログに出力
                string msg = Properties.Resources.ERROR_REPORT_PRINT;
                msg = msg + "\r\n\r\n" + ex.Message;
                frmMessage objFrm = new frmMessage();
                objFrm.Message = msg;
                objFrm.ShowDialog();

                LogWriter.writeDebugLog(msg + "\r\n" + ex.ToString());

                //各ボタン有効化
                enableControls(true);
                // False tells btnOK_Click to stop before the completion message.
                return false;
            }

            return true;
        }

        /// <summary>
        /// コントロールの有効・無効状態に更新
        /// </summary>
        /// <param name="inEnable"></param>
        private void enableControls(bool inEnable)
        {
            btnCancel.Enabled = inEnable;
            btnOK.Enabled = inEnable;
            cmbDate.Enabled = inEnable;
            rbnExcel.Enabled = inEnable;
            rbnPrinter.Enabled = inEnable;
        }

        /// <summary>
        /// 棒金情報取得を行う。
        /// </summary>
        /// <param name="refRBWList">棒金リスト</param>
        /// <param name="refRCWList">補充現金リスト</param>
        /// <returns>true:処理成功,false:処理失敗</returns>
        private bool getInventory(ref List<CashUnit> refRBWList, ref List<CashUnit> refRCWList)
        {
            glory.lantafen.InventoryResponseType response;

            try
            {
                //-------------------------
                // 在高情報取得要求
                //-------------------------
                response = WebService.Instance.InventoryOperationSync(3);

                // 戻り値が正常以外はエラー画面に遷移する。
                if ("0" == response.result)
                {
                    // Only a result of "0" is read. Each CashUnits entry carries a devid and its
                    // own CashUnit array.
                    for (int i = 0; i < response.CashUnits.Length; i++)
                    {
                        // Entries without a CashUnit array are skipped.
                        if (response.CashUnits[i].CashUnit != null)
                        {
                            string devId = response.CashUnits[i].devid;
                            for (int j = 0; j < response.CashUnits[i].CashUnit.Length; j++)
                            {
                                //【引出し検知】
                                //棒金カセット番号を取得
                                int unitNo = int.Parse(response.CashUnits[i].CashUnit[j].unitno);
                                // -1 means the unit number has no cassette mapping.
                                // getRBWCassetteNo maps devid "1" and getRCWCassetteNo maps "2";
                                // any other devid leaves -1, so its units are skipped.
                                int setIndex = -1;
                                if ("1" == devId)
                                {
                                    setIndex = getRBWCassetteNo(unitNo);
                                }
                                else if ("2" == devId)
                                {
                                    setIndex = getRCWCassetteNo(unitNo);
                                }

                                if (-1 != setIndex)
                                {
                                    // Like unitno above, st must be numeric. int.Parse throws
                                    // otherwise, and the catch below returns false.
                                    int status = int.Parse(response.CashUnits[i].CashUnit[j].st);

                                    if (response.CashUnits[i].CashUnit[j].Denomination != null)
                                    {
                                        CashUnit cashUnit = new CashUnit();
                                        // Sized to the number of denominations before putData
                                        // fills it with the cassette number, the status and the
                                        // denominations.
                                        cashUnit.initialize(response.CashUnits[i].CashUnit[j].Denomination.Length);
                                        cashUnit.putData(setIndex, status, response.CashUnits[i].CashUnit[j].Denomination);


                                        if ("1" == devId)
                                        {
                                            // Units with devid "1" go through addList, which
                                            // merges entries that have the same UnitNo. Units with
                                            // devid "2" are appended one per unit.
                                            addList(cashUnit, ref refRBWList);
                                        }
                                        else if ("2" == devId)
                                        {
                                            refRCWList.Add(cashUnit);
                                        }

                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    // The message carries the raw result code in parentheses, followed by its text
                    // from CommonUtility.getResultText.
                    string message = Properties.Resources.ERROR_INVENTORY + "(" + response.result + ")" + "\r\n\r\n";
                    message = message + CommonUtility.getResultText(response.result);
                    frmMessage objFrm = new frmMessage();
                    objFrm.Message = message;
                    objFrm.ShowDialog();

                    LogWriter.writeOperationLog("Inventory Operation result:" + response.result);

                    // The caller then builds no inventory report.
                    return false;
                }
            }
            catch (Exception ex)
            {
                // Append error in event log
                string message = Properties.Resources.ERROR_INVENTORY + "\r\n\r\n"
                               + Properties.Resources.EXCEPTION_MSG;

                frmMessage objFrm = new frmMessage();
                objFrm.Message = message;
                objFrm.ShowDialog();
                LogWriter.writeDebugLog(ex.ToString());

                return false;
            }

            // Also reached when no unit was mapped, in which case both lists stay empty.
            return true;
        }

        /// <summary>
        /// 棒金情報リストに棒金情報を追加
        /// </summary>
        /// <param name="inAddCashUnit">追加する棒金情報</param>
        /// <param name="refCashList">棒金情報リスト</param>
        private void addList(CashUnit inAddCashUnit, ref List<CashUnit> refCashList)
        {
            // isMerged becomes true when an entry with the same UnitNo already exists. The incoming
            // unit is then folded into it and never added. Piece counts add per matching Fv, e.g.
            // existing Fv 100 x5 plus new Fv 100 x3 gives 8. Face values the existing entry lacks
            // are dropped.
            bool isMerged = false;
            if (refCashList.Count > 0)
            {
                for (int i = 0; i < refCashList.Count; i++)
                {
                    // A list built only through addList holds at most one entry per UnitNo, so at
                    // most one entry is merged into.
                    if (refCashList[i].UnitNo == inAddCashUnit.UnitNo)
                    {
                        for (int j = 0; j < refCashList[i].Denom.Length; j++)
                        {
                            for (int k = 0; k < inAddCashUnit.Denom.Length; k++)
                            {
                                if (refCashList[i].Denom[j].Fv == inAddCashUnit.Denom[k].Fv)
                                {
                                    refCashList[i].Denom[j].Piece = refCashList[i].Denom[j].Piece + inAddCashUnit.Denom[k].Piece;
                                    // Only the first incoming denomination with a matching Fv is
                                    // added to each existing one.
                                    break;
                                }
                            }
                        }
                        isMerged = true;
                    }
                }
            }

            if (!isMerged)
            {
                refCashList.Add(inAddCashUnit);
            }
        }

        /// <summary>
        /// キャンセルボタン
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Nothing is created; the form just closes.
            Close();
        }


        /// <summary>
        /// 棒金のユニット番号に対応したカセット番号を取得
        /// </summary>
        /// <param name="inUnitNo">ユニット番号</param>
        /// <returns>カセット番号(エラー:-1)</returns>
        private int getRBWCassetteNo(int inUnitNo)
        {
            // Stays -1 for unit numbers not listed below, which getInventory treats as unmapped.
            int result = -1;
            switch (inUnitNo)
            {
                case Const.RBW100UnitNo.STCK1:
                    result = 1;
                    break;

                case Const.RBW100UnitNo.STCK2:
                    result = 2;
                    break;

                case Const.RBW100UnitNo.STCK3:
                    result = 3;
                    break;

                // These unit numbers all share cassette 4.
                case Const.RBW100UnitNo.CBOXC2:
                case Const.RBW100UnitNo.CBOXC3:
                case Const.RBW100UnitNo.CBOXC4A:
                case Const.RBW100UnitNo.CBOXC4B:
                case Const.RBW100UnitNo.STCK1C3C4B:
                case Const.RBW100UnitNo.STCK2C3C4B:
                case Const.RBW100UnitNo.STCK3C3C4B:
                case Const.RBW100UnitNo.CBIN:
                    result = 4;
                    break;

                // These values, like any unlisted one, leave -1.
                case 4064:
                case 4065:
                case 4066:
                case 4067:
                case 4068:
                default:
                    break;
            }
            return result;
        }

        /// <summary>
        /// 現金のユニット番号に対応したカセット番号を取得
        /// </summary>
        /// <param name="inUnitNo">ユニット番号</param>
        /// <returns>カセット番号(エラー:-1)</returns>
        private int getRCWCassetteNo(int inUnitNo)
        {
            // Same -1 convention as getRBWCassetteNo.
            int result = -1;
            switch (inUnitNo)
            {
                case Const.RCW100UnitNo.STCK1:
                    result = 1;
                    break;

                case Const.RCW100UnitNo.STCK2:
                    result = 2;
                    break;

                case Const.RCW100UnitNo.STCK3:
                    result = 3;
                    break;

                case Const.RCW100UnitNo.STCK4:
                    result = 4;
                    break;

                case Const.RCW100UnitNo.STCK5:
                    result = 5;
                    break;

                case Const.RCW100UnitNo.STCK6:
                    result = 6;
                    break;

                case Const.RCW100UnitNo.STCK7:
                    result = 7;
                    break;

                case Const.RCW100UnitNo.STCK8:
                    result = 8;
                    break;

                // OVERCST maps to 9, after STCK1 to STCK8.
                case Const.RCW100UnitNo.OVERCST:
                    result = 9;
                    break;

                case 4049:
                case 4050:
                case 4051:
                case 4052:
                case 4053:
                default:
                    break;
            }
            return result;
        }

        /// <summary>
        /// 日付の変更
        /// </summary>
        private void cmbDate_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Keeps the report and log paths in step with the chosen date.
            setFilePath();
        }

        /// <summary>
        /// 選択日付からレポートファイルパスとログファイルパスを設定
        /// </summary>
        private void setFilePath()
        {
            //ログ日付リストから選ばれたアイテム(yyyy/mm/dd形式)
            if (cmbDate.SelectedItem != null)
            {
                // Runs only when an item is selected; otherwise the paths keep their previous
                // values.
                string selectedDate = cmbDate.SelectedItem.ToString();
                //日付(yyyymmdd形式)
                selectedDate = selectedDate.Replace("/", "");

                // For the entry "YYYY/MM/DD" this gives the report directory plus, for example,
                // "TransactionReportYYYYMMDD.xls".
                lblFilePathContent.Text = CommonUtility.getReportDir() + mReportFileName + selectedDate + ".xls";

                // The log path uses the directory of the matching log type. For other report
                // names, mLogFilePath is left unchanged.
                if (mReportFileName == "TransactionReport")
                {
                    mLogFilePath = CommonUtility.getTranLogDir() + mLogFileName + selectedDate + ".log";
                }
                else if (mReportFileName == "CollectChargeReport")
                {
                    mLogFilePath = CommonUtility.getCollectChargeLogDir() + mLogFileName + selectedDate + ".log";
                }
            }
        }
    }
}
