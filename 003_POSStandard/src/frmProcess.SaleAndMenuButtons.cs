/*
 * Handles the sale screen's inputs and button states. It covers item picks from the grid, barcode
 * entry in the quantity box, manual amounts, subtotal, final and cancel, the eight menu buttons
 * and the exchange-pattern tabs. Each sale entry adds to mTotal, then salesTotal writes a journal
 * line, locks the entry controls, restarts the timer and sends the running total to WebService in
 * hundredths. Final, cancel and manual cash-in also lock controls and hand off to WebService
 * calls, and most device actions first check mIsHeartBeatReceived and reset the screen through
 * initialize when it is false. Menu clicks go to MenuBtnManager, whose state-change event decides
 * which controls stay enabled, and the Exchange state reads and validates an XML pattern file
 * before filling the tabs.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using POSStandard.glory.lantafen;

namespace POSStandard
{
    public partial class frmProcess : Form
    {
        /// <summary>
        /// item Dobule Click
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgvItemList_DoubleClick(object sender, EventArgs e)
        {
            // Double-click sells the current row at its clmPrice with the quantity typed in
            // tbNumber. The price cell goes through double.Parse, so a non-numeric price throws
            // instead of alerting. Example: price "2.50" and quantity "3" add 7.50 to mTotal.
            DataGridViewRow dgvr = dgvItemList.CurrentRow;
            // The grid has no current row when nothing is selected, for example when the list is
            // empty, and that case gets the select-item alert below.
            if (dgvr != null)
            {
                //Sales amount setting
                mChange = double.Parse((string)dgvr.Cells["clmPrice"].Value);

                //Quantity setting
                int.TryParse(tbNumber.Text, out mNumber);

                // int.TryParse leaves mNumber at 0 when tbNumber is empty or not a whole number,
                // so that input lands in the zero-quantity alert, as does a typed 0. Nothing is
                // added to mTotal in that case.
                if (mNumber != 0)
                {
                    //Total
                    mTotal += mChange * mNumber;

                    //Goods memory
                    mItemName = (string)dgvr.Cells["clmName"].Value;

                    //Total amount text box setting
                    tbTotal.Text = String.Format(CultureResources.Culture, "{0:N2}", mTotal);

                    //Main process
                    salesTotal();

                    //Quantity initialization
                    mNumber = 1;
                    // salesTotal has already read mNumber and mChange for the journal line, so the
                    // reset to 1 must stay after that call. The box then shows 1 for the next
                    // item.
                    tbNumber.Text = mNumber.ToString();
                }
                else
                {
                    //Quantity 0 Alert
                    frmMessage message = new frmMessage();
                    // The zero-quantity path leaves mTotal, the journal and the controls
                    // untouched. The modal dialog blocks until it is dismissed.
                    message.Message = Properties.Resources.ALERT_QUANTITY_ZERO;
                    message.ShowDialog();
                }
            }
            else
            {
                //Not selected alert
                frmMessage message = new frmMessage();
                message.Message = Properties.Resources.ALERT_SELECT_ITEM;
                message.ShowDialog();
            }
        }

        /// <summary>
        /// item List SelectionChanged
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgvItemList_SelectionChanged(object sender, EventArgs e)
        {
            //Quantity text box is all check
            tbNumber.SelectAll();

            //Item image display
            DataGridViewRow dgvr = dgvItemList.CurrentRow;
            // Looks up the row's item name in mItemsDataList to find its image path, taking the
            // first entry whose ItemName matches exactly.
            if (dgvr != null)
            {
                string itemName = (string)dgvr.Cells["clmName"].Value;
                // Stays empty when no entry matches, and File.Exists returns false for an empty
                // path, so an unmatched item falls through to the placeholder bitmap.
                string itemImage = String.Empty;
                for (int i = 0; mItemsDataList.Count > i; i++)
                {
                    if (itemName == mItemsDataList[i].ItemName)
                    {
                        itemImage = mItemsDataList[i].ItemImage;
                        break;
                    }
                }
                // An image path that is set but points at no file also falls back to the
                // placeholder.
                if (File.Exists(itemImage))
                {
                    //If image check
                    pbItemImage.Image = Image.FromFile(itemImage);
                }
                else
                {
                    // The relative path resolves against the process's current directory. If the
                    // placeholder is missing too, pbItemImage keeps the image it showed before.
                    if (File.Exists("./res/ItemBackcolorWhite.bmp"))
                    {
                        pbItemImage.Image = Image.FromFile("./res/ItemBackcolorWhite.bmp");
                    }
                }
            }
        }

        /// <summary>
        /// Quantity text box KeyDown
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tbNumber_KeyDown(object sender, KeyEventArgs e)
        {
            // In BARCODE mode tbNumber works as the code entry box. In every other mode each key
            // is marked handled here.
            if (BARCODE == mChangeMode)
            {
                //Check the pressed key
                switch (e.KeyCode)
                {
                    // Return and the top-row digit keys D0 to D9 pass through. Numeric keypad keys
                    // have their own Keys values, so they fall to default with all other keys and
                    // are marked handled.
                    case (Keys.Return):
                    case (Keys.D0):
                    case (Keys.D1):
                    case (Keys.D2):
                    case (Keys.D3):
                    case (Keys.D4):
                    case (Keys.D5):
                    case (Keys.D6):
                    case (Keys.D7):
                    case (Keys.D8):
                    case (Keys.D9):
                        tbChange.Text = tbChange.Text.Remove(tbChange.SelectionStart, tbChange.SelectionLength);
                        break;
                    default:
                        e.Handled = true;
                        break;
                }

                //The upper limit of the digit of the quantity text box
                if (Const.ChangeMax.CODE_MAX_LENGTH <= tbNumber.Text.Length)
                {
                    // Once the box already holds CODE_MAX_LENGTH characters, every key including
                    // Return is marked handled. The Return check below still runs because it tests
                    // e.KeyCode, not e.Handled.
                    e.Handled = true;
                }

                //Quantity text box input start
                if (Keys.Return == e.KeyCode)
                {
                    // Return compares the entered text with each item's ItemNum as plain strings,
                    // so "0123" and "123" are different codes.
                    bool isFound = false;
                    for (int i = 0; i < mItemsDataList.Count; i++)
                    {
                        if (tbNumber.Text == mItemsDataList[i].ItemNum)
                        {
                            isFound = true;
                            //Sales amount setting
                            mChange = double.Parse(mItemsDataList[i].ItemAmount);

                            //Quantity setting
                            mNumber = 1;

                            //Total amount setting
                            mTotal += mChange * mNumber;

                            //Goods memory
                            mItemName = mItemsDataList[i].ItemName;

                            //Total amount text box setting
                            tbTotal.Text = String.Format(CultureResources.Culture, "{0:N2}", mTotal);
                            // Stops at the first match, so a duplicated ItemNum is sold once at
                            // the earlier entry's amount. Example: an ItemAmount of "3.20" adds
                            // 3.20 to mTotal with the quantity fixed at 1.
                            break;
                        }
                    }

                    if (isFound)
                    {
                        if (0 != mNumber)
                        {
                            //Main process
                            salesTotal();

                            //Quantity initialization
                            tbNumber.Text = "0";
                            // The box is reset to "0", focused and fully selected, so the next
                            // scanned code replaces the text instead of being appended to it.
                            tbNumber.Focus();
                            tbNumber.SelectAll();
                        }
                        else
                        {
                            //Quantity 0 Alert
                            frmMessage message = new frmMessage();
                            message.Message = Properties.Resources.ALERT_QUANTITY_ZERO;
                            message.ShowDialog();
                        }
                    }
                    else
                    {
                        //No goods found alert
                        frmMessage message = new frmMessage();
                        // An unknown code adds nothing to the sale. The box is cleared the same
                        // way so the operator can scan again.
                        message.Message = Properties.Resources.ALERT_NOITEM_FOUND;
                        message.ShowDialog();

                        //Quantity initialization
                        tbNumber.Text = "0";
                        tbNumber.Focus();
                        tbNumber.SelectAll();
                    }

                    //Quantity reset
                    mNumber = 1;
                }
            }
            else
            {
                //Not event processing
                e.Handled = true;
            }
        }

        /// <summary>
        /// Quantity text box Enter
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tbNumber_Enter(object sender, EventArgs e)
        {
            // Only in BARCODE mode does entering tbNumber record it as mBarcodeModeActiveTextBox.
            // In other modes the field keeps its previous value.
            if (BARCODE == mChangeMode)
            {
                mBarcodeModeActiveTextBox = tbNumber;
            }
        }

        /// <summary>
        /// The main data entry
        /// </summary>
        private void salesTotal()
        {
            //Journal creation
            tbJournal.Text += Journal.getChangeJournal(mItemName, mNumber, mChange * mNumber);

            //Cashin preparation operation
            //Button disable
            enableChangeControls(false);
            // Callers must set mItemName, mNumber, mChange and mTotal before calling. The journal
            // line above uses the first three, and the web call below sends mTotal.
            List<int> iMenuNoList = new List<int> { 5 };
            // Menu button 5 is the only menu button locked on each sale entry. The other menu
            // buttons keep their current state.
            enableMenuControls(iMenuNoList, false);

            //Image change
            changeImage(true);

            // timerInit runs before startTimer in every sequence in these handlers, so the timer
            // is reset before it starts.
            timerInit();
            startTimer();

            // Sends the running total, not the line amount, in hundredths. Math.Round stops
            // floating-point error from cutting a cent: a product such as 1998.9999999999998
            // becomes 1999. Math.Round on a double rounds an exact half to the even neighbour.
            WebService.Instance.RefreshSalesTotalOperation(Math.Round(mTotal * 100.0));
        }

        /// <summary>
        /// The previous button press of the sub-total
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnSubTotal_Click(object sender, EventArgs e)
        {
            // Subtotal works only while the heartbeat flag is set. Otherwise the else branch shows
            // the heartbeat-lost error and resets the screen.
            if (mIsHeartBeatReceived)
            {
                // NORMAL means manual amount entry, MANUAL_INPUT means manual cash-in, and ITEM
                // and BARCODE do nothing on this button.
                if (NORMAL == mChangeMode)
                {
                    //Acquisition of manually entered values
                    mChange = CommonUtility.getDoubleTextValue(tbChange.Text);

                    // A value of exactly 0 gives the zero-sales alert. Any other parsed value is
                    // added to mTotal and journalled.
                    if (0 != mChange)
                    {
                        mTotal += mChange;
                        // The journal line for a typed amount uses the MANUALINPUT text in
                        // parentheses as its item name.
                        mItemName = ("(" + Properties.Resources.MANUALINPUT + ")");

                        //Total amount text box setting
                        tbTotal.Text = String.Format(CultureResources.Culture, "{0:N2}", mTotal);

                        //Main process
                        salesTotal();
                    }
                    else
                    {
                        //The amount 0 yen alert
                        frmMessage message = new frmMessage();
                        message.Message = Properties.Resources.ALERT_SALES_ZERO;
                        message.ShowDialog();
                    }

                    //Manual input text box initialization
                    mChange = 0;
                    // Whether or not the amount was accepted, the entry box goes back to 0 with
                    // two decimals and tbNumber shows the balance mDeposit - mTotal. Example:
                    // deposit 20 and total 12.5 show 7.50.
                    tbChange.Text = String.Format(CultureResources.Culture, "{0:N2}", mChange);

                    //Settlement amount text box setting
                    tbNumber.Text = String.Format(CultureResources.Culture, "{0:N2}", mDeposit - mTotal);

                    //Manual input text box The focus and all check
                    tbChange.Focus();
                    // The box is focused and selected so the next typed amount replaces the 0.00.
                    tbChange.SelectAll();

                    return;
                }
                else if (ITEM == mChangeMode)
                {
                    return;
                }
                else if (BARCODE == mChangeMode)
                {
                    return;
                }
                else if (MANUAL_INPUT == mChangeMode)
                {
                    //Operation Mode of manual cash-in

                    //Mcc amount manual execution
                    mDeposit -= mManualCashin;

                    //Acquisition of manually entered values
                    mManualCashin = CommonUtility.getDoubleTextValue(tbChange.Text);

                    // mManualCashin holds the last manual figure. It is taken out of mDeposit just
                    // above and replaced by the new entry below, so each press sets the amount
                    // instead of adding to it. Example: deposit 25 with a previous 5 drops to 20,
                    // and a new entry of 8 makes it 28. Only values of 0 or more are sent to
                    // doManualCashin.
                    if (mManualCashin >= 0)
                    {
                        doManualCashin();
                    }

                    mDeposit += mManualCashin;

                    //The total amount display 0 yen of manual cash-in
                    tbChange.Text = String.Format(CultureResources.Culture, "{0:N2}", 0);

                    //Settlement amount display
                    tbNumber.Text = String.Format(CultureResources.Culture, "{0:N2}", mDeposit - mTotal);

                    //Manual input text box The focus and all check
                    tbChange.Focus();
                    tbChange.SelectAll();
                }
            }
            else
            {
                // Heartbeat lost: the error is shown modally, written to the debug log, and
                // initialize resets the screen. The same three steps repeat in the other device
                // actions below.
                string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                new frmMessage { Message = strMessage }.ShowDialog();
                LogWriter.writeDebugLog(strMessage);
                initialize();
            }
        }

        /// <summary>
        /// Manual cashin execution process
        /// </summary>
        private void doManualCashin()
        {
            // The amount goes out in hundredths, rounded as in salesTotal. The response is checked
            // for null before its result is read.
            UpdateManualDepositTotalResponseType response = WebService.Instance.UpdateManualDepositTotalCashinOperation(Math.Round(mManualCashin * 100.0));

            if (null != response)
            {
                LogWriter.writeOperationLog("ManualCashin Operation result:" + response.result);

                // A result of 0 counts as success, and only then is the amount written to the
                // operation log. Any other result shows ERROR_MANUALCASHIN.
                if (Convert.ToInt64(response.result) == 0)
                {
                    LogWriter.writeOperationLog("[Manual Cashin]amount:" + String.Format(CultureResources.Culture, "{0:N2}", mManualCashin));
                }
                else
                {
                    string strMessage = Properties.Resources.ERROR_MANUALCASHIN;
                    new frmMessage { Message = strMessage }.ShowDialog();
                }
            }
            else
            {
                // A null response is logged and shown to the operator with the same fixed text.
                string strMessage = "ManualCashin Response is null!";
                LogWriter.writeDebugLog(strMessage);
                new frmMessage { Message = strMessage }.ShowDialog();
            }
        }

        /// <summary>
        /// The last process
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnFinal_Click(object sender, EventArgs e)
        {
            // There are three paths. With AutoChange on, one press settles the sale and asks the
            // device for change. With it off, the first press while the button reads FINAL only
            // shows the balance and relabels the button STORE. The next press then takes the last
            // branch, which checks the deposit before asking for change.
            if (true == Properties.Settings.Default.AutoChange)
            {
                //Auto change enabled

                if (mIsHeartBeatReceived)
                {
                    // A total of exactly 0 gives the zero-sales alert, and nothing is sent to the
                    // device.
                    if (mTotal != 0)
                    {
                        lblModeDisplay.Visible = false;
                        // The mode label is swapped for the change-amount label, so the balance
                        // written to tbNumber reads as the amount owed back.
                        lblChangeAmount.Visible = true;

                        //End of sales
                        lblChangeAmount.Text = Properties.Resources.CHANGE_AMOUNT;

                        // Balance display
                        tbNumber.Text = String.Format(CultureResources.Culture, "{0:N2}", mDeposit - mTotal);

                        //Check the display state of the shopping list
                        if (mIsItemListDisp)
                        {
                            //Return the item list display
                            dispItemList(false);
                            mIsItemListDisp = false;
                        }

                        //Button enable
                        if (Properties.Settings.Default.ButtonManualcashinVisible)
                        {
                            // Menu button 1 is re-enabled only when the ButtonManualcashinVisible
                            // setting is on. enableChangeControls below does not touch menu
                            // buttons, so button 1 stays enabled.
                            List<int> iMenuNoList = new List<int> { 1 };
                            enableMenuControls(iMenuNoList, true);
                        }

                        // tbNumber becomes display-only while it shows the balance.
                        tbNumber.ReadOnly = true;

                        //Ten key switch to display mode
                        btnKeyDecimalPoint.Visible = false;

                        //Enable control
                        enableChangeControls(false);
                        // Menu buttons 3, 5 and 7 are locked for the change run. Unlike the STORE
                        // path, button 1 is left as set above.
                        List<int> iNoList = new List<int> { 3, 5, 7 };
                        enableMenuControls(iNoList, false);

                        //Image change
                        changeImage(true);

                        timerInit();
                        startTimer();

                        WebService.ChangeRequestInformation changeRequestInformation = new WebService.ChangeRequestInformation();

                        // ChangeOperation receives the sale total in hundredths. On this
                        // AutoChange path, the code does not compare mDeposit with mTotal before
                        // the request.
                        changeRequestInformation.Amount = Math.Round(mTotal * 100.0);
                        WebService.Instance.ChangeOperation(changeRequestInformation);

                        // IsInventory on MenuBtnManager is set once the change request has been
                        // issued, in this path and in the STORE path.
                        MenuBtnManager.IsInventory = true;
                    }
                    else
                    {
                        //Alert sales are 0 yen
                        frmMessage message = new frmMessage();
                        message.Message = Properties.Resources.ALERT_ZERO_SALES;
                        message.ShowDialog();
                    }
                }
                else
                {
                    string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                    new frmMessage { Message = strMessage }.ShowDialog();
                    LogWriter.writeDebugLog(strMessage);
                    initialize();
                }
            }
            else if (Properties.Resources.FINAL == btnFinal.Text)
            {
                //Auto change disabled, final input

                if (mTotal != 0)
                {
                    // This branch has no heartbeat check because it sends nothing to the device;
                    // it only updates the screen.
                    lblModeDisplay.Visible = false;
                    lblChangeAmount.Visible = true;

                    //End of sales
                    lblChangeAmount.Text = Properties.Resources.CHANGE_AMOUNT;

                    // Balance display
                    tbNumber.Text = String.Format(CultureResources.Culture, "{0:N2}", mDeposit - mTotal);

                    //Check the display state of the shopping list
                    if (mIsItemListDisp)
                    {
                        //Shopping List display return
                        dispItemList(false);
                        mIsItemListDisp = false;
                    }

                    //Ten key switch to display mode
                    btnKeyDecimalPoint.Visible = false;

                    //Enable control
                    enableChangeControls(false);
                    // enableChangeControls(false) has just disabled and greyed every change
                    // control. Final and Cancel are enabled again, and Final is recoloured and
                    // relabelled STORE, so the next Final press fails the FINAL text check and
                    // takes the store branch.
                    btnFinal.Enabled = true;
                    btnFinal.BackColor = Const.ButtonColors.Process.FINAL;
                    btnFinal.Text = Properties.Resources.STORE;
                    btnCancel.Enabled = true;

                    // As in the AutoChange path, menu button 1 returns only when the manual
                    // cash-in button setting is on.
                    if (Properties.Settings.Default.ButtonManualcashinVisible)
                    {
                        List<int> iMenuNoList = new List<int> { 1 };
                        enableMenuControls(iMenuNoList, true);
                    }
                }
                else
                {
                    //Alert sales are 0 yen
                    frmMessage message = new frmMessage();
                    message.Message = Properties.Resources.ALERT_ZERO_SALES;
                    message.ShowDialog();
                }
            }
            else
            {
                // The STORE press, reached whenever AutoChange is off and the button text is not
                // FINAL. It needs the heartbeat flag and mTotal <= mDeposit. Example: a total of
                // 12.50 with a deposit of 10.00 gives the deposit-shortage alert, and nothing is
                // sent.
                if (mIsHeartBeatReceived)
                {
                    //Final at the time of storing processing
                    if (mTotal <= mDeposit)
                    {
                        //Ten key switch to display mode
                        btnKeyDecimalPoint.Visible = false;

                        //Enable control
                        enableChangeControls(false);
                        // Menu buttons 1, 3, 5 and 7 are all locked before the change request, so
                        // manual cash-in is no longer reachable.
                        List<int> iMenuNoList = new List<int> { 1, 3, 5, 7 };
                        enableMenuControls(iMenuNoList, false);

                        //Image change
                        changeImage(true);
                        timerInit();
                        startTimer();

                        WebService.ChangeRequestInformation changeRequestInformation = new WebService.ChangeRequestInformation();

                        // Same hundredths conversion as the other device calls.
                        changeRequestInformation.Amount = Math.Round(mTotal * 100.0);
                        WebService.Instance.ChangeOperation(changeRequestInformation);

                        MenuBtnManager.IsInventory = true;
                    }
                    else
                    {
                        //Alert deposit shortage
                        frmMessage message = new frmMessage();
                        message.Message = Properties.Resources.ALERT_DEPOSIT;
                        message.ShowDialog();
                    }
                }
                else
                {
                    string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                    new frmMessage { Message = strMessage }.ShowDialog();
                    LogWriter.writeDebugLog(strMessage);
                    initialize();
                }
            }
        }

        /// <summary>
        /// Cancel
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Cancel needs the heartbeat flag. It puts the screen into its locked state before
            // cancelCashin starts the timer and sends the cancel request.
            if (mIsHeartBeatReceived)
            {
                //Check the display state of the shopping list
                if (mIsItemListDisp)
                {
                    //Return the item list display
                    dispItemList(false);
                    mIsItemListDisp = false;
                }

                //Ten key switch to display mode
                btnKeyDecimalPoint.Visible = false;

                //Enable control
                enableChangeControls(false);
                tbNumber.ReadOnly = true;
                List<int> iMenuNoList = new List<int> { 1 };
                // Menu button 1 is locked alongside the change controls while the cancel runs.
                enableMenuControls(iMenuNoList, false);

                //Cash-in cancel process
                cancelCashin();
            }
            else
            {
                string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                new frmMessage { Message = strMessage }.ShowDialog();
                LogWriter.writeDebugLog(strMessage);
                initialize();
            }
        }

        /// <summary>
        /// Cash-in cancellation request
        /// </summary>
        private void cancelCashin()
        {
            //Image change
            changeImage(true);
            // Uses the same image, timer-reset and timer-start order as a sale entry. The cancel
            // request is issued only after the timer is running.
            timerInit();

            //Timer start
            startTimer();

            WebService.Instance.CashinCancelOperation();
        }

        #region Menu button click process

        /// <summary>
        /// Menu button click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu1_Click(object sender, EventArgs e)
        {
            // In the Cashout menu state, button 1 needs the heartbeat flag. In any other state it
            // clears mManualCashin first, so the next MANUAL_INPUT subtotal press has no earlier
            // manual amount to take out of mDeposit.
            if (MenuBtnManager.MenuState.Cashout == MenuBtnManager.NowMenuState)
            {
                if (mIsHeartBeatReceived)
                {
                    //Withdrawn button processing
                    MenuBtnManager.GetUniqueInstance().doBtnClick(1);
                }
                else
                {
                    string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                    new frmMessage { Message = strMessage }.ShowDialog();
                    LogWriter.writeDebugLog(strMessage);
                    initialize();
                }
            }
            else
            {
                mManualCashin = 0;

                MenuBtnManager.GetUniqueInstance().doBtnClick(1);
            }
               
        }

        /// <summary>
        /// Menu button2 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu2_Click(object sender, EventArgs e)
        {
            // Uses the same heartbeat gate as button 1 in the Cashout state, but does not reset
            // mManualCashin.
            if (MenuBtnManager.MenuState.Cashout == MenuBtnManager.NowMenuState)
            {
                if (mIsHeartBeatReceived)
                {
                    //Menu processing process
                    MenuBtnManager.GetUniqueInstance().doBtnClick(2);
                }
                else
                {
                    string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                    new frmMessage { Message = strMessage }.ShowDialog();
                    LogWriter.writeDebugLog(strMessage);
                    initialize();
                }
            }
            else
            {
                MenuBtnManager.GetUniqueInstance().doBtnClick(2);
            }

        }

        /// <summary>
        /// Menu button3 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu3_Click(object sender, EventArgs e)
        {
            // In the Process state the start button is disabled before MenuBtnManager handles
            // button 3.
            if (MenuBtnManager.MenuState.Process == MenuBtnManager.NowMenuState)
            {
                enableStartButton(false);
            }
            //Menu processing process
            MenuBtnManager.GetUniqueInstance().doBtnClick(3);
        }

        /// <summary>
        /// Menu button4 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu4_Click(object sender, EventArgs e)
        {
            //Menu processing process
            MenuBtnManager.GetUniqueInstance().doBtnClick(4);
        }

        /// <summary>
        /// Menu button5 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu5_Click(object sender, EventArgs e)
        {
            //Menu processing process
            MenuBtnManager.GetUniqueInstance().doBtnClick(5);
        }

        /// <summary>
        /// Menu button6 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu6_Click(object sender, EventArgs e)
        {
            // Menu processing process
            MenuBtnManager.GetUniqueInstance().doBtnClick(6);
        }

        /// <summary>
        /// Menu button7 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu7_Click(object sender, EventArgs e)
        {
            //Menu処理過程
            MenuBtnManager.GetUniqueInstance().doBtnClick(7);
        }

        /// <summary>
        /// Menu button8 click 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnMenu8_Click(object sender, EventArgs e)
        {
            //Menu処理過程
            MenuBtnManager.GetUniqueInstance().doBtnClick(8);
        }
        #endregion
        #region Button control

        /// <summary>
        /// Enable menu control
        /// </summary>
        /// <param name="inMenuNoList">Menu number list</param>
        /// <param name="inEnable">Validity flag</param>
        private void enableMenuControls(List<int> inMenuNoList, bool inEnable)
        {
            // Only the listed buttons change. Numbers outside 1 to 8 hit default and are ignored,
            // duplicates repeat the same assignment, and an empty list changes nothing. Each
            // listed button's colour is set together with its Enabled flag: DISABLE when off,
            // Process.MENU when on.
            if (!inEnable)
            {
                for (int i = 0; i < inMenuNoList.Count; i++)
                {
                    switch (inMenuNoList[i])
                    {
                        case 1:
                            btnMenu1.Enabled = false;
                            btnMenu1.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 2:
                            btnMenu2.Enabled = false;
                            btnMenu2.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 3:
                            btnMenu3.Enabled = false;
                            btnMenu3.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 4:
                            btnMenu4.Enabled = false;
                            btnMenu4.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 5:
                            btnMenu5.Enabled = false;
                            btnMenu5.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 6:
                            btnMenu6.Enabled = false;
                            btnMenu6.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 7:
                            btnMenu7.Enabled = false;
                            btnMenu7.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        case 8:
                            btnMenu8.Enabled = false;
                            btnMenu8.BackColor = Const.ButtonColors.DISABLE;
                            break;
                        default:
                            break;
                    }
                }
            }
            else
            {
                for (int i = 0; i < inMenuNoList.Count; i++)
                {
                    switch (inMenuNoList[i])
                    {
                        case 1:
                            btnMenu1.Enabled = true;
                            btnMenu1.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 2:
                            btnMenu2.Enabled = true;
                            btnMenu2.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 3:
                            btnMenu3.Enabled = true;
                            btnMenu3.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 4:
                            btnMenu4.Enabled = true;
                            btnMenu4.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 5:
                            btnMenu5.Enabled = true;
                            btnMenu5.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 6:
                            btnMenu6.Enabled = true;
                            btnMenu6.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 7:
                            btnMenu7.Enabled = true;
                            btnMenu7.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        case 8:
                            btnMenu8.Enabled = true;
                            btnMenu8.BackColor = Const.ButtonColors.Process.MENU;
                            break;
                        default:
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Enable ten key control
        /// </summary>
        /// <param name="inEnable"></param>
        private void enableNumKeyControls(bool inEnable)
        {
            // Sets Enabled on the clear key, the decimal-point key and digits 0 to 9 together.
            // setColorNumKeyControls then recolours the same twelve keys to match.
            btnKeyClear.Enabled = inEnable;
            btnKeyDecimalPoint.Enabled = inEnable;
            btnKey0.Enabled = inEnable;
            btnKey1.Enabled = inEnable;
            btnKey2.Enabled = inEnable;
            btnKey3.Enabled = inEnable;
            btnKey4.Enabled = inEnable;
            btnKey5.Enabled = inEnable;
            btnKey6.Enabled = inEnable;
            btnKey7.Enabled = inEnable;
            btnKey8.Enabled = inEnable;
            btnKey9.Enabled = inEnable;

            setColorNumKeyControls(inEnable);
        }

        /// <summary>
        /// 数値钮的颜色恒定
        /// </summary>
        /// <param name="inEnable"></param>
        private void setColorNumKeyControls(bool inEnable)
        {
            // Sets colours only and leaves Enabled as it is, so calling this on its own can make
            // an enabled key look grey.
            if (inEnable)
            {
                btnKeyClear.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKeyDecimalPoint.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey0.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey1.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey2.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey3.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey4.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey5.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey6.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey7.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey8.BackColor = Const.ButtonColors.Process.NUMKEY;
                btnKey9.BackColor = Const.ButtonColors.Process.NUMKEY;
            }
            else
            {
                btnKeyClear.BackColor = Const.ButtonColors.DISABLE;
                btnKeyDecimalPoint.BackColor = Const.ButtonColors.DISABLE;
                btnKey0.BackColor = Const.ButtonColors.DISABLE;
                btnKey1.BackColor = Const.ButtonColors.DISABLE;
                btnKey2.BackColor = Const.ButtonColors.DISABLE;
                btnKey3.BackColor = Const.ButtonColors.DISABLE;
                btnKey4.BackColor = Const.ButtonColors.DISABLE;
                btnKey5.BackColor = Const.ButtonColors.DISABLE;
                btnKey6.BackColor = Const.ButtonColors.DISABLE;
                btnKey7.BackColor = Const.ButtonColors.DISABLE;
                btnKey8.BackColor = Const.ButtonColors.DISABLE;
                btnKey9.BackColor = Const.ButtonColors.DISABLE;
            }
        }

        /// <summary>
        /// Cash-in top 4 Buttons active control
        /// </summary>
        private void enableChangeControls(bool inEnable)
        {
            // btnSubTotal is disabled here whatever inEnable is. It is turned on only through
            // enableSubTotalButton, so that call must come after any enableChangeControls(true),
            // or it is undone.
            btnStart.Enabled = inEnable;
            btnMode.Enabled = inEnable;
            btnSubTotal.Enabled = false;
            btnFinal.Enabled = inEnable;
            btnCancel.Enabled = inEnable;

            // The ten-key pad follows the same flag, so disabling the change controls also locks
            // numeric entry.
            enableNumKeyControls(inEnable);
            setColorChangeControls(inEnable);
        }

        /// <summary>
        /// Cash-in top4 form colors
        /// </summary>
        private void setColorChangeControls(bool inEnable)
        {
            // Subtotal is greyed on every call, matching its unconditional disable in
            // enableChangeControls.
            btnSubTotal.BackColor = Const.ButtonColors.DISABLE;

            if (inEnable)
            {
                btnStart.BackColor = Const.ButtonColors.Process.START;
                btnMode.BackColor = Const.ButtonColors.Process.MODE;
                btnFinal.BackColor = Const.ButtonColors.Process.FINAL;
                btnCancel.BackColor = Const.ButtonColors.Process.CANCEL;
            }
            else
            {
                btnStart.BackColor = Const.ButtonColors.DISABLE;
                btnMode.BackColor = Const.ButtonColors.DISABLE;
                btnFinal.BackColor = Const.ButtonColors.DISABLE;
                btnCancel.BackColor = Const.ButtonColors.DISABLE;
            }
        }

        /// <summary>
        /// Process Enable start button control
        /// </summary>
        /// <param name="inEnable"></param>
        private void enableStartButton(bool inEnable)
        {
            // Toggles the start button on its own, pairing Enabled with the START or DISABLE
            // colour. This lets the Process state re-enable it after enableChangeControls has
            // locked everything.
            btnStart.Enabled = inEnable;
            if (inEnable)
            {
                btnStart.BackColor = Const.ButtonColors.Process.START;
            }
            else
            {
                btnStart.BackColor = Const.ButtonColors.DISABLE;
            }
        }

        /// <summary>
        /// The previous button control enable
        /// </summary>
        /// <param name="inEnable">Activity flag</param>
        private void enableSubTotalButton(bool inEnable)
        {
            // Toggles only the subtotal button with its SUBTOTAL or DISABLE colour, the one way to
            // enable it given enableChangeControls.
            btnSubTotal.Enabled = inEnable;
            if (inEnable)
            {
                btnSubTotal.BackColor = Const.ButtonColors.Process.SUBTOTAL;
            }
            else
            {
                btnSubTotal.BackColor = Const.ButtonColors.DISABLE;
            }
        }
        #endregion

        #region Menu control event processing

        private void clsMenuBtnManager_ChangeMenuStateEvent(object sender, EventArgs e)
        {
            // The sender is unboxed as the new MenuState, so whoever raises this event passes the
            // state value instead of a source object. Every listed state except Exchange locks the
            // change controls. Process also re-enables the start button and hides tcExchange, and
            // states not listed change nothing.
            switch ((MenuBtnManager.MenuState)sender)
            {
                case MenuBtnManager.MenuState.Process:
                    enableChangeControls(false);
                    enableStartButton(true);
                    tcExchange.Visible = false;
                    break;
                case MenuBtnManager.MenuState.Function:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Admin:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Maintenance:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Collect:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Charge:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Cashout:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Report:
                    enableChangeControls(false);
                    break;
                case MenuBtnManager.MenuState.Exchange:
                    // Exchange needs the heartbeat flag. With IsEnableExchangePattern on, cash-in
                    // starts only if the pattern file fills the tabs. A failed check leaves the
                    // controls as they were once its error message closes.
                    if (mIsHeartBeatReceived)
                    {
                        if (Properties.Settings.Default.IsEnableExchangePattern)
                        {
                            if (dispExchangeTab())
                            {
                                // On success, menu button 8 and the start button are locked before
                                // cash-in begins.
                                List<int> iMenuNoList = new List<int> { 8 };
                                enableMenuControls(iMenuNoList, false);
                                enableStartButton(false);
                                startCashin();
                            }
                        }
                        else
                        {
                            // Without patterns, cash-in starts and the modal frmExchange runs the
                            // exchange. Only an OK result passes its journal to endCashout.
                            startCashin();

                            frmExchange frmExchange = new frmExchange();
                            frmExchange.ShowDialog();

                            if (DialogResult.OK == frmExchange.DialogResult)
                            {
                                MenuBtnManager.GetUniqueInstance().endCashout(frmExchange.ExchangeJournal);
                            }

                            // The menu title returns to Process and initialize resets the screen
                            // whatever the dialog's result was.
                            MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Process);

                            initialize();
                        }
                    }
                    else
                    {
                        string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                        new frmMessage { Message = strMessage }.ShowDialog();
                        LogWriter.writeDebugLog(strMessage);
                        initialize();
                    }
                    break;
                default:
                    break;
            }
        }

        #endregion

        #region Exchange
        /// <summary>
        /// Exchange pattern button tab displayed
        /// </summary>
        /// <returns></returns>
        private bool dispExchangeTab()
        {
            // The pattern list is rebuilt from the file on every call. Exceptions thrown while
            // reading, such as from a missing file, are not caught here.
            readExchangePattern();

            // Validation runs before any tab is touched, so invalid pattern data leaves the tabs
            // as they were.
            if (!checkExchangePatternData())
            {
                string strMessage = Properties.Resources.ERROR_EXCHANGE_FORMAT;
                new frmMessage { Message = strMessage }.ShowDialog();
                return false;
            }

            // Each tab is matched by position to the pattern entry with the same index and to the
            // buttons createExchangeControl gives for that index. The tab title is Amount/100
            // followed by Cc, so Amount 1000 with Cc "EUR" shows "10EUR".
            for (int i = 0; i < tcExchange.TabCount; i++)
            {
                List<Button> BtnList = new List<Button>();
                createExchangeControl(ref BtnList, i);

                if (mExchangePatternDataList.Count > i)
                {
                    tcExchange.TabPages[i].Text = string.Format("{0}{1}", (mExchangePatternDataList[i].Amount / 100), mExchangePatternDataList[i].Cc);

                    for (int j = 0; j < BtnList.Count; j++)
                    {
                        // Buttons past the entry's number of patterns are hidden. Patterns beyond
                        // the tab's buttons are not shown.
                        if (mExchangePatternDataList[i].ExchangePatternList.Count > j)
                        {
                            BtnList[j].Text = mExchangePatternDataList[i].ExchangePatternList[j].PatternName;
                        }
                        else
                        {
                            BtnList[j].Visible = false;
                        }
                    }
                }
                else
                {
                    // A tab with no matching entry is removed, and i steps back so the loop
                    // re-reads the same index, which now holds the next tab. Example: three tabs
                    // and one entry. Tab 0 is filled, tab 1 is removed (count 2), i returns to 1,
                    // the former tab 2 is removed (count 1), and the loop ends with one tab.
                    tcExchange.TabPages.RemoveAt(i);
                    i--;
                }
            }

            // Returns true once the tabs are filled. The only false result comes from the
            // validation step above.
            return true;
        }

        /// <summary>
        /// Check the interior of the exchange pattern
        /// Determination of the amount of each pattern, the judgment of the storage presence denomination of the live machine
        /// </summary>
        /// <returns></returns>
        private bool checkExchangePatternData()
        {
            try
            {
                // Note inventory is fetched for the first entry's Cc and coin inventory for the
                // MainCurrency setting, and both lists serve every entry. An empty pattern list
                // makes the [0] index throw, which the catch turns into false.
                List<Denomination> NoteDenomi = InventoryInformation.getInventoryType4NoteDenomi(mExchangePatternDataList[0].Cc);
                List<Denomination> CoinDenomi = InventoryInformation.getInventoryType4CoinDenomi(Properties.Settings.Default.MainCurrency);

                // Every entry and pattern is checked. The first failing sum returns false at once
                // and leaves later patterns' IsShortage flags as they were.
                for (int i = 0; i < mExchangePatternDataList.Count; i++)
                {
                    string Cc = mExchangePatternDataList[i].Cc;
                    double Amount = mExchangePatternDataList[i].Amount;

                    // For each pattern, face value times pieces over its denominations must add up
                    // exactly to the entry's Amount. Example: Amount 2000 with 1×1000 and 2×500
                    // sums to 2000 and passes, while 1×1000 and 1×500 sums to 1500 and fails.
                    for (int j = 0; j < mExchangePatternDataList[i].ExchangePatternList.Count; j++)
                    {
                        //Sum total for the interior
                        double sum = 0;

                        //Interior Denomination
                        List<Denomination> listDenomi = getDenomiList(Cc, mExchangePatternDataList[i].ExchangePatternList[j].PatternCalc);

                        //Initialization of shortage judgment
                        mExchangePatternDataList[i].ExchangePatternList[j].IsShortage = false;

                        //Determination of each denomination
                        for (int k = 0; k < listDenomi.Count; k++)
                        {
                            // Devid 1 is checked against note inventory and 2 against coin
                            // inventory. Other Devid values skip the shortage check but still
                            // count toward the sum.
                            if (1 == listDenomi[k].Devid)
                            {
                                //Bill
                                int SumPiece = 0;
                                // Inventory rows with the same face value are summed before the
                                // comparison. For example, two note rows of one Fv holding 3 and 2
                                // pieces give 5, and a pattern needing 6 is then marked
                                // IsShortage. A shortage only flags the pattern and does not make
                                // the check fail.
                                for (int m = 0; m < NoteDenomi.Count; m++)
                                {
                                    if (NoteDenomi[m].Fv == listDenomi[k].Fv)
                                    {
                                        SumPiece += NoteDenomi[m].Piece;
                                    }
                                }

                                //Shortage judgment
                                if (SumPiece < listDenomi[k].Piece)
                                {
                                    mExchangePatternDataList[i].ExchangePatternList[j].IsShortage = true;
                                }
                            }
                            else if (2 == listDenomi[k].Devid)
                            {
                                //Coin
                                int SumPiece = 0;
                                for (int m = 0; m < CoinDenomi.Count; m++)
                                {
                                    if (CoinDenomi[m].Fv == listDenomi[k].Fv)
                                    {
                                        SumPiece += CoinDenomi[m].Piece;
                                    }
                                }

                                //Shortage judgment
                                if (SumPiece < listDenomi[k].Piece)
                                {
                                    mExchangePatternDataList[i].ExchangePatternList[j].IsShortage = true;
                                }
                            }

                            // Every denomination adds face value times pieces to the pattern
                            // total, whether or not it is short.
                            sum += (listDenomi[k].Fv * listDenomi[k].Piece);
                        }

                        // An exact double comparison, so the file's amount and the computed sum
                        // must match exactly.
                        if (Amount != sum)
                        {
                            return false;
                        }
                    }
                }
            }
            catch (System.Exception e)
            {
                // Any exception from the inventory calls, getDenomiList or the list access is
                // logged and treated as invalid pattern data.
                LogWriter.writeDebugLog(e.ToString());
                return false;
            }

            return true;
        }

        /// <summary>
        /// Button object tab acquisition for each control generation
        /// </summary>
        /// <param name="refExchangeButton">Button list to fill</param>
        /// <param name="inTabIndex">Tab index</param>
        private void createExchangeControl(ref List<Button> refExchangeButton, int inTabIndex)
        {
            // Fills the caller's list with the five buttons of the tab whose index equals one of
            // the Const.ExchangeTab constants. Any other index leaves the list empty, so
            // dispExchangeTab sets no button text for that tab.
            switch (inTabIndex)
            {
                case Const.ExchangeTab.TAB_ITEM_EXCHANGE1:
                    refExchangeButton.Add(btnExchange1_1);
                    refExchangeButton.Add(btnExchange1_2);
                    refExchangeButton.Add(btnExchange1_3);
                    refExchangeButton.Add(btnExchange1_4);
                    refExchangeButton.Add(btnExchange1_5);
                    break;
                case Const.ExchangeTab.TAB_ITEM_EXCHANGE2:
                    refExchangeButton.Add(btnExchange2_1);
                    refExchangeButton.Add(btnExchange2_2);
                    refExchangeButton.Add(btnExchange2_3);
                    refExchangeButton.Add(btnExchange2_4);
                    refExchangeButton.Add(btnExchange2_5);
                    break;
                case Const.ExchangeTab.TAB_ITEM_EXCHANGE3:
                    refExchangeButton.Add(btnExchange3_1);
                    refExchangeButton.Add(btnExchange3_2);
                    refExchangeButton.Add(btnExchange3_3);
                    refExchangeButton.Add(btnExchange3_4);
                    refExchangeButton.Add(btnExchange3_5);
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Exchange pattern file reading process
        /// </summary>
        private void readExchangePattern()
        {
            // Clears the previous patterns so each read replaces the list instead of appending to
            // it.
            mExchangePatternDataList.Clear();

            string Filepath = Properties.Settings.Default.ExchangePatternFile;
            // A setting value with no backslash is treated as a file name under the current
            // directory and joined by plain string concatenation. A value containing a backslash
            // is used as given.
            if (Filepath.IndexOf('\\') < 0)
            {
                //Path setting
                Filepath = CommonUtility.getCurrentDir() + Filepath;
            }

            System.Xml.XmlDocument xmlDoc = new System.Xml.XmlDocument();
            // With XmlResolver set to null, Load does not resolve external resources such as DTDs
            // or external entities that the file refers to.
            xmlDoc.XmlResolver = null;
            // Load throws if the file is missing or is not well-formed XML.
            xmlDoc.Load(Filepath);

            // Walks every sibling after the first "Source" element, including other element
            // names, and reads "cc" and "amount" from each element. Comments and other non-element
            // nodes are skipped. An element without those attributes throws a
            // NullReferenceException here, and this method does not catch it.
            for (System.Xml.XmlNode nodeSource = xmlDoc["Exchange"]["Source"]; nodeSource != null; nodeSource = nodeSource.NextSibling)
            {
                if (nodeSource.NodeType != System.Xml.XmlNodeType.Element)
                {
                    continue;
                }
                ExchangePatternData exchangePatternData = new ExchangePatternData();
                exchangePatternData.Cc = nodeSource.Attributes["cc"].Value;
                // The amount attribute goes through the same getDoubleTextValue helper used for
                // typed amounts.
                exchangePatternData.Amount = CommonUtility.getDoubleTextValue(nodeSource.Attributes["amount"].Value);

                // A source element with no child nodes is dropped entirely instead of being added
                // with an empty pattern list.
                if (nodeSource.HasChildNodes)
                {
                    for (System.Xml.XmlNode nodePattern = nodeSource.FirstChild; nodePattern != null; nodePattern = nodePattern.NextSibling)
                    {
                        // Only children named Pattern that have their own children become
                        // patterns. A Pattern lacking Name or Calc leaves that property as the new
                        // ExchangePattern had it.
                        if (nodePattern.Name.Equals("Pattern") && nodePattern.HasChildNodes)
                        {
                            System.Xml.XmlNode nodeChild = nodePattern.FirstChild;

                            ExchangePattern pattern = new ExchangePattern();

                            for (; nodeChild != null; nodeChild = nodeChild.NextSibling)
                            {
                                // If Name or Calc appears more than once, the last one read wins.
                                if (nodeChild.Name.Equals("Name"))
                                {
                                    pattern.PatternName = nodeChild.InnerText;
                                }
                                else if (nodeChild.Name.Equals("Calc"))
                                {
                                    pattern.PatternCalc = nodeChild.InnerText;
                                }
                            }
                            exchangePatternData.ExchangePatternList.Add(pattern);
                        }
                    }
                    // A Source with children but no usable Pattern is still added with an empty
                    // list. checkExchangePatternData then has no pattern to check for it and
                    // passes it.
                    mExchangePatternDataList.Add(exchangePatternData);
                }
            }
        }
        #endregion
    }
}
