''' <summary>
''' POSSimple's admin jobs (its Admin and Maintenance menus) clicked in frmMain as a user would, with
''' cash and doors given to the service stand-in as typed commands. Each test has its own stand-in,
''' so every test starts from the shipped stock (notes 5.00 x30, 10.00 x30, 20.00 x20; coins 0.01 to
''' 0.20 x50, 0.50 and 1.00 x40, 2.00 x30; nothing in the collection boxes).
''' </summary>
Public Class POSSimpleAdminTests
    Implements IDisposable

    Private ReadOnly standIn As New LantaFenStandIn()
    Private ReadOnly window As PosSimpleWindow

    Public Sub New()
        Try
            ' The window may throw before it is assigned, which is why Dispose checks it for
            ' Nothing.
            window = New PosSimpleWindow(standIn)
            ' Ready once the first inventory reply has filled the stock panels and cleared the
            ' form, and the stand-in's events reach the form's listener.
            If Not window.WaitUntil(Function() window.Find("txtNoteLabel4").Text = "CST" AndAlso Said("events: connected to")) Then
                Throw New TimeoutException("POSSimple did not get ready:" & vbLf & String.Join(vbLf, standIn.Log()))
            End If
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If window IsNot Nothing Then window.Dispose()
        standIn.Dispose()
    End Sub

#Region "Jobs"
    <Fact>
    Public Sub ReplenishFromEntranceStoresTheInsertedCashAndJournalsTheCounts()
        ' Start opens the entrance session and writes its heading to the journal, which enables
        ' End.
        Click("StartToolStripMenuItem")
        Assert.Contains("Replenishment From Entrance", Journal())
        Assert.True(Item("EndToolStripMenuItem").Enabled)
        ' Amounts are in hundredths: 1000x2 is two 10.00 notes and 200x1 one 2.00 coin, so the
        ' entrance holds 20.00 + 2.00 = 22.00.
        standIn.Send("insert 1000x2 200x1")
        WaitFor("entrance now holds 22.00")

        Click("EndToolStripMenuItem")

        ' The end shows exactly one message, one line per stored denomination, with the note under
        ' RBW and the coin under RCW.
        Assert.Equal({"RBW 10.00:2" & vbCrLf & "RCW 2.00:1" & vbCrLf}, window.Messages)
        ' The counts table is 35 dashes, then denomination, pieces and amount in fixed columns
        ' (10.00 x2 = 20.00, 2.00 x1 = 2.00), closed by 35 equals signs.
        Assert.Matches("-{35}\r?\n10\.00 {17}2 {7}20\.00\r?\n2\.00 {18}1 {8}2\.00\r?\n={35}", Journal())
        ' The panels refresh only when a later inventory reply arrives, so this waits: shipped 30
        ' + 2 = 32 notes of 10.00 and 30 + 1 = 31 coins of 2.00.
        Assert.True(window.WaitUntil(Function() Stock("Note", "10.00") = "32" AndAlso Stock("Coin", "2.00") = "31"))
        Assert.True(Item("StartToolStripMenuItem").Enabled)
        Assert.False(Item("EndToolStripMenuItem").Enabled)
    End Sub

    <Fact>
    Public Sub CancelledReplenishFromEntranceGivesTheCashBackAndJournalsIt()
        Click("StartToolStripMenuItem")
        standIn.Send("insert 1000x2 200x1")
        WaitFor("entrance now holds 22.00")

        Click("CancelToolStripMenuItem")

        Assert.True(Said("session entrance ended: returned 22.00"))
        ' Only the journal from CANCELLED onwards is checked, so earlier entries cannot satisfy
        ' the match; if CANCELLED is absent, Substring gets -1 and throws, failing the test.
        Dim cancelled As String = Journal().Substring(Journal().IndexOf("CANCELLED"))
        Assert.Matches("Cash In Details\s+10\.00\s+2\s+20\.00\s+2\.00\s+1\s+2\.00\s+Returned Cash Details\s+10\.00\s+2\s+20\.00\s+2\.00\s+1\s+2\.00\s+={35}", cancelled)
        Assert.DoesNotContain("customer desk", cancelled)
        ' The returned cash never reached the stock, so 10.00 stays at the shipped 30.
        Assert.Equal("30", Stock("Note", "10.00"))
        Assert.True(Item("StartToolStripMenuItem").Enabled)
        Assert.False(Item("CancelToolStripMenuItem").Enabled)
    End Sub

    <Fact>
    Public Sub ReplenishFromCassetteStartsWhenTheUnlockedUnitIsLockedAndEndsWithTheCounts()
        Click("IFRUnlockToolStripMenuItem")
        Assert.True(window.WaitUntil(Function() Item("IFRCancelToolStripMenuItem").Enabled))
        ' The flag is set while the note unit is unlocked for a cassette replenishment and must be
        ' cleared once the job ends.
        Assert.True(window.Form.repFC_state)

        ' Locking unit 1 pushes the lock event that the form answers by starting the cassette
        ' replenishment, which enables End and disables Cancel.
        standIn.Send("lock 1")
        Assert.True(window.WaitUntil(Function() Item("IFREndToolStripMenuItem").Enabled), String.Join(vbLf, standIn.Log()))
        Assert.Contains("Replenishment From Cassette", Journal())
        Assert.False(Item("IFRCancelToolStripMenuItem").Enabled)
        standIn.Send("insert 500x4 2000x1")
        ' 500x4 + 2000x1 is 4 x 5.00 + 1 x 20.00 = 40.00.
        WaitFor("cassette now holds 40.00")

        Click("IFREndToolStripMenuItem")

        Assert.Equal({"RBW 5.00:4" & vbCrLf & "RBW 20.00:1" & vbCrLf}, window.Messages)
        Assert.Matches("5\.00 {18}4 {7}20\.00\r?\n20\.00 {17}1 {7}20\.00\r?\n={35}", Journal())
        ' Shipped 30 + 4 = 34 notes of 5.00 and 20 + 1 = 21 notes of 20.00.
        Assert.True(window.WaitUntil(Function() Stock("Note", "5.00") = "34" AndAlso Stock("Note", "20.00") = "21"))
        Assert.True(Item("IFRUnlockToolStripMenuItem").Enabled)
        Assert.False(window.Form.repFC_state)
    End Sub

    <Fact>
    Public Sub CancelledReplenishFromCassetteLocksTheUnitWithoutStartingIt()
        Click("IFRUnlockToolStripMenuItem")
        Assert.True(window.WaitUntil(Function() Item("IFRCancelToolStripMenuItem").Enabled))

        Click("IFRCancelToolStripMenuItem")

        Assert.True(window.WaitUntil(Function() Item("IFRUnlockToolStripMenuItem").Enabled))
        Assert.False(window.Form.repFC_state)
        ' Cancel locks the unit itself, which produces the same lock event that starts a
        ' replenishment in the test above.
        Assert.True(Said("CALL LockUnitRequest"))
        ' The lock pushes eventLocked for the note unit; it must not start the replenishment.
        AllEventsHandled()
        Assert.False(Said("CALL StartReplenishmentFromCassette"))
        Assert.DoesNotContain("Replenishment From Cassette", Journal())
    End Sub

    <Theory>
    <InlineData("AllRCWEXITToolStripMenuItem", "collect to exit 989.00", "0", "0")>
    <InlineData("AllRCWCOFBToolStripMenuItem", "collect to collection box 989.00", "80", "360")>
    Public Sub CollectAllEmptiesEveryStacker(menuItem As String, collected As String, cst As String, cofb As String)
        Click(menuItem)

        ' The collect has finished once Start is enabled again.
        Assert.True(window.WaitUntil(Function() Item("StartToolStripMenuItem").Enabled))
        Assert.True(Said(collected))
        ' Shipped stock sums to 850.00 in notes and 139.00 in coins, 989.00 in all; sent to the
        ' boxes that is CST 30 + 30 + 20 = 80 notes and COFB 5 x 50 + 40 + 40 + 30 = 360 coins,
        ' while collecting to the exit leaves both boxes at 0.
        Assert.True(window.WaitUntil(Function() Stock("Note", "CST") = cst AndAlso Stock("Coin", "COFB") = cofb AndAlso Stackers().All(Function(pieces) pieces = "0")))
        ' Three note and eight coin denominations show numeric labels.
        Assert.Equal(11, Stackers().Count)
        Assert.Empty(window.Messages)
    End Sub

    <Theory>
    <InlineData("SurRCWEXITToolStripMenuItem", "collect to exit 70.00", "0", "0")>
    <InlineData("SurRCWCOFBToolStripMenuItem", "collect to collection box 70.00", "5", "20")>
    Public Sub CollectSurplusTakesThePiecesListedInCollectList(menuItem As String, collected As String, cst As String, cofb As String)
        ' CollectList.xml: 20.00 x1, 10.00 x2, 5.00 x2, 2.00 x5, 1.00 x5, 0.50 x10.
        Click(menuItem)

        ' Surplus: 20 + 20 + 10 + 10 + 5 + 5 = 70.00, which to the boxes is CST 1 + 2 + 2 = 5 and
        ' COFB 5 + 5 + 10 = 20.
        Assert.True(window.WaitUntil(Function() Item("StartToolStripMenuItem").Enabled))
        Assert.True(Said(collected))
        ' The panels change when the stand-in's inventory arrives; the boxes alone may already match.
        window.WaitUntil(Function() Stock("Note", "20.00") = "19")
        Assert.Equal({cst, cofb}, {Stock("Note", "CST"), Stock("Coin", "COFB")})
        ' Each denomination drops by its CollectList count from the shipped stock, and 0.20 is not
        ' listed, so it stays at 50.
        Assert.Equal({"19", "28", "28", "25", "35", "30", "50"},
                     {Stock("Note", "20.00"), Stock("Note", "10.00"), Stock("Note", "5.00"), Stock("Coin", "2.00"), Stock("Coin", "1.00"), Stock("Coin", "0.50"), Stock("Coin", "0.20")})
    End Sub

    <Fact>
    Public Sub CollectVerificationTakesOutTheDenominationsLeftToVerify()
        ' A machine error while replenishing keeps the counted cash in, to be verified.
        Click("StartToolStripMenuItem")
        ' 3 x 10.00 + 2 x 0.50 = 31.00.
        standIn.Send("insert 1000x3 50x2")
        WaitFor("entrance now holds 31.00")
        ' The injected machine error opens the recovery window, and the reset clears it while the
        ' counted cash stays in the machine.
        standIn.Send("error 258")
        Assert.True(window.WaitUntil(Function() window.Form.frmRecovery2.Visible))
        Click("ResetToolStripMenuItem")

        Click("CollectVerificationToolStripMenuItem")

        Assert.True(window.WaitUntil(Function() Item("StartToolStripMenuItem").Enabled))
        ' The 10.00 stacker now holds 33 notes and 0.50 holds 42 coins: 330.00 + 21.00 = 351.00,
        ' all of it collected to the boxes.
        Assert.True(Said("collect to collection box 351.00"))
        Assert.True(window.WaitUntil(Function() Stock("Note", "CST") = "33" AndAlso Stock("Coin", "COFB") = "42"))
        ' Only the denominations left to verify are emptied; 5.00 keeps its shipped 30.
        Assert.Equal({"0", "0", "30"}, {Stock("Note", "10.00"), Stock("Coin", "0.50"), Stock("Note", "5.00")})
    End Sub

    <Fact>
    Public Sub MaintenanceResetEndsAnOpenReplenishmentAndFreesTheMenus()
        Click("StartToolStripMenuItem")
        standIn.Send("insert 1000x2")
        WaitFor("entrance now holds 20.00")

        Click("ResetToolStripMenuItem")

        ' The reset ends the open entrance session, returning the 20.00 inserted without any
        ' message to the operator.
        Assert.True(Said("session entrance ended: returned 20.00"))
        Assert.Empty(window.Messages)
        Assert.True(Item("StartToolStripMenuItem").Enabled)
        Assert.False(Item("EndToolStripMenuItem").Enabled)
        Assert.True(window.WaitUntil(Function() window.Guidance.LastOrDefault() = "IDLE"))
    End Sub

    <Theory>
    <InlineData("TurnOffToolStripMenuItem", 0, "Turn Off succeeded. " & vbCrLf & "Please Turn Off POS.")>
    <InlineData("RebootToolStripMenuItem", 1, "Reboot succeeded.")>
    Public Sub PowerControlTellsTheOperatorItSucceeded(menuItem As String, type As Integer, message As String)
        Click(menuItem)

        Assert.Equal({message}, window.Messages)
        ' The menu item decides the type passed on: 0 for turn off, 1 for reboot.
        Assert.True(Said("power control type " & type))
    End Sub

    <Theory>
    <InlineData("UnlockToolStripMenuItem", "LockToolStripMenuItem", 1)>
    <InlineData("UnlockRCWToolStripMenuItem", "LockRCWToolStripMenuItem", 2)>
    Public Sub UnlockAndLockOpenAndShutTheUnitsDoor(unlockItem As String, lockItem As String, devid As Integer)
        Click(unlockItem)
        ' The status line lists unlocked doors by device number: 1 for the note unit, 2 for the
        ' coin unit.
        Assert.Contains("doors " & devid & " unlocked", MachineStatus())

        Click(lockItem)
        ' The mark taken inside MachineStatus ensures the earlier status line from before the lock
        ' is not returned.
        Dim status As String = MachineStatus()
        ' MachineStatus returns Nothing when no status line arrives in time.
        Assert.NotNull(status)
        Assert.DoesNotContain(devid & " unlocked", status)
        Assert.Empty(window.Messages)
        Assert.False(window.Form.repFC_state)
    End Sub
#End Region

#Region "Rules and error paths"
    <Theory>
    <InlineData("StartToolStripMenuItem", "Start Replenishment From Entrance failed. 11", True)>
    <InlineData("IFRUnlockToolStripMenuItem", "UnlockUnit failed. 11", True)>
    <InlineData("UnlockToolStripMenuItem", "UnlockUnit failed. 11", True)>
    <InlineData("AllRCWEXITToolStripMenuItem", "Collect failed. 11", False)>
    Public Sub AJobTheBusyMachineRefusesShowsItsResult(menuItem As String, message As String, menusFreeAfter As Boolean)
        ' Another client of the service holds the machine with a cash-in of its own.
        OtherClient().StartCashinOperation(New POSSimple.WebReference1.StartCashinRequestType With {.Id = "other", .SeqNo = "1"})

        ' The second client's cash-in was started first, so the service refuses the job and the
        ' form shows the returned result in the failure message.
        Click(menuItem)

        Assert.True(window.WaitUntil(Function() window.Messages.Count > 0))
        Assert.Equal({message}, window.Messages)
        ' A refused start or unlock leaves the menus free; a refused collect keeps them locked
        ' until a maintenance reset.
        Assert.Equal(menusFreeAfter, Item("StartToolStripMenuItem").Enabled)
        ' A refused job must not leave the cassette flag set.
        Assert.False(window.Form.repFC_state)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ACassetteStartTheBusyMachineRefusesIsTriedThreeTimesMore(freedAfterTheFirstTry As Boolean)
        Click("IFRUnlockToolStripMenuItem")
        Assert.True(window.WaitUntil(Function() Item("IFRCancelToolStripMenuItem").Enabled))
        Dim other As POSSimple.WebReference1.LantaFenService = OtherClient()
        other.StartCashinOperation(New POSSimple.WebReference1.StartCashinRequestType With {.Id = "other", .SeqNo = "1"})
        ' Marks the log length so the waiting task only sees responses to starts made from here
        ' on.
        Dim mark As Integer = standIn.Log().Length
        Dim freeing As Threading.Tasks.Task = Threading.Tasks.Task.Run(
            Sub()
                ' When freeing, the other client's cash-in is cancelled right after the first
                ' refused start answer, so a retry can succeed; WaitForLine returns Nothing after
                ' its default timeout, leaving the machine busy.
                If freedAfterTheFirstTry AndAlso standIn.WaitForLine("StartReplenishmentFromCassetteResponse", mark) IsNot Nothing Then
                    other.CashinCancelOperation(New POSSimple.WebReference1.CashinCancelRequestType With {.Id = "other", .SeqNo = "1"})
                End If
            End Sub)

        standIn.Send("lock 1")

        If freedAfterTheFirstTry Then
            Assert.True(window.WaitUntil(Function() Item("IFREndToolStripMenuItem").Enabled))
            Assert.Contains("Replenishment From Cassette", Journal())
            Assert.Empty(window.Messages)
        Else
            Assert.True(window.WaitUntil(Function() window.Messages.Count > 0))
            Assert.Equal({"Start IF Replenishment failed. 11"}, window.Messages)
            ' Four calls: the first start plus three retries, all refused while the other client
            ' holds the machine.
            Assert.Equal(4, standIn.Log().Count(Function(line) line.Contains("CALL StartReplenishmentFromCassette")))
            Assert.False(Item("IFREndToolStripMenuItem").Enabled)
        End If
        freeing.Wait()
    End Sub

    <Fact>
    Public Sub LockingAfterAMaintenanceUnlockStartsNoReplenishment()
        Click("UnlockToolStripMenuItem")

        standIn.Send("lock 1")
        ' The maintenance unlock was not for a cassette replenishment, so the lock event must be
        ' ignored.
        WaitFor("<eventLocked>")
        AllEventsHandled()

        Assert.False(Said("CALL StartReplenishmentFromCassette"))
        Assert.DoesNotContain("Replenishment From Cassette", Journal())
    End Sub

    <Fact>
    Public Sub EndingAnEmptyReplenishmentShowsNoCountsAndFreesTheMenus()
        Click("StartToolStripMenuItem")

        Click("EndToolStripMenuItem")

        Assert.Empty(window.Messages)
        ' With nothing inserted, the counts table between the rules is just Nothing, indented 14
        ' spaces.
        Assert.Matches("-{35}\r?\n {14}Nothing\r?\n={35}", Journal())
        Assert.True(Item("StartToolStripMenuItem").Enabled)
    End Sub

    <Fact>
    Public Sub AResetTheServiceNeverAnswersStillFreesTheMenus()
        Click("StartToolStripMenuItem")
        standIn.Send("quit")
        WaitFor("bye")

        Click("ResetToolStripMenuItem")

        ' The failed reset shows a single message yet still frees the menus.
        Assert.Single(window.Messages)
        Assert.True(Item("StartToolStripMenuItem").Enabled)
        Assert.False(Item("EndToolStripMenuItem").Enabled)
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>Clicks a menu item of frmMain's menu bar by its name, as a user would (a disabled item does nothing).</summary>
    Private Sub Click(name As String)
        ' PerformClick on a disabled item raises no click, so clicking a disabled item leaves the
        ' form unchanged.
        Item(name).PerformClick()
    End Sub

    Private Function Item(name As String) As ToolStripMenuItem
        Dim bar As MenuStrip = CType(window.Find("MenuStrip1"), MenuStrip)
        ' Single throws if the name matches no menu item or more than one.
        Return bar.Items.Cast(Of ToolStripItem)().SelectMany(AddressOf Tree).OfType(Of ToolStripMenuItem)().Single(Function(i) i.Name = name)
    End Function

    ''' <summary>
    ''' Depth-first: each item comes before its drop-down items, at any depth.
    ''' </summary>
    Private Shared Function Tree(item As ToolStripItem) As IEnumerable(Of ToolStripItem)
        Dim menu As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
        If menu Is Nothing Then Return {item}
        Return {item}.Concat(menu.DropDownItems.Cast(Of ToolStripItem)().SelectMany(AddressOf Tree))
    End Function

    Private Function Journal() As String
        Return window.Find("txtJournal").Text
    End Function

    ''' <summary>The pieces shown under a stock label ("10.00", "CST", "COFB") of the Note or Coin panel.</summary>
    Private Function Stock(panel As String, label As String) As String
        ' Panels have nine label slots; a match is searched in nested containers too, and hidden
        ' slots are skipped so a stale label never counts.
        For i As Integer = 1 To 9
            Dim found As Control() = window.Form.Controls.Find("txt" & panel & "Label" & i, True)
            If found.Length = 1 AndAlso found(0).Visible AndAlso found(0).Text = label Then Return window.Find("txt" & panel & "Value" & i).Text
        Next
        ' Nothing when no visible slot carries that label, which makes equality checks fail
        ' instead of throwing.
        Return Nothing
    End Function

    ''' <summary>The pieces shown for every denomination of both panels (not the collection boxes).</summary>
    Private Function Stackers() As List(Of String)
        Dim pieces As New List(Of String)
        For Each panel As String In {"Note", "Coin"}
            For i As Integer = 1 To 9
                Dim label As Control() = window.Form.Controls.Find("txt" & panel & "Label" & i, True)
                ' IsNumeric keeps denominations and drops the CST and COFB box labels.
                If label.Length = 1 AndAlso label(0).Visible AndAlso IsNumeric(label(0).Text) Then pieces.Add(window.Find("txt" & panel & "Value" & i).Text)
            Next
        Next
        Return pieces
    End Function

    Private Function Said(text As String) As Boolean
        ' Searches the whole log, so a line from any earlier step also counts.
        Return standIn.Log().Any(Function(line) line.Contains(text))
    End Function

    Private Sub WaitFor(text As String)
        Assert.True(standIn.WaitForLine(text) IsNot Nothing, "The stand-in never said " & text & ":" & vbLf & String.Join(vbLf, standIn.Log()))
    End Sub

    ''' <summary>What the stand-in's status command says of the machine (code, stock, doors).</summary>
    Private Function MachineStatus() As String
        ' Taken before sending, so an older status reply cannot be mistaken for this one.
        Dim mark As Integer = standIn.Log().Length
        standIn.Send("status")
        Return standIn.WaitForLine("doors ", mark)
    End Function

    ''' <summary>
    ''' Events reach the form in order; the status events of a maintenance reset showing as "RESET"
    ''' mean every event sent before has been handled.
    ''' </summary>
    Private Sub AllEventsHandled()
        ' Counts guidance shown so far, so only a RESET arriving after this click counts.
        Dim shown As Integer = window.Guidance.Count
        Click("ResetToolStripMenuItem")
        Assert.True(window.WaitUntil(Function() window.Guidance.Skip(shown).Contains("RESET")))
    End Sub

    ''' <summary>Another client of the same service, as a second terminal would be.</summary>
    Private Function OtherClient() As POSSimple.WebReference1.LantaFenService
        Return New POSSimple.WebReference1.LantaFenService With {.Url = standIn.Url}
    End Function
#End Region
End Class
