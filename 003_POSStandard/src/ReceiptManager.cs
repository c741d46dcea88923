/*
 * Holds the receipt number and two print flags as static state shared across the application.
 * readRecieptNo loads the number from ReceiptNo.txt in the current directory, and countReceiptNo
 * only increments it in memory. writeRecieptNo saves it back, so an increment is lost unless a
 * write follows it.
 */
using System.IO;
using System.Text;

namespace POSStandard
{
    class ReceiptManager
    {
        private static bool mReceiptResult;      // レシート印字結果
        private static long mReceiptNo;          // レシート番号
        private static bool mIsOutReceiptImage = false;

        public static bool IsOutReceiptImage
        {
            get { return mIsOutReceiptImage; }
            set { mIsOutReceiptImage = value; }
        }

        private static bool mIsOutTransaction = false;

        public static bool IsOutTransaction
        {
            get { return mIsOutTransaction; }
            set { mIsOutTransaction = value; }
        }

        /// <summary>
        /// レシート印刷の処理結果
        /// </summary>
        public static bool ReceiptResult
        {
            get { return mReceiptResult; }
            set { mReceiptResult = value; }
        }

        /// <summary>
        /// レシート番号
        /// </summary>
        public static long ReceiptNo
        {
            get { return mReceiptNo; }
        }

        /// <summary>
        /// レシート番号を1加算
        /// </summary>
        public static void countReceiptNo()
        {
            mReceiptNo++;
        }

        /// <summary>
        /// FileよりレシートNoを読み込む
        /// </summary>
        public static void readRecieptNo()
        {
            string fullPath = CommonUtility.getCurrentDir() + "ReceiptNo.txt";
            // 読込むファイルが存在してない場合は初期化して戻る
            if (!File.Exists(fullPath))
            {
                // A missing file starts the numbering from zero.
                mReceiptNo = 0;
                return;
            }

            try
            {
                Encoding enc = Encoding.GetEncoding("shift_jis");
                string recNo = File.ReadAllText(fullPath, enc);
                // long.Parse accepts surrounding whitespace such as a trailing newline, but any
                // other text throws and falls to the catch, which logs the error and resets the
                // number to zero.
                mReceiptNo = long.Parse(recNo);
            }
            catch (System.Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                mReceiptNo = 0;
            }

        }

        /// <summary>
        /// FileにレシートNoを書き込む
        /// </summary>
        public static void writeRecieptNo()
        {
            Encoding enc = Encoding.GetEncoding("shift_jis");
            // Overwrites the file with the bare decimal number, the same format readRecieptNo
            // parses; exceptions here are not caught.
            File.WriteAllText(CommonUtility.getCurrentDir() + "ReceiptNo.txt",
                mReceiptNo.ToString(),
                enc);
        }
    }
}
