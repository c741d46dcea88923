/*
 * Keeps the device id and status id from the latest status change event and turns them into status
 * names. Each per-device getter returns text only when the stored DevID matches its own id, and
 * returns an empty string otherwise. Both getters share getStrStatus for the mapping from status
 * id to name.
 */
using System;

namespace POSStandard
{
    /// <summary>
    /// ステータス変更発生時のイベントの情報を管理するクラス
    /// </summary>
    public class EventStatusChange
    {
        /// <summary>デバイスのID</summary>
        private static string mDevID = null;
        /// <summary>デバイス状態のID</summary>
        private static string mDevStatusID = null;
        /// <summary>デバイスのID</summary>
        public static string DevID
        {
            get { return mDevID; }
            set { mDevID = value; }
        }
        /// <summary>デバイス状態のID</summary>
        public static string DevStatusID
        {
            get { return mDevStatusID; }
            set { mDevStatusID = value; }
        }

        /// <summary>
        /// RBWのステータスを取得
        /// </summary>
        /// <returns>RBWのステータス</returns>
        public static string getRBWStatus()
        {
            string status = string.Empty;
            // An event for another device, or a null DevID, gives an empty string rather than
            // null.
            if (mDevID == "1")
            {
                status = getStrStatus();
            }
            return status;
        }

        /// <summary>
        /// RCWのステータスを取得
        /// </summary>
        /// <returns>RCWのステータス</returns>
        public static string getRCWStatus()
        {
            string status = string.Empty;
            // Same as getRBWStatus, but matches DevID "2".
            if (mDevID == "2")
            {
                status = getStrStatus();
            }
            return status;
        }

        /// <summary>
        /// 文字列に変換したステータスを取得
        /// </summary>
        private static string getStrStatus()
        {
            // DevStatusID must not be null once a matching DevID is set, because Equals is called
            // on it. The comparison is exact, so "01" does not match "1".
            if (mDevStatusID.Equals("0"))
            {
                return "INTERNAL_ERROR";
            }
            else if (mDevStatusID.Equals("1"))
            {
                return "IDLE";
            }
            else if (mDevStatusID.Equals("2"))
            {
                return "COUNTING";
            }
            else if (mDevStatusID.Equals("3"))
            {
                return "USING_OWN";
            }
            else if (mDevStatusID.Equals("4"))
            {
                return "BUSY";
            }
            else if (mDevStatusID.Equals("5"))
            {
                return "ERROR";
            }
            else if (mDevStatusID.Equals("6"))
            {
                return "ERROR_COMMUNICATION";
            }
            else if (mDevStatusID.Equals("7"))
            {
                return "DLL_INITIALIZE_BUSY";
            }
            // Any id outside "0" to "7" falls through to an empty string.
            return string.Empty;
        }
    }
}
