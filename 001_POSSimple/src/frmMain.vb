Imports System.Net.Sockets
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used. Until then, every WithEvents
    ''' control below is Nothing and its Handles clauses are not yet wired.
    ''' </summary>
    Public Sub New()

        ' Field initializers run here, right after MyBase.New and before InitializeComponent. So
        ' frmRecovery2, both service proxies, currencyManualDetailList and bkColors already exist
        ' when the designer code runs, but no control does yet. An initializer must therefore
        ' never touch a control. If any initializer throws, the form is never created.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws, so
        ' the window handle is still released.
        Try
            ' When disposing is False, the call comes from the finalizer and managed objects must
            ' not be touched. components is Nothing whenever the designer added no components that
            ' need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LockRCWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnlockRCWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllRCWEXITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllRCWCOFBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SurRCWEXITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SurRCWCOFBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'Create a new Recovery form object

    Public frmRecovery2 As New frmRecovery

    Dim initial_state As Integer

    'Need a module level variable to store the state on whether the repFC has been delivered successfully or not
    Public repFC_state As Boolean = False

    'Need a flag to note whether repFC was cancelled by user operatio.  This is required because when this flag is set
    'the Deposit Summary can no longer be enabled (in order to prevent duplication of stored money in the Deposit)
    Dim cancelled As Boolean = False

    '***************************************
    'Declare new object for Webservice 
    'External reference also added

    Public WithEvents clsLantaFenService As WebReference1.LantaFenService = New WebReference1.LantaFenService
    ''' <summary>
    ''' This is a second, independent proxy instance with its own settings and in-flight calls.
    ''' Because it is WithEvents, assigning a new object moves every Handles-bound event handler
    ''' from the old instance to the new one.
    ''' </summary>
    Public WithEvents clsLantaFenService2 As WebReference1.LantaFenService = New WebReference1.LantaFenService

    'seqNumber declared to store the sequnece Number
    Dim seqNumber As Int32

    ''' <summary>
    ''' A single Dim gives all three names the TextBox() type. Each array stays Nothing until it is
    ''' assigned, and indexing it before then throws NullReferenceException. The counts differ
    ''' between stock and manual entry: stock has 4 note and 9 coin control sets, manual entry has 7
    ''' note and 8 coin. The two groups cannot share one size.
    ''' </summary>
    Dim txtNoteLabelObjArray, txtNoteValueObjArray, txtNoteWarnLabelObjArray As TextBox()
    Dim txtCoinLabelObjArray, txtCoinValueObjArray, txtCoinWarnLabelObjArray As TextBox()

    Dim txtMNoteLabelObjArray, txtMNoteValueObjArray As TextBox()
    Dim txtMCoinLabelObjArray, txtMCoinValueObjArray As TextBox()
    Dim txtMOtherValueObjArray As TextBox()
    Dim txtManual As TextBox()
    Dim txtStatus As TextBox()

    ''' <summary>
    ''' The valid indices are 0 to 4. Any other index throws IndexOutOfRangeException.
    ''' </summary>
    Private bkColors() As Color = {Color.Red, Color.Yellow, Color.Green, Color.Aqua, Color.Blue}

    '---------------------------------------------------------------------
    'Variable declaration for printer and other management

    Dim printer As PrintClass
    ''' <summary>
    ''' This stays Nothing until a listener is assigned, so every use must check for Nothing first.
    ''' </summary>
    Dim clsTCPEventListener As EventHandleClass = Nothing


    'currency manual details (for updating manual by amount)
    Dim currentManualAmount As Long
    ''' <summary>
    ''' It is created together with the form, so it is never Nothing at the start. The items are
    ''' untyped Object values and must be cast when read back.
    ''' </summary>
    Dim currencyManualDetailList As ArrayList = New ArrayList

    ''Variable to hold the VERIFY responses for COF
    Dim gobjVerify As WebReference1.RequireVerifyInfosType


End Class
