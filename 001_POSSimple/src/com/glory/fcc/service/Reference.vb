Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service

    ''' <summary>
    ''' Request for the status operation. The public parameterless constructor and read/write
    ''' properties let XmlSerializer build and fill it. Element names come from the property names,
    ''' and the type belongs to the XML namespace given here, so renaming either changes the wire
    ''' format. Reference members left as Nothing are left out of the message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5420"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.glory.co.jp/lantafen.xsd")> _
    Public Class StatusRequestType

        ''' <summary>
        ''' All fields start as Nothing, and no setter below checks or trims what it is given.
        ''' </summary>
        Private idField As String

        ''' <summary>
        ''' Held as a String with no numeric check, so a value such as "0007" goes out with its
        ''' leading zeros and is read back exactly as sent.
        ''' </summary>
        Private seqNoField As String

        ''' <summary>
        ''' SerializableAttribute makes binary serialization store these private fields by name, so
        ''' renaming sessionIDField or its neighbours changes that format even when the XML stays
        ''' the same.
        ''' </summary>
        Private sessionIDField As String

        ''' <summary>
        ''' Backs the [Option] property. The Option element's content takes its shape from this
        ''' field's own type, and this class sets no default for it.
        ''' </summary>
        Private optionField As StatusOptionType

        Private requireVerificationField As RequireVerificationType

        ''' <summary>
        ''' There is no XmlElementAttribute here, so XmlSerializer names the element Id and, by its
        ''' default qualified form, puts it in the namespace set by XmlTypeAttribute.
        ''' </summary>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(value As String)
                ' Stored as given. An empty string still produces an empty Id element, while
                ' Nothing leaves the element out.
                Me.idField = value
            End Set
        End Property

        ''' <summary>
        ''' XML names are case-sensitive, so the element must be spelled SeqNo exactly. An element
        ''' named seqNo in a message would not fill this property.
        ''' </summary>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''' <summary>
        ''' The capital D is part of the element name. Names are matched exactly on read, so a
        ''' SessionId element in a message would not be taken as this property.
        ''' </summary>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(value As String)
                ' No check ties SessionID to Id or SeqNo. All three are independent strings that
                ' the caller sets.
                Me.sessionIDField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets are needed because Option is a Visual Basic keyword; the XML element is
        ''' still named Option. Unqualified form writes this element with no namespace, while Id,
        ''' SeqNo and SessionID carry no Form setting. Changing Form changes what the service
        ''' receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property [Option]() As StatusOptionType
            Get
                ' Returns the value last set, or the type's default if nothing was set, because
                ' the class has no constructor that fills values in.
                Return Me.optionField
            End Get
            Set(value As StatusOptionType)
                Me.optionField = value
            End Set
        End Property

        ''' <summary>
        ''' Written without a namespace, like Option, so both settings must change together with the
        ''' service schema.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property RequireVerification() As RequireVerificationType
            Get
                ' The serializer calls this getter when writing and the setter when reading, so
                ' both must stay public for the element to appear.
                Return Me.requireVerificationField
            End Get
            Set(value As RequireVerificationType)
                Me.requireVerificationField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to the release operation. It has the same members as OccupyResponseType but is a
    ''' separate type, so casting one to the other throws InvalidCastException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5420"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.glory.co.jp/lantafen.xsd")> _
    Public Class ReleaseResponseType

        ''' <summary>
        ''' XmlSerializer fills these fields when it reads a reply. Any element the reply lacks
        ''' leaves its field at Nothing.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' Holds the attribute text as received. This class does no conversion to a number, so
        ''' comparisons must treat it as a string or parse it first.
        ''' </summary>
        Private resultField As String

        ''' <summary>
        ''' An element in the type's namespace under XmlSerializer's default form, unlike result,
        ''' which is written as an attribute.
        ''' </summary>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(value As String)
                Me.idField = value
            End Set
        End Property

        ''' <summary>
        ''' Comes back in the reply as a string. Nothing in this class compares it with the SeqNo
        ''' that was sent.
        ''' </summary>
        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain string, not checked here; it may be Nothing if the reply has no User element.
        ''' </summary>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(value As String)
                Me.userField = value
            End Set
        End Property

        ''' <summary>
        ''' The XML attribute takes its name, "result", from this property, so renaming the property
        ''' changes the message. Qualified form writes it with the type's namespace prefix.
        ''' xs:integer has no size limit, so the value stays a String: "12345678901234567890" fits
        ''' here but is above Long's 9223372036854775807.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property result() As String
            Get
                ' Parsing is left to the caller. Long.Parse("0") gives 0, a value beyond Long's
                ' range makes Long.Parse throw OverflowException, and Decimal.Parse stops at
                ' 79228162514264337593543950335.
                Return Me.resultField
            End Get
            Set(value As String)
                ' The setter accepts any text, including an empty string or non-digits. No check
                ' happens in this class.
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Release carries only Id, SeqNo and SessionID. Unlike StatusRequestType it has no Option or
    ''' RequireVerification elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5420"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.glory.co.jp/lantafen.xsd")> _
    Public Class ReleaseRequestType

        ''' <summary>
        ''' These are the same three fields that StatusRequestType starts with, but the two are
        ''' separate types, so an instance of one cannot be passed where the other is expected.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private sessionIDField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(value As String)
                ' Stored unchanged. Leading or trailing spaces go out on the wire as they are.
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a qualified element in the type's namespace, like Id and SeqNo, because no
        ''' Form setting overrides the default.
        ''' </summary>
        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(value As String)
                Me.sessionIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to the occupy operation. result is an XML attribute, and the other members are
    ''' elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5420"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.glory.co.jp/lantafen.xsd")> _
    Public Class OccupyResponseType

        ''' <summary>
        ''' Every field starts as Nothing and stays that way until deserialization or a setter
        ''' assigns it.
        ''' </summary>
        Private idField As String

        Private seqNoField As String

        Private userField As String

        ''' <summary>
        ''' Receives the text of the result attribute. Nothing checks that it holds only digits.
        ''' </summary>
        Private resultField As String

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(value As String)
                ' XmlSerializer calls this setter while reading a reply, once for each Id element
                ' it finds.
                Me.idField = value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return Me.seqNoField
            End Get
            Set(value As String)
                Me.seqNoField = value
            End Set
        End Property

        ''' <summary>
        ''' Stays Nothing when the reply carries no User element, so callers must test it before
        ''' use.
        ''' </summary>
        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set(value As String)
                Me.userField = value
            End Set
        End Property

        ''' <summary>
        ''' Same rules as ReleaseResponseType.result: a qualified attribute whose name comes from
        ''' the property, held as a String because xs:integer is unbounded.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property result() As String
            Get
                ' Each read returns the same String reference. Strings are immutable, so callers
                ' cannot change the stored text through it.
                Return Me.resultField
            End Get
            Set(value As String)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Passed to the completion event of the asynchronous occupy call. Error, Cancelled and
    ''' UserState come from AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class OccupyOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the call's return values; Result reads only index 0.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build these. The array is stored by reference
        ''' and not copied, so later writes to it by the caller show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps exception, cancelled and userState, and Error, Cancelled and
            ' UserState later return these values unchanged.
            MyBase.New(exception, cancelled, userState)
            ' A Nothing array is accepted here without complaint. The problem only shows up when
            ' Result is read after a successful call.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Computed on every read with nothing cached, so each read repeats the checks. For a
        ''' successful call, repeated reads return the same object.
        ''' </summary>
        Public ReadOnly Property Result() As OccupyResponseType
            Get
                ' Before touching results this throws when the call did not succeed. If Error is
                ' set it throws TargetInvocationException with Error as the inner exception, and
                ' if Cancelled is True it throws InvalidOperationException. Completion handlers
                ' can check Error and Cancelled first to avoid the exception.
                Me.RaiseExceptionIfNecessary()
                ' This only runs on success, and then results must hold at least one element, or
                ' this line throws NullReferenceException or IndexOutOfRangeException. CType
                ' throws InvalidCastException if element 0 is another response type and returns
                ' Nothing if element 0 is Nothing.
                Return CType(Me.results(0), OccupyResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the asynchronous release call. Result throws on error or cancel, then
    ''' casts element 0 to ReleaseResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ReleaseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' One array per instance. In the code here only the constructor writes it, and Result
        ''' reads its first slot.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so code in other assemblies can receive these args in a handler but cannot build
        ''' them, for example from a test project.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ReleaseResponseType
            Get
                ' Error is tested before Cancelled. If both an exception and cancelled = True were
                ' passed, reading Result throws TargetInvocationException, not
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary()
                ' With results = {r} and a successful call, Result returns r itself. With results
                ' = {} it throws IndexOutOfRangeException instead.
                Return CType(Me.results(0), ReleaseResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetStatus. Result yields StatusResponseType, after the same error and
    ''' cancel checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Typed Object() so that one shape serves every operation. The StatusResponseType view is
        ''' applied only when Result casts element 0.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' exception is Nothing for a successful call. cancelled = True marks the call as
            ' cancelled whatever results holds.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StatusResponseType
            Get
                ' A handler that reads Result without first checking Error lets
                ' TargetInvocationException escape the handler. The call's own failure is in
                ' InnerException.
                Me.RaiseExceptionIfNecessary()
                ' Returns Nothing when element 0 is Nothing, so a successful call can still yield
                ' no response object.
                Return CType(Me.results(0), StatusResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the open operation. Result casts element 0 to OpenResponseType after the
    ''' checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class OpenOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Takes the four values the completing code supplies. None of them is checked or copied
        ''' here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' There is no setter, so handlers cannot replace the response. They can still change
        ''' fields of the returned OpenResponseType, because it is the same object held in results.
        ''' </summary>
        Public ReadOnly Property Result() As OpenResponseType
            Get
                ' When Cancelled is True this throws InvalidOperationException even if results
                ' already holds a response, so a cancelled call never yields a response through
                ' Result.
                Me.RaiseExceptionIfNecessary()
                ' Only element 0 is read. Any further elements of the array are ignored by this
                ' property.
                Return CType(Me.results(0), OpenResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the close operation. Result casts element 0 to CloseResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CloseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Private, and Result is its only reader, so handlers see only element 0, cast to
        ''' CloseResponseType.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing userState through keeps the caller's token available as UserState, whether
            ' the call succeeded, failed or was cancelled.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CloseResponseType
            Get
                ' Reading Error and Cancelled never throws, so checking them first is how a
                ' handler avoids this exception.
                Me.RaiseExceptionIfNecessary()
                ' CType here is a reference conversion. An element of an unrelated class throws
                ' InvalidCastException and is not converted.
                Return CType(Me.results(0), CloseResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for the change operation. Result casts element 0 to ChangeResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ChangeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The same layout as every other args class in this namespace. Only the type that Result
        ''' casts to differs.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor runs first, so Error, Cancelled and UserState are set before
            ' results is assigned.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ChangeResponseType
            Get
                ' Example: with exception = e and cancelled = False, reading Result throws
                ' TargetInvocationException whose InnerException is e.
                Me.RaiseExceptionIfNecessary()
                ' This succeeds only when element 0 is Nothing or an object that converts by
                ' reference to ChangeResponseType, which includes derived classes.
                Return CType(Me.results(0), ChangeResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ChangeCancel. Result yields ChangeCancelResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ChangeCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the return values by reference. The array's length is not checked anywhere in this
        ''' class.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A ReadOnly property whose getter can throw, so a debugger watch or a logging call that
        ''' reads it can raise the exception too.
        ''' </summary>
        Public ReadOnly Property Result() As ChangeCancelResponseType
            Get
                Me.RaiseExceptionIfNecessary()
                ' Element 0 must be Nothing or an object that converts by reference to
                ' ChangeCancelResponseType. Anything else throws InvalidCastException.
                Return CType(Me.results(0), ChangeCancelResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for StartCashin. Result yields StartCashinResponseType, and reading it
    ''' rethrows any call failure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class StartCashinOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps only the reference. Whether the array has an element 0 is discovered only when
            ' Result reads it.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Order matters: check Error and Cancelled, then read Result, or wrap the read in handlers
        ''' for TargetInvocationException and InvalidOperationException.
        ''' </summary>
        Public ReadOnly Property Result() As StartCashinResponseType
            Get
                Me.RaiseExceptionIfNecessary()
                ' The returned value is typed StartCashinResponseType, so handlers need no cast of
                ' their own.
                Return CType(Me.results(0), StartCashinResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for EndCashin. Result yields EndCashinResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EndCashinOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState may be Nothing, in which case UserState also returns Nothing.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As EndCashinResponseType
            Get
                ' Each read of a failed call throws a new TargetInvocationException that wraps the
                ' same Error object.
                Me.RaiseExceptionIfNecessary()
                ' For a succeeded call, reading Result twice gives the same EndCashinResponseType
                ' instance, since element 0 is not copied.
                Return CType(Me.results(0), EndCashinResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CashinCancel. Result yields CashinCancelResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CashinCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The exception argument may be any Exception, or Nothing for a call that did not fail.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CashinCancelResponseType
            Get
                ' Because the class carries DebuggerStepThroughAttribute, stepping into Result in
                ' the debugger passes over this getter.
                Me.RaiseExceptionIfNecessary()
                ' Other elements of results, if there are any, are never read by this property.
                Return CType(Me.results(0), CashinCancelResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for Cashout. Result yields CashoutResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CashoutOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base state first, then results, the same order as in every args class here.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CashoutResponseType
            Get
                ' If cancelled is True and exception is Nothing, this throws
                ' InvalidOperationException and the cast below never runs.
                Me.RaiseExceptionIfNecessary()
                ' The reference in element 0 is returned as is, so changes a handler makes to the
                ' returned object are visible to later reads of Result.
                Return CType(Me.results(0), CashoutResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for Inventory. Result yields InventoryResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class InventoryOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Written once by the constructor and never replaced by code in this class.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As InventoryResponseType
            Get
                ' Reading Result is the only way to reach the response, so the error and cancel
                ' rules apply to every access.
                Me.RaiseExceptionIfNecessary()
                ' A Nothing in element 0 gives a Nothing result rather than an exception, so
                ' callers should test the value.
                Return CType(Me.results(0), InventoryResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for Reset. Result yields ResetResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ResetOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The three base values are fixed from here on, since AsyncCompletedEventArgs offers
            ' no setters for them.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ResetResponseType
            Get
                ' Cancelled alone, without an Error, still blocks access to the response.
                Me.RaiseExceptionIfNecessary()
                ' The cast does not inspect the response's contents. A ResetResponseType with
                ' every field Nothing passes unchanged.
                Return CType(Me.results(0), ResetResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for Collect. Result yields CollectResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CollectOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor receives exception, cancelled and userState in that order, and
            ' their positions match the parameters here.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CollectResponseType
            Get
                ' Handlers that inspect InnerException of the thrown TargetInvocationException get
                ' the Error that was passed in.
                Me.RaiseExceptionIfNecessary()
                ' Works with any array whose first element is a CollectResponseType. Its length
                ' may be one or more.
                Return CType(Me.results(0), CollectResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CounterClear. Result yields CounterClearResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CounterClearOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Nothing here validates that cancelled and exception agree. Both may be set, and
            ' Error then takes precedence in Result.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CounterClearResponseType
            Get
                ' A succeeded call passes this check silently, and control moves on to the cast.
                Me.RaiseExceptionIfNecessary()
                ' An empty array on a successful call surfaces here as IndexOutOfRangeException,
                ' not as the TargetInvocationException used for failed calls.
                Return CType(Me.results(0), CounterClearResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for RegisterEvent. Result yields RegisterEventResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RegisterEventOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Stored as passed. The constructor does not reject a Nothing array.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Typed as RegisterEventResponseType, so a mismatch in element 0 shows up here as
        ''' InvalidCastException rather than later in the handler.
        ''' </summary>
        Public ReadOnly Property Result() As RegisterEventResponseType
            Get
                ' The same Error-then-Cancelled order applies, so a failed call never reaches the
                ' cast.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), RegisterEventResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for UnRegisterEvent. Result yields UnRegisterEventResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class UnRegisterEventOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Runs before the assignment below, so the base state is complete once construction
            ' returns.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UnRegisterEventResponseType
            Get
                ' Reading Result inside a try block is the other way to handle failure, catching
                ' TargetInvocationException and InvalidOperationException.
                Me.RaiseExceptionIfNecessary()
                ' Result holds no copy. It reads results(0) afresh on every access.
                Return CType(Me.results(0), UnRegisterEventResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for LoginUser. Result yields LoginUserResponseType, and reading it rethrows
    ''' a failed login call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class LoginUserOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend. Only code within this assembly creates these for the login completion.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LoginUserResponseType
            Get
                ' When the login call failed, this throws before element 0 is touched, so a
                ' partial response is never returned.
                Me.RaiseExceptionIfNecessary()
                ' A successful call with Nothing in element 0 returns Nothing, which callers must
                ' tell apart from a response object.
                Return CType(Me.results(0), LoginUserResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for LogoutUser. Result yields LogoutUserResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class LogoutUserOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is passed through untouched, so a handler can match this completion to the
            ' call that started it by comparing UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LogoutUserResponseType
            Get
                ' Error is checked first, then Cancelled, and the first one that applies decides
                ' which exception is thrown.
                Me.RaiseExceptionIfNecessary()
                ' Only a LogoutUserResponseType or Nothing in element 0 gets past the cast.
                Return CType(Me.results(0), LogoutUserResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for RomVersion. Result yields RomVersionResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RomVersionOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Typed as Object() so that any response class fits. The specific type is applied only in
        ''' Result.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RomVersionResponseType
            Get
                ' A watch window that shows Result runs this check, and for a failed call the
                ' watch shows the thrown exception.
                Me.RaiseExceptionIfNecessary()
                ' Example: with results = {v}, where v is a RomVersionResponseType, exception =
                ' Nothing and cancelled = False, Result returns v.
                Return CType(Me.results(0), RomVersionResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for StartDownload. Result yields StartDownloadResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class StartDownloadOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Takes the array without copying, so its contents at the time Result is read are what
        ''' count.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StartDownloadResponseType
            Get
                ' Cancelled = True with exception = Nothing throws InvalidOperationException,
                ' which has no inner exception to inspect.
                Me.RaiseExceptionIfNecessary()
                ' Returns the object held in slot 0 without changing it.
                Return CType(Me.results(0), StartDownloadResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for StartLogread. Result yields StartLogreadResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class StartLogreadOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The four arguments go straight into fields with no transformation.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StartLogreadResponseType
            Get
                ' Handlers that only log failures can read Error instead and skip Result entirely.
                Me.RaiseExceptionIfNecessary()
                ' A mismatched type in element 0 throws InvalidCastException, which is not wrapped
                ' in TargetInvocationException.
                Return CType(Me.results(0), StartLogreadResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for UpdateManualDepositTotal. Result yields
    ''' UpdateManualDepositTotalResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class UpdateManualDepositTotalOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Base values first, then the results array, so no member sees a partly built object once
        ''' the constructor finishes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UpdateManualDepositTotalResponseType
            Get
                ' Error wins over Cancelled. With both set, the thrown exception is
                ' TargetInvocationException wrapping Error.
                Me.RaiseExceptionIfNecessary()
                ' The returned UpdateManualDepositTotalResponseType is the same reference held in
                ' results, not a copy.
                Return CType(Me.results(0), UpdateManualDepositTotalResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for RefreshSalesTotal. Result yields RefreshSalesTotalResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RefreshSalesTotalOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Nothing is validated here. Bad input only fails when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RefreshSalesTotalResponseType
            Get
                ' After this check passes, only an empty or Nothing array or a wrong element type
                ' can still make Result throw.
                Me.RaiseExceptionIfNecessary()
                ' Element 0 alone is used. An array of length 2 returns its first item and ignores
                ' the second.
                Return CType(Me.results(0), RefreshSalesTotalResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ReturnCash. Result yields ReturnCashResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ReturnCashOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Stores results by reference. A later write to element 0 by the creator changes what
        ''' Result returns.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ReturnCashResponseType
            Get
                ' Every read repeats this check, so a handler that catches and retries the read
                ' gets the same outcome each time.
                Me.RaiseExceptionIfNecessary()
                ' Nothing in element 0 gives a Nothing result. Callers test for it before reading
                ' fields.
                Return CType(Me.results(0), ReturnCashResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for EnableDenom. Result yields EnableDenomResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EnableDenomOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend constructor. Handlers in other assemblies get instances only from the completion
        ''' event.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As EnableDenomResponseType
            Get
                ' Cancelled calls and failed calls both stop here, so the cast below runs only for
                ' a successful call.
                Me.RaiseExceptionIfNecessary()
                ' CType does not convert between unrelated classes. Element 0 must already be an
                ' EnableDenomResponseType, a derived class, or Nothing.
                Return CType(Me.results(0), EnableDenomResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for DisableDenom. Result yields DisableDenomResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class DisableDenomOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' userState can be any object, and UserState hands back that same reference.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DisableDenomResponseType
            Get
                ' The error branch wraps Error in a new TargetInvocationException on each read, so
                ' its stack trace points at this getter.
                Me.RaiseExceptionIfNecessary()
                ' Returns Nothing if the successful call's results hold Nothing at index 0.
                Return CType(Me.results(0), DisableDenomResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for PowerControl. Result yields PowerControlResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class PowerControlOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The order of the parameters matches every other args class here: results, exception,
        ''' cancelled, userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PowerControlResponseType
            Get
                ' A handler that must not throw should check Error and Cancelled before reading
                ' this property.
                Me.RaiseExceptionIfNecessary()
                ' For a succeeded call with an empty array, this line throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0), PowerControlResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for AdjustTime. Result yields AdjustTimeResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AdjustTimeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Neither the array nor the exception is copied. Both references are kept as they are.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As AdjustTimeResponseType
            Get
                ' Cancelled = True without an error gives InvalidOperationException at this line.
                Me.RaiseExceptionIfNecessary()
                ' No conversion of field values takes place. The cast only checks the object's
                ' type.
                Return CType(Me.results(0), AdjustTimeResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for StartReplenishmentFromEntrance. Result yields
    ''' StartReplenishmentFromEntranceResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class StartReplenishmentFromEntranceOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Base state is set before results, following the same pattern as the other args classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StartReplenishmentFromEntranceResponseType
            Get
                ' Failure or cancellation stops the read here, before element 0 is inspected.
                Me.RaiseExceptionIfNecessary()
                ' Element 0 must convert by reference to
                ' StartReplenishmentFromEntranceResponseType, or be Nothing, or this throws
                ' InvalidCastException.
                Return CType(Me.results(0), StartReplenishmentFromEntranceResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for EndReplenishmentFromEntrance. Result yields
    ''' EndReplenishmentFromEntranceResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EndReplenishmentFromEntranceOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' A Nothing array is stored without complaint and only fails when Result is read on a
        ''' successful call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As EndReplenishmentFromEntranceResponseType
            Get
                ' Reading Error first avoids this throw. Error holds the same exception this line
                ' would wrap.
                Me.RaiseExceptionIfNecessary()
                ' Each read returns the same object for a successful call, since nothing is
                ' rebuilt.
                Return CType(Me.results(0), EndReplenishmentFromEntranceResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ReplenishmentFromEntranceCancel. Result yields
    ''' ReplenishmentFromEntranceCancelResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ReplenishmentFromEntranceCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend, so only this assembly can create instances, and the arguments are kept
        ''' unchecked.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ReplenishmentFromEntranceCancelResponseType
            Get
                ' The checks run on every access, not only on the first.
                Me.RaiseExceptionIfNecessary()
                ' Other slots of results are ignored. Only index 0 is cast and returned.
                Return CType(Me.results(0), ReplenishmentFromEntranceCancelResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for StartReplenishmentFromCassette. Result yields
    ''' StartReplenishmentFromCassetteResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class StartReplenishmentFromCassetteOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The array reference is shared with the creator, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StartReplenishmentFromCassetteResponseType
            Get
                ' If the call was cancelled, this throws even when a response is present in
                ' element 0.
                Me.RaiseExceptionIfNecessary()
                ' A successful call with Nothing at index 0 yields Nothing, which callers must
                ' handle before use.
                Return CType(Me.results(0), StartReplenishmentFromCassetteResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for EndReplenishmentFromCassette. Result yields
    ''' EndReplenishmentFromCassetteResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EndReplenishmentFromCassetteOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The stored values do not change after construction through any member shown here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As EndReplenishmentFromCassetteResponseType
            Get
                ' Error takes precedence over Cancelled when both are set.
                Me.RaiseExceptionIfNecessary()
                ' An element of an unrelated type throws InvalidCastException here, separately
                ' from the error and cancel checks.
                Return CType(Me.results(0), EndReplenishmentFromCassetteResponseType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for LockUnit. Result yields LockUnitResponseType after the same error and
    ''' cancel checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class LockUnitOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The base constructor runs first, so Error, Cancelled and UserState are ready before
        ''' results is stored.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LockUnitResponseType
            Get
                ' A failed call throws TargetInvocationException here, with Error as its
                ' InnerException.
                Me.RaiseExceptionIfNecessary()
                ' Example: results = {u} with u a LockUnitResponseType returns u, and results =
                ' {Nothing} returns Nothing, in both cases for a successful call.
                Return CType(Me.results(0), LockUnitResponseType)
            End Get
        End Property
    End Class
End Namespace
