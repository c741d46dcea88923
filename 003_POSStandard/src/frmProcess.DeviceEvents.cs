/*
 * Handles completion events from the WebService singleton and device notifications for the
 * frmProcess form. Each completion handler casts the sender to WebService, checks the response for
 * null, logs the result code and, when the code is not "0", shows a modal frmMessage built from a
 * resource text, the code in brackets and CommonUtility.getResultText. Most handlers set
 * mEndProcess and end in a finally block that calls initialize and hides the busy image. The
 * start-of-refill and open-exit-cover handlers instead set Menu4Btn.IsRefill or
 * Menu6Btn.IsExitOpen and switch to the Admin menu without initializing, and the matching end and
 * close handlers clear those flags in their finally blocks. The public wrapper methods run their
 * UI counterparts on the form's thread through Control.Invoke; those counterparts update status
 * labels, deposit figures, the heartbeat flag and the LockUnlockUnitStatus flags.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmProcess : Form
    {
        /// <summary>
        /// Parameterless delegate types. Each public wrapper below wraps its UI method in one of
        /// these so that Control.Invoke can run it on the form's thread and block until it returns.
        /// </summary>
        public delegate void setInventoryCallback();
        public delegate void errorOccurCallback();
        public delegate void lostHeartBeatCallback();
        public delegate void receiveHeartBeatCallback();
        public delegate void printErrorCallback();
        public delegate void setBBXStatusCallback();
        public delegate void setDeviceStatusCallback();
        public delegate void setDepositStatusCallback();
        public delegate void receiveWaitForInsertionEventCallBack();
        public delegate void receiveOpenedEventCallBack();
        public delegate void receiveLockDoorEventCallBack();

        /// <summary>
        /// Collect completion. On success it writes one journal text for all returned cash entries
        /// into tbJournal, and every path ends in the finally block with initialize and
        /// changeImage(false).
        /// </summary>
        private void clsWebService_CompleteCollect(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;
                // A null response is handled before result is read. The return still runs the
                // finally block, so initialize and changeImage(false) run twice on this path.
                if (null == ((WebService)sender).clsCollectResInfo.response)
                {
                    string strDebugMessage = "Collect Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsCollectResInfo.response.result;
                LogWriter.writeOperationLog("Collect Operation result:" + strResult);
                // The string operators compare by value, so only the exact text "0" counts as
                // success; null or any other code takes this branch. For a code of 12, the message
                // reads ERROR_COLLECT(12), a blank line, then the text getResultText gives for 12.
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_COLLECT + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                    // The failure branch clears IsInventory and returns, and the finally block
                    // still reinitializes the form.
                    MenuBtnManager.IsInventory = false;
                    return;
                }
                else
                {
                    string strIfJournal = string.Empty;
                    // The journal box is cleared before the loop, and the assembled text is
                    // appended once after it.
                    tbJournal.Text = "";
                    // A null Cash array throws here and is reported by the catch block as a
                    // collect exception.
                    for (int i = 0; i < ((WebService)sender).clsCollectResInfo.response.Cash.Length; i++)
                    {
                        glory.lantafen.CashType objCash = ((WebService)sender).clsCollectResInfo.response.Cash[i];
                        if (null != objCash)
                        {
                            string strCash = string.Empty;
                            strCash = "Cash Type:" + objCash.type + "\r\n";
                            // Denominations are logged only when both the entry and its list are
                            // non-null, with cc, fv, rev and piece on one line each.
                            if (null != objCash.Denomination)
                            {
                                for (int j = 0; j < objCash.Denomination.Length; j++)
                                {
                                    strCash += "Denomi cc:" + objCash.Denomination[j].cc +
                                        " fv:" + objCash.Denomination[j].fv +
                                        " rev:" + objCash.Denomination[j].rev +
                                        " piece:" + objCash.Denomination[j].Piece + "\r\n";
                                }

                                LogWriter.writeOperationLog(strCash);
                            }
                        }

                        // This call sits outside the null check, so every element, a null one
                        // included, is passed to getCollectJournal, and the texts are concatenated
                        // in array order.
                        strIfJournal += Journal.getCollectJournal(objCash);
                    }

                    tbJournal.Text += Journal.writeCollectJournal(strIfJournal);
                }
            }
            catch (Exception ex)
            {
                // Exceptions show the generic EXCEPTION_MSG with no result code, and the finally
                // block still resets the form.
                LogWriter.writeDebugLog(ex.ToString());
                string strMessage = Properties.Resources.ERROR_COLLECT + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                initialize();
                changeImage(false);
            }
        }

        /// <summary>
        /// Reset completion. Apart from the null response, which also clears IsInventory, only
        /// failures are reported; success needs nothing beyond the shared reset in finally.
        /// </summary>
        private void clsWebService_CompleteReset(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsResetResInfo.response)
                {
                    string strDebugMessage = "Reset Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsResetResInfo.response.result;
                LogWriter.writeOperationLog("Reset Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_RESET + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_RESET + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                // The handler detaches itself from WebService.Instance on every path, so
                // CompleteReset must be subscribed again before the next reset completion can
                // reach this method.
                WebService.Instance.CompleteReset -= new EventHandler(clsWebService_CompleteReset);
                initialize();
                changeImage(false);
            }
        }

        /// <summary>
        /// Reports the flag that a successful power control sets. Nothing in this file clears it.
        /// </summary>
        public bool IsStopListeningThread()
        {
            return mIsStopListeningThread;
        }

        /// <summary>
        /// PowerControl completion. Success sets the stop flag and closes this form, while failures
        /// only show the code.
        /// </summary>
        private void clsWebService_CompletePowerControl(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsPowerControlResInfo.response)
                {
                    string strDebugMessage = "PowerControl Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsPowerControlResInfo.response.result;
                LogWriter.writeOperationLog("PowerControl Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_POWERCONTROL + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
                else
                {
                    // The stop flag is set before the form closes, and the finally block still
                    // runs initialize and changeImage after Close returns.
                    mIsStopListeningThread = true;
                    this.Close();
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_POWERCONTROL + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                initialize();
                changeImage(false);
            }
        }

        /// <summary>
        /// GetStatus completion decides whether the device is ready. Unlike most other handlers, it
        /// leaves mEndProcess alone, has no finally block and does not hide the busy image.
        /// </summary>
        private void clsWebService_CompleteGetStatus(object sender, EventArgs e)
        {
            try
            {
                glory.lantafen.StatusResponseType objResponse = ((WebService)sender).clsGetStatusResInfo.response;

                // Only result is tested for null. A null response object throws on this line and
                // reaches the catch block instead.
                if (null == objResponse.result)
                {
                    string strDebugMessage = "GetStatus Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    return;
                }

                LogWriter.writeOperationLog("GetStatus Operation result:" + objResponse.result);
                if ("0" != objResponse.result)
                {
                    string strErrorMessage = Properties.Resources.ERROR_GETSTATUS + "(" + objResponse.result + ")" + "\r\n\r\n" + CommonUtility.getResultText(objResponse.result);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();

                    // Menu 8 is the only menu re-enabled after a failed status check, both here
                    // and in the catch block.
                    List<int> lstEnableMenuID = new List<int>();
                    lstEnableMenuID.Add(8);
                    enableMenuControls(lstEnableMenuID, true);
                }
                else
                {
                    // Inventory is requested only when the overall status code and both the RBW
                    // and RCW device statuses are IDLE. Any other combination disables the start
                    // button, shows the busy image and runs the reset handler with a null sender.
                    if ((Const.StatusCode.IDLE == DeviceStatus.getStatusCode())
                            && (Const.DevStatus.IDLE == DeviceStatus.getRBWStatus())
                            && (Const.DevStatus.IDLE == DeviceStatus.getRCWStatus()))
                    {
                        // The three status labels get their idle texts straight from resources
                        // before inventory is requested.
                        lblStatusFCC.Text = Properties.Resources.FCC + ":" + Properties.Resources.BBX_IDLE;
                        lblStatusNote.Text = Properties.Resources.NOTES + ":" + Properties.Resources.DEVICE_IDLE;
                        lblStatusCoin.Text = Properties.Resources.COINS + ":" + Properties.Resources.DEVICE_IDLE;

                        getInventory();
                    }
                    else
                    {
                        enableStartButton(false);
                        changeImage(true);
                        clsMenuBtnManager_ResetEvent(null, new EventArgs());
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_GETSTATUS + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();

                List<int> lstEnableMenuID = new List<int>();
                lstEnableMenuID.Add(8);
                enableMenuControls(lstEnableMenuID, true);
            }
        }

        /// <summary>
        /// RefreshSalesTotal completion. result is checked for null on a response that is assumed
        /// to be non-null, and the finally block restores the change controls instead of calling
        /// initialize.
        /// </summary>
        private void clsWebService_CompleteRefreshSalesTotalOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                // A null response throws here and reaches the catch block. The finally block runs
                // on every path, this return included.
                if (null == ((WebService)sender).clsRefreshSalesTotalResInfo.response.result)
                {
                    string strDebugMessage = "RefreshSalesTotal Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    return;
                }

                string strResult = ((WebService)sender).clsRefreshSalesTotalResInfo.response.result;
                LogWriter.writeOperationLog("RefreshSalesTotal Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_REFRESHSALES + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strMessage = Properties.Resources.ERROR_REFRESHSALES + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                // These restore steps run on every path, including the early return for a null
                // result.
                changeImage(false);
                enableChangeControls(true);
                List<int> lstEnableMenuID = new List<int>();
                lstEnableMenuID.Add(5);
                enableMenuControls(lstEnableMenuID, true);
                enableStartButton(false);
                // The subtotal button is re-enabled only in NORMAL change mode. The change controls
                // and menu 5 are re-enabled and the start button disabled on every path.
                if (NORMAL == mChangeMode)
                {
                    enableSubTotalButton(true);
                }
            }
        }

        /// <summary>
        /// Start-of-refill completion. Success enters refill mode and leaves the form in the Admin
        /// menu without calling initialize, so that state lasts until the end-of-refill handler
        /// runs.
        /// </summary>
        private void clsWebService_CompleteStartReplenishmentFromCassetteOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsStartReplenishmentFromCassetteResInfo.response)
                {
                    string strDebugMessage = "StartReplenishmentFromCassette Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsStartReplenishmentFromCassetteResInfo.response.result;
                LogWriter.writeOperationLog("StartReplenishmentFromCassette Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_START_REPLENISHMENT_FROM_CASSETTE + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                    // A failed start reinitializes at once, because refill mode was never entered;
                    // the finally block only hides the busy image.
                    initialize();
                    return;
                }

                // Sets the refill flag that receiveLockDoor checks and that the end-of-refill
                // handler clears.
                Menu4Btn.IsRefill = true;
                MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                // Every menu id from 1 to 8 except 4 is disabled, so menu 4 stays usable during
                // refill.
                List<int> lstDisableMenuID = new List<int>();
                lstDisableMenuID.Add(1);
                lstDisableMenuID.Add(2);
                lstDisableMenuID.Add(3);
                lstDisableMenuID.Add(5);
                lstDisableMenuID.Add(6);
                lstDisableMenuID.Add(7);
                lstDisableMenuID.Add(8);
                enableMenuControls(lstDisableMenuID, false);
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_START_REPLENISHMENT_FROM_CASSETTE + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                changeImage(false);
            }
        }

        /// <summary>
        /// End-of-refill completion. Here the response carries a single Cash entry, not an array,
        /// and that entry is logged and turned into the refill journal.
        /// </summary>
        private void clsWebService_CompleteEndReplenishmentFromCassetteOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsEndReplenishmentFromCassetteResInfo.response)
                {
                    string strDebugMessage = "EndReplenishmentFromCassette Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsEndReplenishmentFromCassetteResInfo.response.result;
                LogWriter.writeOperationLog("EndReplenishmentFromCassette Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_END_REPLENISHMENT_FROM_CASSETTE + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
                else
                {
                    glory.lantafen.CashType objCash = ((WebService)sender).clsEndReplenishmentFromCassetteResInfo.response.Cash;
                    if (null != objCash)
                    {
                        string strCash = string.Empty;
                        strCash = "Cash Type:" + objCash.type + "\r\n";
                        if (null != objCash.Denomination)
                        {
                            for (int j = 0; j < objCash.Denomination.Length; j++)
                            {
                                strCash += "Denomi cc:" + objCash.Denomination[j].cc +
                                    " fv;" + objCash.Denomination[j].fv +
                                    " piece:" + objCash.Denomination[j].Piece + "\r\n";
                            }

                            LogWriter.writeOperationLog(strCash);
                        }
                    }

                    // Replaces the journal text rather than appending to it, and passes objCash
                    // even when it is null.
                    tbJournal.Text = Journal.getRefillJournal(objCash);
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_END_REPLENISHMENT_FROM_CASSETTE + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                initialize();
                // Refill mode is cleared after initialize on every path, failure and exception
                // included.
                Menu4Btn.IsRefill = false;
                changeImage(false);
            }
        }

        /// <summary>
        /// UnLockUnit completion. On success, the unit read from LockUnlockEventQue has its unlock
        /// flag set; any value other than BILLUNIT or COINUNIT changes nothing.
        /// </summary>
        private void clsWebService_CompleteUnLockUnitOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsUnLockUnitResInfo.response)
                {
                    string strDebugMessage = "UnLockUnit Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsUnLockUnitResInfo.response.result;
                LogWriter.writeOperationLog("UnLockUnit Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_UNLOCK_UNIT + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
                else
                {
                    switch (LockUnlockEventQue.getInt())
                    {
                        case (int)ConstantManager.LockUnlockType.BILLUNIT:
                            LockUnlockUnitStatus.IsUnlockBill = true;
                            break;

                        case (int)ConstantManager.LockUnlockType.COINUNIT:
                            LockUnlockUnitStatus.IsUnlockCoin = true;
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_UNLOCK_UNIT + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                initialize();
                changeImage(false);
            }
        }

        /// <summary>
        /// LockUnit completion. Errors are shown like in the other handlers, and the unit's unlock
        /// flag is then reset in finally.
        /// </summary>
        private void clsWebService_CompleteLockUnitOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsLockUnitResInfo.response)
                {
                    string strDebugMessage = "LockUnit Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsLockUnitResInfo.response.result;
                LogWriter.writeOperationLog("LockUnit Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_LOCK_UNIT + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_LOCK_UNIT + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                // This runs after failures and null responses too, so the bill or coin unit is
                // marked as not unlocked whatever the device reported.
                switch (LockUnlockEventQue.getInt())
                {
                    case (int)ConstantManager.LockUnlockType.BILLUNIT:
                        LockUnlockUnitStatus.IsUnlockBill = false;
                        break;

                    case (int)ConstantManager.LockUnlockType.COINUNIT:
                        LockUnlockUnitStatus.IsUnlockCoin = false;
                        break;
                }

                initialize();
                changeImage(false);
            }
        }

        /// <summary>
        /// Open-exit-cover completion, shaped like the start-of-refill handler. Success sets
        /// Menu6Btn.IsExitOpen and leaves the Admin menu in place until the close handler runs.
        /// </summary>
        private void clsWebService_CompleteOpenExitCoverOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsOpenExitCoverResInfo.response)
                {
                    string strDebugMessage = "OpenExitCover Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsOpenExitCoverResInfo.response.result;
                LogWriter.writeOperationLog("OpenExitCover Operation result:" + strResult);
                // Reads result from the response again; it holds the same value as strResult.
                if ("0" != ((WebService)sender).clsOpenExitCoverResInfo.response.result)
                {
                    string strErrorMessage = Properties.Resources.ERROR_OPEN_EXIT_COVER + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                    // Only the failure path reinitializes; the finally block just hides the busy
                    // image.
                    initialize();
                }
                else
                {
                    Menu6Btn.IsExitOpen = true;

                    MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
                    // Every menu id from 1 to 8 except 6 is disabled, so menu 6 stays usable while
                    // the cover is open.
                    List<int> lstDisableMenuID = new List<int>();
                    lstDisableMenuID.Add(1);
                    lstDisableMenuID.Add(2);
                    lstDisableMenuID.Add(3);
                    lstDisableMenuID.Add(4);
                    lstDisableMenuID.Add(5);
                    lstDisableMenuID.Add(7);
                    lstDisableMenuID.Add(8);
                    enableMenuControls(lstDisableMenuID, false);
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_OPEN_EXIT_COVER + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                changeImage(false);
            }
        }

        /// <summary>
        /// Close-exit-cover completion. Failures are shown, and the finally block initializes and
        /// clears IsExitOpen on every path.
        /// </summary>
        private void clsWebService_CompleteCloseExitCoverOperation(object sender, EventArgs e)
        {
            try
            {
                mEndProcess = true;

                if (null == ((WebService)sender).clsCloseExitCoverResInfo.response)
                {
                    string strDebugMessage = "CloseExitCover Response is null!";
                    LogWriter.writeDebugLog(strDebugMessage);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strDebugMessage;
                    objFormMessage.ShowDialog();
                    changeImage(false);
                    MenuBtnManager.IsInventory = false;
                    initialize();
                    return;
                }

                string strResult = ((WebService)sender).clsCloseExitCoverResInfo.response.result;
                LogWriter.writeOperationLog("CloseExitCover Operation result:" + strResult);
                if ("0" != strResult)
                {
                    string strErrorMessage = Properties.Resources.ERROR_CLOSE_EXIT_COVER + "(" + strResult + ")" + "\r\n\r\n" + CommonUtility.getResultText(strResult);
                    frmMessage objFormMessage = new frmMessage();
                    objFormMessage.Message = strErrorMessage;
                    objFormMessage.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = Properties.Resources.ERROR_CLOSE_EXIT_COVER + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
            }
            finally
            {
                initialize();
                Menu6Btn.IsExitOpen = false;
                changeImage(false);
            }
        }

        /// <summary>
        /// Does nothing when a receipt print completes.
        /// </summary>
        private void clsReceiptPrintThread_CompleteRecieptPrintEvent(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Forwards a print error to errorPrint on the form's thread. If Invoke throws, the
        /// fallback message is shown directly from the thread that raised the event, and the
        /// exception is logged after that dialog closes.
        /// </summary>
        private void clsReceiptPrintThread_RecieptPrintErrorEvent(object sender, EventArgs e)
        {
            try
            {
                this.Invoke(new printErrorCallback(errorPrint));
            }
            catch (Exception ex)
            {
                string strErrorMessage = Properties.Resources.ERROR_PRINT_RECEIPT + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strErrorMessage;
                objFormMessage.ShowDialog();
                LogWriter.writeDebugLog(ex.ToString());
            }
        }

        /// <summary>
        /// Shows the plain print error text, without EXCEPTION_MSG.
        /// </summary>
        public void errorPrint()
        {
            string strErrorMessage = Properties.Resources.ERROR_PRINT_RECEIPT;
            frmMessage objFormMessage = new frmMessage();
            objFormMessage.Message = strErrorMessage;
            objFormMessage.ShowDialog();
        }

        /// <summary>
        /// true shows the processing image. false swaps in the empty image and hides the box, which
        /// is how most completion handlers end the busy indication.
        /// </summary>
        private void changeImage(bool isStart)
        {
            if (true == isStart)
            {
                pbStatus.Image = Properties.Resources.an_gu_process;
                pbStatus.Visible = true;
            }
            else
            {
                pbStatus.Image = Properties.Resources.va_NoImage;
                pbStatus.Visible = false;
            }
        }

        /// <summary>
        /// Shows the FCC status text from StatusChangeEvent. The background is reset to the system
        /// colour first, so the red set for the two reject-waiting texts clears as soon as any
        /// other status arrives.
        /// </summary>
        public void changeBBXText()
        {
            lblStatusFCC.Text = Properties.Resources.FCC + ":" + StatusChangeEvent.getStrStatus();
            lblStatusFCC.BackColor = SystemColors.Control;

            // Statuses are matched by exact text. Idle hides the busy image unless an exchange is
            // in progress.
            if ("Idle" == StatusChangeEvent.getStrStatus())
            {
                if (!mIsExchanging)
                {
                    changeImage(false);
                }
            }
            else if ("Waiting removal of cash in reject" == StatusChangeEvent.getStrStatus())
            {
                lblStatusFCC.BackColor = Color.Red;
            }
            else if ("Waiting removal of cash out reject" == StatusChangeEvent.getStrStatus())
            {
                lblStatusFCC.BackColor = Color.Red;
            }

        }

        public void setBBXStatusChange()
        {
            this.Invoke(new setBBXStatusCallback(changeBBXText));
        }

        /// <summary>
        /// DevID "1" updates the notes label with the RBW status and "2" updates the coins label
        /// with the RCW status; any other id is ignored.
        /// </summary>
        public void changeDeviceStatusText()
        {
            if ("1" == EventStatusChange.DevID)
            {
                lblStatusNote.Text = Properties.Resources.NOTES + ":" + EventStatusChange.getRBWStatus();
            }
            else if ("2" == EventStatusChange.DevID)
            {
                lblStatusCoin.Text = Properties.Resources.COINS + ":" + EventStatusChange.getRCWStatus();
            }
        }

        public void setDeviceStatusChange()
        {
            this.Invoke(new setDeviceStatusCallback(changeDeviceStatusText));
        }

        /// <summary>
        /// Runs on the form's thread through setDepositStatusChange. Each branch only enables
        /// controls when the deposit is positive; nothing here disables them again when it drops
        /// back to zero.
        /// </summary>
        public void changeDepositText()
        {
            // Amount is a double in minor units, so dividing keeps the fraction: 12345 becomes
            // 123.45 and shows as "123.45" with N2 in the resource culture.
            mDeposit = StatusChangeEvent.Amount / 100;
            // N2 gives two decimals, with the group and decimal separators of
            // CultureResources.Culture.
            tbDeposit.Text = string.Format(CultureResources.Culture, "{0:N2}", mDeposit);

            if (MenuBtnManager.MenuState.Charge == MenuBtnManager.NowMenuState)
            {
                // In the Charge menu, menu 2 is enabled once money is in, unless an end of
                // replenishment from the entrance is under way.
                if (0 < mDeposit
                    && !mIsEndReplenishmentFromEntrance)
                {
                    List<int> lstEnableMenuID = new List<int>();
                    lstEnableMenuID.Add(2);
                    enableMenuControls(lstEnableMenuID, true);
                }
            }
            else if (MenuBtnManager.MenuState.Exchange == MenuBtnManager.NowMenuState)
            {
                // In the Exchange menu, the exchange tab and its controls are enabled once money
                // is in, unless an exchange is already running.
                if (0 < mDeposit
                    && !mIsExchanging)
                {
                    tcExchange.Enabled = true;
                    setExchangeControlStatus(true);
                }
            }
            else
            {
                if (0 < mDeposit)
                {
                    // Only the NORMAL and MANUAL_INPUT change modes show the running difference.
                    // It goes negative while the deposit is short: a deposit of 10.00 against a
                    // total of 12.50 shows -2.50.
                    if (NORMAL == mChangeMode
                        || MANUAL_INPUT == mChangeMode)
                    {
                        tbNumber.Text = string.Format(CultureResources.Culture, "{0:N2}", (mDeposit - mTotal));
                    }
                }
            }
        }

        public void setDepositStatusChange()
        {
            this.Invoke(new setDepositStatusCallback(changeDepositText));
        }

        /// <summary>
        /// Shows the recovery dialog, and reinitializes only when the dialog reports IsReset.
        /// </summary>
        public void showRecoveryForm()
        {
            mEndProcess = true;

            // ShowDialog runs a message loop, so another errorOccur can arrive while the dialog is
            // open. That call finds the field set and returns without opening a second dialog,
            // though mEndProcess is still set.
            if (null == objFormRecovery)
            {
                objFormRecovery = new frmRecovery();
                objFormRecovery.ShowDialog();
                if (objFormRecovery.IsReset)
                {
                    initialize();
                }
                // Cleared after the dialog closes so that the next error can open a new one.
                objFormRecovery = null;
                changeImage(false);
            }
        }

        public void errorOccur()
        {
            // Runs showRecoveryForm on the form's thread and blocks the caller until the recovery
            // dialog has closed.
            this.Invoke(new errorOccurCallback(showRecoveryForm));
        }

        /// <summary>
        /// Acts only while the timer is enabled: it stops the timer, reports the lost heartbeat,
        /// clears IsInventory and reinitializes.
        /// </summary>
        public void informHeartBeatLost()
        {
            if (true == timer.Enabled)
            {
                stopTimer();

                string strMessage = Properties.Resources.ERROR_RECEIVE_HEARTBEAT;
                frmMessage objFormMessage = new frmMessage();
                objFormMessage.Message = strMessage;
                objFormMessage.ShowDialog();
                LogWriter.writeDebugLog(strMessage);
                changeImage(false);
                MenuBtnManager.IsInventory = false;
                initialize();
            }

            // Cleared in every case, whether or not the timer was enabled, so only a later
            // receiveHeartBeat sets it again.
            mIsHeartBeatReceived = false;
        }

        public void lostHeartBeat()
        {
            // Blocks the caller until informHeartBeatLost returns, which includes the time its
            // message box stays open.
            this.Invoke(new lostHeartBeatCallback(informHeartBeatLost));
        }

        /// <summary>
        /// Sets the flag that informHeartBeatLost clears.
        /// </summary>
        public void checkHeartBeatReceived()
        {
            mIsHeartBeatReceived = true;
        }

        public void receiveHeartBeat()
        {
            this.Invoke(new receiveHeartBeatCallback(checkHeartBeatReceived));
        }

        /// <summary>
        /// Runs dispInventory on the form's thread.
        /// </summary>
        public void setInventory()
        {
            this.Invoke(new setInventoryCallback(dispInventory));
        }

        public void receiveLockDoorEvent()
        {
            this.Invoke(new receiveLockDoorEventCallBack(receiveLockDoor));
        }

        /// <summary>
        /// int.Parse throws on a non-numeric DevID, and Invoke passes that exception back to the
        /// caller of receiveLockDoorEvent.
        /// </summary>
        public void receiveLockDoor()
        {
            switch (int.Parse(EventLocked.DevID))
            {
                // A locked bill or coin unit is marked as not unlocked and its lock/unlock control
                // is enabled again; other ids change no flags.
                case (int)ConstantManager.LockUnlockType.BILLUNIT:
                    LockUnlockUnitStatus.IsUnlockBill = false;
                    LockUnlockUnitStatus.IsEnabledLockUnlockBill = true;
                    break;

                case (int)ConstantManager.LockUnlockType.COINUNIT:
                    LockUnlockUnitStatus.IsUnlockCoin = false;
                    LockUnlockUnitStatus.IsEnabledLockUnlockCoin = true;
                    break;
            }

            // The Admin menu title is refreshed after the flag change, but not during refill or
            // while the exit cover is open, the two states whose handlers set up their own Admin
            // menu with most buttons disabled.
            if ((MenuBtnManager.MenuState.Admin == MenuBtnManager.NowMenuState)
                && (!Menu4Btn.IsRefill)
                && (!Menu6Btn.IsExitOpen))
            {
                MenuBtnManager.GetUniqueInstance().changeMenuTitle(MenuBtnManager.MenuState.Admin);
            }
        }

        public void receiveWaitForInsertionEvent()
        {
            this.Invoke(new receiveWaitForInsertionEventCallBack(receiveWaitForInsertion));
        }

        public void receiveWaitForInsertion()
        {
            // Every menu button is disabled while the device waits for insertion. Only a coin unit
            // also has its lock/unlock control disabled; the bill case changes no flag.
            MenuBtnManager.GetUniqueInstance().enableMenuBtnAll(false);

            switch (int.Parse(EventLocked.DevID))
            {
                case (int)ConstantManager.LockUnlockType.BILLUNIT:
                    break;

                case (int)ConstantManager.LockUnlockType.COINUNIT:
                    LockUnlockUnitStatus.IsEnabledLockUnlockCoin = false;
                    break;
            }
        }

        public void receiveOpenedEvent()
        {
            this.Invoke(new receiveOpenedEventCallBack(receiveOpened));
        }

        public void receiveOpened()
        {
            // Like receiveWaitForInsertion, this disables every menu button before checking the
            // unit and door.
            MenuBtnManager.GetUniqueInstance().enableMenuBtnAll(false);

            // Bill lock and unlock is disabled only for the bill unit with the collection door.
            // All other opened events just disable the menu buttons.
            if ((int)ConstantManager.LockUnlockType.BILLUNIT == int.Parse(EventLocked.DevID)
                && Const.DeviceDoorId.COLLECTION_DOOR == EventLocked.OpenDeviceDoorID)
            {
                LockUnlockUnitStatus.IsEnabledLockUnlockBill = false;
            }
        }

        /// <summary>
        /// Hides the busy image whenever the item list gains focus.
        /// </summary>
        private void dgvItemList_Enter(object sender, EventArgs e)
        {
            changeImage(false);
        }
    }
}
