Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' The client of the cash-handling service: one SOAP 1.1 document/literal call per operation, each
''' message being the bare request element in the lantafen.xsd namespace. The XxxAsync methods
''' return at once and raise XxxCompleted on the thread whose synchronization context was current
''' at the call (the form's thread when called from a form).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="LantaFenServiceSoapBinding", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")>  _
Public Class LantaFenService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Holds the callback that InvokeAsync posts back when a GetStatus request finishes. It stays
    ''' Nothing until the first GetStatusAsync call creates it, and that same delegate is then
    ''' reused for every later call, so all completions of this operation go to
    ''' OnGetStatusOperationCompleted.
    ''' </summary>
    Private GetStatusOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Same lazily created, reused callback for RegisterEventOperation. Each operation keeps its
    ''' own field so that a finished request reaches the handler that builds the matching
    ''' event-argument type.
    ''' </summary>
    Private RegisterEventOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for InventoryOperation completions, set on the first InventoryOperationAsync call
    ''' and kept for the lifetime of this client instance.
    ''' </summary>
    Private InventoryOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for StartCashinOperation completions, created the first time
    ''' StartCashinOperationAsync runs.
    ''' </summary>
    Private StartCashinOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for ChangeOperation completions, created the first time ChangeOperationAsync runs.
    ''' </summary>
    Private ChangeOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for CashinCancelOperation completions. The cancel is sent as its own SOAP call and
    ''' finishes through this delegate, separately from any other pending call on this client.
    ''' </summary>
    Private CashinCancelOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for UpdateManualDepositTotalOperation completions, created the first time its Async
    ''' method runs.
    ''' </summary>
    Private UpdateManualDepositTotalOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for CollectOperation completions, created the first time CollectOperationAsync
    ''' runs.
    ''' </summary>
    Private CollectOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for ResetOperation completions, created the first time ResetOperationAsync runs.
    ''' </summary>
    Private ResetOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for LockUnitOperation completions. It is kept apart from the unlock callback so
    ''' that each request raises its own event.
    ''' </summary>
    Private LockUnitOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Callback for UnLockUnitOperation completions, created the first time
    ''' UnLockUnitOperationAsync runs.
    ''' </summary>
    Private UnLockUnitOperationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The service address comes from this library's settings
    ''' (POSSimple_WebReference1_LantaFenService in the program's config file).
    ''' </summary>
    Public Sub New()
        ' The base constructor sets the protocol defaults first. The address must be assigned
        ' before any Invoke or InvokeAsync, because each request is sent to whatever Url holds at
        ' the moment of the call.
        MyBase.New
        ' The setting is read once per instance here. A later assignment to Url on this object
        ' redirects the next call, while already-built clients keep the address they were given.
        Me.Url = Global.POSSimple.WebReference1.My.MySettings.Default.POSSimple_WebReference1_LantaFenService
    End Sub
    
    '''<remarks/>
    Public Event GetStatusCompleted As GetStatusCompletedEventHandler
    
    '''<remarks/>
    Public Event RegisterEventOperationCompleted As RegisterEventOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event InventoryOperationCompleted As InventoryOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event StartCashinOperationCompleted As StartCashinOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event ChangeOperationCompleted As ChangeOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event CashinCancelOperationCompleted As CashinCancelOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event UpdateManualDepositTotalOperationCompleted As UpdateManualDepositTotalOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event CollectOperationCompleted As CollectOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event ResetOperationCompleted As ResetOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event LockUnitOperationCompleted As LockUnitOperationCompletedEventHandler
    
    '''<remarks/>
    Public Event UnLockUnitOperationCompleted As UnLockUnitOperationCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:GetStatus", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function GetStatus(<System.Xml.Serialization.XmlElementAttribute("StatusRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal StatusRequest As StatusRequestType) As <System.Xml.Serialization.XmlElementAttribute("StatusResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> StatusResponseType
        ' Invoke finds the SOAP layout by looking up the method named by this string on this
        ' class, so the string must match the method name exactly. It sends the request as the
        ' single StatusRequest body element and blocks the calling thread until the reply arrives
        ' or Timeout expires. A SOAP fault surfaces as a SoapException and a transport failure as
        ' a WebException.
        Dim results() As Object = Me.Invoke("GetStatus", New Object() {StatusRequest})
        ' With the bare parameter style the reply body carries one element, so the array has one
        ' entry. The CType narrows that entry to the response type.
        Return CType(results(0),StatusResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetStatusAsync(ByVal StatusRequest As StatusRequestType)
        ' Passing Nothing as userState lets several of these calls be outstanding together. None
        ' of them can then be singled out for CancelAsync or told apart in the completion handler.
        Me.GetStatusAsync(StatusRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetStatusAsync(ByVal StatusRequest As StatusRequestType, ByVal userState As Object)
        ' The check avoids building a new delegate on every call. If two threads raced here they
        ' would create equal delegates pointing at the same handler, so the outcome does not
        ' change.
        If (Me.GetStatusOperationCompleted Is Nothing) Then
            Me.GetStatusOperationCompleted = AddressOf Me.OnGetStatusOperationCompleted
        End If
        ' InvokeAsync returns at once and captures the current synchronization context. A
        ' non-Nothing userState must differ from every state still pending on this client, or the
        ' call is rejected. The reply later reaches the cached callback on the captured context.
        Me.InvokeAsync("GetStatus", New Object() {StatusRequest}, Me.GetStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs that the base class built for the finished request and
    ''' repackages it into this operation's own event-argument type.
    ''' </summary>
    Private Sub OnGetStatusOperationCompleted(ByVal arg As Object)
        ' GetStatusCompletedEvent is the hidden backing delegate that Visual Basic creates for the
        ' event. When no handler is attached, the outcome, including any error, is dropped without
        ' notice, so handlers should be attached before calling GetStatusAsync.
        If (Not (Me.GetStatusCompletedEvent) Is Nothing) Then
            ' The base class passes InvokeCompletedEventArgs to this callback, so the cast holds.
            ' Error carries the exception that the synchronous GetStatus would have thrown.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers run on the captured context, so a handler on a form may update controls
            ' directly. A handler should check Error and Cancelled before it uses the response.
            RaiseEvent GetStatusCompleted(Me, New GetStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls RegisterEventOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:RegisterEventOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function RegisterEventOperation(<System.Xml.Serialization.XmlElementAttribute("RegisterEventRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal RegisterEventRequest As RegisterEventRequestType) As <System.Xml.Serialization.XmlElementAttribute("RegisterEventResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> RegisterEventResponseType
        ' Same synchronous path as GetStatus. The string lets Invoke find this method's
        ' attributes, so the body element is RegisterEventRequest and the soapAction header is
        ' urn:RegisterEventOperation.
        Dim results() As Object = Me.Invoke("RegisterEventOperation", New Object() {RegisterEventRequest})
        ' The single returned element is narrowed to RegisterEventResponseType. A mismatch between
        ' the reply and the declared element would fail during deserialization inside Invoke,
        ' before this line runs.
        Return CType(results(0),RegisterEventResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub RegisterEventOperationAsync(ByVal RegisterEventRequest As RegisterEventRequestType)
        ' Forwards with Nothing as userState, so overlapping registrations are allowed but cannot
        ' be cancelled one by one.
        Me.RegisterEventOperationAsync(RegisterEventRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub RegisterEventOperationAsync(ByVal RegisterEventRequest As RegisterEventRequestType, ByVal userState As Object)
        ' The delegate is created on the first asynchronous registration only, and later calls
        ' reuse it.
        If (Me.RegisterEventOperationOperationCompleted Is Nothing) Then
            Me.RegisterEventOperationOperationCompleted = AddressOf Me.OnRegisterEventOperationOperationCompleted
        End If
        ' The operation name given here must equal the synchronous method's name, because
        ' InvokeAsync reads the message layout from that method.
        Me.InvokeAsync("RegisterEventOperation", New Object() {RegisterEventRequest}, Me.RegisterEventOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the synchronization context captured when RegisterEventOperationAsync was called.
    ''' </summary>
    Private Sub OnRegisterEventOperationOperationCompleted(ByVal arg As Object)
        ' Without an attached handler the reply is discarded, and so is any fault it carried.
        If (Not (Me.RegisterEventOperationCompletedEvent) Is Nothing) Then
            ' The cast cannot fail because the base class is the only caller of this callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Results array, error, cancel flag and caller's userState are handed over
            ' unchanged.
            RaiseEvent RegisterEventOperationCompleted(Me, New RegisterEventOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls InventoryOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:InventoryOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function InventoryOperation(<System.Xml.Serialization.XmlElementAttribute("InventoryRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal InventoryRequest As InventoryRequestType) As <System.Xml.Serialization.XmlElementAttribute("InventoryResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> InventoryResponseType
        ' Blocks until the inventory reply arrives or Timeout expires. The string must stay
        ' identical to this method's name for the lookup inside Invoke.
        Dim results() As Object = Me.Invoke("InventoryOperation", New Object() {InventoryRequest})
        ' Bare style yields exactly one result element, which becomes the InventoryResponseType.
        Return CType(results(0),InventoryResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub InventoryOperationAsync(ByVal InventoryRequest As InventoryRequestType)
        ' No userState is passed, so concurrent inventory requests are allowed but cannot be told
        ' apart when they complete.
        Me.InventoryOperationAsync(InventoryRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InventoryOperationAsync(ByVal InventoryRequest As InventoryRequestType, ByVal userState As Object)
        ' Lazy creation keeps one delegate per client for this operation.
        If (Me.InventoryOperationOperationCompleted Is Nothing) Then
            Me.InventoryOperationOperationCompleted = AddressOf Me.OnInventoryOperationOperationCompleted
        End If
        ' The request is queued and this method returns immediately. The completion event fires
        ' later on the caller's context.
        Me.InvokeAsync("InventoryOperation", New Object() {InventoryRequest}, Me.InventoryOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base-class completion data into InventoryOperationCompletedEventArgs.
    ''' </summary>
    Private Sub OnInventoryOperationOperationCompleted(ByVal arg As Object)
        ' Checks the event's hidden backing field, so nothing is raised, and nothing is reported,
        ' when no handler is attached.
        If (Not (Me.InventoryOperationCompletedEvent) Is Nothing) Then
            ' Error is set instead of a result when the call failed.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should test Error and Cancelled before they read the inventory data.
            RaiseEvent InventoryOperationCompleted(Me, New InventoryOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls StartCashinOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:StartCashinOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function StartCashinOperation(<System.Xml.Serialization.XmlElementAttribute("StartCashinRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal StartCashinRequest As StartCashinRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartCashinResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> StartCashinResponseType
        ' Sends StartCashinRequest and waits for StartCashinResponse. The wait covers the
        ' service's reply, not any later device activity, which this method does not observe.
        Dim results() As Object = Me.Invoke("StartCashinOperation", New Object() {StartCashinRequest})
        ' The one returned element is cast to StartCashinResponseType.
        Return CType(results(0),StartCashinResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub StartCashinOperationAsync(ByVal StartCashinRequest As StartCashinRequestType)
        ' Forwards with Nothing as userState, which forgoes targeted cancellation of this call.
        Me.StartCashinOperationAsync(StartCashinRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub StartCashinOperationAsync(ByVal StartCashinRequest As StartCashinRequestType, ByVal userState As Object)
        ' The delegate is created once and reused for every cash-in start.
        If (Me.StartCashinOperationOperationCompleted Is Nothing) Then
            Me.StartCashinOperationOperationCompleted = AddressOf Me.OnStartCashinOperationOperationCompleted
        End If
        ' Passing a distinct userState lets CancelAsync abort this particular pending request
        ' later.
        Me.InvokeAsync("StartCashinOperation", New Object() {StartCashinRequest}, Me.StartCashinOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the synchronization context that was current when StartCashinOperationAsync was
    ''' called.
    ''' </summary>
    Private Sub OnStartCashinOperationOperationCompleted(ByVal arg As Object)
        ' With no handler attached, a failed start goes unnoticed.
        If (Not (Me.StartCashinOperationCompletedEvent) Is Nothing) Then
            ' Unpacks the base-class arguments for the operation-specific event.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised once per completed, failed or cancelled request.
            RaiseEvent StartCashinOperationCompleted(Me, New StartCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls ChangeOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ChangeOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function ChangeOperation(<System.Xml.Serialization.XmlElementAttribute("ChangeRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal ChangeRequest As ChangeRequestType) As <System.Xml.Serialization.XmlElementAttribute("ChangeResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ChangeResponseType
        ' The synchronous change request. The method name string ties Invoke to this method's SOAP
        ' attributes.
        Dim results() As Object = Me.Invoke("ChangeOperation", New Object() {ChangeRequest})
        ' Narrows the single reply element to ChangeResponseType.
        Return CType(results(0),ChangeResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub ChangeOperationAsync(ByVal ChangeRequest As ChangeRequestType)
        ' Forwards with Nothing as userState.
        Me.ChangeOperationAsync(ChangeRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ChangeOperationAsync(ByVal ChangeRequest As ChangeRequestType, ByVal userState As Object)
        ' One delegate per client routes every change completion to the handler below.
        If (Me.ChangeOperationOperationCompleted Is Nothing) Then
            Me.ChangeOperationOperationCompleted = AddressOf Me.OnChangeOperationOperationCompleted
        End If
        ' Returns at once. The ChangeOperationCompleted event reports the outcome later.
        Me.InvokeAsync("ChangeOperation", New Object() {ChangeRequest}, Me.ChangeOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the captured context, so a handler on a form needs no Invoke of its own.
    ''' </summary>
    Private Sub OnChangeOperationOperationCompleted(ByVal arg As Object)
        ' No attached handler means the change result and any fault are lost.
        If (Not (Me.ChangeOperationCompletedEvent) Is Nothing) Then
            ' The base class always supplies InvokeCompletedEventArgs to this callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The caller's userState comes back unchanged, so callers can match the reply to its
            ' request.
            RaiseEvent ChangeOperationCompleted(Me, New ChangeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ChangeCancelOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function ChangeCancelOperation(<System.Xml.Serialization.XmlElementAttribute("ChangeCancelRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal ChangeCancelRequest As ChangeCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("ChangeCancelResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ChangeCancelResponseType
        ' Only a blocking form of this operation exists here, so the caller's thread waits for the
        ' reply or Timeout, and failures arrive as exceptions.
        Dim results() As Object = Me.Invoke("ChangeCancelOperation", New Object() {ChangeCancelRequest})
        ' Narrows the single reply element to ChangeCancelResponseType.
        Return CType(results(0),ChangeCancelResponseType)
    End Function
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls CashinCancelOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:CashinCancelOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function CashinCancelOperation(<System.Xml.Serialization.XmlElementAttribute("CashinCancelRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal CashinCancelRequest As CashinCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("CashinCancelResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> CashinCancelResponseType
        ' Synchronous cancel of a cash-in. The string must match this method's name.
        Dim results() As Object = Me.Invoke("CashinCancelOperation", New Object() {CashinCancelRequest})
        ' Narrows the single reply element to CashinCancelResponseType.
        Return CType(results(0),CashinCancelResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CashinCancelOperationAsync(ByVal CashinCancelRequest As CashinCancelRequestType)
        ' Forwards with Nothing as userState.
        Me.CashinCancelOperationAsync(CashinCancelRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CashinCancelOperationAsync(ByVal CashinCancelRequest As CashinCancelRequestType, ByVal userState As Object)
        ' The delegate is created on first use and then reused.
        If (Me.CashinCancelOperationOperationCompleted Is Nothing) Then
            Me.CashinCancelOperationOperationCompleted = AddressOf Me.OnCashinCancelOperationOperationCompleted
        End If
        ' Sent as an independent SOAP request. Cancelling a pending StartCashinOperationAsync web
        ' call on this client is done with CancelAsync instead.
        Me.InvokeAsync("CashinCancelOperation", New Object() {CashinCancelRequest}, Me.CashinCancelOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the context captured when the cancel was issued.
    ''' </summary>
    Private Sub OnCashinCancelOperationOperationCompleted(ByVal arg As Object)
        ' Skipped entirely when nothing is subscribed.
        If (Not (Me.CashinCancelOperationCompletedEvent) Is Nothing) Then
            ' Error carries any fault from the cancel request.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Reports the outcome through CashinCancelOperationCompleted.
            RaiseEvent CashinCancelOperationCompleted(Me, New CashinCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls UpdateManualDepositTotalOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:UpdateManualDepositTotalOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function UpdateManualDepositTotalOperation(<System.Xml.Serialization.XmlElementAttribute("UpdateManualDepositTotalRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal UpdateManualDepositTotalRequest As UpdateManualDepositTotalRequestType) As <System.Xml.Serialization.XmlElementAttribute("UpdateManualDepositTotalResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> UpdateManualDepositTotalResponseType
        ' Sends UpdateManualDepositTotalRequest and blocks until the response or Timeout.
        Dim results() As Object = Me.Invoke("UpdateManualDepositTotalOperation", New Object() {UpdateManualDepositTotalRequest})
        ' Narrows the one reply element to UpdateManualDepositTotalResponseType.
        Return CType(results(0),UpdateManualDepositTotalResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UpdateManualDepositTotalOperationAsync(ByVal UpdateManualDepositTotalRequest As UpdateManualDepositTotalRequestType)
        ' Forwards with Nothing as userState.
        Me.UpdateManualDepositTotalOperationAsync(UpdateManualDepositTotalRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateManualDepositTotalOperationAsync(ByVal UpdateManualDepositTotalRequest As UpdateManualDepositTotalRequestType, ByVal userState As Object)
        ' Lazy delegate creation, shared by all later calls of this operation.
        If (Me.UpdateManualDepositTotalOperationOperationCompleted Is Nothing) Then
            Me.UpdateManualDepositTotalOperationOperationCompleted = AddressOf Me.OnUpdateManualDepositTotalOperationOperationCompleted
        End If
        ' Queues the request and returns immediately.
        Me.InvokeAsync("UpdateManualDepositTotalOperation", New Object() {UpdateManualDepositTotalRequest}, Me.UpdateManualDepositTotalOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the caller's captured synchronization context.
    ''' </summary>
    Private Sub OnUpdateManualDepositTotalOperationOperationCompleted(ByVal arg As Object)
        ' With no handler attached the update result is discarded.
        If (Not (Me.UpdateManualDepositTotalOperationCompletedEvent) Is Nothing) Then
            ' The base class always passes this argument type to the callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands over results, error, cancel flag and userState unchanged.
            RaiseEvent UpdateManualDepositTotalOperationCompleted(Me, New UpdateManualDepositTotalOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:RefreshSalesTotalOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function RefreshSalesTotalOperation(<System.Xml.Serialization.XmlElementAttribute("RefreshSalesTotalRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal RefreshSalesTotalRequest As RefreshSalesTotalRequestType) As <System.Xml.Serialization.XmlElementAttribute("RefreshSalesTotalResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> RefreshSalesTotalResponseType
        ' Blocking call only. An exception from Invoke propagates straight to the caller.
        Dim results() As Object = Me.Invoke("RefreshSalesTotalOperation", New Object() {RefreshSalesTotalRequest})
        ' Narrows the reply element to RefreshSalesTotalResponseType.
        Return CType(results(0),RefreshSalesTotalResponseType)
    End Function
    
    ''' <summary>
    ''' InvokeAsync finds the message layout on this method, so it stays even though the program
    ''' only calls CollectOperationAsync.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:CollectOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function CollectOperation(<System.Xml.Serialization.XmlElementAttribute("CollectRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal CollectRequest As CollectRequestType) As <System.Xml.Serialization.XmlElementAttribute("CollectResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> CollectResponseType
        ' Synchronous collect request, tied to this method by the name string.
        Dim results() As Object = Me.Invoke("CollectOperation", New Object() {CollectRequest})
        ' Narrows the single reply element to CollectResponseType.
        Return CType(results(0),CollectResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CollectOperationAsync(ByVal CollectRequest As CollectRequestType)
        ' Forwards with Nothing as userState.
        Me.CollectOperationAsync(CollectRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CollectOperationAsync(ByVal CollectRequest As CollectRequestType, ByVal userState As Object)
        ' Created once, then reused for every collect completion.
        If (Me.CollectOperationOperationCompleted Is Nothing) Then
            Me.CollectOperationOperationCompleted = AddressOf Me.OnCollectOperationOperationCompleted
        End If
        ' Returns at once. CollectOperationCompleted reports the result later.
        Me.InvokeAsync("CollectOperation", New Object() {CollectRequest}, Me.CollectOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the context captured at the asynchronous call.
    ''' </summary>
    Private Sub OnCollectOperationOperationCompleted(ByVal arg As Object)
        ' Without a handler attached, the collect result and any error vanish.
        If (Not (Me.CollectOperationCompletedEvent) Is Nothing) Then
            ' Unpacks the base-class completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should check Error and Cancelled first.
            RaiseEvent CollectOperationCompleted(Me, New CollectOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ResetOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function ResetOperation(<System.Xml.Serialization.XmlElementAttribute("ResetRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal ResetRequest As ResetRequestType) As <System.Xml.Serialization.XmlElementAttribute("ResetResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ResetResponseType
        ' Synchronous reset. The calling thread waits for the reply.
        Dim results() As Object = Me.Invoke("ResetOperation", New Object() {ResetRequest})
        ' Narrows the reply element to ResetResponseType.
        Return CType(results(0),ResetResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub ResetOperationAsync(ByVal ResetRequest As ResetRequestType)
        ' Forwards with Nothing as userState.
        Me.ResetOperationAsync(ResetRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ResetOperationAsync(ByVal ResetRequest As ResetRequestType, ByVal userState As Object)
        ' The delegate is created on first use.
        If (Me.ResetOperationOperationCompleted Is Nothing) Then
            Me.ResetOperationOperationCompleted = AddressOf Me.OnResetOperationOperationCompleted
        End If
        ' Queues the reset request and returns immediately.
        Me.InvokeAsync("ResetOperation", New Object() {ResetRequest}, Me.ResetOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the captured synchronization context.
    ''' </summary>
    Private Sub OnResetOperationOperationCompleted(ByVal arg As Object)
        ' Silently skipped when no handler is attached.
        If (Not (Me.ResetOperationCompletedEvent) Is Nothing) Then
            ' Error is set instead of a result when the reset call failed.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Reports the outcome through ResetOperationCompleted.
            RaiseEvent ResetOperationCompleted(Me, New ResetOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:LockUnitOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function LockUnitOperation(<System.Xml.Serialization.XmlElementAttribute("LockUnitRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal LockUnitRequest As LockUnitRequestType) As <System.Xml.Serialization.XmlElementAttribute("LockUnitResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> LockUnitResponseType
        ' Synchronous lock request, tied to this method by the name string.
        Dim results() As Object = Me.Invoke("LockUnitOperation", New Object() {LockUnitRequest})
        ' Narrows the reply element to LockUnitResponseType.
        Return CType(results(0),LockUnitResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub LockUnitOperationAsync(ByVal LockUnitRequest As LockUnitRequestType)
        ' Forwards with Nothing as userState.
        Me.LockUnitOperationAsync(LockUnitRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub LockUnitOperationAsync(ByVal LockUnitRequest As LockUnitRequestType, ByVal userState As Object)
        ' The delegate is created on first use and kept.
        If (Me.LockUnitOperationOperationCompleted Is Nothing) Then
            Me.LockUnitOperationOperationCompleted = AddressOf Me.OnLockUnitOperationOperationCompleted
        End If
        ' Returns at once. LockUnitOperationCompleted follows on the caller's context.
        Me.InvokeAsync("LockUnitOperation", New Object() {LockUnitRequest}, Me.LockUnitOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the context captured at the asynchronous call.
    ''' </summary>
    Private Sub OnLockUnitOperationOperationCompleted(ByVal arg As Object)
        ' No attached handler means the lock outcome is not reported.
        If (Not (Me.LockUnitOperationCompletedEvent) Is Nothing) Then
            ' The base class always supplies this argument type.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the caller's userState back unchanged.
            RaiseEvent LockUnitOperationCompleted(Me, New LockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:UnLockUnitOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function UnLockUnitOperation(<System.Xml.Serialization.XmlElementAttribute("UnLockUnitRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal UnLockUnitRequest As UnLockUnitRequestType) As <System.Xml.Serialization.XmlElementAttribute("UnLockUnitResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> UnLockUnitResponseType
        ' Synchronous unlock request, paired with LockUnitOperation.
        Dim results() As Object = Me.Invoke("UnLockUnitOperation", New Object() {UnLockUnitRequest})
        ' Narrows the reply element to UnLockUnitResponseType.
        Return CType(results(0),UnLockUnitResponseType)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UnLockUnitOperationAsync(ByVal UnLockUnitRequest As UnLockUnitRequestType)
        ' Forwards with Nothing as userState.
        Me.UnLockUnitOperationAsync(UnLockUnitRequest, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UnLockUnitOperationAsync(ByVal UnLockUnitRequest As UnLockUnitRequestType, ByVal userState As Object)
        ' The delegate is created on first use and kept.
        If (Me.UnLockUnitOperationOperationCompleted Is Nothing) Then
            Me.UnLockUnitOperationOperationCompleted = AddressOf Me.OnUnLockUnitOperationOperationCompleted
        End If
        ' Queues the unlock request and returns immediately.
        Me.InvokeAsync("UnLockUnitOperation", New Object() {UnLockUnitRequest}, Me.UnLockUnitOperationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the captured synchronization context.
    ''' </summary>
    Private Sub OnUnLockUnitOperationOperationCompleted(ByVal arg As Object)
        ' Skipped when nothing is subscribed.
        If (Not (Me.UnLockUnitOperationCompletedEvent) Is Nothing) Then
            ' Error carries any fault from the unlock call.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Reports the outcome through UnLockUnitOperationCompleted.
            RaiseEvent UnLockUnitOperationCompleted(Me, New UnLockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:StartReplenishmentFromEntranceOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function StartReplenishmentFromEntranceOperation(<System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromEntranceRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal StartReplenishmentFromEntranceRequest As StartReplenishmentFromEntranceRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromEntranceResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> StartReplenishmentFromEntranceResponseType
        ' Blocking call only, with no asynchronous form or completion event. The thread waits
        ' until the reply arrives or Timeout expires.
        Dim results() As Object = Me.Invoke("StartReplenishmentFromEntranceOperation", New Object() {StartReplenishmentFromEntranceRequest})
        ' Narrows the reply element to StartReplenishmentFromEntranceResponseType.
        Return CType(results(0),StartReplenishmentFromEntranceResponseType)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:EndReplenishmentFromEntranceOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function EndReplenishmentFromEntranceOperation(<System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromEntranceRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal EndReplenishmentFromEntranceRequest As EndReplenishmentFromEntranceRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromEntranceResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> EndReplenishmentFromEntranceResponseType
        ' Blocking call. An exception from Invoke propagates straight to the caller.
        Dim results() As Object = Me.Invoke("EndReplenishmentFromEntranceOperation", New Object() {EndReplenishmentFromEntranceRequest})
        ' Narrows the reply element to EndReplenishmentFromEntranceResponseType.
        Return CType(results(0),EndReplenishmentFromEntranceResponseType)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ReplenishmentFromEntranceCancelOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function ReplenishmentFromEntranceCancelOperation(<System.Xml.Serialization.XmlElementAttribute("ReplenishmentFromEntranceCancelRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal ReplenishmentFromEntranceCancelRequest As ReplenishmentFromEntranceCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("ReplenishmentFromEntranceCancelResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ReplenishmentFromEntranceCancelResponseType
        ' Blocking call, using the same Url and Timeout as every other operation on this client.
        Dim results() As Object = Me.Invoke("ReplenishmentFromEntranceCancelOperation", New Object() {ReplenishmentFromEntranceCancelRequest})
        ' Narrows the reply element to ReplenishmentFromEntranceCancelResponseType.
        Return CType(results(0),ReplenishmentFromEntranceCancelResponseType)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:StartReplenishmentFromCassetteOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function StartReplenishmentFromCassetteOperation(<System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromCassetteRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal StartReplenishmentFromCassetteRequest As StartReplenishmentFromCassetteRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromCassetteResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> StartReplenishmentFromCassetteResponseType
        ' Blocking call with no asynchronous form.
        Dim results() As Object = Me.Invoke("StartReplenishmentFromCassetteOperation", New Object() {StartReplenishmentFromCassetteRequest})
        ' Narrows the reply element to StartReplenishmentFromCassetteResponseType.
        Return CType(results(0),StartReplenishmentFromCassetteResponseType)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:EndReplenishmentFromCassetteOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function EndReplenishmentFromCassetteOperation(<System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromCassetteRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal EndReplenishmentFromCassetteRequest As EndReplenishmentFromCassetteRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromCassetteResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> EndReplenishmentFromCassetteResponseType
        ' Blocking call with no asynchronous form.
        Dim results() As Object = Me.Invoke("EndReplenishmentFromCassetteOperation", New Object() {EndReplenishmentFromCassetteRequest})
        ' Narrows the reply element to EndReplenishmentFromCassetteResponseType.
        Return CType(results(0),EndReplenishmentFromCassetteResponseType)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:PowerControlOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
    Public Function PowerControlOperation(<System.Xml.Serialization.XmlElementAttribute("PowerControlRequest", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> ByVal PowerControlRequest As PowerControlRequestType) As <System.Xml.Serialization.XmlElementAttribute("PowerControlResponse", [Namespace]:="http://www.glory.co.jp/lantafen.xsd")> PowerControlResponseType
        ' Blocking call. The caller waits for the service's reply or Timeout.
        Dim results() As Object = Me.Invoke("PowerControlOperation", New Object() {PowerControlRequest})
        ' Narrows the reply element to PowerControlResponseType.
        Return CType(results(0),PowerControlResponseType)
    End Function
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Aborts the pending asynchronous request that was started with this userState. Calls
        ' started with Nothing as userState cannot be singled out this way, and requests already
        ' completed are not affected.
        MyBase.CancelAsync(userState)
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub GetStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub RegisterEventOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterEventOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub InventoryOperationCompletedEventHandler(ByVal sender As Object, ByVal e As InventoryOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub StartCashinOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartCashinOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub ChangeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ChangeOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub CashinCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CashinCancelOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub UpdateManualDepositTotalOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateManualDepositTotalOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub CollectOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CollectOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub ResetOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ResetOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub LockUnitOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LockUnitOperationCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")>  _
Public Delegate Sub UnLockUnitOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UnLockUnitOperationCompletedEventArgs)
