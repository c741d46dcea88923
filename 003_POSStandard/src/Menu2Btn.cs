/*
 * Handles the second menu button according to MenuBtnManager.NowMenuState. From Admin it switches
 * the menu to Collect. In Collect and Cashout it opens a confirmation dialog and, on OK, finishes
 * the operation and returns to the Process menu. In Charge it ends replenishment from the
 * entrance, and in Report it shows the inventory report; other states do nothing.
 */
using POSStandard.Properties;
using System.Windows.Forms;

namespace POSStandard
{
	/// <summary>
	/// メニュー2ボタンクラス。
	/// </summary>

	class Menu2Btn : MenuBtnBase
	{
		/// <summary>
		/// 実行処理
		/// </summary>
		public override void doExecute()
		{
			switch(MenuBtnManager.NowMenuState)
			{
				case MenuBtnManager.MenuState.Admin:
					//管理操作→集計メニュー
					MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Collect);
					break;
				case MenuBtnManager.MenuState.Collect:
					//集計メニュー（集計確認）
					frmCollect frmcollect = new frmCollect();
                    frmcollect.IsCollectAmount = false;

                    //表示部表示切替[同上但COFB盖无关,为此另作状态DATA]
                    frmcollect.IsCOFBVisible = LockUnlockUnitStatus.IsVisibleCOFB;

					frmcollect.ShowDialog();
					// ShowDialog blocks until the dialog closes, and any result other than OK
					// leaves the menu state unchanged.
					if (DialogResult.OK == frmcollect.DialogResult)
					{
						//[I] キー経由 集計
						MenuBtnManager.GetUniqueInstance().endCollect(frmcollect.CollectJournal);
						
						//プロセス画面へ戻る
						MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Process);
					}
					break;
				case MenuBtnManager.MenuState.Charge:
					//[I] プロセス画面[リカバリフロー]入出金口補充
					MenuBtnManager.GetUniqueInstance().endReplenishmentFromEntrance();
					break;
				case MenuBtnManager.MenuState.Cashout:
					//出金メニュー(出金確認画面)
					frmCashout frmcashout = new frmCashout();
					frmcashout.IsCashoutAmount = true;
					frmcashout.ShowDialog();
					if (DialogResult.OK == frmcashout.DialogResult)
					{
						//[I] キー経由 出金
						MenuBtnManager.GetUniqueInstance().endCashout(frmcashout.CashoutJournal);
						//プロセス画面へ戻る
						MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Process);
					}
					break;
				case MenuBtnManager.MenuState.Report:
					//件別リポート
					frmReport frm = new frmReport();
					frm.ReportFileName = "InventryReport";
					frm.ShowDialog();
					break;
				default:
					break;
				
			}
		}
	}
}
