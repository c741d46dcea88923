/*
 * Computes one count for each positive value in an input array, based on least common multiples
 * and on the counts of smaller values. getSubstituteCnt is the public entry point. It validates
 * the input with checkInputFvError and builds a sorted, distinct copy with setAscendingFvArray. It
 * then gets a minimum count per value from setBinomialFvGuaranteedCnt, which uses
 * getLeastCommonMultiple, and raises each minimum so that value times count never falls below the
 * previous value's product. The counts are mapped back to input order and returned through an out
 * array together with a status code.
 */
using System;
using System.Linq;

namespace LcvLib
{
    public class CalcLCV
    {
        /// <summary>
        /// Fv配列の最大値
        /// </summary>
        private const int FV_ARRAY_MAX = 256;

        // 処理結果ステータス
        private const int RESULT_SUCCESS = 0;                // 正常終了
        private const int RESULT_INVALID_FV = -1;            // 無効なパラメータ
        private const int RESULT_TOO_MANY_FV = -2;           // 値2以上の引数の数が多すぎる
        private const int RESULT_PROGRAM_ERROR = -99;

        /// <summary>
        /// Returns 0 with one count per input element, or a non-zero status with a null array.
        /// Example: {3, 2} sorts to {2, 3}, the minimums are {0, 1} and the final counts are {0,
        /// 1}, so the result in input order is {1, 0}.
        /// </summary>
        public static int getSubstituteCnt(int[] inFvArray, out int[] inSubstituteCntArray)
        {
            int status = 0;
            try
            {
                status = checkInputFvError(inFvArray);
                if (status == RESULT_SUCCESS)
                {
                    int[] inAscendingFvArray;
                    setAscendingFvArray(inFvArray, out inAscendingFvArray);

                    int[] inBinomialFvGuaranteedCnt = new int[inAscendingFvArray.Length];
                    setBinomialFvGuaranteedCnt(inAscendingFvArray, ref inBinomialFvGuaranteedCnt);

                    int[] inBinomialFvSubstituteCnt = new int[inAscendingFvArray.Length];
                    // The smallest value needs no count, and its LCM-based minimum is also always
                    // 0.
                    inBinomialFvSubstituteCnt[0] = 0;
                    for (int i = 1; i < inBinomialFvSubstituteCnt.Length; i++)
                    {
                        int multiplier = 0;
                        // Finds the smallest multiplier whose product with this value reaches the
                        // previous value times its count. For example, a previous value 3 with
                        // count 1 and a current value 4 give multiplier 1, since 4 >= 3.
                        while ((inAscendingFvArray[i] * multiplier) < (inAscendingFvArray[i - 1] * inBinomialFvSubstituteCnt[i - 1]))
                        {
                            multiplier++;
                        }
                        // Keeps the larger of that multiplier and the LCM-based minimum.
                        if (multiplier > inBinomialFvGuaranteedCnt[i])
                        {
                            inBinomialFvSubstituteCnt[i] = multiplier;
                        }
                        else
                        {
                            inBinomialFvSubstituteCnt[i] = inBinomialFvGuaranteedCnt[i];
                        }
                    }

                   inSubstituteCntArray = new int[inFvArray.Length];

                    for (int i = 0; i < inFvArray.Length; i++)
                    {
                        // Every input value occurs once in the sorted distinct array, so each
                        // element, duplicates included, receives the count of its matching value.
                        for (int j = 0; j < inAscendingFvArray.Length; j++)
                        {
                            if (inFvArray[i] == inAscendingFvArray[j])
                            {
                                inSubstituteCntArray[i] = inBinomialFvSubstituteCnt[j];
                                break;
                            }
                        }
                    }
                }
                else
                {
                    inSubstituteCntArray = null;
                }
            }
            catch
            {
                // Any exception thrown inside the try becomes status -99 with a null array.
                inSubstituteCntArray = null;
                status = RESULT_PROGRAM_ERROR;
            }
        
            return status;
        }

        /// <summary>
        /// 入力パラメーターの不正値の有無をチェックする
        /// </summary>
        /// <param name="inFvArray">値が２以上の引数(パリティ入出力する個数分)の配列</param>
        /// <returns>処理結果ステータス</returns>
        private static int checkInputFvError(int[] inFvArray)
        {
            int result = RESULT_SUCCESS;
            // A null or empty array gives -1. More than 256 elements gives -2 before any value is
            // examined. Any zero or negative value gives -1, and rejecting these keeps the later
            // modulo and division away from zero.
            if (inFvArray != null)
            {
                if (inFvArray.Length > 0)
                {
                    if (inFvArray.Length <= FV_ARRAY_MAX)
                    {
                        for (int i = 0; i < inFvArray.Length; i++)
                        {
                            if (inFvArray[i] <= 0)
                            {
                                result = RESULT_INVALID_FV;
                                break;
                            }
                        }
                    }
                    else
                    {
                        result = RESULT_TOO_MANY_FV;
                    }
                }
                else
                {
                    result = RESULT_INVALID_FV;
                }
            }
            else
            {
                result = RESULT_INVALID_FV;
            }
            return result;
        }

        /// <summary>
        /// 入力パラメータの値をコピーして昇順に並び替え、
        /// 重複値を削除した上で要素数を切り詰めた配列を返す
        /// </summary>
        /// <param name="inFvArray">値が２以上の引数(パリティ入出力する個数分)の配列</param>
        /// <param name="inAscendingFvArray">Fvの配列(昇順/重複値削除)</param>
        private static void setAscendingFvArray(int[] inFvArray, out int[] inAscendingFvArray)
        {
            // Seeds the result with the first element, so the loop skips it as already contained.
            // Each new distinct value grows the array by one and is inserted in order. Example:
            // {4, 2, 6} becomes {4}, then {2, 4}, then {2, 4, 6}.
            inAscendingFvArray = new int[1];
            inAscendingFvArray[0] = inFvArray[0];

            for(int i = 0; i < inFvArray.Length; i++)
            {
                if (!inAscendingFvArray.Contains(inFvArray[i]))
                {
                    bool isMin = true;
                    Array.Resize(ref inAscendingFvArray, inAscendingFvArray.Length + 1);

                    // Walks down from the new last slot, moving each larger neighbour up one place
                    // until a smaller one is found, and the value takes the freed slot; if none is
                    // smaller, it goes to index 0.
                    for (int j = inAscendingFvArray.Length - 1; j > 0; j--)
                    {
                        if (inFvArray[i] > inAscendingFvArray[j - 1])
                        {
                            inAscendingFvArray[j] = inFvArray[i];
                            isMin = false;
                            break;
                        }
                        else
                        {
                            inAscendingFvArray[j] = inAscendingFvArray[j - 1];
                        }
                    }
                    if (isMin)
                    {
                        inAscendingFvArray[0] = inFvArray[i];
                    }
                }
            }
        }

        /// <summary>
        /// 入力パラメータのFv引数に対して、最低でも二項交点するFv引数のFv値で
        /// 二項比率させるとき、必要な引数の数を配列で返す。
        /// </summary>
        /// <param name="inAscendingFvArray">Fvの配列(昇順/重複値削除)</param>
        /// <param name="inBinomialFvGuaranteedCnt">Fv比率計算で二項交点する個数の配列/パリティ訂正用</param>
        private static void setBinomialFvGuaranteedCnt(int[] inAscendingFvArray, ref int[] inBinomialFvGuaranteedCnt)
        {
            // Each value's LCV is the largest LCM it forms with any smaller value, or the value
            // itself if there is none. For {2, 3, 4}, value 4 has LCMs 4 and 12, so its entry is
            // 12 / 4 - 1 = 2.
            for (int i = 0; i < inAscendingFvArray.Length; i++)
            {
                // 比較開始するインデックス番目のFvのLCVを初期値にする
                int leastCommonValue = inAscendingFvArray[i];

                // 比較開始するインデックスより小さいインデックスのFvとのLCVを
                // 初期値でもっと大きい場合はそのLCVに置き換える
                for (int j = 0; j < i; j++)
                {
                    // 取り出し先のFvとの最小公倍数を求め、現在値より大きい場合は値置き換え
                    int compareLcv = getLeastCommonMultiple(inAscendingFvArray[i], inAscendingFvArray[j]);
                    if (leastCommonValue < compareLcv)
                    {
                        leastCommonValue = compareLcv;
                    }
                }

                // LCVをFv値で割って1を引いた値を配列に積む
                inBinomialFvGuaranteedCnt[i] = (leastCommonValue / inAscendingFvArray[i] - 1);
            }
        }

        /// <summary>
        /// 引数で受け取った２つの整数の最小公倍数を求める
        /// </summary>
        /// <param name="inLargeValue">処理開始位置のFv値</param>
        /// <param name="inSmallValue">比較対処のFv値</param>
        /// <returns>二つのFvのLCV</returns>
        private static int getLeastCommonMultiple(int inLargeValue, int inSmallValue)
        {
            // ２つのFv値のうち値が大きい方から探し始める
            int retLcv = inLargeValue;

            // retLCVをinLargeValueを足した値で初期値から割り切れるまでループ処理
            while (retLcv % inSmallValue != 0)
            {
                // Steps through multiples of the first argument until one is divisible by the
                // second. For example, 6 and 4 give 6, then 12. Callers pass the larger sorted
                // value first, and validation keeps the second one positive.
                retLcv += inLargeValue;
            }
             return retLcv;
        }
    }
}
