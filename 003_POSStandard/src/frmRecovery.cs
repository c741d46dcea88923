/*
 * Shows an error code and a recovery image taken from EventError, and lets the operator either
 * close the form or start a reset. Reset subscribes to the CompleteReset event of the WebService
 * singleton and then calls ResetOperation. The completion handler reports any failure,
 * unsubscribes and closes the form. After the form closes, IsReset tells the caller whether a
 * reset was requested and not refused by a non-zero result.
 */
using System;
using System.Drawing;
using System.IO;
using System.Net;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmRecovery : Form
    {
        /// <summary>
        /// True from a Reset click until a result other than "0" arrives. A null response or an
        /// exception in the handler leaves it true, and Close sets it false.
        /// </summary>
        private bool mIsReset;

        /// <summary>
        /// 初期化
        /// </summary>
        public frmRecovery()
        {
            InitializeComponent();
        }

        public bool IsReset
        {
            get { return mIsReset; }
        }

        #region フォームイベント

        /// <summary>
        /// フォーム起動時
        /// </summary>
        private void frmRecovery_Load(object sender, EventArgs e)
        {
            // Cleared on every load, so a reused form starts as not reset.
            mIsReset = false;

            try
            {
                //エラーコードを受け取る
                if (null != EventError.ErrorCode)
                {
                    // Without an error code, the designer placeholder text stays.
                    lblErrorCode.Text = EventError.ErrorCode;
                }

                //エラー画像を受け取る
                //null or Emptyなら処理しない
                if (null != EventError.RecoveryURL && String.Empty != EventError.RecoveryURL)
                {
                    //基点ディレクトリ
                    String tDir = System.IO.Directory.GetCurrentDirectory();

                    //保存するファイルパス
                    String tFileName = Path.Combine(tDir, "recovery.gif");

                    //Webクラスの作成
                    WebClient tWC = new System.Net.WebClient();

                    //指定したURL先の画像を指定したファイルに保存
                    tWC.DownloadFile(EventError.RecoveryURL, tFileName);

                    //Webクラスの破棄
                    tWC.Dispose();

                    //ファイルを読み込んでImageクラスを作成し、Picture表示
                    pbRecovery.Image = Image.FromFile(tFileName);
                }
            }
            catch(Exception ex)
            {
                // Append error in event log
                string message = Properties.Resources.ERROR_LOADED;
                // A failure in the download or the image load is shown and logged, and the form
                // stays open without an image.
                frmMessage objFrm = new frmMessage();
                objFrm.Message = message;
                objFrm.ShowDialog();
                LogWriter.writeDebugLog(message + "\r\n" + ex.ToString());
            }
        }

        /// <summary>
        /// Resetボタンハンドラ
        /// </summary>
        private void btnReset_Click(object sender, EventArgs e)
        {
            try
            {
                // Set before the asynchronous call, so IsReset is already true when the completion
                // handler runs.
                mIsReset = true;

                pbRecovery.Enabled = false;
                // Disabling the button stops a second click from adding another CompleteReset
                // handler.
                btnReset.Enabled = false;

                MenuBtnManager.GetUniqueInstance().processImgChange(true);

                // Resetの完了
                WebService.Instance.CompleteReset += new EventHandler(clsWebService_CompleteReset);

                // Resetの実行
                WebService.Instance.ResetOperation();

            }
            catch (Exception ex)
            {
                //エラーをログに出力
                LogWriter.writeDebugLog(ex.ToString());
            }
        }

        /// <summary>
        /// Closeボタンハンドラ
        /// </summary>
        private void btnClose_Click(object sender, EventArgs e)
        {
            try
            {
                // Closing without a reset result counts as no reset.
                mIsReset = false;
                pbRecovery.Enabled = false;
                // A reset that never answered leaves its handler on the singleton; it goes with the form.
                WebService.Instance.CompleteReset -= new EventHandler(clsWebService_CompleteReset);
                Close();
            }
            catch (Exception ex)
            {
                //エラーをログに出力
                LogWriter.writeDebugLog(ex.ToString());
            }
        }

        /// <summary>
        /// Reset完了ハンドラ
        /// </summary>
        private void clsWebService_CompleteReset(object sender, System.EventArgs e)
        {
            try
            {
                // The sender is the WebService that raised the event. A null response is only
                // reported, and IsReset stays true.
                if (((WebService)sender).clsResetResInfo.response == null)
                {
                    String message = "Reset Response is null!";
                    LogWriter.writeDebugLog(message);
                    frmMessage objFrm = new frmMessage();
                    objFrm.Message = message;
                    objFrm.ShowDialog();
                }
                else
                {
                    string result = ((WebService)sender).clsResetResInfo.response.result;

                    LogWriter.writeOperationLog("Reset Operation result:" + result);

                    // "0" is success and needs no message. Any other code clears IsReset and shows
                    // the text that CommonUtility.getResultText returns for that code.
                    if ("0" != result)
                    {
                        mIsReset = false;
                        string message = Properties.Resources.ERROR_RESET + "\r\n\r\n";
                        message = message + CommonUtility.getResultText(result);
                        frmMessage objFrm = new frmMessage();
                        objFrm.Message = message;
                        objFrm.ShowDialog();
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string message = Properties.Resources.ERROR_RESET + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFrm = new frmMessage();
                objFrm.Message = message;
                objFrm.ShowDialog();
            }
            finally
            {
                // Runs on every outcome, so once a completion arrives the handler is detached and
                // the form closes.
                WebService.Instance.CompleteReset -= new EventHandler(clsWebService_CompleteReset);
                Close();
            }
        }
        #endregion
    }
}
