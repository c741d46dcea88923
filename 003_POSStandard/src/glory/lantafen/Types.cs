namespace POSStandard.glory.lantafen {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Schema;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class AdjustTimeRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public AdjustTimeDateType Date;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public AdjustTimeTimeType Time;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class AdjustTimeResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashinCancelRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashinCancelResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement("Cash", Form=XmlSchemaForm.Unqualified)] public CashType[] Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashoutRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public DelayOptionType Delay;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashoutResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ChangeCancelRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ChangeCancelResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ChangeRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        public string Amount;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public ForeignCurrencyRequestType ForeignCurrency;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ChangeResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        public string Amount;
        [XmlElement("Cash", Form=XmlSchemaForm.Unqualified)] public CashType[] Cash;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashInAmountDetailsType CashInAmountDetails;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CloseExitCoverRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CloseExitCoverResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CloseRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CloseResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CollectRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CollectOptionType Option;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CollectOptionType Mix;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CollectPartialType Partial;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CollectOptionType IFCassette;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CollectResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement("Cash", Form=XmlSchemaForm.Unqualified)] public CashType[] Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CounterClearRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CounterClearOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CounterClearResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class DisableDenomRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class DisableDenomResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EnableDenomRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EnableDenomResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EndCashinRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EndCashinResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EndReplenishmentFromCassetteRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EndReplenishmentFromCassetteResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EndReplenishmentFromEntranceRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class EndReplenishmentFromEntranceResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public CashType Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StatusRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public StatusOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StatusResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public StatusType Status;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class InventoryRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public InventoryOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class InventoryResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement("Cash", Form=XmlSchemaForm.Unqualified)] public CashType[] Cash;
        [XmlElement("CashUnits", Form=XmlSchemaForm.Unqualified)] public CashUnitsType[] CashUnits;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class LockUnitRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public LockUnitOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class LockUnitResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class OccupyRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class OccupyResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class OpenExitCoverRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class OpenExitCoverResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class OpenRequestType {
        public string Id;
        public string SeqNo;
        public string User;
        public string UserPwd;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class OpenResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        public string SessionID;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class PowerControlRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public PowerControlOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class PowerControlResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class RefreshSalesTotalRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        public string Amount;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class RefreshSalesTotalResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class RegisterEventRequestType {
        public string Id;
        public string SeqNo;
        public string Url;
        public string Port;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class RegisterEventResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReleaseRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReleaseResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReplenishmentFromEntranceCancelRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReplenishmentFromEntranceCancelResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlElement("Cash", Form=XmlSchemaForm.Unqualified)] public CashType[] Cash;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ResetRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ResetResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReturnCashRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public ReturnCashOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReturnCashResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class RomVersionRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class RomVersionResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartCashinRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public ForeignCurrencyRequestType ForeignCurrency;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartCashinResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartDownloadRequestType {
        public string Id;
        public string SeqNo;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartDownloadResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartLogreadRequestType {
        public string Id;
        public string SeqNo;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartLogreadResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartReplenishmentFromCassetteRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartReplenishmentFromCassetteResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartReplenishmentFromEntranceRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StartReplenishmentFromEntranceResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UnLockUnitRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public UnLockUnitOptionType Option;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UnLockUnitResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UnRegisterEventRequestType {
        public string Id;
        public string SeqNo;
        public string Url;
        public string Port;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UnRegisterEventResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UpdateManualDepositTotalRequestType {
        public string Id;
        public string SeqNo;
        public string SessionID;
        public string Amount;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UpdateManualDepositTotalResponseType {
        public string Id;
        public string SeqNo;
        public string User;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string result;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashType {
        [XmlElement("Denomination", Form=XmlSchemaForm.Unqualified)] public DenominationType[] Denomination;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class DenominationType {
        public string Piece;
        public string Status;
        [XmlAttribute(Form=XmlSchemaForm.Qualified)] public string cc;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string fv;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string rev;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string devid;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StatusType {
        public string Code;
        [XmlElement("DevStatus", Form=XmlSchemaForm.Unqualified)] public DevStatusType[] DevStatus;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class DevStatusType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string devid;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string st;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashUnitsType {
        [XmlElement("CashUnit", Form=XmlSchemaForm.Unqualified)] public CashUnitType[] CashUnit;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string devid;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashUnitType {
        [XmlElement("Denomination", Form=XmlSchemaForm.Unqualified)] public DenominationType[] Denomination;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string unitno;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string st;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CashInAmountDetailsType {
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public MainAmountType MainAmount;
        [XmlElement(Form=XmlSchemaForm.Unqualified)] public ForeignCurrencyResponseType ForeignCurrency;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class MainAmountType {
        public string Amount;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ForeignCurrencyResponseType {
        public string ExchangedAmount;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ForeignCurrencyRequestType {
        public string Rate;
        [XmlAttribute(Form=XmlSchemaForm.Qualified)] public string cc;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class DelayOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string time;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class AdjustTimeDateType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string year;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string month;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string day;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class AdjustTimeTimeType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string hour;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string minute;
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string second;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CollectPartialType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class StatusOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class InventoryOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CollectOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class CounterClearOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class ReturnCashOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class PowerControlOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class UnLockUnitOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "2.0.50727.5483"), Serializable, DebuggerStepThrough, DesignerCategory("code"), XmlType(Namespace="http://www.glory.co.jp/lantafen.xsd")]
    public partial class LockUnitOptionType {
        [XmlAttribute(DataType="integer", Form=XmlSchemaForm.Qualified)] public string type;
    }

    /// <summary>Cash.type of a reply's Cash block: 1 cash in, 2 cash returned; a collect reply marks
    /// its blocks with the collect kinds numbered as in Const.CashType (8 COFB, 9 MIX, 10 I/F cassette).</summary>
    [GeneratedCode("System.Xml", "2.0.50727.5483")]
    public enum CashStatus {
        CashIn = 1,
        CashReturn = 2,
        ColllectCofb = 8,
        MoveFromMixToReject = 9,
        CollectCassetteIF = 10,
    }

    /// <summary>Collect function passed to MenuBtnManager.collect: 0 collects everything.</summary>
    [GeneratedCode("System.Xml", "2.0.50727.5483")]
    public enum FunctionIndex {
        CollectAll = 0,
    }
}
