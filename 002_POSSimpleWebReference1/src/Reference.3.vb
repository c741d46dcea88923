' Defines the XML message shapes and the asynchronous completion results used with a web service.
' The data classes keep each value in a private field behind a plain property, and XmlSerializer
' maps those properties to elements and attributes in the lantafen namespace. Request types carry
' Id, SeqNo and SessionID; StatusRequestType adds Option and RequireVerification. Response types
' carry Id, SeqNo, User and a namespace-qualified result attribute. Each completion class is built
' by code in the same assembly from an object array, an exception, a cancelled flag and a caller
' state. Its Result property rethrows any recorded failure before it casts the first array element
' to one response type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' XmlSerializer reads and writes this type under the lantafen namespace. Changing that
''' namespace changes every element this type produces.
''' </summary>
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd")>  _
Public Class StatusRequestType
    
    ''' <summary>
    ''' Backing store for Id. Its property has no XmlElement attribute, so XmlSerializer writes it
    ''' as a child element qualified with the type's namespace. A Nothing value leaves the element
    ''' out of the output.
    ''' </summary>
    Private idField As String
    
    ''' <summary>
    ''' SeqNo is kept as text, so any format the receiver expects has to be built by the caller. The
    ''' setter stores whatever it is given, including Nothing or an empty string.
    ''' </summary>
    Private seqNoField As String
    
    ''' <summary>
    ''' The session identifier sent with this request. The class keeps only the last value assigned
    ''' and does not check it.
    ''' </summary>
    Private sessionIDField As String
    
    ''' <summary>
    ''' Backs the Option element. With RequireVerification, it is one of the two members whose
    ''' property marks the element Unqualified.
    ''' </summary>
    Private optionField As StatusOptionType
    
    ''' <summary>
    ''' Backs the RequireVerification element, which is serialized without a namespace like Option.
    ''' </summary>
    Private requireVerificationField As RequireVerificationType
    
    '''<remarks/>
    Public Property Id() As String
        Get
            ' XmlSerializer writes elements in property declaration order: Id, SeqNo, SessionID,
            ' Option, RequireVerification. Reordering these properties changes the order of
            ' elements in the XML.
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
    Public Property [Option]() As StatusOptionType
        Get
            ' The property name is bracketed because Option is a Visual Basic keyword. Form
            ' Unqualified makes XmlSerializer emit this element with no namespace, unlike Id,
            ' SeqNo and SessionID, so a reader that matches only lantafen-qualified names will not
            ' find it.
            Return Me.optionField
        End Get
        Set
            ' The setter only stores the value. Nothing is validated until the object is
            ' serialized.
            Me.optionField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property RequireVerification() As RequireVerificationType
        Get
            ' Also unqualified. Both this element and Option appear in the XML with no namespace
            ' while their parent stays in the lantafen namespace.
            Return Me.requireVerificationField
        End Get
        Set
            Me.requireVerificationField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd")>  _
Public Class ReleaseResponseType
    
    ''' <summary>
    ''' Id, SeqNo and User are child elements in the lantafen namespace. Only result is an
    ''' attribute.
    ''' </summary>
    Private idField As String
    
    ''' <summary>
    ''' Backing store for SeqNo, read back from the response as plain text.
    ''' </summary>
    Private seqNoField As String
    
    ''' <summary>
    ''' Holds the User element's text. It stays Nothing when the response has no such element.
    ''' </summary>
    Private userField As String
    
    ''' <summary>
    ''' Backs result, the only member of this type mapped to an XML attribute rather than an
    ''' element.
    ''' </summary>
    Private resultField As String
    
    '''<remarks/>
    Public Property Id() As String
        Get
            ' Elements are read and written in the order Id, SeqNo, User. The result attribute
            ' sits on the enclosing element itself.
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
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            ' Form Qualified puts the attribute in the lantafen namespace, so it carries a prefix
            ' in the XML. DataType integer gives it the schema type xs:integer while the value
            ' stays a String, so a value such as "0" is kept as text and never converted to a
            ' number here.
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd")>  _
Public Class ReleaseRequestType
    
    ''' <summary>
    ''' Same first three members as StatusRequestType but without Option and RequireVerification.
    ''' Its XML therefore has at most three child elements, in the order Id, SeqNo, SessionID.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    ''' <summary>
    ''' SessionID is the last element written for this request. A Nothing value omits it entirely.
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
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.glory.co.jp/lantafen.xsd")>  _
Public Class OccupyResponseType
    
    ''' <summary>
    ''' Same shape as ReleaseResponseType: three qualified child elements plus one qualified result
    ''' attribute.
    ''' </summary>
    Private idField As String
    
    Private seqNoField As String
    
    Private userField As String
    
    ''' <summary>
    ''' Backs the result attribute, which is kept as a string even though its schema type is
    ''' integer.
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
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer")>  _
    Public Property result() As String
        Get
            ' Qualified integer-typed attribute, handled the same way as
            ' ReleaseResponseType.result. Renaming the property renames the attribute unless an
            ' AttributeName is added.
            Return Me.resultField
        End Get
        Set
            Me.resultField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class OccupyOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the array given to the constructor. Only element 0 is ever read, by Result.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly can create it. The exception, cancelled and userState
    ''' arguments go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and
    ''' UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Stores the array reference itself, so a later change to that array by its creator shows
        ' through Result.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As OccupyResponseType
        Get
            ' Throws before the array is touched. If Error is set it raises a
            ' TargetInvocationException wrapping that error, and if Cancelled is True it raises an
            ' InvalidOperationException. So Result can only be read after a completion with
            ' neither.
            Me.RaiseExceptionIfNecessary
            ' CType on element 0. A Nothing entry yields Nothing, an entry of another type raises
            ' InvalidCastException, and a Nothing or empty array fails on the index. Example: with
            ' results = {r}, where r is an OccupyResponseType, Result returns r.
            Return CType(Me.results(0),OccupyResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ReleaseOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Only index 0 of this array is used, by Result.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Same contract as OccupyOperationCompletedEventArgs: the three trailing arguments go to the
    ''' base class unchanged.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ReleaseResponseType
        Get
            ' A failed or cancelled completion throws here, so callers should check Error or
            ' Cancelled before reading Result.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as a ReleaseResponseType. Any other type in that slot raises
            ' InvalidCastException.
            Return CType(Me.results(0),ReleaseResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetStatusCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Called with the completion's outcome. The exception is kept by the base class and is not
    ''' rethrown until Result is read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As StatusResponseType
        Get
            ' Raises the recorded error or the cancellation before the cast below is reached.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to StatusResponseType. Element 0 must hold that type, or Nothing,
            ' for the cast to succeed.
            Return CType(Me.results(0),StatusResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class OpenOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The results array and the outcome arguments come from the caller in this assembly. No check
    ''' is made on the array's length.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As OpenResponseType
        Get
            ' Reading Result after a cancelled call raises InvalidOperationException rather than
            ' returning Nothing.
            Me.RaiseExceptionIfNecessary
            ' OpenResponseType is taken from index 0. Additional elements, if any, are ignored.
            Return CType(Me.results(0),OpenResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CloseOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps the results array and passes error, cancellation and state to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CloseResponseType
        Get
            ' Throws for a recorded error or cancellation; otherwise execution continues to the
            ' cast.
            Me.RaiseExceptionIfNecessary
            ' Index 0 is cast to CloseResponseType. A Nothing array here would raise
            ' NullReferenceException.
            Return CType(Me.results(0),CloseResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ChangeOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same construction as the other completion classes, so the outcome arguments are stored by
    ''' AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ChangeResponseType
        Get
            ' If the call ended with an exception, it surfaces here wrapped in
            ' TargetInvocationException, and its InnerException holds the original.
            Me.RaiseExceptionIfNecessary
            ' Returns the first element as ChangeResponseType.
            Return CType(Me.results(0),ChangeResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ChangeCancelOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Stores the results array that Result later reads from.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ChangeCancelResponseType
        Get
            ' Guards the cast below so that no partial result is returned after an error or
            ' cancellation.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to ChangeCancelResponseType.
            Return CType(Me.results(0),ChangeCancelResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StartCashinOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Error, Cancelled and UserState all come from these constructor arguments and are fixed after
    ''' construction.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As StartCashinResponseType
        Get
            ' Throws for an error or a cancellation before any result is returned.
            Me.RaiseExceptionIfNecessary
            ' StartCashinResponseType is expected at index 0 of the stored array.
            Return CType(Me.results(0),StartCashinResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class EndCashinOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Only the first element of results matters to this class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As EndCashinResponseType
        Get
            ' A recorded exception is rethrown here on every read of Result, not just the first.
            Me.RaiseExceptionIfNecessary
            ' Casts the stored object at index 0 to EndCashinResponseType.
            Return CType(Me.results(0),EndCashinResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CashinCancelOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Constructed with the completion's outcome. The cancelled flag alone is enough to make Result
    ''' throw later.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CashinCancelResponseType
        Get
            ' Throws when Cancelled is True or Error is set; otherwise it does nothing.
            Me.RaiseExceptionIfNecessary
            ' Returns index 0 as CashinCancelResponseType.
            Return CType(Me.results(0),CashinCancelResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CashoutOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps the results array for Result and leaves the outcome arguments to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CashoutResponseType
        Get
            ' Checks the outcome first, so an error is reported instead of an invalid cast.
            Me.RaiseExceptionIfNecessary
            ' Casts results(0) to CashoutResponseType.
            Return CType(Me.results(0),CashoutResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class InventoryOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Stores the array without inspecting it. Problems with its contents appear only when Result
    ''' is read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As InventoryResponseType
        Get
            ' Throws on a recorded error or cancellation.
            Me.RaiseExceptionIfNecessary
            ' The InventoryResponseType object is read from element 0.
            Return CType(Me.results(0),InventoryResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ResetOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same pattern: results stay here, and the rest goes to AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ResetResponseType
        Get
            ' Stops a cancelled or failed completion from reaching the cast.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as ResetResponseType.
            Return CType(Me.results(0),ResetResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CollectOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The creator decides what goes into results. This class assumes element 0 holds the response.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CollectResponseType
        Get
            ' Rethrows a recorded failure, wrapped, when Result is read.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to CollectResponseType.
            Return CType(Me.results(0),CollectResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CounterClearOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Stores results and forwards the outcome to the base constructor.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As CounterClearResponseType
        Get
            ' Throws if the completion recorded an error or a cancellation.
            Me.RaiseExceptionIfNecessary
            ' Returns index 0 as CounterClearResponseType.
            Return CType(Me.results(0),CounterClearResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class RegisterEventOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Nothing here copies or validates the array. It is kept as passed in.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As RegisterEventResponseType
        Get
            ' Checks Error and Cancelled before the result is used.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to RegisterEventResponseType.
            Return CType(Me.results(0),RegisterEventResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UnRegisterEventOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same constructor contract as the other completion classes in this file.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As UnRegisterEventResponseType
        Get
            ' A failed call surfaces here instead of returning a stale or empty result.
            Me.RaiseExceptionIfNecessary
            ' UnRegisterEventResponseType is read from index 0.
            Return CType(Me.results(0),UnRegisterEventResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class LoginUserOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps the results array for Result to read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As LoginUserResponseType
        Get
            ' Throws on error or cancellation, so a response is only returned after a completed
            ' call.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 cast to LoginUserResponseType.
            Return CType(Me.results(0),LoginUserResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class LogoutUserOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Passes exception, cancelled and userState through to AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As LogoutUserResponseType
        Get
            ' A cancelled completion raises InvalidOperationException here.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to LogoutUserResponseType.
            Return CType(Me.results(0),LogoutUserResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class RomVersionOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The stored array is read only by Result and is not otherwise exposed.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As RomVersionResponseType
        Get
            ' Raises the recorded outcome, if any, before the cast.
            Me.RaiseExceptionIfNecessary
            ' Returns index 0 as RomVersionResponseType.
            Return CType(Me.results(0),RomVersionResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StartDownloadOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same construction as above: results kept, outcome handed to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As StartDownloadResponseType
        Get
            ' Throws when the completion failed or was cancelled.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to StartDownloadResponseType.
            Return CType(Me.results(0),StartDownloadResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StartLogreadOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Receives the completion's results and outcome from code in this assembly.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As StartLogreadResponseType
        Get
            ' Prevents a read of Result from hiding a recorded exception.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as StartLogreadResponseType.
            Return CType(Me.results(0),StartLogreadResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateManualDepositTotalOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps results and defers error handling to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As UpdateManualDepositTotalResponseType
        Get
            ' Throws for error or cancellation before the cast.
            Me.RaiseExceptionIfNecessary
            ' Casts index 0 to UpdateManualDepositTotalResponseType.
            Return CType(Me.results(0),UpdateManualDepositTotalResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class RefreshSalesTotalOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Results array stored as given. Error, Cancelled and UserState come from the base
    ''' constructor.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As RefreshSalesTotalResponseType
        Get
            ' A recorded exception is wrapped and thrown here.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as RefreshSalesTotalResponseType.
            Return CType(Me.results(0),RefreshSalesTotalResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ReturnCashOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same constructor as the other completion classes.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ReturnCashResponseType
        Get
            ' Throws when the completion did not end normally.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to ReturnCashResponseType.
            Return CType(Me.results(0),ReturnCashResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class EnableDenomOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Stores the array that Result indexes at 0.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As EnableDenomResponseType
        Get
            ' Checks the outcome before reading the array.
            Me.RaiseExceptionIfNecessary
            ' Returns index 0 as EnableDenomResponseType.
            Return CType(Me.results(0),EnableDenomResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DisableDenomOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps results and forwards the outcome arguments unchanged.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As DisableDenomResponseType
        Get
            ' Throws on a recorded error or cancellation.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to DisableDenomResponseType.
            Return CType(Me.results(0),DisableDenomResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PowerControlOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same pattern: array kept here, outcome held by AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As PowerControlResponseType
        Get
            ' Stops Result from returning anything after a failed or cancelled completion.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as PowerControlResponseType.
            Return CType(Me.results(0),PowerControlResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AdjustTimeOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Stores the results array passed by the creator.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As AdjustTimeResponseType
        Get
            ' Throws when Error is set or Cancelled is True.
            Me.RaiseExceptionIfNecessary
            ' Casts index 0 to AdjustTimeResponseType.
            Return CType(Me.results(0),AdjustTimeResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StartReplenishmentFromEntranceOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same construction: results kept, and the other three arguments go to the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As StartReplenishmentFromEntranceResponseType
        Get
            ' Rethrows a recorded error, wrapped, or reports a cancellation.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as StartReplenishmentFromEntranceResponseType.
            Return CType(Me.results(0),StartReplenishmentFromEntranceResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class EndReplenishmentFromEntranceOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps the array for the Result property below.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As EndReplenishmentFromEntranceResponseType
        Get
            ' Throws before the cast if the completion failed or was cancelled.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to EndReplenishmentFromEntranceResponseType.
            Return CType(Me.results(0),EndReplenishmentFromEntranceResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ReplenishmentFromEntranceCancelOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Stores results. The outcome arguments are held by AsyncCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As ReplenishmentFromEntranceCancelResponseType
        Get
            ' Throws on error or cancellation.
            Me.RaiseExceptionIfNecessary
            ' Returns index 0 as ReplenishmentFromEntranceCancelResponseType.
            Return CType(Me.results(0),ReplenishmentFromEntranceCancelResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StartReplenishmentFromCassetteOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Same constructor contract as every other completion class here.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As StartReplenishmentFromCassetteResponseType
        Get
            ' Checks the recorded outcome before returning a response.
            Me.RaiseExceptionIfNecessary
            ' Casts element 0 to StartReplenishmentFromCassetteResponseType.
            Return CType(Me.results(0),StartReplenishmentFromCassetteResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class EndReplenishmentFromCassetteOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Keeps the results array. Error, Cancelled and UserState come from the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As EndReplenishmentFromCassetteResponseType
        Get
            ' Throws for a recorded error or a cancellation, so the cast runs only after a normal
            ' completion.
            Me.RaiseExceptionIfNecessary
            ' Returns element 0 as EndReplenishmentFromCassetteResponseType. A mismatched type
            ' raises InvalidCastException.
            Return CType(Me.results(0),EndReplenishmentFromCassetteResponseType)
        End Get
    End Property
End Class
