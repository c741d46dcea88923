/*
 * Runs the first menu button's action, which depends on the current menu state held by
 * MenuBtnManager. Some states switch to another menu, others start a manager operation directly,
 * and the Collect, Cashout and Report states first open a modal dialog. Only the OK result of the
 * Collect or Cashout dialog continues the operation.
 */
using System.Windows.Forms;

namespace POSStandard
{
    /// <summary>        
    /// 機　能　名  ：売上集計（メニュー１）ボタンクラス                                 <br />
    /// データ説明  ：売上集計（メニュー１）ボタンクラス                     <br />
    ///</summary>
    class Menu1Btn : MenuBtnBase
    {

        /// <summary>
        ///  ボタン押下時の実行処理
        /// </summary>
        public override void doExecute()
        {
            switch (MenuBtnManager.NowMenuState)
            {
                case MenuBtnManager.MenuState.Process:  //手入力のキー
                    {
                        MenuBtnManager.GetUniqueInstance().manualInput();

                        break;
                    }
                case MenuBtnManager.MenuState.Function: //機能処理画面
                    {
                        // In the Function menu this button opens the Admin menu, and in the Admin
                        // menu it opens the Charge menu.
                        MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);

                        break;
                    }
                case MenuBtnManager.MenuState.Admin:    //管理処理画面
                    {
                        MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Charge);
                        break;
                    }
                case MenuBtnManager.MenuState.Maintenance: //保守画面
                    {

                        MenuBtnManager.GetUniqueInstance().reset();

                        break;

                    }
                case MenuBtnManager.MenuState.Collect:  //回収
                    {
                        frmConfirmCollect confirmCollect = new frmConfirmCollect();
                        confirmCollect.setCOFBVisible(LockUnlockUnitStatus.IsVisibleCOFB);
                        confirmCollect.Message = Properties.Resources.COLLECTALLMSG;
                        confirmCollect.ShowDialog();
                        if (DialogResult.OK == confirmCollect.DialogResult)
                        {
                            // The chosen destination and cassette option are stored in
                            // CollectInformation before the collect-all operation is started.
                            CollectInformation.OptionType = confirmCollect.getTransportDestination();
                            CollectInformation.IFCassetteType = confirmCollect.getIFCassetteCollect();

                            MenuBtnManager.GetUniqueInstance().collect((int)glory.lantafen.FunctionIndex.CollectAll);
                        }
                        break;
                    }
                case MenuBtnManager.MenuState.Charge:   //入金
                    {
                        MenuBtnManager.GetUniqueInstance().startReplenishmentFromEntrance();
                        break;
                    }
                case MenuBtnManager.MenuState.Cashout:  //現金払出
                    {
                        //理由入力画面を表示する
                        frmCashout cashoutForm = new frmCashout();
                        cashoutForm.ShowDialog();
                        if (DialogResult.OK == cashoutForm.DialogResult)
                        {
                            //取引ジャーナルの記載
                            //釣銭払出を実施する。
                            MenuBtnManager.GetUniqueInstance().endCashout(cashoutForm.CashoutJournal);
                            MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Process);
                        }
                        break;
                    }
                case MenuBtnManager.MenuState.Report: //レポート
                    {
                        //レポート表示
                        frmReport report = new frmReport();
                        // Tells the report dialog which report to load before it is shown.
                        report.ReportFileName = "TransactionReport";
                        report.ShowDialog();
                        break;
                    }
                case MenuBtnManager.MenuState.Exchange: //入替（両替からの切り替え）
                    {
                        // Exchange and any unlisted state do nothing when this button is pressed.
                        break;
                    }
                default:
                    {
                        break;
                    }
            }
        }
    }
}
