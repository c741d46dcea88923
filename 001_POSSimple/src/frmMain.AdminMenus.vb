' Handles the administrator menu commands of the main form by building request objects from the
' WebReference1 types and sending them through the service client clsLantaFenService. Each request
' is stamped with a fresh GetSequenceNumber value, and with an Id of 1, except Reset, which uses
' the current time. Some commands call the service synchronously and report the result on the
' spot. The collect commands and the IFR cancel send Async calls instead, and their outcome
' arrives later in the matching OperationCompleted handlers, which log, show failures and call
' ClearInput. SetDeposit, SetStatus and StartReplenishmentFromCassette re-invoke themselves on the
' UI thread, so other threads may call them.
Imports System.IO
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'for Replenishment from cash unit
    Private Sub IFREndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IFREndToolStripMenuItem.Click
        ' Ends cassette replenishment with a blocking call. Only success and three known error
        ' codes go on to print and display the counted cash; any other result shows a message and
        ' leaves the form and repFC_state unchanged.
        Dim eRepleCashReq As New WebReference1.EndReplenishmentFromCassetteRequestType
        Dim eRepleCashRes As WebReference1.EndReplenishmentFromCassetteResponseType
        Dim printText As String
        Dim cnt As Integer
        printText = ""

        eRepleCashReq.Id = 1
        eRepleCashReq.SeqNo = GetSequenceNumber()

        Try
            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "EndReplenishmentFromCassette-Start") 'LOGGING
            eRepleCashRes = Me.clsLantaFenService.EndReplenishmentFromCassetteOperation(eRepleCashReq)
            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "EndReplenishmentFromCassette-End")

            ' A result outside these four codes is a hard failure, so the method returns before
            ' printing or clearing anything.
            If eRepleCashRes.result <> FCC_SUCCESS And eRepleCashRes.result <> FCC_VERIFICATION_ERROR And eRepleCashRes.result <> FCC_ILLEGAL_DENOMI_ERROR And eRepleCashRes.result <> FCC_SHORTAGE_STK_ERROR Then
                MsgBox("End Replenishment From Cassette failed. " & eRepleCashRes.result)
                Return
            End If

            ' These three codes are reported but are not fatal: execution falls through so the
            ' cash that was counted is still printed, shown and cleared like a success.
            If eRepleCashRes.result = FCC_VERIFICATION_ERROR Or eRepleCashRes.result = FCC_ILLEGAL_DENOMI_ERROR Or eRepleCashRes.result = FCC_SHORTAGE_STK_ERROR Then
                MsgBox("End Replenishment From Cassette failed. " & eRepleCashRes.result)
            End If

            ' The printer receives the Cash object before Denomination is checked, so printing
            ' happens even when the display below is skipped.
            printer.PrintEndRepFC(eRepleCashRes.Cash)

            'display received amount after end of Replenishment from the cassette
            If Not IsNothing(eRepleCashRes.Cash.Denomination) Then
                For cnt = 0 To eRepleCashRes.Cash.Denomination.Length - 1
                    ' The prefix only marks the two known device ids; an entry from any other
                    ' devid gets a line with no prefix.
                    If eRepleCashRes.Cash.Denomination(cnt).devid = DEVID_RBW100 Then
                        printText = printText & "RBW "
                    ElseIf eRepleCashRes.Cash.Denomination(cnt).devid = DEVID_RCW100 Then
                        printText = printText & "RCW "
                    End If
                    ' fv is divided by 100 before formatting. For example, an RCW entry with fv
                    ' 1000 and Piece 4 adds a line that starts with "RCW ", shows 10 with two
                    ' decimals, and then ":4".
                    printText = printText & Format(eRepleCashRes.Cash.Denomination(cnt).fv / 100, "##0.#0") & ":" & eRepleCashRes.Cash.Denomination(cnt).Piece & vbNewLine
                Next
                MsgBox(printText)
            End If

            ' These resets run after success and after the three tolerated errors, but not after
            ' an exception.
            ClearInput()
            txtGuidance.Text = ""
            repFC_state = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'for Replenishment from cash unit
    Private Sub IFRCancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IFRCancelToolStripMenuItem.Click
        ' Cancels IFR by locking the RBW unit with an asynchronous call. repFC_state is cleared
        ' before the request is sent, so it stays false even if the lock later fails.
        Dim eReq As New WebReference1.LockUnitRequestType

        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.LockUnitOptionType()
        eReq.Option.type = DEVID_RBW100

        Try
            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "LockUnit-Start") 'LOGGING
            repFC_state = False
            ' The result arrives in clsLantaFenService_LockUnitOperationCompleted.
            Me.clsLantaFenService.LockUnitOperationAsync(eReq)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Receives every asynchronous LockUnit result. Communication errors go only to the console,
    ''' not to the user, and any non-success result shows a message and skips ClearInput.
    ''' </summary>
    Private Sub clsLantaFenService_LockUnitOperationCompleted(ByVal sender As Object, ByVal e As POSSimple.WebReference1.LockUnitOperationCompletedEventArgs) Handles clsLantaFenService.LockUnitOperationCompleted
        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "LockUnit-End") 'LOGGING
        If Not IsNothing(e.Error) Then
            Console.WriteLine("Communication Error. " & e.Error.ToString)
            Return
        End If
        If e.Result.result <> FCC_SUCCESS Then
            MsgBox("LockUnit failed. " + e.Result.result)
            Return
        End If

        ClearInput()
    End Sub

    'for Rcw of all
    Private Sub AllRCWEXITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllRCWEXITToolStripMenuItem.Click
        ' Both "all" menu items share CollectAll and differ only in the destination code passed as
        ' the collect option.
        CollectAll(FCC_REQ_COLLECTION_TO_EXIT)
    End Sub

    'for Rcw of all
    Private Sub AllRCWCOFBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllRCWCOFBToolStripMenuItem.Click
        CollectAll(FCC_REQ_COLLECTION_TO_CST)
    End Sub

    'for Rcw of all
    Private Sub CollectAll(ByVal opt As Integer)
        ' Builds a full collection request with Mix turned on. It sends a fixed per-denomination
        ' list rather than counts read from anywhere, and the result is handled in
        ' clsLantaFenService_CollectOperationCompleted.
        Dim eReq As New WebReference1.CollectRequestType
        Dim fv() As String = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000"}
        Dim i As Integer
        Dim cashWork As WebReference1.CashType
        Dim d(11) As WebReference1.DenominationType
        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.CollectOptionType()
        eReq.Option.type = opt

        eReq.Mix = New WebReference1.CollectOptionType()
        eReq.Mix.type = FCC_REQ_COLLECTION_MIX_ON
        eReq.Cash = New WebReference1.CashType()
        eReq.Cash.type = FCC_REQ_COLLECTION_CASH_INFO
        ' The array is attached to the request before it is filled, so the writes through the
        ' cashWork alias below land directly in eReq.Cash.
        eReq.Cash.Denomination = d

        cashWork = eReq.Cash

        For i = 0 To fv.GetLength(0) - 1
            cashWork.Denomination(i) = New WebReference1.DenominationType()
            ' The face value decides the device. For example, "200" goes to the RCW device id and
            ' "500" or more goes to the RBW device id. The strings come from the fixed list, so
            ' Integer.Parse cannot fail here.
            If (500 <= Integer.Parse(fv(i))) Then
                cashWork.Denomination(i).devid = DEVID_RBW100
            Else
                cashWork.Denomination(i).devid = DEVID_RCW100
            End If
            cashWork.Denomination(i).Status = 0
            cashWork.Denomination(i).cc = "EUR"
            cashWork.Denomination(i).fv = fv(i)
            cashWork.Denomination(i).Piece = 65535
        Next

        ' This only drops the local alias; the request still holds its Cash and denominations.
        cashWork = Nothing
        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "CollectAll-Start") 'LOGGING
        Try
            ' exclusionProcessing(False) runs as soon as the request is dispatched, not when it
            ' completes. If dispatch throws, it is skipped.
            Me.clsLantaFenService.CollectOperationAsync(eReq)
            exclusionProcessing(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'for Rcw of surplus
    Private Sub SurRCWEXITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SurRCWEXITToolStripMenuItem.Click
        CollectSurplus(FCC_REQ_COLLECTION_TO_EXIT)
    End Sub

    'for Rcw of surplus
    Private Sub SurRCWCOFBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SurRCWCOFBToolStripMenuItem.Click
        CollectSurplus(FCC_REQ_COLLECTION_TO_CST)
    End Sub

    'for Rcw of surplus
    Private Sub CollectSurplus(ByVal opt As Integer)
        ' Builds a partial collection whose per-denomination piece counts are read from the XML
        ' file COLLECT_LISTFILE_NAME. Every face value in the fixed list is sent, even those the
        ' file does not mention.
        Dim eReq As New WebReference1.CollectRequestType
        Dim collectClasses() As CollectClass
        Dim denoList As New List(Of WebReference1.DenominationType)
        Dim objStream As FileStream
        Dim fv() As String = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000"}
        Dim denom As WebReference1.DenominationType
        Dim i As Integer
        Dim j As Integer
        Dim serializer As System.Xml.Serialization.XmlSerializer

        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.CollectOptionType()
        eReq.Option.type = opt 'FCC_REQ_COLLECTION_TO_EXIT or FCC_REQ_COLLECTION_TO_CST

        eReq.Partial = New WebReference1.CollectPartialType()
        eReq.Partial.type = COLLECT_PRTL_TYPE_CASH

        eReq.Cash = New WebReference1.CashType()
        eReq.Cash.type = FCC_REQ_COLLECTION_CASH_INFO

        'read CollectClass from XML file.
        objStream = New FileStream(COLLECT_LISTFILE_NAME, FileMode.Open)
        ' The stream is opened before this Try, so an error while opening it is not caught here.
        ' Finally closes the stream whether deserialization succeeds or fails, and a
        ' deserialization error returns before any request is sent.
        Try
            ' The file's root must be an array of CollectClass for deserialization to succeed.
            serializer = New System.Xml.Serialization.XmlSerializer(GetType(CollectClass()))
            collectClasses = CType(serializer.Deserialize(objStream), CollectClass())
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        Finally
            objStream.Close()
        End Try

        For i = 0 To fv.GetLength(0) - 1
            denom = New WebReference1.DenominationType
            denom.cc = "EUR"
            denom.fv = fv(i)
            If (500 <= Integer.Parse(fv(i))) Then
                denom.devid = DEVID_RBW100
            Else
                denom.devid = DEVID_RCW100
            End If
            denom.Status = 0

            ' Set found the value number.
            denom.Piece = 0
            ' Matching compares strings exactly, so the file must use the same text as fv; "020"
            ' would not match "20". Face values missing from the file keep Piece 0, and if the
            ' file lists one Fv twice, the last entry wins. For example, a file holding only Fv
            ' "20" with Piece 5 gives 5 pieces for 20 and 0 for every other value.
            For j = 0 To collectClasses.GetLength(0) - 1
                If (fv(i) = collectClasses(j).Fv) Then
                    denom.Piece = collectClasses(j).Piece
                End If
            Next

            denoList.Add(denom)
        Next

        If Not IsNothing(denoList) Then
            ' The resulting array has one entry per fixed face value, in the same ascending order
            ' as fv.
            eReq.Cash.Denomination = denoList.ToArray()
        End If

        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "CollectSurplus-Start") 'LOGGING
        Try
            Me.clsLantaFenService.CollectOperationAsync(eReq)
            ' As in CollectAll, the form's exclusion state is set right after dispatch, and the
            ' outcome is handled by the shared completion handler.
            exclusionProcessing(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    'for Confirm Verification
    Private Sub CollectVerificationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollectVerificationToolStripMenuItem.Click
        ' Requests a collection to the cassette with verification required. Only the cash info
        ' type is set, with no denomination list, Mix or Partial setting.
        Dim eReq As New WebReference1.CollectRequestType
        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.CollectOptionType()
        eReq.Option.type = FCC_REQ_COLLECTION_TO_CST
        eReq.RequireVerification = New WebReference1.RequireVerificationType()
        eReq.RequireVerification.type = 1
        eReq.Cash = New WebReference1.CashType()
        eReq.Cash.type = FCC_REQ_COLLECTION_CASH_INFO

        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "CollectVerification-Start") 'LOGGING
        Try
            Me.clsLantaFenService.CollectOperationAsync(eReq)
            exclusionProcessing(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three collect commands. FCC_INVENTORY_ERROR is accepted like success and leads
    ''' to ClearInput; other codes show a message and leave the input as it is.
    ''' </summary>
    Private Sub clsLantaFenService_CollectOperationCompleted(ByVal sender As Object, ByVal e As POSSimple.WebReference1.CollectOperationCompletedEventArgs) Handles clsLantaFenService.CollectOperationCompleted
        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "Collect-End") 'LOGGING
        If Not IsNothing(e.Error) Then
            Console.WriteLine("Communication Error. " & e.Error.ToString)
            Return
        End If
        If e.Result.result <> FCC_SUCCESS And e.Result.result <> FCC_INVENTORY_ERROR Then
            MsgBox("Collect failed. " + e.Result.result)
            Return
        End If

        ClearInput()
    End Sub

    'for cancel IFR and cancel replenishment
    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        ' Resets with a blocking call. repFC_state is cleared before the call, and ClearInput sits
        ' after the Try, so input is cleared on success, on a failure code and after an exception
        ' alike.
        Dim eReset As New WebReference1.ResetRequestType
        Dim eResReset As WebReference1.ResetResponseType

        With eReset
            .Id = Now
            .SeqNo = GetSequenceNumber()
        End With

        Try
            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "Reset-Start") 'LOGGING
            repFC_state = False
            eResReset = Me.clsLantaFenService.ResetOperation(eReset)

            ' "Reset-End" is logged only on success; a failure code is shown to the user instead.
            If eResReset.result = FCC_SUCCESS Then
                appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "Reset-End") 'LOGGING
            Else
                MsgBox("Reset could not be achieved. " & eResReset.result)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ClearInput()
    End Sub

    ''' <summary>
    ''' On an asynchronous reset result, a non-success code opens frmRecovery2 and leaves
    ''' btnBeginDeposit as it is; only success re-enables deposits. Communication errors go only to
    ''' the console.
    ''' </summary>
    Private Sub clsLantaFenService_ResetOperationCompleted(ByVal sender As Object, ByVal e As POSSimple.WebReference1.ResetOperationCompletedEventArgs) Handles clsLantaFenService.ResetOperationCompleted
        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "Reset-End") 'LOGGING
        If Not IsNothing(e.Error) Then
            Console.WriteLine("Communication Error. " & e.Error.ToString)
            Return
        End If
        If e.Result.result <> FCC_SUCCESS Then
            frmRecovery2.Show()
            Return
        End If
        btnBeginDeposit.Enabled = True
    End Sub

    ''' <summary>
    ''' The second service client's reset completion is only logged to appTrace2, with no checks on
    ''' error or result.
    ''' </summary>
    Private Sub clsLantaFenService2_ResetOperationCompleted(ByVal sender As Object, ByVal e As POSSimple.WebReference1.ResetOperationCompletedEventArgs) Handles clsLantaFenService2.ResetOperationCompleted
        appTrace2.TraceEvent(Diagnostics.TraceEventType.Information, 1, "Reset-End") 'LOGGING
    End Sub

    'for TurnOff
    Private Sub TurnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TurnOffToolStripMenuItem.Click
        PowerControlOperation(0, "Turn Off")
    End Sub

    'for Reboot
    Private Sub RebootToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RebootToolStripMenuItem.Click
        PowerControlOperation(1, "Reboot")
    End Sub

    ''' <summary>
    ''' type is passed straight through as the power option: the menu handlers send 0 for Turn Off
    ''' and 1 for Reboot. The call blocks until the service answers.
    ''' </summary>
    Private Sub PowerControlOperation(ByVal type As Integer, ByVal operationName As String)
        Dim eReq As New WebReference1.PowerControlRequestType
        Dim eRes As WebReference1.PowerControlResponseType
        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.PowerControlOptionType()
        eReq.Option.type = type

        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, operationName) 'LOGGING
        Try
            eRes = Me.clsLantaFenService.PowerControlOperation(eReq)

            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, operationName & "-End") 'LOGGING
            If eRes.result = FCC_SUCCESS Then
                ' Only type 0 adds a second prompt that reuses the operation name, giving "Please
                ' Turn Off POS." for the Turn Off item.
                If type = 0 Then
                    MsgBox(operationName & " succeeded. " & vbNewLine & "Please " & operationName & " POS.")
                Else
                    MsgBox(operationName & " succeeded.")
                End If
            Else
                MsgBox(operationName & " could not be achieved. " & eRes.result)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'for Unlock unit(FB)
    Private Sub UnlockUnitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockToolStripMenuItem.Click
        UnlockUnit(DEVID_RBW100)
    End Sub

    'for Unlock unit(RCW)
    Private Sub UnlockUnitRCWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockRCWToolStripMenuItem.Click
        UnlockUnit(DEVID_RCW100)
    End Sub

    ''' <summary>
    ''' Unlocks the unit whose device id is passed as the option type, with a blocking call.
    ''' Failures are only reported; form state is not touched.
    ''' </summary>
    Private Sub UnlockUnit(ByVal device As Integer)
        Dim eReq As New WebReference1.UnLockUnitRequestType
        Dim eRes As WebReference1.UnLockUnitResponseType
        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.UnLockUnitOptionType()
        eReq.Option.type = device

        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "UnlockUnit-Start") 'LOGGING
        Try
            eRes = Me.clsLantaFenService.UnLockUnitOperation(eReq)

            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "UnlockUnit-End") 'LOGGING
            If eRes.result <> FCC_SUCCESS Then
                MsgBox("UnlockUnit failed. " + eRes.result)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'for Lock unit(FB)
    Private Sub LockUnitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockToolStripMenuItem.Click
        LockUnit(DEVID_RBW100)
    End Sub

    'for Lock unit(RCW)
    Private Sub LockUnitRCWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockRCWToolStripMenuItem.Click
        LockUnit(DEVID_RCW100)
    End Sub

    ''' <summary>
    ''' Blocking counterpart of the asynchronous lock used by the IFR cancel. It reports failure
    ''' itself and, unlike that path, neither calls ClearInput nor changes repFC_state.
    ''' </summary>
    Private Sub LockUnit(ByVal device As Integer)
        Dim eReq As New WebReference1.LockUnitRequestType
        Dim eRes As WebReference1.LockUnitResponseType
        eReq.Id = 1
        eReq.SeqNo = GetSequenceNumber()
        eReq.Option = New WebReference1.LockUnitOptionType()
        eReq.Option.type = device

        appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "LockUnit-Start") 'LOGGING
        Try
            eRes = Me.clsLantaFenService.LockUnitOperation(eReq)

            appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "LockUnit-End") 'LOGGING
            If eRes.result <> FCC_SUCCESS Then
                MsgBox("LockUnit failed. " + eRes.result)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Callable from any thread. Off the UI thread it re-enters itself through Invoke, which waits
    ''' until the UI thread has run it. On the UI thread it updates the text and then recalculates
    ''' the change through CalcChange.
    ''' </summary>
    Public Sub SetDeposit(ByVal text As String)
        If txtDeposit.InvokeRequired Then
            Dim d As New SetDepositCallback(AddressOf SetDeposit)
            Me.Invoke(d, New Object() {(text)})
        Else
            txtDeposit.Text = text
            CalcChange()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Invoke pattern, with txtDeposit as the thread check, to write one status box
    ''' chosen by devid.
    ''' </summary>
    Public Sub SetStatus(ByVal devid As Integer, ByVal text As String)
        If txtDeposit.InvokeRequired Then
            Dim d As New SetStatusCallback(AddressOf SetStatus)
            Me.Invoke(d, New Object() {(devid), (text)})
        Else
            ' devid is 1-based: devid = 1 writes txtStatus(0).
            txtStatus(devid - 1).Text = text
        End If
    End Sub

    Private Sub txtJournal_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJournal.GotFocus
        ' Whenever the journal receives focus it passes focus on to txtNumber, so keyboard input
        ' never stays in the journal.
        txtNumber.Focus()
    End Sub

    ''' <summary>
    ''' Starts cassette replenishment on the UI thread. An exclusive-access error is retried after a
    ''' one-second Sleep that blocks the UI. Counting attempts: a result that stays exclusive raises
    ''' the counter to 1, 2 and 3, and the fourth call then gives up, so there are at most four
    ''' calls and three seconds of waiting.
    ''' </summary>
    Public Sub StartReplenishmentFromCassette()
        If Me.InvokeRequired Then
            Dim d As New StartReplenishmentFromCassetteCallback(AddressOf StartReplenishmentFromCassette)
            Me.Invoke(d)
        Else
            Dim sReqRepleCash As New WebReference1.StartReplenishmentFromCassetteRequestType
            Dim sResRepleCash As WebReference1.StartReplenishmentFromCassetteResponseType
            Dim ExclusiveErrorCount As Integer = 0

            sReqRepleCash.Id = 1
            ' The sequence number is taken once, so every retry in the loop resends the same
            ' SeqNo.
            sReqRepleCash.SeqNo = GetSequenceNumber()

            Try
                Do
                    appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "StartReplenishmentFromCassette-Start") 'LOGGING

                    ' The flag is cleared again before each attempt, so it is false whether the
                    ' start succeeds or fails.
                    repFC_state = False

                    sResRepleCash = Me.clsLantaFenService.StartReplenishmentFromCassetteOperation(sReqRepleCash)

                    appTrace1.TraceEvent(Diagnostics.TraceEventType.Information, 1, "StartReplenishmentFromCassette-End") 'LOGGING
                    If sResRepleCash.result = FCC_SUCCESS Then
                        ' On success the header is printed and the menus switch so that only the
                        ' IFR end item is enabled, which routes the next step to
                        ' IFREndToolStripMenuItem_Click.
                        printer.PrintRepFCHeader()
                        'change CancelIFR menu to IFREnd menu
                        IFREndToolStripMenuItem.Enabled = True
                        IFRCancelToolStripMenuItem.Enabled = False
                        'txtGuidance
                        txtGuidance.Text = "IF Processing Replenishment"
                        Exit Do
                    ElseIf sResRepleCash.result = FCC_EXCLUSIVE_ERROR Then
                        If ExclusiveErrorCount < 3 Then
                            System.Threading.Thread.Sleep(1000)
                            ExclusiveErrorCount = ExclusiveErrorCount + 1
                        Else

                            MsgBox("Start IF Replenishment failed. " & sResRepleCash.result)
                            Exit Do
                        End If
                    Else
                        ' Any result other than success or the exclusive error ends the loop at
                        ' once, with no retry.
                        MsgBox("Start IF Replenishment failed. " & sResRepleCash.result)
                        Exit Do
                    End If
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub
End Class
