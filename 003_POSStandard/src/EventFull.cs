/*
 * Stores the device position id of the latest full-indication event in one static field shared
 * across the process.
 */
namespace POSStandard
{
    /// <summary>
    /// Category MacのFullIndicationイベントの情報を管理するクラス
    /// </summary>
    public class EventFull
    {
        /// <summary>デバイス位置のID</summary>
        private static string mDevicePositionId;
        /// <summary>デバイス位置のID</summary>
        public static string DevicePositionId
        {
            get { return mDevicePositionId; }
            set { mDevicePositionId = value; }
        }

        /// <summary>
        /// 情報を初期化する
        /// </summary>
        public static void initialize()
        {
            // Clears the value to an empty string, not null.
            mDevicePositionId = string.Empty;
        }
    }
}
