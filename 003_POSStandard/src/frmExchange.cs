/*
 * Lets the operator choose, during a deposit, which denominations and how many pieces to pay back,
 * and pays them out once they add up to the deposited amount. Load fills a grid from the
 * dispensable inventory and registers the form with EventListener, whose thread calls
 * setDepositStatusChange so the totals follow the deposit. The OK button ends the cash-in. Its
 * completion handler sends a payout of the chosen pieces, and the payout handler builds
 * ExchangeJournal and closes the form with OK. Any failure closes the form with Cancel, and both
 * service handlers are detached when the form closes.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using POSStandard.glory.lantafen;

namespace POSStandard
{
    /// <summary>
    /// 両替画面（両替パターンを使わない場合）。入金中に払い出す金種と枚数を選び、
    /// 入金額と一致したら入金を終了して払い出す。
    /// </summary>
    public partial class frmExchange : Form
    {
        /// <summary>
        /// Stays empty unless the payout succeeds, so callers should read ExchangeJournal only
        /// after DialogResult.OK.
        /// </summary>
        private string mExchangeJournal = string.Empty;
        /// <summary>払出可能在高（画面の行と同じ順）</summary>
        private List<Denomination> mDenomiList = new List<Denomination>();
        /// <summary>選ばれた払出金種</summary>
        private List<Denomination> mDispenseList = new List<Denomination>();

        public frmExchange()
        {
            InitializeComponent();
        }

        /// <summary>
        /// 払出完了時の取引ジャーナル
        /// </summary>
        public string ExchangeJournal
        {
            get { return mExchangeJournal; }
        }

        /// <summary>
        /// 入金額の変化（EventListenerのスレッドから呼ばれる）
        /// </summary>
        public void setDepositStatusChange()
        {
            // Invoke needs a window handle, so an update that arrives before Load or after the
            // handle is gone is skipped. Invoke also blocks the listener thread until dispAmount
            // has run on the UI thread.
            if (this.IsHandleCreated)
            {
                this.Invoke(new MethodInvoker(dispAmount));
            }
        }

        private void frmExchange_Load(object sender, EventArgs e)
        {
            // frmExchange_FormClosed undoes this registration, so the listener stops calling a
            // closed form.
            EventListener.GetInstance().FrmExchange = this;

            lblTitle.Text = Properties.Resources.EXCHANGE;
            lblDeposit.Text = Properties.Resources.DEPOSIT_AMOUNT;
            lblDispense.Text = Properties.Resources.DISPENSE_AMOUNT;
            lblDifference.Text = Properties.Resources.DIFFERENCE;
            clmDenomi.HeaderText = Properties.Resources.CURRENCY;
            clmQuantity.HeaderText = Properties.Resources.QUANTITY;
            btnOK.Text = Properties.Resources.END_EXCHANGE;
            btnCancel.Text = Properties.Resources.CANCEL;
            btnOK.BackColor = Const.ButtonColors.Exchange.OTHER;
            btnCancel.BackColor = Const.ButtonColors.Exchange.OTHER;

            mDenomiList = InventoryInformation.getInventoryType4Denomi(Properties.Settings.Default.MainCurrency);
            // The list is sorted by currency ascending, then face value descending, then device id
            // ascending. Grid rows are added in this same order, so row i always describes
            // mDenomiList[i], and dispAmount and btnOK_Click depend on that index match.
            mDenomiList.Sort(new MultiKeyComp<Denomination>(
                (x, y) => x.Cc.CompareTo(y.Cc),
                (x, y) => y.Fv.CompareTo(x.Fv),
                (x, y) => x.Devid.CompareTo(y.Devid)));
            for (int i = 0; i < mDenomiList.Count; i++)
            {
                // Face values are held in hundredths, so Fv 1000 shows as "10.00" followed by the
                // currency code. The second cell is the stock piece count, and the third, the
                // editable quantity, starts at "0".
                dgvDenomi.Rows.Add(String.Format(CultureResources.Culture, "{0:N2} {1}", mDenomiList[i].Fv / 100d, mDenomiList[i].Cc),
                    mDenomiList[i].Piece.ToString(), "0");
            }
            clmQuantity.MaxInputLength = Const.CashoutMax.NUMBER_MAX_LENGTH;

            dispAmount();
        }

        private void frmExchange_FormClosed(object sender, FormClosedEventArgs e)
        {
            EventListener.GetInstance().FrmExchange = null;
            WebService.Instance.CompleteEndCashin -= new EventHandler(clsWebService_CompleteEndCashin);
            WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);
        }

        private void dgvDenomi_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            dispAmount();
        }

        /// <summary>
        /// 入金額・払出額・差額を表示する
        /// </summary>
        private void dispAmount()
        {
            // Both amounts are in hundredths. A cell that is not a whole number adds nothing, so a
            // half-typed value leaves the total short. Example: 2 pieces of Fv 1000 and 1 of Fv
            // 500 give dispense 2500, shown as 25.00, and with a deposit of 3000 the difference
            // shows as 5.00.
            double deposit = Math.Round(StatusChangeEvent.Amount);
            double dispense = 0d;
            for (int i = 0; i < dgvDenomi.Rows.Count; i++)
            {
                int piece;
                if (int.TryParse(Convert.ToString(dgvDenomi.Rows[i].Cells[clmQuantity.Index].Value), out piece))
                {
                    dispense += (double)mDenomiList[i].Fv * piece;
                }
            }
            tbDeposit.Text = String.Format(CultureResources.Culture, "{0:N2}", deposit / 100d);
            tbDispense.Text = String.Format(CultureResources.Culture, "{0:N2}", dispense / 100d);
            tbDifference.Text = String.Format(CultureResources.Culture, "{0:N2}", (deposit - dispense) / 100d);
        }

        /// <summary>
        /// 両替終了ボタン。払出額が入金額と一致したら入金を終了する。
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Commits the cell still being edited, so a quantity typed without leaving the cell is
            // counted.
            dgvDenomi.EndEdit();

            double dispense = 0d;
            mDispenseList = new List<Denomination>();
            for (int i = 0; i < mDenomiList.Count; i++)
            {
                int piece;
                // Each row must hold a whole number from zero up to its stock. The first bad row
                // shows a message and stops the click, which leaves mDispenseList partly filled
                // until the next click rebuilds it.
                if (!int.TryParse(Convert.ToString(dgvDenomi.Rows[i].Cells[clmQuantity.Index].Value), out piece) || piece < 0)
                {
                    showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                    return;
                }
                if (piece > mDenomiList[i].Piece)
                {
                    showMessage(Properties.Resources.ALERT_OVER_NUMBER);
                    return;
                }
                if (0 < piece)
                {
                    // A new Denomination carries the chosen count, so the inventory entry keeps
                    // its stock count in Piece.
                    Denomination denomi = new Denomination();
                    denomi.putData(mDenomiList[i].Cc, mDenomiList[i].Fv, mDenomiList[i].Revision, piece, mDenomiList[i].Devid);
                    mDispenseList.Add(denomi);
                    dispense += (double)mDenomiList[i].Fv * piece;
                }
            }

            // The total must be non-zero and exactly equal to the rounded deposit. Example: a
            // deposit of 1000 with 500 x 2 passes, while 500 x 1, or nothing chosen, shows the
            // mismatch message.
            if (0 == dispense || Math.Round(StatusChangeEvent.Amount) != dispense)
            {
                showMessage(Properties.Resources.ERROR_EXCHANGE_NOT_MATCH);
                return;
            }

            // Controls stay disabled while the requests run, and a completion handler closes the
            // form. The handler is attached before the request is sent so the reply is not missed.
            enableControls(false);
            WebService.Instance.CompleteEndCashin += new EventHandler(clsWebService_CompleteEndCashin);
            WebService.Instance.EndCashinOperation();
        }

        /// <summary>
        /// 取消ボタン。入金を取り消す（返却と記帳はfrmProcessの取消完了処理が行う）。
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // The form closes at once, without waiting for the cancel reply.
            WebService.Instance.CashinCancelOperation();
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// 入金終了完了。成功なら選んだ金種を払い出す。
        /// frmProcessの入金終了処理が入金の記帳とエラー表示を行う。
        /// </summary>
        private void clsWebService_CompleteEndCashin(object sender, EventArgs e)
        {
            // Detached first, so a later EndCashin reply does not reach this handler again.
            WebService.Instance.CompleteEndCashin -= new EventHandler(clsWebService_CompleteEndCashin);

            EndCashinResponseType response = ((WebService)sender).clsEndCashinResInfo.response;
            // A null response, or any result other than "0", closes the form with Cancel and sends
            // no payout.
            if (null == response || "0" != response.result)
            {
                this.DialogResult = DialogResult.Cancel;
                this.Close();
                return;
            }

            WebService.CashoutRequestInformation info = new WebService.CashoutRequestInformation();
            info.ClsCash.Type = Const.CashType.CASH_OUT;
            // The request holds one entry per chosen denomination, copied in mDispenseList order.
            info.ClsCash.initialize(mDispenseList.Count);
            for (int i = 0; i < mDispenseList.Count; i++)
            {
                info.ClsCash.Denom[i] = mDispenseList[i];
            }

            // Attached before CashoutOperation so the reply is caught. frmExchange_FormClosed also
            // detaches it if the form closes first.
            WebService.Instance.CompleteCashout += new EventHandler(clsWebService_CompleteCashout);
            WebService.Instance.CashoutOperation(info);
            MenuBtnManager.IsInventory = true;
        }

        /// <summary>
        /// 払出完了。成功なら取引ジャーナルを作ってOKで閉じる。
        /// </summary>
        private void clsWebService_CompleteCashout(object sender, EventArgs e)
        {
            WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);

            CashoutResponseType response = ((WebService)sender).clsCashoutResInfo.response;
            if (null == response)
            {
                string strDebugMessage = "Cashout Response is null!";
                LogWriter.writeDebugLog(strDebugMessage);
                showMessage(strDebugMessage);
                this.DialogResult = DialogResult.Cancel;
                this.Close();
                return;
            }

            LogWriter.writeOperationLog("Cashout Operation result:" + response.result);
            if ("0" != response.result)
            {
                showMessage(Properties.Resources.ERROR_CASHOUT + "(" + response.result + ")\r\n\r\n"
                    + CommonUtility.getResultText(response.result));
                this.DialogResult = DialogResult.Cancel;
                this.Close();
                return;
            }

            // The journal is built from the Cash block in the reply, not from mDispenseList.
            mExchangeJournal = Journal.getExchangeDispenseJournal(response.Cash);
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void enableControls(bool inEnable)
        {
            btnOK.Enabled = inEnable;
            btnCancel.Enabled = inEnable;
            dgvDenomi.Enabled = inEnable;
        }

        private void showMessage(string inMessage)
        {
            frmMessage dlg = new frmMessage();
            dlg.Message = inMessage;
            dlg.ShowDialog();
        }
    }
}
