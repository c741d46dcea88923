/*
 * Maps button titles, taken from resource strings, to relative icon file paths. initialize fills
 * one static Hashtable, and getImageSrcData only reads it, so initialize must run before any
 * lookup; until then every lookup returns an empty string. The keys are the resource string values
 * themselves. A button whose caption equals one of them finds its icon, and a blank caption finds
 * the placeholder icon.
 */
using System.Collections;
using System.Windows;

namespace POSStandard
{
    /// <summary>
    /// ボタンの名称に対する画像データの対応テーブルを保有するクラス
    /// </summary>
    static class ImageSrcData
    {
        #region 初期化

        /// <summary>
        /// Hashtable.Add throws ArgumentException when a key is already present, so this method may
        /// run only once per process. Every resource string used as a key must also differ from the
        /// others. Several keys may still share one image path, as END and END_REFILL do.
        /// </summary>
        public static void initialize()
        {
            // 初期化メソッドからのみ
            mHashImageSrcData.Add(Properties.Resources.MANUALCASHIN, "./Images/Icon/ManualDeposit.png");
            mHashImageSrcData.Add(Properties.Resources.EXCHANGE, "./Images/Icon/ExchangeCoin.png");
            mHashImageSrcData.Add(Properties.Resources.INVENTORY, "./Images/Icon/Inventory.png");
            mHashImageSrcData.Add(Properties.Resources.FUNCTION, "./Images/Icon/Function.png");
            mHashImageSrcData.Add(Properties.Resources.EXIT, "./Images/Icon/Exit.png");
            mHashImageSrcData.Add(Properties.Resources.OTHERS, "./Images/Icon/AdminOptions.png");
            mHashImageSrcData.Add(Properties.Resources.MAINTENANCE, "./Images/Icon/Maintenance.png");
            mHashImageSrcData.Add(Properties.Resources.BACK, "./Images/Icon/back.png");
            mHashImageSrcData.Add(Properties.Resources.CHARGE, "./Images/Icon/Charge.png");
            mHashImageSrcData.Add(Properties.Resources.COLLECT, "./Images/Icon/Collect Casette.png");
            mHashImageSrcData.Add(Properties.Resources.CASHOUT, "./Images/Icon/Cashout.png");
            mHashImageSrcData.Add(Properties.Resources.REPORT, "./Images/Icon/Report.png");
            mHashImageSrcData.Add(Properties.Resources.RESET, "./Images/Icon/Reset.png");
            mHashImageSrcData.Add(Properties.Resources.REBOOT, "./Images/Icon/Reboot.png");
            mHashImageSrcData.Add(Properties.Resources.SHUTDOWN, "./Images/Icon/Shutdown.png");
            mHashImageSrcData.Add(Properties.Resources.ALL, "./Images/Icon/All.png");
            mHashImageSrcData.Add(Properties.Resources.NUMBER, "./Images/Icon/Number.png");
            mHashImageSrcData.Add(Properties.Resources.AMOUNT, "./Images/Icon/Amount.png");
            mHashImageSrcData.Add(Properties.Resources.REST, "./Images/Icon/Rest.png");
            mHashImageSrcData.Add(Properties.Resources.START, "./Images/Icon/Start.png");
            mHashImageSrcData.Add(Properties.Resources.END, "./Images/Icon/EndFinish.png");
            mHashImageSrcData.Add(Properties.Resources.TRANSACTION, "./Images/Icon/Transaction Report.png");
            mHashImageSrcData.Add(Properties.Resources.CHARGECOLLECT, "./Images/Icon/CollectChargeReport.png");
            mHashImageSrcData.Add(Properties.Resources.REFILL, "./Images/Icon/CollectChargeReport.png");
            mHashImageSrcData.Add(Properties.Resources.END_REFILL, "./Images/Icon/EndFinish.png");

            // UnitLock/UnitUnLock
            mHashImageSrcData.Add(Properties.Resources.UNLOCK_SAFEDOOR, "./Images/Icon/Login.png");
            mHashImageSrcData.Add(Properties.Resources.LOCK_SAFEDOOR, "./Images/Icon/Login.png");
            mHashImageSrcData.Add(Properties.Resources.LOCK_UNLOCK_SAFEDOOR, "./Images/Icon/Login.png");
            // Exit画面の開放ボタン、閉鎖ボタンのアイコン
            mHashImageSrcData.Add(Properties.Resources.OPEN_EXIT, "./Images/Icon/Reset.png");
            mHashImageSrcData.Add(Properties.Resources.CLOSE_EXIT, "./Images/Icon/EndFinish.png");

            // The empty-string key gives a button with a blank title the placeholder image, which
            // differs from the empty result an unknown title gets.
            mHashImageSrcData.Add("", "./Images/Icon/no_Image.png");
        }

        #endregion

        #region メソッド

        /// <summary>
        /// 名称を元に画像のパスを取得する
        /// </summary>
        /// <param name="inTitle">ボタンの名称</param>
        /// <returns>取得した画像パス</returns>
        public static string getImageSrcData(string inTitle)
        {
            // A title with no entry returns this empty string rather than null, so callers detect
            // a missing mapping by an empty path.
            string ret = string.Empty;

            // Hashtable.ContainsKey throws ArgumentNullException for a null key, so inTitle must
            // not be null.
            if (mHashImageSrcData.ContainsKey(inTitle))
            {
                // The non-generic Hashtable stores values as object, so ToString turns the stored
                // path back into a string.
                ret = mHashImageSrcData[inTitle].ToString();
            }

            return ret;
        }

        #endregion

        #region メンバ変数

        /// <summary>
        /// Keyed by title with the path as value; both methods share it, and nothing in this class
        /// removes entries.
        /// </summary>
        private static Hashtable mHashImageSrcData = new Hashtable();

        #endregion
    }
}
