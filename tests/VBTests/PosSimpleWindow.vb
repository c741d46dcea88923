''' <summary>
''' POSSimple's main window (frmMain) opened in the test process as the program opens it, with both
''' of its service proxies pointed at a stand-in. The form reads ItemList.xml and POSSimple.ini from
''' the current directory, so that is the test folder while the window is open. Service replies
''' come back on this thread's message loop, which WaitUntil runs. Like the program's startup form,
''' the window is frmMain's default instance (My.Forms.frmMain), which frmRecovery calls.
''' </summary>
Public Class PosSimpleWindow
    Implements IDisposable

    Public ReadOnly Form As POSSimple.frmMain
    ''' <summary>Every text txtGuidance showed, in order.</summary>
    Public ReadOnly Guidance As New List(Of String)
    ''' <summary>The text of every message box the program showed, in order; each one is answered with OK.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private WithEvents messageBoxes As New Timer With {.Interval = 50}

    Private ReadOnly standIn As LantaFenStandIn
    Private ReadOnly previousContext As Threading.SynchronizationContext
    Private ReadOnly previousDirectory As String

    ''' <param name="statusUrl">Where clsLantaFenService (GetStatus, sales) calls instead of the stand-in.</param>
    Public Sub New(standIn As LantaFenStandIn, Optional statusUrl As String = Nothing)
        Me.standIn = standIn
        previousDirectory = Environment.CurrentDirectory
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        previousContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())

        Form = DefaultInstance()
        Form.clsLantaFenService.Url = If(statusUrl, standIn.Url)
        Form.clsLantaFenService2.Url = standIn.Url
        Dim guidanceBox As Control = Find("txtGuidance")
        AddHandler guidanceBox.TextChanged, Sub(sender, e) Guidance.Add(guidanceBox.Text)
        Form.Show()
        messageBoxes.Start()
    End Sub

    ''' <summary>Answers the message box a MsgBox call holds open (Mono's MessageBoxForm keeps its text in msgbox_text).</summary>
    Private Sub messageBoxes_Tick(sender As Object, e As EventArgs) Handles messageBoxes.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)))
            box.DialogResult = DialogResult.OK
        Next
    End Sub

    ''' <summary>My.Forms.frmMain of the program (My.Forms is not public, so through reflection).</summary>
    Private Shared Function DefaultInstance() As POSSimple.frmMain
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim forms As Object = GetType(POSSimple.frmMain).Assembly.GetType("POSSimple.My.MyProject").GetProperty("Forms", flags).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmMain").GetValue(forms), POSSimple.frmMain)
    End Function

    ''' <summary>A control of the form by its name (the designer's fields are not public).</summary>
    Public Function Find(name As String) As Control
        Return Form.Controls.Find(name, True).Single()
    End Function

    ''' <summary>Runs the form's message loop until the condition holds; False after the timeout.</summary>
    Public Function WaitUntil(condition As Func(Of Boolean), Optional timeoutMs As Integer = 20000) As Boolean
        Dim deadline As Date = Date.Now.AddMilliseconds(timeoutMs)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Lets the calls still on their way finish (the stand-in stays quiet for a second), then
    ''' closes every window the program opened.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim count As Integer = -1
        Dim quietSince As Date = Date.Now
        WaitUntil(Function()
                      Dim now As Integer = standIn.Log().Length
                      If now <> count Then
                          count = now
                          quietSince = Date.Now
                      End If
                      Return (Date.Now - quietSince).TotalMilliseconds > 1000
                  End Function, 10000)
        For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
            window.Close()
        Next
        messageBoxes.Dispose()
        Form.frmRecovery2.Dispose()
        Form.Dispose()
        Application.DoEvents()
        Threading.SynchronizationContext.SetSynchronizationContext(previousContext)
        Environment.CurrentDirectory = previousDirectory
    End Sub
End Class
