using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace POSStandard
{
    /// <summary>
    /// 回収画面。金種ごとの枚数、または金額（CommonUtility.calcLCVで金種に割当）を部分回収する。
    /// 結果はfrmProcessのCollect完了処理がジャーナルに記帳する。
    /// </summary>
    public partial class frmCollect : Form
    {
        private bool mIsCollectAmount = false;
        private bool mIsCOFBVisible = false;
        private string mCollectJournal = string.Empty;
        /// <summary>回収可能在高（画面の行と同じ順）</summary>
        private List<Denomination> mDenomiList = new List<Denomination>();

        public frmCollect()
        {
            InitializeComponent();
        }

        /// <summary>
        /// true: 金額指定、false: 枚数指定
        /// </summary>
        public bool IsCollectAmount
        {
            set { mIsCollectAmount = value; }
        }

        /// <summary>
        /// 硬貨の回収先（COFB/出金口）を選べるか
        /// </summary>
        public bool IsCOFBVisible
        {
            set { mIsCOFBVisible = value; }
        }

        /// <summary>
        /// 回収要求の内容
        /// </summary>
        public string CollectJournal
        {
            get { return mCollectJournal; }
        }

        private void frmCollect_Load(object sender, EventArgs e)
        {
            EventListener.GetInstance().FrmCollect = this;

            lblTitle.Text = Properties.Resources.COLLECT;
            lblAmount.Text = Properties.Resources.AMOUNT;
            lblCoinCollectTo.Text = Properties.Resources.COIN_COLLECT_TO;
            clmDenomi.HeaderText = Properties.Resources.CURRENCY;
            clmQuantity.HeaderText = Properties.Resources.QUANTITY;
            btnOK.Text = Properties.Resources.OK;
            btnCancel.Text = Properties.Resources.CANCEL;
            btnOK.BackColor = Const.ButtonColors.CashoutCollect.OTHER;
            btnCancel.BackColor = Const.ButtonColors.CashoutCollect.OTHER;

            mDenomiList = InventoryInformation.getInventoryType4Denomi(Properties.Settings.Default.MainCurrency);
            mDenomiList.Sort(new MultiKeyComp<Denomination>(
                (x, y) => x.Cc.CompareTo(y.Cc),
                (x, y) => y.Fv.CompareTo(x.Fv),
                (x, y) => x.Devid.CompareTo(y.Devid)));
            for (int i = 0; i < mDenomiList.Count; i++)
            {
                dgvDenomi.Rows.Add(String.Format(CultureResources.Culture, "{0:N2} {1}", mDenomiList[i].Fv / 100d, mDenomiList[i].Cc),
                    mDenomiList[i].Piece.ToString(), "0");
            }

            lblAmount.Visible = mIsCollectAmount;
            tbAmount.Visible = mIsCollectAmount;
            clmQuantity.ReadOnly = mIsCollectAmount;
            clmQuantity.MaxInputLength = Const.CashoutMax.NUMBER_MAX_LENGTH;

            lblCoinCollectTo.Visible = mIsCOFBVisible;
            rbnCOFB.Visible = mIsCOFBVisible;
            rbnExit.Visible = mIsCOFBVisible;
        }

        private void frmCollect_FormClosed(object sender, FormClosedEventArgs e)
        {
            EventListener.GetInstance().FrmCollect = null;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            dgvDenomi.EndEdit();
            List<Denomination> collect = mIsCollectAmount ? getAmountDenomi() : getNumberDenomi();
            if (null == collect)
            {
                return;
            }

            // Partial collection of the given counts; coins go to the COFB only when it was chosen.
            CollectInformation.ClsCash.Type = 5;
            CollectInformation.PartialType = Const.Collect.PARTIAL_TYPE_CASH;
            CollectInformation.MixType = Const.Collect.MIX_TYPE_OFF;
            CollectInformation.IFCassetteType = Const.CollectIFCassette.NOT_COLLECT;
            CollectInformation.OptionType = (mIsCOFBVisible && rbnCOFB.Checked)
                ? Const.Collect.OPTION_TYPE_CASSETTE : Const.Collect.OPTION_TYPE_EXITSLOT;
            CollectInformation.ClsCash.initialize(collect.Count);

            mCollectJournal = "Collect\r\n";
            for (int i = 0; i < collect.Count; i++)
            {
                CollectInformation.ClsCash.Denom[i] = collect[i];
                mCollectJournal += String.Format(CultureResources.Culture, "{0,12:N2} {1} x {2}\r\n",
                    collect[i].Fv / 100d, collect[i].Cc, collect[i].Piece);
            }

            WebService.Instance.CollectOperation();
            MenuBtnManager.IsInventory = true;

            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// 枚数指定：入力された枚数を在高と照合して回収金種を作る
        /// </summary>
        /// <returns>回収金種、入力エラーの場合null</returns>
        private List<Denomination> getNumberDenomi()
        {
            List<Denomination> collect = new List<Denomination>();
            for (int i = 0; i < mDenomiList.Count; i++)
            {
                int piece;
                string text = Convert.ToString(dgvDenomi.Rows[i].Cells[clmQuantity.Index].Value);
                if (!int.TryParse(text, out piece) || piece < 0)
                {
                    showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                    return null;
                }
                if (piece > mDenomiList[i].Piece)
                {
                    showMessage(Properties.Resources.ALERT_OVER_NUMBER);
                    return null;
                }
                if (0 < piece)
                {
                    collect.Add(newDenomi(mDenomiList[i], piece));
                }
            }
            if (0 == collect.Count)
            {
                showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                return null;
            }
            return collect;
        }

        /// <summary>
        /// 金額指定：金額をcalcLCVで金種に割り当て、結果を画面に表示する
        /// </summary>
        /// <returns>回収金種、入力エラーまたは割当不可の場合null</returns>
        private List<Denomination> getAmountDenomi()
        {
            double amount = CommonUtility.getDoubleTextValue(tbAmount.Text);
            if (0 >= amount)
            {
                showMessage(Properties.Resources.ALERT_INPUT_NUMBER);
                return null;
            }

            List<Denomination> result = new List<Denomination>();
            long rest = CommonUtility.calcLCV(Properties.Settings.Default.MainCurrency, (long)Math.Round(amount * 100d),
                new List<Denomination>(mDenomiList), ref result);
            if (0 != rest)
            {
                showMessage(Properties.Resources.ALERT_OVER_AMOUNT);
                return null;
            }

            List<Denomination> collect = new List<Denomination>();
            for (int i = 0; i < mDenomiList.Count; i++)
            {
                int piece = 0;
                for (int j = 0; j < result.Count; j++)
                {
                    if (result[j].Fv == mDenomiList[i].Fv && result[j].Devid == mDenomiList[i].Devid)
                    {
                        piece = result[j].Piece;
                    }
                }
                dgvDenomi.Rows[i].Cells[clmQuantity.Index].Value = piece.ToString();
                if (0 < piece)
                {
                    collect.Add(newDenomi(mDenomiList[i], piece));
                }
            }
            return collect;
        }

        private Denomination newDenomi(Denomination inStock, int inPiece)
        {
            Denomination denomi = new Denomination();
            denomi.putData(inStock.Cc, inStock.Fv, inStock.Revision, inPiece, inStock.Devid);
            return denomi;
        }

        private void showMessage(string inMessage)
        {
            frmMessage dlg = new frmMessage();
            dlg.Message = inMessage;
            dlg.ShowDialog();
        }
    }
}
