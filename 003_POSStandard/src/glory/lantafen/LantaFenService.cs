namespace POSStandard.glory.lantafen {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Threading;
    using System.Web.Services;
    using System.Web.Services.Description;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    [WebServiceBinding(Name="LantaFenServiceSoapBinding", Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class LantaFenService : SoapHttpClientProtocol {
        private SendOrPostCallback AdjustTimeOperationOperationCompleted;
        private SendOrPostCallback CashinCancelOperationOperationCompleted;
        private SendOrPostCallback CashoutOperationOperationCompleted;
        private SendOrPostCallback ChangeOperationOperationCompleted;
        private SendOrPostCallback CloseExitCoverOperationOperationCompleted;
        private SendOrPostCallback CollectOperationOperationCompleted;
        private SendOrPostCallback CounterClearOperationOperationCompleted;
        private SendOrPostCallback DisableDenomOperationOperationCompleted;
        private SendOrPostCallback EnableDenomOperationOperationCompleted;
        private SendOrPostCallback EndCashinOperationOperationCompleted;
        private SendOrPostCallback EndReplenishmentFromCassetteOperationOperationCompleted;
        private SendOrPostCallback EndReplenishmentFromEntranceOperationOperationCompleted;
        private SendOrPostCallback GetStatusOperationCompleted;
        private SendOrPostCallback InventoryOperationOperationCompleted;
        private SendOrPostCallback LockUnitOperationOperationCompleted;
        private SendOrPostCallback OpenExitCoverOperationOperationCompleted;
        private SendOrPostCallback PowerControlOperationOperationCompleted;
        private SendOrPostCallback RefreshSalesTotalOperationOperationCompleted;
        private SendOrPostCallback ReplenishmentFromEntranceCancelOperationOperationCompleted;
        private SendOrPostCallback ResetOperationOperationCompleted;
        private SendOrPostCallback ReturnCashOperationOperationCompleted;
        private SendOrPostCallback StartCashinOperationOperationCompleted;
        private SendOrPostCallback StartDownloadOperationOperationCompleted;
        private SendOrPostCallback StartLogreadOperationOperationCompleted;
        private SendOrPostCallback StartReplenishmentFromCassetteOperationOperationCompleted;
        private SendOrPostCallback StartReplenishmentFromEntranceOperationOperationCompleted;
        private SendOrPostCallback UnLockUnitOperationOperationCompleted;
        public LantaFenService() {
            this.Url = global::POSStandard.Properties.Settings.Default.POSStandard_WebReference_LantaFenService;
        }
        public event AdjustTimeOperationCompletedEventHandler AdjustTimeOperationCompleted;
        public event CashinCancelOperationCompletedEventHandler CashinCancelOperationCompleted;
        public event CashoutOperationCompletedEventHandler CashoutOperationCompleted;
        public event ChangeOperationCompletedEventHandler ChangeOperationCompleted;
        public event CloseExitCoverOperationCompletedEventHandler CloseExitCoverOperationCompleted;
        public event CollectOperationCompletedEventHandler CollectOperationCompleted;
        public event CounterClearOperationCompletedEventHandler CounterClearOperationCompleted;
        public event DisableDenomOperationCompletedEventHandler DisableDenomOperationCompleted;
        public event EnableDenomOperationCompletedEventHandler EnableDenomOperationCompleted;
        public event EndCashinOperationCompletedEventHandler EndCashinOperationCompleted;
        public event EndReplenishmentFromCassetteOperationCompletedEventHandler EndReplenishmentFromCassetteOperationCompleted;
        public event EndReplenishmentFromEntranceOperationCompletedEventHandler EndReplenishmentFromEntranceOperationCompleted;
        public event GetStatusCompletedEventHandler GetStatusCompleted;
        public event InventoryOperationCompletedEventHandler InventoryOperationCompleted;
        public event LockUnitOperationCompletedEventHandler LockUnitOperationCompleted;
        public event OpenExitCoverOperationCompletedEventHandler OpenExitCoverOperationCompleted;
        public event PowerControlOperationCompletedEventHandler PowerControlOperationCompleted;
        public event RefreshSalesTotalOperationCompletedEventHandler RefreshSalesTotalOperationCompleted;
        public event ReplenishmentFromEntranceCancelOperationCompletedEventHandler ReplenishmentFromEntranceCancelOperationCompleted;
        public event ResetOperationCompletedEventHandler ResetOperationCompleted;
        public event ReturnCashOperationCompletedEventHandler ReturnCashOperationCompleted;
        public event StartCashinOperationCompletedEventHandler StartCashinOperationCompleted;
        public event StartDownloadOperationCompletedEventHandler StartDownloadOperationCompleted;
        public event StartLogreadOperationCompletedEventHandler StartLogreadOperationCompleted;
        public event StartReplenishmentFromCassetteOperationCompletedEventHandler StartReplenishmentFromCassetteOperationCompleted;
        public event StartReplenishmentFromEntranceOperationCompletedEventHandler StartReplenishmentFromEntranceOperationCompleted;
        public event UnLockUnitOperationCompletedEventHandler UnLockUnitOperationCompleted;
        
        [SoapDocumentMethod("urn:AdjustTimeOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("AdjustTimeResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public AdjustTimeResponseType AdjustTimeOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] AdjustTimeRequestType AdjustTimeRequest) {
            object[] results = this.Invoke("AdjustTimeOperation", new object[] {
                        AdjustTimeRequest});
            return ((AdjustTimeResponseType)(results[0]));
        }
        public void AdjustTimeOperationAsync(AdjustTimeRequestType AdjustTimeRequest) {
            this.AdjustTimeOperationAsync(AdjustTimeRequest, null);
        }
        public void AdjustTimeOperationAsync(AdjustTimeRequestType AdjustTimeRequest, object userState) {
            if ((this.AdjustTimeOperationOperationCompleted == null)) {
                this.AdjustTimeOperationOperationCompleted = new SendOrPostCallback(this.OnAdjustTimeOperationOperationCompleted);
            }
            this.InvokeAsync("AdjustTimeOperation", new object[] {
                        AdjustTimeRequest}, this.AdjustTimeOperationOperationCompleted, userState);
        }
        private void OnAdjustTimeOperationOperationCompleted(object arg) {
            if ((this.AdjustTimeOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.AdjustTimeOperationCompleted(this, new AdjustTimeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:CashinCancelOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("CashinCancelResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public CashinCancelResponseType CashinCancelOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] CashinCancelRequestType CashinCancelRequest) {
            object[] results = this.Invoke("CashinCancelOperation", new object[] {
                        CashinCancelRequest});
            return ((CashinCancelResponseType)(results[0]));
        }
        public void CashinCancelOperationAsync(CashinCancelRequestType CashinCancelRequest) {
            this.CashinCancelOperationAsync(CashinCancelRequest, null);
        }
        public void CashinCancelOperationAsync(CashinCancelRequestType CashinCancelRequest, object userState) {
            if ((this.CashinCancelOperationOperationCompleted == null)) {
                this.CashinCancelOperationOperationCompleted = new SendOrPostCallback(this.OnCashinCancelOperationOperationCompleted);
            }
            this.InvokeAsync("CashinCancelOperation", new object[] {
                        CashinCancelRequest}, this.CashinCancelOperationOperationCompleted, userState);
        }
        private void OnCashinCancelOperationOperationCompleted(object arg) {
            if ((this.CashinCancelOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.CashinCancelOperationCompleted(this, new CashinCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:CashoutOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("CashoutResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public CashoutResponseType CashoutOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] CashoutRequestType CashoutRequest) {
            object[] results = this.Invoke("CashoutOperation", new object[] {
                        CashoutRequest});
            return ((CashoutResponseType)(results[0]));
        }
        public void CashoutOperationAsync(CashoutRequestType CashoutRequest) {
            this.CashoutOperationAsync(CashoutRequest, null);
        }
        public void CashoutOperationAsync(CashoutRequestType CashoutRequest, object userState) {
            if ((this.CashoutOperationOperationCompleted == null)) {
                this.CashoutOperationOperationCompleted = new SendOrPostCallback(this.OnCashoutOperationOperationCompleted);
            }
            this.InvokeAsync("CashoutOperation", new object[] {
                        CashoutRequest}, this.CashoutOperationOperationCompleted, userState);
        }
        private void OnCashoutOperationOperationCompleted(object arg) {
            if ((this.CashoutOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.CashoutOperationCompleted(this, new CashoutOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:ChangeCancelOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("ChangeCancelResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public ChangeCancelResponseType ChangeCancelOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] ChangeCancelRequestType ChangeCancelRequest) {
            object[] results = this.Invoke("ChangeCancelOperation", new object[] {
                        ChangeCancelRequest});
            return ((ChangeCancelResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:ChangeOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("ChangeResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public ChangeResponseType ChangeOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] ChangeRequestType ChangeRequest) {
            object[] results = this.Invoke("ChangeOperation", new object[] {
                        ChangeRequest});
            return ((ChangeResponseType)(results[0]));
        }
        public void ChangeOperationAsync(ChangeRequestType ChangeRequest) {
            this.ChangeOperationAsync(ChangeRequest, null);
        }
        public void ChangeOperationAsync(ChangeRequestType ChangeRequest, object userState) {
            if ((this.ChangeOperationOperationCompleted == null)) {
                this.ChangeOperationOperationCompleted = new SendOrPostCallback(this.OnChangeOperationOperationCompleted);
            }
            this.InvokeAsync("ChangeOperation", new object[] {
                        ChangeRequest}, this.ChangeOperationOperationCompleted, userState);
        }
        private void OnChangeOperationOperationCompleted(object arg) {
            if ((this.ChangeOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.ChangeOperationCompleted(this, new ChangeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:CloseExitCoverOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("CloseExitCoverResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public CloseExitCoverResponseType CloseExitCoverOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] CloseExitCoverRequestType CloseExitCoverRequest) {
            object[] results = this.Invoke("CloseExitCoverOperation", new object[] {
                        CloseExitCoverRequest});
            return ((CloseExitCoverResponseType)(results[0]));
        }
        public void CloseExitCoverOperationAsync(CloseExitCoverRequestType CloseExitCoverRequest) {
            this.CloseExitCoverOperationAsync(CloseExitCoverRequest, null);
        }
        public void CloseExitCoverOperationAsync(CloseExitCoverRequestType CloseExitCoverRequest, object userState) {
            if ((this.CloseExitCoverOperationOperationCompleted == null)) {
                this.CloseExitCoverOperationOperationCompleted = new SendOrPostCallback(this.OnCloseExitCoverOperationOperationCompleted);
            }
            this.InvokeAsync("CloseExitCoverOperation", new object[] {
                        CloseExitCoverRequest}, this.CloseExitCoverOperationOperationCompleted, userState);
        }
        private void OnCloseExitCoverOperationOperationCompleted(object arg) {
            if ((this.CloseExitCoverOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.CloseExitCoverOperationCompleted(this, new CloseExitCoverOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:CloseOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("CloseResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public CloseResponseType CloseOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] CloseRequestType CloseRequest) {
            object[] results = this.Invoke("CloseOperation", new object[] {
                        CloseRequest});
            return ((CloseResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:CollectOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("CollectResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public CollectResponseType CollectOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] CollectRequestType CollectRequest) {
            object[] results = this.Invoke("CollectOperation", new object[] {
                        CollectRequest});
            return ((CollectResponseType)(results[0]));
        }
        public void CollectOperationAsync(CollectRequestType CollectRequest) {
            this.CollectOperationAsync(CollectRequest, null);
        }
        public void CollectOperationAsync(CollectRequestType CollectRequest, object userState) {
            if ((this.CollectOperationOperationCompleted == null)) {
                this.CollectOperationOperationCompleted = new SendOrPostCallback(this.OnCollectOperationOperationCompleted);
            }
            this.InvokeAsync("CollectOperation", new object[] {
                        CollectRequest}, this.CollectOperationOperationCompleted, userState);
        }
        private void OnCollectOperationOperationCompleted(object arg) {
            if ((this.CollectOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.CollectOperationCompleted(this, new CollectOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:CounterClearOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("CounterClearResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public CounterClearResponseType CounterClearOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] CounterClearRequestType CounterClearRequest) {
            object[] results = this.Invoke("CounterClearOperation", new object[] {
                        CounterClearRequest});
            return ((CounterClearResponseType)(results[0]));
        }
        public void CounterClearOperationAsync(CounterClearRequestType CounterClearRequest) {
            this.CounterClearOperationAsync(CounterClearRequest, null);
        }
        public void CounterClearOperationAsync(CounterClearRequestType CounterClearRequest, object userState) {
            if ((this.CounterClearOperationOperationCompleted == null)) {
                this.CounterClearOperationOperationCompleted = new SendOrPostCallback(this.OnCounterClearOperationOperationCompleted);
            }
            this.InvokeAsync("CounterClearOperation", new object[] {
                        CounterClearRequest}, this.CounterClearOperationOperationCompleted, userState);
        }
        private void OnCounterClearOperationOperationCompleted(object arg) {
            if ((this.CounterClearOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.CounterClearOperationCompleted(this, new CounterClearOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:DisableDenomOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("DisableDenomResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public DisableDenomResponseType DisableDenomOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] DisableDenomRequestType DisableDenomRequest) {
            object[] results = this.Invoke("DisableDenomOperation", new object[] {
                        DisableDenomRequest});
            return ((DisableDenomResponseType)(results[0]));
        }
        public void DisableDenomOperationAsync(DisableDenomRequestType DisableDenomRequest) {
            this.DisableDenomOperationAsync(DisableDenomRequest, null);
        }
        public void DisableDenomOperationAsync(DisableDenomRequestType DisableDenomRequest, object userState) {
            if ((this.DisableDenomOperationOperationCompleted == null)) {
                this.DisableDenomOperationOperationCompleted = new SendOrPostCallback(this.OnDisableDenomOperationOperationCompleted);
            }
            this.InvokeAsync("DisableDenomOperation", new object[] {
                        DisableDenomRequest}, this.DisableDenomOperationOperationCompleted, userState);
        }
        private void OnDisableDenomOperationOperationCompleted(object arg) {
            if ((this.DisableDenomOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.DisableDenomOperationCompleted(this, new DisableDenomOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:EnableDenomOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("EnableDenomResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public EnableDenomResponseType EnableDenomOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] EnableDenomRequestType EnableDenomRequest) {
            object[] results = this.Invoke("EnableDenomOperation", new object[] {
                        EnableDenomRequest});
            return ((EnableDenomResponseType)(results[0]));
        }
        public void EnableDenomOperationAsync(EnableDenomRequestType EnableDenomRequest) {
            this.EnableDenomOperationAsync(EnableDenomRequest, null);
        }
        public void EnableDenomOperationAsync(EnableDenomRequestType EnableDenomRequest, object userState) {
            if ((this.EnableDenomOperationOperationCompleted == null)) {
                this.EnableDenomOperationOperationCompleted = new SendOrPostCallback(this.OnEnableDenomOperationOperationCompleted);
            }
            this.InvokeAsync("EnableDenomOperation", new object[] {
                        EnableDenomRequest}, this.EnableDenomOperationOperationCompleted, userState);
        }
        private void OnEnableDenomOperationOperationCompleted(object arg) {
            if ((this.EnableDenomOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.EnableDenomOperationCompleted(this, new EnableDenomOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:EndCashinOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("EndCashinResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public EndCashinResponseType EndCashinOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] EndCashinRequestType EndCashinRequest) {
            object[] results = this.Invoke("EndCashinOperation", new object[] {
                        EndCashinRequest});
            return ((EndCashinResponseType)(results[0]));
        }
        public void EndCashinOperationAsync(EndCashinRequestType EndCashinRequest) {
            this.EndCashinOperationAsync(EndCashinRequest, null);
        }
        public void EndCashinOperationAsync(EndCashinRequestType EndCashinRequest, object userState) {
            if ((this.EndCashinOperationOperationCompleted == null)) {
                this.EndCashinOperationOperationCompleted = new SendOrPostCallback(this.OnEndCashinOperationOperationCompleted);
            }
            this.InvokeAsync("EndCashinOperation", new object[] {
                        EndCashinRequest}, this.EndCashinOperationOperationCompleted, userState);
        }
        private void OnEndCashinOperationOperationCompleted(object arg) {
            if ((this.EndCashinOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.EndCashinOperationCompleted(this, new EndCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:EndReplenishmentFromCassetteOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("EndReplenishmentFromCassetteResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public EndReplenishmentFromCassetteResponseType EndReplenishmentFromCassetteOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] EndReplenishmentFromCassetteRequestType EndReplenishmentFromCassetteRequest) {
            object[] results = this.Invoke("EndReplenishmentFromCassetteOperation", new object[] {
                        EndReplenishmentFromCassetteRequest});
            return ((EndReplenishmentFromCassetteResponseType)(results[0]));
        }
        public void EndReplenishmentFromCassetteOperationAsync(EndReplenishmentFromCassetteRequestType EndReplenishmentFromCassetteRequest) {
            this.EndReplenishmentFromCassetteOperationAsync(EndReplenishmentFromCassetteRequest, null);
        }
        public void EndReplenishmentFromCassetteOperationAsync(EndReplenishmentFromCassetteRequestType EndReplenishmentFromCassetteRequest, object userState) {
            if ((this.EndReplenishmentFromCassetteOperationOperationCompleted == null)) {
                this.EndReplenishmentFromCassetteOperationOperationCompleted = new SendOrPostCallback(this.OnEndReplenishmentFromCassetteOperationOperationCompleted);
            }
            this.InvokeAsync("EndReplenishmentFromCassetteOperation", new object[] {
                        EndReplenishmentFromCassetteRequest}, this.EndReplenishmentFromCassetteOperationOperationCompleted, userState);
        }
        private void OnEndReplenishmentFromCassetteOperationOperationCompleted(object arg) {
            if ((this.EndReplenishmentFromCassetteOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.EndReplenishmentFromCassetteOperationCompleted(this, new EndReplenishmentFromCassetteOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:EndReplenishmentFromEntranceOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("EndReplenishmentFromEntranceResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public EndReplenishmentFromEntranceResponseType EndReplenishmentFromEntranceOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] EndReplenishmentFromEntranceRequestType EndReplenishmentFromEntranceRequest) {
            object[] results = this.Invoke("EndReplenishmentFromEntranceOperation", new object[] {
                        EndReplenishmentFromEntranceRequest});
            return ((EndReplenishmentFromEntranceResponseType)(results[0]));
        }
        public void EndReplenishmentFromEntranceOperationAsync(EndReplenishmentFromEntranceRequestType EndReplenishmentFromEntranceRequest) {
            this.EndReplenishmentFromEntranceOperationAsync(EndReplenishmentFromEntranceRequest, null);
        }
        public void EndReplenishmentFromEntranceOperationAsync(EndReplenishmentFromEntranceRequestType EndReplenishmentFromEntranceRequest, object userState) {
            if ((this.EndReplenishmentFromEntranceOperationOperationCompleted == null)) {
                this.EndReplenishmentFromEntranceOperationOperationCompleted = new SendOrPostCallback(this.OnEndReplenishmentFromEntranceOperationOperationCompleted);
            }
            this.InvokeAsync("EndReplenishmentFromEntranceOperation", new object[] {
                        EndReplenishmentFromEntranceRequest}, this.EndReplenishmentFromEntranceOperationOperationCompleted, userState);
        }
        private void OnEndReplenishmentFromEntranceOperationOperationCompleted(object arg) {
            if ((this.EndReplenishmentFromEntranceOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.EndReplenishmentFromEntranceOperationCompleted(this, new EndReplenishmentFromEntranceOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:GetStatus", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("StatusResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public StatusResponseType GetStatus([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] StatusRequestType StatusRequest) {
            object[] results = this.Invoke("GetStatus", new object[] {
                        StatusRequest});
            return ((StatusResponseType)(results[0]));
        }
        public void GetStatusAsync(StatusRequestType StatusRequest) {
            this.GetStatusAsync(StatusRequest, null);
        }
        public void GetStatusAsync(StatusRequestType StatusRequest, object userState) {
            if ((this.GetStatusOperationCompleted == null)) {
                this.GetStatusOperationCompleted = new SendOrPostCallback(this.OnGetStatusOperationCompleted);
            }
            this.InvokeAsync("GetStatus", new object[] {
                        StatusRequest}, this.GetStatusOperationCompleted, userState);
        }
        private void OnGetStatusOperationCompleted(object arg) {
            if ((this.GetStatusCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.GetStatusCompleted(this, new GetStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:InventoryOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("InventoryResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public InventoryResponseType InventoryOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] InventoryRequestType InventoryRequest) {
            object[] results = this.Invoke("InventoryOperation", new object[] {
                        InventoryRequest});
            return ((InventoryResponseType)(results[0]));
        }
        public void InventoryOperationAsync(InventoryRequestType InventoryRequest) {
            this.InventoryOperationAsync(InventoryRequest, null);
        }
        public void InventoryOperationAsync(InventoryRequestType InventoryRequest, object userState) {
            if ((this.InventoryOperationOperationCompleted == null)) {
                this.InventoryOperationOperationCompleted = new SendOrPostCallback(this.OnInventoryOperationOperationCompleted);
            }
            this.InvokeAsync("InventoryOperation", new object[] {
                        InventoryRequest}, this.InventoryOperationOperationCompleted, userState);
        }
        private void OnInventoryOperationOperationCompleted(object arg) {
            if ((this.InventoryOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.InventoryOperationCompleted(this, new InventoryOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:LockUnitOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("LockUnitResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public LockUnitResponseType LockUnitOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] LockUnitRequestType LockUnitRequest) {
            object[] results = this.Invoke("LockUnitOperation", new object[] {
                        LockUnitRequest});
            return ((LockUnitResponseType)(results[0]));
        }
        public void LockUnitOperationAsync(LockUnitRequestType LockUnitRequest) {
            this.LockUnitOperationAsync(LockUnitRequest, null);
        }
        public void LockUnitOperationAsync(LockUnitRequestType LockUnitRequest, object userState) {
            if ((this.LockUnitOperationOperationCompleted == null)) {
                this.LockUnitOperationOperationCompleted = new SendOrPostCallback(this.OnLockUnitOperationOperationCompleted);
            }
            this.InvokeAsync("LockUnitOperation", new object[] {
                        LockUnitRequest}, this.LockUnitOperationOperationCompleted, userState);
        }
        private void OnLockUnitOperationOperationCompleted(object arg) {
            if ((this.LockUnitOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.LockUnitOperationCompleted(this, new LockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:OccupyOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("OccupyResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public OccupyResponseType OccupyOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] OccupyRequestType OccupyRequest) {
            object[] results = this.Invoke("OccupyOperation", new object[] {
                        OccupyRequest});
            return ((OccupyResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:OpenExitCoverOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("OpenExitCoverResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public OpenExitCoverResponseType OpenExitCoverOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] OpenExitCoverRequestType OpenExitCoverRequest) {
            object[] results = this.Invoke("OpenExitCoverOperation", new object[] {
                        OpenExitCoverRequest});
            return ((OpenExitCoverResponseType)(results[0]));
        }
        public void OpenExitCoverOperationAsync(OpenExitCoverRequestType OpenExitCoverRequest) {
            this.OpenExitCoverOperationAsync(OpenExitCoverRequest, null);
        }
        public void OpenExitCoverOperationAsync(OpenExitCoverRequestType OpenExitCoverRequest, object userState) {
            if ((this.OpenExitCoverOperationOperationCompleted == null)) {
                this.OpenExitCoverOperationOperationCompleted = new SendOrPostCallback(this.OnOpenExitCoverOperationOperationCompleted);
            }
            this.InvokeAsync("OpenExitCoverOperation", new object[] {
                        OpenExitCoverRequest}, this.OpenExitCoverOperationOperationCompleted, userState);
        }
        private void OnOpenExitCoverOperationOperationCompleted(object arg) {
            if ((this.OpenExitCoverOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.OpenExitCoverOperationCompleted(this, new OpenExitCoverOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:OpenOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("OpenResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public OpenResponseType OpenOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] OpenRequestType OpenRequest) {
            object[] results = this.Invoke("OpenOperation", new object[] {
                        OpenRequest});
            return ((OpenResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:PowerControlOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("PowerControlResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public PowerControlResponseType PowerControlOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] PowerControlRequestType PowerControlRequest) {
            object[] results = this.Invoke("PowerControlOperation", new object[] {
                        PowerControlRequest});
            return ((PowerControlResponseType)(results[0]));
        }
        public void PowerControlOperationAsync(PowerControlRequestType PowerControlRequest) {
            this.PowerControlOperationAsync(PowerControlRequest, null);
        }
        public void PowerControlOperationAsync(PowerControlRequestType PowerControlRequest, object userState) {
            if ((this.PowerControlOperationOperationCompleted == null)) {
                this.PowerControlOperationOperationCompleted = new SendOrPostCallback(this.OnPowerControlOperationOperationCompleted);
            }
            this.InvokeAsync("PowerControlOperation", new object[] {
                        PowerControlRequest}, this.PowerControlOperationOperationCompleted, userState);
        }
        private void OnPowerControlOperationOperationCompleted(object arg) {
            if ((this.PowerControlOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.PowerControlOperationCompleted(this, new PowerControlOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:RefreshSalesTotalOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("RefreshSalesTotalResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public RefreshSalesTotalResponseType RefreshSalesTotalOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] RefreshSalesTotalRequestType RefreshSalesTotalRequest) {
            object[] results = this.Invoke("RefreshSalesTotalOperation", new object[] {
                        RefreshSalesTotalRequest});
            return ((RefreshSalesTotalResponseType)(results[0]));
        }
        public void RefreshSalesTotalOperationAsync(RefreshSalesTotalRequestType RefreshSalesTotalRequest) {
            this.RefreshSalesTotalOperationAsync(RefreshSalesTotalRequest, null);
        }
        public void RefreshSalesTotalOperationAsync(RefreshSalesTotalRequestType RefreshSalesTotalRequest, object userState) {
            if ((this.RefreshSalesTotalOperationOperationCompleted == null)) {
                this.RefreshSalesTotalOperationOperationCompleted = new SendOrPostCallback(this.OnRefreshSalesTotalOperationOperationCompleted);
            }
            this.InvokeAsync("RefreshSalesTotalOperation", new object[] {
                        RefreshSalesTotalRequest}, this.RefreshSalesTotalOperationOperationCompleted, userState);
        }
        private void OnRefreshSalesTotalOperationOperationCompleted(object arg) {
            if ((this.RefreshSalesTotalOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.RefreshSalesTotalOperationCompleted(this, new RefreshSalesTotalOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:RegisterEventOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("RegisterEventResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public RegisterEventResponseType RegisterEventOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] RegisterEventRequestType RegisterEventRequest) {
            object[] results = this.Invoke("RegisterEventOperation", new object[] {
                        RegisterEventRequest});
            return ((RegisterEventResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:ReleaseOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("ReleaseResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public ReleaseResponseType ReleaseOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] ReleaseRequestType ReleaseRequest) {
            object[] results = this.Invoke("ReleaseOperation", new object[] {
                        ReleaseRequest});
            return ((ReleaseResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:ReplenishmentFromEntranceCancelOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("ReplenishmentFromEntranceCancelResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public ReplenishmentFromEntranceCancelResponseType ReplenishmentFromEntranceCancelOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] ReplenishmentFromEntranceCancelRequestType ReplenishmentFromEntranceCancelRequest) {
            object[] results = this.Invoke("ReplenishmentFromEntranceCancelOperation", new object[] {
                        ReplenishmentFromEntranceCancelRequest});
            return ((ReplenishmentFromEntranceCancelResponseType)(results[0]));
        }
        public void ReplenishmentFromEntranceCancelOperationAsync(ReplenishmentFromEntranceCancelRequestType ReplenishmentFromEntranceCancelRequest) {
            this.ReplenishmentFromEntranceCancelOperationAsync(ReplenishmentFromEntranceCancelRequest, null);
        }
        public void ReplenishmentFromEntranceCancelOperationAsync(ReplenishmentFromEntranceCancelRequestType ReplenishmentFromEntranceCancelRequest, object userState) {
            if ((this.ReplenishmentFromEntranceCancelOperationOperationCompleted == null)) {
                this.ReplenishmentFromEntranceCancelOperationOperationCompleted = new SendOrPostCallback(this.OnReplenishmentFromEntranceCancelOperationOperationCompleted);
            }
            this.InvokeAsync("ReplenishmentFromEntranceCancelOperation", new object[] {
                        ReplenishmentFromEntranceCancelRequest}, this.ReplenishmentFromEntranceCancelOperationOperationCompleted, userState);
        }
        private void OnReplenishmentFromEntranceCancelOperationOperationCompleted(object arg) {
            if ((this.ReplenishmentFromEntranceCancelOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.ReplenishmentFromEntranceCancelOperationCompleted(this, new ReplenishmentFromEntranceCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:ResetOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("ResetResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public ResetResponseType ResetOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] ResetRequestType ResetRequest) {
            object[] results = this.Invoke("ResetOperation", new object[] {
                        ResetRequest});
            return ((ResetResponseType)(results[0]));
        }
        public void ResetOperationAsync(ResetRequestType ResetRequest) {
            this.ResetOperationAsync(ResetRequest, null);
        }
        public void ResetOperationAsync(ResetRequestType ResetRequest, object userState) {
            if ((this.ResetOperationOperationCompleted == null)) {
                this.ResetOperationOperationCompleted = new SendOrPostCallback(this.OnResetOperationOperationCompleted);
            }
            this.InvokeAsync("ResetOperation", new object[] {
                        ResetRequest}, this.ResetOperationOperationCompleted, userState);
        }
        private void OnResetOperationOperationCompleted(object arg) {
            if ((this.ResetOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.ResetOperationCompleted(this, new ResetOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:ReturnCashOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("ReturnCashResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public ReturnCashResponseType ReturnCashOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] ReturnCashRequestType ReturnCashRequest) {
            object[] results = this.Invoke("ReturnCashOperation", new object[] {
                        ReturnCashRequest});
            return ((ReturnCashResponseType)(results[0]));
        }
        public void ReturnCashOperationAsync(ReturnCashRequestType ReturnCashRequest) {
            this.ReturnCashOperationAsync(ReturnCashRequest, null);
        }
        public void ReturnCashOperationAsync(ReturnCashRequestType ReturnCashRequest, object userState) {
            if ((this.ReturnCashOperationOperationCompleted == null)) {
                this.ReturnCashOperationOperationCompleted = new SendOrPostCallback(this.OnReturnCashOperationOperationCompleted);
            }
            this.InvokeAsync("ReturnCashOperation", new object[] {
                        ReturnCashRequest}, this.ReturnCashOperationOperationCompleted, userState);
        }
        private void OnReturnCashOperationOperationCompleted(object arg) {
            if ((this.ReturnCashOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.ReturnCashOperationCompleted(this, new ReturnCashOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:RomVersionOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("RomVersionResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public RomVersionResponseType RomVersionOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] RomVersionRequestType RomVersionRequest) {
            object[] results = this.Invoke("RomVersionOperation", new object[] {
                        RomVersionRequest});
            return ((RomVersionResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:StartCashinOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("StartCashinResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public StartCashinResponseType StartCashinOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] StartCashinRequestType StartCashinRequest) {
            object[] results = this.Invoke("StartCashinOperation", new object[] {
                        StartCashinRequest});
            return ((StartCashinResponseType)(results[0]));
        }
        public void StartCashinOperationAsync(StartCashinRequestType StartCashinRequest) {
            this.StartCashinOperationAsync(StartCashinRequest, null);
        }
        public void StartCashinOperationAsync(StartCashinRequestType StartCashinRequest, object userState) {
            if ((this.StartCashinOperationOperationCompleted == null)) {
                this.StartCashinOperationOperationCompleted = new SendOrPostCallback(this.OnStartCashinOperationOperationCompleted);
            }
            this.InvokeAsync("StartCashinOperation", new object[] {
                        StartCashinRequest}, this.StartCashinOperationOperationCompleted, userState);
        }
        private void OnStartCashinOperationOperationCompleted(object arg) {
            if ((this.StartCashinOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.StartCashinOperationCompleted(this, new StartCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:StartDownloadOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("StartDownloadResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public StartDownloadResponseType StartDownloadOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] StartDownloadRequestType StartDownloadRequest) {
            object[] results = this.Invoke("StartDownloadOperation", new object[] {
                        StartDownloadRequest});
            return ((StartDownloadResponseType)(results[0]));
        }
        public void StartDownloadOperationAsync(StartDownloadRequestType StartDownloadRequest) {
            this.StartDownloadOperationAsync(StartDownloadRequest, null);
        }
        public void StartDownloadOperationAsync(StartDownloadRequestType StartDownloadRequest, object userState) {
            if ((this.StartDownloadOperationOperationCompleted == null)) {
                this.StartDownloadOperationOperationCompleted = new SendOrPostCallback(this.OnStartDownloadOperationOperationCompleted);
            }
            this.InvokeAsync("StartDownloadOperation", new object[] {
                        StartDownloadRequest}, this.StartDownloadOperationOperationCompleted, userState);
        }
        private void OnStartDownloadOperationOperationCompleted(object arg) {
            if ((this.StartDownloadOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.StartDownloadOperationCompleted(this, new StartDownloadOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:StartLogreadOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("StartLogreadResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public StartLogreadResponseType StartLogreadOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] StartLogreadRequestType StartLogreadRequest) {
            object[] results = this.Invoke("StartLogreadOperation", new object[] {
                        StartLogreadRequest});
            return ((StartLogreadResponseType)(results[0]));
        }
        public void StartLogreadOperationAsync(StartLogreadRequestType StartLogreadRequest) {
            this.StartLogreadOperationAsync(StartLogreadRequest, null);
        }
        public void StartLogreadOperationAsync(StartLogreadRequestType StartLogreadRequest, object userState) {
            if ((this.StartLogreadOperationOperationCompleted == null)) {
                this.StartLogreadOperationOperationCompleted = new SendOrPostCallback(this.OnStartLogreadOperationOperationCompleted);
            }
            this.InvokeAsync("StartLogreadOperation", new object[] {
                        StartLogreadRequest}, this.StartLogreadOperationOperationCompleted, userState);
        }
        private void OnStartLogreadOperationOperationCompleted(object arg) {
            if ((this.StartLogreadOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.StartLogreadOperationCompleted(this, new StartLogreadOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:StartReplenishmentFromCassetteOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("StartReplenishmentFromCassetteResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public StartReplenishmentFromCassetteResponseType StartReplenishmentFromCassetteOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] StartReplenishmentFromCassetteRequestType StartReplenishmentFromCassetteRequest) {
            object[] results = this.Invoke("StartReplenishmentFromCassetteOperation", new object[] {
                        StartReplenishmentFromCassetteRequest});
            return ((StartReplenishmentFromCassetteResponseType)(results[0]));
        }
        public void StartReplenishmentFromCassetteOperationAsync(StartReplenishmentFromCassetteRequestType StartReplenishmentFromCassetteRequest) {
            this.StartReplenishmentFromCassetteOperationAsync(StartReplenishmentFromCassetteRequest, null);
        }
        public void StartReplenishmentFromCassetteOperationAsync(StartReplenishmentFromCassetteRequestType StartReplenishmentFromCassetteRequest, object userState) {
            if ((this.StartReplenishmentFromCassetteOperationOperationCompleted == null)) {
                this.StartReplenishmentFromCassetteOperationOperationCompleted = new SendOrPostCallback(this.OnStartReplenishmentFromCassetteOperationOperationCompleted);
            }
            this.InvokeAsync("StartReplenishmentFromCassetteOperation", new object[] {
                        StartReplenishmentFromCassetteRequest}, this.StartReplenishmentFromCassetteOperationOperationCompleted, userState);
        }
        private void OnStartReplenishmentFromCassetteOperationOperationCompleted(object arg) {
            if ((this.StartReplenishmentFromCassetteOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.StartReplenishmentFromCassetteOperationCompleted(this, new StartReplenishmentFromCassetteOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:StartReplenishmentFromEntranceOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("StartReplenishmentFromEntranceResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public StartReplenishmentFromEntranceResponseType StartReplenishmentFromEntranceOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] StartReplenishmentFromEntranceRequestType StartReplenishmentFromEntranceRequest) {
            object[] results = this.Invoke("StartReplenishmentFromEntranceOperation", new object[] {
                        StartReplenishmentFromEntranceRequest});
            return ((StartReplenishmentFromEntranceResponseType)(results[0]));
        }
        public void StartReplenishmentFromEntranceOperationAsync(StartReplenishmentFromEntranceRequestType StartReplenishmentFromEntranceRequest) {
            this.StartReplenishmentFromEntranceOperationAsync(StartReplenishmentFromEntranceRequest, null);
        }
        public void StartReplenishmentFromEntranceOperationAsync(StartReplenishmentFromEntranceRequestType StartReplenishmentFromEntranceRequest, object userState) {
            if ((this.StartReplenishmentFromEntranceOperationOperationCompleted == null)) {
                this.StartReplenishmentFromEntranceOperationOperationCompleted = new SendOrPostCallback(this.OnStartReplenishmentFromEntranceOperationOperationCompleted);
            }
            this.InvokeAsync("StartReplenishmentFromEntranceOperation", new object[] {
                        StartReplenishmentFromEntranceRequest}, this.StartReplenishmentFromEntranceOperationOperationCompleted, userState);
        }
        private void OnStartReplenishmentFromEntranceOperationOperationCompleted(object arg) {
            if ((this.StartReplenishmentFromEntranceOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.StartReplenishmentFromEntranceOperationCompleted(this, new StartReplenishmentFromEntranceOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:UnLockUnitOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("UnLockUnitResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public UnLockUnitResponseType UnLockUnitOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] UnLockUnitRequestType UnLockUnitRequest) {
            object[] results = this.Invoke("UnLockUnitOperation", new object[] {
                        UnLockUnitRequest});
            return ((UnLockUnitResponseType)(results[0]));
        }
        public void UnLockUnitOperationAsync(UnLockUnitRequestType UnLockUnitRequest) {
            this.UnLockUnitOperationAsync(UnLockUnitRequest, null);
        }
        public void UnLockUnitOperationAsync(UnLockUnitRequestType UnLockUnitRequest, object userState) {
            if ((this.UnLockUnitOperationOperationCompleted == null)) {
                this.UnLockUnitOperationOperationCompleted = new SendOrPostCallback(this.OnUnLockUnitOperationOperationCompleted);
            }
            this.InvokeAsync("UnLockUnitOperation", new object[] {
                        UnLockUnitRequest}, this.UnLockUnitOperationOperationCompleted, userState);
        }
        private void OnUnLockUnitOperationOperationCompleted(object arg) {
            if ((this.UnLockUnitOperationCompleted != null)) {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.UnLockUnitOperationCompleted(this, new UnLockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [SoapDocumentMethod("urn:UnRegisterEventOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("UnRegisterEventResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public UnRegisterEventResponseType UnRegisterEventOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] UnRegisterEventRequestType UnRegisterEventRequest) {
            object[] results = this.Invoke("UnRegisterEventOperation", new object[] {
                        UnRegisterEventRequest});
            return ((UnRegisterEventResponseType)(results[0]));
        }
        
        [SoapDocumentMethod("urn:UpdateManualDepositTotalOperation", Use=SoapBindingUse.Literal, ParameterStyle=SoapParameterStyle.Bare)]
        [return: XmlElement("UpdateManualDepositTotalResponse", Namespace="http://www.glory.co.jp/lantafen.xsd")]
        public UpdateManualDepositTotalResponseType UpdateManualDepositTotalOperation([XmlElement(Namespace="http://www.glory.co.jp/lantafen.xsd")] UpdateManualDepositTotalRequestType UpdateManualDepositTotalRequest) {
            object[] results = this.Invoke("UpdateManualDepositTotalOperation", new object[] {
                        UpdateManualDepositTotalRequest});
            return ((UpdateManualDepositTotalResponseType)(results[0]));
        }
    }
}
