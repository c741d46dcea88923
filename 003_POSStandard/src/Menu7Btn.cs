/*
 * Maps the current menu state to the next menu through the manager singleton: Process goes to
 * Function, Function to Maintenance, and Admin to Report.
 */
using POSStandard;
using System.Windows.Forms;

namespace POSStandard
{
    class Menu7Btn : MenuBtnBase
    {
        public override void doExecute()
        {
            // Any state not listed falls through the switch and the button does nothing.
            switch (MenuBtnManager.NowMenuState)
            {
                case MenuBtnManager.MenuState.Process:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Function);
                    break;
                case MenuBtnManager.MenuState.Function:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Maintenance);
                    break;                
                case MenuBtnManager.MenuState.Admin:
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Report);
                    break;

            }
        }
    }
}
