''' <summary>
''' POSSimple's sale jobs done in frmMain as a cashier would (buttons clicked, boxes typed in, Enter
''' pressed), with cash put into the service stand-in as typed commands; then the rules and error
''' paths those jobs rest on. Each test has its own stand-in, so it starts from the shipped stock
''' (notes 5.00 x30, 10.00 x30, 20.00 x20; coins 0.01 to 0.20 x50, 0.50 and 1.00 x40, 2.00 x30) and
''' the shipped POSSimple.ini and ItemList.xml (1 Bread 2.50, 2 Milk 1.19, 3 Coffee 12.50, 4 Apples
''' 1kg 3.99, 5 Wine 24.75).
''' </summary>
Public Class POSSimpleSaleTests
    Implements IDisposable

    Private ReadOnly standIn As New LantaFenStandIn()
    ''' <summary>
    ''' Stays Nothing until Start opens the window, or until the retry test opens it with a dead
    ''' status address.
    ''' </summary>
    Private window As PosSimpleWindow

    Public Sub Dispose() Implements IDisposable.Dispose
        If window IsNot Nothing Then window.Dispose()
        standIn.Dispose()
    End Sub

#Region "Jobs"
    <Fact>
    Public Sub StartRegistersForEventsAndShowsTheStock()
        Start()
        Assert.NotNull(standIn.WaitForLine("CALL StatusRequest"))
        Assert.NotNull(standIn.WaitForLine("events: connected to"))
        ' The fourth note slot (CST) and the ninth coin slot (COFB) are labels taken from the
        ' stock. Both start at 0 in the shipped stock, while the other slots hold the listed piece
        ' counts in label order.
        Assert.Equal({"5.00", "10.00", "20.00", "CST"}, Texts("txtNoteLabel", 4))
        Assert.Equal({"30", "30", "20", "0"}, Texts("txtNoteValue", 4))
        Assert.Equal({"0.01", "0.02", "0.05", "0.10", "0.20", "0.50", "1.00", "2.00", "COFB"}, Texts("txtCoinLabel", 9))
        Assert.Equal({"50", "50", "50", "50", "50", "40", "40", "30", "0"}, Texts("txtCoinValue", 9))
        ' A machine that started idle shows no warning labels. Compare the reset test, where
        ' labels 1 and 4 become visible.
        Assert.False(window.Find("txtNoteWarnLabel1").Visible)
    End Sub

    <Fact>
    Public Sub AnItemIsLookedUpByNumberAndByDoubleClickInTheList()
        Start()
        BeginDeposit()
        ' TypeIn presses Enter, which starts the lookup: item 3 fills in the name Coffee and the
        ' price 12.50.
        TypeIn("txtNumber", "3")
        Assert.Equal({"Coffee", "12.50"}, {Text("lblName"), Text("txtAmount")})

        ' WaitReady has already waited for this item list, so Single also checks that only one
        ' copy is open.
        Dim list As Form = Application.OpenForms.OfType(Of POSSimple.frmItemList)().Single()
        Dim grid As Control = list.Controls.Find("dgItemList", True).Single()
        ' OnCellDoubleClick is protected, so reflection raises it as a real double-click would.
        ' The arguments are column index 1 and row index 1, both zero-based, so the second row is
        ' hit, and that row is item 2, Milk.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(grid, {New DataGridViewCellEventArgs(1, 1)})
        Assert.Equal({"2", "Milk", "1.19"}, {Text("txtNumber"), Text("lblName"), Text("txtAmount")})
    End Sub

    <Fact>
    Public Sub AddedItemsAreJournaledTotalledAndSentAsTheSalesTotal()
        Start()
        BeginDeposit()
        ' Coffee 12.50 x 2 = 25.00 and Milk 1.19 x 3 = 3.57, for a total of 28.57. With nothing
        ' deposited, change is 0 - 28.57 = -28.57.
        AddItem("3", "2")
        AddItem("2", "3")
        ' Journal columns: "number:name" is padded to 24 characters, then the count, then the
        ' amount right-aligned in 10. For example, "3:Coffee" (8) + 16 spaces, then "2", then 5
        ' spaces + "25.00".
        Assert.Contains("3:Coffee" & Space(16) & "2" & Space(5) & "25.00", Journal())
        Assert.Contains("2:Milk" & Space(18) & "3" & Space(6) & "3.57", Journal())
        Assert.Equal({"28.57", "-28.57"}, {Text("txtTotal"), Text("txtChange")})
        Assert.NotNull(standIn.WaitForLine("sales total 28.57"))
    End Sub

    <Fact>
    Public Sub CashPutInShowsAsDepositAndFixSalesPrintsTheReceipt()
        Start()
        BeginDeposit()
        AddItem("3", "1")
        ' The command puts in 2 x 10.00 and 1 x 2.00, so the deposit is 22.00 and the change is
        ' 22.00 - 12.50 = 9.50.
        standIn.Send("insert 1000x2 200x1")
        WaitText("txtDeposit", "22.00")
        Assert.Equal("9.50", Text("txtChange"))

        Click("btnFixSales")
        WaitJournalEnd()
        ' Footer lines are 20 spaces, a 6-character label, then the amount right-aligned in 9.
        ' "Cash" is padded to 6 and "Change" is followed by 5 spaces before 9.50.
        Assert.Contains(Space(20) & "TOTAL " & Space(4) & "12.50", Journal())
        Assert.Contains(Space(20) & "Cash  " & Space(4) & "22.00", Journal())
        Assert.Contains(Space(20) & "Change" & Space(5) & "9.50", Journal())
        Assert.Contains(Space(4) & "Thank you for your purchase", Journal())
        Assert.NotNull(standIn.WaitForLine("change: sale 12.50, deposit 22.00, paid out 9.50"))
        ' Once the receipt is printed, the total is cleared for the next sale.
        Assert.Equal("0.00", Text("txtTotal"))
    End Sub

    ''' <summary>
    ''' The cancel call depends on the stage: before Fix Sales the cash-in is still open and is
    ''' cancelled, and after it the pending change operation is cancelled.
    ''' </summary>
    <Theory>
    <InlineData(False, "CALL CashinCancelRequest")>
    <InlineData(True, "CALL ChangeCancelRequest")>
    Public Sub ReturnDepositGivesTheCashBackWithTheCancelJournal(afterFixSales As Boolean, cancelCall As String)
        Start()
        BeginDeposit()
        AddItem("5", "1")
        standIn.Send("insert 1000x1")
        WaitText("txtDeposit", "10.00")
        If afterFixSales Then
            Click("btnFixSales")
            Assert.NotNull(standIn.WaitForLine("change: waiting"))
        End If

        Click("btnReturnDeposit")
        WaitJournalEnd()
        ' A cancel-journal line is face value, 17 spaces, piece count, 7 spaces and amount: 5 + 17
        ' + 1 + 7 + 5 = 35 characters. The same line is expected twice because the whole 10.00
        ' comes back.
        Dim returned As String = "10.00" & Space(17) & "1" & Space(7) & "10.00"
        ' SkipWhile passes over the sale lines printed earlier and starts the comparison at the
        ' CANCELLED banner.
        Assert.Equal({"************ CANCELLED ************", Space(10) & "Cash In Details", returned, Space(7) & "Returned Cash Details", returned},
                     Journal().SkipWhile(Function(line) Not line.Contains("CANCELLED")).Take(5))
        Assert.NotNull(standIn.WaitForLine(cancelCall))
        Assert.True(window.Find("btnBeginDeposit").Enabled)
    End Sub

    <Fact>
    Public Sub ManualTenderCountsAsDepositAndPaysTheSale()
        Start()
        BeginDeposit()
        AddItem("3", "1")
        ' One piece in this manual note field counts as 10.00 (see the running-total test). With
        ' the 2.50 credit the deposit is 12.50, sent in cents as 1250.
        window.Find("txtMNoteValue6").Text = "1"
        window.Find("txtMCreditValue").Text = "2.50"
        Click("btnManualSet")
        WaitText("txtDeposit", "12.50")
        Assert.Contains(standIn.Log(), Function(line) line.Contains("CALL UpdateManualDepositTotalRequest") AndAlso line.Contains("<Amount>1250</Amount>"))

        Click("btnFixSales")
        WaitJournalEnd()
        ' The deposit equals the 12.50 sale, so the receipt shows a change of 0.00.
        Assert.Contains(Space(20) & "Change" & Space(5) & "0.00", Journal())
    End Sub

    <Fact>
    Public Sub AnErrorEventOpensTheRecoveryScreenWhoseResetRecovers()
        Start()
        BeginDeposit()
        AddItem("1", "1")
        standIn.Send("error 258")
        Dim recovery As Form = window.Form.frmRecovery2
        ' Recovery is a second form, so the test waits on its Visible flag instead of on a control
        ' of frmMain.
        Assert.True(window.WaitUntil(Function() recovery.Visible))
        Assert.Equal("258", recovery.Controls.Find("lblErrorCode", True).Single().Text)
        Assert.Equal({"Error Code:" & Space(20) & "258", Space(9) & "Abort Transaction"}, Journal().SkipWhile(Function(line) Not line.StartsWith("Error Code:")).Take(2))
        ' Start stays disabled while the error is open; only the recovery screen's Reset enables
        ' it again.
        Assert.False(window.Find("btnBeginDeposit").Enabled)

        CType(recovery.Controls.Find("btnReset", True).Single(), Button).PerformClick()
        Assert.True(window.WaitUntil(Function() window.Find("btnBeginDeposit").Enabled))
        Assert.False(recovery.Visible)
        Assert.NotNull(standIn.WaitForLine("<Id>Error Recovery</Id>"))
    End Sub
#End Region

#Region "Rules and error paths"
    <Fact>
    Public Sub StartResetsAMachineThatIsNotIdleAndMarksWhatItMustVerify()
        ' The machine failed while holding a deposit: status 13, the 5.00 notes and the note
        ' collection box are to be verified.
        Service().StartCashinOperation(New POSSimple.WebReference1.StartCashinRequestType With {.Id = "1", .SeqNo = "1"})
        standIn.Send("insert 500x1")
        standIn.Send("error 258")
        Assert.NotNull(standIn.WaitForLine("typed: error 258"))

        Start()
        Assert.NotNull(standIn.WaitForLine("<Id>Initial Reset</Id>"))
        ' Labels 1 (5.00 notes) and 4 (the collection box) are visible, and labels 2 and 3 are
        ' not.
        Assert.Equal({True, False, False, True}, Enumerable.Range(1, 4).Select(Function(i) window.Find("txtNoteWarnLabel" & i).Visible))
    End Sub

    <Fact>
    Public Sub StartRetriesUntilTheServiceAnswers()
        ' Binding to port 0 gets a free loopback port. Stopping the listener leaves nobody on it,
        ' so every status call to it fails.
        Dim nobody As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        nobody.Start()
        Dim port As Integer = CType(nobody.LocalEndpoint, Net.IPEndPoint).Port
        nobody.Stop()

        window = New PosSimpleWindow(standIn, "http://127.0.0.1:" & port & "/")
        ' While it keeps trying, the window goes on handling its messages: no pass of the message
        ' loop waits out the second between two polls.
        Dim longest As Double = 0
        Dim lastPass As Date = Date.Now
        ' The condition always returns False, so WaitUntil runs for the full 3000 ms. Each call
        ' records the time since the previous call: one DoEvents pass plus the 20 ms sleep.
        window.WaitUntil(Function()
                             longest = Math.Max(longest, (Date.Now - lastPass).TotalMilliseconds)
                             lastPass = Date.Now
                             Return False
                         End Function, 3000)
        ' 500 ms is well under the one-second gap between polls, so a pass that blocked through a
        ' retry wait would fail this check.
        Assert.True(longest < 500, "The message loop stood still for " & longest & " ms")
        ' Then the service comes up.
        window.Form.clsLantaFenService.Url = standIn.Url
        WaitReady()
        Assert.Equal({"Device controller cannot be reached. Retrying...", "Connected", "Ready"}, window.Guidance.Take(3))
    End Sub

    <Fact>
    Public Sub ANoteUnitWithNoDenominationListAddsNothingToTheCollectionBox()
        Start()
        ' SetInventory is fed a hand-built reply. Unit 4058 has no Denomination array at all, and
        ' unit 4056 holds 3 pieces of 5.00. CST showing 3 means the unit without a list adds
        ' nothing and raises no error.
        window.Form.SetInventory(New POSSimple.WebReference1.InventoryResponseType With {
            .Cash = {},
            .CashUnits = {New POSSimple.WebReference1.CashUnitsType With {.devid = "1", .CashUnit = {
                New POSSimple.WebReference1.CashUnitType With {.unitno = "4058"},
                New POSSimple.WebReference1.CashUnitType With {.unitno = "4056", .Denomination = {New POSSimple.WebReference1.DenominationType With {.fv = "500", .Piece = "3"}}}}}}})
        Assert.Equal({"CST", "3"}, {Text("txtNoteLabel4"), Text("txtNoteValue4")})
    End Sub

    <Fact>
    Public Sub AnUnknownItemNumberTakesThePriceTypedByHand()
        Start()
        BeginDeposit()
        ' Item numbers 1 to 5 are listed, so 9 gets the name Undefined and keeps whatever price is
        ' typed.
        TypeIn("txtNumber", "9")
        Assert.Equal("Undefined", Text("lblName"))
        TypeIn("txtAmount", "4.00")
        TypeIn("txtCount", "2")
        ' 4.00 x 2 = 8.00. "9:Undefined" (11 characters) + 13 spaces keeps the 24-character name
        ' column.
        Assert.Contains("9:Undefined" & Space(13) & "2" & Space(6) & "8.00", Journal())
        Assert.Equal("8.00", Text("txtTotal"))
    End Sub

    <Theory>
    <InlineData("abc", "1")>
    <InlineData("2.50", "two")>
    Public Sub AnItemNeedsANumericPriceAndCount(price As String, count As String)
        Start()
        BeginDeposit()
        TypeIn("txtNumber", "1")
        ' The price is set without pressing Enter, so no lookup overwrites it. Enter on the count
        ' then tries to add the item with the bad value.
        window.Find("txtAmount").Text = price
        TypeIn("txtCount", count)
        Assert.Equal("0.00", Text("txtTotal"))
        Assert.DoesNotContain(Journal(), Function(line) line.StartsWith("1:Bread"))
        ' A rejected line changes nothing: the total stays 0.00, nothing is journaled, and no
        ' sales total is sent.
        Assert.DoesNotContain(standIn.Log(), Function(line) line.Contains("RefreshSalesTotalRequest"))
    End Sub

    <Fact>
    Public Sub EachManualSetSendsTheRunningTotalOfAllEntries()
        Start()
        BeginDeposit()
        window.Find("txtMNoteValue6").Text = "1"
        Click("btnManualSet")
        WaitText("txtDeposit", "10.00")
        ' Waits until the first Set has finished, with the button enabled again and the note field
        ' back at 0, before typing the credit entry.
        Assert.True(window.WaitUntil(Function() window.Find("btnManualSet").Enabled AndAlso Text("txtMNoteValue6") = "0"))
        window.Find("txtMCreditValue").Text = "2.50"
        Click("btnManualSet")
        WaitText("txtDeposit", "12.50")

        ' Last picks the second request. It carries 1250 = 1000 + 250 and both face values, so
        ' each Set resends every entry so far rather than only the new one.
        Dim request As String = standIn.Log().Last(Function(line) line.Contains("CALL UpdateManualDepositTotalRequest"))
        Assert.Contains("<Amount>1250</Amount>", request)
        Assert.Contains(":fv=""1000""", request)
        Assert.Contains(":fv=""250""", request)
    End Sub

    <Theory>
    <InlineData("abc", "Please confirm Manual Input Area")>
    <InlineData("0", Nothing)>
    Public Sub ManualSetSendsNothingForAnEntryThatIsNoCountOrForNoEntryAtAll(entry As String, message As String)
        Start()
        BeginDeposit()
        window.Find("txtMNoteValue6").Text = entry
        Click("btnManualSet")
        ' A non-numeric count raises one message box. A count of 0 counts as no entry and is
        ' dropped without a message. In both cases the button stays enabled.
        Assert.Equal(If(message Is Nothing, New String() {}, {message}), window.Messages)
        Assert.True(window.Find("btnManualSet").Enabled)
        Assert.DoesNotContain(standIn.Log(), Function(line) line.Contains("UpdateManualDepositTotalRequest"))
    End Sub

    <Fact>
    Public Sub BusyAnswersStopFixSalesAndItsReturn()
        Start()
        BeginDeposit()
        AddItem("1", "1")
        ' Another client ends this cash-in and opens a replenishment: the machine answers 11 (busy).
        Dim other As POSSimple.WebReference1.LantaFenService = Service()
        ' Cancelling this cash-in and starting a replenishment from another proxy makes the
        ' machine answer 11 to the program's change call.
        other.CashinCancelOperation(New POSSimple.WebReference1.CashinCancelRequestType With {.Id = "1", .SeqNo = "1"})
        other.StartReplenishmentFromEntranceOperation(New POSSimple.WebReference1.StartReplenishmentFromEntranceRequestType With {.Id = "1", .SeqNo = "1"})

        Click("btnFixSales")
        Assert.True(window.WaitUntil(Function() window.Messages.Count = 1))
        Assert.Equal("Change Operation failed. 11", window.Messages(0))
        Assert.True(window.Find("btnReturnDeposit").Enabled)
        ' The failed change leaves the sale unfixed, so the total is still 2.50.
        Assert.Equal("2.50", Text("txtTotal"))

        Click("btnReturnDeposit")
        ' The cancel behind Return Deposit is also answered 11, so no cancel journal is printed.
        Assert.Equal({"Change Operation failed. 11", "Change Cancel could not be achieved. 11"}, window.Messages)
        Assert.DoesNotContain(Journal(), Function(line) line.Contains("CANCELLED"))
    End Sub

    <Fact>
    Public Sub ADepositTheBusyMachineRefusesIsNotOpened()
        Start()
        ' Another client of the service holds the machine with a cash-in of its own.
        Service().StartCashinOperation(New POSSimple.WebReference1.StartCashinRequestType With {.Id = "other", .SeqNo = "1"})

        Click("btnBeginDeposit")
        Assert.True(window.WaitUntil(Function() window.Messages.Count > 0))
        Assert.Equal({"Start Cashin failed. 11"}, window.Messages)
        ' Because the cash-in was refused, the screen stays at its idle state.
        Assert.False(window.Find("btnFixSales").Enabled)
        Assert.True(window.Find("btnBeginDeposit").Enabled)
    End Sub

    <Fact>
    Public Sub AChangeTheServiceStopsAnsweringIsReported()
        Start()
        BeginDeposit()
        AddItem("5", "1")
        standIn.Send("insert 1000x1")
        WaitText("txtDeposit", "10.00")
        Click("btnFixSales")
        Assert.NotNull(standIn.WaitForLine("change: waiting"))

        standIn.Send("quit")
        Assert.True(window.WaitUntil(Function() window.Messages.Count > 0))
        Assert.StartsWith("Communication Error. ", window.Messages.Single())
        Assert.True(window.Find("btnReturnDeposit").Enabled)
    End Sub

    <Fact>
    Public Sub ChangeTheMachineCannotPayIsOwedOnTheReceipt()
        Start()
        BeginDeposit()
        AddItem("2", "1")
        ' 400 x 20.00 gives a deposit of 8,000.00 (shown with a thousands separator) against a
        ' 1.19 sale. The test asserts that the machine cannot pay all of the change.
        standIn.Send("insert 2000x400")
        WaitText("txtDeposit", "8,000.00")
        Click("btnFixSales")
        WaitJournalEnd()

        Dim line As String = standIn.WaitForLine("short by ")
        Dim owed As String = line.Substring(line.IndexOf("short by ") + 9).Split(" "c)(0)
        Assert.Equal(1, window.Messages.Count)
        Assert.StartsWith("Cash Changer could not pay changes because of insufficient inventory.", window.Messages(0))
        Assert.EndsWith("Take change " & owed & " at the customer desk.", window.Messages(0))
        Assert.Equal({"Non Paied Amount is " & owed & "Euro", New String("!"c, 35), "The Change is not paied. "},
                     Journal().SkipWhile(Function(l) Not l.StartsWith("Non Paied")).Take(3))
        Assert.True(window.Find("btnBeginDeposit").Enabled)
    End Sub
#End Region

#Region "Steps"
    ''' <summary>Opens frmMain and waits until it is ready to sell.</summary>
    Private Sub Start()
        ' Each call opens a new window on frmMain's default instance.
        window = New PosSimpleWindow(standIn)
        WaitReady()
    End Sub

    ''' <summary>Ready once the first inventory reply has cleared the form (Start enabled) and the
    ''' event registration has opened the item list.</summary>
    Private Sub WaitReady()
        Assert.True(window.WaitUntil(Function() window.Find("btnBeginDeposit").Enabled AndAlso Application.OpenForms.OfType(Of POSSimple.frmItemList)().Any()),
                    "POSSimple did not get ready:" & vbLf & String.Join(vbLf, standIn.Log()))
    End Sub

    Private Sub BeginDeposit()
        Click("btnBeginDeposit")
        ' The number box becoming enabled marks the cash-in as accepted.
        Assert.True(window.WaitUntil(Function() window.Find("txtNumber").Enabled))
    End Sub

    Private Sub AddItem(number As String, count As String)
        TypeIn("txtNumber", number)
        TypeIn("txtCount", count)
    End Sub

    Private Sub Click(button As String)
        CType(window.Find(button), Button).PerformClick()
    End Sub

    ''' <summary>Types the text into the box and presses Enter there.</summary>
    Private Sub TypeIn(box As String, typed As String)
        Dim target As Control = window.Find(box)
        target.Text = typed
        ' OnKeyUp is protected, so reflection raises KeyUp with Enter after the text is set, and
        ' the form's handlers read the new text.
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Function Text(box As String) As String
        Return window.Find(box).Text
    End Function

    Private Function Texts(prefix As String, count As Integer) As String()
        ' Numbered controls start at 1; for example, txtNoteLabel1 to txtNoteLabel4.
        Return Enumerable.Range(1, count).Select(Function(i) Text(prefix & i)).ToArray()
    End Function

    Private Sub WaitText(box As String, expected As String)
        ' The failure message shows what the box held when the wait ran out.
        Assert.True(window.WaitUntil(Function() Text(box) = expected), box & " shows " & Text(box))
    End Sub

    Private Function Journal() As String()
        ' Removing CR and splitting at LF gives one entry per line. A trailing line break leaves a
        ' final empty entry, which the expected arrays include.
        Return Text("txtJournal").Replace(vbCr, "").Split(ChrW(10))
    End Function

    ''' <summary>Waits for the closing line of a receipt or cancel journal.</summary>
    Private Sub WaitJournalEnd()
        ' A line of 35 '=' closes both the receipt and the cancel journal.
        Assert.True(window.WaitUntil(Function() Journal().Contains(New String("="c, 35))), Text("txtJournal"))
    End Sub

    Private Function Service() As POSSimple.WebReference1.LantaFenService
        Return New POSSimple.WebReference1.LantaFenService With {.Url = standIn.Url}
    End Function
#End Region
End Class

''' <summary>
''' PrintClass's journal layout: 35-character lines added to frmMain's journal box, the header and
''' footer text read from POSSimple.ini in the current directory when PrintClass is created.
''' </summary>
Public Class PrintClassJournalTests
    Implements IDisposable

    ''' <summary>
    ''' A bar stands for a line break (Printer turns it into CRLF). The header has two lines and the
    ''' footer one.
    ''' </summary>
    Private Const Ini As String = "[JournalHeader]|MAXLINE=2|LINE1=CORNER SHOP|LINE2=Tel 1234|[JournalFooter]|MAXLINE=1|LINE1=Thanks"
    Private ReadOnly form As New POSSimple.frmMain()
    ''' <summary>
    ''' A random temp folder per test, written by Printer and removed in Dispose.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    <Theory>
    <InlineData(Ini, "            CORNER SHOP|             Tel 1234")>
    <InlineData("[ServiceObject]|DEVICE=RBWRCW", "                 |                 |                 |                 ")>
    Public Sub TheHeaderCentresTheIniLinesOverTheDateAndTheColumns(iniText As String, headerLines As String)
        ' Centring uses (35 - length) / 2 spaces: "CORNER SHOP" (11) gets 12 and "Tel 1234" (8)
        ' gets 13. With no header section, four lines of 17 spaces are expected.
        Printer(iniText).PrintHeader()
        Dim lines As String() = Journal()
        Dim header As String() = headerLines.Split("|"c)
        Assert.Equal(header, lines.Take(header.Length))
        ' The timestamp has 19 characters, so (35 - 19) / 2 = 8 leading spaces.
        Assert.Matches("^ {8}\d\d/\d\d/\d{4} \d\d:\d\d:\d\d$", lines(header.Length))
        Assert.Equal({"", "#:Name" & Space(16) & "QTY" & Space(4) & "Amount", New String("-"c, 35), ""}, lines.Skip(header.Length + 1))
    End Sub

    <Theory>
    <InlineData(False, "7.50", True)>
    <InlineData(False, "0.00", False)>
    Public Sub TheFooterShowsTotalCashAndChangeAndTheUnpaidNoteOnlyWhenChangeIsOwed(paid As Boolean, change As String, owed As Boolean)
        Dim printer As POSSimple.PrintClass = Me.Printer(Ini)
        Box("txtTotal").Text = "12.50"
        Box("txtDeposit").Text = "20.00"
        Box("txtChange").Text = change
        ' 750 is shown as 7.50 owed. Both cases pass it, and the unpaid block is expected only
        ' when txtChange shows 7.50.
        printer.PrintFooter(paid, 750)

        Dim expected As New List(Of String) From {New String("-"c, 35), Space(20) & "TOTAL " & Space(4) & "12.50", "",
            Space(20) & "Cash  " & Space(4) & "20.00", Space(20) & "Change" & Space(9 - change.Length) & change, "", ""}
        If owed Then
            expected.AddRange({"Non Paied Amount is 7.50Euro", New String("!"c, 35), "The Change is not paied. ",
                               "Please goto customer desk with this", "ticket.", New String("!"c, 35)})
        End If
        ' "Thanks" (6) is centred with (35 - 6) / 2 = 14 spaces.
        expected.AddRange({Space(14) & "Thanks", New String("="c, 35), ""})
        Assert.Equal(expected, Journal())
    End Sub

    <Theory>
    <InlineData(1, "10.00")>
    <InlineData(0, "20.00")>
    Public Sub TheCancelJournalListsCashInAndReturnedAndWhatIsStillOwed(returnedPieces As Integer, owed As String)
        ' Two 10.00 notes go in, 20.00 in all. What is still owed is 20.00 minus what came back:
        ' 10.00 for one returned piece, 20.00 for none.
        Dim cashIn As New POSSimple.WebReference1.CashType With {.type = "1", .Denomination = {Tens(2)}}
        Dim returned As New POSSimple.WebReference1.CashType With {.type = "2"}
        ' With no pieces returned, the Denomination list stays Nothing and the journal prints
        ' "Nothing".
        If returnedPieces > 0 Then returned.Denomination = {Tens(returnedPieces)}
        Printer(Ini).PrintCancelCashin({cashIn, returned})

        Dim expected As New List(Of String) From {New String("-"c, 35), "************ CANCELLED ************",
            Space(10) & "Cash In Details", "10.00" & Space(17) & "2" & Space(7) & "20.00", Space(7) & "Returned Cash Details",
            If(returnedPieces = 0, Space(14) & "Nothing", "10.00" & Space(17) & returnedPieces & Space(7) & Format(returnedPieces * 10, "0.00"))}
        If owed <> "" Then
            expected.AddRange({New String("!"c, 35), "Please goto customer desk with this", "ticket and get cash. " & owed & "Euro", New String("!"c, 35)})
        End If
        expected.AddRange({New String("="c, 35), ""})
        Assert.Equal(expected, Journal())
    End Sub

    Private Shared Function Tens(pieces As Integer) As POSSimple.WebReference1.DenominationType
        ' Face values are in cents: 1000 is 10.00.
        Return New POSSimple.WebReference1.DenominationType With {.cc = "EUR", .fv = "1000", .devid = "1", .Piece = CStr(pieces)}
    End Function

    ''' <summary>A PrintClass for the form, created with the given POSSimple.ini (lines split at |) in the current directory.</summary>
    Private Function Printer(iniText As String) As POSSimple.PrintClass
        ' PrintClass reads POSSimple.ini in its constructor, so the current directory is switched
        ' only around that call. Finally restores it even if the constructor throws.
        File.WriteAllText(Path.Combine(folder, "POSSimple.ini"), iniText.Replace("|", vbCrLf))
        Dim previous As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            Return New POSSimple.PrintClass(form)
        Finally
            Environment.CurrentDirectory = previous
        End Try
    End Function

    Private Function Box(name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    Private Function Journal() As String()
        Return Box("txtJournal").Text.Replace(vbCr, "").Split(ChrW(10))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        form.frmRecovery2.Dispose()
        form.Dispose()
        ' Recursive delete removes the written POSSimple.ini together with the folder.
        Directory.Delete(folder, True)
    End Sub
End Class
