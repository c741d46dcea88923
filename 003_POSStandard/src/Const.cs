/*
 * Gathers the application's fixed values into one internal static class, with nested static
 * classes grouping them by topic. The topics include timeouts, button colors, device and unit
 * status codes, stacker and cassette unit numbers, device event names, result codes, culture and
 * currency codes, and report and log file names. Most members are compile-time constants, which
 * the compiler writes directly into each place that uses them. The button colors are static
 * readonly fields instead, because a Color cannot be a constant; they are set once when their
 * nested class is first used. There are no methods and no mutable state, so no call order applies.
 * Several groups reuse the same numbers: the RBW-100, RCW-100 and RZ100 unit numbers all start at
 * 4043, so a unit number only has meaning together with the device it came from.
 */
using System.Diagnostics;
using System.Reflection;
using System.Net.Sockets;
using System.Drawing;

namespace POSStandard {
    //編集不可属性
    internal static class Const
    {
        /// <summary>
        /// Holds the same culture name as Culture.USA, in the language-region form that .NET
        /// culture names use. The two are separate constants, so changing one leaves the other as
        /// it is.
        /// </summary>
        public const string CULTURECODE = "en-US";

        //SOAP通信倍長時間(ミリ秒）
        public const int TIMEOUT_SOAP = 20000;

        //Sessionゲット間隔（秒）
        public const int TIME_SLEEP = 100;

        //スレッドを終了するまでの時間（ミリ秒）
        public const int TIMEOUT_THREAD_END = 20000;

        //紙幣取扱金種数
        public const int NOTE_NUM = 8;

        //マニュアル投入数
        public const int MANUAL_NUM = 5;

        //ボタンカラー
        public static class ButtonColors
        {
            //ボタン無効色
            public readonly static Color DISABLE = System.Drawing.SystemColors.Control;
            //Process画面
            public static class Process
            {
                //ボタン色（開始）
                public readonly static Color START = Color.FromArgb(108, 154, 235);
                //ボタン色
                public readonly static Color MODE = Color.RoyalBlue;
                //ボタン色
                public readonly static Color SUBTOTAL = Color.FromArgb(5, 64, 161);
                //ボタン色
                public readonly static Color FINAL = Color.FromArgb(4, 59, 112);
                //ボタン色
                public readonly static Color CANCEL = Color.FromArgb(49, 106, 197);
                //ボタン色（テンキー）
                public readonly static Color NUMKEY = System.Drawing.Color.LightSlateGray;
                //ボタン色（通貨変更）
                public readonly static Color MENU = System.Drawing.Color.LightSteelBlue;
                //ボタン色（両替）
                public readonly static Color EXCHANGE = System.Drawing.Color.Aquamarine;
            }
            //Exchange画面
            public static class Exchange
            {
                //ボタン色（テンキー）
                public readonly static Color NUMKEY = System.Drawing.Color.Aquamarine;
                //ボタン色（その他）
                public readonly static Color OTHER = System.Drawing.Color.Aquamarine;
            }
            //Collect画面
            public static class CashoutCollect
            {
                //ボタン色（テンキー）
                public readonly static Color NUMKEY = System.Drawing.Color.Aquamarine;
                //ボタン色（その他）
                public readonly static Color OTHER = System.Drawing.Color.Aquamarine;
            }
        }

        //ボタン押下時の戻る前画面
        public static class Back
        {
            //メインメニュー
            public const int MENU = 0;
            //ログイン
            public const int LOGIN = 1;
        }

        //金額種類
        public static class CashAmount
        {
            //紙幣
            public const int FVBASE_BILL = 1;
            //硬貨
            public const int FVBASE_COIN = 2;
        }

        //処理の種類
        public static class CashType
        {
            //入金
            public const int CASH_IN = 1;
            //出金
            public const int CASH_OUT = 2;
            //投入金種制御のオプション
            public const int DENOMI_CONTROL = 5;
            //入出金時の投入金種指定
            public const int PAYMENT_DENOMI = 6;
            //出金時の課金カセット優先払出
            public const int CASH_OUT_COFB = 8;
            //出金時のミックス払出
            public const int CASH_OUT_MIX = 9;
            //IF型カセットの使用
            public const int IF_CASSETTE = 10;
        }

        //金種別ステータス
        public static class CashUnitStatus
        {
            //空
            public const int Empty = 0;
            //45％以下
            public const int LOW = 1;
            //通常状態
            public const int EXIST = 2;
            //90％以上
            public const int NEARFULL = 3;
            //100％
            public const int FULL = 4;
        }

        //出金画面の入力制限の定数
        public static class CashoutMax
        {
            //数量入力時の最大長
            public const int NUMBER_MAX_LENGTH = 4;
            //金額入力時の最大値
            public const double CASHOUT_AMOUNT_MAX = 10000000;
            //金額小数部入力制限
            public const double DECIMAL_PART_MAX_LENGTH = 2;
        }

        //釣銭準備の入力制限の定数
        public static class ChangeMax
        {
            //数量入力時の最大長
            public const int ITEM_MAX_LENGTH = 4;
            //コードの最大長
            public const int CODE_MAX_LENGTH = 15;
            //手動入力時の最大値
            public const double MANUAL_INPUT_MAX = 10000000;
            //マニュアル投入時の最大値
            public const double MANUAL_CASHIN_MAX = 10000000;
        }

        //釣銭準備のモード値
        public static class ChangeMode
        {
            //登録なし（0円）
            public const int DIRECT = 0;
            //数量写像
            public const int ITEM = 1;
            //コード写像
            public const int CODE = 2;
            //手動入力
            public const int MANUAL = 3;

        }

        //回収設定で初期値とする回収/補充オプション
        public static class Collect
        {
            //カセットへ払出
            public const int OPTION_TYPE_CASSETTE = 0;

            //出金口へ払出
            public const int OPTION_TYPE_EXITSLOT = 1;

            //部分回収 現金
            public const int PARTIAL_TYPE_CASH = 1;

            //部分回収 ファイル
            public const int PARTIAL_TYPE_FILE = 2;

            //ミックス払出OFF
            public const int MIX_TYPE_OFF = 0;

            //ミックス払出ON
            public const int MIX_TYPE_ON = 1;
        }

        //回収フラグ
        public static class CollectFlag
        {
            //全部回収
            public const int ALL = 0;

            //枚数指定
            public const int NUMBER = 1;

            //金額指定
            public const int AMOUNT = 2;

            //残部回収（全枚数）
            public const int REST = 3;
        }

        //IF型カセット集金機能
        public static class CollectIFCassette
        {
            //部分回収時の課金カセット回収処理なし
            public const int NOT_COLLECT = 0;

            //IF型カセット回収あり
            public const int COLLECT = 1;
        }

        //言語
        public static class Culture
        {
            //米国
            public const string USA = "en-US";

            //日本
            public const string JPN = "ja-JP";

            //ウクライナ
            public const string UKR = "uk-UA";

            //英国
            public const string GBR = "en-GB";

            //タイ
            public const string THA = "th-TH";

            //ロシア
            public const string RUS = "ru-RU";
        }

        //通貨
        public static class Currency
        {
            //アメリカ
            public const string USD = "USD";

            //日本
            public const string JPY = "JPY";

            //ウクライナ
            public const string UAH = "UAH";
            
            //ヨーロッパ
            public const string EUR = "EUR";

            //イギリス
            public const string GBP = "GBP";

            //ロシア
            public const string RUB = "RUB";
        }

        //入金動作モード
        public static class DepositMode
        {
            //入金モード
            public const string DEPOSIT = "Deposit";
            //計数モード
            public const string COUNT = "Count";
        }

        //RBWデバイスステータス
        public static class DevStatus
        {
            //初期化中
            public const string INITIALIZE = "0";
            //アイドル
            public const string IDLE = "1000";
            //アイドル（入金資金割当あり）※リリース未対応
            public const string IDLE_OCCUPY = "1500";
            //入金背制御中
            public const string DEPOSIT_BUSY = "2000";
            //入金計数中
            public const string DEPOSIT_COUNTING = "2050";
            //入金背制御終了
            public const string DEPOSIT_END = "2055";
            //収納待ち
            public const string WAIT_STORE = "2100";
            //収納中
            public const string STORE_BUSY = "2200";

            //収納終了
            public const string STORE_END = "2300";
            //戻し待ち
            public const string WAIT_RETURN = "2500";
            
            //再計数背制御中
            public const string COUNT_BUSY = "2600";
            //再計数中
            public const string COUNT_COUNTING = "2610";
            //補充中
            public const string REPLENISH_BUSY = "2700";
            //出金背制御中
            public const string DISPENSE_BUSY = "3000";
            //出金待ち
            public const string WAIT_DISPENSE = "3100";
            //再計数中
            public const string REFILL = "4000";
            //補填再計数背制御中
            public const string REFILL_COUNTING = "4050";
            //補充終了中
            public const string REFILL_END = "4055";
            //リセット中
            public const string RESET = "5000";
            //集金中
            public const string COLLECT_BUSY = "6000";
            //照合中
            public const string VERIFY_BUSY = "6500";
            //照合再計数中
            public const string VERIFYCOLLECT_BUSY = "6600";
            //全金種クリア中
            public const string CLEAR_CASH_UNITS = "7000";
            //在高調整中
            public const string INVENTORY_ADJUST = "7100";
            //ファームウェアダウンロード中
            public const string DOWNLOAD_BUSY = "8000";
            //ログ取得中
            public const string LOG_READ_BUSY = "8100";
            //ビジー
            public const string BUSY = "9100";
            //一時エラー
            public const string ERROR = "9200";
            //コマンドエラー
            public const string COM_ERROR = "9300";
            //リセット待ち
            public const string WAIT_FOR_RESET = "9400";
            //コンフィグエラー
            public const string CONFIG_ERROR = "9500";
            //他セッションに占有された状態
            public const string LOCKED_BY_OTHER_SESSION = "50000";
        }

        //デバイスドア識別名
        public static class DeviceDoorId
        {
            //2803 集金扉
            public const int COLLECTION_DOOR = 1;
            //2803 メンテナンス扉
            public const int MAINTENANCE_DOOR = 2;
            //IF型カセットユニット
            public const int COFB_DOOR = 73;
        }

        //デバイス名
        public static class DeviceName
        {
            //RBU-11
            public const string RBU11 = "RBU11";

            //RZ100
            public const string RZ100 = "RZ100";
        }

        //集計報告書の集計対象デバイス
        public static class Devid
        {
            //デバイスIDなし
            public const int NONE = -1;

            //全デバイス集計
            public const int ALL = 0;

            //紙幣部
            public const int BILL = 1;

            //硬貨部
            public const int COIN = 2;
        }

        //イベント名
        public static class EventName
        {
            //扉を開く
            public const string OPEN = "Open";
            //扉を閉める
            public const string CLOSE = "Close";
            //部分回収完了後、扉を開けたときの通知
            public const string WAITFORREMOVING = "WaitForRemoving";
            //引き出しが取り外されたタイミング
            public const string REMOVED = "Removed";
            //デバイス・ステータス更新通知
            public const string DEVICESTATUSCHANGE = "DeviceStatusChange";
            //カセット「枚数」状態（空枚数）
            public const string EMPTY = "Empty";
            //カセット「枚数」状態（45％以下枚数）
            public const string LOW = "Low";
            //カセット「枚数」状態（通常枚数）
            public const string EXIST = "Exist";
            //カセット「枚数」状態（90％以上枚数）
            public const string HIGH = "High";
            //カセット「枚数」状態（100％枚数）
            public const string FULL = "Full";
            //カセット「枚数」状態（無し枚数）
            public const string MISSING = "Missing";
            //入金計数イベント
            public const string DEPOSITCOUNTCHANGE = "DepositCountChange";
            //入金計数モニタイベント
            public const string DEPOSITCOUNTMONITOR = "DepositCountMonitor";
            //補充計数変動の状態の通知
            public const string REPLENISHCOUNTCHANGE = "ReplenishCountChange";
            //デバイスエラー発生
            public const string ERROR = "Error";
            //シャットダウン要求
            public const string POWEROFFONREQUEST = "PowerOffOnRequest";
            /// <summary>
            /// The device event names in this class are plain strings. An incoming event name
            /// matches only if it is spelled exactly the same, including letter case.
            /// </summary>
            public const string DOWNLOADPROGRESS = "DownloadProgress";
            /// <summary>
            /// The spelling and casing here must match the event name exactly as it arrives. For
            /// example, "LogReadProgress" is a different string and would not match this value.
            /// </summary>
            public const string LOGREADPROGRESS = "LogreadProgress";
            /// <summary>
            /// This value is a different string from DEVICESTATUSCHANGE ("DeviceStatusChange"). An
            /// equality check against one of them does not match the other, and neither name is a
            /// prefix of the other.
            /// </summary>
            public const string STATUSCHANGE = "StatusChange";

        }

        //両替で扱える金額の定数
        public static class ExchangeMax
        {
            //両替タブは最大3画面
            public const int EXCHANGE_TAB_MAX = 3;
            //金額ボタンは
            public const int EXCHANGE_BUTTON_MAX = 5;
        }


        //両替
        public static class ExchangeTab
        {
            //両替1
            public const int TAB_ITEM_EXCHANGE1 = 0;
            //両替2
            public const int TAB_ITEM_EXCHANGE2 = 1;
            //両替3
            public const int TAB_ITEM_EXCHANGE3 = 2;
        }

        //ファイル名
        public static class FileName
        {
            //POSStandardのコンフィグファイル名
            public const string CONFIG_FILE = "POSStandard.exe.config";
        }

        //FunctionProgressEndEventArgsリターン値のデバイスL/B識別子
        public static class FullEvent
        {
            //エントランスL/B識別子
            public const int DEV_POS_ID_ENTRANCE = 1;
            //出金口L/B識別子
            public const int DEV_POS_ID_EXIT = 2;
            //エスクローL/B識別子
            public const int DEV_POS_ID_ESCROW = 3;
            //1号機L/B識別子
            public const int DEV_POS_ID_STK1 = 4;
            //2号機L/B識別子
            public const int DEV_POS_ID_STK2 = 5;
            //3号機L/B識別子
            public const int DEV_POS_ID_STK3 = 6;
            //4号機L/B識別子
            public const int DEV_POS_ID_STK4 = 7;
            //5号機L/B識別子
            public const int DEV_POS_ID_STK5 = 8;
            //6号機L/B識別子
            public const int DEV_POS_ID_STK6 = 9;
            //リジェクトボックスL/B識別子
            public const int DEV_POS_ID_REJECT = 17;
        }

        //アプリケーション内部設定
        public static class InternalSetting
        {
            //暗号化キー
            public const string ENCRYPTION_KEY = "ENCRYPTION_KEY_PLACEHOLDER";
        }

        //集計報告書の集計対象
        public static class Inventory
        {
            //全て集計
            public const int TYPE_ALL = 0;

            //デバイスで絞る
            public const int TYPE_DEVICE = 1;

            //残高で絞る
            public const int TYPE_PAY_AMOUNT = 2;

            //投入口搬送庫数で絞る
            public const int TYPE_NUM_STACKER = 3;

            //RBWの集計報告書表示金種制限
            public const int RBW_MAX_DISPLAY_DENOMI = 3;

            //RCWの集計報告書表示金種制限
            public const int RCW_MAX_DISPLAY_DENOMI = 8;
        }

        //在高情報(在高調整)
        public static class InventoryAdjust
        {
            //SetInventoryInfoに渡されるOption.type
            public const int OPTION_TYPE = 1;
        }

        //IpAdderessテキスト化の定数
        public static class IpAdderessMax
        {
            //ip addresの最大文字数
            public const int MAX_LENGTH = 15;
        }

        //ボタンに表示する通貨及び金種イメージのパス
        public static class ItemImagePath
        {
            //通貨のボタンの背景色表示
            public const string BACKCOLOR = @"./res/ItemBackcolorWhite.bmp";
        }

        //Jounalファイル（TransactionLog）出力関係の規約
        public static class Journal
        {
            //Jounalファイルの日本語表示の際の取引名の割当長
            public const int NAME_NUMBER_MAX_LENGTH = 23;
        }

        //ログイン画面の入力制限の定数
        public static class LoginMax
        {
            //ユーザID入力時の最大長
            public const int USERID_MAX_LENGTH = 8;
            //パスワード入力時の最大長
            public const int PASSWORD_MAX_LENGTH = 8;
        }

        //手動で金種設定をする時のタイプ
        public static class ManualCash
        {
            //釣銭補充
            public const int TYPE_CASHIN = 1;
            //手動出金
            public const int TYPE_CASHOUT = 2;
            //金種ボタンで数量入力指定
            public const int FORMAT_DENOMI = 0;
            //金額入力金種自動割当指定
            public const int FORMAT_AMOUNT = 1;
        }

        //手動在高入力
        public static class ManualInventory
        {
            //一般売上金額入力
            public const int TYPE_AMOUNT = 1;
            //ゼロ在高時金種内訳入力
            public const int TYPE_DENOMI = 2;
        }

        //操作パネルの色変更の際のステータス文字列のパーツ値
        public static class Parts
        {
            //RBU-11 客側 
            public const string RBURIGHT = "RBURIGHT";
            // RBU-11 オペレータ側  
            public const string RBULEFT = "RBULEFT";
            // RZ100設定用（客側）
            public const string RIGHT = "RIGHT";
            // RZ100設定用（オペレータ側）
            public const string LEFT = "LEFT";

        }

        //OSシャットダウン制御の値
        public static class PowerControl
        {
            //シャットダウン
            public const int TYPE_SHUTDOWN = 0;

            //再起動
            public const int TYPE_REBOOT = 1;
        }

        //デバイスRBU-11で使用するユニットナンバーの名前
        public static class RBU11UnitNo
        {
            //1号機
            public const int STCK1 = 1;
            //2号機
            public const int STCK2 = 2;
            //3号機
            public const int STCK3 = 3;
            //4号機
            public const int STCK4 = 4;
            //5号機
            public const int STCK5 = 5;
            //6号機
            public const int STCK6 = 6;
        }

        //デバイスRBW-100で使用するユニットナンバーの名前
        public static class RBW100UnitNo
        {
            //1号機
            public const int STCK1 = 4043;
            //2号機
            public const int STCK2 = 4044;
            //3号機
            public const int STCK3 = 4045;
            //カセットボックス１
            public const int CBOXC1 = 4056;
            //カセットボックス２
            public const int CBOXC2 = 4057;
            //カセットボックス３
            public const int CBOXC3 = 4058;
            //カセットボックス４A
            public const int CBOXC4A = 4059;
            //カセットボックス４B
            public const int CBOXC4B = 4060;
            //カセットボックス１＋４B
            public const int STCK1C3C4B = 4061;
            //カセットボックス２＋４B
            public const int STCK2C3C4B = 4062;
            //カセットボックス３＋４B
            public const int STCK3C3C4B = 4063;
            //カセットボックス４B
            public const int CBIN = 4069;
        }

        //デバイスRCM-100で使用するユニットナンバーの名前
        public static class RCW100UnitNo
        {
            //1号機収納庫
            public const int STCK1 = 4043;
            //2号機収納庫
            public const int STCK2 = 4044;
            //3号機収納庫
            public const int STCK3 = 4045;
            //4号機収納庫
            public const int STCK4 = 4046;
            //5号機収納庫
            public const int STCK5 = 4047;
            //6号機収納庫
            public const int STCK6 = 4048;
            //1号機補助収納庫
            public const int STCK7 = 4054;
            //2号機補助収納庫
            public const int STCK8 = 4055;
            //オーバーキャッシュ
            public const int OVERCST = 4084;
            //リジェクトボックス
            public const int MIX = 4165;
        }

        //帳票ファイル名
        public static class REPORT
        {
            //トランザクションログのテンプレートファイル
            public const string TEMPLATETRNAZACTION = "Template_TransactionLog.xml";
            //トランザクションログの出力ファイル
            public const string LOGTRNAZACTION = "TransactionLog.xls";
            //在高ログのテンプレートファイル
            public const string TEMPLATEINVENTORY = "Template_InventoryLog.xml";
            //在高ログの出力ファイル
            public const string LOGINVENTORY = "InventoryLog.xls";
        }

        //デバイスRZ100で使用するユニットナンバーの名前
        public static class RZ100UnitNo
        {
            //1号機
            public const int STCK1 = 4043;

            //2号機
            public const int STCK2 = 4044;

            //3号機
            public const int STCK3 = 4045;

            //4号機
            public const int STCK4 = 4046;

            //5号機
            public const int STCK5 = 4047;

            //6号機
            public const int STCK6 = 4048;

            //7号機
            public const int STCK7 = 4054;

            //8号機
            public const int STCK8 = 4055;

            //カセットボックス１
            public const int C1 = 4056;

            //カセットボックス２
            public const int C2 = 4057;

            //カセットボックス３
            public const int C3 = 4058;

            //カセットボックス４A
            public const int C4A = 4059;

            //カセットボックス４B
            public const int C4B = 4060;
        }

        // 領収書プリンタ関連定数
        public static class Receipt
        {
            //取引データ格納用ファイル
            public const string RECEIPT_DATA_FILE = "ReceiptData.xml";
            //領収書番号格納用ファイル
            public const string RECEIPT_NO_FILE = "ReceiptNo.txt";

            //ポジションプリンタ動作成功
            public const long OPOSPRN_SUCCESS = 0;
            //Statusが異常
            public const long OPOSPRN_ERR_PRN_STATUS_NG = 400;
            //カバーオープン中
            public const long OPOSPRN_SUE_COVER_OPEN = 10011;
            //レシートエンド
            public const long OPOSPRN_SUE_REC_EMPTY = 10024;
        }

        //帳票名
        public static class Report
        {
            //トランザクションレポートのLog出力管理ファイル
            public const string LOGMNGFILE_TRANSACION = "TranLogManager.txt";

            //集金チャージレポートのLog出力管理ファイル
            public const string LOGMNGFILE_COLLECTCHARGE = "CollectChargeManagerFile.txt";

            //トランザクションレポートのLog出力管理ファイル
            public const string LOGNAME_TRANSACION = "TransactionLog";

            //集金チャージレポートのLog出力管理ファイル
            public const string LOGNAME_COLLECTCHARGE = "CollectChargeLog";

            //トランザクションレポートの出力名
            public const string REPORTNAME_TRANSACION = "TransactionReport";

            //集金チャージレポートの出力名
            public const string REPORTNAME_COLLECTCHARGE = "CollectChargeReport";

            //在高レポートの出力名
            public const string REPORTNAME_INVENTRY = "InventryReport";

            //トランザクションレポートのLog出力テンプレートファイル
            public const string TMPFILE_TRANSACION = "Template_TransactionLog.xml";

            //集金チャージレポートのLog出力テンプレートファイル
            public const string TMPFILE_COLLECTCHARGE = "Template_CollectReplenishLog.xml";

            //在高レポートのLog出力テンプレートファイル
            public const string TMPFILE_INVENTORY = "Template_InventoryLog.xml";

            //Transacitonレポート
            public const string REPORTTRAN_TITLE = "Transaction Report";

            //CollectChargeレポート
            public const string REPORTCOLLECTCHARGE_TITLE = "CollectCharge Report";

            //集計レポート
            public const string REPORTINVENTORY_TITLE = "Inventory Report";

            //デバイスIDがRBWのとき、
            public const string DEVICE_ID_OF_RBW = "1";

            //デバイスIDがRCWのとき、
            public const string DEVICE_ID_OF_RCW = "2";
            
            //Denominationにおける通貨の最大件数（紙幣＋硬貨）
            public const int NUMBER_OF_DENOMI_MAX = 11;

            //Denominationにおける紙幣の通貨の最大件数
            public const int NUMBER_OF_BILL_MAX = 3;

            //Denominationにおける硬貨の通貨の最大件数
            public const int NUMBER_OF_COIN_MAX = 8;

            //集金報告書、集計報告書のDenominationにおける金種表示開始列数
            public const int FIRST_COLUMN_OF_DENOMI = 4;
        }

        //リセット
        public static class Reset
        {
            //初回リセット
            public const int TYPE_NORMAL_RESET = 0;

            //リセットボタン押下
            public const int TYPE_ADMIN_RESET = 1;

        }

        //処理結果コード
        public static class ResultCode
        {
            //ユニット関係
            //処理成功
            public const string RESULT_SUCCESS = "0";

            //リトライ（読み取った金種変更検知）
            public const string RESULT_1 = "1";

            //リトライ（読み取った紙葉の判定がしきい値に達していない）
            public const string RESULT_2 = "2";

            //リトライ（ユニット開始ができない：立上げ、または最後のBOXから最初のBOXに戻った際などの特定条件で、紙幣が課金、非課金庫に移っていないにも関わらず）
            public const string RESULT_3 = "3";

            //自動入金処理が中断された（再計数以外）
            public const string RESULT_4 = "4";

            //個数、又は廃棄枚数不足。補充回数不十分
            public const string RESULT_5 = "5";

            //ユニット初期化リトライ失敗（リトライ後に想定が違う紙幣が取扱金種に登録）
            public const string RESULT_6 = "6";

            //紙幣退避モードの自動解除
            public const string RESULT_9 = "9";

            //ユニット取り付けの最後にSetParamの中で処理失敗（一部品納品時はステータスコードの変わり残課金枚数254）
            public const string RESULT_10 = "10";

            //再計数背制御中にエラー発生に伴って処理が途中終了（LEDプレス不良により固引き等。シレンダ等への競合等）
            public const string RESULT_11 = "11";

            //再計数背制御中に一時エラー発生に伴って処理が途中終了（恒久対策とはならない秒詰まりが発生したことのコード）
            public const string RESULT_12 = "12";

            //ビジー中
            public const string RESULT_13 = "13";

            //伸び検知しきい値逸脱検知
            public const string RESULT_15 = "15";

            //搬送ローラ半逸脱検知
            public const string RESULT_16 = "16";

            //リジェクトによるチェンジ入金
            public const string RESULT_17 = "17";

            //投入動作中の入金リジェクト
            public const string RESULT_20 = "20";

            //出金動作中にエラー発生
            public const string RESULT_21 = "21";

            //投入動作中にエラー発生
            public const string RESULT_22 = "22";
            
            //ログ取得処理時リトライ終了
            public const string RESULT_26 = "26";

            //剛性紙幣や異常紙葉の検出リトライ上限
            public const string RESULT_32 = "32";

            //搬送ローラ半逸脱異常紙幣の検出リトライ上限
            public const string RESULT_33 = "33";

            //リジェクトによるチェンジ入金リトライ上限
            public const string RESULT_34 = "34";

            //弾きによるチェンジ入金リトライ上限
            public const string RESULT_35 = "35";

            //払出リトライ上限
            public const string RESULT_36 = "36";

            //必須コンフィグ未設定エラー
            public const string RESULT_40 = "40";

            //RBCW-100 カセット接続異常（存在しないカセットが存在扱いで認識されている状態）
            public const string RESULT_43 = "43";
            //デバイス関係

            //ユニットが占有状態であるためコマンドが実行出来ず
            public const string RESULT_98 = "98";

            //未定義
            public const string RESULT_99 = "99";
            // 100： 他のセッションがオンラインサービスを利用中

            public const string RESULT_100 = "100";
        }

        //セーフドア
        public static class SafedoorStatus
        {
            /// <summary>初期化状態</summary>
            public const int STS_NONE = 0;
            /// <summary>扉ロック状態</summary>
            public const int STS_LOCK = 1;
            /// <summary>扉アンロック状態</summary>
            public const int STS_UNLOCK = 2;
        }

        //SettingItemNameの定数
        public static class SettingItemName
        {
            /// <summary>出金補充画面初期表示通貨</summary>
            public const string MAIN_CURRENCY = "MainCurrency";
            /// <summary>補助通貨入力フォーム有効無効設定</summary>
            public const string IS_ENABLE_SUB_CURRENCY = "IsEnableSubCurrency";
            /// <summary>補助通貨通貨価値</summary>
            public const string SUB_CURRENCY = "SubCurrency";
            /// <summary>交換レート</summary>
            public const string EX_RATE = "ExRate";
            /// <summary>RegisterEvent通知先IPアドレス設定</summary>
            public const string REGISTER_EVENT_IP = "RegisterEventIP";
            /// <summary>Web参照位置設定</summary>
            public const string WEB_REFERENCE_LANTAFEN = "POSStandard_WebReference_LantaFenService";
        }

        /// <summary>
        /// ソケット関連
        /// </summary>
        public static class Socket
        {
            /// <summary>ソケットログ出力処理内のループ回数</summary>
            public const int SOCKET_LOGWRITE_COUNT_MAX = 10;
        }

        //入金・出金メソッド絵ステータスコード
        public static class StatusCode
        {
            /// <summary>0:初期化中</summary>
            public const int INITIALIZING = 0;
            /// <summary>1:アイドル中</summary>
            public const int IDLE = 1;
            /// <summary>2:入出金共通金種更新監視開始</summary>
            public const int AT_STARTING_CHANGE = 2;
            /// <summary>3:入金待ち</summary>
            public const int WAITING_INSERTION_OF_CASH = 3;
            /// <summary>4:入金計数中</summary>
            public const int COUNTING = 4;
            /// <summary>5:出金中</summary>
            public const int DISPENSING = 5;
            /// <summary>6:入金リジェクト金回収待ち</summary>
            public const int WAITING_REMOVAL_OF_CASH_IN_REJECT = 6;
            /// <summary>7:出金リジェクト金回収待ち</summary>
            public const int WAITING_REMOVAL_OF_CASH_OUT_REJECT = 7;
            /// <summary>8:リセット中</summary>
            public const int RESETTING = 8;
            /// <summary>9:釣銭準備キャンセル中</summary>
            public const int CANCELING_OF_CHANGE = 9;
            /// <summary>10:入金額キャンセル中</summary>
            public const int CALCULATING_CHANGE_AMOUNT = 10;
            /// <summary>11:入金キャンセル中</summary>
            public const int CANCELING_DEPOSIT = 11;
            /// <summary>12:集金中</summary>
            public const int COLLECTING = 12;
            /// <summary>13:エラー中</summary>
            public const int ERROR = 13;
            /// <summary>14:ファームウェアアップデート中</summary>
            public const int UPLOAD_FIRMWARE = 14;
            /// <summary>15:ログ取得中</summary>
            public const int READING_LOG = 15;
        }

        /// <summary>
        /// タイマー操作
        /// </summary>
        public static class Timer
        {
            /// <summary>マシンエラー発行タイムアウト時間(秒)</summary>
            public const int MACHINE_ERROR_TIMEOUT = 3;
            /// <summary>ハートビート開始からエラー状態にするまでの時間(秒)</summary>
            public const int HEARTBEAT_TIMEOUT = 60;
        }

        //トランザクションレポート出力用
        public static class TransactionName
        {
            //取引種別：DEPOSIT
            public const string DEPOSIT = "Deposit";

            //取引種別：DISPENSE
            public const string DISPENSE = "Dispense";
        }

        //TR中止資金移動先for両替状態
        public static class TransportDestination
        {
            //IF型カセット
            public const int COFB = 0;

            //払出口（貯留庫）
            public const int EXIT = 1;

        }

        //RBU扉機能制限
        public static class UnlockSafedoor
        {
            //不使用
            public const int TYPE_NONE = 0;

            //2803集金扉
            public const int TYPE_RBW = 1;

            //2804集金扉
            public const int TYPE_RCW = 2;

        }

        //ユーザー権限種別
        public static class UserPower
        {
            //管理者
            public const string ADMIN = "administrator";

            //一般
            public const string USER = "user";

        }
    }
}
