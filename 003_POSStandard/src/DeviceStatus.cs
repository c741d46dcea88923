/*
 * Keeps the last device status record written through the write-only Status property and reads
 * from it on demand. The two lookup methods scan its DevStatus entries for a device id, and
 * getStatusCode turns its Code text into a number.
 */
using glory = POSStandard.glory.lantafen;

namespace POSStandard
{
    /// <summary>
    /// ディバイスのステータス情報を管理するクラス
    /// </summary>
    public class DeviceStatus
    {
        /// <summary>情報</summary>
        private static glory::StatusType mStatus;

        /// <summary>情報</summary>
        public static glory::StatusType Status
        {
            set
            {
                mStatus = value;
            }
        }

        /// <summary>
        /// RBWのステータス情報を取得
        /// </summary>
        /// <returns>ステータス情報</returns>
        public static string getRBWStatus()
        {
            string rbwStatus = null;
            // The result stays null when there is no DevStatus array or no entry has devid "1".
            // The break keeps the first match if several entries share that id.
            if( mStatus.DevStatus != null )
            {
                for (int cnt = 0; cnt < mStatus.DevStatus.Length; cnt++ )
                {
                    if( mStatus.DevStatus[cnt].devid == "1" )
                    {
                        rbwStatus = mStatus.DevStatus[cnt].st;
                        break;
                    }
                }
            }
            
            return rbwStatus;
        }

        /// <summary>
        /// RCWのステータス情報を取得
        /// </summary>
        /// <returns>ステータス情報</returns>
        public static string getRCWStatus()
        {
            string rcwStatus = null;
            if( mStatus.DevStatus != null )
            {
                for (int cnt = 0; cnt < mStatus.DevStatus.Length; cnt++)
                {
                    // Same scan as getRBWStatus, keyed on devid "2" instead.
                    if (mStatus.DevStatus[cnt].devid == "2")
                    {
                        rcwStatus = mStatus.DevStatus[cnt].st;
                        break;
                    }
                }
            }

            return rcwStatus;
        }

        /// <summary>
        /// ステータスのコードを取得
        /// </summary>
        /// <returns>ステータスコード</returns>
        public static int getStatusCode()
        {
            int code = -1;
            // Any failure while parsing, such as a null, non-numeric or out-of-range Code, is
            // swallowed and leaves code at -1. For example "12" gives 12 and "abc" gives -1.
            try
            {
                code = int.Parse(mStatus.Code);
            }
            catch
            {

            }
            return code;
        }
    }
}
