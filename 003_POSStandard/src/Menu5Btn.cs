/*
 * Handles menu button 5, which does different things depending on the current menu state. On the
 * top menu it toggles the stock display. On the admin menu it opens the lock/unlock dialog,
 * preloaded with each unit's door state and button availability. When the user confirms, it
 * records the chosen unit and sends either a lock or an unlock request for it.
 */
using System.Windows.Forms;

namespace POSStandard
{
    /// <summary>
    /// 5番ボタン押下時の処理クラス
    /// </summary>
    class Menu5Btn : MenuBtnBase
    {
        /// <summary>
        /// 5番ボタン押下時の処理
        /// </summary>
        public override void doExecute()
        {
            // States other than Process and Admin fall through the switch with no action.
            switch (MenuBtnManager.NowMenuState)
            {
                // トップメニュー画面：在高表示の切り替え
                case MenuBtnManager.MenuState.Process:
                    MenuBtnManager.GetUniqueInstance().dispInventory();
                    break;

                // 管理画面：金庫扉のロック/ロック解除
                case MenuBtnManager.MenuState.Admin:
                    {
                        frmLockUnlock objFrm = new frmLockUnlock();
                        objFrm.Massage = Properties.Resources.LOCKUNITINFO;
                        // The boolean unlock flags are mapped to UnitDoorStatus values, which is
                        // the form the dialog takes.
                        objFrm.setBillUnitStatus(LockUnlockUnitStatus.IsUnlockBill
                            ? (int)ConstantManager.UnitDoorStatus.UNLOCK : (int)ConstantManager.UnitDoorStatus.LOCK);
                        objFrm.setCoinUnitStatus(LockUnlockUnitStatus.IsUnlockCoin
                            ? (int)ConstantManager.UnitDoorStatus.UNLOCK : (int)ConstantManager.UnitDoorStatus.LOCK);
                        objFrm.enabledLockUnlockBillBtn(LockUnlockUnitStatus.IsEnabledLockUnlockBill);
                        objFrm.enabledLockUnlockCoinBtn(LockUnlockUnitStatus.IsEnabledLockUnlockCoin);
                        // Modal, so the code below runs only after the dialog has closed.
                        objFrm.ShowDialog();

                        // Any other result leaves the queue untouched and sends no request.
                        if (DialogResult.OK == objFrm.DialogResult)
                        {
                            // The completion handlers take the unit back out of this queue to
                            // update its lock flag.
                            int unit = objFrm.getLockUnLockType();
                            // Queued before the request is sent, so the entry is already present
                            // whenever the completion is handled.
                            LockUnlockEventQue.addInt(unit);

                            // The button offers the opposite of the unit's present state.
                            if ((int)ConstantManager.UnitDoorStatus.LOCK == objFrm.getStatus())
                            {
                                MenuBtnManager.GetUniqueInstance().unLockSafedoor(unit);
                            }
                            else
                            {
                                MenuBtnManager.GetUniqueInstance().lockSafedoor(unit);
                            }
                        }
                    }
                    break;
            }
        }
    }
}
