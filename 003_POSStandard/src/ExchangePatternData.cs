/*
 * Plain data holders for a change pattern. ExchangePatternData carries a currency code, an amount
 * and a list of ExchangePattern entries, and each entry holds a pattern name, a calculation string
 * and a shortage flag. No logic runs here; values are only stored and returned.
 */
using System.Collections.Generic;

namespace POSStandard
{
    /// <summary>
    /// 両替パターンのデータクラス
    /// </summary>
    public class ExchangePatternData
    {
        private string mCc;
        private double mAmount;
        /// <summary>
        /// Created together with the object and exposed without a setter, so the list is never null
        /// and callers fill this same instance through the getter.
        /// </summary>
        private List<ExchangePattern> mExchangePatternList = new List<ExchangePattern>();

        /// <summary>
        /// 通貨単位コード
        /// </summary>
        public string Cc
        {
            get { return mCc; }
            set { mCc = value; }
        }

        /// <summary>
        /// 両替金額
        /// </summary>
        public double Amount
        {
            get { return mAmount; }
            set { mAmount = value; }
        }

        /// <summary>
        /// 紙幣の両替パターンのリスト
        /// </summary>
        public List<ExchangePattern> ExchangePatternList
        {
            get { return mExchangePatternList; }
        }
    }

    /// <summary>
    /// 紙幣の両替パターン情報のデータクラス
    /// </summary>
    public class ExchangePattern
    {
        private string mPatternName;
        private string mPatternCalc;

        /// <summary>
        /// 紙幣の両替パターン名
        /// </summary>
        public string PatternName
        {
            get { return mPatternName; }
            set { mPatternName = value; }
        }

        /// <summary>
        /// 紙幣の両替パターン計算式
        /// </summary>
        public string PatternCalc
        {
            get { return mPatternCalc; }
            set { mPatternCalc = value; }
        }

        /// <summary>
        /// Stays false until it is set.
        /// </summary>
        private bool mIsShortage;

        /// <summary>
        /// IFカセット不足フラグ
        /// </summary>
        public bool IsShortage
        {
            get { return mIsShortage; }
            set { mIsShortage = value; }
        }
    }
}
