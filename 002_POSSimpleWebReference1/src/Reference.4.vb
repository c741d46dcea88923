' Delivers the outcomes of three asynchronous web-service operations to their completion handlers:
' lock unit, unlock unit and open exit cover. Each class keeps the results array it is given when
' the call ends. It passes the error, cancellation flag and caller state to
' AsyncCompletedEventArgs. Its Result property checks those before it reads the array.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class LockUnitOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the reply objects of the finished call, and only the first element is read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in the same assembly can build these; the array reference is stored as
    ''' given.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As LockUnitResponseType
        Get
            ' Throws if the call failed or was cancelled, so such a call never reaches the index
            ' and cast below.
            Me.RaiseExceptionIfNecessary
            ' Needs an array with at least one element; an element of another type makes the cast
            ' throw.
            Return CType(Me.results(0),LockUnitResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UnLockUnitOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As UnLockUnitResponseType
        Get
            ' Same check as in the lock class: an error or cancellation shows up only when Result
            ' is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UnLockUnitResponseType)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class OpenExitCoverOperationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As OpenExitCoverResponseType
        Get
            ' Reading Result on a failed open-exit-cover call throws here instead of returning an
            ' empty reply.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),OpenExitCoverResponseType)
        End Get
    End Property
End Class
