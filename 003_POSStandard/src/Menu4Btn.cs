namespace POSStandard
{
    /// <summary>
    /// 4番ボタン押下時の処理クラス
    /// </summary>
    class Menu4Btn : MenuBtnBase
    {
        /// <summary>
        /// 再紙幣投入状態格納用
        /// </summary>
        private static bool mIsRefill = false;

        /// <summary>
        /// 再紙幣投入状態取得用
        /// </summary>
        public static bool IsRefill
        {
            // Static, so the state is shared by every instance and can be changed from outside
            // this class.
            get { return mIsRefill; }
            set { mIsRefill = value; }
        }

        /// <summary>
        /// 4番ボタン押下時の処理
        /// </summary>
        public override void doExecute()
        {
            switch (MenuBtnManager.NowMenuState)
            {
                //施錠遷移画面
                case MenuBtnManager.MenuState.Admin:
                    {
                        // This branch only confirms and calls refill. It does not change
                        // mIsRefill.
                        if (!mIsRefill)
                        {
                            frmConfirm objConfirm = new frmConfirm();
                            objConfirm.Message = Properties.Resources.REFILLMSG;
                            objConfirm.ShowDialog();

                            if (System.Windows.Forms.DialogResult.OK == objConfirm.DialogResult)
                            {
                                // 補充カセット設定
                                MenuBtnManager.GetUniqueInstance().refill();
                            }
                        }
                        else
                        {
                            // 補充状態終了
                            MenuBtnManager.GetUniqueInstance().endRefill();
                            mIsRefill = true;
                        }
                    }
                    break;

                //停止遷移画面
                case MenuBtnManager.MenuState.Maintenance:
                    // Menu3Btn reboots in the same menu state.
                    MenuBtnManager.GetUniqueInstance().powerControl(Const.PowerControl.TYPE_SHUTDOWN);
                    break;

                //回収遷移画面
                case MenuBtnManager.MenuState.Collect:
                    // Only OK leads to collection. The destination and IF cassette choices are
                    // stored in CollectInformation before collect is called, as in Menu3Btn.
                    frmConfirmCollect objFrm = new frmConfirmCollect();
                    objFrm.setCOFBVisible(LockUnlockUnitStatus.IsVisibleCOFB);
                    objFrm.Message = Properties.Resources.COLLECTRESTMSG;
                    objFrm.ShowDialog();

                    // [回収]ボタンが押された場合
                    if (System.Windows.Forms.DialogResult.OK == objFrm.DialogResult)
                    {
                        // Set collecting transportation destination.
                        CollectInformation.OptionType = objFrm.getTransportDestination();

                        // The information of IF Cassette collected is set.
                        CollectInformation.IFCassetteType = objFrm.getIFCassetteCollect();

                        // 回収参照処理を行う
                        MenuBtnManager.GetUniqueInstance().collect(Const.CollectFlag.REST);
                    }
                    break;
            }
        }
    }
}
