/*
 * Declares the controls and running state of a point-of-sale window built on Windows Forms: number
 * keys, menu and exchange buttons, a journal, note and coin count boxes, totals, and status
 * labels. Beside the controls it keeps amounts, counters, timeout values and flags as plain
 * private fields. Dispose releases the component container before handing the rest of the cleanup
 * to the Form base class.
 */
using LcvLib;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Xml.Serialization;

namespace POSStandard
{
	public partial class frmProcess : Form
	{
		/// <summary>
		/// These are compile-time constants, so changing one means recompiling. With the values
		/// given, the bill-only and coin-only heights add up to the height for both, 70 + 100 =
		/// 170.
		/// </summary>
		private const int JOURNAL_HEIGHT_TALL = 428;

		private const int INVENTORY_HEIGHT_BOTH = 170;

		private const int INVENTORY_HEIGHT_BILL_ONLY = 70;

		private const int INVENTORY_HEIGHT_COIN_ONLY = 100;

		/// <summary>
		/// Container for designer components that must be disposed with the form. Dispose checks it
		/// for null because nothing here assigns it.
		/// </summary>
		private IContainer components;

		private PictureBox pbItemImage;

		private DataGridView dgvItemList;

		private TabControl tcExchange;

		private TabPage tabPageExchange1;

		private TabPage tabPageExchange2;

		private TabPage tabPageExchange3;

		private Button btnExchange1_2;

		private Button btnExchange1_1;

		private Button btnExchange1_5;

		private Button btnExchange1_4;

		private Button btnExchange1_3;

		private Button btnExchange2_5;

		private Button btnExchange2_4;

		private Button btnExchange2_3;

		private Button btnExchange2_2;

		private Button btnExchange2_1;

		private Button btnExchange3_5;

		private Button btnExchange3_4;

		private Button btnExchange3_3;

		private Button btnExchange3_2;

		private Button btnExchange3_1;

		private PictureBox pbLogo;

		private TextBox tbJournalTitle;

		private TextBox tbJournal;

		private Panel pnlInventory;

		private GroupBox gbNotes;

		private GroupBox gbCoins;

		private Label lblNote1;

		private Label lblNoteSubCst;

		private Label lblNoteMainCst;

		private Label lblNote3;

		private Label lblNote2;

		private Label lblNoteSub;

		private Label lblNoteMain;

		private TextBox tbNote1;

		private TextBox tbNoteSubCst;

		private TextBox tbNoteMainCst;

		private TextBox tbNote3;

		private TextBox tbNote2;

		private Label lblCoinCOFB;

		private Label lblCoin8;

		private Label lblCoin7;

		private Label lblCoin6;

		private Label lblCoin5;

		private Label lblCoinMix;

		private Label lblCoin4;

		private Label lblCoin3;

		private Label lblCoin2;

		private Label lblCoin1;

		private TextBox tbCoinCOFB;

		private TextBox tbCoin8;

		private TextBox tbCoin7;

		private TextBox tbCoin6;

		private TextBox tbCoin5;

		private TextBox tbCoinMix;

		private TextBox tbCoin4;

		private TextBox tbCoin3;

		private TextBox tbCoin2;

		private TextBox tbCoin1;

		private Label lblAnimeBar;

		private Label lblStatusNote;

		private Label lblStatusCoin;

		private Label lblStatusFCC;

		private Label lblVersion;

		private PictureBox pbStatus;

		private TextBox tbTotal;

		private TextBox tbDeposit;

		private TextBox tbChange;

		private TextBox tbNumber;

		private Label lblSalesTotal;

		private Label lblDepositAmount;

		private Label lblChangeAmount;

		private Label lblModeDisplay;

		private Button btnStart;

		private Button btnMode;

		private Button btnSubTotal;

		private Button btnFinal;

		private Button btnCancel;

		private Button btnKey7;

		private Button btnKey8;

		private Button btnKey9;

		private Button btnKey4;

		private Button btnKey5;

		private Button btnKey6;

		private Button btnKey1;

		private Button btnKey2;

		private Button btnKey3;

		private Button btnKey0;

		private Button btnKeyDecimalPoint;

		private Button btnKeyClear;

		private Button btnMenu1;

		private Label lblMenu1;

		private PictureBox pbMenu1;

		private Button btnMenu2;

		private Label lblMenu2;

		private PictureBox pbMenu2;

		private Button btnMenu3;

		private Label lblMenu3;

		private PictureBox pbMenu3;

		private Button btnMenu4;

		private Label lblMenu4;

		private PictureBox pbMenu4;

		private Button btnMenu5;

		private Label lblMenu5;

		private PictureBox pbMenu5;

		private Button btnMenu6;

		private Label lblMenu6;

		private PictureBox pbMenu6;

		private Button btnMenu7;

		private Label lblMenu7;

		private PictureBox pbMenu7;

		private Button btnMenu8;

		private Label lblMenu8;

		private PictureBox pbMenu8;

		private DataGridViewTextBoxColumn clmName;

		private DataGridViewTextBoxColumn clmPrice;

		/// <summary>
		/// Kept as a string rather than a char, so it can be joined directly to other text.
		/// </summary>
		private string mDecimalPointCharacter;

		/// <summary>
		/// Money amounts are held as double, so values such as 0.1 are not exact in binary. Sums
		/// and comparisons can show small rounding differences.
		/// </summary>
		private double mTotal;

		private double mDeposit;

		private double mChange;

		private int mNumber;

		private string mItemName;

		private double mManualCashin;

		private int mChangeMode;

		/// <summary>
		/// Holds a reference to a text box, not a copy of its text. It is null until assigned.
		/// </summary>
		private TextBox mBarcodeModeActiveTextBox;

		private bool mIsTimeout;

		private int mTimerCount;

		private int mTimeOutValue;

		private int mMachineErrorCount;

		private int mMachineErrorTimeOut;

		private bool mIsStartCashin;

		private bool mIsStartReplenishmentFromEntrance;

		private bool mIsEndReplenishmentFromEntrance;

		private bool mIsExchanging;

		private int mRetryCount;

		private string mPOS_IP_Address;

		private string mUserID;

		private bool mIsItemListDisp;

		private int mExchangeTabIndex;

		private int mExchangeButtonIndex;

		/// <summary>
		/// Has no initializer, so it stays null until a list is assigned. Code that reads it before
		/// then must check for null.
		/// </summary>
		private List<Denomination> mExchangeDenomiList;

		private bool mIsStopListeningThread;

		/// <summary>
		/// Reference to a second form. It is null until created.
		/// </summary>
		private frmRecovery objFormRecovery;

		/// <summary>
		/// Follows the standard dispose pattern. When disposing is true the call came from
		/// Dispose(), so managed objects such as the container may be released. When it is false
		/// the call came from the finalizer, and managed objects must not be touched.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			// Must run on both paths so the Form base class can release its window handle and
			// child controls.
			base.Dispose(disposing);
		}
	}
}
