/*
 * Holds one process-wide list of denomination strings. The getter hands out that same mutable
 * list, so callers fill and read it directly.
 */
using System.Collections.Generic;

namespace POSStandard
{
    /// <summary>
    /// 金種情報を管理するクラス
    /// </summary>
    public class DenomiInfo
    {
        /// <summary>金種リスト</summary>
        private static List<string> mDenomiList = new List<string>();
        /// <summary>金種リスト</summary>
        public static List<string> DenomiList
        {
            get { return mDenomiList; }
        }
    }
}
