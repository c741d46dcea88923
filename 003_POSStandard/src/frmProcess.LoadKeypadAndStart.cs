/*
 * Runs a cash-handling point-of-sale form. The constructor subscribes this form's handlers to the
 * WebService, MenuBtnManager and ReceiptPrintThread singletons, and Window_Closing removes those
 * subscriptions again. On load the form resets its amounts and controls, reads the item list from
 * XML, registers an address and port with the server, starts the event listener and asks for
 * device status; it closes itself when registration is rejected or any step throws. The digit,
 * decimal and Clear keys branch on mChangeMode and edit tbChange or tbNumber, while btnMode cycles
 * that mode and rebuilds the matching display. Starting a cash-in needs the heartbeat flag, then
 * disables controls, starts the timer and sends the request, whose result returns through a
 * Complete event.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Net.Sockets;
using System.Windows.Forms;
using System.Xml;
using POSStandard.glory.lantafen;

namespace POSStandard
{
    public partial class frmProcess : Form
    {
        // 現金モード
        private const int NORMAL = 0;
        // 品種モード
        private const int ITEM = 1;
        // バーコードモード
        private const int BARCODE = 2;
        // 手打ち入力モード
        private const int MANUAL_INPUT = 3;

        /// <summary>
        /// サーバーのＩＰアドレス
        /// </summary>
        public string POS_IP_Address { set { mPOS_IP_Address = value; } }

        /// <summary>
        /// POSログインのユーザID
        /// </summary>
        public string UserID { set { mUserID = value; } }

        /// <summary>
        /// Five background colours at indices 0 to 4. The array is public and not readonly, so code
        /// outside the form can replace the whole array or single elements.
        /// </summary>
        public  Color[] inventoryBackColor = {Color.Red,
                Color.Yellow, Color.Lime, Color.Cyan, Color.DodgerBlue};

        /// <summary>
        /// Filled only by readItemList and read by dispItemList. Row i of dgvItemList is built from
        /// element i, so the list order is the order shown on screen.
        /// </summary>
        private List<ItemsData> mItemsDataList = new List<ItemsData>();
        private List<ExchangePatternData> mExchangePatternDataList = new List<ExchangePatternData>();
        /// <summary>
        /// A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
        /// directly. startCashin and startReplenishmentFromEntrance call timerInit and then
        /// startTimer before each request.
        /// </summary>
        private System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();

        private bool mEndProcess = true;                        // 終了するかどうか
        /// <summary>
        /// Starts as true, so btnStart_Click lets a cash-in begin before any heartbeat has been
        /// seen. Only a later assignment to false makes the Start button show the heartbeat-lost
        /// message instead.
        /// </summary>
        private bool mIsHeartBeatReceived = true;               // ハートビートが受信できたかどうか
        private int mInventoryHeight = INVENTORY_HEIGHT_BOTH;
        /// <summary>
        /// Captured once when the form is constructed. The amount formatting in this file uses
        /// CultureResources.Culture, or the thread culture in readItemList, rather than this field.
        /// </summary>
        private CultureInfo mCi = CultureInfo.CurrentCulture;


        /// <summary>
        /// Subscribes every handler this form needs to long-lived singletons. Window_Closing must
        /// remove the same handlers, because a singleton's event keeps a reference to the form and
        /// goes on calling into it after the form is gone.
        /// </summary>
        public frmProcess()
        {
            // Must run first: it creates the controls that the Location assignments at the end of
            // the constructor use.
            InitializeComponent();

            // Each WebService operation started from this form reports its result later through
            // one of these Complete events, not through a return value.
            WebService.Instance.CompleteInventory += new EventHandler(clsWebService_CompleteInventory);

            WebService.Instance.CompleteStartCashin += new EventHandler(clsWebService_CompleteStartCashIn);
            WebService.Instance.CompleteCashinCancel += new EventHandler(clsWebService_CompleteCashinCancel);
            WebService.Instance.CompleteEndCashin += new EventHandler(clsWebService_CompleteEndCashIn);
            WebService.Instance.CompleteStartReplenishmentFromEntrance += new EventHandler(clsWebService_CompleteStartReplenishmentFromEntrance);
            WebService.Instance.CompleteReplenishmentFromEntranceCancel += new EventHandler(clsWebService_CompleteReplenishmentFromEntranceCancel);
            WebService.Instance.CompleteEndReplenishmentFromEntrance += new EventHandler(clsWebService_CompleteEndReplenishmentFromEntrance);
            WebService.Instance.CompleteChange += new EventHandler(clsWebService_CompleteChange);
            WebService.Instance.CompleteGetStatus += new EventHandler(clsWebService_CompleteGetStatus);
            WebService.Instance.CompleteCollectOperation += new EventHandler(clsWebService_CompleteCollect);
            WebService.Instance.CompletePowerControlOperation += new EventHandler(clsWebService_CompletePowerControl);
            WebService.Instance.CompleteRefreshSalesTotalOperation += new EventHandler(clsWebService_CompleteRefreshSalesTotalOperation);
            WebService.Instance.CompleteStartReplenishmentFromCassetteOperation += new EventHandler(clsWebService_CompleteStartReplenishmentFromCassetteOperation);
            WebService.Instance.CompleteEndReplenishmentFromCassetteOperation += new EventHandler(clsWebService_CompleteEndReplenishmentFromCassetteOperation);
            WebService.Instance.CompleteUnLockUnitOperation += new EventHandler(clsWebService_CompleteUnLockUnitOperation);
            WebService.Instance.CompleteLockUnitOperation += new EventHandler(clsWebService_CompleteLockUnitOperation);
            WebService.Instance.CompleteOpenExitCoverOperation += new EventHandler(clsWebService_CompleteOpenExitCoverOperation);
            WebService.Instance.CompleteCloseExitCoverOperation += new EventHandler(clsWebService_CompleteCloseExitCoverOperation);

            // MenuBtnManager raises these events when a menu button is pressed, so menu actions
            // reach the form only through these subscriptions.
            MenuBtnManager.GetUniqueInstance().ChangeMenuStateEvent += new EventHandler(clsMenuBtnManager_ChangeMenuStateEvent);
            MenuBtnManager.GetUniqueInstance().ChangeMenuBtnEvent += new EventHandler(clsMenuBtnManager_ChangeMenuBtnEvent);
            MenuBtnManager.GetUniqueInstance().ExitEvent += new EventHandler(clsMenuBtnManager_ExitEvent);
            MenuBtnManager.GetUniqueInstance().DispInventoryEvent += new EventHandler(clsMenuBtnManager_DispInventoryEvent);
            MenuBtnManager.GetUniqueInstance().UpdateInventoryEvent += new EventHandler(clsMenuBtnManager_UpdateInventoryEvent);

            MenuBtnManager.GetUniqueInstance().ManualInputEvent += new EventHandler(clsMenuBtnManager_ManualInputEvent);
            MenuBtnManager.GetUniqueInstance().CancelCashinEvent += new EventHandler(clsMenuBtnManager_CancelCashinEvent);
            MenuBtnManager.GetUniqueInstance().EndCashinEvent += new EventHandler(clsMenuBtnManager_EndCashinEvent);
            MenuBtnManager.GetUniqueInstance().StartReplenishmentFromEntranceEvent += new EventHandler(clsMenuBtnManager_StartReplenishmentFromEntranceEvent);
            MenuBtnManager.GetUniqueInstance().CancelReplenishmentFromEntranceEvent += new EventHandler(clsMenuBtnManager_CancelReplenishmentFromEntranceEvent);
            MenuBtnManager.GetUniqueInstance().EndReplenishmentFromEntranceEvent += new EventHandler(clsMenuBtnManager_EndReplenishmentFromEntranceEvent);
            MenuBtnManager.GetUniqueInstance().EndCashoutEvent += new EventHandler(clsMenuBtnManager_EndCashoutEvent);
            MenuBtnManager.GetUniqueInstance().CollectEvent += new EventHandler(clsMenuBtnManager_CollectEvent);
            MenuBtnManager.GetUniqueInstance().ResetEvent += new EventHandler(clsMenuBtnManager_ResetEvent);
            MenuBtnManager.GetUniqueInstance().PowerControlEvent += new EventHandler(clsMenuBtnManager_PowerControlEvent);
            MenuBtnManager.GetUniqueInstance().ProcessImgChangeEvent += new EventHandler(clsMenuBtnManager_ProcessImgChangeEvent);
            MenuBtnManager.GetUniqueInstance().RefillEvent += new EventHandler(clsMenuBtnManager_RefillEvent);
            MenuBtnManager.GetUniqueInstance().EndRefillEvent += new EventHandler(clsMenuBtnManager_EndRefillEvent);
            MenuBtnManager.GetUniqueInstance().UnlockSafedoorEvent += new EventHandler(clsMenuBtnManager_UnlockSafedoorEvent);
            MenuBtnManager.GetUniqueInstance().LockSafedoorEvent += new EventHandler(clsMenuBtnManager_LockSafedoorEvent);
            MenuBtnManager.GetUniqueInstance().CloseExitEvent += new EventHandler(clsMenuBtnManager_CloseExitCoverEvent);
            MenuBtnManager.GetUniqueInstance().OpenExitEvent += new EventHandler(clsMenuBtnManager_OpenExitCoverEvent);

            // Receipt printing reports its success or its failure back to the form through these
            // two events.
            ReceiptPrintThread.Instance.CompleteRecieptPrintEvent += new EventHandler(clsReceiptPrintThread_CompleteRecieptPrintEvent);
            ReceiptPrintThread.Instance.RecieptPrintErrorEvent += new EventHandler(clsReceiptPrintThread_RecieptPrintErrorEvent);

            // These fixed positions override the designer layout. The item image and the item grid
            // share x = 617, with the grid starting 140 pixels lower, and dispItemList shows and
            // hides the two together.
            pbItemImage.Location = new Point(617, 0);
            dgvItemList.Location = new Point(617, 140);
            tcExchange.Location = new Point(273, 145);
        }

        /// <summary>
        /// Formがロードされた時の処理。
        /// </summary>
        private void frmProcess_Load(object sender, EventArgs e)
        {
            // The order matters. The decimal character must be known before initialize, because
            // initialize writes it onto btnKeyDecimalPoint. Registration comes last, after the
            // controls are reset. Any exception, including one from the item-list XML, ends in the
            // catch below and closes the form.
            try
            {
                // Works out the culture's decimal separator. Zero formatted as N2 gives "0.00" in
                // en-US or "0,00" in de-DE. Trimming '0' from both ends then leaves "." or ",".
                mDecimalPointCharacter = string.Format(CultureResources.Culture, "{0:N2}", 0);
                mDecimalPointCharacter = mDecimalPointCharacter.Trim('0');

                initialize();

                // Journal must be initialised before its Header is read into the title box.
                Journal.initialize();
                tbJournalTitle.Text = Journal.Header;

                // リスニングスレッドのストップ
                mIsStopListeningThread = false;

                lblStatusNote.Text = "";
                lblStatusCoin.Text = "";
                lblStatusFCC.Text = "";

                // バージョンのセット
                lblVersion.Text = CommonUtility.getVersion();

                tbJournal.Text = "";

                // These are indices understood by enableMenuControls. btnStart_Click separately
                // disables 3, 5, 7 and 8 once a cash-in starts.
                List<int> menuList = new List<int>();
                menuList.Add(1);
                menuList.Add(2);
                menuList.Add(4);
                menuList.Add(6);

                // メニューボタンを操作不可能にする
                enableMenuControls(menuList, false);

                // スタートボタン
                enableStartButton(false);

                // インベントリは非表示
                pnlInventory.Visible = false;

                // ジャーナルの高さを高く
                tbJournal.Height = JOURNAL_HEIGHT_TALL;

                // Both lock/unlock actions start enabled for bills and coins, with neither unit
                // marked as unlocked.
                LockUnlockUnitStatus.IsEnabledLockUnlockBill = true;
                LockUnlockUnitStatus.IsEnabledLockUnlockCoin = true;
                LockUnlockUnitStatus.IsUnlockBill = false;
                LockUnlockUnitStatus.IsUnlockCoin = false;


                // イベントの登録
                bool isSucceeded = registerEvent();
                // 登録が成功の場合
                if (isSucceeded)
                {
                    // Runs only after the listener is running. The status reply arrives through
                    // the CompleteGetStatus subscription made in the constructor.
                    changeImage(true);

                    WebService.Instance.GetStatusOperation();
                }
                // 登録が失敗の場合
                else
                {
                    // registerEvent has already shown and logged the reason, so this branch only
                    // closes the form.
                    this.Close();
                }
            }
            catch (Exception ex)
            {
                // Shows a message first, logs the full exception text with it, and then closes the
                // form. A load failure therefore never leaves a half-initialised screen open.
                string strMessage = Properties.Resources.ERROR_LOADED;
                frmMessage dlg = new frmMessage();
                dlg.Message = strMessage;
                dlg.ShowDialog();

                LogWriter.writeDebugLog(strMessage + "\r\n" + ex.ToString());
                this.Close();
            }
        }

        /// <summary>
        /// 初期化
        /// </summary>
        private void initialize()
        {
            // Resets the running amounts and the cash-in and replenishment flags. This must happen
            // before the text boxes below are formatted from those fields.
            mTotal = 0d;
            mDeposit = 0d;
            mChange = 0d;
            mNumber = 0;
            mIsStartCashin = false;
            mIsStartReplenishmentFromEntrance = false;
            mIsEndReplenishmentFromEntrance = false;

            // N2 uses the culture's grouping and two decimals, so 0 shows as "0.00" and 1234.5 as
            // "1,234.50" in an en-US culture.
            tbTotal.Text = string.Format(CultureResources.Culture, "{0:N2}", mTotal);
            tbDeposit.Text = string.Format(CultureResources.Culture, "{0:N2}", mDeposit);
            tbChange.Text = string.Format(CultureResources.Culture, "{0:N2}", mChange);

            // tbNumber is read-only here. Only btnMode's switch into barcode mode makes it
            // writable.
            tbNumber.ReadOnly = true;
            tbNumber.Text = "";

            btnMode.Text = Properties.Resources.MODE;
            btnSubTotal.Text = Properties.Resources.SUBTOTAL;

            setLogoImage();

            dgvItemList.Enabled = false;
            tcExchange.Enabled = false;

            // モード表示を見えなくする
            lblDepositAmount.Visible = false;
            lblChangeAmount.Visible = false;
            lblModeDisplay.Visible = false;
            lblSalesTotal.Visible = false;

            lblSalesTotal.Text = Properties.Resources.SALES_TOTAL;

            // Hidden until a mode that takes decimals is entered: startChangeDisplay in cash mode,
            // or btnMode returning to cash mode. Its text depends on mDecimalPointCharacter
            // already being set by frmProcess_Load.
            btnKeyDecimalPoint.Visible = false;
            btnKeyDecimalPoint.Text = mDecimalPointCharacter;

            btnFinal.Text = Properties.Resources.FINAL;

            tbTotal.Enabled = true;
            tbNumber.Enabled = true;
            tbChange.Enabled = true;

            // メニューボタンの表示を初期化
            MenuBtnManager.GetUniqueInstance().initialize();

            // Runs last and rebuilds mItemsDataList from the file each time initialize runs. A
            // missing or malformed file throws out of here into frmProcess_Load's catch.
            readItemList();
        }

        /// <summary>
        /// ロゴ画像をセットする。
        /// </summary>
        private void setLogoImage()
        {
            // Depends on File.Exists, so a logo path that is missing or empty simply leaves pbLogo
            // as it was.
            string logoPath = Properties.Settings.Default.logoFile;

            // ファイルが見つかる場合
            if (File.Exists(logoPath))
            {
                // Image.FromFile keeps the file open for as long as the image lives, so the logo
                // file cannot be replaced while it is shown.
                pbLogo.Image = Image.FromFile(logoPath);
            }
        }

        /// <summary>
        /// イベントの登録。
        /// </summary>
        private bool registerEvent()
        {
            // Returns false only when the server returns a result other than "0" or when a call
            // throws. A null response skips the listener start and still returns true.
            string serverIPAddress;
            int port;

            POSStandard.glory.lantafen.RegisterEventResponseType res;

            try
            {
                serverIPAddress = mPOS_IP_Address;
                // The same address and port are sent to RegisterEventOperation as text and handed
                // to the listener thread as a number, so both sides use one port.
                port = Properties.Settings.Default.RegisterEventPort;

                // イベントの登録
                res = WebService.Instance.RegisterEventOperation(serverIPAddress, port.ToString());

                if (res != null)
                {
                    // The string "0" means success. Any other code goes to the else branch with
                    // that code shown.
                    string replyResult = res.result;

                    // 登録成功の場合
                    if ("0" == replyResult)
                    {
                        // リスニング開始
                        EventListener.GetInstance().FrmProcess = this;
                        // FrmProcess is set before threadStart, so the listener already holds the
                        // form when its thread begins.
                        EventListener.GetInstance().threadStart(serverIPAddress, port);
                    }
                    // 登録エラーの場合
                    else
                    {
                        // Builds the message from the resource text, the code in parentheses, a
                        // blank line, and the text CommonUtility.getResultText gives for that
                        // code.
                        string strMessage = Properties.Resources.ERROR_REGISTEREVENT
                            + "(" + res.result + ")\r\n\r\n" + CommonUtility.getResultText(replyResult);

                        frmMessage dlg = new frmMessage();
                        dlg.Message = strMessage;
                        dlg.ShowDialog();

                        LogWriter.writeDebugLog(Properties.Resources.ERROR_REGISTEREVENT + "(" + replyResult + ")");

                        return false;
                    }
                }
            }
            catch (Exception ex)
            {
                // Shows and logs the error, then calls Window_Closing to drop every subscription.
                // frmProcess_Load closes the form when it sees false.
                string strMessage = Properties.Resources.ERROR_REGISTEREVENT;
                frmMessage dlg = new frmMessage();
                dlg.Message = strMessage;
                dlg.ShowDialog();

                LogWriter.writeDebugLog(Properties.Resources.ERROR_REGISTEREVENT + "\r\n" + ex.ToString());
                // Window_Closing does not read its parameters, so passing null for both is
                // harmless here.
                Window_Closing(null, null);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Window が閉じられる時の処理。
        /// </summary>
        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Removing with a new delegate works because delegates compare equal when they name
            // the same method on the same instance. Each removal therefore undoes the matching +=
            // in the constructor.
            WebService.Instance.CompleteInventory -= new EventHandler(clsWebService_CompleteInventory);

            WebService.Instance.CompleteStartCashin -= new EventHandler(clsWebService_CompleteStartCashIn);
            WebService.Instance.CompleteCashinCancel -= new EventHandler(clsWebService_CompleteCashinCancel);
            WebService.Instance.CompleteEndCashin -= new EventHandler(clsWebService_CompleteEndCashIn);
            WebService.Instance.CompleteStartReplenishmentFromEntrance -= new EventHandler(clsWebService_CompleteStartReplenishmentFromEntrance);
            WebService.Instance.CompleteReplenishmentFromEntranceCancel -= new EventHandler(clsWebService_CompleteReplenishmentFromEntranceCancel);
            WebService.Instance.CompleteEndReplenishmentFromEntrance -= new EventHandler(clsWebService_CompleteEndReplenishmentFromEntrance);
            WebService.Instance.CompleteChange -= new EventHandler(clsWebService_CompleteChange);
            WebService.Instance.CompleteGetStatus -= new EventHandler(clsWebService_CompleteGetStatus);
            WebService.Instance.CompleteCollectOperation -= new EventHandler(clsWebService_CompleteCollect);
            WebService.Instance.CompleteReset -= new EventHandler(clsWebService_CompleteReset);
            WebService.Instance.CompletePowerControlOperation -= new EventHandler(clsWebService_CompletePowerControl);
            WebService.Instance.CompleteRefreshSalesTotalOperation -= new EventHandler(clsWebService_CompleteRefreshSalesTotalOperation);
            WebService.Instance.CompleteStartReplenishmentFromCassetteOperation -= new EventHandler(clsWebService_CompleteStartReplenishmentFromCassetteOperation);
            WebService.Instance.CompleteEndReplenishmentFromCassetteOperation -= new EventHandler(clsWebService_CompleteEndReplenishmentFromCassetteOperation);
            WebService.Instance.CompleteUnLockUnitOperation -= new EventHandler(clsWebService_CompleteUnLockUnitOperation);
            WebService.Instance.CompleteLockUnitOperation -= new EventHandler(clsWebService_CompleteLockUnitOperation);
            WebService.Instance.CompleteOpenExitCoverOperation -= new EventHandler(clsWebService_CompleteOpenExitCoverOperation);
            WebService.Instance.CompleteCloseExitCoverOperation -= new EventHandler(clsWebService_CompleteCloseExitCoverOperation);

            MenuBtnManager.GetUniqueInstance().ChangeMenuStateEvent -= new EventHandler(clsMenuBtnManager_ChangeMenuStateEvent);
            MenuBtnManager.GetUniqueInstance().ChangeMenuBtnEvent -= new EventHandler(clsMenuBtnManager_ChangeMenuBtnEvent);
            MenuBtnManager.GetUniqueInstance().ExitEvent -= new EventHandler(clsMenuBtnManager_ExitEvent);
            MenuBtnManager.GetUniqueInstance().DispInventoryEvent -= new EventHandler(clsMenuBtnManager_DispInventoryEvent);
            MenuBtnManager.GetUniqueInstance().UpdateInventoryEvent -= new EventHandler(clsMenuBtnManager_UpdateInventoryEvent);

            MenuBtnManager.GetUniqueInstance().ManualInputEvent -= new EventHandler(clsMenuBtnManager_ManualInputEvent);
            MenuBtnManager.GetUniqueInstance().CancelCashinEvent -= new EventHandler(clsMenuBtnManager_CancelCashinEvent);
            MenuBtnManager.GetUniqueInstance().EndCashinEvent -= new EventHandler(clsMenuBtnManager_EndCashinEvent);
            MenuBtnManager.GetUniqueInstance().StartReplenishmentFromEntranceEvent -= new EventHandler(clsMenuBtnManager_StartReplenishmentFromEntranceEvent);
            MenuBtnManager.GetUniqueInstance().CancelReplenishmentFromEntranceEvent -= new EventHandler(clsMenuBtnManager_CancelReplenishmentFromEntranceEvent);
            MenuBtnManager.GetUniqueInstance().EndReplenishmentFromEntranceEvent -= new EventHandler(clsMenuBtnManager_EndReplenishmentFromEntranceEvent);
            MenuBtnManager.GetUniqueInstance().EndCashoutEvent -= new EventHandler(clsMenuBtnManager_EndCashoutEvent);
            MenuBtnManager.GetUniqueInstance().CollectEvent -= new EventHandler(clsMenuBtnManager_CollectEvent);
            MenuBtnManager.GetUniqueInstance().ResetEvent -= new EventHandler(clsMenuBtnManager_ResetEvent);
            MenuBtnManager.GetUniqueInstance().PowerControlEvent -= new EventHandler(clsMenuBtnManager_PowerControlEvent);
            MenuBtnManager.GetUniqueInstance().ProcessImgChangeEvent -= new EventHandler(clsMenuBtnManager_ProcessImgChangeEvent);
            MenuBtnManager.GetUniqueInstance().RefillEvent -= new EventHandler(clsMenuBtnManager_RefillEvent);
            MenuBtnManager.GetUniqueInstance().EndRefillEvent -= new EventHandler(clsMenuBtnManager_EndRefillEvent);
            MenuBtnManager.GetUniqueInstance().UnlockSafedoorEvent -= new EventHandler(clsMenuBtnManager_UnlockSafedoorEvent);
            MenuBtnManager.GetUniqueInstance().LockSafedoorEvent -= new EventHandler(clsMenuBtnManager_LockSafedoorEvent);
            MenuBtnManager.GetUniqueInstance().CloseExitEvent -= new EventHandler(clsMenuBtnManager_CloseExitCoverEvent);
            MenuBtnManager.GetUniqueInstance().OpenExitEvent -= new EventHandler(clsMenuBtnManager_OpenExitCoverEvent);

            ReceiptPrintThread.Instance.CompleteRecieptPrintEvent -= new EventHandler(clsReceiptPrintThread_CompleteRecieptPrintEvent);
            ReceiptPrintThread.Instance.RecieptPrintErrorEvent -= new EventHandler(clsReceiptPrintThread_RecieptPrintErrorEvent);
        }

        /// <summary>
        /// 数字ボタンを押下した時共通の処理
        /// </summary>
        private void doNumKeyClick(int inKeyNo)
        {
            // 現金モード中
            if (mChangeMode == NORMAL)
            {
                // Saved before the edit so that a digit pushing past the cap can be undone.
                double previousValue = CommonUtility.getDoubleTextValue(tbChange.Text);

                // The typed digit replaces the selected text and is then appended at the end. With
                // "0.00" fully selected, pressing 5 gives "5". With "123" and only "2" selected,
                // pressing 4 gives "13" and then "134", not a digit inserted at the caret.
                tbChange.Text = tbChange.Text.Remove(tbChange.SelectionStart, tbChange.SelectionLength);
                tbChange.Text += inKeyNo;

                // Amounts are capped at 10,000,000. A digit that pushes past the cap restores the
                // previous value, so 10000000 is still accepted but one more digit is rejected.
                // previousValue.ToString() writes the restored value without the N2 grouping.
                if (CommonUtility.getDoubleTextValue(tbChange.Text) > 10000000d)
                {
                    tbChange.Text = previousValue.ToString();
                }
                // Read back after the cap check, so mChange always matches what tbChange shows.
                mChange = CommonUtility.getDoubleTextValue(tbChange.Text);
            }
            // 品種モード中
            else if (mChangeMode == ITEM)
            {
                // In item mode the digit goes to the quantity box. It is appended only while the
                // text is shorter than ITEM_MAX_LENGTH; beyond that it is ignored. mNumber changes
                // only when a digit is actually added.
                tbNumber.Text = tbNumber.Text.Remove(tbNumber.SelectionStart, tbNumber.SelectionLength);

                if (tbNumber.Text.Length < Const.ChangeMax.ITEM_MAX_LENGTH)
                {
                    tbNumber.Text += inKeyNo;
                    mNumber = int.Parse(tbNumber.Text);
                }
            }
            // バーコードモード中
            else if (mChangeMode == BARCODE)
            {
                // Barcode digits are kept only as text, up to CODE_MAX_LENGTH characters. No
                // numeric field is updated, so leading zeros survive.
                tbNumber.Text = tbNumber.Text.Remove(tbNumber.SelectionStart, tbNumber.SelectionLength);

                if (tbNumber.Text.Length < Const.ChangeMax.CODE_MAX_LENGTH)
                {
                    tbNumber.Text += inKeyNo;
                }
            }
            // 手打ち入力モード中
            else if (mChangeMode == MANUAL_INPUT)
            {
                // Applies the same 10,000,000 cap as cash mode. Unlike cash mode, no field is
                // updated here, so the entered value lives only in tbChange.Text.
                double previousValue = CommonUtility.getDoubleTextValue(tbChange.Text);

                tbChange.Text = tbChange.Text.Remove(tbChange.SelectionStart, tbChange.SelectionLength);
                tbChange.Text += inKeyNo;

                if (CommonUtility.getDoubleTextValue(tbChange.Text) > 10000000d)
                {
                    tbChange.Text = previousValue.ToString();
                }
            }
        }

        /// <summary>
        /// テンキー「1」ボタンの処理。
        /// </summary>
        private void btnKey1_Click(object sender, EventArgs e)
        {
            // Each digit button only forwards its digit, so all mode-specific behaviour stays in
            // doNumKeyClick.
            doNumKeyClick(1);
        }

        /// <summary>
        /// テンキー「2」ボタンの処理。
        /// </summary>
        private void btnKey2_Click(object sender, EventArgs e)
        {
            doNumKeyClick(2);
        }

        /// <summary>
        /// テンキー「3」ボタンの処理。
        /// </summary>
        private void btnKey3_Click(object sender, EventArgs e)
        {
            doNumKeyClick(3);
        }

        /// <summary>
        /// テンキー「4」ボタンの処理。
        /// </summary>
        private void btnKey4_Click(object sender, EventArgs e)
        {
            doNumKeyClick(4);
        }

        /// <summary>
        /// テンキー「5」ボタンの処理。
        /// </summary>
        private void btnKey5_Click(object sender, EventArgs e)
        {
            doNumKeyClick(5);
        }

        /// <summary>
        /// テンキー「6」ボタンの処理。
        /// </summary>
        private void btnKey6_Click(object sender, EventArgs e)
        {
            doNumKeyClick(6);
        }

        /// <summary>
        /// テンキー「7」ボタンの処理。
        /// </summary>
        private void btnKey7_Click(object sender, EventArgs e)
        {
            doNumKeyClick(7);
        }

        /// <summary>
        /// テンキー「8」ボタンの処理。
        /// </summary>
        private void btnKey8_Click(object sender, EventArgs e)
        {
            doNumKeyClick(8);
        }

        /// <summary>
        /// テンキー「9」ボタンの処理。
        /// </summary>
        private void btnKey9_Click(object sender, EventArgs e)
        {
            doNumKeyClick(9);
        }

        /// <summary>
        /// テンキー「0」ボタンの処理。
        /// </summary>
        private void btnKey0_Click(object sender, EventArgs e)
        {
            doNumKeyClick(0);
        }

        /// <summary>
        /// 小数点ボタンの処理。
        /// </summary>
        private void btnKeyDecimalPoint_Click(object sender, EventArgs e)
        {
            // 現金モード中
            if (mChangeMode == NORMAL)
            {
                // Appends the separator at the end, and only when none is present yet. After
                // Clear, "0.00" already contains one, so the key does nothing until a digit
                // replaces the selection: 5 gives "5", then this key gives "5.". mChange is not
                // updated here; the next digit updates it.
                if (tbChange.Text.IndexOf(mDecimalPointCharacter) == -1)
                {
                    tbChange.Text += mDecimalPointCharacter;
                }
            }
            // 品種モード中
            else if (mChangeMode == ITEM)
            {
            }
            // バーコードモード中
            else if (mChangeMode == BARCODE)
            {
            }
            // 手打ち入力モード中
            else if (mChangeMode == MANUAL_INPUT)
            {
                // Same rule as cash mode: at most one separator, always appended at the end of the
                // text.
                if (tbChange.Text.IndexOf(mDecimalPointCharacter) == -1)
                {
                    tbChange.Text += mDecimalPointCharacter;
                }
            }
        }

        /// <summary>
        /// Clearボタンの処理。
        /// </summary>
        private void btnKeyClear_Click(object sender, EventArgs e)
        {
            // 現金モード中
            if (mChangeMode == NORMAL)
            {
                // Resets to a formatted zero and selects it, so the next digit replaces the whole
                // text. mChange is recomputed from that text and becomes 0.
                tbChange.Text = string.Format(CultureResources.Culture, "{0:N2}", 0);
                tbChange.SelectAll();
                mChange = CommonUtility.getDoubleTextValue(tbChange.Text);
            }
            // 品種モード中
            else if (mChangeMode == ITEM)
            {
                // A cleared quantity goes back to 1, not 0, and mNumber follows it.
                tbNumber.Text = "1";
                tbNumber.SelectAll();
                mNumber = int.Parse(tbNumber.Text);
                tbNumber.SelectAll();
            }
            // バーコードモード中
            else if (mChangeMode == BARCODE)
            {
                // In barcode mode, Clear resets whichever box mBarcodeModeActiveTextBox points at
                // to "0". If it is neither tbDeposit nor tbNumber, nothing changes.
                if (mBarcodeModeActiveTextBox == tbDeposit)
                {
                    tbDeposit.Text = "0";
                    tbDeposit.SelectAll();
                }
                else if (mBarcodeModeActiveTextBox == tbNumber)
                {
                    tbNumber.Text = "0";
                    tbNumber.SelectAll();
                    mNumber = int.Parse(tbNumber.Text);
                }
            }
            // 手打ち入力モード中
            else if (mChangeMode == MANUAL_INPUT)
            {
                // Also focuses tbChange and sets mManualCashin to 0, so the manual amount restarts
                // from zero.
                tbChange.Text = string.Format(CultureResources.Culture, "{0:N2}", 0);
                tbChange.SelectAll();
                tbChange.Focus();
                mManualCashin = CommonUtility.getDoubleTextValue(tbChange.Text);
            }
        }

        /// <summary>
        /// 入金のスタートボタン処理
        /// </summary>
        private void btnStart_Click(object sender, EventArgs e)
        {
            // Reset on every press, even when the heartbeat check below refuses the start.
            StatusChangeEvent.Amount = 0;

            // With no heartbeat, nothing is disabled and no request is sent. The user only sees
            // the message, which is also logged.
            if (mIsHeartBeatReceived)
            {
                // Form上のコントロールを使用不可に
                enableChangeControls(false);

                // These are the menu indices disabled for the duration of a cash-in, in addition
                // to those disabled in frmProcess_Load.
                List<int> menuList = new List<int>();
                menuList.Add(3);
                menuList.Add(5);
                menuList.Add(7);
                menuList.Add(8);

                // The menu is locked before startCashin sends its request, so those actions cannot
                // be used while the request is in flight.
                enableMenuControls(menuList, false);

                //callBegin Cash-in
                startCashin();
            }
            else
            {
                string strMessage = Properties.Resources.ERROR_DURING_HEARTBEAT_LOST;
                frmMessage dlg = new frmMessage();
                dlg.Message = strMessage;
                dlg.ShowDialog();

                LogWriter.writeDebugLog(strMessage);
            }
        }

        /// <summary>
        /// 入金中表示に移行する処理
        /// </summary>
        private void startChangeDisplay()
        {
            // All four labels are shown first. The cash-mode branch then hides lblChangeAmount
            // again.
            lblChangeAmount.Visible = true;
            lblModeDisplay.Visible = true;
            lblSalesTotal.Visible = true;
            lblDepositAmount.Visible = true;

            tbTotal.BackColor = Color.LemonChiffon;
            tbDeposit.BackColor = Color.LemonChiffon;

            // The starting mode comes from settings. Any value other than NORMAL or ITEM,
            // including MANUAL_INPUT, gets the barcode layout below, while mChangeMode keeps the
            // configured value.
            mChangeMode = Properties.Settings.Default.DefaultChangeMode;

            // 現金モード
            if (mChangeMode == NORMAL)
            {
                // Cash mode selects the whole of tbChange, so the first digit replaces it, and it
                // shows the decimal key.
                mNumber = 1;
                tbChange.Focus();
                tbChange.SelectAll();
                btnKeyDecimalPoint.Visible = true;

                lblChangeAmount.Visible = false;

                lblDepositAmount.Text = Properties.Resources.DEPOSIT_TOTAL;
                lblChangeAmount.Text = Properties.Resources.CHANGE_AMOUNT;
                lblModeDisplay.Text = Properties.Resources.DIRECT_MODE;
                lblModeDisplay.BackColor = Color.LightSeaGreen;
            }
            // 品種モード
            else if (ITEM == mChangeMode)
            {
                // The relative path is resolved against the process's current directory. When the
                // file is absent, pbItemImage keeps whatever image it had.
                if (File.Exists("./res/ItemBackcolorWhite.bmp"))
                {
                    pbItemImage.Image = Image.FromFile("./res/ItemBackcolorWhite.bmp");
                }

                // dispItemList rebuilds the grid from mItemsDataList and focuses it.
                // mIsItemListDisp records that the list is showing.
                dispItemList(true);
                mIsItemListDisp = true;

                tbChange.Text = "";
                mNumber = 1;
                tbNumber.Text = mNumber.ToString();
                tbNumber.Focus();
                tbNumber.SelectAll();

                lblDepositAmount.Text = Properties.Resources.DEPOSIT_TOTAL;
                lblChangeAmount.Text = Properties.Resources.QUANTITY;
                lblModeDisplay.Text = Properties.Resources.ITEM_MODE;
                lblModeDisplay.BackColor = Color.DodgerBlue;

                // SUB-TOTALボタンを見えなく
                enableSubTotalButton(false);
            }
            // バーコードモード
            else
            {
                // In barcode mode tbChange is emptied and tbNumber starts at "0". tbNumber becomes
                // the box that Clear resets.
                tbChange.Text = "";
                mNumber = 1;
                tbNumber.Text = "0";
                tbNumber.Focus();
                tbNumber.SelectAll();
                mBarcodeModeActiveTextBox = tbNumber;
                lblChangeAmount.Text = Properties.Resources.BARCODE_INPUT;

                lblModeDisplay.Text = Properties.Resources.BARCODE_MODE;
                lblModeDisplay.BackColor = Color.RoyalBlue;

                // SUB-TOTALボタンを見えなく
                enableSubTotalButton(false);
            }
        }

        /// <summary>
        /// 入金を開始する処理
        /// </summary>
        private void startCashin()
        {
            // Starts the timer before the request, so the timer is running by the time
            // CompleteStartCashin reports back.
            timerInit();
            startTimer();
            changeImage(true);

            WebService.Instance.StartCashinOperation();
        }
        /// <summary>
        /// Follows the same sequence as startCashin: timer, image, then request. The result comes
        /// back through CompleteStartReplenishmentFromEntrance.
        /// </summary>
        private void startReplenishmentFromEntrance()
        {
            timerInit();
            startTimer();
            changeImage(true);

            WebService.Instance.StartReplenishmentFromEntranceOperation();
        }

        /// <summary>
        /// 入金Modeボタン処理
        /// </summary>
        private void btnMode_Click(object sender, EventArgs e)
        {
            // Cycles cash mode to item mode, item mode to barcode mode, and barcode mode back to
            // cash mode. Manual input also falls into the last branch and returns to cash mode.
            // Each branch sets mChangeMode only after rebuilding its display.
            lblChangeAmount.Visible = true;

            // 現金モード中なら品種モードに切り替える
            if (mChangeMode == NORMAL)
            {
                // Uses the same optional white backdrop as startChangeDisplay's item branch,
                // loaded from a path relative to the current directory.
                if (File.Exists("./res/ItemBackcolorWhite.bmp"))
                {
                    pbItemImage.Image = Image.FromFile("./res/ItemBackcolorWhite.bmp");
                }

                dispItemList(true);
                mIsItemListDisp = true;

                // Rewrites the deposit from mDeposit, so the box shows the stored value rather
                // than any text left in it.
                tbDeposit.Text = string.Format(CultureResources.Culture, "{0:N2}", mDeposit);

                mNumber = 1;
                tbNumber.ReadOnly = true;
                tbNumber.Text = mNumber.ToString();

                // tbChange is emptied in item mode because digits now go to tbNumber, the
                // quantity.
                tbChange.Text = "";
                tbChange.Focus();
                tbChange.SelectAll();

                // The decimal key is disabled as well as hidden, since item quantities are whole
                // numbers.
                btnKeyDecimalPoint.Enabled = false;
                btnKeyDecimalPoint.Visible = false;

                //display label
                lblDepositAmount.Text = Properties.Resources.DEPOSIT_TOTAL;
                lblChangeAmount.Text = Properties.Resources.QUANTITY;
                lblModeDisplay.Text = Properties.Resources.ITEM_MODE;
                lblModeDisplay.BackColor = Color.DodgerBlue;

                mChangeMode = ITEM;

                // SUB-TOTALボタンを見えなく
                enableSubTotalButton(false);
            }
            // 品種モード中ならバーコードモードに切り替える
            else if (ITEM == mChangeMode)
            {
                // Hides the item list and makes tbNumber writable, so barcode text can be typed
                // into it directly.
                dispItemList(false);
                mIsItemListDisp = false;
                tbNumber.ReadOnly = false;

                mNumber = 1;
                // The box starts at "0" and is set as the box Clear resets in barcode mode.
                tbNumber.Text = "0";
                mBarcodeModeActiveTextBox = tbNumber;
                lblChangeAmount.Text = Properties.Resources.BARCODE_INPUT;

                lblModeDisplay.Text = Properties.Resources.BARCODE_MODE;
                lblModeDisplay.BackColor = Color.RoyalBlue;

                mChangeMode = BARCODE;
            }
            // バーコードモード中か手打ち入力モード中なら現金モードに切り替える
            else
            {
                // Hides the list and makes tbNumber read-only again before cash mode is restored.
                dispItemList(false);
                mIsItemListDisp = false;
                tbNumber.ReadOnly = true;

                tbDeposit.Text = string.Format(CultureResources.Culture, "{0:N2}", mDeposit);
                // Restores tbChange from mChange, so an amount typed before leaving cash mode
                // reappears.
                tbChange.Text = string.Format(CultureResources.Culture, "{0:N2}", mChange);
                tbChange.Focus();
                tbChange.SelectAll();

                mNumber = 1;
                // tbNumber shows deposit minus total. For example, a deposit of 50.00 with a total
                // of 32.50 shows "17.50".
                tbNumber.Text = string.Format(CultureResources.Culture, "{0:N2}", mDeposit - mTotal);

                // Both enabled and visible are restored here, undoing the switch into item mode.
                btnKeyDecimalPoint.Enabled = true;
                btnKeyDecimalPoint.Visible = true;

                //display label
                lblChangeAmount.Visible = false;
                lblDepositAmount.Text = Properties.Resources.DEPOSIT_TOTAL;
                lblChangeAmount.Text = Properties.Resources.CHANGE_AMOUNT;
                lblModeDisplay.Text = Properties.Resources.DIRECT_MODE;
                lblModeDisplay.BackColor = Color.LightSeaGreen;
                tbDeposit.BackColor = Color.LemonChiffon;

                mChangeMode = NORMAL;

                // SUB-TOTALボタンを見えるように
                enableSubTotalButton(true);
            }
        }

        /// <summary>
        /// Showing rebuilds the grid from scratch from mItemsDataList; hiding only makes the grid
        /// and image invisible and leaves rows and Enabled unchanged.
        /// </summary>
        private void dispItemList(bool inIsDisp)
        {
            // 表示
            if (inIsDisp)
            {
                // Clearing first means repeated calls never duplicate rows. The cell names
                // "clmName" and "clmPrice" must match the grid's column names.
                dgvItemList.Rows.Clear();

                for (int i = 0; i < mItemsDataList.Count; i++)
                {
                    dgvItemList.Rows.Add();
                    dgvItemList.Rows[i].Cells["clmName"].Value = mItemsDataList[i].ItemName;
                    // ItemAmount is already a formatted string from readItemList, so the price is
                    // shown as text.
                    dgvItemList.Rows[i].Cells["clmPrice"].Value = mItemsDataList[i].ItemAmount;
                }

                // The image is brought to the front last, so it sits above the grid wherever the
                // two overlap.
                dgvItemList.BringToFront();
                pbItemImage.BringToFront();

                dgvItemList.Enabled = true;
                dgvItemList.Visible = true;
                pbItemImage.Visible = true;
                dgvItemList.Focus();
            }
            // 非表示
            else
            {
                dgvItemList.Visible = false;
                pbItemImage.Visible = false;
            }
        }

        /// <summary>
        /// Clearing first makes a reload replace the list rather than add to it.
        /// </summary>
        private void readItemList()
        {
            mItemsDataList.Clear();

            // パスを取得
            string path = Properties.Settings.Default.ItemListFile;

            // 絶対パスを対応
            if (path.IndexOf('\\') < 0)
            {
                path = CommonUtility.getCurrentDir() + path;
            }
            XmlDocument doc = new XmlDocument();
            // With no resolver, the document's external DTDs and entities are not fetched while
            // loading.
            doc.XmlResolver = null;
            // Throws if the file is missing or is not well-formed XML. The exception passes out
            // through initialize to frmProcess_Load.
            doc.Load(path);

            XmlNode xn = doc.DocumentElement;

            // If the root is not ArrayOfItemsClass or has no children, the list stays empty and no
            // error is raised.
            if (xn != null && xn.Name.Equals("ArrayOfItemsClass") && xn.HasChildNodes)
            {
                for (XmlNode xnItem = xn.FirstChild; xnItem != null; xnItem = xnItem.NextSibling)
                {
                    // Only ItemsClass elements that have child nodes become items. Any other node
                    // is skipped.
                    if (xnItem.Name.Equals("ItemsClass") && xnItem.HasChildNodes)
                    {
                        XmlNode xnField = xnItem.FirstChild;
                        ItemsData itemData = new ItemsData();

                        // Field names are matched exactly and case-sensitively. Unknown fields are
                        // ignored, a missing field leaves that property at its default, and a
                        // repeated field keeps the last value.
                        while (xnField != null)
                        {
                            if (xnField.Name.Equals("itemNum"))
                            {
                                itemData.ItemNum = xnField.InnerText;
                            }
                            else if (xnField.Name.Equals("itemName"))
                            {
                                itemData.ItemName = xnField.InnerText;
                            }
                            else if (xnField.Name.Equals("itemAmount"))
                            {
                                // Amounts are stored in hundredths: "1250" becomes 12.5 and is
                                // shown as "12.50", and "123456" becomes "1,234.56" in en-US.
                                // Parsing and formatting use the thread culture, not
                                // CultureResources.Culture. Text that is not a number throws and
                                // aborts the whole load.
                                itemData.ItemAmount = string.Format("{0:N2}", double.Parse(xnField.InnerText) / 100d);
                            }
                            else if (xnField.Name.Equals("itemImage"))
                            {
                                itemData.ItemImage = xnField.InnerText;
                            }
                            xnField = xnField.NextSibling;
                        }
                        // Every ItemsClass element with children is added, even one with fields
                        // missing.
                        mItemsDataList.Add(itemData);
                    }
                }
            }
        }


    }
}
