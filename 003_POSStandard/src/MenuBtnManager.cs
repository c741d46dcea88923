/*
 * Keeps the one shared set of eight menu buttons for the current screen and passes UI actions on
 * to whoever subscribes to its events. changeMenuTitle records the new MenuState, empties and
 * refills mMenuBtnList through the create method for that state, and each create method raises
 * ChangeMenuBtnEvent before ChangeMenuStateEvent is raised. doBtnClick maps a slot number from 1
 * to 8 to a fresh button object and runs its doExecute. The methods in the Event region fire one
 * event each; some first store their argument in a field, and that value becomes the event's
 * sender. The current state and the inventory flag are static, while the button list and event
 * subscriptions belong to the instance that GetUniqueInstance hands out.
 */
using System;
using System.Collections.Generic;

namespace POSStandard
{
    /// <summary>
    /// Lazily created singleton; all button and event state lives on the instance stored in
    /// mUniqueInstance, so callers reach it through GetUniqueInstance.
    /// </summary>
    public class MenuBtnManager
    {
        /// <summary>
        /// Set on the first GetUniqueInstance call and never cleared or replaced in this class.
        /// </summary>
        private static MenuBtnManager mUniqueInstance = null;
        /// <summary>
        /// The same List object is kept for the instance's life; the create methods Clear and
        /// refill it rather than assign a new one, so a subscriber that keeps the reference sent
        /// with ChangeMenuBtnEvent sees later rebuilds. After a full rebuild it holds exactly eight
        /// buttons, and slot n sits at index n - 1.
        /// </summary>
        private List<IMenuBtn> mMenuBtnList = new List<IMenuBtn>();
        /// <summary>
        /// Static, so it starts as Process (value 0, the enum default) even before initialize runs,
        /// and it is shared by every instance.
        /// </summary>
        private static MenuState mNowMenuState;
        /// <summary>
        /// Static flag exposed only through IsInventory; nothing else in this class reads or
        /// changes it.
        /// </summary>
        private static bool mIsInventory = false;

        /// <summary>
        /// This field and the five after it each keep the last argument handed to their raise
        /// method, and that value is sent as the event's sender; each call overwrites the previous
        /// value.
        /// </summary>
        private string mCashoutJournal;
        private string mCollectJournal;
        private int mCollectFlag;
        private int mUnlockSafedoorType;
        private int mLockSafedoorType;
        private int mPowerControlFlag;
        private bool mIsStartFlag;

        /// <summary>
        /// Screen states 0 to 8 choose which create method changeMenuTitle runs, and the current
        /// one is sent as the sender of ChangeMenuStateEvent.
        /// </summary>
        public enum MenuState
        {
            Process = 0,
            Function = 1,
            Admin = 2,
            Maintenance = 3,
            Collect = 4,
            Charge = 5,
            Cashout = 6,
            Report = 7,
            Exchange = 8,
            // A sale is started from the Process screen, so Start is that state. The other three
            // double as the menu slot numbers that enableMenuControls takes: manual cash-in
            // (slot 1), the Charge screen's START (slot 1) and Back during an exchange (slot 8).
            Start = 0,
            /// <summary>
            /// CashIn and ChargeStart share value 1 with Function, so passing either of them to
            /// changeMenuTitle builds the Function menu.
            /// </summary>
            CashIn = 1,
            ChargeStart = 1,
            /// <summary>
            /// ExStart has the same value as Exchange, so changeMenuTitle(ExStart) builds the
            /// Exchange menu.
            /// </summary>
            ExStart = 8,
        }

        /// <summary>
        /// Creates the instance on first use and returns that same object on every later call;
        /// there is no locking around the null check.
        /// </summary>
        public static MenuBtnManager GetUniqueInstance()
        {
            if (mUniqueInstance == null)
            {
                mUniqueInstance = new MenuBtnManager();
            }
            return mUniqueInstance;
        }

        /// <summary>
        /// Writing this property only changes the stored state: it rebuilds no buttons and raises
        /// no event, unlike changeMenuTitle.
        /// </summary>
        public static MenuState NowMenuState
        {
            get { return mNowMenuState; }
            set { mNowMenuState = value; }
        }

        /// <summary>
        /// Static and not tied to any instance; the value persists until something assigns it
        /// again.
        /// </summary>
        public static bool IsInventory
        {
            get { return mIsInventory; }
            set { mIsInventory = value; }
        }

        /// <summary>
        /// Must run before the Admin menu is built, because createAdminMenuBtn reads
        /// LockUnlockUnitStatus.IsUsedCOFB, which is copied here from the application settings.
        /// </summary>
        public void initialize()
        {
            LockUnlockUnitStatus.IsUsedCOFB = Properties.Settings.Default.IsUsedCOFB;
            MixStackerStatus.IsUsedMix = Properties.Settings.Default.IsUsedMIX;
            // The event queue is initialised before any button is created, so a button action that
            // runs later finds it ready.
            LockUnlockEventQue.init();

            // The state is set before the event is raised so that the boxed Process value goes out
            // as the sender. Here, unlike changeMenuTitle, the state event fires before the
            // buttons are built, so at that moment the list still holds whatever it held before
            // (nothing on the first call).
            mNowMenuState = MenuState.Process;
            OnChangeMenuStateEvent(new EventArgs());
            createProcessMenuBtn();
        }

        /// <summary>
        /// Builds a new button object for the slot and runs it. That object is separate from the
        /// one stored in mMenuBtnList, so it does not get the Title, MenuImage or IsEnable values
        /// assigned by the create methods, and this method does not look at IsEnable. For example,
        /// doBtnClick(3) creates a Menu3Btn and calls its doExecute.
        /// </summary>
        public void doBtnClick(int inMenuNo)
        {
            IMenuBtn menuBtn = null;
            switch (inMenuNo)
            {
                case 1:
                    menuBtn = new Menu1Btn();
                    break;
                case 2:
                    menuBtn = new Menu2Btn();
                    break;
                case 3:
                    menuBtn = new Menu3Btn();
                    break;
                case 4:
                    menuBtn = new Menu4Btn();
                    break;
                case 5:
                    menuBtn = new Menu5Btn();
                    break;
                case 6:
                    menuBtn = new Menu6Btn();
                    break;
                case 7:
                    menuBtn = new Menu7Btn();
                    break;
                case 8:
                    menuBtn = new Menu8Btn();
                    break;
            }

            // A slot number outside 1 to 8 (0, 9, a negative value) matches no case, leaves
            // menuBtn null and does nothing.
            if (menuBtn != null)
            {
                menuBtn.doExecute();
            }
        }

        /// <summary>
        /// Moves to a new screen. The order is: store the state, rebuild the eight buttons (which
        /// raises ChangeMenuBtnEvent), then raise ChangeMenuStateEvent. A value with no case, such
        /// as a cast int above 8, only updates the state and raises the state event, and the
        /// previous buttons stay in the list.
        /// </summary>
        public void changeMenuTitle(MenuState inNextMenuState)
        {
            // Stored before the rebuild so that ChangeMenuBtnEvent handlers that read NowMenuState
            // already see the new screen.
            mNowMenuState = inNextMenuState;
            switch (inNextMenuState)
            {
                case MenuState.Process:
                    createProcessMenuBtn();
                    break;
                case MenuState.Function:
                    createFunctionMenuBtn();
                    break;
                case MenuState.Admin:
                    createAdminMenuBtn();
                    break;
                case MenuState.Maintenance:
                    createMaintenanceMenuBtn();
                    break;
                case MenuState.Collect:
                    createCollectMenuBtn();
                    break;
                case MenuState.Charge:
                    createChargeMenuBtn();
                    break;
                case MenuState.Cashout:
                    createCashoutMenuBtn();
                    break;
                case MenuState.Report:
                    createReportMenuBtn();
                    break;
                case MenuState.Exchange:
                    createExchangeMenuBtn();
                    break;
            }
            // Raised last, after the button list has been refilled, with the new state as the
            // sender.
            OnChangeMenuStateEvent(new EventArgs());
        }

        /// <summary>
        /// Turns off every current slot and, unlike enableMenuBtnAll, raises ChangeMenuBtnEvent so
        /// listeners are told. The Title and image of each button stay as they were.
        /// </summary>
        public void disableMenuButton()
        {
            for (int i = 0; i < mMenuBtnList.Count; i++)
            {
                mMenuBtnList[i].IsEnable = false;
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Process screen layout: slot 1 manual cash-in (title only when the setting allows it),
        /// slot 3 Exchange, slot 5 Inventory, slot 7 Function, slot 8 Exit, and the remaining slots
        /// left blank and disabled.
        /// </summary>
        private void createProcessMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;
            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        // The ButtonManualcashinVisible setting changes only the caption; slot 1
                        // is disabled in both branches.
                        if (Properties.Settings.Default.ButtonManualcashinVisible)
                        {
                            menuBtn.Title = Properties.Resources.MANUALCASHIN;
                        }
                        else
                        {
                            menuBtn.Title = "";
                        }
                        // The image path is looked up from the title, and blank slots look up the
                        // empty title as well. Image.FromFile throws when the file cannot be
                        // loaded as an image; that stops the loop partway, leaves the list short
                        // of eight buttons and skips ChangeMenuBtnEvent. The same applies to every
                        // image load in the create methods.
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = Properties.Resources.EXCHANGE;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        // Exchange, Inventory, Function and Exit are the only slots enabled on
                        // this screen.
                        menuBtn.IsEnable = true;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = Properties.Resources.INVENTORY;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = Properties.Resources.FUNCTION;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.EXIT;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                // Runs for every value of i, so the list ends up with one button per slot in order
                // from 1 to 8.
                mMenuBtnList.Add(menuBtn);
            }
            // Tells listeners that the list now holds the new buttons; the list itself is sent as
            // the sender.
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Function screen layout: slot 1 Others, slot 7 Maintenance and slot 8 Back are enabled,
        /// and slots 2 to 6 are blank and disabled. Nothing here depends on the user's role or on
        /// settings.
        /// </summary>
        private void createFunctionMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        menuBtn.Title = Properties.Resources.OTHERS;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = Properties.Resources.MAINTENANCE;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Admin screen layout: slots 1 to 7 (Charge, Collect, Cashout, Refill, safe door, Exit
        /// open/close, Report) are filled in only when UserInformation.Power is exactly
        /// "administrator", and for any other value they are blank and disabled. Slot 8 (Back) is
        /// always available.
        /// </summary>
        private void createAdminMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        // This is an ordinal, case-sensitive string comparison, so "Administrator"
                        // or a null Power gives a blank, disabled slot. Each slot below repeats
                        // the same test.
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.CHARGE;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.COLLECT;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.CASHOUT;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            // Slot 4 needs both the administrator role and the ButtonRefillVisible
                            // setting; if either is missing it is blank and disabled.
                            if (Properties.Settings.Default.ButtonRefillVisible)
                            {
                                // The caption follows the static Menu4Btn.IsRefill: REFILL while
                                // no refill is in progress and END_REFILL while one is. Because
                                // the menu is rebuilt on every changeMenuTitle(Admin), returning
                                // to this screen picks up the current value of the flag.
                                if (!Menu4Btn.IsRefill)
                                {
                                    menuBtn.Title = Properties.Resources.REFILL;
                                }
                                else
                                {
                                    menuBtn.Title = Properties.Resources.END_REFILL;
                                }
                                menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                                menuBtn.IsEnable = true;
                            }
                            else
                            {
                                menuBtn.Title = "";
                                menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                                menuBtn.IsEnable = false;
                            }
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            // With the IsUsedCOFB setting (copied in initialize) turned on, one
                            // combined lock/unlock caption is shown whatever the door state.
                            // Otherwise the caption follows LockUnlockUnitStatus.IsUnlockBill.
                            if (LockUnlockUnitStatus.IsUsedCOFB)
                            {
                                menuBtn.Title = Properties.Resources.LOCK_UNLOCK_SAFEDOOR;
                            }
                            else
                            {
                                // IsUnlockBill false gives UNLOCK_SAFEDOOR and true gives
                                // LOCK_SAFEDOOR; the slot is enabled in both cases.
                                if (!LockUnlockUnitStatus.IsUnlockBill)
                                {
                                    menuBtn.Title = Properties.Resources.UNLOCK_SAFEDOOR;
                                }
                                else
                                {
                                    menuBtn.Title = Properties.Resources.LOCK_SAFEDOOR;
                                }
                            }
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            // Like slot 4, the caption follows a static flag on the button class:
                            // OPEN_EXIT while Menu6Btn.IsExitOpen is false and CLOSE_EXIT while it
                            // is true.
                            if (!Menu6Btn.IsExitOpen)
                            {
                                menuBtn.Title = Properties.Resources.OPEN_EXIT;
                            }
                            else
                            {
                                menuBtn.Title = Properties.Resources.CLOSE_EXIT;
                            }
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.REPORT;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 8:
                        // Back is enabled whatever the user's role, so any user can leave this
                        // screen.
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Maintenance screen layout: slot 1 Reset, slot 3 Reboot and slot 4 Shutdown, each only
        /// for the "administrator" role; slot 8 Back is always enabled; slots 2, 5, 6 and 7 are
        /// blank.
        /// </summary>
        private void createMaintenanceMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        // Same exact "administrator" comparison as on the Admin screen; any other
                        // role gets a blank, disabled slot.
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.RESET;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.REBOOT;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        if (UserInformation.Power == "administrator")
                        {
                            menuBtn.Title = Properties.Resources.SHUTDOWN;
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = true;
                        }
                        else
                        {
                            menuBtn.Title = "";
                            menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                            menuBtn.IsEnable = false;
                        }
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Collect screen layout: slot 1 All, slot 2 Number and slot 4 Rest are enabled, slot 8 is
        /// Back, and the other slots are blank. There is no role check here.
        /// </summary>
        private void createCollectMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        menuBtn.Title = Properties.Resources.ALL;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = Properties.Resources.NUMBER;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = Properties.Resources.REST;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Charge screen layout: slot 1 Start and slot 2 End, with slot 8 Back.
        /// </summary>
        private void createChargeMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        menuBtn.Title = Properties.Resources.START;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        // END has a caption but is built disabled while START is enabled, so a
                        // fresh Charge screen offers only START and Back. Any later enabling of
                        // END has to go through the IsEnable flags of this list.
                        menuBtn.Title = Properties.Resources.END;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Cashout screen layout: slot 1 Number and slot 2 Amount are enabled, slot 8 is Back, and
        /// slots 3 to 7 are blank and disabled.
        /// </summary>
        private void createCashoutMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        menuBtn.Title = Properties.Resources.NUMBER;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = Properties.Resources.AMOUNT;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Report screen layout: slot 1 Transaction, slot 2 Inventory and slot 3 Charge/Collect are
        /// enabled, slot 8 is Back, and slots 4 to 7 are blank.
        /// </summary>
        private void createReportMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        menuBtn.Title = Properties.Resources.TRANSACTION;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = Properties.Resources.INVENTORY;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = Properties.Resources.CHARGECOLLECT;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Exchange screen layout: only slot 8 (Back) has a caption and is enabled; slots 1 to 7
        /// are blank and disabled.
        /// </summary>
        private void createExchangeMenuBtn()
        {
            mMenuBtnList.Clear();
            IMenuBtn menuBtn = null;

            for (int i = 1; i <= 8; i++)
            {
                switch (i)
                {
                    case 1:
                        menuBtn = new Menu1Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 2:
                        menuBtn = new Menu2Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 3:
                        menuBtn = new Menu3Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 4:
                        menuBtn = new Menu4Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 5:
                        menuBtn = new Menu5Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 6:
                        menuBtn = new Menu6Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 7:
                        menuBtn = new Menu7Btn();
                        menuBtn.Title = "";
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = false;
                        break;
                    case 8:
                        menuBtn = new Menu8Btn();
                        menuBtn.Title = Properties.Resources.BACK;
                        menuBtn.MenuImage = global::System.Drawing.Image.FromFile(ImageSrcData.getImageSrcData(menuBtn.Title));
                        menuBtn.IsEnable = true;
                        break;
                }
                mMenuBtnList.Add(menuBtn);
            }
            OnChangeMenuBtnEvent(new EventArgs());
        }

        /// <summary>
        /// Sets every current slot to the same enabled value. The count is read once into i before
        /// the loop. No event is raised, so listeners that hold the list see the new flags only
        /// when they next read it or when ChangeMenuBtnEvent is raised again.
        /// </summary>
        public void enableMenuBtnAll(bool bIsEnabled)
        {
            for (int i = mMenuBtnList.Count, j = 0; j < i; j++)
            {
                mMenuBtnList[j].IsEnable = bIsEnabled;
            }
        }

        #region Event

        /// <summary>
        /// Raised by initialize and by changeMenuTitle; handlers get the boxed MenuState as the
        /// sender and an empty EventArgs.
        /// </summary>
        public event EventHandler ChangeMenuStateEvent;

        protected virtual void OnChangeMenuStateEvent(EventArgs e)
        {
            if (ChangeMenuStateEvent != null)
            {
                // The sender is the static current state, boxed, so a handler has to cast it back
                // to MenuState.
                ChangeMenuStateEvent(mNowMenuState, e);
            }
        }

        /// <summary>
        /// Raised by every create method and by disableMenuButton, each time after the list has
        /// been changed.
        /// </summary>
        public event EventHandler ChangeMenuBtnEvent;
        
        protected virtual void OnChangeMenuBtnEvent(EventArgs e)
        {
            if (ChangeMenuBtnEvent != null)
            {
                // The sender is the live mMenuBtnList rather than a copy, so a handler that keeps
                // it will see later Clear and Add calls made on this object.
                ChangeMenuBtnEvent(mMenuBtnList, e);
            }
        }

        /// <summary>
        /// ExitEvent and the events after it, up to the ones that take an argument, are raised with
        /// a null sender and empty EventArgs. Each one only passes on the request to whoever
        /// subscribes; with no subscriber the call does nothing.
        /// </summary>
        public event EventHandler ExitEvent;
        /// <summary>
        /// Only raises ExitEvent; this class itself closes nothing.
        /// </summary>
        public void exitApplication()
        {
            OnExitEvent(new EventArgs());
        }
        protected virtual void OnExitEvent(EventArgs e)
        {
            if (ExitEvent != null)
            {
                ExitEvent(null, e);
            }
        }

        public event EventHandler DispInventoryEvent;
        /// <summary>
        /// Raises DispInventoryEvent with a null sender; it does not read or change IsInventory.
        /// </summary>
        public void dispInventory()
        {
            OnDispInventoryEvent(new EventArgs());
        }
        protected virtual void OnDispInventoryEvent(EventArgs e)
        {
            if (DispInventoryEvent != null)
            {
                DispInventoryEvent(null, e);
            }
        }

        public event EventHandler UpdateInventoryEvent;
        /// <summary>
        /// Raises UpdateInventoryEvent in the same way as dispInventory, as a separate event so
        /// subscribers can tell the two requests apart.
        /// </summary>
        public void updateInventory()
        {
            OnUpdateInventoryEvent(new EventArgs());
        }
        protected virtual void OnUpdateInventoryEvent(EventArgs e)
        {
            if (UpdateInventoryEvent != null)
            {
                UpdateInventoryEvent(null, e);
            }
        }

        public event EventHandler ManualInputEvent;
        /// <summary>
        /// Raises ManualInputEvent with a null sender and no data.
        /// </summary>
        public void manualInput()
        {
            OnManualInputEvent(new EventArgs());
        }
        protected virtual void OnManualInputEvent(EventArgs e)
        {
            if (ManualInputEvent != null)
            {
                ManualInputEvent(null, e);
            }
        }

        public event EventHandler StartReplenishmentFromEntranceEvent;
        /// <summary>
        /// This start, cancel and end trio of replenishment events carries no data; subscribers
        /// have to track for themselves which step is in progress.
        /// </summary>
        public void startReplenishmentFromEntrance()
        {
            OnStartReplenishmentFromEntranceEvent(new EventArgs());
        }
        protected virtual void OnStartReplenishmentFromEntranceEvent(EventArgs e)
        {
            if (StartReplenishmentFromEntranceEvent != null)
            {
                StartReplenishmentFromEntranceEvent(null, e);
            }
        }

        public event EventHandler CancelReplenishmentFromEntranceEvent;
        /// <summary>
        /// Raises CancelReplenishmentFromEntranceEvent; nothing here checks that a start was raised
        /// before.
        /// </summary>
        public void cancelReplenishmentFromEntrance()
        {
            OnCancelReplenishmentFromEntranceEvent(new EventArgs());
        }
        protected virtual void OnCancelReplenishmentFromEntranceEvent(EventArgs e)
        {
            if (CancelReplenishmentFromEntranceEvent != null)
            {
                CancelReplenishmentFromEntranceEvent(null, e);
            }
        }

        public event EventHandler EndReplenishmentFromEntranceEvent;
        /// <summary>
        /// Raises EndReplenishmentFromEntranceEvent, the last of the three replenishment events.
        /// </summary>
        public void endReplenishmentFromEntrance()
        {
            OnEndReplenishmentFromEntranceEvent(new EventArgs());
        }
        protected virtual void OnEndReplenishmentFromEntranceEvent(EventArgs e)
        {
            if (EndReplenishmentFromEntranceEvent != null)
            {
                EndReplenishmentFromEntranceEvent(null, e);
            }
        }

        public event EventHandler CancelCashinEvent;
        /// <summary>
        /// Cash-in cancel and cash-in end are separate events with null senders, so a subscriber
        /// tells them apart by which event fired.
        /// </summary>
        public void cancelCashin()
        {
            OnCancelCashinEvent(new EventArgs());
        }
        protected virtual void OnCancelCashinEvent(EventArgs e)
        {
            if (CancelCashinEvent != null)
            {
                CancelCashinEvent(null, e);
            }
        }

        public event EventHandler EndCashinEvent;
        /// <summary>
        /// Raises EndCashinEvent; the event carries no amount or journal.
        /// </summary>
        public void endCashin()
        {
            OnEndCashinEvent(new EventArgs());
        }
        protected virtual void OnEndCashinEvent(EventArgs e)
        {
            if (EndCashinEvent != null)
            {
                EndCashinEvent(null, e);
            }
        }

        public event EventHandler EndCashoutEvent;
        /// <summary>
        /// Stores the journal text first and then raises EndCashoutEvent with that string as the
        /// sender, so a handler casts the sender to string. A null journal reaches handlers as a
        /// null sender.
        /// </summary>
        public void endCashout(string inJournal)
        {
            mCashoutJournal = inJournal;
            OnEndCashoutEvent(new EventArgs());
        }
        protected virtual void OnEndCashoutEvent(EventArgs e)
        {
            if (EndCashoutEvent != null)
            {
                EndCashoutEvent(mCashoutJournal, e);
            }
        }

        public event EventHandler EndCollectEvent;
        /// <summary>
        /// Same pattern as endCashout: the journal is kept in mCollectJournal and passed to
        /// handlers of EndCollectEvent as the sender.
        /// </summary>
        public void endCollect(string inJournal)
        {
            mCollectJournal = inJournal;
            OnEndCollectEvent(new EventArgs());
        }
        protected virtual void OnEndCollectEvent(EventArgs e)
        {
            if (EndCollectEvent != null)
            {
                EndCollectEvent(mCollectJournal, e);
            }
        }

        public event EventHandler CollectEvent;
        /// <summary>
        /// The collect flag is stored and sent as a boxed int sender; this class does not check or
        /// interpret its value.
        /// </summary>
        public void collect(int inCollectFlag)
        {
            mCollectFlag = inCollectFlag;
            OnCollectEvent(new EventArgs());
        }
        protected virtual void OnCollectEvent(EventArgs e)
        {
            if (CollectEvent != null)
            {
                CollectEvent(mCollectFlag, e);
            }
        }

        public event EventHandler RefillEvent;
        /// <summary>
        /// refill and endRefill only raise events; they do not change Menu4Btn.IsRefill, which
        /// createAdminMenuBtn reads to choose the slot 4 caption.
        /// </summary>
        public void refill()
        {
            OnRefillEvent(new EventArgs());
        }
        protected virtual void OnRefillEvent(EventArgs e)
        {
            if (RefillEvent != null)
            {
                RefillEvent(null, e);
            }
        }

        public event EventHandler EndRefillEvent;
        /// <summary>
        /// Raises EndRefillEvent with a null sender.
        /// </summary>
        public void endRefill()
        {
            OnEndRefillEvent(new EventArgs());
        }
        protected virtual void OnEndRefillEvent(EventArgs e)
        {
            if (EndRefillEvent != null)
            {
                EndRefillEvent(null, e);
            }
        }

        public event EventHandler UnlockSafedoorEvent;
        /// <summary>
        /// The unlock type is stored and sent as a boxed int sender; any int value is passed on
        /// unchanged.
        /// </summary>
        public void unLockSafedoor(int inUnlockSafedoorType)
        {
            mUnlockSafedoorType = inUnlockSafedoorType;
            OnUnlockSafedoorEvent(new EventArgs());
        }
        protected virtual void OnUnlockSafedoorEvent(EventArgs e)
        {
            if (UnlockSafedoorEvent != null)
            {
                UnlockSafedoorEvent(mUnlockSafedoorType, e);
            }
        }

        public event EventHandler LockSafedoorEvent;
        /// <summary>
        /// Mirror of unLockSafedoor for locking; the type goes to LockSafedoorEvent handlers as a
        /// boxed int.
        /// </summary>
        public void lockSafedoor(int inLockSafedoorType)
        {
            mLockSafedoorType = inLockSafedoorType;
            OnLockSafedoorEvent(new EventArgs());
        }
        protected virtual void OnLockSafedoorEvent(EventArgs e)
        {
            if (LockSafedoorEvent != null)
            {
                LockSafedoorEvent(mLockSafedoorType, e);
            }
        }

        public event EventHandler OpenExitEvent;
        /// <summary>
        /// openExit and closeExit only raise events and do not change Menu6Btn.IsExitOpen, which
        /// sets the slot 6 caption on the Admin screen.
        /// </summary>
        public void openExit()
        {
            OnOpenExitEvent(new EventArgs());
        }
        protected virtual void OnOpenExitEvent(EventArgs e)
        {
            if (OpenExitEvent != null)
            {
                OpenExitEvent(null, e);
            }
        }

        public event EventHandler CloseExitEvent;
        /// <summary>
        /// Raises CloseExitEvent with a null sender.
        /// </summary>
        public void closeExit()
        {
            OnCloseExitEvent(new EventArgs());
        }
        protected virtual void OnCloseExitEvent(EventArgs e)
        {
            if (CloseExitEvent != null)
            {
                CloseExitEvent(null, e);
            }
        }

        public event EventHandler ResetEvent;
        /// <summary>
        /// Raises ResetEvent only; it clears none of this class's state (list, current state or
        /// stored flags).
        /// </summary>
        public void reset()
        {
            OnResetEvent(new EventArgs());
        }
        protected virtual void OnResetEvent(EventArgs e)
        {
            if (ResetEvent != null)
            {
                ResetEvent(null, e);
            }
        }

        public event EventHandler PowerControlEvent;
        /// <summary>
        /// The power-control flag is kept and sent as a boxed int sender; this class gives no
        /// meaning to particular values.
        /// </summary>
        public void powerControl(int inPowerControlFlag)
        {
            mPowerControlFlag = inPowerControlFlag;
            OnPowerControlEvent(new EventArgs());
        }
        protected virtual void OnPowerControlEvent(EventArgs e)
        {
            if (PowerControlEvent != null)
            {
                PowerControlEvent(mPowerControlFlag, e);
            }
        }

        public event EventHandler ProcessImgChangeEvent;
        /// <summary>
        /// The flag is stored and sent as a boxed bool sender to ProcessImgChangeEvent handlers; it
        /// is not used by the create methods or anywhere else in this class.
        /// </summary>
        public void processImgChange(bool inIsStartFlag)
        {
            mIsStartFlag = inIsStartFlag;
            OnProcessImgChangeEvent(new EventArgs());
        }
        protected virtual void OnProcessImgChangeEvent(EventArgs e)
        {
            if (ProcessImgChangeEvent != null)
            {
                ProcessImgChangeEvent(mIsStartFlag, e);
            }
        }
        #endregion
    }
}
