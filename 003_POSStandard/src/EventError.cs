/*
 * Holds the error code and recovery text of the latest error event in static fields shared by
 * every caller. initialize resets both fields to empty strings.
 */
namespace POSStandard
{
    /// <summary>
    /// エラー発生時のイベントの情報を管理するクラス
    /// </summary>
    public class EventError
    {
        /// <summary>エラーコード</summary>
        private static string mErrorCode;
        /// <summary>エラーコード</summary>
        public static string ErrorCode
        {
            get { return mErrorCode; }
            set
            {
                int code = 0;
                // Numeric text is stored as hex padded to at least four digits: "255" becomes
                // "0x00FF" and "70000" becomes "0x11170". Anything else, including null, is stored
                // unchanged.
                if (int.TryParse(value, out code))
                {
                    mErrorCode = "0x" + code.ToString("X4");
                }
                else
                {
                    mErrorCode = value;
                }
            }
        }

        /// <summary>回復情報</summary>
        private static string mRecoveryURL;
        /// <summary>回復情報</summary>
        public static string RecoveryURL
        {
            get { return mRecoveryURL; }
            set { mRecoveryURL = value; }
        }

        /// <summary>
        /// 情報を初期化する
        /// </summary>
        public static void initialize()
        {
            mErrorCode = string.Empty;
            mRecoveryURL = string.Empty;
        }
    }
}
