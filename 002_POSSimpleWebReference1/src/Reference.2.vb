' Declares the data classes that XmlSerializer converts to and from the XML bodies of web service
' requests and replies in the lantafen.xsd namespace. Every request class carries Id and SeqNo,
' all but RefreshSalesTotalRequestType also carry SessionID, and some add a payload: a date and
' time, a cash block, an option holding an integer type attribute, an amount, or a list of
' currencies. Every reply class carries Id, SeqNo and User elements plus a result attribute. The
' RomVer classes hold groups of version strings, one element per component. No property does any
' checking: each getter and setter only reads or writes a private field, and the XML layout comes
' entirely from the serialization attributes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class AdjustTimeRequestType
    
    ''' <summary>
    ''' Id has no XmlElement attribute, so the element is named exactly like the property. Renaming
    ''' the property changes the XML the service receives. The private field name never reaches the
    ''' XML, because XmlSerializer reads the public properties, not the fields.
    ''' </summary>
    Private idField As String
    
    ''' <summary>
    ''' SeqNo is free text. Nothing here checks it, generates it or increments it, so any numbering
    ''' scheme has to be kept by the calling code before the request is serialized.
    ''' </summary>
    Private seqNoField As String
    
    ''' <summary>
    ''' The request classes send SessionID. The reply classes in this file have no SessionID member
    ''' and carry a User element instead.
    ''' </summary>
    Private sessionIDField As String
    
    ''' <summary>
    ''' Date and Time are unqualified, so their elements are written without the lantafen.xsd
    ''' namespace. Id, SeqNo and SessionID take the type's namespace. A property left as Nothing is
    ''' left out of the request entirely.
    ''' </summary>
    Private dateField As AdjustTimeDateType
    
    ''' <summary>
    ''' Time is written as a nested element named Time. Its child content is shaped by
    ''' AdjustTimeTimeType's own members, not by anything in this class.
    ''' </summary>
    Private timeField As AdjustTimeTimeType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            ' These accessors have no side effects. XmlSerializer calls the getter on every write
            ' and the setter on every read, so any logic added here would run on each
            ' serialization pass.
            Return Me.idField
        End Get
        Set
            ' The setter stores whatever it is given, including Nothing. No format, length or
            ' emptiness rule is enforced at this point.
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            ' SeqNo is returned exactly as it was stored or as it was read from XML, without
            ' trimming or conversion.
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            ' Leaving SessionID as Nothing drops the element from the request, so the service
            ' never sees an empty SessionID element.
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Date]() As AdjustTimeDateType
        Get
            ' The [Date] brackets only escape the Visual Basic keyword. The element on the wire is
            ' named Date, without brackets.
            Return Me.dateField
        End Get
        Set
            Me.dateField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Time() As AdjustTimeTimeType
        Get
            ' Time is read the same way as Date: a missing Time element in parsed XML leaves this
            ' property Nothing.
            Return Me.timeField
        End Get
        Set
            Me.timeField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class PowerControlResponseType
    
    ''' <summary>
    ''' This is a reply class. XmlSerializer fills these fields while reading the response body, and
    ''' any element missing from the reply leaves its field Nothing rather than an empty string.
    ''' </summary>
    Private idField As String
    
    ''' <summary>
    ''' SeqNo comes back as text. Matching it against the SeqNo that was sent, if that is needed, is
    ''' left to the caller.
    ''' </summary>
    Private seqNoField As String
    
    ''' <summary>
    ''' User is an ordinary element in the type's namespace, unlike result, which sits as an
    ''' attribute on the same root element.
    ''' </summary>
    Private userField As String
    
    ''' <summary>
    ''' result is an XML attribute, not an element, and is written with the lantafen.xsd namespace
    ''' prefix. It is xs:integer in XML but held as a String, so callers must parse it themselves.
    ''' It stays Nothing when a reply has no such attribute.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            ' Id is returned as parsed. An Id element present but empty gives an empty string,
            ' while an absent element gives Nothing, so callers that test for a value should check
            ' both.
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            ' User is only ever filled from the reply. The code gives it no default value.
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class PowerControlOptionType
    
    ''' <summary>
    ''' The class's only member, type, is serialized as a namespace-qualified attribute, not a child
    ''' element. An Option element built from this class therefore has no child content. For
    ''' example, setting type to "1" produces an Option element with one prefixed type attribute
    ''' whose value is 1.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
            ' A type of Nothing leaves the attribute out. An empty string would instead write an
            ' empty attribute value, which is not a valid xs:integer.
            Return Me.typeField
        End Get
        Set
            ' The setter does not check that the text is made of digits. A value such as "abc"
            ' would be written as given, and any rejection would happen only on the receiving
            ' side.
            Me.typeField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class PowerControlRequestType
    
    ''' <summary>
    ''' This request header has the same shape as the other request classes: Id, SeqNo and
    ''' SessionID, each a qualified element. XmlSerializer writes them in the order the properties
    ''' are declared, so reordering the properties changes the element order.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' The Option payload is written as an unqualified element named Option, with no namespace
    ''' prefix. This is unlike the header elements above it, which are qualified.
    ''' </summary>
    Private optionField As PowerControlOptionType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As PowerControlOptionType
        Get
            ' The getter returns the stored object reference, not a copy. Setting the option's
            ' type after assigning it here still changes what gets serialized.
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class DisableDenomResponseType
    
    ''' <summary>
    ''' These are the same four members as the other reply classes in this file. The classes share
    ''' no base type, so a change to the reply header must be repeated in each class by hand.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' result is read from a qualified attribute on the reply root. For example, an attribute value
    ''' of 0 arrives as the text "0", and turning it into a number is the caller's job.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            ' Because result is a String, comparing it with a number needs an explicit parse.
            ' Under Option Strict Off, Visual Basic would otherwise convert it implicitly at run
            ' time and throw if the text is Nothing or not numeric.
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class DisableDenomRequestType
    
    ''' <summary>
    ''' The header fields follow the same rules as in the other request classes: plain strings, each
    ''' written as a qualified element named after its property.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Cash is the request's payload, written as an unqualified element named Cash. Its content is
    ''' produced entirely by CashType's own serialization attributes.
    ''' </summary>
    Private cashField As CashType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            ' Returns the stored CashType reference. A caller that builds the cash block
            ' separately can assign it here at any time before serialization.
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class EnableDenomResponseType
    
    ''' <summary>
    ''' The class is identical in layout to DisableDenomResponseType. Only the class name differs,
    ''' so code that handles both has to treat them as unrelated types.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' result arrives as a qualified attribute string. A reply with no result attribute leaves this
    ''' field Nothing, and that case needs its own check before parsing.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class EnableDenomRequestType
    
    ''' <summary>
    ''' The shape matches DisableDenomRequestType exactly, including the CashType payload. The two
    ''' classes are still separate types and cannot be assigned to each other.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Cash is omitted from the XML when Nothing, so a request built without it carries only Id,
    ''' SeqNo and SessionID.
    ''' </summary>
    Private cashField As CashType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            ' The getter hands back the same CashType object that was set; no copy is taken.
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class ReturnCashResponseType
    
    ''' <summary>
    ''' This is a reply holder with the usual Id, SeqNo and User elements and a result attribute.
    ''' Every member is a String, so no parsing error can happen inside this class while the reply
    ''' is being read.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' result is declared as xs:integer in the XML but stored as text, so leading zeros or a sign
    ''' in the reply are kept exactly as received.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class ReturnCashOptionType
    
    ''' <summary>
    ''' This class is separate from PowerControlOptionType but has the same single type attribute,
    ''' qualified and declared as integer. The two classes cannot be used in place of each other.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
            ' Returns the attribute text unchanged. An absent type attribute in parsed XML yields
            ' Nothing.
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class ReturnCashRequestType
    
    ''' <summary>
    ''' The request header is written first, in the same element order as in the other request
    ''' classes.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Option here refers to ReturnCashOptionType, not PowerControlOptionType. Both are written as
    ''' an unqualified Option element, so they look alike in XML but differ as Visual Basic types.
    ''' </summary>
    Private optionField As ReturnCashOptionType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As ReturnCashOptionType
        Get
            ' Leaving Option as Nothing sends a request without any Option element, because
            ' XmlSerializer skips null members.
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RefreshSalesTotalResponseType
    
    ''' <summary>
    ''' This reply follows the common four-member pattern. Its result attribute, like the others, is
    ''' a qualified integer-typed attribute held as a String.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' result stays text. For example, "-1" and "1" both arrive intact, and any meaning given to
    ''' particular values belongs to the caller.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RefreshSalesTotalRequestType
    
    ''' <summary>
    ''' Unlike every other request class in this file, this one has no SessionID, so its XML carries
    ''' only Id, SeqNo and Amount.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    ''' <summary>
    ''' Amount has no numeric type or format attached. Whatever string is set, for example "1500",
    ''' is written verbatim as the Amount element's content, so any decimal separator or digit
    ''' grouping must already match what the service expects.
    ''' </summary>
    Private amountField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Amount() As String
        Get
            ' The getter returns the text exactly as it was set. Nothing here converts it to or
            ' from a number.
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class UpdateManualDepositTotalResponseType
    
    ''' <summary>
    ''' This is the reply holder for the manual-deposit update. Its members and their XML forms
    ''' match the other reply classes.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' The result attribute is qualified and typed as integer in the schema. Its value is held as a
    ''' String and is Nothing when the attribute is absent.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class UpdateManualDepositTotalRequestType
    
    ''' <summary>
    ''' The header fields Id, SeqNo and SessionID come first in declaration order, followed by
    ''' Amount and then the currency list.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Amount is plain text sent as a qualified element, just like Amount in
    ''' RefreshSalesTotalRequestType.
    ''' </summary>
    Private amountField As String
    
    ''' <summary>
    ''' The array is written as a wrapper element, DepositCurrency, that holds one unqualified
    ''' Currency element per entry, in array order. Because IsNullable is false, a Nothing entry
    ''' inside the array is skipped instead of being written as a nil element. For example, an array
    ''' of two CurrencyType objects gives a DepositCurrency element with two Currency children.
    ''' </summary>
    Private depositCurrencyField() As CurrencyType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Amount() As String
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.Xml.Serialization.XmlArrayItemAttribute("Currency", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
    Public Property DepositCurrency() As CurrencyType()
        Get
            ' Returns the stored array itself. Arrays are reference types, so changing an entry
            ' after assignment changes what is serialized next.
            Return Me.depositCurrencyField
        End Get
        Set
            ' Setting Nothing leaves out the DepositCurrency wrapper entirely, while setting an
            ' empty array still writes an empty DepositCurrency element. The two cases produce
            ' different XML.
            Me.depositCurrencyField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class StartLogreadResponseType
    
    ''' <summary>
    ''' This reply holder has the same four members as the other reply classes. Each element that is
    ''' absent from the reply stays Nothing.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' result is held as a String. Test it for Nothing before converting it, because a reply may
    ''' lack the attribute.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class StartLogreadRequestType
    
    ''' <summary>
    ''' The request has no payload: its XML is just the three header elements, so filling Id, SeqNo
    ''' and SessionID is all that building it requires.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    ''' <summary>
    ''' If SessionID is left Nothing, the request goes out with only Id and SeqNo, since null
    ''' members are skipped.
    ''' </summary>
    Private sessionIDField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class StartDownloadResponseType
    
    ''' <summary>
    ''' This reply has the same layout as StartLogreadResponseType. The two are distinct classes, so
    ''' code that handles both must name each type.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' The qualified result attribute is read into this String. When the attribute is missing, the
    ''' field keeps its default of Nothing.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            Return Me.userField
        End Get
        Set
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class StartDownloadRequestType
    
    ''' <summary>
    ''' Like StartLogreadRequestType, this request carries only the Id, SeqNo and SessionID header
    ''' elements.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    ''' <summary>
    ''' SessionID is text with no format check; whatever the caller sets is written as the element's
    ''' content.
    ''' </summary>
    Private sessionIDField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessionID() As String
        Get
            Return Me.sessionIDField
        End Get
        Set
            Me.sessionIDField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RCW100RomVerType
    
    ''' <summary>
    ''' All four members are plain String elements in the type's namespace, named exactly as the
    ''' properties, underscores and capitals included. The private field names do not matter to the
    ''' XML.
    ''' </summary>
    Private cV_APField As String
    
    ''' <summary>
    ''' Element names in XML are case-sensitive. Renaming CV_COUNTRY, even just by changing its
    ''' case, would stop it from matching the element in parsed replies.
    ''' </summary>
    Private cV_COUNTRYField As String
    
    Private mAIN_APField As String
    
    Private sPEC_INFOField As String
    
    '''<remarks/>
    Public Property CV_AP() As String
        Get
            ' Each getter returns the version text as received, without trimming or parsing.
            Return Me.cV_APField
        End Get
        Set
            Me.cV_APField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CV_COUNTRY() As String
        Get
            Return Me.cV_COUNTRYField
        End Get
        Set
            Me.cV_COUNTRYField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property MAIN_AP() As String
        Get
            Return Me.mAIN_APField
        End Get
        Set
            Me.mAIN_APField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SPEC_INFO() As String
        Get
            Return Me.sPEC_INFOField
        End Get
        Set
            Me.sPEC_INFOField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RBW100RomVerType
    
    ''' <summary>
    ''' The class holds twenty String members, each matched to a same-named element and written in
    ''' declaration order. The code requires none of them, so any element missing from the XML
    ''' leaves its property Nothing.
    ''' </summary>
    Private bV_GENERAL1Field As String
    
    ''' <summary>
    ''' BV_GENERAL1 and BV_GENERAL2 are two separate properties, not an array. Each maps to its own
    ''' element name.
    ''' </summary>
    Private bV_GENERAL2Field As String
    
    Private iPLField As String
    
    Private bV_DLField As String
    
    Private bV_APField As String
    
    Private bV_PARAM1Field As String
    
    Private bV_PARAM2Field As String
    
    Private bV_FORMATField As String
    
    ''' <summary>
    ''' PLD1 and FPGA1, and PLD2 and FPGA2, are independent properties. Nothing ties their values
    ''' together.
    ''' </summary>
    Private pLD1Field As String
    
    Private fPGA1Field As String
    
    Private pLD2Field As String
    
    Private fPGA2Field As String
    
    Private uN_GENERALField As String
    
    Private uN_FUNCField As String
    
    Private uN_SERIALField As String
    
    Private uN_CCField As String
    
    Private uN_CMBField As String
    
    ''' <summary>
    ''' MAIN_AP and SPEC_INFO also appear in RCW100RomVerType, but the two classes share no base
    ''' type, so reading the same member from both needs code for each class.
    ''' </summary>
    Private mAIN_APField As String
    
    Private cOLLECT_SERIALField As String
    
    ''' <summary>
    ''' SPEC_INFO is the last declared member, so it is written as the final element of the group.
    ''' </summary>
    Private sPEC_INFOField As String
    
    '''<remarks/>
    Public Property BV_GENERAL1() As String
        Get
            ' Getters return the stored string without conversion; an empty element read from XML
            ' gives an empty string, not Nothing.
            Return Me.bV_GENERAL1Field
        End Get
        Set
            Me.bV_GENERAL1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_GENERAL2() As String
        Get
            Return Me.bV_GENERAL2Field
        End Get
        Set
            Me.bV_GENERAL2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IPL() As String
        Get
            Return Me.iPLField
        End Get
        Set
            Me.iPLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_DL() As String
        Get
            Return Me.bV_DLField
        End Get
        Set
            Me.bV_DLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_AP() As String
        Get
            Return Me.bV_APField
        End Get
        Set
            Me.bV_APField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_PARAM1() As String
        Get
            Return Me.bV_PARAM1Field
        End Get
        Set
            Me.bV_PARAM1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_PARAM2() As String
        Get
            Return Me.bV_PARAM2Field
        End Get
        Set
            Me.bV_PARAM2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_FORMAT() As String
        Get
            Return Me.bV_FORMATField
        End Get
        Set
            Me.bV_FORMATField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PLD1() As String
        Get
            Return Me.pLD1Field
        End Get
        Set
            Me.pLD1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property FPGA1() As String
        Get
            Return Me.fPGA1Field
        End Get
        Set
            Me.fPGA1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PLD2() As String
        Get
            Return Me.pLD2Field
        End Get
        Set
            Me.pLD2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property FPGA2() As String
        Get
            Return Me.fPGA2Field
        End Get
        Set
            Me.fPGA2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UN_GENERAL() As String
        Get
            Return Me.uN_GENERALField
        End Get
        Set
            Me.uN_GENERALField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UN_FUNC() As String
        Get
            Return Me.uN_FUNCField
        End Get
        Set
            Me.uN_FUNCField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UN_SERIAL() As String
        Get
            Return Me.uN_SERIALField
        End Get
        Set
            Me.uN_SERIALField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UN_CC() As String
        Get
            Return Me.uN_CCField
        End Get
        Set
            Me.uN_CCField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UN_CMB() As String
        Get
            Return Me.uN_CMBField
        End Get
        Set
            Me.uN_CMBField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property MAIN_AP() As String
        Get
            Return Me.mAIN_APField
        End Get
        Set
            Me.mAIN_APField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property COLLECT_SERIAL() As String
        Get
            Return Me.cOLLECT_SERIALField
        End Get
        Set
            Me.cOLLECT_SERIALField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SPEC_INFO() As String
        Get
            Return Me.sPEC_INFOField
        End Get
        Set
            Me.sPEC_INFOField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RZ100RomVerType
    
    ''' <summary>
    ''' The class holds seventeen String members, each serialized as a same-named qualified element
    ''' in declaration order, with no checks in any accessor.
    ''' </summary>
    Private uP_APLField As String
    
    ''' <summary>
    ''' ESCROW exists here but not in RZ50RomVerType, so code shared between the two classes cannot
    ''' rely on it.
    ''' </summary>
    Private eSCROWField As String
    
    Private bV_CONTROLField As String
    
    Private bV_DLField As String
    
    Private bV_SETField As String
    
    Private bV_FORMATField As String
    
    Private bV_PLDField As String
    
    Private lOW_APLField As String
    
    ''' <summary>
    ''' CST1 to CST8 are eight separate properties rather than an array. Each has its own element
    ''' name, and code that walks through them must name each property in turn.
    ''' </summary>
    Private cST1Field As String
    
    Private cST2Field As String
    
    Private cST3Field As String
    
    Private cST4Field As String
    
    Private cST5Field As String
    
    Private cST6Field As String
    
    Private cST7Field As String
    
    Private cST8Field As String
    
    ''' <summary>
    ''' COLLECT is declared last and is written after CST8.
    ''' </summary>
    Private cOLLECTField As String
    
    '''<remarks/>
    Public Property UP_APL() As String
        Get
            Return Me.uP_APLField
        End Get
        Set
            Me.uP_APLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ESCROW() As String
        Get
            Return Me.eSCROWField
        End Get
        Set
            Me.eSCROWField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_CONTROL() As String
        Get
            Return Me.bV_CONTROLField
        End Get
        Set
            Me.bV_CONTROLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_DL() As String
        Get
            Return Me.bV_DLField
        End Get
        Set
            Me.bV_DLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_SET() As String
        Get
            Return Me.bV_SETField
        End Get
        Set
            Me.bV_SETField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_FORMAT() As String
        Get
            Return Me.bV_FORMATField
        End Get
        Set
            Me.bV_FORMATField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_PLD() As String
        Get
            Return Me.bV_PLDField
        End Get
        Set
            Me.bV_PLDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LOW_APL() As String
        Get
            Return Me.lOW_APLField
        End Get
        Set
            Me.lOW_APLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST1() As String
        Get
            ' The value is returned as read. A CST element missing from the XML leaves its
            ' property Nothing.
            Return Me.cST1Field
        End Get
        Set
            Me.cST1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST2() As String
        Get
            Return Me.cST2Field
        End Get
        Set
            Me.cST2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST3() As String
        Get
            Return Me.cST3Field
        End Get
        Set
            Me.cST3Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST4() As String
        Get
            Return Me.cST4Field
        End Get
        Set
            Me.cST4Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST5() As String
        Get
            Return Me.cST5Field
        End Get
        Set
            Me.cST5Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST6() As String
        Get
            Return Me.cST6Field
        End Get
        Set
            Me.cST6Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST7() As String
        Get
            Return Me.cST7Field
        End Get
        Set
            Me.cST7Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST8() As String
        Get
            Return Me.cST8Field
        End Get
        Set
            Me.cST8Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property COLLECT() As String
        Get
            Return Me.cOLLECTField
        End Get
        Set
            Me.cOLLECTField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RZ50RomVerType
    
    ''' <summary>
    ''' The class has the RZ100RomVerType members minus ESCROW, CST1, CST3, CST5 and CST7, twelve in
    ''' all. If a parsed reply contains one of those elements, XmlSerializer by default ignores it
    ''' instead of failing, so the value is silently dropped.
    ''' </summary>
    Private uP_APLField As String
    
    Private bV_CONTROLField As String
    
    Private bV_DLField As String
    
    Private bV_SETField As String
    
    Private bV_FORMATField As String
    
    Private bV_PLDField As String
    
    Private lOW_APLField As String
    
    ''' <summary>
    ''' Only the even-numbered CST members exist here, and they keep the same element names they
    ''' have in RZ100RomVerType.
    ''' </summary>
    Private cST2Field As String
    
    Private cST4Field As String
    
    Private cST6Field As String
    
    Private cST8Field As String
    
    Private cOLLECTField As String
    
    '''<remarks/>
    Public Property UP_APL() As String
        Get
            ' Accessors store and return the text unchanged; like every other member in this file,
            ' none applies validation.
            Return Me.uP_APLField
        End Get
        Set
            Me.uP_APLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_CONTROL() As String
        Get
            Return Me.bV_CONTROLField
        End Get
        Set
            Me.bV_CONTROLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_DL() As String
        Get
            Return Me.bV_DLField
        End Get
        Set
            Me.bV_DLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_SET() As String
        Get
            Return Me.bV_SETField
        End Get
        Set
            Me.bV_SETField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_FORMAT() As String
        Get
            Return Me.bV_FORMATField
        End Get
        Set
            Me.bV_FORMATField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property BV_PLD() As String
        Get
            Return Me.bV_PLDField
        End Get
        Set
            Me.bV_PLDField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property LOW_APL() As String
        Get
            Return Me.lOW_APLField
        End Get
        Set
            Me.lOW_APLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST2() As String
        Get
            Return Me.cST2Field
        End Get
        Set
            Me.cST2Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST4() As String
        Get
            Return Me.cST4Field
        End Get
        Set
            Me.cST4Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST6() As String
        Get
            Return Me.cST6Field
        End Get
        Set
            Me.cST6Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CST8() As String
        Get
            Return Me.cST8Field
        End Get
        Set
            Me.cST8Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property COLLECT() As String
        Get
            Return Me.cOLLECTField
        End Get
        Set
            Me.cOLLECTField = value
        End Set
    End Property
End Class
