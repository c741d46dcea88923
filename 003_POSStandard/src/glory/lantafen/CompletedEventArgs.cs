namespace POSStandard.glory.lantafen {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Schema;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class AdjustTimeOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal AdjustTimeOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public AdjustTimeResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((AdjustTimeResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class CashinCancelOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal CashinCancelOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public CashinCancelResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((CashinCancelResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class CashoutOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal CashoutOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public CashoutResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((CashoutResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class ChangeCancelOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal ChangeCancelOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public ChangeCancelResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ChangeCancelResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class ChangeOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal ChangeOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public ChangeResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ChangeResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class CloseExitCoverOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal CloseExitCoverOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public CloseExitCoverResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((CloseExitCoverResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class CloseOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal CloseOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public CloseResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((CloseResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class CollectOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal CollectOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public CollectResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((CollectResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class CounterClearOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal CounterClearOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public CounterClearResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((CounterClearResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class DisableDenomOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal DisableDenomOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public DisableDenomResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DisableDenomResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class EnableDenomOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal EnableDenomOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public EnableDenomResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EnableDenomResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class EndCashinOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal EndCashinOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public EndCashinResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EndCashinResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class EndReplenishmentFromCassetteOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal EndReplenishmentFromCassetteOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public EndReplenishmentFromCassetteResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EndReplenishmentFromCassetteResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class EndReplenishmentFromEntranceOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal EndReplenishmentFromEntranceOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public EndReplenishmentFromEntranceResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EndReplenishmentFromEntranceResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class EventNotificationStatusOperationCompletedEventArgs : AsyncCompletedEventArgs {
        internal EventNotificationStatusOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class EventOfflineRecoveryOperationCompletedEventArgs : AsyncCompletedEventArgs {
        internal EventOfflineRecoveryOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class GetStatusCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal GetStatusCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public StatusResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((StatusResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class InventoryOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal InventoryOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public InventoryResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((InventoryResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class LockUnitOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal LockUnitOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public LockUnitResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((LockUnitResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class LoginUserOperationCompletedEventArgs : AsyncCompletedEventArgs {
        internal LoginUserOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class LogoutUserOperationCompletedEventArgs : AsyncCompletedEventArgs {
        internal LogoutUserOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class OccupyOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal OccupyOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public OccupyResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((OccupyResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class OpenExitCoverOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal OpenExitCoverOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public OpenExitCoverResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((OpenExitCoverResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class OpenOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal OpenOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public OpenResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((OpenResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class PowerControlOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal PowerControlOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public PowerControlResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((PowerControlResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class RefreshSalesTotalOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal RefreshSalesTotalOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public RefreshSalesTotalResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((RefreshSalesTotalResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class RegisterEventOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal RegisterEventOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public RegisterEventResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((RegisterEventResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class ReleaseOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal ReleaseOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public ReleaseResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ReleaseResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class ReplenishmentFromEntranceCancelOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal ReplenishmentFromEntranceCancelOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public ReplenishmentFromEntranceCancelResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ReplenishmentFromEntranceCancelResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class ResetOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal ResetOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public ResetResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ResetResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class ReturnCashOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal ReturnCashOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public ReturnCashResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ReturnCashResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class RomVersionOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal RomVersionOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public RomVersionResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((RomVersionResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class SetExchangeRateOperationCompletedEventArgs : AsyncCompletedEventArgs {
        internal SetExchangeRateOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class StartCashinOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal StartCashinOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public StartCashinResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((StartCashinResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class StartDownloadOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal StartDownloadOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public StartDownloadResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((StartDownloadResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class StartLogreadOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal StartLogreadOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public StartLogreadResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((StartLogreadResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class StartReplenishmentFromCassetteOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal StartReplenishmentFromCassetteOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public StartReplenishmentFromCassetteResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((StartReplenishmentFromCassetteResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class StartReplenishmentFromEntranceOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal StartReplenishmentFromEntranceOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public StartReplenishmentFromEntranceResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((StartReplenishmentFromEntranceResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class UnLockUnitOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal UnLockUnitOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public UnLockUnitResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((UnLockUnitResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class UnRegisterEventOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal UnRegisterEventOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public UnRegisterEventResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((UnRegisterEventResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class UpdateManualDepositTotalOperationCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal UpdateManualDepositTotalOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
            this.results = results;
        }
        public UpdateManualDepositTotalResponseType Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((UpdateManualDepositTotalResponseType)(this.results[0]));
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Web.Services", "2.0.50727.5483"), DebuggerStepThrough, DesignerCategory("code")]
    public partial class UpdateSettingFileOperationCompletedEventArgs : AsyncCompletedEventArgs {
        internal UpdateSettingFileOperationCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState) {
        }
    }
}
