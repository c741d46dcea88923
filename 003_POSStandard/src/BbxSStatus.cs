namespace POSStandard
{
    /// <summary>
    /// BBXステータス（StatusChangeEventのStatus値）
    /// </summary>
    public enum BbxSStatus
    {
        /// <summary>3:入金待ち</summary>
        BBXSSTATUS_RECEIVEREADY = 3,
        /// <summary>4:入金計数中</summary>
        BBXSSTATUS_RECEIVING = 4,
    }
}
