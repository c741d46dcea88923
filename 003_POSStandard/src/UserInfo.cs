/*
 * Holds one user's id, name, password and permission as plain strings. Unlike the other holders
 * here, it stores its values per instance rather than in static fields. It has no access modifier,
 * so it is internal to its assembly.
 */
namespace POSStandard
{
    /// <summary>
    /// ユーザー情報を管理するクラス
    /// </summary>
    class UserInfo
    {
        /// <summary>ユーザーのID</summary>
        private string mUserID;
        /// <summary>ユーザーのID</summary>
        public string UserID
        {
            get { return mUserID; }
            // Setters store values as given, with no checks for null or empty text.
            set { mUserID = value; }
        }

        /// <summary>ユーザーの名前</summary>
        private string mUserName;
        /// <summary>ユーザーの名前</summary>
        public string UserName
        {
            get { return mUserName; }
            set { mUserName = value; }
        }

        /// <summary>ユーザーのパスワード</summary>
        private string mPassword;
        /// <summary>ユーザーのパスワード</summary>
        public string Password
        {
            get { return mPassword; }
            set { mPassword = value; }
        }

        /// <summary>ユーザーの権限</summary>
        private string mPower;
        /// <summary>ユーザーの権限</summary>
        public string Power
        {
            get { return mPower; }
            set { mPower = value; }
        }
    }
}
