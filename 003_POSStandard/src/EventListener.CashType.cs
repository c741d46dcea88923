namespace POSStandard
{
    public partial class EventListener
    {
        /// <summary>
        /// InventoryResponseのCash type。Nested here so that EventListener's own CashType does
        /// not hide the service's glory.lantafen.CashType from the rest of the namespace.
        /// </summary>
        public enum CashType
        {
            /// <summary>3:庫内現金（在高）</summary>
            INVENTORY_RESULT_TYPE_DEPOSIT = 3,
            /// <summary>4:払出可能現金（在高）</summary>
            INVENTORY_RESULT_TYPE_COLLECT = 4,
        }
    }
}
