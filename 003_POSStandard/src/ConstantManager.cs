namespace POSStandard
{
    /// <summary>
    /// 画面で使用する定数
    /// </summary>
    public class ConstantManager
    {
        /// <summary>
        /// ロック/ロック解除するユニット（LockUnit/UnLockUnitのOption typeとなるdevid）
        /// </summary>
        public enum LockUnlockType
        {
            /// <summary>紙幣部</summary>
            BILLUNIT = 1,
            /// <summary>硬貨部</summary>
            COINUNIT = 2,
        }

        /// <summary>
        /// ユニット扉の状態（Const.SafedoorStatusと同じ値）
        /// </summary>
        public enum UnitDoorStatus
        {
            /// <summary>扉ロック状態</summary>
            LOCK = 1,
            /// <summary>扉アンロック状態</summary>
            UNLOCK = 2,
        }
    }
}
