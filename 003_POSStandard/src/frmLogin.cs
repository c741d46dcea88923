/*
 * Shows a login dialog that checks the typed user ID and password against an XML user list. It
 * stores the matching user in the static UserInformation and opens a service session, then closes
 * with OK. Empty fields, an unknown user or a failed session open keep the dialog open with a
 * message, and Cancel closes it without doing any of this.
 */
using System;
using System.Windows.Forms;
using System.Xml;
using POSStandard.glory.lantafen;

namespace POSStandard
{
    public partial class frmLogin : Form
    {
        /// <summary>
        /// ユーザー一覧ファイル（実行ファイルと同じフォルダ）
        /// </summary>
        private const string USER_LIST_FILE = "UserList.xml";

        public frmLogin()
        {
            InitializeComponent();
        }

        /// <summary>
        /// 画面ロード。各文言と入力制限を設定する。
        /// </summary>
        private void frmLogin_Load(object sender, EventArgs e)
        {
            this.lblTitle.Text = Properties.Resources.LOGIN;
            this.lblUserID.Text = Properties.Resources.USERID;
            this.lblPassword.Text = Properties.Resources.PASSWORD;
            this.btnOK.Text = Properties.Resources.OK;
            this.btnCancel.Text = Properties.Resources.CANCEL;

            // These limits replace the MaxLength of 8 set in the designer.
            this.tbUserID.MaxLength = Const.LoginMax.USERID_MAX_LENGTH;
            this.tbPassword.MaxLength = Const.LoginMax.PASSWORD_MAX_LENGTH;
        }

        /// <summary>
        /// OKボタン。ユーザー一覧と照合し、一致したユーザーでセッションを開く。
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // The user ID is checked before the password, so when both are empty only the user ID
            // message appears and focus goes to that box.
            if (string.Empty == this.tbUserID.Text)
            {
                showMessage(Properties.Resources.ALERT_USERID);
                this.tbUserID.Focus();
                return;
            }
            if (string.Empty == this.tbPassword.Text)
            {
                showMessage(Properties.Resources.ALERT_PASSWORD);
                this.tbPassword.Focus();
                return;
            }

            // findUser is called outside the try block below, so an error while loading the user
            // list does not produce the message shown for OpenOperation exceptions.
            UserInfo user = findUser(this.tbUserID.Text, this.tbPassword.Text);
            if (null == user)
            {
                showMessage(Properties.Resources.ALERT_USERINFO);
                // Only the password is cleared, so the user ID stays for another try.
                this.tbPassword.Text = string.Empty;
                this.tbPassword.Focus();
                return;
            }

            // These values are set before the session is opened, so they stay set even when
            // OpenOperation fails and the dialog stays open.
            UserInformation.ID = user.UserID;
            UserInformation.User = user.UserName;
            UserInformation.Password = user.Password;
            // Only an administrator gets the Admin menus; any other power works as a plain user.
            UserInformation.Power = (Const.UserPower.ADMIN == user.Power) ? Const.UserPower.ADMIN : Const.UserPower.USER;
            LogWriter.writeOperationLog("Login UserID:" + UserInformation.ID + " Power:" + UserInformation.Power);

            try
            {
                // セッションを開く（SessionIDはOpenOperationが保存する）
                OpenResponseType res = WebService.Instance.OpenOperation();
                LogWriter.writeOperationLog("Open Operation result:" + res.result);
                // A result other than "0" keeps the dialog open and shows the code with its text,
                // so the user can press OK again.
                if ("0" != res.result)
                {
                    showMessage("(" + res.result + ")\r\n\r\n" + CommonUtility.getResultText(res.result));
                    return;
                }
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                showMessage(Properties.Resources.EXCEPTION_MSG);
                return;
            }

            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// ユーザー一覧ファイルからIDとパスワードが一致するユーザーを探す
        /// </summary>
        /// <returns>一致したユーザー、なければnull</returns>
        private UserInfo findUser(string inUserID, string inPassword)
        {
            XmlDocument doc = new XmlDocument();
            // With no resolver, external resources the file refers to are not fetched while it
            // loads.
            doc.XmlResolver = null;
            // The path is joined by plain concatenation with no separator added, so getCurrentDir
            // must return a path that ends in one. Load throws if the file is missing or is not
            // well-formed XML.
            doc.Load(CommonUtility.getCurrentDir() + USER_LIST_FILE);

            XmlNode root = doc.DocumentElement;
            // A file whose root element has any other name is treated as having no users.
            if (root == null || !root.Name.Equals("ArrayOfUserInfo"))
            {
                return null;
            }

            // Siblings are matched by exact element name, and other nodes such as comments are
            // skipped. The first entry that matches both ID and password wins, so a later
            // duplicate is never returned.
            for (XmlNode node = root.FirstChild; node != null; node = node.NextSibling)
            {
                if (!node.Name.Equals("UserInfo"))
                {
                    continue;
                }

                UserInfo user = new UserInfo();
                for (XmlNode child = node.FirstChild; child != null; child = child.NextSibling)
                {
                    // Child elements with other names are ignored, and a missing one leaves that
                    // property untouched by this loop.
                    if (child.Name.Equals("UserID"))
                    {
                        user.UserID = child.InnerText;
                    }
                    else if (child.Name.Equals("UserName"))
                    {
                        user.UserName = child.InnerText;
                    }
                    else if (child.Name.Equals("Password"))
                    {
                        user.Password = child.InnerText;
                    }
                    else if (child.Name.Equals("Power"))
                    {
                        user.Power = child.InnerText;
                    }
                }

                // Both strings are compared ordinally and case-sensitively.
                if (inUserID == user.UserID && inPassword == user.Password)
                {
                    return user;
                }
            }
            return null;
        }

        private void showMessage(string inMessage)
        {
            frmMessage dlg = new frmMessage();
            dlg.Message = inMessage;
            dlg.ShowDialog();
        }
    }
}
