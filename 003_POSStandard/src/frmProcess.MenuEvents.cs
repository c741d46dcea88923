/*
 * Reacts to menu-manager events on the process form: it repaints the menu and exchange buttons,
 * shows or hides the cassette inventory panel, and starts cash-machine operations through
 * WebService.Instance. Most operation handlers follow one pattern. They check
 * mIsHeartBeatReceived, disable chosen menu slots with enableMenuControls, show the busy image
 * with changeImage(true), reset and start the one-second timer, and then send the request. If the
 * heartbeat is missing, they show a message, log it and call initialize instead. timer_Event_Tick
 * then polls the shared flags mEndProcess and mIsTimeout and the machine status. It stops the
 * timer, or aborts the request and resets the form when time runs out or the machine stays in
 * error. timerInit must run before startTimer so that each operation starts with fresh counters.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmProcess : Form
    {
        /// <summary> 両替ボタン状態制御処理 </summary>
        /// <param name = " inNextExchangeStatus" > 引数 </param>
        /// <returns> 戻り値なし </returns>
        public void setExchangeControlStatus(Boolean inNextExchangeStatus)
        {
            // With true, each exchange pattern the current deposit can pay for has its tab and
            // buttons enabled. Tabs whose amount exceeds the deposit are left as they were, not
            // disabled. With false, all three tabs and all fifteen buttons are switched off and
            // greyed out, whatever the pattern list holds.
            if (inNextExchangeStatus)
            {
                // The list index i selects the tab through the switch below. Patterns at indexes
                // that match none of the three tab constants are evaluated but change no control.
                for (int i = 0; i < this.mExchangePatternDataList.Count; i++)
                {
                    // mDeposit is scaled by 100 and rounded so it can be compared with Amount on
                    // the same hundredths scale. Rounding absorbs binary floating-point error:
                    // 12.34 * 100 may come out a hair under 1234 and would otherwise fail an
                    // equality test against an Amount of 1234.
                    double deposit = Math.Round(this.mDeposit * 100d);
                    // The comparison is inclusive. With a deposit of 50.00, the scaled value is
                    // 5000, so a pattern with Amount 5000 is enabled and one with Amount 10000 is
                    // skipped.
                    if (deposit >= mExchangePatternDataList[i].Amount)
                    {
                        // Both arrays are sized by EXCHANGE_BUTTON_MAX, but the switch reads slots
                        // 0 to 4. That constant must therefore be at least five, or the switch
                        // throws an IndexOutOfRangeException.
                        bool[] isEnables = new bool[Const.ExchangeMax.EXCHANGE_BUTTON_MAX];
                        Color[] colors = new Color[Const.ExchangeMax.EXCHANGE_BUTTON_MAX];
                        for (int j = 0; j < Const.ExchangeMax.EXCHANGE_BUTTON_MAX; j++)
                        {
                            // Slots past the end of the pattern's button list are disabled. For
                            // example, a pattern with three entries leaves buttons 4 and 5 greyed
                            // out and unclickable.
                            if (j < mExchangePatternDataList[i].ExchangePatternList.Count)
                            {
                                // A pattern flagged IsShortage keeps its button visible but
                                // disabled and greyed out. Only patterns without the flag get the
                                // exchange colour and accept clicks.
                                if (mExchangePatternDataList[i].ExchangePatternList[j].IsShortage)
                                {
                                    isEnables[j] = false;
                                    colors[j] = Const.ButtonColors.DISABLE;
                                }
                                else
                                {
                                    isEnables[j] = true;
                                    colors[j] = Const.ButtonColors.Process.EXCHANGE;
                                }
                            }
                            else
                            {
                                isEnables[j] = false;
                                colors[j] = Const.ButtonColors.DISABLE;
                            }
                        }

                        // Enabling the tab page here does not enable its buttons by itself. Each
                        // button still takes its own flag and colour from the arrays built above.
                        switch (i)
                        {
                            case Const.ExchangeTab.TAB_ITEM_EXCHANGE1:
                                this.tabPageExchange1.Enabled = true;
                                this.btnExchange1_1.Enabled = isEnables[0];
                                this.btnExchange1_2.Enabled = isEnables[1];
                                this.btnExchange1_3.Enabled = isEnables[2];
                                this.btnExchange1_4.Enabled = isEnables[3];
                                this.btnExchange1_5.Enabled = isEnables[4];
                                this.btnExchange1_1.BackColor = colors[0];
                                this.btnExchange1_2.BackColor = colors[1];
                                this.btnExchange1_3.BackColor = colors[2];
                                this.btnExchange1_4.BackColor = colors[3];
                                this.btnExchange1_5.BackColor = colors[4];
                                break;
                            case Const.ExchangeTab.TAB_ITEM_EXCHANGE2:
                                this.tabPageExchange2.Enabled = true;
                                this.btnExchange2_1.Enabled = isEnables[0];
                                this.btnExchange2_2.Enabled = isEnables[1];
                                this.btnExchange2_3.Enabled = isEnables[2];
                                this.btnExchange2_4.Enabled = isEnables[3];
                                this.btnExchange2_5.Enabled = isEnables[4];
                                this.btnExchange2_1.BackColor = colors[0];
                                this.btnExchange2_2.BackColor = colors[1];
                                this.btnExchange2_3.BackColor = colors[2];
                                this.btnExchange2_4.BackColor = colors[3];
                                this.btnExchange2_5.BackColor = colors[4];
                                break;
                            case Const.ExchangeTab.TAB_ITEM_EXCHANGE3:
                                this.tabPageExchange3.Enabled = true;
                                this.btnExchange3_1.Enabled = isEnables[0];
                                this.btnExchange3_2.Enabled = isEnables[1];
                                this.btnExchange3_3.Enabled = isEnables[2];
                                this.btnExchange3_4.Enabled = isEnables[3];
                                this.btnExchange3_5.Enabled = isEnables[4];
                                this.btnExchange3_1.BackColor = colors[0];
                                this.btnExchange3_2.BackColor = colors[1];
                                this.btnExchange3_3.BackColor = colors[2];
                                this.btnExchange3_4.BackColor = colors[3];
                                this.btnExchange3_5.BackColor = colors[4];
                                break;
                        }
                    }
                }
            }
            else
            {
                // The order inside this block does not matter, because every control gets the same
                // disabled state and DISABLE colour.
                this.tabPageExchange1.Enabled = false;
                this.btnExchange1_1.Enabled = false;
                this.btnExchange1_2.Enabled = false;
                this.btnExchange1_3.Enabled = false;
                this.btnExchange1_4.Enabled = false;
                this.btnExchange1_5.Enabled = false;
                this.btnExchange1_1.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange1_2.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange1_3.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange1_4.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange1_5.BackColor = Const.ButtonColors.DISABLE;
                this.tabPageExchange2.Enabled = false;
                this.btnExchange2_1.Enabled = false;
                this.btnExchange2_2.Enabled = false;
                this.btnExchange2_3.Enabled = false;
                this.btnExchange2_4.Enabled = false;
                this.btnExchange2_5.Enabled = false;
                this.btnExchange2_1.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange2_2.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange2_3.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange2_4.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange2_5.BackColor = Const.ButtonColors.DISABLE;
                this.tabPageExchange3.Enabled = false;
                this.btnExchange3_1.Enabled = false;
                this.btnExchange3_2.Enabled = false;
                this.btnExchange3_3.Enabled = false;
                this.btnExchange3_4.Enabled = false;
                this.btnExchange3_5.Enabled = false;
                this.btnExchange3_1.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange3_2.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange3_3.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange3_4.BackColor = Const.ButtonColors.DISABLE;
                this.btnExchange3_5.BackColor = Const.ButtonColors.DISABLE;
            }
        }

        /// <summary> メニューボタン状態変更イベントハンドラ </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_ChangeMenuBtnEvent(object sender, EventArgs e)
        {
            // The event passes the button list as sender, not in EventArgs. The cast throws
            // InvalidCastException if any other type arrives.
            List<IMenuBtn> btns = (List<IMenuBtn>)sender;
            // The counter runs from 1 so it matches the case labels, and the list is read at i -
            // 1. Entries past the eighth match no case and are ignored. A list shorter than eight
            // leaves the remaining menu slots showing whatever they held before.
            for (int i = 1; i <= btns.Count; i++)
            {
                // White is only a starting value. Both branches below overwrite it, so a slot is
                // always painted with either the menu colour or the disabled colour.
                Color color = Color.White;
                if (btns[i - 1].IsEnable)
                {
                    color = Const.ButtonColors.Process.MENU;
                }
                else
                {
                    color = Const.ButtonColors.DISABLE;
                }
                // Each slot gets its label text, image, enabled flag and colour from the same list
                // entry. The visible state of a slot therefore always mirrors its IsEnable value.
                switch (i)
                {
                    case 1:
                        this.lblMenu1.Text = btns[i - 1].Title;
                        this.pbMenu1.Image = btns[i - 1].MenuImage;
                        this.btnMenu1.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu1.BackColor = color;
                        break;
                    case 2:
                        this.lblMenu2.Text = btns[i - 1].Title;
                        this.pbMenu2.Image = btns[i - 1].MenuImage;
                        this.btnMenu2.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu2.BackColor = color;
                        break;
                    case 3:
                        this.lblMenu3.Text = btns[i - 1].Title;
                        this.pbMenu3.Image = btns[i - 1].MenuImage;
                        this.btnMenu3.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu3.BackColor = color;
                        break;
                    case 4:
                        this.lblMenu4.Text = btns[i - 1].Title;
                        this.pbMenu4.Image = btns[i - 1].MenuImage;
                        this.btnMenu4.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu4.BackColor = color;
                        break;
                    case 5:
                        this.lblMenu5.Text = btns[i - 1].Title;
                        this.pbMenu5.Image = btns[i - 1].MenuImage;
                        this.btnMenu5.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu5.BackColor = color;
                        break;
                    case 6:
                        this.lblMenu6.Text = btns[i - 1].Title;
                        this.pbMenu6.Image = btns[i - 1].MenuImage;
                        this.btnMenu6.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu6.BackColor = color;
                        break;
                    case 7:
                        this.lblMenu7.Text = btns[i - 1].Title;
                        this.pbMenu7.Image = btns[i - 1].MenuImage;
                        this.btnMenu7.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu7.BackColor = color;
                        break;
                    case 8:
                        this.lblMenu8.Text = btns[i - 1].Title;
                        this.pbMenu8.Image = btns[i - 1].MenuImage;
                        this.btnMenu8.Enabled = btns[i - 1].IsEnable;
                        this.btnMenu8.BackColor = color;
                        break;
                }
            }
        }

        /// <summary> 終了イベント処理 </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_ExitEvent(object sender, EventArgs e)
        {
            // Application.Exit asks every message loop to end and closes the open forms. No
            // confirmation or device shutdown happens in this handler.
            Application.Exit();
        }

        /// <summary> 金庫カセット在高表示イベント処理 </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_DispInventoryEvent(object sender, EventArgs e)
        {
            // The same event both shows and hides the panel, switching on the panel's current
            // visibility.
            if (this.pnlInventory.Visible == true)
            {
                this.pnlInventory.Visible = false;
                // When the panel is hidden, the journal gets back the full height it had given up.
                this.tbJournal.Height = JOURNAL_HEIGHT_TALL;
            }
            else
            {
                // dispInventory runs before the height is computed because it is what sets
                // mInventoryHeight. For example, if JOURNAL_HEIGHT_TALL were 400 and the panel
                // 150, the journal would shrink to 250 so both fit.
                this.dispInventory();
                this.tbJournal.Height = JOURNAL_HEIGHT_TALL - this.mInventoryHeight;
                this.pnlInventory.Visible = true;
            }
        }

        /// <summary> 金庫カセット在高更新イベント処理 </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_UpdateInventoryEvent(object sender, EventArgs e)
        {
        }

        /// <summary> タイマー初期化 </summary>
        /// <returns> 戻り値なし </returns>
        private void timerInit()
        {
            // The interval is 1000 ms, so mTimerCount and mMachineErrorCount count roughly in
            // seconds. mTimeOutValue is read again on every call, so a changed setting applies to
            // the next operation.
            this.mTimerCount = 0;
            this.timer.Interval = 1000;
            this.mEndProcess = false;
            this.mIsTimeout = false;
            this.mTimeOutValue = CommonUtility.getAsyncTimeout();
            this.mMachineErrorCount = 0;
            this.mMachineErrorTimeOut = Const.Timer.MACHINE_ERROR_TIMEOUT;
        }

        /// <summary> タイマー開始 </summary>
        /// <returns> 戻り値なし </returns>
        private void startTimer()
        {
            // Removing the handler before adding it keeps a second startTimer call from attaching
            // it twice, which would make every tick run twice. Removing a handler that is not
            // attached does nothing.
            this.timer.Tick -= new System.EventHandler(this.timer_Event_Tick);
            this.timer.Tick += new System.EventHandler(this.timer_Event_Tick);
            this.timer.Start();
        }

        /// <summary> タイマー停止 </summary>
        /// <returns> 戻り値なし </returns>
        private void stopTimer()
        {
            // The timer is stopped before the handler is detached, so no tick can arrive while the
            // subscription is half torn down.
            this.timer.Stop();
            this.timer.Tick -= new System.EventHandler(this.timer_Event_Tick);
        }

        /// <summary> タイマーイベント処理 </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void timer_Event_Tick(object sender, EventArgs e)
        {
            // The branches are checked in a fixed order: completion first, then a timeout already
            // flagged, then machine error, and only then normal counting. A finished operation is
            // therefore never reported as timed out.
            try
            {
                // Once mEndProcess is true, the next tick stops the timer with no message. Nothing
                // else is done here.
                if (this.mEndProcess)
                {
                    // 処理完了
                    this.stopTimer();
                }
                else if (this.mIsTimeout == true)
                {
                    // 処理中途でタイムアウト発生
                    this.stopTimer();
                    // The timer is stopped before ShowDialog. The modal dialog runs its own
                    // message loop, in which further ticks would fire and could show the message
                    // again.
                    string outMessage = POSStandard.Properties.Resources.ERROR_TIMEOUT;
                    frmMessage frm = new frmMessage();
                    frm.Message = outMessage;
                    frm.ShowDialog();
                    LogWriter.writeDebugLog(outMessage);
                    // The pending request is aborted first. Then the inventory flag is cleared,
                    // the busy image is removed, and the form is returned to its start state.
                    WebService.Instance.abortWebService();

                    MenuBtnManager.IsInventory = false;
                    this.changeImage(false);
                    this.initialize();
                }
                else if (StatusChangeEvent.getStrStatus() == "Error")
                {
                    // 処理中途でマシンが異常状態になった
                    if (this.mMachineErrorTimeOut < this.mMachineErrorCount)
                    {
                        // mEndProcess is set before the modal dialog opens, while the timer is
                        // still running. Ticks that fire during the dialog then take the first
                        // branch and stop the timer instead of re-entering this one.
                        this.mEndProcess = true;
                        string outMessage = POSStandard.Properties.Resources.ERROR_OPERATION_INCOMPLETE;
                        frmMessage frm = new frmMessage();
                        frm.Message = outMessage;
                        frm.ShowDialog();
                        LogWriter.writeDebugLog(outMessage);
                        WebService.Instance.abortWebService();

                        this.changeImage(false);
                        MenuBtnManager.IsInventory = false;
                        this.initialize();
                    }
                    else
                    {
                        // Error ticks do not advance mTimerCount, and this counter is not reset
                        // when the status leaves Error. Error seconds therefore add up over the
                        // whole operation. With a limit of 3, the fifth error tick (count 4 > 3)
                        // ends the operation.
                        this.mMachineErrorCount = this.mMachineErrorCount + 1;                        
                    }
                }
                else
                {
                    // タイマカウント
                    this.mTimerCount = this.mTimerCount + 1;

                    // タイムアウト判定
                    if (this.mTimeOutValue < this.mTimerCount)
                    {
                        // The flag is only raised here. The message and reset happen on the next
                        // tick. With mTimeOutValue 30, the 31st counting tick makes the count 31
                        // and sets the flag.
                        this.mIsTimeout = true;
                    }
                }
            }
            catch (System.Exception exp)
            {
                // タイマイベント処理でタイムアウト発生
                string outMessage = POSStandard.Properties.Resources.ERROR_TIMEOUT_PROCESS;
                // Any exception in the tick is shown and logged rather than rethrown. The timer is
                // not stopped here, so later ticks keep polling.
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage + "\r\n" + exp.ToString());
            }
        }

        /// <summary> 在高照会処理 </summary>
        /// <returns> 戻り値なし </returns>
        private void getInventory()
        {
            try
            {
                // IsInventory is raised before the request is sent. The timeout and error branches
                // of the tick lower it again if the request fails.
                this.enableChangeControls(false);
                MenuBtnManager.IsInventory = true;

                // Menu slot 5 is disabled only in the Process menu state. In other states the menu
                // buttons are left as they are.
                if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Process)
                {
                    List<int> inDisableIndexs = new List<int>();
                    inDisableIndexs.Add(5);
                    this.enableMenuControls(inDisableIndexs, false);
                }

                // The busy image and timer are started before the request, so a request that never
                // answers is caught by the timeout.
                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                // OptionType is set to 0 before the request is sent.
                InventoryInformation.OptionType = 0;
                WebService.Instance.InventoryOperation();
            }
            catch (System.Exception exp)
            {
                // On failure, only the cancel button is re-enabled. The busy image and timer may
                // already be running if the exception came after startTimer.
                string outMessage = POSStandard.Properties.Resources.ERROR_INVENTORY + "\r\n\r\n" + POSStandard.Properties.Resources.EXCEPTION_MSG;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage + "\r\n" + exp.ToString());
                this.btnCancel.Enabled = true;
            }
        }

        /// <summary> 在高表示処理 </summary>
        /// <returns> 戻り値なし </returns>
        private void dispInventory()
        {
            List<Label> noteLabels = new List<Label>();
            List<Label> coinLabels = new List<Label>();
            List<TextBox> noteTextBoxs = new List<TextBox>();
            List<TextBox> coinTextBoxs = new List<TextBox>();
            // The two helpers fill the lists in slot order, so index i in each list names the
            // label and text box of the same slot.
            this.createNoteControls(ref noteLabels, ref noteTextBoxs);
            this.createCoinControls(ref coinLabels, ref coinTextBoxs);

            String mainCurrency = POSStandard.Properties.Settings.Default.MainCurrency;
            String subCurrency = POSStandard.Properties.Settings.Default.SubCurrency;

            // 紙幣リサイクル庫（入出金）（金種）
            List<Denomination> noteTypeList = InventoryInformation.getInventoryType4NoteDenomi(mainCurrency);
            // Only three note slots exist. Denominations past the third are not shown, and unused
            // slots are hidden.
            for (int i = 0; i < 3; i++)
            {
                if (noteTypeList.Count > i)
                {
                    // Face value is divided by 100 and printed with no number format. The coin
                    // slots below divide by 100d and show two decimals.
                    noteLabels[i].Text = string.Format("{0}", noteTypeList[i].Fv / 100).Trim();
                    noteTextBoxs[i].Text = string.Format("{0}", noteTypeList[i].Piece);
                    // The text box colour comes from inventoryBackColor indexed by the
                    // denomination's Status. A Status outside that table's range throws here.
                    noteTextBoxs[i].BackColor = this.inventoryBackColor[noteTypeList[i].Status];
                    noteLabels[i].Visible = true;
                    noteTextBoxs[i].Visible = true;
                }
                else
                {
                    noteLabels[i].Visible = false;
                    noteTextBoxs[i].Visible = false;
                }
            }
            // 紙幣回収庫（主通貨）（枚数）
            // 紙幣回収庫（副通貨）（枚数）
            this.tbNoteMainCst.Text = string.Format("{0}", (InventoryInformation.getInventoryType3NoteAllNum(mainCurrency) - InventoryInformation.getInventoryType4NoteAllNum(mainCurrency))).Trim();
            // Each collection box shows the type-3 total minus the type-4 total for its currency.
            // For example, 120 and 80 display as 40. The sub-currency figure is computed even when
            // its controls are hidden just below.
            this.tbNoteSubCst.Text = string.Format("{0}", (InventoryInformation.getInventoryType3NoteAllNum(subCurrency) - InventoryInformation.getInventoryType4NoteAllNum(subCurrency))).Trim();

            // The sub-currency controls are only hidden, never shown again here. They stay as the
            // designer or earlier code left them when the setting is on.
            if (POSStandard.Properties.Settings.Default.IsEnableSubCurrency == false)
            {
                this.tbNoteSubCst.Visible = false;
                this.lblNoteSub.Visible = false;
                this.lblNoteSubCst.Visible = false;
            }

            // コイン補充庫（主通貨）（金種）
            List<Denomination> coinTypeList = InventoryInformation.getInventoryType4CoinDenomi(POSStandard.Properties.Settings.Default.MainCurrency);
            // The coin list is sorted with two comparisons: Cc ascending, and Fv compared y before
            // x, which puts larger face values first. The note list above is used in the order
            // returned.
            coinTypeList.Sort(new MultiKeyComp<Denomination>(new Comparison<Denomination>[] {
                delegate(Denomination x, Denomination y)
                    {
                        return x.Cc.CompareTo(y.Cc);
                    }, 
                delegate(Denomination x, Denomination y)
                    {
                        return y.Fv.CompareTo(x.Fv);
                    }}));
            // There are eight coin slots. Extra denominations are not displayed, and empty slots
            // are hidden.
            for (int i = 0; i < 8; i++)
            {
                if (coinTypeList.Count > i)
                {
                    // Coin values are shown in major units with two decimals under
                    // CultureResources.Culture. For example, an Fv of 50 becomes 0.50 and 500
                    // becomes 5.00, with the culture's own separators.
                    coinLabels[i].Text = String.Format(CultureResources.Culture, "{0:N2}", coinTypeList[i].Fv / 100d).Trim();
                    coinTextBoxs[i].Text = string.Format("{0}", coinTypeList[i].Piece);
                    coinTextBoxs[i].BackColor = this.inventoryBackColor[coinTypeList[i].Status];
                    coinLabels[i].Visible = true;
                    coinTextBoxs[i].Visible = true;
                }
                else
                {
                    coinLabels[i].Visible = false;
                    coinTextBoxs[i].Visible = false;
                }
            }

            // A failure reading this count is only logged. The label and box stay visible, showing
            // their previous text.
            if (LockUnlockUnitStatus.IsVisibleCOFB)
            {
                try
                {
                    // コイン回収カセット（枚数）
                    this.tbCoinCOFB.Text = string.Format("{0}", InventoryInformation.getInventoryCOFB()).Trim();
                }
                catch (System.Exception exp)
                {
                    LogWriter.writeDebugLog("COFB Display Exception Occured!!");
                    LogWriter.writeDebugLog(exp.ToString());
                }
            }
            else
            {
                this.lblCoinCOFB.Visible = false;
                this.tbCoinCOFB.Visible = false;
            }

            // The same rule applies to the mixed stacker: a read error is logged and leaves the
            // old value in place.
            if (MixStackerStatus.IsUsedMix)
            {
                try
                {
                    //コイン回収庫（枚数）
                    this.tbCoinMix.Text = string.Format("{0}", InventoryInformation.getInventoryMIX()).Trim();
                }
                catch (System.Exception exp)
                {
                    LogWriter.writeDebugLog("Mix Stacker Display Exception Occured!!");
                    LogWriter.writeDebugLog(exp.ToString());
                }
            }
            else
            {
                this.lblCoinMix.Visible = false;
                this.tbCoinMix.Visible = false;
            }

            // Each group box is shown only while its device reports connected.
            if (InventoryInformation.isBillDeviceConnected())
            {
                this.gbNotes.Visible = true;
            }
            else
            {
                this.gbNotes.Visible = false;
            }

            if(InventoryInformation.isCoinDeviceConnected())
            {
                this.gbCoins.Visible = true;
            }
            else
            {
                this.gbCoins.Visible = false;
            }

            // The panel height is always INVENTORY_HEIGHT_BOTH, even when one of the group boxes
            // is hidden.
            this.mInventoryHeight = INVENTORY_HEIGHT_BOTH;
            this.pnlInventory.Height = this.mInventoryHeight;
        }

        /// <summary> 紙幣系在高照会画面コントロール生成 </summary>
        /// <param name = " refNoteLabel" > 紙幣ラベル</param>
        /// <param name = " refNoteTextBox" > 紙幣テキストボックス</param>
        /// <returns> 戻り値なし </returns>
        private void createNoteControls(ref List<Label> refNoteLabel, ref List<TextBox> refNoteTextBox)
        {
            // The add order fixes which control serves slot 0, 1 or 2, so the lists must stay in
            // step with the designer layout.
            refNoteLabel.Add(this.lblNote1);
            refNoteLabel.Add(this.lblNote2);
            refNoteLabel.Add(this.lblNote3);

            refNoteTextBox.Add(this.tbNote1);
            refNoteTextBox.Add(this.tbNote2);
            refNoteTextBox.Add(this.tbNote3);
        }

        /// <summary> 硬貨系在高照会画面コントロール生成 </summary>
        /// <param name = " refCoinLabel" > 硬貨ラベル</param>
        /// <param name = " refCoinTextBox" > 硬貨テキストボックス</param>
        /// <returns> 戻り値なし </returns>
        private void createCoinControls(ref List<Label> refCoinLabel, ref List<TextBox> refCoinTextBox)
        {
            // Eight labels and eight text boxes are added in matching order. dispInventory indexes
            // both lists up to 7.
            refCoinLabel.Add(this.lblCoin1);
            refCoinLabel.Add(this.lblCoin2);
            refCoinLabel.Add(this.lblCoin3);
            refCoinLabel.Add(this.lblCoin4);
            refCoinLabel.Add(this.lblCoin5);
            refCoinLabel.Add(this.lblCoin6);
            refCoinLabel.Add(this.lblCoin7);
            refCoinLabel.Add(this.lblCoin8);

            refCoinTextBox.Add(this.tbCoin1);
            refCoinTextBox.Add(this.tbCoin2);
            refCoinTextBox.Add(this.tbCoin3);
            refCoinTextBox.Add(this.tbCoin4);
            refCoinTextBox.Add(this.tbCoin5);
            refCoinTextBox.Add(this.tbCoin6);
            refCoinTextBox.Add(this.tbCoin7);
            refCoinTextBox.Add(this.tbCoin8);
        }

        /// <summary> 入金処理へメニューボタンを無効. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_ManualInputEvent(object sender, EventArgs e)
        {
            // Menu slot 1 is enabled only when the manual cash-in button is configured to be
            // visible.
            if (POSStandard.Properties.Settings.Default.ButtonManualcashinVisible)
            {
                List<int> inEnableIndexs = new List<int>();
                inEnableIndexs.Add(1);
                this.enableMenuControls(inEnableIndexs, true);
            }

            // MANUAL_INPUT puts the subtotal key and keypad into manual amount entry, with the
            // decimal point shown.
            this.mChangeMode = MANUAL_INPUT;
            this.enableSubTotalButton(true);
            // The subtotal key is relabelled so the same button confirms the manually typed
            // amount.
            this.btnSubTotal.Text = POSStandard.Properties.Resources.SETMANUAL;
            this.btnKeyDecimalPoint.Visible = true;
            this.enableNumKeyControls(true);
            this.lblModeDisplay.Visible = true;
            this.lblModeDisplay.Text = POSStandard.Properties.Resources.CASHIN_AMOUNT;
            this.lblChangeAmount.Text = POSStandard.Properties.Resources.CHANGE_AMOUNT;
        }

        /// <summary> 入金・補充・回収中止. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_CancelCashinEvent(object sender, EventArgs e)
        {
            // A cancel request before cash-in has started only switches the menu back. Exchange
            // returns to the Process menu, and every other state returns to Admin.
            if (this.mIsStartCashin)
            {
                if (this.mIsHeartBeatReceived)
                {
                    if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Exchange)
                    {
                        // The exchange tab control and all exchange buttons are switched off
                        // before cancelling, so no exchange can start during the cancel.
                        this.tcExchange.Enabled = false;
                        this.setExchangeControlStatus(false);
                        List<int> inDisableIndexs = new List<int>();
                        inDisableIndexs.Add(8);
                        this.enableMenuControls(inDisableIndexs, false);
                    }
                    else if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Charge)
                    {
                        List<int> inDisableIndexs = new List<int>();
                        inDisableIndexs.Add(2);
                        inDisableIndexs.Add(8);
                        this.enableMenuControls(inDisableIndexs, false);
                    }
                    // cancelCashin is reached only when cash-in has started and the heartbeat is
                    // present. The menu state decides which slots were disabled first.
                    this.cancelCashin();
                }
                else
                {
                    // Without a heartbeat, the cancel request is not sent at all. The form is
                    // reinitialised instead.
                    string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                    frmMessage frm = new frmMessage();
                    frm.Message = outMessage;
                    frm.ShowDialog();
                    LogWriter.writeDebugLog(outMessage);
                    this.initialize();
                }
            }
            else
            {
                if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Exchange)
                {
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Process);
                }
                else
                {
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                }
            }
        }

        /// <summary> 入金・補充・回収完了. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_EndCashinEvent(object sender, EventArgs e)
        {
            // Unlike most handlers here, this one makes no heartbeat check before disabling slots
            // 2 and 8 and ending cash-in.
            List<int> inDisableIndexs = new List<int>();
            inDisableIndexs.Add(2);
            inDisableIndexs.Add(8);
            this.enableMenuControls(inDisableIndexs, false);
            this.endCashin();
        }

        /// <summary> 入金口から金庫カセットに補充開始. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_StartReplenishmentFromEntranceEvent(object sender, EventArgs e)
        {
            // Slot 1 is disabled only once the heartbeat has been confirmed.
            if (this.mIsHeartBeatReceived)
            {
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                this.enableMenuControls(inDisableIndexs, false);
                startReplenishmentFromEntrance();
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 入金口から金庫カセットに補充中止. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_CancelReplenishmentFromEntranceEvent(object sender, EventArgs e)
        {
            // If replenishment has not started, only the Charge state is sent back to the Admin
            // menu. Any other state leaves the menu unchanged.
            if (this.mIsStartReplenishmentFromEntrance)
            {
                if (this.mIsHeartBeatReceived)
                {
                    // Slots 2 and 8 are disabled only in the Charge state. Cancellation then
                    // proceeds in every state.
                    if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Charge)
                    {
                        List<int> inDisableIndexs = new List<int>();
                        inDisableIndexs.Add(2);
                        inDisableIndexs.Add(8);
                        this.enableMenuControls(inDisableIndexs, false);
                    }
                    cancelReplenishmentFromEntrance();
                }
                else
                {
                    string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                    frmMessage frm = new frmMessage();
                    frm.Message = outMessage;
                    frm.ShowDialog();
                    LogWriter.writeDebugLog(outMessage);
                    this.initialize();
                }
            }
            else
            {
                if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Charge)
                {
                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                }
            }
        }

        /// <summary> 入金口から金庫カセットに補充完了. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_EndReplenishmentFromEntranceEvent(object sender, EventArgs e)
        {
            // The end flag is set before slots are disabled and endReplenishmentFromEntrance runs.
            // It is set with no heartbeat check.
            this.mIsEndReplenishmentFromEntrance = true;
            List<int> inDisableIndexs = new List<int>();
            inDisableIndexs.Add(2);
            inDisableIndexs.Add(8);
            this.enableMenuControls(inDisableIndexs, false);
            this.endReplenishmentFromEntrance();
        }

        /// <summary> 出金終了. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_EndCashoutEvent(object sender, EventArgs e)
        {
            // The journal is cleared and then filled with sender.ToString(). A null sender throws
            // NullReferenceException after the journal has already been cleared.
            this.tbJournal.Text = "";
            this.tbJournal.Text = sender.ToString();
        }

        /// <summary> 回収処理呼出. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_CollectEvent(object sender, EventArgs e)
        {
            if (this.mIsHeartBeatReceived)
            {
                // The collect type arrives boxed in sender. Anything other than a boxed int throws
                // InvalidCastException, but only once the heartbeat check has passed.
                int collectFlag = (int)sender;
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                // Slots 1 to 4 and 8 stay disabled, and doCollect decides by flag whether a
                // request is actually sent.
                this.doCollect(collectFlag);
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 補充金種出力処理呼出. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_RefillEvent(object sender, EventArgs e)
        {
            if (this.mIsHeartBeatReceived)
            {
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(5);
                inDisableIndexs.Add(6);
                inDisableIndexs.Add(7);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                // The busy image and timer start before the request. A replenishment that never
                // answers then ends through the timer's timeout branch.
                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.StartReplenishmentFromCassetteOperation();
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 金種出力終了処理 </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_EndRefillEvent(object sender, EventArgs e)
        {
            // Ending the refill repeats the refill start: all eight slots are disabled and a fresh
            // timer is started for the end request.
            if (this.mIsHeartBeatReceived)
            {
                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(5);
                inDisableIndexs.Add(6);
                inDisableIndexs.Add(7);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.EndReplenishmentFromCassetteOperation();
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 精算機シャッター解錠処理呼出. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_UnlockSafedoorEvent(object sender, EventArgs e)
        {
            if (this.mIsHeartBeatReceived)
            {
                // The unit type is unboxed from sender and sent as its decimal string, so 2 is
                // sent as "2".
                int unitType = (int)sender;

                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(5);
                inDisableIndexs.Add(6);
                inDisableIndexs.Add(7);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.UnLockUnitOperation(unitType.ToString());
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 精算機シャッター施錠開始処理. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_LockSafedoorEvent(object sender, EventArgs e)
        {
            if (this.mIsHeartBeatReceived)
            {
                // The lock request uses the same unboxing as unlock. A non-int sender throws
                // before any slot is disabled.
                int unitType = (int)sender;
                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(5);
                inDisableIndexs.Add(6);
                inDisableIndexs.Add(7);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.LockUnitOperation(unitType.ToString());
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 出庫カバー開状態設定処理. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_OpenExitCoverEvent(object sender, EventArgs e)
        {
            // Opening and closing the exit cover share the same guard, the full eight-slot disable
            // and the timer start. They differ only in the request sent.
            if (this.mIsHeartBeatReceived)
            {
                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(5);
                inDisableIndexs.Add(6);
                inDisableIndexs.Add(7);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.OpenExitCoverOperation();
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 出庫カバー閉状態設定処理. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_CloseExitCoverEvent(object sender, EventArgs e)
        {
            // The same sequence applies here, ending in the close-cover request.
            if (this.mIsHeartBeatReceived)
            {
                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(2);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(5);
                inDisableIndexs.Add(6);
                inDisableIndexs.Add(7);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.CloseExitCoverOperation();
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 初期化処理呼出. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_ResetEvent(object sender, EventArgs e)
        {
            // A reset disables only slots 1, 3, 4 and 8. Slots 2, 5, 6 and 7 keep their current
            // state during the reset.
            if (this.mIsHeartBeatReceived)
            {
                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.timerInit();
                this.startTimer();

                this.changeImage(true);
                // A reset that never answered left its handler subscribed, so it is removed before
                // it is added again and each reset is handled once.
                WebService.Instance.CompleteReset -= new EventHandler(this.clsWebService_CompleteReset);
                WebService.Instance.CompleteReset += new EventHandler(this.clsWebService_CompleteReset);
                // The reset request is sent only after the completion handler is attached, so a
                // fast reply is not missed.
                WebService.Instance.ResetOperation();
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 電源供給開始処理. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_PowerControlEvent(object sender, EventArgs e)
        {
            if (this.mIsHeartBeatReceived)
            {
                // The power flag is unboxed from sender and sent as a string, in the same way as
                // the lock and unlock unit types.
                int powerControlFlag = (int)sender;
                // メニューボタン制御（操作中不活性）
                List<int> inDisableIndexs = new List<int>();
                inDisableIndexs.Add(1);
                inDisableIndexs.Add(3);
                inDisableIndexs.Add(4);
                inDisableIndexs.Add(8);
                this.enableMenuControls(inDisableIndexs, false);

                this.timerInit();
                this.startTimer();

                this.changeImage(true);
                WebService.Instance.PowerControlOperation(powerControlFlag.ToString());
            }
            else
            {
                string outMessage = POSStandard.Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage frm = new frmMessage();
                frm.Message = outMessage;
                frm.ShowDialog();
                LogWriter.writeDebugLog(outMessage);
                this.initialize();
            }
        }

        /// <summary> 処理中表示変更. </summary>
        /// <param name = " sender" >   オブジェクト</param>
        /// <param name = " e" >        イベントデータを格納しているクラス</param>
        /// <returns> 戻り値なし </returns>
        private void clsMenuBtnManager_ProcessImgChangeEvent(object sender, EventArgs e)
        {
            // sender must be a boxed bool. True shows the busy image and false removes it.
            this.changeImage((bool)sender);
        }

        /// <summary> 回収処理. </summary>
        /// <param name = " inCollectFlag" > 回収種別　0:全額回収、1：全額回収+リセット、3：滞留回収</param>
        /// <returns> 戻り値なし </returns>
        private void doCollect(int inCollectFlag)
        {
            // Type and PartialType are reset on every call, so a partial collect does not carry
            // over into the next one. MixType is only ever set, never cleared, here.
            List<Denomination> denoms = new List<Denomination>();
            CollectInformation.ClsCash.Type = 5;
            CollectInformation.PartialType = 0;
            switch (inCollectFlag)
            {
                // Flag 0 sends every type-4 main-currency denomination with Status cleared to 0.
                // MixType is switched on only when the mixed stacker is in use.
                case 0:
                    if (MixStackerStatus.IsUsedMix)
                    {
                        CollectInformation.MixType = Const.Collect.MIX_TYPE_ON;
                    }
                    denoms = InventoryInformation.getInventoryType4Denomi(POSStandard.Properties.Settings.Default.MainCurrency);
                    for (int i = 0; i < denoms.Count; i++)
                    {
                        denoms[i].Status = 0;
                    }
                    break;
                // For flag 1 the list stays empty, and the check below skips the request. Only
                // Type and PartialType are changed.
                case 1:
                    denoms = new List<Denomination>();
                    break;

                // Flag 3 sends an empty list with PartialType 2. Any unlisted flag, such as 2,
                // sends an empty list with PartialType 0.
                case 3:
                    CollectInformation.PartialType = 2;
                    break;
            }
            if (1 != inCollectFlag)
            {
                // Denom is sized to the list before the entries are stored by index. An empty list
                // therefore sends a zero-length denomination array.
                CollectInformation.ClsCash.initialize(denoms.Count);
                for (int i = 0; i < denoms.Count; i++)
                {
                    CollectInformation.ClsCash.Denom[i] = denoms[i];
                }

                this.changeImage(true);
                this.timerInit();
                this.startTimer();
                WebService.Instance.CollectOperation();
                // Here IsInventory is raised after the request is sent, while getInventory raises
                // it before.
                MenuBtnManager.IsInventory = true;
            }
        }

        /// <summary> 両替. </summary>
        /// <param name = " inTabIndex" > タブカバーインデックス</param>
        /// <param name = " inButtonIndex" > ボタンインデックス</param>
        /// <returns> 戻り値なし </returns>
        private void doExchange(int inTabIndex, int inButtonIndex)
        {
            // inTabIndex and inButtonIndex are 1-based. Tab 2, button 3 reads
            // mExchangePatternDataList[1].ExchangePatternList[2]. A 0 or out-of-range index throws
            // ArgumentOutOfRangeException.
            this.tcExchange.Enabled = false;
            List<int> inDisableIndexs = new List<int>();
            inDisableIndexs.Add(8);
            this.enableMenuControls(inDisableIndexs, false);

            // The chosen tab, button and mIsExchanging are stored before the exchange list is
            // built.
            this.mExchangeTabIndex = inTabIndex;
            this.mExchangeButtonIndex = inButtonIndex;
            this.mIsExchanging = true;

            string dispenseCc = this.mExchangePatternDataList[inTabIndex - 1].Cc;
            double dispenseAmount = this.mExchangePatternDataList[inTabIndex - 1].Amount;
            string dispenseDenominations = this.mExchangePatternDataList[inTabIndex - 1].ExchangePatternList[inButtonIndex - 1].PatternCalc;

            // Every exchange button is disabled after the pattern has been read, so a second click
            // cannot start another exchange.
            this.setExchangeControlStatus(false);

            this.mExchangeDenomiList = this.getDenomiList(dispenseCc, dispenseDenominations);

            // Any deposit above the pattern amount is added as extra denominations, in hundredths.
            // For example, a deposit of 60.00 gives 6000. Against an Amount of 5000, an excess of
            // 1000 is passed to setAmountDenomi. An exact match adds nothing.
            double deposit = Math.Round(this.mDeposit * 100d);
            if (dispenseAmount < deposit)
            {
                // 出金額と入金額の差額を追加
                double excess = deposit - dispenseAmount;
                this.setAmountDenomi(excess, this.mExchangeDenomiList);
            }

            // endCashin runs only after mExchangeDenomiList holds both the pattern and any excess.
            this.endCashin();
        }
    }
}
