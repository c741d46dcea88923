namespace POSStandard.Properties {
    using System;
    
    
    /// <summary>
    ///   これはコードによって生成された厳密に型指定されたリソース クラスです。
    ///   ResGen または Visual Studio のようなツールを使用して .ResX ファイルから生成された厳密に型指定されたリソース クラスです。
    ///   メンバーを追加または削除するには、プロジェクトから .ResX ファイルを編集してから、
    ///   リソース コンパイラを再実行して .resx を再生成してください。
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    public class Resources {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resources() {
        }
        
        /// <summary>
        ///   このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("POSStandard.Properties.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        ///   現在のスレッドの CurrentUICulture プロパティをオーバーライドし、すべての
        ///   このクラスを使用したリソース参照の型付き参照。
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }
        
        /// <summary>
        ///   ADMIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ADMIN {
            get {
                return ResourceManager.GetString("ADMIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_DEPOSIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_DEPOSIT {
            get {
                return ResourceManager.GetString("ALERT_DEPOSIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_INPUT_NUMBER に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_INPUT_NUMBER {
            get {
                return ResourceManager.GetString("ALERT_INPUT_NUMBER", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_NOITEM_FOUND に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_NOITEM_FOUND {
            get {
                return ResourceManager.GetString("ALERT_NOITEM_FOUND", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_OVER_AMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_OVER_AMOUNT {
            get {
                return ResourceManager.GetString("ALERT_OVER_AMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_OVER_NUMBER に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_OVER_NUMBER {
            get {
                return ResourceManager.GetString("ALERT_OVER_NUMBER", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_PASSWORD に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_PASSWORD {
            get {
                return ResourceManager.GetString("ALERT_PASSWORD", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_QUANTITY_ZERO に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_QUANTITY_ZERO {
            get {
                return ResourceManager.GetString("ALERT_QUANTITY_ZERO", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_SALES_ZERO に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_SALES_ZERO {
            get {
                return ResourceManager.GetString("ALERT_SALES_ZERO", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_SELECT_ITEM に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_SELECT_ITEM {
            get {
                return ResourceManager.GetString("ALERT_SELECT_ITEM", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_USERID に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_USERID {
            get {
                return ResourceManager.GetString("ALERT_USERID", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_USERINFO に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_USERINFO {
            get {
                return ResourceManager.GetString("ALERT_USERINFO", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALERT_ZERO_SALES に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALERT_ZERO_SALES {
            get {
                return ResourceManager.GetString("ALERT_ZERO_SALES", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ALL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ALL {
            get {
                return ResourceManager.GetString("ALL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   AMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string AMOUNT {
            get {
                return ResourceManager.GetString("AMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        /// </summary>
        public static System.Drawing.Bitmap an_gu_process {
            get {
                object obj = ResourceManager.GetObject("an_gu_process", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        /// <summary>
        ///   BACK に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string BACK {
            get {
                return ResourceManager.GetString("BACK", resourceCulture);
            }
        }
        
        /// <summary>
        ///   BARCODE_INPUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string BARCODE_INPUT {
            get {
                return ResourceManager.GetString("BARCODE_INPUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   BARCODE_MODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string BARCODE_MODE {
            get {
                return ResourceManager.GetString("BARCODE_MODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   BBX_IDLE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string BBX_IDLE {
            get {
                return ResourceManager.GetString("BBX_IDLE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   BILLUNIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string BILLUNIT {
            get {
                return ResourceManager.GetString("BILLUNIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   BILLUNITMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string BILLUNITMSG {
            get {
                return ResourceManager.GetString("BILLUNITMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CANCEL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CANCEL {
            get {
                return ResourceManager.GetString("CANCEL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CANNOT_CASHOUT_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CANNOT_CASHOUT_MSG {
            get {
                return ResourceManager.GetString("CANNOT_CASHOUT_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CASHIN_AMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CASHIN_AMOUNT {
            get {
                return ResourceManager.GetString("CASHIN_AMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CASHOUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CASHOUT {
            get {
                return ResourceManager.GetString("CASHOUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CHANGE_AMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CHANGE_AMOUNT {
            get {
                return ResourceManager.GetString("CHANGE_AMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CHARGE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CHARGE {
            get {
                return ResourceManager.GetString("CHARGE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CHARGECOLLECT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CHARGECOLLECT {
            get {
                return ResourceManager.GetString("CHARGECOLLECT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CI10B に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CI10B {
            get {
                return ResourceManager.GetString("CI10B", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CI10C に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CI10C {
            get {
                return ResourceManager.GetString("CI10C", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CLOSE_EXIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CLOSE_EXIT {
            get {
                return ResourceManager.GetString("CLOSE_EXIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CODE {
            get {
                return ResourceManager.GetString("CODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COFB に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COFB {
            get {
                return ResourceManager.GetString("COFB", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COIN_COLLECT_TO に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COIN_COLLECT_TO {
            get {
                return ResourceManager.GetString("COIN_COLLECT_TO", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COINS に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COINS {
            get {
                return ResourceManager.GetString("COINS", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COINUNIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COINUNIT {
            get {
                return ResourceManager.GetString("COINUNIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COINUNITMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COINUNITMSG {
            get {
                return ResourceManager.GetString("COINUNITMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECT {
            get {
                return ResourceManager.GetString("COLLECT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECT_DESTINATION に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECT_DESTINATION {
            get {
                return ResourceManager.GetString("COLLECT_DESTINATION", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECT_IF_CASSETTE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECT_IF_CASSETTE {
            get {
                return ResourceManager.GetString("COLLECT_IF_CASSETTE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECTALLMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECTALLMSG {
            get {
                return ResourceManager.GetString("COLLECTALLMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECTAMOUNTMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECTAMOUNTMSG {
            get {
                return ResourceManager.GetString("COLLECTAMOUNTMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECTION_CASSETTE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECTION_CASSETTE {
            get {
                return ResourceManager.GetString("COLLECTION_CASSETTE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECTNUMBERMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECTNUMBERMSG {
            get {
                return ResourceManager.GetString("COLLECTNUMBERMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   COLLECTRESTMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string COLLECTRESTMSG {
            get {
                return ResourceManager.GetString("COLLECTRESTMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   CURRENCY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string CURRENCY {
            get {
                return ResourceManager.GetString("CURRENCY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DATE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DATE {
            get {
                return ResourceManager.GetString("DATE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DEPOSIT_AMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DEPOSIT_AMOUNT {
            get {
                return ResourceManager.GetString("DEPOSIT_AMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DEPOSIT_TOTAL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DEPOSIT_TOTAL {
            get {
                return ResourceManager.GetString("DEPOSIT_TOTAL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DEVICE_IDLE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DEVICE_IDLE {
            get {
                return ResourceManager.GetString("DEVICE_IDLE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DIFFERENCE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DIFFERENCE {
            get {
                return ResourceManager.GetString("DIFFERENCE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DIRECT_MODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DIRECT_MODE {
            get {
                return ResourceManager.GetString("DIRECT_MODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DISPENSABLEAMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DISPENSABLEAMOUNT {
            get {
                return ResourceManager.GetString("DISPENSABLEAMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   DISPENSE_AMOUNT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string DISPENSE_AMOUNT {
            get {
                return ResourceManager.GetString("DISPENSE_AMOUNT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ENABLE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ENABLE {
            get {
                return ResourceManager.GetString("ENABLE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   END に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string END {
            get {
                return ResourceManager.GetString("END", resourceCulture);
            }
        }
        
        /// <summary>
        ///   END_EXCHANGE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string END_EXCHANGE {
            get {
                return ResourceManager.GetString("END_EXCHANGE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   END_REFILL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string END_REFILL {
            get {
                return ResourceManager.GetString("END_REFILL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   END_REPORT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string END_REPORT {
            get {
                return ResourceManager.GetString("END_REPORT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CANCELCASHIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CANCELCASHIN {
            get {
                return ResourceManager.GetString("ERROR_CANCELCASHIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CANCELCASHIN_COMPLETE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CANCELCASHIN_COMPLETE {
            get {
                return ResourceManager.GetString("ERROR_CANCELCASHIN_COMPLETE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CASHOUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CASHOUT {
            get {
                return ResourceManager.GetString("ERROR_CASHOUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CHANGE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CHANGE {
            get {
                return ResourceManager.GetString("ERROR_CHANGE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CLOSE_EXIT_COVER に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CLOSE_EXIT_COVER {
            get {
                return ResourceManager.GetString("ERROR_CLOSE_EXIT_COVER", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CODE {
            get {
                return ResourceManager.GetString("ERROR_CODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_COLLECT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_COLLECT {
            get {
                return ResourceManager.GetString("ERROR_COLLECT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_CURRENCY_EMPTY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_CURRENCY_EMPTY {
            get {
                return ResourceManager.GetString("ERROR_CURRENCY_EMPTY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_DURING_HEARTBEAT_LOST に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_DURING_HEARTBEAT_LOST {
            get {
                return ResourceManager.GetString("ERROR_DURING_HEARTBEAT_LOST", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_END_REFILL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_END_REFILL {
            get {
                return ResourceManager.GetString("ERROR_END_REFILL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_END_REPLENISHMENT_FROM_CASSETTE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_END_REPLENISHMENT_FROM_CASSETTE {
            get {
                return ResourceManager.GetString("ERROR_END_REPLENISHMENT_FROM_CASSETTE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_END_REPLENISHMENT_FROM_ENTRANCE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_END_REPLENISHMENT_FROM_ENTRANCE {
            get {
                return ResourceManager.GetString("ERROR_END_REPLENISHMENT_FROM_ENTRANCE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_ENDCASHIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_ENDCASHIN {
            get {
                return ResourceManager.GetString("ERROR_ENDCASHIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_EXCHANGE_FORMAT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_EXCHANGE_FORMAT {
            get {
                return ResourceManager.GetString("ERROR_EXCHANGE_FORMAT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_EXCHANGE_NOT_MATCH に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_EXCHANGE_NOT_MATCH {
            get {
                return ResourceManager.GetString("ERROR_EXCHANGE_NOT_MATCH", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_EXCHANGE_RATE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_EXCHANGE_RATE {
            get {
                return ResourceManager.GetString("ERROR_EXCHANGE_RATE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_GETSTATUS に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_GETSTATUS {
            get {
                return ResourceManager.GetString("ERROR_GETSTATUS", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_INVENTORY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_INVENTORY {
            get {
                return ResourceManager.GetString("ERROR_INVENTORY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_IP_FORMAT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_IP_FORMAT {
            get {
                return ResourceManager.GetString("ERROR_IP_FORMAT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_LOADED に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_LOADED {
            get {
                return ResourceManager.GetString("ERROR_LOADED", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_LOCK_UNIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_LOCK_UNIT {
            get {
                return ResourceManager.GetString("ERROR_LOCK_UNIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_MANUALCASHIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_MANUALCASHIN {
            get {
                return ResourceManager.GetString("ERROR_MANUALCASHIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_OPEN_EXIT_COVER に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_OPEN_EXIT_COVER {
            get {
                return ResourceManager.GetString("ERROR_OPEN_EXIT_COVER", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_OPERATION_INCOMPLETE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_OPERATION_INCOMPLETE {
            get {
                return ResourceManager.GetString("ERROR_OPERATION_INCOMPLETE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_POWERCONTROL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_POWERCONTROL {
            get {
                return ResourceManager.GetString("ERROR_POWERCONTROL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_PRINT_RECEIPT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_PRINT_RECEIPT {
            get {
                return ResourceManager.GetString("ERROR_PRINT_RECEIPT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_RECEIVE_HEARTBEAT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_RECEIVE_HEARTBEAT {
            get {
                return ResourceManager.GetString("ERROR_RECEIVE_HEARTBEAT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_REFILL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_REFILL {
            get {
                return ResourceManager.GetString("ERROR_REFILL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_REFRESHSALES に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_REFRESHSALES {
            get {
                return ResourceManager.GetString("ERROR_REFRESHSALES", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_REGISTEREVENT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_REGISTEREVENT {
            get {
                return ResourceManager.GetString("ERROR_REGISTEREVENT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_REPLENISHMENT_FROM_ENTRANCE_CANCEL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_REPLENISHMENT_FROM_ENTRANCE_CANCEL {
            get {
                return ResourceManager.GetString("ERROR_REPLENISHMENT_FROM_ENTRANCE_CANCEL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_REPORT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_REPORT {
            get {
                return ResourceManager.GetString("ERROR_REPORT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_REPORT_PRINT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_REPORT_PRINT {
            get {
                return ResourceManager.GetString("ERROR_REPORT_PRINT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_RESET に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_RESET {
            get {
                return ResourceManager.GetString("ERROR_RESET", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_START_REPLENISHMENT_FROM_CASSETTE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_START_REPLENISHMENT_FROM_CASSETTE {
            get {
                return ResourceManager.GetString("ERROR_START_REPLENISHMENT_FROM_CASSETTE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_START_REPLENISHMENT_FROM_ENTRANCE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_START_REPLENISHMENT_FROM_ENTRANCE {
            get {
                return ResourceManager.GetString("ERROR_START_REPLENISHMENT_FROM_ENTRANCE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_STARTCASHIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_STARTCASHIN {
            get {
                return ResourceManager.GetString("ERROR_STARTCASHIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_TIMEOUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_TIMEOUT {
            get {
                return ResourceManager.GetString("ERROR_TIMEOUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_TIMEOUT_PROCESS に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_TIMEOUT_PROCESS {
            get {
                return ResourceManager.GetString("ERROR_TIMEOUT_PROCESS", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_UNLOCK_SAFEDOOR に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_UNLOCK_SAFEDOOR {
            get {
                return ResourceManager.GetString("ERROR_UNLOCK_SAFEDOOR", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_UNLOCK_UNIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_UNLOCK_UNIT {
            get {
                return ResourceManager.GetString("ERROR_UNLOCK_UNIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ERROR_UNREGISTEREVENT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ERROR_UNREGISTEREVENT {
            get {
                return ResourceManager.GetString("ERROR_UNREGISTEREVENT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   EXCEL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string EXCEL {
            get {
                return ResourceManager.GetString("EXCEL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   EXCEPTION_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string EXCEPTION_MSG {
            get {
                return ResourceManager.GetString("EXCEPTION_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   EXCHANGE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string EXCHANGE {
            get {
                return ResourceManager.GetString("EXCHANGE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   EXCHANGE_RATE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string EXCHANGE_RATE {
            get {
                return ResourceManager.GetString("EXCHANGE_RATE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   EXIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string EXIT {
            get {
                return ResourceManager.GetString("EXIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   EXITMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string EXITMSG {
            get {
                return ResourceManager.GetString("EXITMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   FCC に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string FCC {
            get {
                return ResourceManager.GetString("FCC", resourceCulture);
            }
        }
        
        /// <summary>
        ///   FCC_IP_ADDRESS に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string FCC_IP_ADDRESS {
            get {
                return ResourceManager.GetString("FCC_IP_ADDRESS", resourceCulture);
            }
        }
        
        /// <summary>
        ///   FILEPATH に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string FILEPATH {
            get {
                return ResourceManager.GetString("FILEPATH", resourceCulture);
            }
        }
        
        /// <summary>
        ///   FINAL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string FINAL {
            get {
                return ResourceManager.GetString("FINAL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   FUNCTION に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string FUNCTION {
            get {
                return ResourceManager.GetString("FUNCTION", resourceCulture);
            }
        }
        
        /// <summary>
        ///   INVENTORY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string INVENTORY {
            get {
                return ResourceManager.GetString("INVENTORY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ITEM に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ITEM {
            get {
                return ResourceManager.GetString("ITEM", resourceCulture);
            }
        }
        
        /// <summary>
        ///   ITEM_MODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string ITEM_MODE {
            get {
                return ResourceManager.GetString("ITEM_MODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   LOCK_SAFEDOOR に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string LOCK_SAFEDOOR {
            get {
                return ResourceManager.GetString("LOCK_SAFEDOOR", resourceCulture);
            }
        }
        
        /// <summary>
        ///   LOCK_UNLOCK_SAFEDOOR に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string LOCK_UNLOCK_SAFEDOOR {
            get {
                return ResourceManager.GetString("LOCK_UNLOCK_SAFEDOOR", resourceCulture);
            }
        }
        
        /// <summary>
        ///   LOCKUNITINFO に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string LOCKUNITINFO {
            get {
                return ResourceManager.GetString("LOCKUNITINFO", resourceCulture);
            }
        }
        
        /// <summary>
        ///   LOGIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string LOGIN {
            get {
                return ResourceManager.GetString("LOGIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   MAIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string MAIN {
            get {
                return ResourceManager.GetString("MAIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   MAIN_CURRENCY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string MAIN_CURRENCY {
            get {
                return ResourceManager.GetString("MAIN_CURRENCY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   MAINTENANCE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string MAINTENANCE {
            get {
                return ResourceManager.GetString("MAINTENANCE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   MANUALCASHIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string MANUALCASHIN {
            get {
                return ResourceManager.GetString("MANUALCASHIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   MANUALINPUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string MANUALINPUT {
            get {
                return ResourceManager.GetString("MANUALINPUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   MODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string MODE {
            get {
                return ResourceManager.GetString("MODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   NAME に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string NAME {
            get {
                return ResourceManager.GetString("NAME", resourceCulture);
            }
        }
        
        /// <summary>
        ///   NOTES に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string NOTES {
            get {
                return ResourceManager.GetString("NOTES", resourceCulture);
            }
        }
        
        /// <summary>
        ///   NUMBER に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string NUMBER {
            get {
                return ResourceManager.GetString("NUMBER", resourceCulture);
            }
        }
        
        /// <summary>
        ///   OK に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string OK {
            get {
                return ResourceManager.GetString("OK", resourceCulture);
            }
        }
        
        /// <summary>
        ///   OPEN_EXIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string OPEN_EXIT {
            get {
                return ResourceManager.GetString("OPEN_EXIT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   OPENEXITMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string OPENEXITMSG {
            get {
                return ResourceManager.GetString("OPENEXITMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   OTHERS に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string OTHERS {
            get {
                return ResourceManager.GetString("OTHERS", resourceCulture);
            }
        }
        
        /// <summary>
        ///   PASSWORD に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string PASSWORD {
            get {
                return ResourceManager.GetString("PASSWORD", resourceCulture);
            }
        }
        
        /// <summary>
        ///   POS_IP_ADDRESS に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string POS_IP_ADDRESS {
            get {
                return ResourceManager.GetString("POS_IP_ADDRESS", resourceCulture);
            }
        }
        
        /// <summary>
        ///   PRINTER に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string PRINTER {
            get {
                return ResourceManager.GetString("PRINTER", resourceCulture);
            }
        }
        
        /// <summary>
        ///   PRINTMODE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string PRINTMODE {
            get {
                return ResourceManager.GetString("PRINTMODE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   QUANTITY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string QUANTITY {
            get {
                return ResourceManager.GetString("QUANTITY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RATE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RATE {
            get {
                return ResourceManager.GetString("RATE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   REASON に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string REASON {
            get {
                return ResourceManager.GetString("REASON", resourceCulture);
            }
        }
        
        /// <summary>
        ///   REBOOT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string REBOOT {
            get {
                return ResourceManager.GetString("REBOOT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   REFILL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string REFILL {
            get {
                return ResourceManager.GetString("REFILL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   REFILLMSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string REFILLMSG {
            get {
                return ResourceManager.GetString("REFILLMSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   REPORT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string REPORT {
            get {
                return ResourceManager.GetString("REPORT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESET に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESET {
            get {
                return ResourceManager.GetString("RESET", resourceCulture);
            }
        }
        
        /// <summary>
        ///   REST に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string REST {
            get {
                return ResourceManager.GetString("REST", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_1_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_1_MSG {
            get {
                return ResourceManager.GetString("RESULT_1_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_10_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_10_MSG {
            get {
                return ResourceManager.GetString("RESULT_10_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_10_MSG_CANCEL_CASHIN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_10_MSG_CANCEL_CASHIN {
            get {
                return ResourceManager.GetString("RESULT_10_MSG_CANCEL_CASHIN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_10_MSG_CASHOUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_10_MSG_CASHOUT {
            get {
                return ResourceManager.GetString("RESULT_10_MSG_CASHOUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_10_MSG_CHANGE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_10_MSG_CHANGE {
            get {
                return ResourceManager.GetString("RESULT_10_MSG_CHANGE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_100_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_100_MSG {
            get {
                return ResourceManager.GetString("RESULT_100_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_11_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_11_MSG {
            get {
                return ResourceManager.GetString("RESULT_11_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_12_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_12_MSG {
            get {
                return ResourceManager.GetString("RESULT_12_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_13_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_13_MSG {
            get {
                return ResourceManager.GetString("RESULT_13_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_15_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_15_MSG {
            get {
                return ResourceManager.GetString("RESULT_15_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_16_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_16_MSG {
            get {
                return ResourceManager.GetString("RESULT_16_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_17_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_17_MSG {
            get {
                return ResourceManager.GetString("RESULT_17_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_2_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_2_MSG {
            get {
                return ResourceManager.GetString("RESULT_2_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_20_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_20_MSG {
            get {
                return ResourceManager.GetString("RESULT_20_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_21_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_21_MSG {
            get {
                return ResourceManager.GetString("RESULT_21_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_22_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_22_MSG {
            get {
                return ResourceManager.GetString("RESULT_22_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_26_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_26_MSG {
            get {
                return ResourceManager.GetString("RESULT_26_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_3_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_3_MSG {
            get {
                return ResourceManager.GetString("RESULT_3_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_32_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_32_MSG {
            get {
                return ResourceManager.GetString("RESULT_32_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_33_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_33_MSG {
            get {
                return ResourceManager.GetString("RESULT_33_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_34_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_34_MSG {
            get {
                return ResourceManager.GetString("RESULT_34_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_35_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_35_MSG {
            get {
                return ResourceManager.GetString("RESULT_35_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_36_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_36_MSG {
            get {
                return ResourceManager.GetString("RESULT_36_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_4_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_4_MSG {
            get {
                return ResourceManager.GetString("RESULT_4_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_40_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_40_MSG {
            get {
                return ResourceManager.GetString("RESULT_40_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_43_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_43_MSG {
            get {
                return ResourceManager.GetString("RESULT_43_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_5_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_5_MSG {
            get {
                return ResourceManager.GetString("RESULT_5_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_6_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_6_MSG {
            get {
                return ResourceManager.GetString("RESULT_6_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_9_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_9_MSG {
            get {
                return ResourceManager.GetString("RESULT_9_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_98_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_98_MSG {
            get {
                return ResourceManager.GetString("RESULT_98_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_99_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_99_MSG {
            get {
                return ResourceManager.GetString("RESULT_99_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   RESULT_UNKNOWN_MSG に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string RESULT_UNKNOWN_MSG {
            get {
                return ResourceManager.GetString("RESULT_UNKNOWN_MSG", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SALES_TOTAL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SALES_TOTAL {
            get {
                return ResourceManager.GetString("SALES_TOTAL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SET に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SET {
            get {
                return ResourceManager.GetString("SET", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SETMANUAL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SETMANUAL {
            get {
                return ResourceManager.GetString("SETMANUAL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SHUTDOWN に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SHUTDOWN {
            get {
                return ResourceManager.GetString("SHUTDOWN", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SPLIT_CASHOUT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SPLIT_CASHOUT {
            get {
                return ResourceManager.GetString("SPLIT_CASHOUT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   START に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string START {
            get {
                return ResourceManager.GetString("START", resourceCulture);
            }
        }
        
        /// <summary>
        ///   STORE に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string STORE {
            get {
                return ResourceManager.GetString("STORE", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SUB に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SUB {
            get {
                return ResourceManager.GetString("SUB", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SUB_CURRENCY に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SUB_CURRENCY {
            get {
                return ResourceManager.GetString("SUB_CURRENCY", resourceCulture);
            }
        }
        
        /// <summary>
        ///   SUBTOTAL に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string SUBTOTAL {
            get {
                return ResourceManager.GetString("SUBTOTAL", resourceCulture);
            }
        }
        
        /// <summary>
        ///   TRANSACTION に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string TRANSACTION {
            get {
                return ResourceManager.GetString("TRANSACTION", resourceCulture);
            }
        }
        
        /// <summary>
        ///   TRANSPORT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string TRANSPORT {
            get {
                return ResourceManager.GetString("TRANSPORT", resourceCulture);
            }
        }
        
        /// <summary>
        ///   UNLOCK_SAFEDOOR に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string UNLOCK_SAFEDOOR {
            get {
                return ResourceManager.GetString("UNLOCK_SAFEDOOR", resourceCulture);
            }
        }
        
        /// <summary>
        ///   USERID に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string USERID {
            get {
                return ResourceManager.GetString("USERID", resourceCulture);
            }
        }
        
        /// <summary>
        ///   型 System.Drawing.Bitmap のローカライズされたリソースを検索します。
        /// </summary>
        public static System.Drawing.Bitmap va_NoImage {
            get {
                object obj = ResourceManager.GetObject("va_NoImage", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        /// <summary>
        ///   WARN_COLLECT_EXIT に類似した型 System.String のローカライズされた文字列を検索します。
        /// </summary>
        public static string WARN_COLLECT_EXIT {
            get {
                return ResourceManager.GetString("WARN_COLLECT_EXIT", resourceCulture);
            }
        }
    }
}
