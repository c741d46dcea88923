/*
 * Collects given counts per denomination: Load registers the form with EventListener and fills the
 * grid, and OK fills the shared CollectInformation fields, builds a text journal, starts
 * CollectOperation and closes at once with DialogResult.OK without waiting for a result. The coin
 * destination choice appears only when IsCOFBVisible was set before the form is shown.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace POSStandard
{
    /// <summary>
    /// 回収画面。金種ごとの枚数を部分回収する。
    /// 結果はfrmProcessのCollect完了処理がジャーナルに記帳する。
    /// </summary>
    public partial class frmCollect : Form
    {
        private bool mIsCollectAmount = false;
        /// <summary>
        /// Read in Load and on OK; when false the radio buttons are hidden and the exit slot is
        /// used even though rbnCOFB starts checked.
        /// </summary>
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
            lblCoinCollectTo.Text = Properties.Resources.COIN_COLLECT_TO;
            clmDenomi.HeaderText = Properties.Resources.CURRENCY;
            clmQuantity.HeaderText = Properties.Resources.QUANTITY;
            btnOK.Text = Properties.Resources.OK;
            btnCancel.Text = Properties.Resources.CANCEL;
            btnOK.BackColor = Const.ButtonColors.CashoutCollect.OTHER;
            btnCancel.BackColor = Const.ButtonColors.CashoutCollect.OTHER;

            mDenomiList = DenomiGrid.fill(dgvDenomi);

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
            // Commits a pending cell edit so the last typed quantity is read.
            dgvDenomi.EndEdit();
            List<Denomination> collect = DenomiGrid.getNumberDenomi(dgvDenomi, clmQuantity.Index, mDenomiList);
            // Null means the counts were rejected; the form stays open.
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
            // Sizes the Denom array to the row count before the loop fills it.
            CollectInformation.ClsCash.initialize(collect.Count);

            // Rebuilt from scratch on each OK so only this request's lines appear.
            mCollectJournal = "Collect\r\n";
            for (int i = 0; i < collect.Count; i++)
            {
                CollectInformation.ClsCash.Denom[i] = collect[i];
                // Fv is divided by 100 for display: for example Fv 500 with Piece 3 prints 5.00
                // right-aligned in 12 characters, then Cc, then x 3, using the culture's number
                // format.
                mCollectJournal += String.Format(CultureResources.Culture, "{0,12:N2} {1} x {2}\r\n",
                    collect[i].Fv / 100d, collect[i].Cc, collect[i].Piece);
            }

            // Takes no arguments and uses the CollectInformation values set above, so they must be
            // assigned first.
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
    }
}
