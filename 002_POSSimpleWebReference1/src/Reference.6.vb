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
Public Class StatusOptionType
    
    ''' <summary>
    ''' The only state of this option is text bound to the qualified integer attribute named type.
    ''' It starts as Nothing, and while it stays Nothing the serializer writes no type attribute at
    ''' all, so an option left unset and a missing attribute look the same in the XML.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
            ' Hands back the stored text as it is. Nothing is parsed here, so a caller that needs
            ' a number must convert it and must also handle Nothing, which is what a reply without
            ' the attribute leaves behind.
            Return Me.typeField
        End Get
        Set
            ' Stores any text the caller gives. The integer DataType shapes how the serializer
            ' treats the attribute, not what this setter accepts, so a value such as "abc" is
            ' stored without complaint.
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
Public Class RequireVerificationType
    
    ''' <summary>
    ''' Same shape as the option classes: one qualified integer attribute and no child content. It
    ''' takes its role from the element that holds it, which in CollectRequestType is
    ''' RequireVerification.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
            ' Returns the reference held in the field. Strings are immutable, so a caller cannot
            ' change this object through the returned value.
            Return Me.typeField
        End Get
        Set
            ' Setting Nothing removes the type attribute from the next serialized request, because
            ' the serializer omits attributes whose value is Nothing.
            Me.typeField = value
        End Set
    End Property
End Class

''' <summary>
''' GetStatus reply. Status carries the machine status code; RequireVerifyInfos is filled only
''' when the request asked for verification.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class StatusResponseType
    
    ''' <summary>
    ''' The reply classes in this file repeat Id, SeqNo, User and result field by field instead of
    ''' inheriting from a shared base. Code that reads the header of every reply therefore has to
    ''' deal with each class separately.
    ''' </summary>
    Private idField As String
    
    ''' <summary>
    ''' Kept as plain text. Nothing here checks it against the SeqNo of the request it answers, so
    ''' pairing a request with its reply is left to the caller.
    ''' </summary>
    Private seqNoField As String
    
    ''' <summary>
    ''' Bound to a child element with no Form setting, unlike Status and RequireVerifyInfos below,
    ''' which are marked Unqualified. The two groups can therefore be read under different namespace
    ''' rules within the same reply.
    ''' </summary>
    Private userField As String
    
    ''' <summary>
    ''' Backs the result attribute. It sits on the reply's own element as a qualified attribute, not
    ''' as a child element like Id or User.
    ''' </summary>
    Private resultField As String
    
    ''' <summary>
    ''' Root of the status subtree. It stays Nothing when the reply carries no Status element, so
    ''' reading Code or DevStatus through it needs a Nothing check first.
    ''' </summary>
    Private statusField As StatusType
    
    ''' <summary>
    ''' Holds the whole RequireVerifyInfos subtree as one object. Test it for Nothing before
    ''' reaching any of the lists inside it.
    ''' </summary>
    Private requireVerifyInfosField As RequireVerifyInfosType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            ' Returns the reply's Id text exactly as read. The class does not relate it to any
            ' request object, so matching it with a request's Id is a string comparison left to
            ' the caller.
            Return Me.idField
        End Get
        Set
            ' Every property here has a public setter, and the serializer needs one to fill the
            ' member when reading. Removing a setter would make the serializer skip this element
            ' on input.
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SeqNo() As String
        Get
            ' Returns Nothing when the reply had no SeqNo element, which is distinct from an empty
            ' SeqNo element: that one yields an empty string.
            Return Me.seqNoField
        End Get
        Set
            Me.seqNoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property User() As String
        Get
            ' The User text is returned unchanged. The class does no trimming or case folding, so
            ' comparisons see exactly what the reply contained.
            Return Me.userField
        End Get
        Set
            ' The class declares no constructor, so the implicit public parameterless one exists,
            ' and the serializer needs it to create the object. Adding a constructor with
            ' parameters without also declaring a parameterless one would stop this reply from
            ' being read.
            Me.userField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property result() As String
        Get
            ' Compare this value numerically rather than as text. A reply carrying "00" and a test
            ' against "0" differ as strings even though both denote zero, so parse it before
            ' branching on the outcome.
            Return Me.resultField
        End Get
        Set
            ' A caller building a reply by hand can store any text here, including a value that
            ' the integer attribute type would not describe. Nothing in the class checks it.
            Me.resultField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Status() As StatusType
        Get
            ' Returns the StatusType instance held by this reply, not a copy. Changes made through
            ' it show up when this reply is read again or serialized.
            Return Me.statusField
        End Get
        Set
            ' Storing Nothing drops the Status element from any later serialization of this reply,
            ' since the serializer writes no element for an object member that is Nothing.
            Me.statusField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RequireVerifyInfos() As RequireVerifyInfosType
        Get
            ' Returns the held RequireVerifyInfosType by reference. A Nothing result means the
            ' element was absent, not that every list inside was empty.
            Return Me.requireVerifyInfosField
        End Get
        Set
            ' The class has no locking. Two threads setting members of one reply at the same time
            ' can leave a mix of both writes, so share an instance across threads only under
            ' outside synchronization.
            Me.requireVerifyInfosField = value
        End Set
    End Property
End Class

''' <summary>
''' Code is the machine status (1 idle, 3 deposit wait, ...); one DevStatus per device unit.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class StatusType
    
    ''' <summary>
    ''' Code is carried as a child element, not an attribute, and has no integer DataType. The
    ''' serializer treats it as plain text, and any numeric meaning is applied by the caller.
    ''' Because the class is marked Serializable, binary serialization copies private fields like
    ''' this one directly, so renaming the field can break stored binary data while leaving the XML
    ''' unchanged.
    ''' </summary>
    Private codeField As String
    
    ''' <summary>
    ''' Filled from DevStatus elements repeated directly under Status, with no wrapper element. If
    ''' the reply has none, the array is left as Nothing rather than becoming an empty array, so
    ''' guard both Length and For Each, which throws NullReferenceException on Nothing.
    ''' </summary>
    Private devStatusField() As DevStatusType
    
    '''<remarks/>
    Public Property Code() As String
        Get
            ' Returns the text unchanged. Codes "1" and "01" compare unequal as strings, so parse
            ' them before comparing codes across replies.
            Return Me.codeField
        End Get
        Set
            Me.codeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DevStatus", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property DevStatus() As DevStatusType()
        Get
            ' Hands back the array object itself. Replacing one of its entries changes what this
            ' StatusType holds, because arrays are reference types and no copy is made.
            Return Me.devStatusField
        End Get
        Set
            ' Assigning Nothing and assigning an empty array both result in no DevStatus elements
            ' being written. The two states therefore cannot be told apart after a round trip
            ' through XML.
            Me.devStatusField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class DevStatusType
    
    ''' <summary>
    ''' devid has the same qualified integer attribute form here as on DenominationType,
    ''' CashUnitsType and the RequireVerify classes. The strings can be matched across these classes
    ''' only if both sides are formatted alike.
    ''' </summary>
    Private devidField As String
    
    ''' <summary>
    ''' Second qualified integer attribute on a DevStatus element. Together with devid it is all
    ''' such an element carries, since the class declares no child elements.
    ''' </summary>
    Private stField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property devid() As String
        Get
            ' Returns the text form. Matching devid values from different replies by string
            ' equality fails for "1" against "01", while comparing parsed integers treats them as
            ' equal.
            Return Me.devidField
        End Get
        Set
            Me.devidField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property st() As String
        Get
            ' Returns Nothing when a DevStatus element lacks this attribute. The class does
            ' nothing to prevent that case.
            Return Me.stField
        End Get
        Set
            Me.stField = value
        End Set
    End Property
End Class

''' <summary>
''' Each list is optional and stays Nothing when the reply has none of its elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RequireVerifyInfosType
    
    ''' <summary>
    ''' The explicit element name in the attribute below keeps the XML name fixed at
    ''' RequireVerifyDenominationInfos even if the property is renamed. The same holds for the other
    ''' two lists in this class.
    ''' </summary>
    Private requireVerifyDenominationInfosField() As RequireVerifyDenominationType
    
    ''' <summary>
    ''' Array of container entries read from repeated elements that sit side by side with the other
    ''' two lists inside RequireVerifyInfos, with no wrapper of their own.
    ''' </summary>
    Private requireVerifyCollectionContainerInfosField() As RequireVerifyCollectionContainerType
    
    ''' <summary>
    ''' Like the other two lists, this array is assigned once the serializer has collected every
    ''' matching element. Its length equals the number of RequireVerifyMixStackerInfos elements
    ''' read, and their order follows the reply.
    ''' </summary>
    Private requireVerifyMixStackerInfosField() As RequireVerifyMixStackerType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("RequireVerifyDenominationInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RequireVerifyDenominationInfos() As RequireVerifyDenominationType()
        Get
            ' Returns the array by reference. Sorting it in place, for example with Array.Sort,
            ' reorders the entries this object will write on its next serialization.
            Return Me.requireVerifyDenominationInfosField
        End Get
        Set
            Me.requireVerifyDenominationInfosField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("RequireVerifyCollectionContainerInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RequireVerifyCollectionContainerInfos() As RequireVerifyCollectionContainerType()
        Get
            ' Returns Nothing when the reply contained no container entries. A loop over the
            ' result must test for that first.
            Return Me.requireVerifyCollectionContainerInfosField
        End Get
        Set
            ' Assigning an array here does not copy it. Later changes to the caller's array are
            ' seen by this object as well.
            Me.requireVerifyCollectionContainerInfosField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("RequireVerifyMixStackerInfos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RequireVerifyMixStackerInfos() As RequireVerifyMixStackerType()
        Get
            ' Same rules as the other two getters: the held array, or Nothing when no mix stacker
            ' entries were read.
            Return Me.requireVerifyMixStackerInfosField
        End Get
        Set
            Me.requireVerifyMixStackerInfosField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RequireVerifyDenominationType
    
    ''' <summary>
    ''' Each denomination entry carries its own devid attribute, so entries with different devid
    ''' values can share one list and be grouped by this text.
    ''' </summary>
    Private devidField As String
    
    ''' <summary>
    ''' val is stored as text. An entry whose val attribute is missing returns Nothing here, not
    ''' zero, so arithmetic on it needs a Nothing check before conversion.
    ''' </summary>
    Private valField As String
    
    ''' <summary>
    ''' A single CashType here, whereas several reply classes declare Cash as an array. The same
    ''' CashType is therefore read both as one child and as a repeated list, depending on the class
    ''' that contains it.
    ''' </summary>
    Private cashField As CashType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set
            ' The setter accepts any text. Nothing ties this devid to a DevStatus entry or to the
            ' devid on the nested Cash denominations.
            Me.devidField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property val() As String
        Get
            Return Me.valField
        End Get
        Set
            ' Text stored here is written back out unchanged as the val attribute on the next
            ' serialization.
            Me.valField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            ' Returns Nothing when this entry was read without a Cash child. Nothing in the class
            ' requires one.
            Return Me.cashField
        End Get
        Set
            ' Setting a CashType stores that instance itself. Sharing one CashType between two
            ' entries means a later change shows in both.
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
Public Class RequireVerifyCollectionContainerType
    
    ''' <summary>
    ''' This class and RequireVerifyMixStackerType have identical members but are separate types
    ''' with no common base. A helper that handles both needs two overloads or reflection.
    ''' </summary>
    Private devidField As String
    
    ''' <summary>
    ''' Like devid, val is stored as text. The class neither trims nor validates it, so the caller
    ''' sees whatever the reply holds.
    ''' </summary>
    Private valField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set
            ' Any string can be stored. An empty string still writes the attribute, with an empty
            ' value, while Nothing omits it.
            Me.devidField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property val() As String
        Get
            ' Returns Nothing when the attribute is missing. Code that parses it should check for
            ' that before calling Integer.Parse, which throws on Nothing; Integer.TryParse returns
            ' False instead.
            Return Me.valField
        End Get
        Set
            Me.valField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RequireVerifyMixStackerType
    
    ''' <summary>
    ''' Entry type for the RequireVerifyMixStackerInfos list. Its two attributes mirror the
    ''' container entry exactly, and only the list an entry came from distinguishes the two kinds.
    ''' </summary>
    Private devidField As String
    
    Private valField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property devid() As String
        Get
            ' Returns the devid text. To join these entries with DevStatus entries, parse both
            ' sides to numbers before comparing.
            Return Me.devidField
        End Get
        Set
            Me.devidField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property val() As String
        Get
            ' Returns the val text, or Nothing when the attribute was absent.
            Return Me.valField
        End Get
        Set
            Me.valField = value
        End Set
    End Property
End Class

''' <summary>
''' type tells what the cash is: 1 in, 2 out, 3 inventory in machine, 4 dispensable inventory, 5
''' collect request.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CashType
    
    ''' <summary>
    ''' type is an attribute on the Cash element itself, so one Cash element carries one type value.
    ''' A reply that needs several values repeats Cash, which the array-typed Cash properties
    ''' elsewhere allow.
    ''' </summary>
    Private typeField As String
    
    ''' <summary>
    ''' Denomination entries are read from elements repeated directly inside Cash, with no wrapper.
    ''' When there are none the array is Nothing, so a Cash element without denominations does not
    ''' produce an empty array.
    ''' </summary>
    Private denominationField() As DenominationType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
            ' Returns text. Under Option Strict Off, comparing it with the number 1 converts the
            ' string at run time, and text such as "x" then throws InvalidCastException. Comparing
            ' against the string "1" avoids the conversion.
            Return Me.typeField
        End Get
        Set
            ' Storing Nothing omits the type attribute from this Cash element when written. The
            ' class does not require a value.
            Me.typeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Denomination() As DenominationType()
        Get
            ' Returns the held array. For Each over it throws NullReferenceException when no
            ' Denomination elements were read, so test for Nothing first.
            Return Me.denominationField
        End Get
        Set
            ' The array is stored by reference. A caller that keeps filling the same array after
            ' assigning it changes what this Cash will serialize.
            Me.denominationField = value
        End Set
    End Property
End Class

''' <summary>
''' fv is the face value in minor units; Piece is a count held as text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class DenominationType
    
    ''' <summary>
    ''' cc is a qualified attribute with no DataType, so unlike the integer attributes beside it,
    ''' the serializer treats it as ordinary string text.
    ''' </summary>
    Private ccField As String
    
    ''' <summary>
    ''' Held as text under the integer DataType. xs:integer has no upper bound, so a value such as
    ''' "3000000000" is valid XML but overflows Integer.Parse; Long.Parse handles it.
    ''' </summary>
    Private fvField As String
    
    ''' <summary>
    ''' rev is a qualified integer attribute like fv. The class performs no check on it and does
    ''' nothing with it beyond storing it.
    ''' </summary>
    Private revField As String
    
    ''' <summary>
    ''' A Denomination element can carry its own devid attribute even inside a CashUnit whose parent
    ''' CashUnits also carries one. The class keeps both values without reconciling them.
    ''' </summary>
    Private devidField As String
    
    ''' <summary>
    ''' Unlike the four attributes above, Piece is written as a child element. It follows element
    ''' namespace rules rather than the Qualified attribute form.
    ''' </summary>
    Private pieceField As String
    
    ''' <summary>
    ''' Status here is a plain string element, unrelated to the StatusType used by
    ''' StatusResponseType. The two share only the XML name Status.
    ''' </summary>
    Private statusField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property cc() As String
        Get
            Return Me.ccField
        End Get
        Set
            ' Storing Nothing leaves cc out of the written element entirely, while an empty string
            ' writes it with no value.
            Me.ccField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property fv() As String
        Get
            ' Returns the text. Sorting entries by this value as strings puts "100" before "50",
            ' so convert to a number before ordering.
            Return Me.fvField
        End Get
        Set
            Me.fvField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property rev() As String
        Get
            Return Me.revField
        End Get
        Set
            ' Any text is accepted. A caller copying entries between replies keeps rev as given.
            Me.revField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set
            ' The setter does not compare this value with the devid of any enclosing element.
            Me.devidField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Piece() As String
        Get
            ' Returns Nothing when the Denomination element has no Piece child. Code that totals
            ' counts should treat that apart from "0".
            Return Me.pieceField
        End Get
        Set
            Me.pieceField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Status() As String
        Get
            ' Returns the Status element text, or Nothing when the entry has none.
            Return Me.statusField
        End Get
        Set
            Me.statusField = value
        End Set
    End Property
End Class

''' <summary>
''' One manual tender line of UpdateManualDepositTotal: type is the kind of tender, fv the face
''' value in minor units.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CurrencyType
    
    ''' <summary>
    ''' type is the one member CurrencyType has that DenominationType lacks. The two classes
    ''' otherwise overlap on cc, fv and Piece but share no base, so converting between them means
    ''' copying member by member.
    ''' </summary>
    Private typeField As String
    
    ''' <summary>
    ''' A plain qualified string attribute with no DataType, the same form as cc on
    ''' DenominationType.
    ''' </summary>
    Private ccField As String
    
    ''' <summary>
    ''' An integer-typed attribute stored as text. The class does not check that it is non-empty or
    ''' numeric.
    ''' </summary>
    Private fvField As String
    
    ''' <summary>
    ''' Piece is a child element. Leaving it Nothing writes the currency element with its attributes
    ''' only.
    ''' </summary>
    Private pieceField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set
            ' Storing Nothing omits the type attribute from this currency line.
            Me.typeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property cc() As String
        Get
            Return Me.ccField
        End Get
        Set
            Me.ccField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property fv() As String
        Get
            Return Me.fvField
        End Get
        Set
            ' The text stored here is written out as is. Integer.ToString() gives digits without
            ' group separators, so 1500 becomes "1500".
            Me.fvField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Piece() As String
        Get
            Return Me.pieceField
        End Get
        Set
            ' The class puts no limit on this count; any string, including an empty one, is
            ' stored.
            Me.pieceField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CashUnitsType
    
    ''' <summary>
    ''' devid is stored once on the grouping element. The CashUnit entries inside carry no devid of
    ''' their own, so code that needs it for a unit has to read it from this parent.
    ''' </summary>
    Private devidField As String
    
    ''' <summary>
    ''' Filled from CashUnit elements repeated directly inside CashUnits. It is Nothing when there
    ''' are none, and otherwise the array order follows the order of the elements in the reply.
    ''' </summary>
    Private cashUnitField() As CashUnitType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property devid() As String
        Get
            Return Me.devidField
        End Get
        Set
            ' Changing devid here does not touch any devid held by Denomination entries nested in
            ' the units.
            Me.devidField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("CashUnit", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CashUnit() As CashUnitType()
        Get
            ' Returns the held array by reference. An empty group and a missing list both show as
            ' Nothing after reading.
            Return Me.cashUnitField
        End Get
        Set
            Me.cashUnitField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CashUnitType
    
    ''' <summary>
    ''' unitno, st, nf, ne and max are all qualified integer attributes held as strings. None is
    ''' checked against another, so a unit whose texts do not parse at all is still stored.
    ''' </summary>
    Private unitnoField As String
    
    Private stField As String
    
    Private nfField As String
    
    Private neField As String
    
    ''' <summary>
    ''' max is kept under the name it has in the XML. This class makes no comparison between it and
    ''' the Denomination counts below.
    ''' </summary>
    Private maxField As String
    
    ''' <summary>
    ''' Each CashUnit holds its own Denomination list, separate from the lists inside Cash elements
    ''' of the same reply, even though both use DenominationType.
    ''' </summary>
    Private denominationField() As DenominationType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property unitno() As String
        Get
            ' Returns the unitno text. Units can be matched across replies only after parsing,
            ' because "1" and "01" differ as strings.
            Return Me.unitnoField
        End Get
        Set
            Me.unitnoField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property st() As String
        Get
            Return Me.stField
        End Get
        Set
            Me.stField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property nf() As String
        Get
            Return Me.nfField
        End Get
        Set
            Me.nfField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property ne() As String
        Get
            Return Me.neField
        End Get
        Set
            Me.neField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property max() As String
        Get
            Return Me.maxField
        End Get
        Set
            Me.maxField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Denomination", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Denomination() As DenominationType()
        Get
            ' Returns the list for this unit only. A total for a CashUnits group needs a loop over
            ' every CashUnit and, inside it, over every Denomination entry, with a Nothing check
            ' at each level.
            Return Me.denominationField
        End Get
        Set
            Me.denominationField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class InventoryRequestType
    
    ''' <summary>
    ''' Request classes repeat Id, SeqNo and SessionID without a shared base, just as replies repeat
    ''' their header, so the header is filled separately for each request class.
    ''' </summary>
    Private idField As String
    
    ''' <summary>
    ''' Stored as text. The class does not increment or generate it; whatever the caller sets is
    ''' sent.
    ''' </summary>
    Private seqNoField As String
    
    ''' <summary>
    ''' Leaving SessionID as Nothing writes no SessionID element at all, whereas an empty string
    ''' writes an empty element. On the wire these are two different requests.
    ''' </summary>
    Private sessionIDField As String
    
    ''' <summary>
    ''' Option is written as its own child element named Option. Nothing leaves it out of the
    ''' request.
    ''' </summary>
    Private optionField As InventoryOptionType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            ' A request object reused for a second call still holds the Id from the first until it
            ' is set again.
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
    Public Property [Option]() As InventoryOptionType
        Get
            ' Option is a Visual Basic keyword, hence the brackets on the property name. The
            ' serializer still uses Option as the element name.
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
Public Class InventoryOptionType
    
    ''' <summary>
    ''' InventoryOptionType, CollectOptionType, LockUnitOptionType and UnLockUnitOptionType each
    ''' hold only a type attribute, yet they are separate classes. A value built for one request
    ''' cannot be assigned to another request's Option without copying type across.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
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
Public Class InventoryResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' Backs the reply's result attribute, the only member of this reply that is not a child
    ''' element.
    ''' </summary>
    Private resultField As String
    
    ''' <summary>
    ''' Cash elements repeat directly under the reply, with no wrapper. Each entry is a separate
    ''' CashType, and its type attribute distinguishes it from its siblings.
    ''' </summary>
    Private cashField() As CashType
    
    ''' <summary>
    ''' The two arrays are independent: a reply can fill CashUnits while Cash stays Nothing, or the
    ''' other way round.
    ''' </summary>
    Private cashUnitsField() As CashUnitsType
    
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
            ' Use Integer.TryParse when reading result. A missing attribute yields Nothing, which
            ' makes Integer.Parse throw but makes TryParse return False.
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType()
        Get
            ' Returns the whole array. To find one kind of cash, a caller loops and compares each
            ' entry's type text, since the class offers no lookup by type.
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("CashUnits", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property CashUnits() As CashUnitsType()
        Get
            ' Returns Nothing when the reply has no CashUnits elements, so check before reading
            ' Length.
            Return Me.cashUnitsField
        End Get
        Set
            Me.cashUnitsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CollectRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Option and Mix below share the CollectOptionType class but are separate elements. Setting
    ''' one never affects the other, and sharing one instance between them writes the same type
    ''' value under both.
    ''' </summary>
    Private optionField As CollectOptionType
    
    ''' <summary>
    ''' RequireVerification is optional in the class. Nothing leaves the element out of the collect
    ''' request.
    ''' </summary>
    Private requireVerificationField As RequireVerificationType
    
    ''' <summary>
    ''' Mix is written as an element named Mix that carries the same kind of type attribute as
    ''' Option.
    ''' </summary>
    Private mixField As CollectOptionType
    
    ''' <summary>
    ''' Partial uses its own CollectPartialType even though its shape matches CollectOptionType.
    ''' </summary>
    Private partialField As CollectPartialType
    
    ''' <summary>
    ''' A single Cash element. Nothing leaves it out; otherwise any Denomination entries in it are
    ''' written as repeated children inside it.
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
            ' Like the other header fields, SessionID is not cleared between calls. Reusing this
            ' request object sends the last value set.
            Me.sessionIDField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Option]() As CollectOptionType
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RequireVerification() As RequireVerificationType
        Get
            Return Me.requireVerificationField
        End Get
        Set
            Me.requireVerificationField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Mix() As CollectOptionType
        Get
            Return Me.mixField
        End Get
        Set
            Me.mixField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property [Partial]() As CollectPartialType
        Get
            ' Partial is also a Visual Basic keyword, hence the brackets. The XML element keeps
            ' the name Partial.
            Return Me.partialField
        End Get
        Set
            Me.partialField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            ' Returns the CashType by reference. A request reused for a second call carries
            ' whatever was left in it from the first.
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
Public Class CollectOptionType
    
    ''' <summary>
    ''' Only the type attribute. This class serves both the Option and the Mix elements of a collect
    ''' request, so what a value means depends on which of the two holds it.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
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
Public Class CollectPartialType
    
    ''' <summary>
    ''' A separate class with the same single type attribute as CollectOptionType. Visual Basic has
    ''' no conversion between the two unrelated classes, so a value must be copied across through
    ''' type.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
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
Public Class CollectResponseType
    
    ''' <summary>
    ''' A reply to a collect request carries only the header fields. No cash detail is declared, so
    ''' any such elements in the reply are skipped when it is read.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class LockUnitRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' LockUnitRequestType uses LockUnitOptionType, and UnLockUnitRequestType uses
    ''' UnLockUnitOptionType. The two option classes match in shape but are not interchangeable
    ''' types.
    ''' </summary>
    Private optionField As LockUnitOptionType
    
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
    Public Property [Option]() As LockUnitOptionType
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class

''' <summary>
''' type is the device id of the unit: 1 notes, 2 coins.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class LockUnitOptionType
    
    ''' <summary>
    ''' Any text is kept here. The class does not limit it to particular values.
    ''' </summary>
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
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
Public Class LockUnitResponseType
    
    ''' <summary>
    ''' Like the collect reply, this reply declares only the header, so the outcome of a lock
    ''' request is read from result alone.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class UnLockUnitRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Nothing leaves the Option element out of the unlock request.
    ''' </summary>
    Private optionField As UnLockUnitOptionType
    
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
    Public Property [Option]() As UnLockUnitOptionType
        Get
            Return Me.optionField
        End Get
        Set
            Me.optionField = value
        End Set
    End Property
End Class

''' <summary>
''' type is the device id of the unit: 1 notes, 2 coins.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class UnLockUnitOptionType
    
    Private typeField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property type() As String
        Get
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
Public Class UnLockUnitResponseType
    
    ''' <summary>
    ''' A header-only reply, identical in members to LockUnitResponseType but a distinct class.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class ResetRequestType
    
    ''' <summary>
    ''' Reset carries only the header. There is no Option member, so this class cannot send an
    ''' option element with it.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class ResetResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' result is the only member of this reply that reports how the reset went.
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

''' <summary>
''' Url and Port name the address the service connects to for pushing events.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RegisterEventRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Url is a plain string element with no format check. Whatever text is set is what the request
    ''' carries.
    ''' </summary>
    Private urlField As String
    
    ''' <summary>
    ''' Port is declared as a string element without an integer DataType, so text such as "8080" is
    ''' sent verbatim and a non-numeric value is not rejected by the class.
    ''' </summary>
    Private portField As String
    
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
    Public Property Url() As String
        Get
            Return Me.urlField
        End Get
        Set
            Me.urlField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Port() As String
        Get
            ' Returns the port text unchanged. Convert it with Integer.TryParse before using it as
            ' a number, since a missing element gives Nothing.
            Return Me.portField
        End Get
        Set
            Me.portField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RegisterEventResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' Backs the result attribute of the registration reply. The reply declares no other outcome
    ''' member.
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
Public Class StartCashinRequestType
    
    ''' <summary>
    ''' The StartCashin request is header-only. Nothing in the class carries an amount or an option
    ''' for the cash-in.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class StartCashinResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class CashinCancelRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class CashinCancelResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private resultField As String
    
    ''' <summary>
    ''' Unlike StartCashin's reply, the cancel reply can carry repeated Cash elements. They stay
    ''' Nothing when the reply has none.
    ''' </summary>
    Private cashField() As CashType
    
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType()
        Get
            ' Returns the array as read. An entry's own Denomination list may also be Nothing, so
            ' reaching a count takes two Nothing checks.
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
End Class

''' <summary>
''' Amount is the sale total in minor units.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class ChangeRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private sessionIDField As String
    
    ''' <summary>
    ''' Amount is a plain child element with no DataType, so unlike the integer attributes elsewhere
    ''' it is not typed as xs:integer at all. Text such as "1,000" is written exactly as given.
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
            ' Integer.ToString() produces digits without group separators, so 1500 becomes "1500",
            ' which is the text this property then carries.
            Me.amountField = value
        End Set
    End Property
End Class

''' <summary>
''' Cash holds the inserted cash (type 1) and the paid-out change (type 2); ManualDeposit the
''' manual tender total.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class ChangeResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private resultField As String
    
    ''' <summary>
    ''' Amount appears in the reply as its own element, separate from the request's Amount. The
    ''' class does not compare the two.
    ''' </summary>
    Private amountField As String
    
    ''' <summary>
    ''' Cash entries repeat directly under the reply. Pick the one you need by its type attribute
    ''' rather than by its position in the array.
    ''' </summary>
    Private cashField() As CashType
    
    ''' <summary>
    ''' ManualDeposit is a single string element, not a list of CurrencyType lines, so only one
    ''' value comes back here.
    ''' </summary>
    Private manualDepositField As String
    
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
    <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType()
        Get
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ManualDeposit() As String
        Get
            ' Returns Nothing when the reply carries no ManualDeposit element. Treat that
            ' differently from "0".
            Return Me.manualDepositField
        End Get
        Set
            Me.manualDepositField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class ChangeCancelRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class ChangeCancelResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class StartReplenishmentFromEntranceRequestType
    
    ''' <summary>
    ''' Replenishment from the entrance is split into Start, End and Cancel request classes, each
    ''' header-only as declared here. The classes themselves enforce no order among the calls.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class StartReplenishmentFromEntranceResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class EndReplenishmentFromEntranceRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class EndReplenishmentFromEntranceResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private resultField As String
    
    ''' <summary>
    ''' The End reply carries one Cash element, not an array, while the Cancel reply declares Cash
    ''' as an array. Code handling both must branch on the reply class.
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            ' Returns Nothing when the End reply has no Cash element.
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
Public Class ReplenishmentFromEntranceCancelRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class ReplenishmentFromEntranceCancelResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private resultField As String
    
    ''' <summary>
    ''' The array form of Cash. Its length equals the number of Cash elements read, so a reply with
    ''' one Cash still yields an array of length 1.
    ''' </summary>
    Private cashField() As CashType
    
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Cash", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType()
        Get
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
Public Class StartReplenishmentFromCassetteRequestType
    
    ''' <summary>
    ''' The cassette request classes mirror the entrance ones field for field. The XmlType attribute
    ''' names no type, so only the class name, and with it the XML type name, tells them apart.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class StartReplenishmentFromCassetteResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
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
Public Class EndReplenishmentFromCassetteRequestType
    
    Private idField As String
    
    Private seqNoField As String
    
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
Public Class EndReplenishmentFromCassetteResponseType
    
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    Private resultField As String
    
    ''' <summary>
    ''' A single CashType, matching the entrance End reply, so the two End replies can share code
    ''' that reads one Cash.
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property Cash() As CashType
        Get
            ' Returns Nothing when the End reply omits Cash. Even when Cash is present, its
            ' Denomination array may still be Nothing.
            Return Me.cashField
        End Get
        Set
            Me.cashField = value
        End Set
    End Property
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class OpenResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CloseResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class EndCashinResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CashoutResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class CounterClearResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class UnRegisterEventResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class LoginUserResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class LogoutUserResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class RomVersionResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class AdjustTimeResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class OpenExitCoverResponseType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class AdjustTimeDateType
End Class

''' <summary>
''' Only the name is used in this program (by its EventArgs or its request); no member is read, so
''' none is declared. Elements of a reply that have no member here are skipped when it is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd"),  _
 Serializable()>  _
Public Class AdjustTimeTimeType
End Class
