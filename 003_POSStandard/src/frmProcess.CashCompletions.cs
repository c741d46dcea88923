/*
 * Holds the main form's completion handlers for the cash machine service operations: inventory,
 * the start, cancel and end of cash-in, the start, cancel and end of replenishment from the
 * entrance, payout, and change. It also holds helpers that split an amount into denominations,
 * parse an exchange pattern and send requests. The senders show a busy image, start the timer and
 * call WebService. Each handler later sets mEndProcess, checks for a null reply and a "0" result,
 * logs the returned cash, adds to tbJournal and resets the screen through initialize and
 * changeImage(false). The flags mIsStartCashin, mIsExchanging and mRetryCount, together with
 * MenuBtnManager.NowMenuState, carry state from a request to its reply, and in Exchange state a
 * successful EndCashin can lead to doExchangeCashout.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;
using POSStandard.glory.lantafen;

namespace POSStandard
{
    /// <summary>
    /// メインフォーム
    /// </summary>
    public partial class frmProcess : Form
    {
        /// <summary>
        /// 払出金額をもとに払出種別(金種ごとの枚数)を割り出す
        /// </summary>
        /// <param name="inAmount">払出金額</param>
        /// <param name="inDenomiList">払出種別</param>
        private void setAmountDenomi(double inAmount, List<Denomination> inDenomiList)
        {
            // A fresh inventory list is fetched on each call, so the split uses the current stock
            // counts in Piece. The sort has no device-id key, so entries with the same currency
            // and face value have no set order between them.
            List<Denomination> mDenomination = InventoryInformation.getInventoryType4Denomi(
                Properties.Settings.Default.MainCurrency);

            // 通貨区分の昇順、額面の降順でソート
            mDenomination.Sort(new MultiKeyComp<Denomination>
                (delegate(Denomination x, Denomination y) { return x.Cc.CompareTo(y.Cc); },
                 delegate(Denomination x, Denomination y) { return y.Fv.CompareTo(x.Fv); }));

            // The amount is cut to whole units, and the fraction is dropped. The cast goes through
            // int, so an amount above int range does not fit.
            long lAmount = (int)Math.Floor(inAmount);

            // Math.DivRem overwrites both on every pass, and lRemainder is then raised when stock
            // runs short.
            long lQuotient = 0;
            long lRemainder = 0;

            // The list is built from a fresh inventory copy on each call. Entries are appended to
            // the list the caller passes in, so a list that is not empty keeps its old entries.
            for (int i = 0; i < mDenomination.Count; i++)
            {
                // Only currency, face value and device id are copied. Piece is set below to the
                // count to pay out, not to the stock.
                Denomination mDenomi = new Denomination();
                mDenomi.Cc = mDenomination[i].Cc;
                mDenomi.Fv = mDenomination[i].Fv;
                mDenomi.Devid = mDenomination[i].Devid;

                // Greedy split: each face value takes as many pieces as the amount holds, capped
                // by the stock in Piece. Example: 1,660 with 1000 and 500 in stock, 100 and 10
                // plentiful, gives 1000x1, 500x1, 100x1, 10x6.
                lQuotient = Math.DivRem(lAmount, mDenomination[i].Fv, out lRemainder);

                // A face value whose quotient is zero is left out of the list, so only pieces
                // actually needed are added.
                if (0 < lQuotient && lQuotient <= mDenomination[i].Piece)
                {
                    // Example: an amount of 660 and Fv 500 with 3 in stock give a quotient of 1,
                    // so 500 x 1 is added and 160 is left for the next face value.
                    mDenomi.Piece = (int)lQuotient;
                    inDenomiList.Add(mDenomi);
                }
                else if (lQuotient > mDenomination[i].Piece)
                {
                    // Only the pieces in stock are taken. The rest of the quotient is not dropped,
                    // because it is added back to the remainder on the next line.
                    mDenomi.Piece = mDenomination[i].Piece;

                    // When stock runs short, the value the missing pieces would have covered goes
                    // back into the remainder, so smaller face values make it up. Example: 3,000
                    // with two 1000 notes in stock gives 1000x2, and 1000 carries over to the next
                    // face value.
                    lRemainder += ((lQuotient - mDenomination[i].Piece) * mDenomination[i].Fv);

                    inDenomiList.Add(mDenomi);
                }

                // The loop only stops early once the remainder is zero. If no face value can cover
                // the rest, the list holds less than the amount asked for, and the shortfall is
                // never reported.
                if (0 < lRemainder)
                {
                    // The remainder becomes the amount for the next, smaller face value. Example:
                    // after 500 x 1 from 660, the next pass works on 160.
                    lAmount = lRemainder;
                }
                else
                {
                    // lAmount is not read again after the break.
                    lAmount = 0;
                    break;
                }
            }
        }

        /// <summary>
        /// 救済入庫キャンセル処理実行
        /// </summary>
        private void cancelReplenishmentFromEntrance()
        {
            // The busy image and the timer are set up before the service call, so both are in
            // place before any reply can arrive.
            changeImage(true);

            timerInit();
            startTimer();

            WebService.Instance.ReplenishmentFromEntranceCancelOperation();
        }

        /// <summary>
        /// Follows the same order as the cancel starter: image, timer, then the request.
        /// </summary>
        private void endReplenishmentFromEntrance()
        {
            changeImage(true);

            timerInit();
            startTimer();

            WebService.Instance.EndReplenishmentFromEntranceOperation();
        }

        private void endCashin()
        {
            changeImage(true);

            timerInit();
            startTimer();

            // The request is sent before the inventory flag is changed. In Exchange state the flag
            // is not changed here, and doExchangeCashout sets it to false when the exchange payout
            // is sent.
            WebService.Instance.EndCashinOperation();

            if (MenuBtnManager.NowMenuState != MenuBtnManager.MenuState.Exchange)
            {
                //釣銭機更新
                MenuBtnManager.IsInventory = true;
            }
        }

        /// <summary>
        /// 金種区分から払出指示種別に変換して返却
        /// </summary>
        /// <param name="inCc">通貨区分</param>
        /// <param name="inExchangePatternCalc">金正区分</param>
        /// <returns></returns>
        private List<Denomination> getDenomiList(String inCc, String inExchangePatternCalc)
        {
            // +で文字列を区切る
            //Y1*3+Y5*5+Y10*4
            String[] inDenoCalc = inExchangePatternCalc.Split('+');

            // Example: "C500*3+Y1000" gives two entries, 500 x 3 with Devid 2 and 1000 x 1 with
            // Devid 1, both with currency inCc and Status 0. An empty pattern does not give an
            // empty list: Split returns one empty token, and Substring(1) on it throws.
            List<Denomination> retList = new List<Denomination>();

            for (int i = 0; i < inDenoCalc.Length; i++)
            {
                Denomination mCash = new Denomination { Cc = inCc };
                mCash.Status = 0;

                // Each '+'-separated token is either a letter prefix plus a face value ("Y10"), or
                // that plus '*' and a count ("Y10*4"). A bare token counts as one piece.
                int lPiecePos = inDenoCalc[i].IndexOf('*');                

                // 500*に*があった場合は500*3と判断して3枚又は3個と判断

                if (0 <= lPiecePos)
                {
                    // The text after '*' must be an integer. An empty count, as in "Y500*", makes
                    // int.Parse throw, so a trailing '*' is not read as one piece.
                    mCash.Piece = int.Parse(inDenoCalc[i].Substring(lPiecePos + 1));
                    String strFv = inDenoCalc[i].Substring(0, lPiecePos);
                    // Substring(1) drops exactly one prefix character before the face value. A
                    // prefix of any other length, or a non-numeric part, makes int.Parse throw.
                    mCash.Fv = int.Parse(strFv.Substring(1));

                    // Any 'C' in the face-value part marks a coin (Devid 2); anything else is a
                    // note (Devid 1).
                    if (0 <= strFv.IndexOf('C'))
                    {
                        // 硬貨
                        mCash.Devid = 2;
                    }
                    else
                    {
                        // 紙幣
                        mCash.Devid = 1;
                    }
                }
                else
                {
                    mCash.Piece = 1;
                    // Without '*', everything after the token's first character is the face value,
                    // and the 'C' test below looks at the whole token.
                    mCash.Fv = int.Parse(inDenoCalc[i].Substring(1));

                    if (0 <= inDenoCalc[i].IndexOf('C'))
                    {
                        // 硬貨
                        mCash.Devid = 2;
                    }
                    else
                    {
                        // 紙幣
                        mCash.Devid = 1;
                    }
                }

                // Entries are kept in pattern order and are not merged, so "Y10*2+Y10*3" gives two
                // separate entries for face value 10.
                retList.Add(mCash);
            }

            return retList;
        }

        /// <summary>
        /// All fifteen exchange button handlers differ only in the two numbers passed to
        /// doExchange, which match the digits in each button's name.
        /// </summary>
        private void btnExchange1_1_Click(object sender, EventArgs e)
        {
            doExchange(1, 1);
        }

        private void btnExchange1_2_Click(object sender, EventArgs e)
        {
            doExchange(1, 2);
        }

        private void btnExchange1_3_Click(object sender, EventArgs e)
        {
            doExchange(1, 3);
        }

        private void btnExchange1_4_Click(object sender, EventArgs e)
        {
            doExchange(1, 4);
        }

        private void btnExchange1_5_Click(object sender, EventArgs e)
        {
            doExchange(1, 5);
        }

        private void btnExchange2_1_Click(object sender, EventArgs e)
        {
            doExchange(2, 1);
        }

        private void btnExchange2_2_Click(object sender, EventArgs e)
        {
            doExchange(2, 2);
        }

        private void btnExchange2_3_Click(object sender, EventArgs e)
        {
            doExchange(2, 3);
        }

        private void btnExchange2_4_Click(object sender, EventArgs e)
        {
            doExchange(2, 4);
        }

        private void btnExchange2_5_Click(object sender, EventArgs e)
        {
            doExchange(2, 5);
        }

        private void btnExchange3_1_Click(object sender, EventArgs e)
        {
            doExchange(3, 1);
        }

        private void btnExchange3_2_Click(object sender, EventArgs e)
        {
            doExchange(3, 2);
        }

        private void btnExchange3_3_Click(object sender, EventArgs e)
        {
            doExchange(3, 3);
        }

        private void btnExchange3_4_Click(object sender, EventArgs e)
        {
            doExchange(3, 4);
        }

        private void btnExchange3_5_Click(object sender, EventArgs e)
        {
            doExchange(3, 5);
        }

        private void clsWebService_CompleteInventory(object sender, EventArgs e)
        {
            try
            {
                // Each completion handler in this file sets mEndProcess first, before its reply is
                // checked.
                mEndProcess = true;

                // Cleared before the result is read, so the flag is false after this handler on
                // every outcome.
                MenuBtnManager.IsInventory = false;

                // This checks result directly on the info object, while the cancel and end
                // handlers check a nested response object.
                if (((WebService)sender).clsInventoryResInfo.result == null)
                {
                    // A null result shows a fixed message, and the finally block below still
                    // resets the screen.
                    String mErrMsg = "Inventory Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();
                }
                else
                {
                    String mResult = ((WebService)sender).clsInventoryResInfo.result;

                    LogWriter.writeOperationLog("Inventory Operation result:" + mResult);

                    // On success only the Start menu state reopens the CashIn menu. The finally
                    // block below still resets the menu and the start button on every path.
                    if ("0" == mResult)
                    {
                        //正常終了                    
                        //click startの場合のみ分岐させる

                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Start)
                        {
                            List<int> onList = new List<int>();
                            onList.Add((int)MenuBtnManager.MenuState.CashIn);
                            // Only CashIn is turned on here. The finally block then runs
                            // MenuBtnManager.initialize, so the effect of this call depends on
                            // what that method resets.
                            enableMenuControls(onList, true);
                        }
                    }
                    else
                    {
                        //異常終了
                        String mErrMsg = Properties.Resources.ERROR_INVENTORY + "(" + mResult + ")\r\n\r\n";
                        // The message joins the resource text, the result code in parentheses and
                        // the description getResultText gives for that code. The other handlers
                        // build their error messages the same way.
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_INVENTORY + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();
            }
            finally
            {
                // This runs on every outcome, including exceptions, so the screen always returns
                // to the start state and the inventory shown is refreshed.
                MenuBtnManager.GetUniqueInstance().initialize();
                enableStartButton(true);

                changeImage(false);

                //在高表示更新
                dispInventory();
            }
        }

        private void clsWebService_CompleteStartCashIn(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                // On a null reply the screen is not reset with initialize(), unlike the error
                // branch below. The busy image is cleared here and again in finally.
                if (((WebService)sender).clsStartCashinResInfo.result == null)
                {
                    String mErrMsg = "StartCashin Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    changeImage(false);
                }
                else
                {
                    String mResult = ((WebService)sender).clsStartCashinResInfo.result;

                    LogWriter.writeOperationLog("StartCashin Operation result:" + mResult);

                    // Any result other than "0" is an error. initialize() resets the screen so no
                    // cash-in session is left half open.
                    if ("0" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_STARTCASHIN + "(" + mResult + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        initialize();
                    }
                    else
                    {

                        // This is set before the branches on menu state, so a successful start is
                        // recorded even when the state is neither Start nor Exchange.
                        mIsStartCashin = true;

                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Start)
                        {
                            // In Start state the change display and its controls open, the start
                            // button is disabled and only CashIn is enabled in the menu.
                            startChangeDisplay();

                            enableChangeControls(true);

                            // Only NORMAL mode enables the subtotal button here.
                            if (mChangeMode == NORMAL)
                            {
                                //固定釣りモードの場合
                                enableSubTotalButton(true);
                            }

                            enableStartButton(false);

                            List<int> onList = new List<int>();
                            onList.Add((int)MenuBtnManager.MenuState.CashIn);

                            enableMenuControls(onList, true);
     
                            // This is an assignment, not +=, so the journal starts over with the
                            // change header.
                            tbJournal.Text = Journal.getChangeHeader();
                        }
                        else if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Exchange)
                        {
                            // In Exchange state the total entry is locked, the deposit field is
                            // highlighted, and the exchange tabs are shown but disabled. The
                            // journal is replaced with the exchange header, and only ExStart is
                            // enabled.
                            tbTotal.Enabled = false;
                            tbDeposit.BackColor = Color.LemonChiffon;
                            lblDepositAmount.Visible = true;
                            tcExchange.Visible = true;
                            tcExchange.Enabled = false;
                            setExchangeControlStatus(false);
                            tbJournal.Text = Journal.getExchangeHeaderJournal();

                            List<int> onList = new List<int>();
                            onList.Add((int)MenuBtnManager.MenuState.ExStart);
                            enableMenuControls(onList, true);

                            // This is cleared so the exchange buttons can start a new exchange for
                            // this deposit.
                            mIsExchanging = false;
                        }


                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_STARTCASHIN + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();

                //両替の場合

                List<int> onList = new List<int>();
                // ExStart is enabled here whatever the menu state was when the exception occurred.
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                enableMenuControls(onList, true);
            }
            finally
            {
                // The busy image is cleared on every path, even where an earlier branch already
                // cleared it.
                changeImage(false);
            }
        }

        private void clsWebService_CompleteCashinCancel(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                // On null and error replies the busy image is cleared, the inventory flag is
                // cleared and the screen is reset. A successful cancel leaves the inventory flag
                // as it was.
                if (((WebService)sender).clsCashinCancelResInfo.response == null)
                {
                    String mErrMsg = "CashinCancel Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    changeImage(false);

                    MenuBtnManager.IsInventory = false;
                    initialize();
                }
                else
                {
                    String mResult = ((WebService)sender).clsCashinCancelResInfo.response.result;

                    LogWriter.writeOperationLog("CashinCancel Operation result:" + mResult);

                    if ("0" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_CANCELCASHIN + "(" + mResult + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        changeImage(false);
                        
                        MenuBtnManager.IsInventory = false;
                        initialize();
                    }
                    else
                    {
                        //記帳データ生成
                        POSStandard.glory.lantafen.CashType[] cash = ((WebService)sender).clsCashinCancelResInfo.response.Cash;

                        // The Cash array and each Denomination list may be null. Both are checked
                        // before logging, but the journal call below still receives the array,
                        // which may be null.
                        if (cash != null)
                        {
                            for (int i = 0; i < cash.Length; i++)
                            {
                                String info = string.Empty;
                                info = "Cash Type:" + cash[i].type + "\r\n";
                                if (cash[i].Denomination != null)
                                {
                                    for (int j = 0; j < cash[i].Denomination.Length; j++)
                                    {
                                        info += "Denomi cc:" + cash[i].Denomination[j].cc
                                            + " fv;" + cash[i].Denomination[j].fv + " piece:" + cash[i].Denomination[j].Piece + "\r\n";
                                    }
                                    LogWriter.writeOperationLog(info);
                                }
                            }
                        }

                        // Appended, so the cancel lines follow whatever tbJournal already holds.
                        tbJournal.Text += Journal.getCancelCashinJournal(cash);
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_CANCELCASHIN + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();
            
                //両替の場合
                List<int> onList = new List<int>();
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                // As in the start handler, the exception path enables ExStart regardless of menu
                // state.
                enableMenuControls(onList, true);
            }
            finally
            {
                // The screen resets after every cancel outcome, so error branches that already
                // called initialize() run it twice.
                initialize();
                changeImage(false);
            }
        }

        private void clsWebService_CompleteEndCashIn(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (((WebService)sender).clsEndCashinResInfo.response == null)
                {
                    String mErrMsg = "EndCashin Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    changeImage(false);

                    // The null and error branches reset the screen themselves. The success path
                    // resets it only when the state is not Exchange.
                    MenuBtnManager.IsInventory = false;
                    initialize();
                }
                else
                {
                    String mResult = ((WebService)sender).clsEndCashinResInfo.response.result;

                    LogWriter.writeOperationLog("EndCashin Operation result:" + mResult);

                    if ("0" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_ENDCASHIN + "(" + mResult + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        changeImage(false);

                        MenuBtnManager.IsInventory = false;
                        initialize();
                    }
                    else
                    {
                        // Unlike the cancel reply, the end reply carries a single CashType rather
                        // than an array.
                        POSStandard.glory.lantafen.CashType cash = ((WebService)sender).clsEndCashinResInfo.response.Cash;

                        //記帳データ生成

                        if (cash != null)
                        {
                            String info = string.Empty;
                            info = "Cash Type:" + cash.type + "\r\n";
                            if (cash.Denomination != null)
                            {
                                for (int j = 0; j < cash.Denomination.Length; j++)
                                {
                                    info += "Denomi cc:" + cash.Denomination[j].cc
                                        + " fv;" + cash.Denomination[j].fv + " piece:" + cash.Denomination[j].Piece + "\r\n";
                                }
                                LogWriter.writeOperationLog(info);
                            }

                        }

                        // After a successful end of cash-in, Exchange goes on to pay out. Every
                        // other state resets the screen.
                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Charge)
                        {
                            // In Charge state the end journal is added, and then the else branch
                            // below resets the screen, because Charge is not Exchange.
                            tbJournal.Text += Journal.getChargeEndJournal(cash);
                        }

                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Exchange)
                        {
                            // mDeposit is passed together with the returned cash to build the
                            // deposit journal.
                            tbJournal.Text += Journal.getExchangeDepositJournal(cash, mDeposit);

                            // The retry counter restarts before each exchange payout, so result
                            // "11" gets a fresh set of retries.
                            mRetryCount = 0;

                            // Payout is automatic only when exchange patterns are enabled.
                            // Otherwise the screen is left as it is.
                            if (Properties.Settings.Default.IsEnableExchangePattern)
                            {
                                doExchangeCashout();
                            }
                        }
                        else
                        { 
                            initialize();
                        }

                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                
                String mErrMsg = Properties.Resources.ERROR_ENDCASHIN + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();

                //両替の場合
                List<int> onList = new List<int>();
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                enableMenuControls(onList, true);
            }
            finally
            {
                // Cleared on every outcome so a new cash-in can start.
                mIsStartCashin = false;
            }
        }

        private void clsWebService_CompleteStartReplenishmentFromEntrance(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                // On a null reply ExStart is enabled and the screen is not reset. The finally
                // block still clears the busy image.
                if (((WebService)sender).clsStartReplenishmentFromEntranceResInfo.result == null)
                {
                    String mErrMsg = "StartReplenishmentFromEntrance Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    List<int> onList = new List<int>();
                    onList.Add((int)MenuBtnManager.MenuState.ExStart);
                    enableMenuControls(onList, true);
                }
                else
                {
                    String mResult = ((WebService)sender).clsStartReplenishmentFromEntranceResInfo.result;

                    LogWriter.writeOperationLog("StartReplenishmentFromEntrance Operation result:" + mResult);

                    if ("0" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_START_REPLENISHMENT_FROM_ENTRANCE + "(" + mResult + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        // An error reply resets the screen, and mIsStartReplenishmentFromEntrance
                        // stays as it was.
                        initialize();
                    }
                    else
                    {
                        // The flag is set on success in any menu state, while only Charge state
                        // changes the controls.
                        mIsStartReplenishmentFromEntrance = true;
                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Charge)
                        {
                            // The total, number and change entries are locked, the deposit field
                            // is highlighted, and the journal is replaced with the charge header.
                            tbTotal.Enabled = false;
                            tbNumber.Enabled = false;
                            tbChange.Enabled = false;
                            tbDeposit.BackColor = Color.LemonChiffon;
                            lblDepositAmount.Visible = true;

                            tbJournal.Text = Journal.getChargeHeaderJournal();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_START_REPLENISHMENT_FROM_ENTRANCE + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();

                List<int> onList = new List<int>();
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                enableMenuControls(onList, true);
            }
            finally
            {
                changeImage(false);
            }
        }

        private void clsWebService_CompleteReplenishmentFromEntranceCancel(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (((WebService)sender).clsReplenishmentFromEntranceCancelResInfo.response == null)
                {
                    String mErrMsg = "ReplenishmentFromEntranceCancel Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    changeImage(false);

                    MenuBtnManager.IsInventory = false;
                    // The null and error branches reset the screen here, and the finally block
                    // resets it again.
                    initialize();
                }
                else
                {
                    String mResult = ((WebService)sender).clsReplenishmentFromEntranceCancelResInfo.response.result;

                    LogWriter.writeOperationLog("ReplenishmentFromEntranceCancel Operation result:" + mResult);

                    if ("0" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_REPLENISHMENT_FROM_ENTRANCE_CANCEL + "(" + mResult + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        changeImage(false);

                        MenuBtnManager.IsInventory = false;
                        initialize();
                    }
                    else
                    {
                        POSStandard.glory.lantafen.CashType[] cash = ((WebService)sender).clsReplenishmentFromEntranceCancelResInfo.response.Cash;

                        //記帳データ生成

                        if (cash != null)
                        {
                            for (int i = 0; i < cash.Length; i++)
                            {
                                String info = string.Empty;
                                info = "Cash Type:" + cash[i].type + "\r\n";
                                if (cash[i].Denomination != null)
                                {
                                    for (int j = 0; j < cash[i].Denomination.Length; j++)
                                    {
                                        info += "Denomi cc:" + cash[i].Denomination[j].cc
                                            + " fv;" + cash[i].Denomination[j].fv + " piece:" + cash[i].Denomination[j].Piece + "\r\n";
                                    }
                                    LogWriter.writeOperationLog(info);
                                }
                            }
                        }

                        // The same cancel journal builder is used for a cash-in cancel, with this
                        // reply's cash array.
                        tbJournal.Text += Journal.getCancelCashinJournal(cash);
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_REPLENISHMENT_FROM_ENTRANCE_CANCEL + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();

                List<int> onList = new List<int>();
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                enableMenuControls(onList, true);
            }
            finally
            {
                initialize();
                changeImage(false);
            }
        }

        private void clsWebService_CompleteEndReplenishmentFromEntrance(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                // Cleared before the reply is checked, so the flag is false even when the reply is
                // an error or an exception is thrown.
                mIsEndReplenishmentFromEntrance = false;

                if (((WebService)sender).clsEndReplenishmentFromEntranceResInfo.response == null)
                {
                    String mErrMsg = "EndReplenishmentFromEntrance Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    // The null and error branches clear the busy image here. The success path
                    // calls only initialize().
                    changeImage(false);

                    MenuBtnManager.IsInventory = false;
                    initialize();
                }
                else
                {
                    String mResult = ((WebService)sender).clsEndReplenishmentFromEntranceResInfo.response.result;

                    LogWriter.writeOperationLog("EndReplenishmentFromEntrance Operation result:" + mResult);

                    if ("0" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_END_REPLENISHMENT_FROM_ENTRANCE + "(" + mResult + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        changeImage(false);

                        MenuBtnManager.IsInventory = false;
                        initialize();
                    }
                    else
                    {
                        POSStandard.glory.lantafen.CashType cash = ((WebService)sender).clsEndReplenishmentFromEntranceResInfo.response.Cash;

                        //記帳データ生成

                        if (cash != null)
                        {
                            String info = string.Empty;
                            info = "Cash Type:" + cash.type + "\r\n";
                            if (cash.Denomination != null)
                            {
                                for (int j = 0; j < cash.Denomination.Length; j++)
                                {
                                    info += "Denomi cc:" + cash.Denomination[j].cc
                                        + " fv;" + cash.Denomination[j].fv + " piece:" + cash.Denomination[j].Piece + "\r\n";
                                }
                                LogWriter.writeOperationLog(info);
                            }

                        }

                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Charge)
                        {
                            // The end journal is added only in Charge state, and the screen is
                            // reset after any successful end.
                            tbJournal.Text += Journal.getChargeEndJournal(cash);
                        }

                        initialize();
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_END_REPLENISHMENT_FROM_ENTRANCE + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();

                List<int> onList = new List<int>();
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                enableMenuControls(onList, true);
            }
            finally
            {
                // Cleared on every outcome so a new replenishment can start.
                mIsStartReplenishmentFromEntrance = false;
            }
        }

        private void clsWebService_CompleteCashout(object sender, EventArgs e)
        {
            // Set to true only after a retry has been sent. It tells the finally block to leave
            // the handler attached and the exchange screen as it is.
            bool lRetryPending = false;
            try
            {
                mEndProcess = true;

                if (((WebService)sender).clsCashoutResInfo.response == null)
                {
                    String mErrMsg = "Cashout Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    // A null reply enables ExStart, and the finally block then detaches the
                    // handler and resets the screen.
                    List<int> onList = new List<int>();
                    onList.Add((int)MenuBtnManager.MenuState.ExStart);
                    enableMenuControls(onList, true);
                }
                else
                {
                    String mResult = ((WebService)sender).clsCashoutResInfo.response.result;

                    LogWriter.writeOperationLog("Cashout Operation result:" + mResult);

                    // "11" is not treated as an error. It is retried below, while every other
                    // non-zero result ends the payout.
                    if ("0" != mResult && "11" != mResult)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_CASHOUT + "(" + mResult + ")\r\n\r\n";

                        // For result "10" the deposit is cancelled before the message is shown, so
                        // the cash goes back instead of staying in the machine.
                        if ("10" == mResult)
                        {
                            //出金中止状態の場合は取消処理を実行
                            cancelCashin();
                        }

                        mErrMsg += CommonUtility.getResultText(mResult);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        // After an error, ChargeStart, CashIn, Exchange and ExStart are enabled,
                        // and the finally block then also calls initialize().
                        List<int> onList = new List<int>();
                        onList.Add((int)MenuBtnManager.MenuState.ChargeStart);
                        onList.Add((int)MenuBtnManager.MenuState.CashIn);
                        onList.Add((int)MenuBtnManager.MenuState.Exchange);
                        onList.Add((int)MenuBtnManager.MenuState.ExStart);
                        enableMenuControls(onList, true);

                        changeImage(false);
                    }
                    else if ("11" == mResult)
                    {
                        // After five retries of "11" the payout gives up with an error message.
                        // No retry is pending, so the finally block resets the screen.
                        if (5 <= mRetryCount)
                        {
                            WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);
                            // The give-up message shows the code but not the description from
                            // getResultText.
                            String mErrMsg = Properties.Resources.ERROR_CASHOUT + "(" + mResult + ")\r\n\r\n";
                            frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                            lfrmMessage.ShowDialog();

                            List<int> onList = new List<int>();
                            onList.Add((int)MenuBtnManager.MenuState.ChargeStart);
                            onList.Add((int)MenuBtnManager.MenuState.CashIn);
                            onList.Add((int)MenuBtnManager.MenuState.Exchange);
                            onList.Add((int)MenuBtnManager.MenuState.ExStart);
                            enableMenuControls(onList, true);

                            changeImage(false);
                        }
                        else
                        {
                            // Once the retry is sent, the finally block below skips
                            // unsubscribing and resetting the screen.
                            mRetryCount++;

                            //1秒待機
                            System.Threading.Thread.Sleep(1000);
                            // The handler is removed before doExchangeCashout adds it again, so
                            // each reply is handled once, not once per retry.
                            WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);
                            // doExchangeCashout rebuilds the request from mExchangeDenomiList, so
                            // the same pieces are requested again.
                            doExchangeCashout();
                            lRetryPending = true;
                        }
                    }
                    else
                    {
                        // A successful payout resets the counter for the next exchange.
                        mRetryCount = 0;

                        POSStandard.glory.lantafen.CashType cash = ((WebService)sender).clsCashoutResInfo.response.Cash;

                        //記帳データ生成

                        if (cash != null)
                        {
                            String info = string.Empty;
                            info = "Cash Type:" + cash.type + "\r\n";
                            if (cash.Denomination != null)
                            {
                                for (int j = 0; j < cash.Denomination.Length; j++)
                                {
                                    info += "Denomi cc:" + cash.Denomination[j].cc
                                        + " fv;" + cash.Denomination[j].fv + " piece:" + cash.Denomination[j].Piece + "\r\n";
                                }
                                LogWriter.writeOperationLog(info);
                            }

                        }

                        if (MenuBtnManager.NowMenuState == MenuBtnManager.MenuState.Exchange)
                        {
                            // The dispense journal is added only in Exchange state. After that,
                            // the finally block clears mIsExchanging, hides the exchange tabs and
                            // resets the screen.
                            tbJournal.Text += Journal.getExchangeDispenseJournal(cash);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_CASHOUT + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();

                List<int> onList = new List<int>();
                onList.Add((int)MenuBtnManager.MenuState.ExStart);
                enableMenuControls(onList, true);
            }
            finally
            {
                // Cleanup runs on every outcome except when a retry has been sent.
                if (!lRetryPending)
                {
                    WebService.Instance.CompleteCashout -= new EventHandler(clsWebService_CompleteCashout);
                    // Clearing this lets the exchange buttons start a new exchange after any
                    // finished payout.
                    mIsExchanging = false;
                    tcExchange.Visible = false;

                    initialize();
                }
            }
        }

        private void doExchangeCashout()
        {
            // The request holds one entry per element of mExchangeDenomiList, in list order.
            WebService.CashoutRequestInformation info = new WebService.CashoutRequestInformation();
            // The denominations come from mExchangeDenomiList, which must be filled before this
            // call.
            info.ClsCash.Type = Const.CashType.CASH_OUT;
            info.ClsCash.initialize(mExchangeDenomiList.Count);

            for (int i = 0; i < mExchangeDenomiList.Count; i++)
            {
                info.ClsCash.Denom[i] = mExchangeDenomiList[i];
            }

            // The busy image and the timer are set up before the handler is attached and the
            // request is sent.
            changeImage(true);

            timerInit();
            startTimer();

            // The handler is attached only for the length of one payout request and removed in
            // clsWebService_CompleteCashout. Adding it twice without removing it would handle each
            // reply twice.
            WebService.Instance.CompleteCashout += new EventHandler(clsWebService_CompleteCashout);
            WebService.Instance.CashoutOperation(info);

            // Cleared after the request is sent, whatever the reply turns out to be.
            MenuBtnManager.IsInventory = false;
        }

        private void clsWebService_CompleteChange(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (((WebService)sender).clsChangeResInfo.response == null)
                {
                    String mErrMsg = "Change Response is null!";
                    LogWriter.writeDebugLog(mErrMsg);

                    frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                    lfrmMessage.ShowDialog();

                    // On a null reply the busy image, the inventory flag and the screen are reset
                    // here, and again by the finally block.
                    changeImage(false);

                    MenuBtnManager.IsInventory = false;
                    initialize();
                }
                else
                {
                    POSStandard.glory.lantafen.ChangeResponseType rsp = ((WebService)sender).clsChangeResInfo.response;

                    LogWriter.writeOperationLog("Change Operation result:" + rsp.result);

                    if ("0" != rsp.result)
                    {
                        //エラーの場合
                        String mErrMsg = Properties.Resources.ERROR_CHANGE + "(" + rsp.result + ")\r\n\r\n";
                        mErrMsg += CommonUtility.getResultText(rsp.result);

                        frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                        lfrmMessage.ShowDialog();

                        // On an error only the inventory flag is cleared here, and the screen
                        // reset is left to the finally block.
                        MenuBtnManager.IsInventory = false;
                    }
                    else
                    {
                        String cashinfo = string.Empty;
                        // The sales amount is added to the text, but the text is written to the
                        // log only when Cash is non-null, so an Amount with no Cash is not logged.
                        if (rsp.Amount != null)
                        {
                            cashinfo += "Sales:" + rsp.Amount + "\r\n";
                        }
                        if (rsp.Cash != null)
                        {
                            for (int i = 0; i < rsp.Cash.Length; i++)
                            {
                                cashinfo += "Cash Type:" + rsp.Cash[i].type + "\r\n";
                                if (rsp.Cash[i].Denomination != null)
                                {
                                    for (int j = 0; j < rsp.Cash[i].Denomination.Length; j++)
                                    {
                                        cashinfo += "Denomi cc:" + rsp.Cash[i].Denomination[j].cc
                                            + " fv;" + rsp.Cash[i].Denomination[j].fv + " piece:" + rsp.Cash[i].Denomination[j].Piece + "\r\n";
                                    }
                                }
                            }

                            LogWriter.writeOperationLog(cashinfo);
                        }

                        // Two journal forms are used. With the sub-currency setting on, the
                        // journal gets the total, both deposited amounts from the reply and the
                        // exchange rate; otherwise it gets the total and mDeposit.
                        if (Properties.Settings.Default.IsEnableSubCurrency)
                        {
                            Double cash = 0;
                            Double subcash = 0;
                            // ExRate comes from settings and is parsed with double.Parse, so text
                            // that is not a number throws and the exception path handles it.
                            Double exrate = double.Parse(Properties.Settings.Default.ExRate);

                            // With no detail block, both amounts stay 0 and the journal records
                            // zero deposits.
                            if (rsp.CashInAmountDetails != null)
                            {
                                // The amounts in the reply are divided by 100 to get currency
                                // units. Example: "12345" becomes 123.45.
                                cash = double.Parse(rsp.CashInAmountDetails.MainAmount.Amount) / 100;
                                // When CashInAmountDetails is present, both MainAmount and
                                // ForeignCurrency must be present too. A missing block, or amount
                                // text that is not a number, throws, and the catch block handles
                                // it.
                                subcash = double.Parse(rsp.CashInAmountDetails.ForeignCurrency.ExchangedAmount) / 100;
                            }

                            tbJournal.Text += Journal.getChangeEndJournal(mTotal, cash, subcash, exrate);
                        }
                        else
                        {
                            tbJournal.Text += Journal.getChangeEndJournal(mTotal, mDeposit);
                        }

                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());

                String mErrMsg = Properties.Resources.ERROR_CHANGE + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;

                frmMessage lfrmMessage = new frmMessage { Message = mErrMsg };
                lfrmMessage.ShowDialog();
            }
            finally
            {
                // The screen resets after every Change outcome, error or not.
                initialize();
                changeImage(false);
            }
        }
    }
}
