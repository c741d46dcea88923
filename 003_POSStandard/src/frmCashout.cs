/*
 * Dispenses cash either as per-denomination counts typed into the grid or as one amount that
 * DenomiGrid splits into denominations, then sends the request through WebService and waits for
 * CompleteCashout. EventListener reports heartbeat state to the form while it is open. The
 * completion handler re-enables the controls on failure, or on success builds CashoutJournal and
 * closes with DialogResult.OK.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using POSStandard.glory.lantafen;

namespace POSStandard
{
    /// <summary>
    /// 現金払出画面。金種ごとの枚数、または金額（CommonUtility.calcLCVで金種に割当）を払い出す。
    /// </summary>
    public partial class frmCashout : Form
    {
        /// <summary>
        /// Read in Load and on OK, so it must be set before the form is shown.
        /// </summary>
        private bool mIsCashoutAmount = false;
        private string mCashoutJournal = string.Empty;
        /// <summary>
        /// Starts true like frmProcess; EventListener clears it when heartbeats stop.
        /// </summary>
        private bool mIsHeartBeatReceived = true;
        /// <summary>払出可能在高（画面の行と同じ順）</summary>
        private List<Denomination> mDenomiList = new List<Denomination>();

        public frmCashout()
        {
            InitializeComponent();
        }

        /// <summary>
        /// true: 金額指定、false: 枚数指定
        /// </summary>
        public bool IsCashoutAmount
        {
            set { mIsCashoutAmount = value; }
        }

        /// <summary>
        /// 払出完了時の取引ジャーナル
        /// </summary>
        public string CashoutJournal
        {
            get { return mCashoutJournal; }
        }

        /// <summary>
        /// Invoke runs the flag update on the form's UI thread; before the window handle exists the
        /// call does nothing.
        /// </summary>
        public void receiveHeartBeat()
        {
            if (this.IsHandleCreated)
            {
                this.Invoke(new MethodInvoker(delegate { mIsHeartBeatReceived = true; }));
            }
        }

        public void lostHeartBeat()
        {
            if (this.IsHandleCreated)
            {
                this.Invoke(new MethodInvoker(delegate { mIsHeartBeatReceived = false; }));
            }
        }

        private void frmCashout_Load(object sender, EventArgs e)
        {
            EventListener.GetInstance().FrmCashout = this;

            lblTitle.Text = Properties.Resources.CASHOUT;
            lblReason.Text = Properties.Resources.REASON;
            lblAmount.Text = Properties.Resources.DISPENSE_AMOUNT;
            clmDenomi.HeaderText = Properties.Resources.CURRENCY;
            clmQuantity.HeaderText = Properties.Resources.QUANTITY;
            btnOK.Text = Properties.Resources.OK;
            btnCancel.Text = Properties.Resources.CANCEL;
            btnOK.BackColor = Const.ButtonColors.CashoutCollect.OTHER;
            btnCancel.BackColor = Const.ButtonColors.CashoutCollect.OTHER;

            mDenomiList = DenomiGrid.fill(dgvDenomi);

            // 金額指定では枚数は計算結果の表示だけ
            lblAmount.Visible = mIsCashoutAmount;
            tbAmount.Visible = mIsCashoutAmount;
            clmQuantity.ReadOnly = mIsCashoutAmount;
            clmQuantity.MaxInputLength = Const.CashoutMax.NUMBER_MAX_LENGTH;
        }

        private void frmCashout_FormClosed(object sender, FormClosedEventArgs e)
        {
            EventListener.GetInstance().FrmCashout = null;
            // Also removed here so a late completion does not reach the closed form; removing an
            // unattached handler has no effect.
            WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // The flag starts true, so OK works until lostHeartBeat is first reported.
            if (!mIsHeartBeatReceived)
            {
                showMessage(Properties.Resources.ERROR_DURING_HEARTBEAT_LOST);
                return;
            }

            // Commits a cell still being edited so its value is included in what is read next.
            dgvDenomi.EndEdit();
            List<Denomination> payout = mIsCashoutAmount ? getAmountDenomi() : DenomiGrid.getNumberDenomi(dgvDenomi, clmQuantity.Index, mDenomiList);
            // Null means the input was rejected; nothing is sent and the controls stay enabled.
            if (null == payout)
            {
                return;
            }

            WebService.CashoutRequestInformation info = new WebService.CashoutRequestInformation();
            info.ClsCash.Type = Const.CashType.CASH_OUT;
            info.ClsCash.initialize(payout.Count);
            for (int i = 0; i < payout.Count; i++)
            {
                info.ClsCash.Denom[i] = payout[i];
            }

            // Disabled while the request is pending; only a failed completion re-enables them, and
            // success closes the form.
            enableControls(false);
            // Subscribed per request and removed in the handler, so pressing OK after a failure
            // does not stack handlers.
            WebService.Instance.CompleteCashout += new EventHandler(clsWebService_CompleteCashout);
            WebService.Instance.CashoutOperation(info);
            // Set as soon as the request is issued, whatever result follows.
            MenuBtnManager.IsInventory = true;
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// 金額指定：金額をcalcLCVで金種に割り当て、結果を画面に表示する
        /// </summary>
        /// <returns>払出金種、入力エラーまたは払出不可の場合null</returns>
        private List<Denomination> getAmountDenomi()
        {
            double amount = CommonUtility.getDoubleTextValue(tbAmount.Text);
            // Each character of the decimal separator is a split point.
            string[] parts = tbAmount.Text.Trim().Split(CultureResources.Culture.NumberFormat.NumberDecimalSeparator.ToCharArray());
            // For example, with '.' as separator and a limit of 2, '12.345' splits into '12' and
            // '345' and is refused; text without a separator gives one part and skips the digit
            // check.
            if (0 >= amount || (2 == parts.Length && Const.CashoutMax.DECIMAL_PART_MAX_LENGTH < parts[1].Length))
            {
                showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                return null;
            }
            if (Const.CashoutMax.CASHOUT_AMOUNT_MAX < amount)
            {
                showMessage(Properties.Resources.ALERT_OVER_AMOUNT);
                return null;
            }

            List<Denomination> denomi = DenomiGrid.getAmountDenomi(dgvDenomi, clmQuantity.Index, mDenomiList, amount);
            // btnOK_Click sends nothing when this returns null.
            if (null == denomi)
            {
                showMessage(Properties.Resources.CANNOT_CASHOUT_MSG);
            }
            return denomi;
        }

        /// <summary>
        /// 払出完了。成功なら取引ジャーナルを作ってOKで閉じる。
        /// </summary>
        private void clsWebService_CompleteCashout(object sender, EventArgs e)
        {
            // Detached first so every exit path below leaves the event unsubscribed.
            WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);

            // The result is read from the sender, so the event must come from the WebService
            // instance holding it.
            CashoutResponseType response = ((WebService)sender).clsCashoutResInfo.response;
            if (null == response)
            {
                string strDebugMessage = "Cashout Response is null!";
                LogWriter.writeDebugLog(strDebugMessage);
                showMessage(strDebugMessage);
                enableControls(true);
                return;
            }

            LogWriter.writeOperationLog("Cashout Operation result:" + response.result);
            // Only "0" counts as success; any other code is shown with its text and the form stays
            // open for retry.
            if ("0" != response.result)
            {
                showMessage(Properties.Resources.ERROR_CASHOUT + "(" + response.result + ")\r\n\r\n"
                    + CommonUtility.getResultText(response.result));
                enableControls(true);
                return;
            }

            // Built from the cash reported in the response, not the requested payout, plus the
            // typed reason.
            mCashoutJournal = Journal.getCashoutJournal(response.Cash, tbReason.Text);
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void enableControls(bool inEnable)
        {
            btnOK.Enabled = inEnable;
            btnCancel.Enabled = inEnable;
            dgvDenomi.Enabled = inEnable;
            tbAmount.Enabled = inEnable;
            tbReason.Enabled = inEnable;
        }

        private void showMessage(string inMessage)
        {
            frmMessage dlg = new frmMessage();
            dlg.Message = inMessage;
            dlg.ShowDialog();
        }
    }
}
