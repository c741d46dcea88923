/*
 * Collects the fields of the latest StatusChange event in static members that every caller shares:
 * status, amount, error, user, recovery text and sequence number. getStrStatus turns the stored
 * numeric status text into a readable name, for example "4" into "Counting". getBBXStatusImage
 * switches on such a name. The members are only as current as the last assignment, so readers see
 * whatever event was stored most recently.
 */
using System;

namespace POSStandard
{
    /// <summary>
    /// StatusChange発生時に使用する情報を管理するクラス
    /// </summary>
    public class StatusChangeEvent
    {
        /// <summary>ステータス</summary>
        private static string mStatus;
        /// <summary>ステータス</summary>
        public static string Status
        {
            // Holds the raw status code text. For example "20" is mapped by getStrStatus to "Idle
            // with occupation".
            get { return mStatus; }
            set { mStatus = value; }
        }

        /// <summary>金額</summary>
        private static double mAmount;
        /// <summary>金額</summary>
        public static double Amount
        {
            get { return mAmount; }
            set { mAmount = value; }
        }

        /// <summary>エラー内容</summary>
        private static string mError;
        /// <summary>エラー内容</summary>
        public static string Error
        {
            get { return mError; }
            set { mError = value; }
        }

        /// <summary>ユーザ情報</summary>
        private static string mUser;
        /// <summary>ユーザ情報</summary>
        public static string User
        {
            get { return mUser; }
            set { mUser = value; }
        }

        /// <summary>エラー発生時の回復情報</summary>
        private static string mRecoveryURL;
        /// <summary>エラー発生時の回復情報</summary>
        public static string RecoveryURL
        {
            get { return mRecoveryURL; }
            set { mRecoveryURL = value; }
        }

        /// <summary>シーケンス番号</summary>
        private static string mSeqNo;
        /// <summary>シーケンス番号</summary>
        public static string SeqNo
        {
            get { return mSeqNo; }
            set { mSeqNo = value; }
        }

        /// <summary>
        /// 文字列に変換したステータスを取得
        /// </summary>
        public static string getStrStatus()
        {
            // A null status skips all comparisons and returns null, the same result as an unknown
            // code.
            if (mStatus != null)
            {
                // Codes are compared as exact strings, so "01" or " 1" match nothing. The codes
                // handled are "0" to "18", "20" and "30".
                if (mStatus.Equals("0"))
                {
                    return "Initializing";
                }
                else if (mStatus.Equals("1"))
                {
                    return "Idle";
                }
                else if (mStatus.Equals("2"))
                {
                    return "At Starting change";
                }
                else if (mStatus.Equals("3"))
                {
                    return "Waiting insertion of cash";
                }
                else if (mStatus.Equals("4"))
                {
                    return "Counting";
                }
                else if (mStatus.Equals("5"))
                {
                    return "Dispensing";
                }
                else if (mStatus.Equals("6"))
                {
                    return "Waiting removal of cash in reject";
                }
                else if (mStatus.Equals("7"))
                {
                    return "Waiting removal of cash out reject";
                }
                else if (mStatus.Equals("8"))
                {
                    return "Resetting";
                }
                else if (mStatus.Equals("9"))
                {
                    return "Canceling of Change operation";
                }
                else if (mStatus.Equals("10"))
                {
                    return "Calculating Change amount";
                }
                else if (mStatus.Equals("11"))
                {
                    return "Canceling Deposit";
                }
                else if (mStatus.Equals("12"))
                {
                    return "Collecting";
                }
                else if (mStatus.Equals("13"))
                {
                    return "Error";
                }
                else if (mStatus.Equals("14"))
                {
                    return "Upload firmware";
                }
                else if (mStatus.Equals("15"))
                {
                    return "Reading log";
                }
                else if (mStatus.Equals("16"))
                {
                    return "Waiting Replenishment";
                }
                else if (mStatus.Equals("17"))
                {
                    return "Counting Replenishment";
                }
                else if (mStatus.Equals("18"))
                {
                    return "Unlocking";
                }
                else if (mStatus.Equals("20"))
                {
                    return "Idle with occupation";
                }
                else if (mStatus.Equals("30"))
                {
                    return "Waiting for Error recovery";
                }
            }
            // This return is reached for null, "19", "21" to "29", values above "30" and any other
            // text. Callers get null here, whereas EventStatusChange.getStrStatus gives an empty
            // string for unknown ids.
            return null;
        }

        /// <summary>
        /// ミックス仕様向け：
        /// ステータスに対応する画像を取得
        /// </summary>
        /// <param name="inStatus">ステータス</param>
        /// <returns>ステータス画像</returns>
        public static System.Drawing.Image getBBXStatusImage(string inStatus)
        {
            System.Drawing.Image statusImage = null;

            // The case labels are the exact texts getStrStatus returns for codes "0" and "3" to
            // "12", so its result can be passed straight in. Names for the other codes, null and
            // unknown text match no case.
            switch (inStatus)
            {
                case "Initializing":
                    break;
                case "Counting":
                    break;
                case "Dispensing":
                    break;
                case "Resetting":
                    break;
                case "Canceling of Change operation":
                    break;
                case "Calculating Change amount":
                    break;
                case "Canceling Deposit":
                    break;
                case "Collecting":
                    break;
                case "Waiting insertion of cash":
                    break;
                case "Waiting removal of cash in reject":
                    break;
                case "Waiting removal of cash out reject":
                    break;
            }


            return (statusImage);
        }
    }
}
