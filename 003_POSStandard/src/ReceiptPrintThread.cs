/*
 * Prints a file by running an external printer executable on a background thread, with a
 * one-second Windows Forms timer counting toward a timeout. Callers set filePath and call
 * beginThread. The worker runs the process, waits for it, sets ReceiptManager.ReceiptResult and
 * raises either the error or the completion event. Each timer tick advances a counter; once the
 * counter passes CommonUtility.getAsyncTimeout(), the next tick aborts the worker and raises
 * completion. ItemsData is a separate holder of item strings.
 */
using System;
using System.Diagnostics;
using System.IO;

using System.Xml.Serialization;
using System.Threading;
using LcvLib;

namespace POSStandard
{
    internal class ReceiptPrintThread
    {
        private System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
        private bool mEndProcess;
        private bool mIsTimeout;
        private int mTimerCount;
        private int mTimeOutValue;
        /// <summary>
        /// Instance creates the single object on first read and returns the same object afterwards.
        /// </summary>
        private static ReceiptPrintThread _instance;
        /// <summary>
        /// Static, so a second beginThread replaces this reference, and the timeout path aborts
        /// only the latest thread.
        /// </summary>
        private static Thread mThread;
        private string mFilePath; // 印刷するファイルのパス

        public static ReceiptPrintThread Instance
        {
            get
            {
                if (_instance == null)
                {
                    _instance = new ReceiptPrintThread();
                }
                return _instance;
            }
        }

        /// <summary>
        /// プリントスレッドの起動
        /// </summary>
        public void beginThread()
        {
            // The worker starts before the counters are reset, so filePath must already be set
            // when beginThread is called.
            mThread = new Thread(printReceipt);

            mThread.IsBackground = true;

            mThread.Start();

            timerInit();

            startTimer();
        }

        /// <summary>
        /// タイマの初期化
        /// </summary>
        private void timerInit()
        {

            mTimerCount = 0;

            // A 1000 ms interval makes each tick one second, so the timeout value works in
            // seconds.
            this.timer.Interval = 1000;

            mEndProcess = false;

            mIsTimeout = false;

            mTimeOutValue = CommonUtility.getAsyncTimeout();


        }

        /// <summary>
        /// タイマの起動
        /// </summary>
        private void startTimer()
        {
            this.timer.Start();
        }

        /// <summary>
        /// タイマの停止
        /// </summary>
        private void stopTimer()
        {
            this.timer.Stop();
        }

        /// <summary>
        /// タイマイベント
        /// </summary>
        /// <param name="sender">送信元オブジェクト</param>
        /// <param name="e">イベント情報</param>
        private void timer_Event_Tick(object sender, System.EventArgs e)
        {
            try
            {
                if (mEndProcess)
                {
                    stopTimer();
                }
                else if (mIsTimeout)
                {
                    //Timeout時の処理
                    stopTimer();

                    string szMsg = "[ReceiptPrintThread]Receipt Print Timeout!";
                    LogWriter.writeDebugLog(szMsg);

                    mThread.Abort();

                    // 完了イベントを送信する
                    OnCompleteRecieptPrint(new System.EventArgs());
                }
                else
                {
                    mTimerCount++;

                    // Strict comparison: with a timeout of 30, tick 31 sets the flag and tick 32
                    // stops the timer, aborts the worker and raises completion. The timeout path
                    // raises completion, not the error event, and leaves ReceiptResult unchanged.
                    if (mTimeOutValue < mTimerCount)
                    {
                        mIsTimeout = true;
                    }

                }
            }
            catch (Exception lex)
            {

                string szMsg = "[ReceiptPrintThread]Timeout Error!";
                LogWriter.writeDebugLog(szMsg + "\r\n" + lex.ToString());

            }
        }

        private void printReceipt()
        {
            try
            {
                // ファイルがあれば帳票印刷
                if (File.Exists(filePath))
                {
                    Process proc = new Process();

                    // Quoting the path keeps a path with spaces as one argument.
                    proc.StartInfo.Arguments = "\"" + filePath + "\"";
                    proc.StartInfo.CreateNoWindow = true;
                    proc.StartInfo.UseShellExecute = false;
                    // With UseShellExecute false, the executable named in OposPrinterExe is
                    // started directly, not through the shell.
                    proc.StartInfo.FileName = Properties.Settings.Default.OposPrinterExe;
                    proc.Start();

                    // Blocks the worker until the printer program exits, while the timer keeps
                    // counting separately.
                    proc.WaitForExit();
                    int exitCode = proc.ExitCode;

                    LogWriter.writeDebugLog("[ReceiptPrintThread]receipt exitCode:" + exitCode);

                    // OPOSライブラリからのエラーキャッチ
                    // 戻り値が0でない場合はエラー
                    if (Const.Receipt.OPOSPRN_SUCCESS != exitCode)
                    {
                        // On a non-success exit code, it sets the result to false, raises the
                        // error event, stops the timer and returns without raising completion.
                        ReceiptManager.ReceiptResult = false;
                        OnRecieptPrintError(new System.EventArgs(), exitCode);
                        stopTimer();
                        return;
                    }
                    else
                    {
                        // 帳票印刷成功
                        ReceiptManager.ReceiptResult = true;
                    }
                }

                // コンプリートイベント通知
                stopTimer();
                // Reached on success and also when the file does not exist. In the missing-file
                // case, ReceiptResult keeps its previous value.
                OnCompleteRecieptPrint(new System.EventArgs());
                LogWriter.writeDebugLog("[ReceiptPrintThread]PrintReceiptComplete!");
            }
            catch (Exception lex)
            {
                // An exception only logs and sets the result to false; no event is raised, and the
                // timer is not stopped on this path.
                LogWriter.writeDebugLog(lex.ToString());
                ReceiptManager.ReceiptResult = false;
            }
        }

        /// <summary>
        /// ファイル名
        /// </summary>
        public string filePath
        {
            get
            {
                return mFilePath;
            }
            set
            {
                mFilePath = value;
            }
        }

        #region "帳票印刷完了イベント"
        /// <summary>
        ///  帳票印刷完了イベント
        /// </summary>
        public event EventHandler CompleteRecieptPrintEvent;

        /// <summary>
        /// 帳票印刷完了イベント発行
        /// </summary>
        /// <param name="e"> イベントデータ </param>
        protected virtual void OnCompleteRecieptPrint(EventArgs e)
        {
            if (null != CompleteRecieptPrintEvent)
            {
                // Handlers get a null sender and run on whichever thread raises the event: the
                // worker thread, or the timer's thread on timeout.
                CompleteRecieptPrintEvent(null, e);
            }

            LogWriter.writeDebugLog("[ReceiptPrintThread]Print End");
        }
        #endregion

        #region "帳票印刷エラーイベント"

        public event EventHandler RecieptPrintErrorEvent;

        protected virtual void OnRecieptPrintError(EventArgs e, int inExitCode)
        {
            if (null != RecieptPrintErrorEvent)
            {
                RecieptPrintErrorEvent(null, e);
            }

            // The exit code reaches only this log line; handlers receive a plain EventArgs without
            // it.
            LogWriter.writeDebugLog("[ReceiptPrintThread]Print Error!(" + inExitCode.ToString() + ")");
        }

        #endregion

    }

    /// <summary>
    /// アイテム情報データ
    /// </summary>
    public class ItemsData
    {
        /// <summary>
        /// All four values are strings, including the amount and the count, so any number
        /// formatting or parsing is up to the caller.
        /// </summary>
        private string mItemName;       // アイテム名
        private string mItemAmount;     // アイテム合計金額
        private string mItemNum;        // アイテム個数
        private string mItemImage;      // アイテム画像パス

        /// <summary>
        /// アイテム名
        /// </summary>
        public string ItemName
        {
            get
            {
                return mItemName;
            }
            set
            {
                mItemName = value;
            }
        }

        /// <summary>
        /// 合計金額
        /// </summary>
        public string ItemAmount
        {
            get
            {
                return mItemAmount;
            }
            set
            {
                mItemAmount = value;
            }
        }

        /// <summary>
        /// アイテム数
        /// </summary>
        public string ItemNum
        {
            get
            {
                return mItemNum;
            }
            set
            {
                mItemNum = value;
            }
        }

        /// <summary>
        /// アイテム画像パス
        /// </summary>
        public string ItemImage
        {
            get
            {
                return mItemImage;
            }
            set
            {
                mItemImage = value;
            }
        }

    }


}
