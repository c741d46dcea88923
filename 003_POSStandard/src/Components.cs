/*
 * Holds shared state for a cash-handling POS layer: event and timeout flags, the logged-in user
 * with a self-incrementing sequence number, and reset, change, collect and inventory settings, all
 * in static classes. Instance classes Denomination, Cash, CashUnit and CashUnits model
 * per-denomination piece counts grouped into snapshots and cassettes. Their putData methods fill
 * them from the device's DenominationType values, and getData writes them back.
 * InventoryInformation keeps two Cash snapshots, one CashUnits structure and a list of CashUnits,
 * and its query methods scan these by currency code, face value, Devid and UnitNo. Cash and
 * CashUnit must be initialize()d with a count before putData, because putData walks only that
 * stored count.
 */
using System;
using System.Collections.Generic;

using POSStandard.glory.lantafen;

namespace POSStandard {
    /// <summary>
    /// イベント情報構造体
    /// </summary>
    public class EventInformation {
        /// <summary>
        /// All fields here are static, so every caller in the process shares one set of values.
        /// initialize restores the defaults; before it runs, the fields hold the runtime defaults
        /// (false and 0), not 20.
        /// </summary>
        private static bool msEnabled;
        private static bool msTimeFlags;
        private static int  msTimeOut;
        private static int  msTimeCount;
        private static bool msRequest;
        private static bool msResponse;

        /// <summary>
        /// ＦＣ操作完了イベントの有無
        /// </summary>
        public static bool Enabled {
            get { return msEnabled; }
            set { msEnabled = value; }
        }

        /// <summary>
        /// 操作完了タイムアウト
        /// </summary>
        public static bool TimeFlags {
            get { return msTimeFlags; }
            set { msTimeFlags = value; }
        }

        /// <summary>
        /// 操作完了タイムアウト値
        /// </summary>
        public static int TimeOut {
            get { return msTimeOut; }
            set { msTimeOut = value; }
        }

        /// <summary>
        /// 操作完了タイムカウント
        /// </summary>
        public static int TimeCount {
            get { return msTimeCount; }
            set { msTimeCount = value; }
        }

        /// <summary>
        /// プリンタの状態取得の確認
        /// </summary>
        public static bool Request {
            get { return msRequest; }
            set { msRequest = value; }
        }

        /// <summary>
        /// プリンタの状態応答の確認
        /// </summary>
        public static bool Response {
            get { return msResponse; }
            set { msResponse = value; }
        }

        /// <summary>
        /// メンバ変数を初期化する
        /// </summary>
        public static void initialize() {
            // Time-out value resets to 20 and the count to 0. Every flag returns to false, so any
            // pending request, response or timeout state is discarded.
            msEnabled   = false;
            msTimeFlags = false;
            msTimeOut   = 20;
            msTimeCount = 0;
            msRequest   = false;
            msResponse  = false;
        }
    }

    /// <summary>
    /// ユーザ情報構造体
    /// </summary>
    public class UserInformation {
        /// <summary>
        /// Static, so one user's data is shared process-wide. Password is kept as a plain string in
        /// memory alongside the other values.
        /// </summary>
        private static string msID;         // ＩＤ
        private static string msUser;       // ユーザ名
        private static string msPassword;   // パスワード
        private static string msPower;      // 権限
        private static string msSessionID;  // セッションＩＤ
        private static int    msSequenceNumber; // 通信シーケンス番号

        /// <summary>
        /// ＩＤ
        /// </summary>
        public static string ID {
            get { return msID; }
            set { msID = value; }
        }

        /// <summary>
        /// ユーザ名
        /// </summary>
        public static string User {
            get { return msUser; }
            set { msUser = value; }
        }

        /// <summary>
        /// パスワード
        /// </summary>
        public static string Password {
            get { return msPassword; }
            set { msPassword = value; }
        }

        /// <summary>
        /// セッションＩＤ
        /// </summary>
        public static string SessionID {
            get { return msSessionID; }
            set { msSessionID = value; }
        }

        /// <summary>
        /// 通信シーケンス番号(リード専用)
        /// </summary>
        public static int SequenceNumber {
            // Each read pre-increments before returning, so two reads give two different numbers,
            // and even a read made only for logging consumes one. After initialize, the first read
            // returns 1001 and the next returns 1002. The increment is unchecked by default, so
            // past int.MaxValue it wraps to a negative value.
            get { return ++msSequenceNumber; }
        }

        /// <summary>
        /// 権限
        /// </summary>
        public static string Power {
            get { return msPower; }
            set { msPower = value; }
        }

        /// <summary>
        /// メンバ変数を初期化する
        /// </summary>
        public static void initialize() {
            // Strings reset to empty rather than null, so callers can compare or concatenate
            // without null checks. Session ID starts as "0" and the sequence counter starts at
            // 1000.
            msID             = "";
            msUser           = "";
            msPassword       = "";
            msPower          = "";
            msSessionID      = "0";
            msSequenceNumber = 1000;
        }

    }

    /// <summary>
    /// リセット情報構造体
    /// </summary>
    public class ResetInformation {
        /// <summary>
        /// Public static fields with no properties; callers read and write them directly, and only
        /// initialize resets them.
        /// </summary>
        public static int msOptionType;
        public static bool msEnabled;

        /// <summary>
        /// メンバ変数を初期化する
        /// </summary>
        public static void initialize() {
            msOptionType = 0;
            msEnabled = false;
        }
    }

    /// <summary>
    /// 在高情報構造体
    /// </summary>
    public class InventoryInformation {
        private static bool msEnabled;
        /// <summary>
        /// Both Cash objects are created once at type load and kept. initialize replaces their
        /// Denom arrays with new ones, so a Denom array fetched earlier by a caller no longer
        /// reflects later data.
        /// </summary>
        private static Cash msClsCashType3 = new Cash();
        private static Cash msClsCashType4 = new Cash();
        /// <summary>
        /// ClsCashUnits feeds the cassette and category queries, while ClsCashUnitsList feeds the
        /// device-connected checks and the COFB and MIX totals. initialize resets neither of them.
        /// </summary>
        private static CashUnits msClsCashUnits = new CashUnits();
        private static List<CashUnits> msClsCashUnitsList = new List<CashUnits>();
        private static int msOptionType;

        /// <summary>
        /// 有効状態
        /// </summary>
        public static bool Enabled {
            get { return msEnabled; }
            set { msEnabled = value; }
        }

        /// <summary>
        /// オプションタイプ
        /// </summary>
        public static int OptionType {
            get { return msOptionType; }
            set { msOptionType = value; }
        }

        /// <summary>
        /// 金種情報(在高４(庫内現金引数))
        /// </summary>
        public static Cash ClsCashType3 {
            get { return msClsCashType3; }
            set { msClsCashType3 = value; }
        }

        /// <summary>
        /// 金種情報(在高５(回収庫現金引数))
        /// </summary>
        public static Cash ClsCashType4 {
            get { return msClsCashType4; }
            set { msClsCashType4 = value; }
        }

        /// <summary>
        /// 金庫情報
        /// </summary>
        public static CashUnits ClsCashUnits {
            get { return msClsCashUnits; }
            set { msClsCashUnits = value; }
        }

        /// <summary>
        /// 金庫情報List
        /// </summary>
        public static List<CashUnits> ClsCashUnitsList {
            get { return msClsCashUnitsList; }
            set { msClsCashUnitsList = value; }
        }

        /// <summary>
        /// メンバ変数を初期化する
        /// </summary>
        public static void initialize(int inDenomiNum) {
            // Rebuilds both snapshots with inDenomiNum blank entries, each with currency "", face
            // value 0, Devid 0 and 0 pieces, so every lookup below misses until device data is put
            // in.
            msOptionType = 0;
            msEnabled    = false;
            msClsCashType3.initialize(inDenomiNum);
            msClsCashType4.initialize(inDenomiNum);
        }

        /// <summary>
        /// 紙幣入出力機の接続有無確認
        /// </summary>
        /// <returns>true:接続している false:接続していない</returns>
        public static bool isBillDeviceConnected() {

            bool ret = false;

            // Linear scan that stops at the first entry whose Devid is 1. An empty list returns
            // false, and so does a CashUnits still at initialize's Devid of -1.
            for (int i = 0; i < msClsCashUnitsList.Count; i++) {
                if (1 == msClsCashUnitsList[i].Devid) {
                    ret = true;
                    break;
                }
            }
            return ret;
        }

        /// <summary>
        /// 硬貨入出力機の接続有無確認
        /// </summary>
        /// <returns>true:接続している false:接続していない</returns>
        public static bool isCoinDeviceConnected() {

            bool ret = false;

            // Same scan as the bill check, but it looks for Devid 2.
            for (int i = 0; i < msClsCashUnitsList.Count; i++) {
                if (2 == msClsCashUnitsList[i].Devid) {
                    ret = true;
                    break;
                }
            }
            return ret;
        }

        /// <summary>
        /// 在高４(庫内現金引数)へ指定された金種,金額に該当する枚数を返す
        /// </summary>
        /// <returns>金種の枚数が返る、金種に該当する枚数がない場合-1が返る</returns>
        public static int getInventoryType3NoteNum(string inCc, int inFv) {
            // Returns Piece of the first entry matching currency, face value and Devid 1. No
            // match, or a null Denom, gives -1, so callers can tell "absent" from a zero count.
            // Example: an entry (face 1000, Devid 1, Piece 5) gives 5, while asking for face 2000
            // gives -1.
            if (null != msClsCashType3.Denom) {
                for (int i = 0; i < msClsCashType3.Denom.Length; i++) {
                    if (inCc == msClsCashType3.Denom[i].Cc && inFv == msClsCashType3.Denom[i].Fv && 1 == msClsCashType3.Denom[i].Devid) {
                        return msClsCashType3.Denom[i].Piece;
					}
				}
            }
			return -1;

		}

		/// <summary>
		/// 在高４(庫内現金引数)へ紙幣の総枚数を返す
		/// </summary>
		/// <returns>総枚数が返る</returns>
		public static int getInventoryType3NoteAllNum(string inCc) {
			// Sums Piece over every Devid 1 entry of the currency. Unlike the single lookup, no
			// match gives 0, not -1. Example: matching pieces 3 and 4 give 7.
			int ret = 0;

			if (null != msClsCashType3.Denom) {
				for (int i = 0; i < msClsCashType3.Denom.Length; i++) {
					if (inCc == msClsCashType3.Denom[i].Cc && 1 == msClsCashType3.Denom[i].Devid) {
						ret += msClsCashType3.Denom[i].Piece;
					}
				}
			}
			return ret;
		}

		/// <summary>
		/// 在高４(庫内現金引数)へ硬貨の総枚数を返す
		/// </summary>
		/// <returns>総枚数が返る</returns>
		public static int getInventoryType3CoinAllNum(string inCc) {
			// Same sum as the note total, restricted to Devid 2 entries.
			int ret = 0;

			if (null != msClsCashType3.Denom) {
				for (int i = 0; i < msClsCashType3.Denom.Length; i++) {
					if (inCc == msClsCashType3.Denom[i].Cc && 2 == msClsCashType3.Denom[i].Devid) {
						ret += msClsCashType3.Denom[i].Piece;
					}
				}
			}
			return ret;
		}

		/// <summary>
		/// 在高５(回収庫現金引数)へ指定された金種,金額に該当する枚数を返す
		/// </summary>
		/// <returns>金種の枚数が返る、金種に該当する枚数がない場合-1が返る</returns>
		public static int getInventoryType4NoteNum(string inCc, int inFv) {
			// Same lookup as getInventoryType3NoteNum, but it reads the ClsCashType4 snapshot and
			// keeps the -1 for no match.
			if (null != msClsCashType4.Denom) {
				for (int i = 0; i < msClsCashType4.Denom.Length; i++) {
					if (inCc == msClsCashType4.Denom[i].Cc && inFv == msClsCashType4.Denom[i].Fv && 1 == msClsCashType4.Denom[i].Devid) {
						return msClsCashType4.Denom[i].Piece;
					}
				}
			}
			return -1;

		}

		/// <summary>
		/// 在高５(回収庫現金引数)へ紙幣の総枚数を返す
		/// </summary>
		/// <returns>総枚数が返る</returns>
		public static int getInventoryType4NoteAllNum(string inCc) {
			// Devid 1 total over ClsCashType4; returns 0 when nothing matches or Denom is null.
			int ret = 0;

			if (null != msClsCashType4.Denom) {
				for (int i = 0; i < msClsCashType4.Denom.Length; i++) {
					if (inCc == msClsCashType4.Denom[i].Cc && 1 == msClsCashType4.Denom[i].Devid) {
						ret += msClsCashType4.Denom[i].Piece;
					}
				}
			}
			return ret;
		}

		/// <summary>
		/// 在高５(回収庫現金引数)へ硬貨の総枚数を返す
		/// </summary>
		/// <returns>総枚数が返る</returns>
		public static int getInventoryType4CoinAllNum(string inCc) {
			// Devid 2 total over ClsCashType4; returns 0 when nothing matches or Denom is null.
			int ret = 0;

			if (null != msClsCashType4.Denom) {
				for (int i = 0; i < msClsCashType4.Denom.Length; i++) {
					if (inCc == msClsCashType4.Denom[i].Cc && 2 == msClsCashType4.Denom[i].Devid) {
						ret += msClsCashType4.Denom[i].Piece;
					}
				}
			}
			return ret;
		}

		/// <summary>
		/// 金庫情報List：在高４(庫内現金引数)へ指定された通貨記号の金種のリストを返す
		/// </summary>
		/// <returns>指定された通貨記号の金種リストが返る、該当する金種がない場合空のリストが返る</returns>
		public static List<Denomination> getInventoryType3Denomi(string inCc) {
            // Adds the stored Denomination objects themselves, not copies, so setting Piece or
            // Checked on a returned element changes the snapshot. The result is never null, only
            // possibly empty.
            List<Denomination> List = new List<Denomination>();

			if (null != msClsCashType3.Denom) {
				for (int i = 0; i < msClsCashType3.Denom.Length; i++) {
					if (inCc == msClsCashType3.Denom[i].Cc) {
						List.Add(msClsCashType3.Denom[i]);
					}
				}
			}
			return List;
		}

		/// <summary>
		/// 金庫情報List：在高５(回収庫現金引数)へ指定された通貨記号の金種のリストを返す
		/// </summary>
		/// <returns>指定された通貨記号の金種リストが返る、該当する金種がない場合空のリストが返る</returns>
		public static List<Denomination> getInventoryType4Denomi(string inCc) {
            // Same currency filter as getInventoryType3Denomi, applied to ClsCashType4. The
            // returned list shares its element objects with the snapshot.
            List<Denomination> List = new List<Denomination>();

			if (null != msClsCashType4.Denom) {
				for (int i = 0; i < msClsCashType4.Denom.Length; i++) {
					if (inCc == msClsCashType4.Denom[i].Cc) {
						List.Add(msClsCashType4.Denom[i]);
					}
				}
			}
			return List;
		}

        /// <summary>
        /// 金庫情報List：在高５(回収庫現金引数)へ指定された通貨記号の紙幣金種のリストを返す
        /// </summary>
        /// <returns>指定された通貨記号の金種リストが返る、該当する金種がない場合空のリストが返る</returns>
        public static List<Denomination> getInventoryType4NoteDenomi(string inCc) {
            // Currency filter plus Devid 1 over ClsCashType4.
            List<Denomination> List = new List<Denomination>();

			if (null != msClsCashType4.Denom) {
				for (int i = 0; i < msClsCashType4.Denom.Length; i++) {
					if (inCc == msClsCashType4.Denom[i].Cc && 1 == msClsCashType4.Denom[i].Devid) {
						List.Add(msClsCashType4.Denom[i]);
					}
				}
			}
			return List;
		}

		/// <summary>
		/// 金庫情報List：在高５(回収庫現金引数)へ指定された通貨記号の硬貨金種のリストを返す
		/// </summary>
		/// <returns>指定された通貨記号の金種リストが返る、該当する金種がない場合空のリストが返る</returns>
		public static List<Denomination> getInventoryType4CoinDenomi(string inCc) {
            // Currency filter plus Devid 2 over ClsCashType4.
            List<Denomination> List = new List<Denomination>();

			if (null != msClsCashType4.Denom) {
				for (int i = 0; i < msClsCashType4.Denom.Length; i++) {
					if (inCc == msClsCashType4.Denom[i].Cc && 2 == msClsCashType4.Denom[i].Devid) {
						List.Add(msClsCashType4.Denom[i]);
					}
				}
			}
			return List;
		}

		/// <summary>
		/// 金庫情報List：全カセット（非識別も合わせて）の情報を返す
		/// </summary>
		/// <returns>カセットリスト</returns>
		public static List<CashUnit> getInventoryCashUnits(string inCc) {
            // Result order is the reverse of the array order, because the loop runs from the last
            // cassette to the first.
            List<CashUnit> List = new List<CashUnit>();

			if (null != msClsCashUnits.ClsCashUnit) {
				for (int i = msClsCashUnits.ClsCashUnit.Length - 1; 0 <= i; i--) {
					int unitNo = msClsCashUnits.ClsCashUnit[i].UnitNo;
					// UnitNo 0 is the value CashUnit.initialize leaves, so unfilled cassettes are
					// skipped. The currency is read from Denom[0] only, so each included cassette
					// needs a non-empty Denom array.
					if (0 != unitNo) {
						if (inCc == msClsCashUnits.ClsCashUnit[i].Denom[0].Cc) {
							List.Add(msClsCashUnits.ClsCashUnit[i]);
						}
					}
				}
			}
			return List;
		}

        /// <summary>
        /// カテゴリー情報取得(全金種)
        /// </summary>
        public static Denomination[] getInventoryCategoryDenomi()
        {
            // Returns the Denom array of the first cassette with UnitNo 4057. It is the same array
            // reference, not a copy. The result is null when that cassette is absent or no
            // cassette array is set, so callers must check before indexing.
            Denomination[] Denomi = null;

            if (null != msClsCashUnits.ClsCashUnit)
            {
                for (int i = 0; i < msClsCashUnits.ClsCashUnit.Length; i++)
                {
                    int unitNo = msClsCashUnits.ClsCashUnit[i].UnitNo;
                    // Logs every unit number scanned, not just the match.
                    LogWriter.writeDebugLog("getInventoryCategoryDenomi() unitNo:" + unitNo);
                    if (4057 == unitNo)//釣銭準備庫
                    {
                        LogWriter.writeDebugLog("getInventoryCategoryDenomi() DenomiNum:" + msClsCashUnits.ClsCashUnit[i].Denom.Length);
                        Denomi = msClsCashUnits.ClsCashUnit[i].Denom;
                        break;
                    }
                }
            }
            return Denomi;
        }

        /// <summary>
        /// カテゴリー情報取得(カテゴリー指定)
        /// </summary>
        /// <returns>金種の金額が返る、金種に該当の金額がない場合0が返る</returns>
        public static int getInventoryCategory3Num(string inCc, int inFv)
        {
            // Returns Piece from the first matching denomination in cassette 4058; otherwise it
            // returns 0, so "no such denomination" and "zero pieces" look the same. The inner loop
            // is bounded by DenomiNum, so DenomiNum must not exceed Denom.Length.
            int retNum = 0;

            if (null != msClsCashUnits.ClsCashUnit)
            {
                for (int i = 0; i < msClsCashUnits.ClsCashUnit.Length; i++)
                {
                    int unitNo = msClsCashUnits.ClsCashUnit[i].UnitNo;
                    if (4058 == unitNo) //入金庫
                    {
                        for (int j = 0; j < msClsCashUnits.ClsCashUnit[i].DenomiNum; j++ )
                        {
                            if (inCc == msClsCashUnits.ClsCashUnit[i].Denom[j].Cc && inFv == msClsCashUnits.ClsCashUnit[i].Denom[j].Fv)
                            {
                                return msClsCashUnits.ClsCashUnit[i].Denom[j].Piece;
                            }
                        }
                    }
                }
            }
            return retNum;
        }
        
        /// <summary>
        /// カテゴリー情報取得(カテゴリー指定)
        /// A金庫
        /// </summary>
        /// <returns>金種の金額が返る、金種に該当の金額がない場合0が返る</returns>
        public static int getInventoryCategory4ANum(string inCc, int inFv)
        {
            // Same lookup as getInventoryCategory3Num, but only cassette 4059 is searched.
            int retNum = 0;
            if (null != msClsCashUnits.ClsCashUnit)
            {
                for (int i = 0; i < msClsCashUnits.ClsCashUnit.Length; i++)
                {
                    int unitNo = msClsCashUnits.ClsCashUnit[i].UnitNo;
                    if (4059 == unitNo)     //入出金庫A
                    {
                        for (int j = 0; j < msClsCashUnits.ClsCashUnit[i].DenomiNum; j++ )
                        {
                            if (inCc == msClsCashUnits.ClsCashUnit[i].Denom[j].Cc && inFv == msClsCashUnits.ClsCashUnit[i].Denom[j].Fv)
                            {
                                return msClsCashUnits.ClsCashUnit[i].Denom[j].Piece;
                            }
                        }
                    }
                }
            }
            return retNum;
        }

        /// <summary>
        /// カテゴリー情報取得(カテゴリー指定)
        /// B金庫
        /// </summary>
        /// <returns>金種の金額が返る、金種に該当の金額がない場合0が返る</returns>
        public static int getInventoryCategory4BNum(string inCc, int inFv)
        {
            // Same lookup as getInventoryCategory3Num, but only cassette 4060 is searched.
            int retNum = 0;
            if (null != msClsCashUnits.ClsCashUnit)
            {
                for (int i = 0; i < msClsCashUnits.ClsCashUnit.Length; i++)
                {
                    int unitNo = msClsCashUnits.ClsCashUnit[i].UnitNo;
                    if (4060 == unitNo) //入出金庫B
                    {
                        for (int j = 0; j < msClsCashUnits.ClsCashUnit[i].DenomiNum; j++ )
                        {
                            if (inCc == msClsCashUnits.ClsCashUnit[i].Denom[j].Cc && inFv == msClsCashUnits.ClsCashUnit[i].Denom[j].Fv)
                            {
                                return msClsCashUnits.ClsCashUnit[i].Denom[j].Piece;
                            }
                        }
                    }
                }
            }
            return retNum;
        }
        
        /// <summary>
        /// カテゴリー情報取得
        /// </summary>
        /// <returns>保留枚数の合計枚数が返る、返せない場合0が返る</returns>
        public static int getInventoryCategory1Num() {
            // Gives the count for cassette 4056 only. Missing cassette data gives 0.
            int retNum = 0;

            if (null != msClsCashUnits.ClsCashUnit) {
                for (int i = 0; i < msClsCashUnits.ClsCashUnit.Length; i++) {
                    int unitNo = msClsCashUnits.ClsCashUnit[i].UnitNo;
                    if (4056 == unitNo) //保留庫
                    {
                        // Only the first denomination's Piece is returned, not a sum over the
                        // cassette's denominations.
                        return msClsCashUnits.ClsCashUnit[i].Denom[0].Piece;
                    }
                }
            }
            return retNum;
        }

        /// <summary>
        /// COF:カセットB(紙幣)の有高枚数を取得
        /// </summary>
        /// <returns>枚数</returns>
        public static int getInventoryCOFB() {
            // Only the first list entry with Devid 2 is examined. The loop breaks after it whether
            // or not a matching cassette was found, and also breaks if its cassette array is null,
            // so later Devid 2 entries are never read.
            int retNum = 0;

            for (int ctr = 0; ctr < msClsCashUnitsList.Count; ctr++) {
                if (2 == msClsCashUnitsList[ctr].Devid) {
                    if (null == msClsCashUnitsList[ctr].ClsCashUnit) {
                        break;
                    }
                    for (int i = 0; i < msClsCashUnitsList[ctr].ClsCashUnit.Length; i++) {
                        int unitNo = msClsCashUnitsList[ctr].ClsCashUnit[i].UnitNo;
                        if (Const.RCW100UnitNo.OVERCST == unitNo) { //COF:カセットB(紙幣)A
                            for (int j = 0; j < msClsCashUnitsList[ctr].ClsCashUnit[i].DenomiNum; j++) {
                                // Sums Piece over DenomiNum entries of every cassette whose UnitNo
                                // equals Const.RCW100UnitNo.OVERCST. Example: two denominations
                                // holding 10 and 5 pieces give 15.
                                retNum += msClsCashUnitsList[ctr].ClsCashUnit[i].Denom[j].Piece;
                            }
                        }
                    }
                    break;
                }
            }
            return retNum;
        }

        /// <summary>
        /// 混合庫の有高枚数を取得
        /// </summary>
        /// <returns>枚数</returns>
        public static int getInventoryMIX() {
            // Same first-Devid-2-entry rule as getInventoryCOFB, but it totals cassettes whose
            // UnitNo equals Const.RCW100UnitNo.MIX.
            int retNum = 0;

            for (int ctr = 0; ctr < msClsCashUnitsList.Count; ctr++) {
                if (2 == msClsCashUnitsList[ctr].Devid) {
                    if (null == msClsCashUnitsList[ctr].ClsCashUnit) {
                        break;
                    }
                    for (int i = 0; i < msClsCashUnitsList[ctr].ClsCashUnit.Length; i++) {
                        int unitNo = msClsCashUnitsList[ctr].ClsCashUnit[i].UnitNo;
                        if (Const.RCW100UnitNo.MIX == unitNo) { //混合庫
                            for (int j = 0; j < msClsCashUnitsList[ctr].ClsCashUnit[i].DenomiNum; j++) {
                                retNum += msClsCashUnitsList[ctr].ClsCashUnit[i].Denom[j].Piece;
                            }
                        }
                    }
                    break;
                }
            }
            return retNum;
        }
    }

    /// <summary>
    /// 釣銭払出情報構造体
    /// </summary>
    public class ChangeInformation {
        /// <summary>
        /// Public static fields; initialize sets the amount to 0 and the currency to "".
        /// </summary>
        public static double Amount;
        public static string cc;
        /// <summary>
        /// メンバ変数を初期化する
        /// </summary>
        public static void initialize() {
            Amount = 0;
            cc = "";
        }
    }

    /// <summary>
    /// 回収情報構造体
    /// </summary>
    public class CollectInformation {
        /// <summary>
        /// IFCassetteType is not touched by initialize, so it keeps whatever value was last set.
        /// </summary>
        private static int msIFCassetteType; // (4056:リジェクト庫 4057:釣銭準備庫)
        private static int msOptionType;     // 回収エラー時の返却金のバックアップ判定 0:バックアップがない場合 1:バックアップがにある場合
        private static int msPartialType;    // 部分回収(0:部分回収をしない 1:部分回収をする)
        private static int msMixType;        // 0:カセットA 1:カセットB

        /// <summary>
        /// IFCassetteType
        /// </summary>
        public static int IFCassetteType {
            get { return msIFCassetteType; }
            set { msIFCassetteType = value; }
        }

        /// <summary>
        /// オプションタイプ
        /// </summary>
        public static int OptionType {
            get { return msOptionType; }
            set { msOptionType = value; }
        }

        /// <summary>
        /// 部分回収
        /// </summary>
        public static int PartialType {
            get { return msPartialType; }
            set { msPartialType = value; }
        }

        /// <summary>
        /// A・Bカセット
        /// </summary>
        public static int MixType {
            get { return msMixType; }
            set { msMixType = value; }
        }

        /// <summary>
        /// 金種情報
        /// </summary>
        public static Cash ClsCash {
            // Read-only, and the Cash object itself is never replaced. initialize rebuilds only
            // its Denom array, so a held Cash reference stays current, but a held Denom array does
            // not.
            get { return msClsCash; }
        }


        private static Cash msClsCash = new Cash();


        /// <summary>
        /// メンバ変数を初期化する
        /// </summary>
        public static void initialize(int inCount) {
            // Partial and mix types reset to Const.Collect values, and the option type resets to
            // 0.
            msClsCash.initialize(inCount);
            msOptionType = 0;
            msPartialType = Const.Collect.PARTIAL_TYPE_CASH;
            msMixType = Const.Collect.MIX_TYPE_OFF;
        }
    }

    /// <summary>
    /// 金種情報構造体
    /// </summary>
    public class Denomination {
        /// <summary>
        /// Instance class; every Cash, CashUnit and DepositCount array is made of these entries.
        /// </summary>
        private string mCc;         // 通貨記号
        private int mFv;            // 紙幣金額
        private int mRevision;      // 金種ﾘﾋﾞｼﾞｮﾝ番号 (00＝ﾘﾋﾞｼﾞｮﾝ指定なし)
        private int mDevid;         // 装置指定
        private int mPiece;         // 枚数
        private int mStatus;        // 金種状態

        private bool mChecked;      // チェック状態


        /// <summary>
        /// 通貨記号
        /// </summary>
        public string Cc {
            get { return mCc; }
            set { mCc = value; }
        }

        /// <summary>
        /// 金種金額
        /// </summary>
        public int Fv {
            get { return mFv; }
            set { mFv = value; }
        }

        /// <summary>
        /// 金種ﾘﾋﾞｼﾞｮﾝ番号
        /// </summary>
        public int Revision {
            get { return mRevision; }
            set { mRevision = value; }
        }

        /// <summary>
        /// 入出金機ID
        /// </summary>
        public int Devid {
            get { return mDevid; }
            set { mDevid = value; }
        }

        /// <summary>
        /// 枚数
        /// </summary>
        public int Piece {
            get { return mPiece; }
            set { mPiece = value; }
        }

        /// <summary>
        /// 金種状態
        /// </summary>
        public int Status {
            get { return mStatus; }
            set { mStatus = value; }
        }

        /// <summary>
        /// チェック状態
        /// </summary>
        public bool Checked {
            get { return mChecked; }
            set { mChecked = value; }
        }



        /// <summary>
        /// 初期化
        /// </summary>
        public void initialize() {
            // Resets everything except mChecked, so a check state survives re-initialization.
            this.mCc = "";
            this.mFv = 0;
            this.mRevision = 0;
            this.mDevid = 0;
            this.mPiece = 0;
            this.mStatus = 0;
        }

        /// <summary>
        /// 初期化
        /// </summary>
        public void initialize(string szCc, int iFv, int iDevid) {
            // Keeps the caller's currency, face value and Devid, zeroes revision, piece and
            // status, and leaves Checked as it was.
            this.mCc = szCc;
            this.mFv = iFv;
            this.mDevid = iDevid;

            this.mRevision = 0;
            this.mPiece = 0;
            this.mStatus = 0;

        }

        /// <summary>
        /// 各変数へデータを格納する
        /// </summary>
        /// <param name="iPiece">枚数</param>
        /// <param name="iStatus">金種状態</param>
        public void putData(int iPiece,int iStatus) {
            // Only piece and status change; identity fields stay as they are.
            this.mPiece = iPiece;
            this.mStatus = iStatus;
        }

        /// <summary>
        /// 各変数へデータを格納する
        /// </summary>
        /// <param name="szCc">通貨記号</param>
        /// <param name="iFv"> 紙幣金額</param>
        /// <param name="iPiece">枚数</param>
        public void putData(string szCc, int iFv, int iPiece) {
            // This overload always sets Devid to 1, and leaves revision and status at their
            // previous values.
            this.mCc = szCc;
            this.mFv = iFv;
            this.mPiece = iPiece;
            this.mDevid = 1;
        }

        /// <summary>
        /// 各変数へデータを格納する
        /// </summary>
        /// <param name="szCc">通貨記号</param>
        /// <param name="iFv"> 紙幣金額</param>
        /// <param name="iPiece">枚数</param>
        /// <param name="iDevid">装置指定</param>
        public void putData(string szCc, int iFv, int iPiece, int iDevid) {
            // Revision and status keep their previous values.
            this.mCc = szCc;
            this.mFv = iFv;
            this.mPiece = iPiece;
            this.mDevid = iDevid;
        }

        /// <summary>
        /// 各変数へデータを格納する
        /// </summary>
        /// <param name="szCc">通貨記号</param>
        /// <param name="iFv"> 紙幣金額</param>
        /// <param name="iRevision">金種ﾘﾋﾞｼﾞｮﾝ番号</param>
        /// <param name="iPiece">枚数</param>
        /// <param name="iDevid">装置指定</param>
        public void putData(string szCc, int iFv, int iRevision,int iPiece, int iDevid) {
            this.mCc = szCc;
            this.mFv = iFv;
            this.mRevision = iRevision;
            this.mPiece = iPiece;
            this.mDevid = iDevid;
        }

        /// <summary>
        /// 装置の金種情報構造体型の値を格納する
        /// </summary>
        /// <param name="DenomType">装置の金種構造体</param>
        public void putData(DenominationType DenomType) {

            // Converts the device's string fields with Convert.ToInt32. A null string gives 0, and
            // non-numeric text throws FormatException. If it throws partway, the fields already
            // assigned keep their new values.
            this.mCc = DenomType.cc;
            this.mFv = Convert.ToInt32(DenomType.fv);
            this.mRevision = Convert.ToInt32(DenomType.rev);
            this.mDevid = Convert.ToInt32(DenomType.devid);
            this.mPiece = Convert.ToInt32(DenomType.Piece);
            this.mStatus = Convert.ToInt32(DenomType.Status);
        }

        /// <summary>
        /// 装置の金種情報構造体の値に取得した値を格納する
        /// </summary>
        /// <param name="DenomType">装置の金種構造体</param>
        public void getData(ref DenominationType DenomType) {

            // Inverse of putData(DenominationType): numbers are written back as decimal strings.
            // Checked is not carried into the device structure.
            DenomType.cc = this.mCc;
            DenomType.fv = this.mFv.ToString();
            DenomType.rev = this.mRevision.ToString();
            DenomType.devid = this.mDevid.ToString();
            DenomType.Piece = this.mPiece.ToString();
            DenomType.Status = this.mStatus.ToString();
        }

        /// <summary>
        /// 枚数を取得する
        /// </summary>
        /// <returns>枚数</returns>
        public int getDataPiece() {
            return (this.mPiece);
        }

        /// <summary>
        /// チェック状態を取得する
        /// </summary>
        public bool getChecked() {
            return mChecked;
        }

        /// <summary>
        /// チェック状態を設定する
        /// </summary>
        /// <param name="bChecked">チェック状態設定値</param>
        public void setChecked(bool bChecked) {
            this.mChecked = bChecked;
        }

    }

    /// <summary>
    /// 金種データ構造体
    /// </summary>
    public class Cash {
        private int mType;              // 0:釣銭準備庫,1:入出金庫A,2:入出金庫B,3:釣銭準備庫外数（庫内現金）の場合は庫内現金引数,5:釣銭準備庫外数（回収庫現金）の場合は回収庫現金引数
        private Denomination[] mDenom;  // 金種詳細データ
        private int mDenomiNum;         // 金種数

        /// <summary>
        /// 種別
        /// </summary>
        public int Type {
            get { return mType; }
            set { mType = value; }
        }

        /// <summary>
        /// 金種詳細データ
        /// </summary>
        public Denomination[] Denom {
            get { return mDenom; }
            set { mDenom = value; }
        }

        /// <summary>
        /// 金種数
        /// </summary>
        public int DenomiNum {
            get { return mDenomiNum; }
            set { mDenomiNum = value; }
        }


        /// <summary>
        /// 初期化
        /// </summary>
        /// <param name="DenomCount">金種数</param>
        public void initialize(int DenomCount) {
            // Creates a fresh array of DenomCount blank entries and drops the old array. A count
            // of 0 gives an empty array, and a negative count throws OverflowException.
            this.mDenomiNum = DenomCount;
            this.mDenom = new Denomination[DenomCount];

            for (int i = 0; i < DenomCount; i++) {
                 this.mDenom[i] = new Denomination();
                 this.mDenom[i].initialize();
            }
        }

        /// <summary>
        /// 装置の金種情報構造体型の値を格納する
        /// </summary>
        /// <param name="inDenomiType">装置の金種構造体</param>
        public void putData(DenominationType[] inDenomiType) {

            // Copies by index up to the stored count, so the input needs at least mDenomiNum
            // elements, and extra elements are ignored. Example: with a count of 4 and 6 inputs,
            // only the first 4 are copied. Before initialize the count is 0 and nothing is copied.
            for (int i = 0; i < this.mDenomiNum; i++) {

                this.mDenom[i].putData(inDenomiType[i]);
            }

        }

    }

    /// <summary>
    /// 金種金額構造体
    /// </summary>
    public class CashAmount {
        /// <summary>
        /// Values are exposed read-only and can be set only through putData.
        /// </summary>
        private string mCc;
        private int mFvBase;
        private int mDevid;
        private double mAmount;

        public string Cc {
            get { return mCc; }
        }
        public int FvBase {
            get { return mFvBase; }
        }
        public int Devid {
            get { return mDevid; }
        }
        public double Amount {
            get { return mAmount; }
        }

        /// <summary>
        /// 内部変数への値設定処理
        /// </summary>
        /// <param name="inCc">通貨記号</param>
        /// <param name="inAmount">金額</param>
        public void putData(string inCc, double inAmount) {
            mCc = inCc;
            // FvBase is fixed at 2 and Devid at 0 on every call; only the currency and the amount
            // come from the caller.
            mFvBase = 2;
            mDevid = 0;
            mAmount = inAmount;

        }

    }

    /// <summary>
    /// カセット情報構造体
    /// </summary>
    public class CashUnit {
        private int mUnitNo;            // カセットID
        private int mStatus;            // カセット状態
        private Denomination[] mDenom;  // 金種詳細データ
        private int mDenomiNum;         // 金種数

        /// <summary>
        ///  カセットID
        /// </summary>
        public int UnitNo {
            get { return mUnitNo; }
            set { mUnitNo = value; }
        }

        /// <summary>
        /// カセット状態
        /// </summary>
        public int Status {
            get { return mStatus; }
            set { mStatus = value; }
        }

        /// <summary>
        /// 金種詳細データ
        /// </summary>
        public Denomination[] Denom {
            get { return mDenom; }
            set { mDenom = value; }
        }

        /// <summary>
        /// 金種数
        /// </summary>
        public int DenomiNum {
            get { return mDenomiNum; }
            set { mDenomiNum = value; }
        }


        /// <summary>
        /// 初期化
        /// </summary>
        /// <param name="DenomCount">金種数</param>
        public void initialize(int DenomCount) {
            // UnitNo returns to 0, which getInventoryCashUnits treats as an unfilled cassette and
            // skips.
            this.mDenomiNum = DenomCount;
            this.mStatus = 0;
            this.mUnitNo = 0;
            this.mDenom = new Denomination[DenomCount];

            for (int i = 0; i < DenomCount; i++) {
                this.mDenom[i] = new Denomination();
                this.mDenom[i].initialize();
            }

        }

        /// <summary>
        /// 装置の金種情報構造体型の値を格納する
        /// </summary>
        /// <param name="inUnitNo">カセットID</param>
        /// <param name="inStatus">カセット状態</param>
        /// <param name="inDenomiType">装置の金種構造体</param>
        public void putData(int inUnitNo, int inStatus, DenominationType[] inDenomiType) {
            this.mUnitNo = inUnitNo;
            this.mStatus = inStatus;

            // Same rule as Cash.putData: it walks the stored count and needs at least that many
            // inputs. Unit number and status are set even when the count is 0.
            for (int i = 0; i < this.mDenomiNum; i++) {

                this.mDenom[i].putData(inDenomiType[i]);
            }
        }
    }

    /// <summary>
    /// カセット情報データ構造体
    /// </summary>
    public class CashUnits {
        private CashUnit[] mClsCashUnit; // カセット情報
        private int mDevid;              // 入出金機ID


        /// <summary>
        /// カセット情報
        /// </summary>
        public CashUnit[] ClsCashUnit {
            get { return mClsCashUnit; }
            set { mClsCashUnit = value; }
        }

        /// <summary>
        /// 入出金機ID
        /// </summary>
        public int Devid {
            get { return mDevid; }
            set { mDevid = value; }
        }

        /// <summary>
        /// 初期化
        /// </summary>
        public void initialize(int inLength) {
            // Devid -1 matches neither 1 nor 2, so an initialized CashUnits counts as neither
            // device. The CashUnit objects are created but not initialized, so their Denom stays
            // null and DenomiNum stays 0 until each one's initialize runs.
            this.mDevid = -1;
            this.mClsCashUnit =  new CashUnit[inLength];

            for (int i = 0; i < inLength; i++) {
                this.mClsCashUnit[i] = new CashUnit();
            }
        }


    }

    /// <summary>
    /// 紙幣入出金機在高情報構造体
    /// </summary>
    public class DepositCount {
        /// <summary>
        /// Static and shared; it stays null until initialize runs and again after clear.
        /// </summary>
        private static Denomination[] mDenom;

        /// <summary>
        /// 内部変数
        /// </summary>
        public static Denomination[] Denom {
            get { return mDenom; }
            set { mDenom = value; }
        }

        /// <summary>
        /// Builds inDenomiNum blank Denomination entries, replacing any earlier array.
        /// </summary>
        public static void initialize(int inDenomiNum) {
            mDenom = new Denomination[inDenomiNum];

            for (int i = 0; i < inDenomiNum; i++) {
                mDenom[i] = new Denomination();
                mDenom[i].initialize();
            }
        }

        /// <summary>
        /// Drops the array; readers of Denom get null until initialize runs again.
        /// </summary>
        public static void clear() {
            mDenom = null;
        }
    }

}
