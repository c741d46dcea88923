/*
 * Runs the eighth menu button as a back or exit key, chosen by the current menu state. From
 * Process it asks before exiting the application. Function, Admin and Maintenance step back to a
 * higher menu, and Collect, Cashout and Report return to Admin. In Charge and Exchange it cancels
 * the running replenishment or cash-in through the manager instead of changing the title.
 */
using POSStandard;
using System.Windows.Forms;

namespace POSStandard
{
    class Menu8Btn : MenuBtnBase
    {
        public override void doExecute()
        {
            switch (MenuBtnManager.NowMenuState)
            {
                case MenuBtnManager.MenuState.Process:
                    frmConfirm confirm = new frmConfirm();
                    confirm.Message = POSStandard.Properties.Resources.EXITMSG;
                    // The application exits only after an OK result from the confirmation dialog.
                    if (DialogResult.OK == confirm.ShowDialog())
                    {
                        MenuBtnManager.GetUniqueInstance().exitApplication();
                    }
                    
                    break;

                case MenuBtnManager.MenuState.Function:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Process);
                    break;
                case MenuBtnManager.MenuState.Admin:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Function);
                    break;
                case MenuBtnManager.MenuState.Maintenance:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Function);
                    break;
                case MenuBtnManager.MenuState.Collect:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                    break;
                case MenuBtnManager.MenuState.Charge:
                    // In Charge the button cancels the replenishment and does not change the menu
                    // title directly.
                    MenuBtnManager.GetUniqueInstance().cancelReplenishmentFromEntrance();
                    break;
                case MenuBtnManager.MenuState.Cashout:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                    break;
                case MenuBtnManager.MenuState.Report:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                    break;
                case MenuBtnManager.MenuState.Exchange:
                    // In Exchange the button cancels the cash-in and does not change the menu
                    // title directly.
                    MenuBtnManager.GetUniqueInstance().cancelCashin();
                    break;
                // Any other state, including any added later, is ignored.
                default:
                    break;
            }
        }
    }
}
