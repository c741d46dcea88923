/*
 * Holds one process-wide flag telling whether the mix stacker is in use; IsUsedMix reads and
 * writes it directly.
 */
namespace POSStandard
{
    /// <summary>
    /// ミックス仕様向け：ミックススタッカーのステータス（使用有無）を管理するクラス
    /// </summary>
    public class MixStackerStatus
    {
        /// <summary>ミックススタッカーを使用しているか</summary>
        private static bool mIsUsedMix;

        /// <summary>ミックススタッカーを使用しているかのプロパティ</summary>
        public static bool IsUsedMix
        {
            get { return mIsUsedMix; }
            set { mIsUsedMix = value; }
        }
    }
}
