/*
 * Sends requests to a cash-handling device service and hands back the replies through one shared
 * object. Each public ...Operation method fills a request with the ID, sequence number and usually
 * the session ID from UserInformation, then sends it. Synchronous methods return the reply.
 * Asynchronous ones return at once; the matching ...Completed handler wired in the constructor
 * later stores e.Result in a public response holder and raises a Complete... event. OpenOperation
 * has to run before any request that carries a session ID, because it is the only place that
 * session ID is saved. Inventory and status requests use their own client objects, so aborting or
 * timing out one client leaves requests on the others alone.
 */
using System;
using System.Net.Security;
using System.Threading;

using POSStandard.glory.lantafen;
using System.Security.Cryptography.X509Certificates;
using System.Net;

namespace POSStandard
{
    /// <summary>
    /// Shared through Instance, but the constructor is public. Every construction creates three new
    /// clients and replaces the process-wide certificate callback again.
    /// </summary>
    public class WebService
    {
        /// <summary>
        /// Set on the first read of Instance and then reused, so every caller that goes through
        /// Instance shares the same clients, response holders and event subscribers.
        /// </summary>
        private static WebService _instance;
        /// <summary>
        /// Main client for every operation except inventory and status. It is the only client that
        /// setTimeout and abortWebService act on.
        /// </summary>
        LantaFenService clsWebService = new LantaFenService();
        /// <summary>
        /// Separate client used only by InventoryOperation and InventoryOperationSync, so
        /// abortInventoryWebService can stop an inventory request without touching requests on the
        /// main client.
        /// </summary>
        LantaFenService clsWebService_Inventory = new LantaFenService();
        /// <summary>
        /// Separate client used only by GetStatusOperation. It has only the GetStatus completion
        /// wired, and only abortGetStatusWebService aborts it.
        /// </summary>
        LantaFenService clsWebService_GetStatus = new LantaFenService();

        private EventListener clsEventListener = new EventListener();

        /// <summary>
        /// Subscribes each completion handler exactly once, on the client that sends that
        /// operation. Adding a handler again for each request would make one completion run it once
        /// per subscription. The inventory client has only its inventory completion wired and the
        /// status client only its status completion, so an async call of any other kind made on
        /// those clients would reach no handler here.
        /// </summary>
        public WebService()
        {
            // ServerCertificateValidationCallback is a static setting of the .NET request stack.
            // Assigning it replaces any callback set elsewhere in the process and applies to every
            // HTTPS request made through that stack, not only to this class's clients.
            ServicePointManager.ServerCertificateValidationCallback =
                new System.Net.Security.RemoteCertificateValidationCallback(OnRemoteCertificateValidationCallback);

            //Reset
            clsWebService.ResetOperationCompleted += new
                ResetOperationCompletedEventHandler(ResetOperationCompleted);

            //StartCashin
            clsWebService.StartCashinOperationCompleted += new
                StartCashinOperationCompletedEventHandler(StartCashinOperationCompleted);

            //CashinCancel
            clsWebService.CashinCancelOperationCompleted += new
                CashinCancelOperationCompletedEventHandler(CashinCancelOperationCompleted);

            //EndCashin
            clsWebService.EndCashinOperationCompleted += new
                EndCashinOperationCompletedEventHandler(EndCashinOperationCompleted);

            //Cashout
            clsWebService.CashoutOperationCompleted +=
                new CashoutOperationCompletedEventHandler(CashoutOperationCompleted);

            //GetStatus
            clsWebService_GetStatus.GetStatusCompleted += new GetStatusCompletedEventHandler(GetStatusOperationCompleted);

            //Inventory
            clsWebService_Inventory.InventoryOperationCompleted += new
                InventoryOperationCompletedEventHandler(InventoryOperationCompleted);

            //Change
            clsWebService.ChangeOperationCompleted +=
                new ChangeOperationCompletedEventHandler(ChangeOperationCompleted);

            //Collect
            clsWebService.CollectOperationCompleted +=
                new CollectOperationCompletedEventHandler(CollectOperationCompleted);

            //CounterClear
            clsWebService.CounterClearOperationCompleted +=
                new CounterClearOperationCompletedEventHandler(CounterClearOperationCompleted);

            //StartLogread
            clsWebService.StartLogreadOperationCompleted +=
                new StartLogreadOperationCompletedEventHandler(StartLogreadOperationCompleted);

            //StartDownload
            clsWebService.StartDownloadOperationCompleted +=
                new StartDownloadOperationCompletedEventHandler(StartDownloadOperationCompleted);

            //RefreshSalesTotal
            clsWebService.RefreshSalesTotalOperationCompleted +=
                new RefreshSalesTotalOperationCompletedEventHandler(RefreshSalesTotalOperationCompleted);

            //ReturnCash
            clsWebService.ReturnCashOperationCompleted +=
                new ReturnCashOperationCompletedEventHandler(ReturnCashOperationCompleted);

            //EnableDenom
            clsWebService.EnableDenomOperationCompleted +=
                new EnableDenomOperationCompletedEventHandler(EnableDenomOperationCompleted);

            //DisableDenom
            clsWebService.DisableDenomOperationCompleted +=
                new DisableDenomOperationCompletedEventHandler(DisableDenomOperationCompleted);

            //PowerControl
            clsWebService.PowerControlOperationCompleted +=
                new PowerControlOperationCompletedEventHandler(PowerControlOperationCompleted);

            //AdjustTime
            clsWebService.AdjustTimeOperationCompleted +=
                new AdjustTimeOperationCompletedEventHandler(AdjustTimeOperationCompleted);

            //StartReplenishmentFromCassette
            clsWebService.StartReplenishmentFromCassetteOperationCompleted += new
                StartReplenishmentFromCassetteOperationCompletedEventHandler(StartReplenishmentFromCassetteOperationCompleted);

            //EndReplenishmentFromCassette
            clsWebService.EndReplenishmentFromCassetteOperationCompleted += new
                EndReplenishmentFromCassetteOperationCompletedEventHandler(EndReplenishmentFromCassetteOperationCompleted);

            //UnLockUnit
            clsWebService.UnLockUnitOperationCompleted +=
                new UnLockUnitOperationCompletedEventHandler(UnLockUnitOperationCompleted);

            //LockUnit
            clsWebService.LockUnitOperationCompleted +=
                new LockUnitOperationCompletedEventHandler(LockUnitOperationCompleted);

            //OpenExitCover
            clsWebService.OpenExitCoverOperationCompleted +=
                new OpenExitCoverOperationCompletedEventHandler(OpenExitCoverOperationCompleted);

            //CloseExitCover
            clsWebService.CloseExitCoverOperationCompleted +=
                new CloseExitCoverOperationCompletedEventHandler(CloseExitCoverOperationCompleted);

            //StartReplenishmentFromEntrance
            clsWebService.StartReplenishmentFromEntranceOperationCompleted +=
                new StartReplenishmentFromEntranceOperationCompletedEventHandler(StartReplenishmentFromEntranceOperationCompleted);

            //EndReplenishmentFromEntrance
            clsWebService.EndReplenishmentFromEntranceOperationCompleted +=
                new EndReplenishmentFromEntranceOperationCompletedEventHandler(EndReplenishmentFromEntranceOperationCompleted);

            //ReplenishmentFromEntranceCancel
            clsWebService.ReplenishmentFromEntranceCancelOperationCompleted +=
                new ReplenishmentFromEntranceCancelOperationCompletedEventHandler(ReplenishmentFromEntranceCancelOperationCompleted);

            // Field initializers run before the constructor body no matter where they appear in
            // the class, so clsResetResInfo already exists here even though it is declared further
            // down. This call only sets its response to null.
            clsResetResInfo.initialize();

        }

        /// <summary>
        /// The first read creates the instance, which also subscribes all completion handlers and
        /// installs the certificate callback. Later reads return that same object.
        /// </summary>
        public static WebService Instance
        {
            get {
                if (_instance == null) {
                    _instance = new WebService();
                }
                return _instance;
            }
        }

        /// <summary>
        /// Aborts whatever the main client is doing. Inventory requests on the inventory client and
        /// status requests on the status client keep running.
        /// </summary>
        public void abortWebService() {
            clsWebService.Abort();
        }

        /// <summary>
        /// Stops only the inventory client. An inventory request started with
        /// InventoryOperationSync or InventoryOperation is the one affected.
        /// </summary>
        public void abortInventoryWebService() {
            clsWebService_Inventory.Abort();
        }

        /// <summary>
        /// Acts on the status client only.
        /// </summary>
        public void abortGetStatusWebService() {
            // Aborts only while EventInformation.Request is true. When it is false this call does
            // nothing, and a pending status request keeps running.
            if (EventInformation.Request) {
                clsWebService_GetStatus.Abort();
            }
        }

        /// <summary>
        /// Sets the timeout on the main client only and passes the value through unchanged. The
        /// inventory and status clients keep the timeout they were created with.
        /// </summary>
        public void setTimeout(int inTimeoutValue) {
            clsWebService.Timeout = inTimeoutValue;
        }

        private bool OnRemoteCertificateValidationCallback(Object sender, X509Certificate certificate, X509Chain chain, SslPolicyErrors sslPolicyErrors)
        {
            if (sslPolicyErrors == SslPolicyErrors.None)
            {
                return true;
            }
            // Only a WebRequest sender gives a host to compare. Any other sender whose certificate
            // had errors falls through to the refusal below.
            WebRequest wr = sender as WebRequest;
            if (wr != null)
            {
                //Host名を比較して：originalHostがproxyHostUrlの部分文字列なら
                string originalHost = wr.RequestUri.Host;
                // Read from application settings on every callback. The comparison below is a
                // case-sensitive substring search on the whole URL string.
                string proxyHostUrl = Properties.Settings.Default.POSStandard_WebReference_LantaFenService;
                if (proxyHostUrl.IndexOf(originalHost) > 0 &&
                    sslPolicyErrors == SslPolicyErrors.RemoteCertificateNameMismatch)
                {
                    //Host名が一致する証明書のみ受け入れる
                    return true; //信頼する
                }
            }
            // Reached for every other error combination, and for a name mismatch whose host is not
            // found in the configured URL.
            return false; //信頼しない
        }

        /// <summary>
        /// Synchronous: blocks until the reply arrives, and any exception from the client reaches
        /// the caller. It sends the user, the password and the sequence number, but no session ID,
        /// since this call is the one that obtains it.
        /// </summary>
        public OpenResponseType OpenOperation()
        {
            LogWriter.writeDebugLog("[WebService]OpenOperation Start");

            OpenRequestType req = new OpenRequestType();
            OpenResponseType res;

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.User = UserInformation.User;
            req.UserPwd = UserInformation.Password;
            // The sequence number is only read here and in every other request builder; nothing in
            // this class changes it.
            req.SeqNo = UserInformation.SequenceNumber.ToString();

            //---------
            // wobApi
            //---------
            //Open
            res = clsWebService.OpenOperation(req);

            // Every later request that carries a session ID copies it from
            // UserInformation.SessionID. A request built before a successful OpenOperation
            // therefore sends whatever value that field held.
            UserInformation.SessionID = res.SessionID;

            LogWriter.writeDebugLog("[WebService]OpenOperation End");
            return res;
        }

        /// <summary>
        /// Synchronous, and exceptions reach the caller. It sends the stored session ID but does
        /// not clear UserInformation.SessionID afterwards, so the old value stays until the next
        /// OpenOperation overwrites it.
        /// </summary>
        public CloseResponseType CloseOperation()
        {
            LogWriter.writeDebugLog("[WebService]CloseOperation Start");

            CloseRequestType req = new CloseRequestType();
            CloseResponseType res;

            //---------------------
            // リクエスト部のセット
            //---------------------
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //Close
            res = clsWebService.CloseOperation(req);

            LogWriter.writeDebugLog("[WebService]CloseOperation End");
            return res;
        }

        /// <summary>
        /// Synchronous request with the current session ID. It returns the reply unchanged, and
        /// exceptions reach the caller.
        /// </summary>
        public OccupyResponseType OccupyOperation()
        {
            LogWriter.writeDebugLog("[WebService]OccupyOperation Start");

            OccupyRequestType req = new OccupyRequestType();
            OccupyResponseType res;

            //---------------------
            // リクエスト部のセット
            //---------------------
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //Occupy
            res = clsWebService.OccupyOperation(req);

            LogWriter.writeDebugLog("[WebService]OccupyOperation End");
            return res;
        }

        /// <summary>
        /// Synchronous request with the current session ID, with the same error behaviour as
        /// OccupyOperation.
        /// </summary>
        public ReleaseResponseType ReleaseOperation()
        {
            LogWriter.writeDebugLog("[WebService]ReleaseOperation Start");

            ReleaseRequestType req = new ReleaseRequestType();
            ReleaseResponseType res;

            //---------------------
            // リクエスト部のセット
            //---------------------
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //Release
            res = clsWebService.ReleaseOperation(req);

            LogWriter.writeDebugLog("[WebService]ReleaseOperation End");
            return res;
        }

        /// <summary>
        /// Holds the most recent reset reply. It is set to null in the constructor, but
        /// ResetOperation does not clear it before sending, so until the new reply arrives it still
        /// holds the previous one.
        /// </summary>
        public ResetResponseInformation clsResetResInfo = new ResetResponseInformation();
        public class ResetResponseInformation
        {
            public ResetResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Returns once the request has been started. The reply arrives later through
        /// ResetOperationCompleted and CompleteReset. Any exception while reading UserInformation
        /// or starting the call is logged and swallowed, so the caller gets no signal and
        /// CompleteReset never fires for that attempt.
        /// </summary>
        public void ResetOperation()
        {
            LogWriter.writeDebugLog("[WebService]ResetOperation Start");

            ResetRequestType req = new ResetRequestType();

            //リクエスト部のセット
            try {
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                //---------
                // wobApi
                //---------
                //Reset
                clsWebService.ResetOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ResetOperation End");
        }

        /// <summary>
        /// Stores e.Result before raising CompleteReset, so subscribers can read
        /// clsResetResInfo.response. If reading e.Result throws, the catch logs it and
        /// CompleteReset is not raised. Exceptions thrown by CompleteReset subscribers are caught
        /// and logged here as well.
        /// </summary>
        private void ResetOperationCompleted(
            object sender, ResetOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]ResetOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsResetResInfo.response = e.Result;

                OnCompleteReset(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ResetOperationCompleted End");
        }

        /// <summary>
        /// Carries no data: sender is this instance and the args are empty, so subscribers must
        /// read clsResetResInfo.response to see the result.
        /// </summary>
        public event EventHandler CompleteReset;
        /// <summary>
        /// Protected virtual so a subclass can intercept the notification. It does nothing when no
        /// one has subscribed.
        /// </summary>
        protected virtual void OnCompleteReset(EventArgs e)
        {
            if (CompleteReset != null)
                CompleteReset(this, e);
        }
        
        /// <summary>
        /// Never cleared by GetStatusOperation, so between requests it keeps the last status reply
        /// that was received.
        /// </summary>
        public GetStatusResponseInformation clsGetStatusResInfo = new GetStatusResponseInformation();
        public class GetStatusResponseInformation
        {
            public StatusResponseType response;

            public void initialize() {
                response = null;
            }
        }

        /// <summary>
        /// Goes through the dedicated status client, so abortWebService does not stop it. Errors
        /// while building or starting the request are logged and swallowed, and CompleteGetStatus
        /// does not fire for that attempt.
        /// </summary>
        public void GetStatusOperation()
        {
            LogWriter.writeDebugLog("[WebService]GetStatusOperation Start");

            StatusRequestType req = new StatusRequestType();

            //リクエスト部のセット
            try {
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;
                req.Option = new StatusOptionType();
                // The option type is always the fixed string "0"; callers cannot choose another.
                req.Option.type = "0";

                //---------
                // wobApi
                //---------
                //GetStatus
                clsWebService_GetStatus.GetStatusAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]GetStatusOperation End");
        }

        /// <summary>
        /// Status completions update two places, in order: the response holder and then the shared
        /// DeviceStatus.Status. CompleteGetStatus is raised only after both writes.
        /// </summary>
        private void GetStatusOperationCompleted(object sender, GetStatusCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]GetStatusOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsGetStatusResInfo.response = e.Result;
                // Copies the status into the static DeviceStatus so code without access to this
                // instance can read it. If reading e.Result threw on the line above, neither value
                // changes and the event is skipped.
                DeviceStatus.Status = e.Result.Status;

                OnCompleteGetStatus(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]GetStatusOperationCompleted End");
        }

        public event EventHandler CompleteGetStatus;
        protected virtual void OnCompleteGetStatus(EventArgs e)
        {
            if (CompleteGetStatus != null)
                CompleteGetStatus(this, e);
        }

        /// <summary>
        /// Keeps only the result string of the start-cashin reply, not the whole response object.
        /// </summary>
        public StartCashinResponseInformation clsStartCashinResInfo = new StartCashinResponseInformation();
        public class StartCashinResponseInformation
        {
            public String result;

            public void initialize()
            {
                result = null;
            }
        }

        /// <summary>
        /// Clears the stored result, then sends. There is no try/catch here, so a failure while
        /// building or starting the request reaches the caller and no completion follows.
        /// </summary>
        public void StartCashinOperation()
        {
            LogWriter.writeDebugLog("[WebService]StartCashinOperation Start");

            clsStartCashinResInfo.initialize();

            StartCashinRequestType req = new StartCashinRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;
            // When the sub-currency setting is on, the currency code and rate are added.
            // double.Parse reads ExRate with the current culture and ToString writes it back the
            // same way. For example, "1.25" becomes 1.25 and then "1.25" under a culture that uses
            // a dot. A non-numeric ExRate throws FormatException out of this method.
            if (Properties.Settings.Default.IsEnableSubCurrency)
            {
                req.ForeignCurrency = new POSStandard.glory.lantafen.ForeignCurrencyRequestType();
                req.ForeignCurrency.cc = Properties.Settings.Default.SubCurrency;
                req.ForeignCurrency.Rate = double.Parse(Properties.Settings.Default.ExRate).ToString();
            }

            //---------
            // wobApi
            //---------
            //StartCashin
            clsWebService.StartCashinOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]StartCashinOperation End");
        }

        /// <summary>
        /// Stores e.Result.result, then raises CompleteStartCashin. If the reply or its result
        /// cannot be read, the exception is logged and the event is not raised, so the stored
        /// result stays null from the reset.
        /// </summary>
        private void StartCashinOperationCompleted(
            object sender, StartCashinOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]StartCashinOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsStartCashinResInfo.result = e.Result.result;

                OnCompleteStartCashin(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]StartCashinOperationCompleted End");
        }

        public event EventHandler CompleteStartCashin;
        protected virtual void OnCompleteStartCashin(EventArgs e)
        {
            if (CompleteStartCashin != null)
                CompleteStartCashin(this, e);
        }


        /// <summary>
        /// Holds the cashin-cancel reply. CashinCancelOperation sets it to null before sending.
        /// </summary>
        public CashinCancelResponseInformation clsCashinCancelResInfo = new CashinCancelResponseInformation();
        public class CashinCancelResponseInformation
        {
            public CashinCancelResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Resets the holder and sends inside a try. Build or start errors are logged and
        /// swallowed, so a failed attempt gives the caller no signal.
        /// </summary>
        public void CashinCancelOperation()
        {
            LogWriter.writeDebugLog("[WebService]CashinCancel Start");

            try{
                clsCashinCancelResInfo.initialize();

                CashinCancelRequestType req = new CashinCancelRequestType();

                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                //---------
                // wobApi
                //---------
                //CashinCancel
                clsWebService.CashinCancelOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]CashinCancel End");
        }

        /// <summary>
        /// Unlike most handlers here, CompleteCashinCancel is raised outside the try. Subscribers
        /// are notified even when reading e.Result threw, and in that case response is still null
        /// from the reset.
        /// </summary>
        private void CashinCancelOperationCompleted(
            object sender, CashinCancelOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]CashinCancelOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsCashinCancelResInfo.response = e.Result;
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            // Being outside the try, any exception from a CompleteCashinCancel subscriber is not
            // caught here and leaves this handler.
            OnCompleteCashinCancel(new EventArgs());

            LogWriter.writeDebugLog("[WebService]CashinCancelOperationCompleted End");
        }

        public event EventHandler CompleteCashinCancel;
        protected virtual void OnCompleteCashinCancel(EventArgs e)
        {
            if (CompleteCashinCancel != null)
                CompleteCashinCancel(this, e);
        }

        /// <summary>
        /// Holds the end-cashin reply. EndCashinOperation sets it to null before each request.
        /// </summary>
        public EndCashinResponseInformation clsEndCashinResInfo = new EndCashinResponseInformation();
        public class EndCashinResponseInformation
        {
            public EndCashinResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Resets the holder, builds and sends inside one try. A failure is logged, and no
        /// CompleteEndCashin follows for that attempt.
        /// </summary>
        public void EndCashinOperation()
        {
            LogWriter.writeDebugLog("[WebService]EndCashin Start");

            try{
                clsEndCashinResInfo.initialize();

                EndCashinRequestType req = new EndCashinRequestType();

                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                //---------
                // wobApi
                //---------
                //EndCashin
                clsWebService.EndCashinOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]EndCashin End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteEndCashin inside the same try. An unreadable
        /// result or a subscriber exception is logged, and in the first case the event is skipped.
        /// </summary>
        private void EndCashinOperationCompleted(
            object sender, EndCashinOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]EndCashinOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsEndCashinResInfo.response = e.Result;

                OnCompleteEndCashin(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]EndCashinOperationCompleted End");
        }

        public event EventHandler CompleteEndCashin;
        protected virtual void OnCompleteEndCashin(EventArgs e)
        {
            if (CompleteEndCashin != null)
                CompleteEndCashin(this, e);
        }
        
        /// <summary>
        /// Keeps only the result string of the start-replenishment-from-entrance reply.
        /// </summary>
        public StartReplenishmentFromEntranceResponseInformation
            clsStartReplenishmentFromEntranceResInfo =
            new StartReplenishmentFromEntranceResponseInformation();
        public class StartReplenishmentFromEntranceResponseInformation
        {
            public String result;

            public void initialize()
            {
                result = null;
            }
        }
        
        /// <summary>
        /// Clears the stored result, then sends without a try/catch. Errors while building or
        /// starting the request reach the caller.
        /// </summary>
        public void StartReplenishmentFromEntranceOperation()
        {
            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromEntranceOperation Start");

            clsStartReplenishmentFromEntranceResInfo.initialize();

            StartReplenishmentFromEntranceRequestType req = new StartReplenishmentFromEntranceRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //StartReplenishmentFromEntrance
            clsWebService.StartReplenishmentFromEntranceOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromEntranceOperation End");
        }

        /// <summary>
        /// Stores e.Result.result and raises the event. If either step throws, the exception is
        /// logged, and an unreadable result means no event.
        /// </summary>
        private void StartReplenishmentFromEntranceOperationCompleted(
            object sender, StartReplenishmentFromEntranceOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromEntranceOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsStartReplenishmentFromEntranceResInfo.result = e.Result.result;

                OnCompleteStartReplenishmentFromEntrance(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromEntranceOperationCompleted End");
        }

        public event EventHandler CompleteStartReplenishmentFromEntrance;
        protected virtual void OnCompleteStartReplenishmentFromEntrance(EventArgs e)
        {
            if (CompleteStartReplenishmentFromEntrance != null)
                CompleteStartReplenishmentFromEntrance(this, e);
        }

        /// <summary>
        /// Holds the cancel reply. ReplenishmentFromEntranceCancelOperation sets it to null before
        /// sending.
        /// </summary>
        public ReplenishmentFromEntranceCancelResponseInformation
            clsReplenishmentFromEntranceCancelResInfo =
            new ReplenishmentFromEntranceCancelResponseInformation();
        public class ReplenishmentFromEntranceCancelResponseInformation
        {
            public ReplenishmentFromEntranceCancelResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Resets and sends inside a try. Failures are logged and swallowed.
        /// </summary>
        public void ReplenishmentFromEntranceCancelOperation()
        {
            LogWriter.writeDebugLog("[WebService]ReplenishmentFromEntranceCancel Start");

            try{
                clsReplenishmentFromEntranceCancelResInfo.initialize();

                ReplenishmentFromEntranceCancelRequestType req = new ReplenishmentFromEntranceCancelRequestType();

                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                //---------
                // wobApi
                //---------
                //ReplenishmentFromEntranceCancel
                clsWebService.ReplenishmentFromEntranceCancelOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ReplenishmentFromEntranceCancel End");
        }

        /// <summary>
        /// Like the cashin-cancel handler, this raises its event after the try. Subscribers hear of
        /// every completion even when the result could not be read, and response is then still
        /// null.
        /// </summary>
        private void ReplenishmentFromEntranceCancelOperationCompleted(
            object sender, ReplenishmentFromEntranceCancelOperationCompletedEventArgs e)
        {
            LogWriter.writeDebugLog("[WebService]ReplenishmentFromEntranceCancelOperationCompleted Start");

            try
            {
                //受信したレスポンスを保存
                clsReplenishmentFromEntranceCancelResInfo.response = e.Result;
            }
            catch (Exception re)
            {
                LogWriter.writeDebugLog(re.ToString());
            }

            // Outside the try, so exceptions from subscribers leave this handler uncaught.
            OnCompleteReplenishmentFromEntranceCancel(new EventArgs());

            LogWriter.writeDebugLog("[WebService]ReplenishmentFromEntranceCancelOperationCompleted End");
        }

        public event EventHandler CompleteReplenishmentFromEntranceCancel;
        protected virtual void OnCompleteReplenishmentFromEntranceCancel(EventArgs e)
        {
            if (CompleteReplenishmentFromEntranceCancel != null)
                CompleteReplenishmentFromEntranceCancel(this, e);
        }

        /// <summary>
        /// Holds the end-replenishment-from-entrance reply. It is set to null before each request.
        /// </summary>
        public EndReplenishmentFromEntranceResponseInformation clsEndReplenishmentFromEntranceResInfo = 
            new EndReplenishmentFromEntranceResponseInformation();
        public class EndReplenishmentFromEntranceResponseInformation
        {
            public EndReplenishmentFromEntranceResponseType response;

            public void initialize()
            {
                response = null;
            }
        }
        
        /// <summary>
        /// Resets the holder, then builds and sends inside a try. Errors are logged and no
        /// completion event follows.
        /// </summary>
        public void EndReplenishmentFromEntranceOperation()
        {
            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromEntrance Start");

            try{
                clsEndReplenishmentFromEntranceResInfo.initialize();

                EndReplenishmentFromEntranceRequestType req = new EndReplenishmentFromEntranceRequestType();

                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                //---------
                // wobApi
                //---------
                //EndReplenishmentFromEntrance
                clsWebService.EndReplenishmentFromEntranceOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromEntrance End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteEndReplenishmentFromEntrance. Errors in either step
        /// are logged, and the event is skipped when the result cannot be read.
        /// </summary>
        private void EndReplenishmentFromEntranceOperationCompleted(
            object sender, EndReplenishmentFromEntranceOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromEntranceOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsEndReplenishmentFromEntranceResInfo.response = e.Result;

                OnCompleteEndReplenishmentFromEntrance(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromEntranceOperationCompleted End");
        }

        public event EventHandler CompleteEndReplenishmentFromEntrance;
        protected virtual void OnCompleteEndReplenishmentFromEntrance(EventArgs e)
        {
            if (CompleteEndReplenishmentFromEntrance != null)
                CompleteEndReplenishmentFromEntrance(this, e);
        }

        /// <summary>
        /// Input the caller fills for CashoutOperation. DelayType and DelayTime are sent as decimal
        /// strings, for example 2 becomes "2".
        /// </summary>
        public class CashoutRequestInformation
        {
            private int mDelayType;
            public int DelayType
            {
                get { return mDelayType; }
                set { mDelayType = value; }
            }

            private int mDelayTime;
            public int DelayTime
            {
                get { return mDelayTime; }
                set { mDelayTime = value; }
            }

            /// <summary>
            /// Created with each request object and has no setter, so callers fill this Cash in
            /// place rather than replacing it.
            /// </summary>
            private Cash mClsCash = new Cash();
            public Cash ClsCash
            {
                get { return mClsCash; }
            }
        }

        /// <summary>
        /// Holds the cashout reply. CashoutOperation sets it to null before each request.
        /// </summary>
        public CashoutResponseInformation clsCashoutResInfo = new CashoutResponseInformation();
        public class CashoutResponseInformation
        {
            public CashoutResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Resets the holder, then copies the delay options and every denomination into the
        /// request. A null argument or any other build error is logged and swallowed, so no request
        /// is sent and no CompleteCashout follows.
        /// </summary>
        public void CashoutOperation(CashoutRequestInformation inCashoutReqInfo)
        {
            LogWriter.writeDebugLog("[WebService]Cashout Start");

            try{
                clsCashoutResInfo.initialize();

                CashoutRequestType req = new CashoutRequestType();

                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Delay = new DelayOptionType();
                req.Delay.type = inCashoutReqInfo.DelayType.ToString();
                req.Delay.time = inCashoutReqInfo.DelayTime.ToString();

                req.Cash = new CashType();
                // The array length is DenomiNum, and the loop reads Denom[0] to
                // Denom[DenomiNum-1]. Denom must therefore hold at least DenomiNum entries, or the
                // indexing throws and the failure is logged. A DenomiNum of 0 sends an empty
                // Denomination array.
                req.Cash.Denomination = 
                    new DenominationType[inCashoutReqInfo.ClsCash.DenomiNum];
                for (int i = 0; i < inCashoutReqInfo.ClsCash.DenomiNum; i++)
                {
                    req.Cash.Denomination[i] = new DenominationType();
                    req.Cash.Denomination[i].cc = inCashoutReqInfo.ClsCash.Denom[i].Cc;
                    // Numeric fields go out as decimal text: Fv 1000 becomes "1000", and Piece 3
                    // becomes "3".
                    req.Cash.Denomination[i].fv = inCashoutReqInfo.ClsCash.Denom[i].Fv.ToString();
                    req.Cash.Denomination[i].rev = inCashoutReqInfo.ClsCash.Denom[i].Revision.ToString();
                    req.Cash.Denomination[i].devid = inCashoutReqInfo.ClsCash.Denom[i].Devid.ToString();
                    req.Cash.Denomination[i].Piece = inCashoutReqInfo.ClsCash.Denom[i].Piece.ToString();
                    req.Cash.Denomination[i].Status = inCashoutReqInfo.ClsCash.Denom[i].Status.ToString();
                }
                // The cash type is set after the denomination array; it is sent in the same
                // request either way.
                req.Cash.type = inCashoutReqInfo.ClsCash.Type.ToString();

                //---------
                // wobApi
                //---------
                //Cashout
                clsWebService.CashoutOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]Cashout End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteCashout. An unreadable result or a subscriber
        /// exception is logged, and an unreadable result means no event.
        /// </summary>
        private void CashoutOperationCompleted(object sender, CashoutOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]CashoutOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsCashoutResInfo.response = e.Result;

                OnCompleteCashout(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]CashoutOperationCompleted End");
        }

        public event EventHandler CompleteCashout;
        protected virtual void OnCompleteCashout(EventArgs e)
        {
            if (CompleteCashout != null)
                CompleteCashout(this, e);
        }

        /// <summary>
        /// Keeps only the result string of the last asynchronous inventory reply. The cash and unit
        /// data go to InventoryInformation instead.
        /// </summary>
        public InventoryResponseInformation clsInventoryResInfo = new InventoryResponseInformation();
        public class InventoryResponseInformation
        {
            public String result;

            public void initialize()
            {
                result = null;
            }
        }

        /// <summary>
        /// Synchronous inventory on the inventory client with an option type chosen by the caller.
        /// It returns the raw reply. Unlike the async path, it changes neither clsInventoryResInfo
        /// nor InventoryInformation. Exceptions reach the caller.
        /// </summary>
        public InventoryResponseType InventoryOperationSync(int inOptionType)
        {
            LogWriter.writeDebugLog("[WebService]InventoryOperationSync Start");

            InventoryRequestType req = new InventoryRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            req.Option = new InventoryOptionType();
            req.Option.type = inOptionType.ToString();

            //---------
            // wobApi
            //---------
            //Inventory
            InventoryResponseType res = clsWebService_Inventory.InventoryOperation(req);

            LogWriter.writeDebugLog("[WebService]InventoryOperationSync End");

            return res;
        }

        /// <summary>
        /// Async inventory on the inventory client. The option type is read from
        /// InventoryInformation.OptionType, so that must be set first. There is no try/catch, so
        /// build or start errors reach the caller.
        /// </summary>
        public void InventoryOperation()
        {
            LogWriter.writeDebugLog("[WebService]InventoryOperation Start");

            clsInventoryResInfo.initialize();

            InventoryRequestType req = new InventoryRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            req.Option = new InventoryOptionType();
            req.Option.type = InventoryInformation.OptionType.ToString();

            //---------
            // wobApi
            //---------
            //Inventory
            clsWebService_Inventory.InventoryOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]InventoryOperation End");
        }

        /// <summary>
        /// Unpacks the reply into the shared InventoryInformation store, then raises
        /// CompleteInventory. A non-numeric type, devid, unitno, st, fv, rev, Piece or Status makes
        /// Int32.Parse throw, which stops the processing midway. The error is logged and the event
        /// is skipped, leaving InventoryInformation partly updated.
        /// </summary>
        private void InventoryOperationCompleted(
            object sender, InventoryOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]InventoryOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsInventoryResInfo.result = e.Result.result;

                // A reply with no Cash array leaves ClsCashType3 and ClsCashType4 as they were.
                // GetLength(0) on these one-dimensional arrays is just their length.
                if (e.Result.Cash != null)
                {
                    for (Int32 i = 0; e.Result.Cash.GetLength(0) > i; i++)
                    {
                        if (e.Result.Cash[i].Denomination != null)
                        {
                            // Only the two types matching EventListener.CashType deposit and
                            // collect values are kept. Any other type is ignored, and an entry
                            // whose Denomination is null is skipped before parsing. A later entry
                            // of the same type is written again over the earlier one.
                            switch (Int32.Parse(e.Result.Cash[i].type))
                            {
                                case (int)EventListener.CashType.INVENTORY_RESULT_TYPE_DEPOSIT:
                                    InventoryInformation.ClsCashType3.initialize(
                                        e.Result.Cash[i].Denomination.Length);
                                    InventoryInformation.ClsCashType3.putData(
                                        e.Result.Cash[i].Denomination);
                                    break;

                                case (int)EventListener.CashType.INVENTORY_RESULT_TYPE_COLLECT:
                                    InventoryInformation.ClsCashType4.initialize(
                                        e.Result.Cash[i].Denomination.Length);
                                    InventoryInformation.ClsCashType4.putData(
                                        e.Result.Cash[i].Denomination);
                                    break;
                            }
                        }
                    }
                }

                // The unit list is cleared only when CashUnits is present. A reply without
                // CashUnits leaves the previous list in place.
                if (e.Result.CashUnits != null)
                {
                    InventoryInformation.ClsCashUnitsList.Clear();
                    for (Int32 i = 0; e.Result.CashUnits.GetLength(0) > i; i++)
                    {
                        // A group whose CashUnit array is null is skipped entirely: it adds no
                        // list entry and does not touch ClsCashUnits.
                        if (e.Result.CashUnits[i].CashUnit != null)
                        {
                            Int32 UnitNum = e.Result.CashUnits[i].CashUnit.GetLength(0);
                            // The single shared ClsCashUnits is initialized and filled again for
                            // each group, so later groups overwrite it, while ClsCashUnitsList
                            // gets a new object per group. Example: groups of 3 and 2 units leave
                            // two list entries, and ClsCashUnits last initialized with 2.
                            InventoryInformation.ClsCashUnits.initialize(UnitNum);
                            CashUnits clsCashUnits = new CashUnits();
                            clsCashUnits.initialize(UnitNum);
                            // The group's devid is parsed to an integer and kept on the per-group
                            // object. ClsCashUnits does not receive it.
                            clsCashUnits.Devid = Int32.Parse(e.Result.CashUnits[i].devid);
                            for (Int32 j = 0; j < UnitNum; j++)
                            {
                                // Units are stored by position j, not by unit number. A unit with
                                // unitno "5" at position 0 goes into ClsCashUnit[0] with UnitNo 5.
                                Int32 UnitNo = Int32.Parse(e.Result.CashUnits[i].CashUnit[j].unitno);
                                Int32 Status = Int32.Parse(e.Result.CashUnits[i].CashUnit[j].st);
                                LogWriter.writeDebugLog("Inventory unitNo:" + UnitNo);
                                // For a unit with no denominations, UnitNo and Status are parsed
                                // and logged but not stored, so that slot keeps whatever
                                // initialize gave it.
                                if (e.Result.CashUnits[i].CashUnit[j].Denomination != null)
                                {
                                    Int32 DenomiNum = e.Result.CashUnits[i].CashUnit[j].Denomination.GetLength(0);
                                    // The shared store takes its data through putData with the
                                    // parsed number and status. The per-group copy below is filled
                                    // field by field from the same denominations.
                                    InventoryInformation.ClsCashUnits.ClsCashUnit[j].initialize(DenomiNum);
                                    InventoryInformation.ClsCashUnits.ClsCashUnit[j].putData(
                                        UnitNo, Status, e.Result.CashUnits[i].CashUnit[j].Denomination);
                                    clsCashUnits.ClsCashUnit[j].initialize(DenomiNum);
                                    clsCashUnits.ClsCashUnit[j].UnitNo = UnitNo;
                                    clsCashUnits.ClsCashUnit[j].Status = Status;
                                    // Copies cc as text and parses fv, rev, Piece and Status to
                                    // integers. One bad value stops the whole unpacking, as
                                    // described above.
                                    for (Int32 k = 0; k < DenomiNum; k++)
                                    {
                                        clsCashUnits.ClsCashUnit[j].Denom[k].Cc =
                                            e.Result.CashUnits[i].CashUnit[j].Denomination[k].cc;
                                        clsCashUnits.ClsCashUnit[j].Denom[k].Fv =
                                            Int32.Parse(e.Result.CashUnits[i].CashUnit[j].Denomination[k].fv);
                                        clsCashUnits.ClsCashUnit[j].Denom[k].Revision =
                                            Int32.Parse(e.Result.CashUnits[i].CashUnit[j].Denomination[k].rev);
                                        clsCashUnits.ClsCashUnit[j].Denom[k].Piece =
                                            Int32.Parse(e.Result.CashUnits[i].CashUnit[j].Denomination[k].Piece);
                                        clsCashUnits.ClsCashUnit[j].Denom[k].Status =
                                            Int32.Parse(e.Result.CashUnits[i].CashUnit[j].Denomination[k].Status);
                                    }
                                }
                            }
                            // Added only after all units of the group are filled, so a parse
                            // failure inside a group leaves that group out of the list.
                            InventoryInformation.ClsCashUnitsList.Add(clsCashUnits);
                        }
                    }
                }

                // Raised only when both the Cash and CashUnits sections finished without an
                // exception.
                OnCompleteInventory(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]InventoryOperationCompleted End");
        }

        public event EventHandler CompleteInventory;
        protected virtual void OnCompleteInventory(EventArgs e)
        {
            if (CompleteInventory != null)
                CompleteInventory(this, e);
        }

        /// <summary>
        /// Input for ChangeOperation. Amount is sent as text, and ClsCash can be replaced or set to
        /// null.
        /// </summary>
        public class ChangeRequestInformation
        {
            private double mAmount;
            public double Amount
            {
                get { return mAmount; }
                set { mAmount = value; }
            }

            private Cash mClsCash = new Cash();
            public Cash ClsCash
            {
                get { return mClsCash; }
                set { mClsCash = value; }
            }
        }

        /// <summary>
        /// initialize clears response only; desc is left as it was.
        /// </summary>
        public ChangeResponseInformation clsChangeResInfo = new ChangeResponseInformation();
        public class ChangeResponseInformation
        {
            public ChangeResponseType response;
            public string desc;
            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// The holder is reset before the try, so even a failed build discards the previous reply.
        /// Every build or start error is logged and swallowed, and CompleteChange does not fire for
        /// that attempt.
        /// </summary>
        public void ChangeOperation(ChangeRequestInformation inChangeReq)
        {
            LogWriter.writeDebugLog("[WebService]ChangeOperation Start");

            clsChangeResInfo.initialize();

            ChangeRequestType req = new ChangeRequestType();

            try {
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                // double.ToString follows the current culture: 1250.5 becomes "1250.5" with a dot
                // separator and "1250,5" with a comma.
                req.Amount = inChangeReq.Amount.ToString();

                // Same sub-currency fields as StartCashinOperation, but inside the try. A
                // non-numeric ExRate is logged here and the request is not sent.
                if (Properties.Settings.Default.IsEnableSubCurrency)
                {
                    req.ForeignCurrency = new POSStandard.glory.lantafen.ForeignCurrencyRequestType();
                    req.ForeignCurrency.cc = Properties.Settings.Default.SubCurrency;
                    req.ForeignCurrency.Rate = double.Parse(Properties.Settings.Default.ExRate).ToString();
                }

                // With a null ClsCash the request goes out without any Cash element. Otherwise
                // every denomination is copied as in CashoutOperation.
                if (inChangeReq.ClsCash != null)
                {
                    req.Cash = new CashType();
                    req.Cash.type = inChangeReq.ClsCash.Type.ToString();
                    req.Cash.Denomination =
                        new DenominationType[inChangeReq.ClsCash.DenomiNum];
                    for (int i = 0; i < inChangeReq.ClsCash.DenomiNum; i++)
                    {
                        req.Cash.Denomination[i] = new DenominationType();
                        req.Cash.Denomination[i].cc = inChangeReq.ClsCash.Denom[i].Cc;
                        req.Cash.Denomination[i].fv = inChangeReq.ClsCash.Denom[i].Fv.ToString();
                        req.Cash.Denomination[i].rev = inChangeReq.ClsCash.Denom[i].Revision.ToString();
                        req.Cash.Denomination[i].devid = inChangeReq.ClsCash.Denom[i].Devid.ToString();
                        req.Cash.Denomination[i].Piece = inChangeReq.ClsCash.Denom[i].Piece.ToString();
                        req.Cash.Denomination[i].Status = inChangeReq.ClsCash.Denom[i].Status.ToString();
                    }
                }

                //---------
                // wobApi
                //---------
                //Change
                clsWebService.ChangeOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ChangeOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteChange. An unreadable result or a subscriber
        /// exception is logged, and an unreadable result means no event.
        /// </summary>
        private void ChangeOperationCompleted(object sender, ChangeOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]ChangeOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsChangeResInfo.response = e.Result;

                OnCompleteChange(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ChangeOperationCompleted End");

        }

        public event EventHandler CompleteChange;
        protected virtual void OnCompleteChange(EventArgs e)
        {
            if (CompleteChange != null)
                CompleteChange(this, e);
        }

        /// <summary>
        /// Synchronous cancel on the main client. Unlike the other synchronous calls, it catches
        /// every exception, including one from the call itself, logs it and returns null. A null
        /// return therefore means the error is already in the log.
        /// </summary>
        public ChangeCancelResponseType ChangeCancelOperation()
        {
            LogWriter.writeDebugLog("[WebService]ChangeCancelOperationCompleted Start");

            ChangeCancelRequestType req = new ChangeCancelRequestType();
            ChangeCancelResponseType res;

            try {
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                //---------
                // wobApi
                //---------
                //ChangeCancel
                res = clsWebService.ChangeCancelOperation(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
                return null;
            }

            LogWriter.writeDebugLog("[WebService]ChangeCancelOperationCompleted End");
            return res;
        }

        /// <summary>
        /// Holds the collect reply. CollectOperation sets it to null before sending.
        /// </summary>
        public CollectResponseInformation clsCollectResInfo = new CollectResponseInformation();
        public class CollectResponseInformation
        {
            public CollectResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Every input comes from the static CollectInformation, which must be filled before the
        /// call. Build or start errors are logged and swallowed.
        /// </summary>
        public void CollectOperation()
        {
            LogWriter.writeDebugLog("[WebService]CollectOperation Start");
            
            try{
                clsCollectResInfo.initialize();

                CollectRequestType req = new CollectRequestType();

                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                // IFCassette and Option are always sent, as the decimal text of their integer
                // settings.
                req.IFCassette = new CollectOptionType();
                req.IFCassette.type = CollectInformation.IFCassetteType.ToString();
                
                req.Option = new CollectOptionType();
                req.Option.type = CollectInformation.OptionType.ToString();

                // Partial is sent only for values above zero. 0 or a negative value leaves the
                // element out, and 2 sends "2".
                if (0 < CollectInformation.PartialType)
                {
                    req.Partial = new CollectPartialType();
                    req.Partial.type = CollectInformation.PartialType.ToString();
                }
                
                // Mix follows the same rule: it is sent only when MixType is greater than zero.
                if (0 < CollectInformation.MixType)
                {
                    req.Mix = new CollectOptionType();
                    req.Mix.type = CollectInformation.MixType.ToString();
                }
                
                req.Cash = new CashType();
                // The denominations come from CollectInformation.ClsCash and are copied field by
                // field, the same way as in CashoutOperation.
                req.Cash.Denomination = new DenominationType[CollectInformation.ClsCash.DenomiNum];
                req.Cash.type = CollectInformation.ClsCash.Type.ToString();
                for (int i = 0; i < CollectInformation.ClsCash.DenomiNum; i++) {
                    req.Cash.Denomination[i] = new DenominationType();
                    req.Cash.Denomination[i].cc = CollectInformation.ClsCash.Denom[i].Cc;
                    req.Cash.Denomination[i].fv = CollectInformation.ClsCash.Denom[i].Fv.ToString();
                    req.Cash.Denomination[i].rev = CollectInformation.ClsCash.Denom[i].Revision.ToString();
                    req.Cash.Denomination[i].devid = CollectInformation.ClsCash.Denom[i].Devid.ToString();
                    req.Cash.Denomination[i].Piece = CollectInformation.ClsCash.Denom[i].Piece.ToString();
                    req.Cash.Denomination[i].Status = CollectInformation.ClsCash.Denom[i].Status.ToString();
                }
                clsWebService.CollectOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]CollectOperation End");
        }

        /// <summary>
        /// Public, unlike the earlier completion handlers. It stores the reply and raises
        /// CompleteCollectOperation, and logs any error from either step.
        /// </summary>
        public void CollectOperationCompleted(object sender, CollectOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]CollectOperationCompleted Start");
            try {
                clsCollectResInfo.response = e.Result;

                OnCompleteCollectOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }
            LogWriter.writeDebugLog("[WebService]CollectOperationCompleted End");
        }

        public event EventHandler CompleteCollectOperation;
        protected virtual void OnCompleteCollectOperation(EventArgs e)
        {
            if (CompleteCollectOperation != null)
                CompleteCollectOperation(this, e);
        }

        /// <summary>
        /// Holds the counter-clear reply. It is set to null before each request.
        /// </summary>
        public CounterClearResponseInformation clsCounterClearResInfo = new CounterClearResponseInformation();
        public class CounterClearResponseInformation
        {
            public CounterClearResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Sends the integer option as decimal text. The holder is reset before the try, and build
        /// or start errors are logged and swallowed.
        /// </summary>
        public void CounterClearOperation(int inOptionType)
        {
            LogWriter.writeDebugLog("[WebService]CounterClearOperation Start");

            clsCounterClearResInfo.initialize();

            CounterClearRequestType req = new CounterClearRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Option = new CounterClearOptionType();
                req.Option.type = inOptionType.ToString();

                //---------
                // wobApi
                //---------
                //CounterClear
                clsWebService.CounterClearOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]CounterClearOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteCounterClearOperation. Errors are logged, and an
        /// unreadable result skips the event.
        /// </summary>
        public void CounterClearOperationCompleted(object sender, CounterClearOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]CounterClearOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsCounterClearResInfo.response = e.Result;

                OnCompleteCounterClearOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]CounterClearOperationCompleted End");
        }

        public event EventHandler CompleteCounterClearOperation;
        protected virtual void OnCompleteCounterClearOperation(EventArgs e)
        {
            if (CompleteCounterClearOperation != null)
                CompleteCounterClearOperation(this, e);
        }

        /// <summary>
        /// Synchronous; sends ID, sequence number, URL and port with no session ID. The URL and
        /// port strings are passed unchanged, and exceptions reach the caller.
        /// </summary>
        public RegisterEventResponseType RegisterEventOperation(string inUrl, string inPort)
        {
            LogWriter.writeDebugLog("[WebService]RegisterEventOperation Start");

            RegisterEventRequestType req = new RegisterEventRequestType();
            RegisterEventResponseType res;

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            
            req.Port = inPort;
            req.Url = inUrl;

            //---------
            // wobApi
            //---------
            //RegisterEvent
            res = clsWebService.RegisterEventOperation(req);

            LogWriter.writeDebugLog("[WebService]RegisterEventOperation End");
            return res;
        }

        /// <summary>
        /// Mirror of RegisterEventOperation: same fields, no session ID, synchronous, exceptions
        /// unhandled.
        /// </summary>
        public UnRegisterEventResponseType UnRegisterEventOperation(string inUrl, string inPort)
        {
            LogWriter.writeDebugLog("[WebService]UnRegisterEventOperation Start");

            UnRegisterEventRequestType req = new UnRegisterEventRequestType();
            UnRegisterEventResponseType res;

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();

            req.Port = inPort;
            req.Url = inUrl;

            //---------
            // wobApi
            //---------
            //UnRegisterEvent
            res = clsWebService.UnRegisterEventOperation(req);

            LogWriter.writeDebugLog("[WebService]UnRegisterEventOperation End");
            return res;
        }

        /// <summary>
        /// Synchronous request with the session ID. The reply is returned unchanged, and exceptions
        /// reach the caller.
        /// </summary>
        public RomVersionResponseType RomVersionOperation()
        {
            LogWriter.writeDebugLog("[WebService]RomVersionOperation Start");

            RomVersionRequestType req = new RomVersionRequestType();
            RomVersionResponseType res;

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //RomVersion
            res = clsWebService.RomVersionOperation(req);

            LogWriter.writeDebugLog("[WebService]RomVersionOperation End");
            return res;
        }
        
        /// <summary>
        /// Holds the start-logread reply. StartLogreadOperation sets it to null before sending.
        /// </summary>
        public StartLogreadResponseInformation clsStartLogreadResInfo = new StartLogreadResponseInformation();
        public class StartLogreadResponseInformation
        {
            public StartLogreadResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Sends no session ID, only the ID and sequence number. Build or start errors are logged
        /// and swallowed.
        /// </summary>
        public void StartLogreadOperation()
        {
            LogWriter.writeDebugLog("[WebService]StartLogreadOperation Start");

            clsStartLogreadResInfo.initialize();

            StartLogreadRequestType req = new StartLogreadRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();

                //---------
                // wobApi
                //---------
                //StartLogread
                clsWebService.StartLogreadOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]StartLogreadOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteStartLogreadOperation inside one try, logging any
        /// failure.
        /// </summary>
        public void StartLogreadOperationCompleted(object sender, StartLogreadOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]StartLogreadOperationCompleted Start");
            try {
                clsStartLogreadResInfo.response = e.Result;

                OnCompleteStartLogreadOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }
            LogWriter.writeDebugLog("[WebService]StartLogreadOperationCompleted End");
        }


        /// <summary>
        /// Raised only after clsStartLogreadResInfo.response has been set from a readable result.
        /// </summary>
        public event EventHandler CompleteStartLogreadOperation;
        protected virtual void OnCompleteStartLogreadOperation(EventArgs e)
        {
            if (CompleteStartLogreadOperation != null)
                CompleteStartLogreadOperation(this, e);
        }

        /// <summary>
        /// Holds the start-download reply. It is set to null before each request.
        /// </summary>
        public StartDownloadResponseInformation clsStartDownloadResInfo = new StartDownloadResponseInformation();
        public class StartDownloadResponseInformation
        {
            public StartDownloadResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Like StartLogreadOperation, it sends no session ID. Errors are logged and swallowed.
        /// </summary>
        public void StartDownloadOperation()
        {
            LogWriter.writeDebugLog("[WebService]StartDownloadOperation Start");

            clsStartDownloadResInfo.initialize();

            StartDownloadRequestType req = new StartDownloadRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();

                //---------
                // wobApi
                //---------
                //StartDownload
                clsWebService.StartDownloadOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]StartDownloadOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteStartDownloadOperation. An unreadable result skips
        /// the event.
        /// </summary>
        public void StartDownloadOperationCompleted(object sender, StartDownloadOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]StartDownloadOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsStartDownloadResInfo.response = e.Result;

                OnCompleteStartDownloadOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]StartDownloadOperationCompleted End");
        }

        public event EventHandler CompleteStartDownloadOperation;
        protected virtual void OnCompleteStartDownloadOperation(EventArgs e)
        {
            if (CompleteStartDownloadOperation != null)
                CompleteStartDownloadOperation(this, e);
        }

        /// <summary>
        /// Synchronous on the main client. The amount is formatted with the current culture, so
        /// 12.5 becomes "12.5" or "12,5". Exceptions reach the caller.
        /// </summary>
        public UpdateManualDepositTotalResponseType UpdateManualDepositTotalCashinOperation(double inAmount)
        {
            LogWriter.writeDebugLog("[WebService]UpdateManualDepositTotalOperation Start");

            UpdateManualDepositTotalRequestType req = new UpdateManualDepositTotalRequestType();

            UpdateManualDepositTotalResponseType res;

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            req.Amount = inAmount.ToString();

            //---------
            // wobApi
            //---------
            res = clsWebService.UpdateManualDepositTotalOperation(req);

            LogWriter.writeDebugLog("[WebService]UpdateManualDepositTotalOperation End");

            return res;
        }

        /// <summary>
        /// Holds the refresh-sales-total reply. It is set to null before each request.
        /// </summary>
        public RefreshSalesTotalResponseInformation clsRefreshSalesTotalResInfo = new RefreshSalesTotalResponseInformation();
        public class RefreshSalesTotalResponseInformation
        {
            public RefreshSalesTotalResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Async counterpart of the amount update, with the same culture-dependent formatting.
        /// Build or start errors are logged and swallowed.
        /// </summary>
        public void RefreshSalesTotalOperation(double inAmount)
        {
            LogWriter.writeDebugLog("[WebService]RefreshSalesTotalOperation Start");

            clsRefreshSalesTotalResInfo.initialize();

            RefreshSalesTotalRequestType req = new RefreshSalesTotalRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Amount = inAmount.ToString();

                //---------
                // wobApi
                //---------
                //RefreshSalesTotal
                clsWebService.RefreshSalesTotalOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]RefreshSalesTotalOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteRefreshSalesTotalOperation. Failures are logged, and
        /// an unreadable result means no event.
        /// </summary>
        public void RefreshSalesTotalOperationCompleted(object sender, RefreshSalesTotalOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]RefreshSalesTotalOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsRefreshSalesTotalResInfo.response = e.Result;

                OnCompleteRefreshSalesTotalOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]RefreshSalesTotalOperationCompleted End");
        }

        public event EventHandler CompleteRefreshSalesTotalOperation;
        protected virtual void OnCompleteRefreshSalesTotalOperation(EventArgs e)
        {
            if (CompleteRefreshSalesTotalOperation != null)
                CompleteRefreshSalesTotalOperation(this, e);
        }
        
        /// <summary>
        /// Holds the return-cash reply. It is set to null before each request.
        /// </summary>
        public ReturnCashResponseInformation clsReturnCashResInfo = new ReturnCashResponseInformation();
        public class ReturnCashResponseInformation
        {
            public ReturnCashResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Sends the integer option as decimal text, for example 1 becomes "1". Errors are logged
        /// and swallowed.
        /// </summary>
        public void ReturnCashOperation(int inOptionType)
        {
            LogWriter.writeDebugLog("[WebService]ReturnCashOperation Start");

            clsReturnCashResInfo.initialize();

            ReturnCashRequestType req = new ReturnCashRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Option = new ReturnCashOptionType();
                req.Option.type = inOptionType.ToString();

                //---------
                // wobApi
                //---------
                //ReturnCash
                clsWebService.ReturnCashOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ReturnCashOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteReturnCashOperation inside one try.
        /// </summary>
        public void ReturnCashOperationCompleted(object sender, ReturnCashOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]ReturnCashOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsReturnCashResInfo.response = e.Result;

                OnCompleteReturnCashOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]ReturnCashOperationCompleted End");
        }

        public event EventHandler CompleteReturnCashOperation;
        protected virtual void OnCompleteReturnCashOperation(EventArgs e)
        {
            if (CompleteReturnCashOperation != null)
                CompleteReturnCashOperation(this, e);
        }

        /// <summary>
        /// Input for EnableDenomOperation. ClsCash can be replaced. If it is set to null, building
        /// the request throws inside the try, the error is logged, and nothing is sent.
        /// </summary>
        public class EnableDenomRequestInformation
        {
            private Cash mClsCash = new Cash();
            public Cash ClsCash
            {
                get { return mClsCash; }
                set { mClsCash = value; }
            }
        }

        /// <summary>
        /// Holds the enable-denomination reply. It is set to null before each request.
        /// </summary>
        public EnableDenomResponseInformation clsEnableDenomResInfo = new EnableDenomResponseInformation();
        public class EnableDenomResponseInformation
        {
            public EnableDenomResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Resets the holder, then builds the cash type and denominations from the argument. Any
        /// failure is logged and swallowed.
        /// </summary>
        public void EnableDenomOperation(EnableDenomRequestInformation inEnableDenomReq)
        {
            LogWriter.writeDebugLog("[WebService]EnableDenomOperation Start");

            clsEnableDenomResInfo.initialize();

            EnableDenomRequestType req = new EnableDenomRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Cash = new CashType();
                req.Cash.type = inEnableDenomReq.ClsCash.Type.ToString();
                // The array is sized by DenomiNum and filled from Denom, so Denom needs at least
                // that many entries. 0 sends an empty list.
                req.Cash.Denomination =
                    new DenominationType[inEnableDenomReq.ClsCash.DenomiNum];
                for (int i = 0; i < inEnableDenomReq.ClsCash.DenomiNum; i++)
                {
                    req.Cash.Denomination[i] = new DenominationType();
                    req.Cash.Denomination[i].cc = inEnableDenomReq.ClsCash.Denom[i].Cc;
                    req.Cash.Denomination[i].fv = inEnableDenomReq.ClsCash.Denom[i].Fv.ToString();
                    req.Cash.Denomination[i].rev = inEnableDenomReq.ClsCash.Denom[i].Revision.ToString();
                    req.Cash.Denomination[i].devid = inEnableDenomReq.ClsCash.Denom[i].Devid.ToString();
                    req.Cash.Denomination[i].Piece = inEnableDenomReq.ClsCash.Denom[i].Piece.ToString();
                    req.Cash.Denomination[i].Status = inEnableDenomReq.ClsCash.Denom[i].Status.ToString();
                }

                //---------
                // wobApi
                //---------
                //EnableDenom
                clsWebService.EnableDenomOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }
            LogWriter.writeDebugLog("[WebService]EnableDenomOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteEnableDenomOperation. Errors are logged, and an
        /// unreadable result skips the event.
        /// </summary>
        public void EnableDenomOperationCompleted(object sender, EnableDenomOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]EnableDenomOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsEnableDenomResInfo.response = e.Result;

                OnCompleteEnableDenomOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]EnableDenomOperationCompleted End");
        }

        public event EventHandler CompleteEnableDenomOperation;
        protected virtual void OnCompleteEnableDenomOperation(EventArgs e)
        {
            if (CompleteEnableDenomOperation != null)
                CompleteEnableDenomOperation(this, e);
        }

        /// <summary>
        /// Input for DisableDenomOperation, with the same settable ClsCash as the enable request.
        /// </summary>
        public class DisableDenomRequestInformation
        {
            private Cash mClsCash = new Cash();
            public Cash ClsCash
            {
                get { return mClsCash; }
                set { mClsCash = value; }
            }
        }

        /// <summary>
        /// Holds the disable-denomination reply. It is set to null before each request.
        /// </summary>
        public DisableDenomResponseInformation clsDisableDenomResInfo = new DisableDenomResponseInformation();
        public class DisableDenomResponseInformation
        {
            public DisableDenomResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Same request shape and error handling as EnableDenomOperation; only the operation sent
        /// differs.
        /// </summary>
        public void DisableDenomOperation(DisableDenomRequestInformation inDisableDenomReq)
        {
            LogWriter.writeDebugLog("[WebService]DisableDenomOperation Start");

            clsDisableDenomResInfo.initialize();

            DisableDenomRequestType req = new DisableDenomRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Cash = new CashType();
                req.Cash.type = inDisableDenomReq.ClsCash.Type.ToString();
                // Sized by DenomiNum and filled from Denom in order; a shorter Denom makes the
                // indexing throw, and the failure is logged.
                req.Cash.Denomination =
                    new DenominationType[inDisableDenomReq.ClsCash.DenomiNum];
                for (int i = 0; i < inDisableDenomReq.ClsCash.DenomiNum; i++)
                {
                    req.Cash.Denomination[i] = new DenominationType();
                    req.Cash.Denomination[i].cc = inDisableDenomReq.ClsCash.Denom[i].Cc;
                    req.Cash.Denomination[i].fv = inDisableDenomReq.ClsCash.Denom[i].Fv.ToString();
                    req.Cash.Denomination[i].rev = inDisableDenomReq.ClsCash.Denom[i].Revision.ToString();
                    req.Cash.Denomination[i].devid = inDisableDenomReq.ClsCash.Denom[i].Devid.ToString();
                    req.Cash.Denomination[i].Piece = inDisableDenomReq.ClsCash.Denom[i].Piece.ToString();
                    req.Cash.Denomination[i].Status = inDisableDenomReq.ClsCash.Denom[i].Status.ToString();
                }

                //---------
                // wobApi
                //---------
                //DisableDenom
                clsWebService.DisableDenomOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]DisableDenomOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteDisableDenomOperation inside one try.
        /// </summary>
        public void DisableDenomOperationCompleted(object sender, DisableDenomOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]DisableDenomOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsDisableDenomResInfo.response = e.Result;

                OnCompleteDisableDenomOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]DisableDenomOperationCompleted End");
        }

        public event EventHandler CompleteDisableDenomOperation;
        protected virtual void OnCompleteDisableDenomOperation(EventArgs e)
        {
            if (CompleteDisableDenomOperation != null)
                CompleteDisableDenomOperation(this, e);
        }

        /// <summary>
        /// Holds the power-control reply. It is set to null before each request.
        /// </summary>
        public PowerControlResponseInformation clsPowerControlResInfo = new PowerControlResponseInformation();
        public class PowerControlResponseInformation
        {
            public PowerControlResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// The option is already a string and is passed through unchanged. Errors are logged and
        /// swallowed.
        /// </summary>
        public void PowerControlOperation(string inOptionType)
        {
            LogWriter.writeDebugLog("[WebService]PowerControlOperation Start");

            clsPowerControlResInfo.initialize();

            PowerControlRequestType req = new PowerControlRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Option = new PowerControlOptionType();
                req.Option.type = inOptionType;

                //---------
                // wobApi
                //---------
                //PowerControl
                clsWebService.PowerControlOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]PowerControlOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompletePowerControlOperation, logging any failure.
        /// </summary>
        public void PowerControlOperationCompleted(object sender, PowerControlOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]PowerControlOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsPowerControlResInfo.response = e.Result;

                OnCompletePowerControlOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]PowerControlOperationCompleted End");
        }

        public event EventHandler CompletePowerControlOperation;
        protected virtual void OnCompletePowerControlOperation(EventArgs e)
        {
            if (CompletePowerControlOperation != null)
                CompletePowerControlOperation(this, e);
        }

        /// <summary>
        /// Holds the adjust-time reply. It is set to null before each request.
        /// </summary>
        public AdjustTimeResponseInformation clsAdjustTimeResInfo = new AdjustTimeResponseInformation();
        public class AdjustTimeResponseInformation
        {
            public AdjustTimeResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Sends the given DateTime as it is, with no time zone conversion, split into separate
        /// date and time fields.
        /// </summary>
        public void AdjustTimeOperation(DateTime inDateTime)
        {
            LogWriter.writeDebugLog("[WebService]AdjustTimeOperation Start");

            clsAdjustTimeResInfo.initialize();

            AdjustTimeRequestType req = new AdjustTimeRequestType();

            try{
                //リクエスト部のセット
                req.Id = UserInformation.ID;
                req.SeqNo = UserInformation.SequenceNumber.ToString();
                req.SessionID = UserInformation.SessionID;

                req.Date = new AdjustTimeDateType();
                // Each component is plain decimal text with no padding: 9:05:07 sends hour "9",
                // minute "5" and second "7".
                req.Date.year = inDateTime.Year.ToString();
                req.Date.month = inDateTime.Month.ToString();
                req.Date.day = inDateTime.Day.ToString();

                req.Time = new AdjustTimeTimeType();
                req.Time.hour = inDateTime.Hour.ToString();
                req.Time.minute = inDateTime.Minute.ToString();
                req.Time.second = inDateTime.Second.ToString();

                //---------
                // wobApi
                //---------
                //AdjustTime
                clsWebService.AdjustTimeOperationAsync(req);
            } catch (Exception e) {
                LogWriter.writeDebugLog(e.ToString());
            }

            LogWriter.writeDebugLog("[WebService]AdjustTimeOperation End");
        }
        /// <summary>
        /// Stores the reply and raises CompleteAdjustTimeOperation. Errors are logged, and an
        /// unreadable result skips the event.
        /// </summary>
        public void AdjustTimeOperationCompleted(object sender, AdjustTimeOperationCompletedEventArgs e) {
            LogWriter.writeDebugLog("[WebService]AdjustTimeOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsAdjustTimeResInfo.response = e.Result;

                OnCompleteAdjustTimeOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]AdjustTimeOperationCompleted End");
        }

        public event EventHandler CompleteAdjustTimeOperation;
        protected virtual void OnCompleteAdjustTimeOperation(EventArgs e)
        {
            if (CompleteAdjustTimeOperation != null)
                CompleteAdjustTimeOperation(this, e);
        }
        
        /// <summary>
        /// Holds the start-replenishment-from-cassette reply. The matching request method does not
        /// clear it, so it keeps the previous reply until a new one arrives.
        /// </summary>
        public StartReplenishmentFromCassetteResponseInformation
            clsStartReplenishmentFromCassetteResInfo =
            new StartReplenishmentFromCassetteResponseInformation();
        public class StartReplenishmentFromCassetteResponseInformation
        {
            public StartReplenishmentFromCassetteResponseType response;
            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Builds and sends with no reset of the holder and no try/catch. Errors while building or
        /// starting the request reach the caller.
        /// </summary>
        public void StartReplenishmentFromCassetteOperation()
        {
            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromCassetteOperation Start");

            StartReplenishmentFromCassetteRequestType req =
                new StartReplenishmentFromCassetteRequestType();
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;
            clsWebService.StartReplenishmentFromCassetteOperationAsync(req);
            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromCassetteOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteStartReplenishmentFromCassetteOperation. Failures
        /// are logged, and an unreadable result means no event.
        /// </summary>
        public void StartReplenishmentFromCassetteOperationCompleted(
            object sender, StartReplenishmentFromCassetteOperationCompletedEventArgs e)
        {
            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromCassetteOperationCompleted Start");

            try
            {
                //受信したレスポンスを保存
                clsStartReplenishmentFromCassetteResInfo.response = e.Result;
                
                OnCompleteStartReplenishmentFromCassetteOperation(new EventArgs());
            }
            catch (Exception re)
            {
                LogWriter.writeDebugLog(re.ToString());
            }
            LogWriter.writeDebugLog("[WebService]StartReplenishmentFromCassetteOperationCompleted End");
        }

        public event EventHandler CompleteStartReplenishmentFromCassetteOperation;
        protected virtual void OnCompleteStartReplenishmentFromCassetteOperation(EventArgs e)
        {
            if (CompleteStartReplenishmentFromCassetteOperation != null)
                CompleteStartReplenishmentFromCassetteOperation(this, e);
        }

        /// <summary>
        /// Holds the end-replenishment-from-cassette reply. Like the start holder, it is not
        /// cleared before a request.
        /// </summary>
        public EndReplenishmentFromCassetteResponseInformation
            clsEndReplenishmentFromCassetteResInfo =
            new EndReplenishmentFromCassetteResponseInformation();
        public class EndReplenishmentFromCassetteResponseInformation
        {
            public EndReplenishmentFromCassetteResponseType response;
            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Same pattern as the cassette start: no reset and no try/catch, so exceptions reach the
        /// caller.
        /// </summary>
        public void EndReplenishmentFromCassetteOperation()
        {
            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromCassetteOperation Start");
            EndReplenishmentFromCassetteRequestType req =
                new EndReplenishmentFromCassetteRequestType();
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;
            clsWebService.EndReplenishmentFromCassetteOperationAsync(req);
            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromCassetteOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteEndReplenishmentFromCassetteOperation inside one
        /// try.
        /// </summary>
        public void EndReplenishmentFromCassetteOperationCompleted(
            object sender, EndReplenishmentFromCassetteOperationCompletedEventArgs e)
        {
            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromCassetteOperationCompleted Start");

            try
            {
                //受信したレスポンスを保存
                clsEndReplenishmentFromCassetteResInfo.response = e.Result;
                
                OnCompleteEndReplenishmentFromCassetteOperation(new EventArgs());
            }
            catch (Exception re)
            {
                LogWriter.writeDebugLog(re.ToString());
            }
            LogWriter.writeDebugLog("[WebService]EndReplenishmentFromCassetteOperationCompleted End");
        }

        public event EventHandler CompleteEndReplenishmentFromCassetteOperation;
        protected virtual void OnCompleteEndReplenishmentFromCassetteOperation(EventArgs e)
        {
            if (CompleteEndReplenishmentFromCassetteOperation != null)
                CompleteEndReplenishmentFromCassetteOperation(this, e);
        }

        /// <summary>
        /// Holds the unlock reply. UnLockUnitOperation sets it to null before sending.
        /// </summary>
        public UnLockUnitResponseInformation clsUnLockUnitResInfo = new UnLockUnitResponseInformation();
        public class UnLockUnitResponseInformation
        {
            public UnLockUnitResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Passes the option string unchanged. There is no try/catch, so build or start errors
        /// reach the caller after the holder has been cleared.
        /// </summary>
        public void UnLockUnitOperation(string inOptionType)
        {
            LogWriter.writeDebugLog("[WebService]UnLockUnitOperation Start");

            clsUnLockUnitResInfo.initialize();

            UnLockUnitRequestType req = new UnLockUnitRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            req.Option = new UnLockUnitOptionType();
            req.Option.type = inOptionType;

            //---------
            // wobApi
            //---------
            //UnLockUnit
            clsWebService.UnLockUnitOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]UnLockUnitOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteUnLockUnitOperation. Errors are logged, and an
        /// unreadable result skips the event.
        /// </summary>
        public void UnLockUnitOperationCompleted(object sender, UnLockUnitOperationCompletedEventArgs e) {

            LogWriter.writeDebugLog("[WebService]UnLockUnitOperationCompleted Start");

            try {
                //受信したレスポンスを保存
                clsUnLockUnitResInfo.response = e.Result;

                OnCompleteUnLockUnitOperation(new EventArgs());
            } catch (Exception re) {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]UnLockUnitOperationCompleted End");
        }

        public event EventHandler CompleteUnLockUnitOperation;
        protected virtual void OnCompleteUnLockUnitOperation(EventArgs e)
        {
            if (CompleteUnLockUnitOperation != null)
                CompleteUnLockUnitOperation(this, e);
        }

        /// <summary>
        /// Holds the lock reply. LockUnitOperation sets it to null before sending.
        /// </summary>
        public LockUnitResponseInformation clsLockUnitResInfo = new LockUnitResponseInformation();
        public class LockUnitResponseInformation
        {
            public LockUnitResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Mirror of UnLockUnitOperation: the option string is passed unchanged and exceptions
        /// reach the caller.
        /// </summary>
        public void LockUnitOperation(string inOptionType)
        {
            LogWriter.writeDebugLog("[WebService]LockUnitOperation Start");

            clsLockUnitResInfo.initialize();

            LockUnitRequestType req = new LockUnitRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            req.Option = new LockUnitOptionType();
            req.Option.type = inOptionType;

            //---------
            // wobApi
            //---------
            //LockUnit
            clsWebService.LockUnitOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]LockUnitOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteLockUnitOperation inside one try.
        /// </summary>
        public void LockUnitOperationCompleted(object sender, LockUnitOperationCompletedEventArgs e)
        {
            LogWriter.writeDebugLog("[WebService]LockUnitOperationCompleted Start");

            try
            {
                //受信したレスポンスを保存
                clsLockUnitResInfo.response = e.Result;

                OnCompleteLockUnitOperation(new EventArgs());
            }
            catch (Exception re)
            {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]LockUnitOperationCompleted End");
        }

        public event EventHandler CompleteLockUnitOperation;
        protected virtual void OnCompleteLockUnitOperation(EventArgs e)
        {
            if (CompleteLockUnitOperation != null)
                CompleteLockUnitOperation(this, e);
        }
        
        /// <summary>
        /// Holds the open-exit-cover reply. It is set to null before each request.
        /// </summary>
        public OpenExitCoverResponseInformation clsOpenExitCoverResInfo = new OpenExitCoverResponseInformation();
        public class OpenExitCoverResponseInformation
        {
            public OpenExitCoverResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Sends only the ID, sequence number and session ID, with no try/catch, so errors reach
        /// the caller.
        /// </summary>
        public void OpenExitCoverOperation()
        {
            LogWriter.writeDebugLog("[WebService]OpenExitCoverOperation Start");

            clsOpenExitCoverResInfo.initialize();

            OpenExitCoverRequestType req = new OpenExitCoverRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //OpenExitCover
            clsWebService.OpenExitCoverOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]OpenExitCoverOperation End");
        }

        /// <summary>
        /// Stores the reply and raises CompleteOpenExitCoverOperation. Failures are logged, and an
        /// unreadable result means no event.
        /// </summary>
        public void OpenExitCoverOperationCompleted(object sender, OpenExitCoverOperationCompletedEventArgs e)
        {
            LogWriter.writeDebugLog("[WebService]OpenExitCoverOperationCompleted Start");

            try
            {
                //受信したレスポンスを保存
                clsOpenExitCoverResInfo.response = e.Result;

                OnCompleteOpenExitCoverOperation(new EventArgs());
            }
            catch (Exception re)
            {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]OpenExitCoverOperationCompleted End");
        }

        public event EventHandler CompleteOpenExitCoverOperation;
        protected virtual void OnCompleteOpenExitCoverOperation(EventArgs e)
        {
            if (CompleteOpenExitCoverOperation != null)
                CompleteOpenExitCoverOperation(this, e);
        }
        
        /// <summary>
        /// Holds the close-exit-cover reply. It is set to null before each request.
        /// </summary>
        public CloseExitCoverResponseInformation clsCloseExitCoverResInfo = new CloseExitCoverResponseInformation();
        public class CloseExitCoverResponseInformation
        {
            public CloseExitCoverResponseType response;

            public void initialize()
            {
                response = null;
            }
        }

        /// <summary>
        /// Same request shape and error behaviour as OpenExitCoverOperation.
        /// </summary>
        public void CloseExitCoverOperation()
        {
            LogWriter.writeDebugLog("[WebService]CloseExitCoverOperation Start");

            clsCloseExitCoverResInfo.initialize();

            CloseExitCoverRequestType req = new CloseExitCoverRequestType();

            //リクエスト部のセット
            req.Id = UserInformation.ID;
            req.SeqNo = UserInformation.SequenceNumber.ToString();
            req.SessionID = UserInformation.SessionID;

            //---------
            // wobApi
            //---------
            //CloseExitCover
            clsWebService.CloseExitCoverOperationAsync(req);

            LogWriter.writeDebugLog("[WebService]CloseExitCoverOperation End");
        }

        /// <summary>
        /// Stores the reply, then raises CompleteCloseExitCoverOperation. Errors are logged, and an
        /// unreadable result skips the event.
        /// </summary>
        public void CloseExitCoverOperationCompleted(object sender, CloseExitCoverOperationCompletedEventArgs e)
        {
            LogWriter.writeDebugLog("[WebService]CloseExitCoverOperationCompleted Start");

            try
            {
                //受信したレスポンスを保存
                clsCloseExitCoverResInfo.response = e.Result;

                OnCompleteCloseExitCoverOperation(new EventArgs());
            }
            catch (Exception re)
            {
                LogWriter.writeDebugLog(re.ToString());
            }

            LogWriter.writeDebugLog("[WebService]CloseExitCoverOperationCompleted End");
        }

        public event EventHandler CompleteCloseExitCoverOperation;
        protected virtual void OnCompleteCloseExitCoverOperation(EventArgs e)
        {
            if (CompleteCloseExitCoverOperation != null)
                CompleteCloseExitCoverOperation(this, e);
        }

    }
}
