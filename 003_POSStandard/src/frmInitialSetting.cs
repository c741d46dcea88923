/*
 * Modal settings dialog for the main currency, an optional sub currency with its exchange rate,
 * and the POS and FCC IP addresses. The caller sets the properties before showing it, and Load
 * copies them into the controls and fills the POS combo box from the host's IPv4 addresses. OK
 * validates and normalizes the input, writes it back into the same fields and closes with
 * DialogResult.OK, so the properties hold the result only after OK; Cancel closes with
 * DialogResult.Cancel. Key filters limit the IP and rate boxes to digits, dots and backspace.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmInitialSetting : Form
    {
        /// <summary>
        /// These fields serve as both input and output: they seed the controls on Load and receive
        /// the edited values on OK.
        /// </summary>
        private string mMainCurrency;
        private bool mIsEnableSubCurrency;
        private string mSubCurrency;
        private string mExchangeRate;
        private string mPOS_IP_Address;
        private string mFCC_IP_Address;

        public frmInitialSetting()
        {
            InitializeComponent();
        }

        /// <summary>
        /// 主通貨名を画面に設定するプロパティ
        /// </summary>
        public string MainCurrency
        {
            get { return mMainCurrency; }
            set { mMainCurrency = value; }
        }

        /// <summary>
        /// 副通貨の有効/無効切り替えのチェックボタンにセットするプロパティ
        /// </summary>
        public bool IsEnableSubCurrency
        {
            get { return mIsEnableSubCurrency; }
            set { mIsEnableSubCurrency = value; }
        }

        /// <summary>
        /// 副通貨名を画面へ設定するプロパティ
        /// </summary>
        public string SubCurrency
        {
            get { return mSubCurrency; }
            set { mSubCurrency = value; }
        }

        /// <summary>
        /// 為替レートを画面へ設定するプロパティ
        /// </summary>
        public string ExchangeRate
        {
            get { return mExchangeRate; }
            set { mExchangeRate = value; }
        }

        /// <summary>
        /// POSIPアドレスを画面へ設定するプロパティ
        /// </summary>
        public string POS_IP_Address
        {
            get { return mPOS_IP_Address; }
            set { mPOS_IP_Address = value; }
        }

        /// <summary>
        /// FCCIPアドレスを画面へ設定するプロパティ
        /// </summary>
        public string FCC_IP_Address
        {
            get { return mFCC_IP_Address; }
            set { mFCC_IP_Address = value; }
        }


        /// <summary>
        /// 初期表示イベント
        /// 画面の表示を初期化する
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void frmInitialSetting_Load(object sender, EventArgs e)
        {
            this.tbMainCurrency.Text = mMainCurrency;

            this.chbIsSubCurrencyEnable.Checked = mIsEnableSubCurrency;
            this.tbSubCurrency.Text = mSubCurrency;
            this.tbExchangeRate.Text = mExchangeRate;

            // The sub-currency boxes are editable only while the checkbox is set;
            // chbIsSubCurrencyEnable_CheckedChanged keeps them in step after Load.
            if (true == mIsEnableSubCurrency)
            {
                this.tbSubCurrency.Enabled = true;
                this.tbExchangeRate.Enabled = true;
            }
            else
            {
                this.tbSubCurrency.Enabled = false;
                this.tbExchangeRate.Enabled = false;
            }

            setInitIPaddress();
        }

        /// <summary>
        /// PC認識してIPアドレスをコンボボックスに設定する
        /// </summary>
        private void setInitIPaddress()
        {
            string pcName = Dns.GetHostName();
            IPHostEntry localIP = Dns.GetHostEntry(pcName);

            // The saved POS address is added first so that it becomes Items[0] and is preselected
            // below. A ComboBox item collection rejects null, so POS_IP_Address must be set before
            // the form loads.
            cmb_POS_IP_Address.Items.Add(this.mPOS_IP_Address);
            foreach (IPAddress addr in localIP.AddressList)
            {
                // Only IPv4 addresses are offered, so IPv6 entries from the host lookup are
                // skipped. An address equal to one already listed, such as the saved one, is not
                // added twice.
                if (AddressFamily.InterNetwork == addr.AddressFamily)
                {
                    if (false == cmb_POS_IP_Address.Items.Contains(addr.ToString()))
                    {
                        this.cmb_POS_IP_Address.Items.Add(addr.ToString());
                    }
                }
            }

            // Items[0] always exists because the saved address was added above, so the initial
            // text is the saved value, not a detected one.
            this.cmb_POS_IP_Address.Text = this.cmb_POS_IP_Address.Items[0].ToString();
            this.tb_FCC_IP_Address.Text = mFCC_IP_Address;
        }

        /// <summary>
        /// OKボタンがクリックされた際のイベント
        /// 入力された値をプロパティにセットしてDialogResult=OKを返す
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnOK_Click(object sender, EventArgs e)
        {
            try
            {
                // 主通貨が空欄ではないなら主通貨名をプロパティにセットする
                if (string.Empty != (this.tbMainCurrency.Text.Trim()))
                {
                    // The emptiness test uses the trimmed text, but the untrimmed text is stored,
                    // so any surrounding spaces are kept.
                    mMainCurrency = this.tbMainCurrency.Text;
                }
                // 主通貨が空欄だった場合は空欄メッセージを表示してそのままreturnする
                else
                {
                    frmMessage msgErrorCurrencyEmpty = new POSStandard.frmMessage();
                    msgErrorCurrencyEmpty.Message = Properties.Resources.ERROR_CURRENCY_EMPTY;
                    msgErrorCurrencyEmpty.ShowDialog();
                    // Returning here leaves the dialog open with no DialogResult set, so the user
                    // can correct the entry.
                    return;
                }

                // 副通貨の有効かのチェック値をプロパティにセットする
                mIsEnableSubCurrency = this.chbIsSubCurrencyEnable.Checked;

                // 副通貨が有効な場合副通貨と為替レートをセットする
                if (true == mIsEnableSubCurrency)
                {
                    // 副通貨が空欄ではないなら副通貨名をプロパティにセットする
                    if (string.Empty != (this.tbSubCurrency.Text.Trim()))
                    {
                        // Fields assigned before a later check returns keep their new values while
                        // the dialog stays open. The exchange rate is normalized only when the sub
                        // currency is enabled; otherwise it keeps its earlier value.
                        mSubCurrency = this.tbSubCurrency.Text;
                    }
                    // 副通貨が空欄だった場合は空欄メッセージを表示してそのままreturnする
                    else
                    {
                        frmMessage msgErrorCurrencyEmpty = new POSStandard.frmMessage();
                        msgErrorCurrencyEmpty.Message = Properties.Resources.ERROR_CURRENCY_EMPTY;
                        msgErrorCurrencyEmpty.ShowDialog();
                        return;
                    }

                    // 為替レートを整形する
                    mExchangeRate = this.tbExchangeRate.Text
                                        .Replace(" ", "")   // 半角スペース
                                        .TrimStart(new char[] { '0' });
                    // Example: " 0012.500" loses its spaces and leading zeros to become "12.500",
                    // then loses its trailing zeros and the dot to become "12.5". "10.0" becomes
                    // "10". Trailing zeros are trimmed only when a dot exists, so "100" stays
                    // "100".
                    if (0 <= mExchangeRate.IndexOf('.'))
                    { 
                        // 小数点があった場合は小数点の後側の数値が全部0だったら削る
                        mExchangeRate = mExchangeRate.TrimEnd(new char[] { '0' }).TrimEnd(new char[] { '.' });
                    }

                    // 空欄としてOKが押されたら0としてセット
                    if (string.Empty == mExchangeRate)
                    {
                        // Input made only of zeros or spaces, such as "000", has been trimmed to
                        // empty by this point and is stored as "0".
                        mExchangeRate = "0";
                    }
                    // 数字で「.」からスタートしていた場合は0を先頭に付ける
                    else if (mExchangeRate.StartsWith("."))
                    {
                        // Leading-zero trimming turns "0.50" into ".5", so the zero is put back to
                        // give "0.5".
                        mExchangeRate = mExchangeRate.Insert(0, "0");
                    }

                    // 為替レートが小数点を使って正しい値になっているかをチェックする
                    string[] splitExchangeRate = mExchangeRate.Split('.');
                    // エラーメッセージ
                    string strErrorMessage = Properties.Resources.ERROR_EXCHANGE_RATE
                                                + "\r\n\r\n" + "XXXXX.XXXXX";
                    // 小数点が無い場合の数値チェック
                    if (1 == splitExchangeRate.Length)
                    {
                        // At most five digits are allowed on each side of the dot, matching the
                        // XXXXX.XXXXX pattern appended to the message. "123456" fails here, and
                        // "12345.12345" passes the two-part check below.
                        if (5 < splitExchangeRate[0].Length)
                        {
                            // 桁数オーバーのエラーを表示して戻る。
                            frmMessage msgErrorMessage = new POSStandard.frmMessage();
                            msgErrorMessage.Message = strErrorMessage;
                            msgErrorMessage.ShowDialog();
                            return;
                        }
                    }
                    // 小数点がある場合の数値チェック
                    else if (2 == splitExchangeRate.Length)
                    {
                        if (5 < splitExchangeRate[0].Length
                            || 5 < splitExchangeRate[1].Length)
                        {
                            // 桁数オーバーのエラーを表示して戻る。
                            frmMessage msgErrorMessage = new POSStandard.frmMessage();
                            msgErrorMessage.Message = strErrorMessage;
                            msgErrorMessage.ShowDialog();
                            return;
                        }
                    }
                    else
                    {
                        // 桁数オーバーのエラーを表示して戻る。
                        frmMessage msgErrorMessage = new POSStandard.frmMessage();
                        // Reached when the text holds two or more dots: "1.2.3", for example,
                        // splits into three parts. It gets the same digit-format message.
                        msgErrorMessage.Message = strErrorMessage;
                        msgErrorMessage.ShowDialog();
                        return;
                    }
                }

                // POSIPをチェックしてプロパティにセットする
                IPAddress POS_IP = IPAddress.Parse(this.cmb_POS_IP_Address.Text);

                // FCCIPをチェックしてプロパティにセットする
                IPAddress FCC_IP = IPAddress.Parse(this.tb_FCC_IP_Address.Text);

                // Both addresses are stored in IPAddress.ToString form rather than as typed. They
                // are assigned only after both parses succeed, so a bad FCC address leaves both
                // fields unchanged.
                mPOS_IP_Address = POS_IP.ToString();
                mFCC_IP_Address = FCC_IP.ToString();

                // OKでEXITする
                this.DialogResult = DialogResult.OK;
                this.Close();
            }
            catch
            {
                // IPアドレスの形式でない場合はエラーメッセージを表示してreturnする
                frmMessage msgErrorMessage = new POSStandard.frmMessage();
                // The bare catch handles any exception from the try block, not only a
                // FormatException from IPAddress.Parse. It always shows the IP-format message and
                // leaves the dialog open.
                msgErrorMessage.Message = Properties.Resources.ERROR_IP_FORMAT;
                msgErrorMessage.ShowDialog();
                return;
            }

        }

        /// <summary>
        /// キャンセルボタンがクリックされた際のイベント
        /// 操作結果処理をしてThis.Closeする
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // cancelでEXITする
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// FCCIPのキー押下イベント
        /// 入力された文字が10キー・.・BackSpaceのみを許可する
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tb_FCC_IP_Address_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Setting Handled to true swallows the typed character, so only digits, dots and
            // backspace reach the box.
            if (isTenkeyInput(e))
            {
                e.Handled = false;
            }
            else
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// POSIP設定コンボボックスのキー押下イベント
        /// 入力された文字が10キー・.・BackSpaceのみを許可する
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cmb_POS_IP_Address_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (isTenkeyInput(e))
            {
                e.Handled = false;
            }
            else
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// 副通貨の有効チェックボタンのチェック状態変更イベント
        /// チェック状態を副通貨入力欄に反映する
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void chbIsSubCurrencyEnable_CheckedChanged(object sender, EventArgs e)
        {
            // Mirrors the enable logic in Load. Setting Checked there also raises this event
            // whenever the value changes.
            if (this.chbIsSubCurrencyEnable.Checked)
            {
                this.tbSubCurrency.Enabled = true;
                this.tbExchangeRate.Enabled = true;
            }
            else
            {
                this.tbSubCurrency.Enabled = false;
                this.tbExchangeRate.Enabled = false;
            }
        }

        /// <summary>
        /// 副通貨の為替レートのキー押下イベント
        /// 入力された文字が10キー・.・BackSpaceのみを許可する
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tbExchangeRate_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (isTenkeyInput(e))
            {
                e.Handled = false;
            }
            else
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// 10キー・.・BackSpaceの入力チェック処理
        /// </summary>
        /// <param name="inKeyEv"></param>
        /// <returns></returns>
        private bool isTenkeyInput(KeyPressEventArgs inKeyEv)
        {
            bool ret = false;

            // (char)Keys.Back is the backspace character code 8, so deletions stay allowed while
            // every other letter, symbol or control character is rejected.
            if ((inKeyEv.KeyChar >= '0' && inKeyEv.KeyChar <= '9')       // 10キー
                || inKeyEv.KeyChar == '.'                                // .
                || inKeyEv.KeyChar == (char)Keys.Back)                   // BackSpace
            {
                ret = true;
            }
            else
            {
                ret = false;
            }

            return ret;
        }
    }
}
