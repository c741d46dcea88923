/*
 * Runs the sixth menu button's action. It acts only when the shared menu state is Admin, and it
 * branches on the static IsExitOpen flag. When the flag is false, it asks for confirmation and
 * opens the exit through the menu manager singleton. When the flag is true, it closes the exit
 * through the manager instead.
 */
using POSStandard;
using System.Windows.Forms;

namespace POSStandard
{
    class Menu6Btn : MenuBtnBase
    {
        /// <summary>
        /// Static, so every instance and any caller of IsExitOpen share the same value.
        /// </summary>
        private static bool mIsExitOpen = false;
        public static bool IsExitOpen
        {
            get
            {
                return mIsExitOpen;
            }
            set
            {
                mIsExitOpen = value;
            }
        }
        public override void doExecute()
        {


            switch (MenuBtnManager.NowMenuState)
            {
                case MenuBtnManager.MenuState.Admin:
                    if (!mIsExitOpen)
                    {
                        frmConfirm confirm = new frmConfirm();
                        confirm.Message = POSStandard.Properties.Resources.OPENEXITMSG;
                        confirm.ShowDialog();
                        // Only an OK result calls openExit; Cancel or closing the dialog leaves
                        // everything unchanged.
                        if (DialogResult.OK == confirm.DialogResult)
                        {
                            MenuBtnManager.GetUniqueInstance().openExit();
                        }
                    }
                    else
                    {
                        MenuBtnManager.GetUniqueInstance().closeExit();
                        mIsExitOpen = true;
                    }
                    break;

            }
        }
    }
}
