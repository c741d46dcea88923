/*
 * Modal dialog that lets the user pick the bill unit or the coin unit for a lock or unlock action.
 * Before showing it, the caller sets the message and passes each unit's door status so that each
 * button shows the opposite action; it may also disable either button. Clicking a unit records its
 * type and closes with DialogResult.OK. Afterwards, getLockUnLockType, getStatus and
 * getLockUnLockTypeString read that choice.
 */
using System;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmLockUnlock : Form
    {
        /// <summary>
        /// Set only by the bill or coin click and left as it was after Cancel, so callers check
        /// DialogResult before reading it.
        /// </summary>
        private int mLockUnlockType;
        private int mBillStatus;
        private int mCoinStatus;
        private string mMessage = string.Empty;

        public frmLockUnlock()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Write-only; the text reaches the label only in Load, so it must be set before the form
        /// is shown.
        /// </summary>
        public string Massage
        {
            set { this.mMessage = value; }
        }

        public void enabledLockUnlockCoinBtn(bool inIsEnable)
        {
            this.btnCoin.Enabled = inIsEnable;
        }

        public void enabledLockUnlockBillBtn(bool inIsEnable)
        {
            this.btnBill.Enabled = inIsEnable;
        }

        /// <summary>
        /// 画面ロード。各文言を挿入する。
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void frmLockUnlock_Load(object sender, EventArgs e)
        {
            // A null message leaves the designer's placeholder text, while an empty one clears the
            // label.
            if (mMessage != null)
            {
                this.lblMessage.Text = mMessage;
            }
        }

        /// <summary>
        /// 紙幣/コイン/取消ボタン押下。
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnBill_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            mLockUnlockType = (int)ConstantManager.LockUnlockType.BILLUNIT;
            this.Close();
        }

        private void btnCoin_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            mLockUnlockType = (int)ConstantManager.LockUnlockType.COINUNIT;
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// 紙幣ロック状態をボタンに反映する
        /// </summary>
        /// <param name="inStatus"></param>
        public void setBillUnitStatus(int inStatus)
        {
            mBillStatus = inStatus;

            // Each button names the opposite action: an unlocked unit shows the lock caption and a
            // locked unit the unlock caption. Any other status blanks the text, but the raw value
            // is still kept for getStatus. Both captions are also keys in ImageSrcData.
            switch (mBillStatus)
            {
                case (int)ConstantManager.UnitDoorStatus.UNLOCK:
                    this.btnBill.Text = Properties.Resources.LOCK_SAFEDOOR;
                    break;
                case (int)ConstantManager.UnitDoorStatus.LOCK:
                    this.btnBill.Text = Properties.Resources.UNLOCK_SAFEDOOR;
                    break;
                default:
                    this.btnBill.Text = "";
                    break;
            }
        }

        /// <summary>
        /// コインロック状態をボタンに反映する
        /// </summary>
        /// <param name="inStatus"></param>
        public void setCoinUnitStatus(int inStatus)
        {
            mCoinStatus = inStatus;

            // Same mapping as setBillUnitStatus, applied to the coin button. It can be called
            // before or after Load, since Load does not touch the button text.
            switch (mCoinStatus)
            {
                case (int)ConstantManager.UnitDoorStatus.UNLOCK:
                    this.btnCoin.Text = Properties.Resources.LOCK_SAFEDOOR;
                    break;
                case (int)ConstantManager.UnitDoorStatus.LOCK:
                    this.btnCoin.Text = Properties.Resources.UNLOCK_SAFEDOOR;
                    break;
                default:
                    this.btnCoin.Text = "";
                    break;
            }
        }

        /// <summary> 取得したLockUnlockTypeを返す（BillUnit/CoinUnit) </summary>
        public int getLockUnLockType()
        {
            return mLockUnlockType;
        }

        /// <summary>
        /// 取得したLockUnlockTypeをメッセージ用の文字列に変換して返す。
        /// </summary>
        /// <returns></returns>
        public string getLockUnLockTypeString()
        {
            string LockUnlockTypeString = "";
            // A type matching neither unit yields an empty string.
            switch (mLockUnlockType)
            {
                case (int)ConstantManager.LockUnlockType.BILLUNIT:
                    LockUnlockTypeString = Properties.Resources.BILLUNITMSG;
                    break;
                case (int)ConstantManager.LockUnlockType.COINUNIT:
                    LockUnlockTypeString = Properties.Resources.COINUNITMSG;
                    break;
            }
            return LockUnlockTypeString;
        }

        /// <summary>
        /// 取得したLockUnlockTypeに応じたStatusを返す（ロック・ロック解除）
        /// </summary>
        /// <returns></returns>
        public int getStatus()
        {
            int status = 0;
            // Returns the stored door status of the chosen unit, that is, the state before the
            // requested action. A type matching neither unit returns 0.
            switch (mLockUnlockType)
            {
                case (int)ConstantManager.LockUnlockType.BILLUNIT:
                    status = mBillStatus;
                    break;
                case (int)ConstantManager.LockUnlockType.COINUNIT:
                    status = mCoinStatus;
                    break;
            }
            return status;
        }

        public int getBillStatus()
        {
            return mBillStatus;
        }

        public int getCoinStatus()
        {
            return mCoinStatus;
        }
    }
}
