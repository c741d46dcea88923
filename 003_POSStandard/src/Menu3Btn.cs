/*
 * Runs button 3 according to MenuBtnManager.NowMenuState. It switches the menu title in the
 * process and admin states, powers the machine down for a reboot in maintenance, confirms and then
 * starts an amount collection in the collect state, and opens the collection and charge report in
 * the report state. Any other state falls through with no action.
 */
using System.Windows.Forms;

namespace POSStandard
{
    /// <summary>
    /// 3番ボタン押下時の処理クラス
    /// </summary>
    class Menu3Btn : MenuBtnBase
    {
        /// <summary>
        /// 3番ボタン押下時の処理
        /// </summary>
        public override void doExecute()
        {
            switch (MenuBtnManager.NowMenuState)
            {
                // トップメニュー画面
                case MenuBtnManager.MenuState.Process:
                    // Hands the Exchange state to the single shared MenuBtnManager; nothing else
                    // is done for this state.
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Exchange);
                    break;

                // 施錠中状態遷移画面
                case MenuBtnManager.MenuState.Admin:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Cashout);
                    break;

                // 終了中状態遷移画面
                case MenuBtnManager.MenuState.Maintenance:
                    MenuBtnManager.GetUniqueInstance().powerControl(Const.PowerControl.TYPE_REBOOT);
                    break;

                // 回収遷移画面
                case MenuBtnManager.MenuState.Collect:
                    // Same flow as Menu4Btn's collect path, but with a different message and
                    // Const.CollectFlag.AMOUNT.
                    frmConfirmCollect objFrm = new frmConfirmCollect();
                    // Set before ShowDialog, so the dialog opens with the current IsVisibleCOFB
                    // setting.
                    objFrm.setCOFBVisible(LockUnlockUnitStatus.IsVisibleCOFB);
                    objFrm.Message = Properties.Resources.COLLECTAMOUNTMSG;
                    // The dialog is modal, so the code below runs only after it closes and then
                    // reads its result.
                    objFrm.ShowDialog();

                    // [回収]ボタンが押された場合
                    if (DialogResult.OK == objFrm.DialogResult)
                    {
                        // Set collecting transportation destination.
                        CollectInformation.OptionType = objFrm.getTransportDestination();

                        // The information of IF Cassette collected is set.
                        CollectInformation.IFCassetteType = objFrm.getIFCassetteCollect();

                        // 回収金額参照処理を行う
                        MenuBtnManager.GetUniqueInstance().collect(Const.CollectFlag.AMOUNT);
                    }
                    break;

                // 帳票遷移画面
                case MenuBtnManager.MenuState.Report:
                    // The report form picks its layout from ReportFileName during its own Load, so
                    // the name must be set before ShowDialog.
                    frmReport objForm = new frmReport();

                    //帳票画面
                    objForm.ReportFileName = "CollectChargeReport";
                    objForm.ShowDialog();
                    break;
            }
        }
    }
}
