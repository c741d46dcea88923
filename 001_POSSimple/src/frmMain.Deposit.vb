' Runs a sale on a cash-changer web service: a cash-in is started, the sale is fixed so change is
' paid out, and either stage can be cancelled; manual tender entries can be added, and menu items
' handle replenishment from the entrance and a unit unlock. Most operations follow the same
' pattern: a click builds a request with Id and a fresh GetSequenceNumber, starts an *Async call
' on clsLantaFenService (or clsLantaFenService2), and the matching Completed handler checks
' e.Error and then result against FCC_SUCCESS before printing, enabling controls or calling
' ClearInput. Button Enabled states double as mode flags: btnFixSales.Enabled tells Cancel which
' stage is active, and btnBeginDeposit.Enabled gates replenishment. Shared state across handlers
' includes currentManualAmount, currencyManualDetailList, the cancelled flag set by a change
' cancel and read by the change completion, and repFC_state. All money values are integers in
' hundredths of a euro.
Imports VB = Microsoft.VisualBasic
Imports System
Imports POSSimple.WebReference1
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Button group:Deposit"
#Region " BeginDeposit "
    ''' <summary>
    ''' Nothing here enables the transaction controls; that happens only when the service reports
    ''' success in clsLantaFenService_StartCashinOperationCompleted, so the Fix Sales and Cancel
    ''' buttons cannot be used before the cash-in is confirmed.
    ''' </summary>
    Private Sub btnBeginDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeginDeposit.Click
        Dim CI As New StartCashinRequestType        'Define Authentication Args

        CI.Id = 1                                   'Id
        CI.SeqNo = GetSequenceNumber()              'SeqNo

        Try
            'It starts the cashin.
            appTrace1.TraceEvent(TraceEventType.Information, 1, "Cashin-Start")
            ' The call returns immediately. If it throws, the next two steps are skipped, so the
            ' Begin button is not grayed out and no receipt header is printed; the header is
            ' otherwise printed before the service has accepted the cash-in.
            clsLantaFenService.StartCashinOperationAsync(CI)     'It starts the cashin.
            exclusionProcessing(False)               'Deposit Begin button to be grayed out. 2007.08.02
            printer.PrintHeader()                               'Print Header.

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub clsLantaFenService_StartCashinOperationCompleted(ByVal sender As Object, ByVal e As WebReference1.StartCashinOperationCompletedEventArgs) Handles clsLantaFenService.StartCashinOperationCompleted
        'It end the cashin.
        appTrace1.TraceEvent(TraceEventType.Information, 1, "Cashin-End")
        ' A communication error or non-success result resets the screen with ClearInput and leaves
        ' the transaction controls disabled.
        If Not IsNothing(e.Error) Then
            MsgBox("Communication Error. " + e.Error.Message)
            ClearInput()
            Exit Sub
        End If
        If e.Result.result <> FCC_SUCCESS Then
            MsgBox("Start Cashin failed. " + e.Result.result)
            ClearInput()
            Exit Sub
        End If
        ' Manual totals start from zero for each cash-in, because btnManualSet_Click adds every
        ' submission onto currentManualAmount and the list.
        currentManualAmount = 0                     'Integrate a manual input.
        currencyManualDetailList.Clear()            'Integrate a manual input.
        operateManualInputArea(False, True)         'Before taking a cashin, The manual input is not displayed.
        btnReturnDeposit.Enabled = True             'Cancel button is usable.
        btnFixSales.Enabled = True                  'Fix Sales button is usable.
        btnManualSet.Enabled = True                 'Manual set button is usable.
        txtNumber.Enabled = True
        txtAmount.Enabled = True
        txtCount.Enabled = True
        Me.Refresh()                                'Screen of after taking a cashin is refreshed.
        txtNumber.Focus()                           'Focus is received for a number field.
    End Sub
#End Region

#Region " Fix Sales "
    ''' <summary>
    ''' Disabling btnFixSales also switches btnReturnDeposit_Click to the change-cancel path. The
    ''' number, amount and count fields are locked while the change runs.
    ''' </summary>
    Private Sub btnFixSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFixSales.Click
        btnFixSales.Enabled = False                 'Fix Sales button is grayed out. 
        txtNumber.Enabled = False
        txtAmount.Enabled = False
        txtCount.Enabled = False
        StartChangeAsync()
    End Sub

    ''' <summary>
    ''' Converts txtTotal to hundredths. Example: "12.5" becomes 12.5, is formatted as "12.50", and
    ''' 12.50 × 100 = 1250 is sent. A non-numeric total sends an amount of 0. Unlike the other
    ''' requests, Id is taken from the current time rather than 1.
    ''' </summary>
    Private Sub StartChangeAsync()

        Dim CG As New ChangeRequestType     'Define Authentication Args
        With CG
            .Id = Now                       'Id
            .SeqNo = GetSequenceNumber()    'SeqNo

            If IsNumeric(txtTotal.Text) Then
                .Amount = CLng(VB.Format(CDbl(txtTotal.Text), "##0.#0") * 100)     'Amount Sent 
            Else
                .Amount = "0"
            End If

        End With

        appTrace1.TraceEvent(TraceEventType.Information, 1, "Change-Start")
        Try
            ' 100 × 60 × 1000 = 6,000,000 ms, i.e. 100 minutes. It is set on the shared proxy
            ' object, not per call, so later calls through clsLantaFenService are made with this
            ' value too.
            clsLantaFenService.Timeout = 100 * 60 * 1000
            clsLantaFenService.ChangeOperationAsync(CG)             'It, the change is.

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Branch order matters. A communication error is checked first, then success, then cancel
    ''' (reported by the service or flagged locally by CancelChangeOperation), then shortage,
    ''' inventory or machine errors, and finally any other failure. Because success is tested before
    ''' the cancelled flag, a successful change prints the normal footer even if a cancel was
    ''' requested. After any branch, the cancelled flag and the manual totals are reset.
    ''' </summary>
    Private Sub clsLantaFenService_ChangeOperationCompleted(ByVal sender As Object, ByVal e As WebReference1.ChangeOperationCompletedEventArgs) Handles clsLantaFenService.ChangeOperationCompleted
        'It, the change is.
        appTrace1.TraceEvent(TraceEventType.Information, 1, "Change-End")

        If Not IsNothing(e.Error) Then
            MsgBox("Communication Error. " + e.Error.Message)
            ' Only Cancel is re-enabled; ClearInput is not called, so the transaction remains on
            ' screen.
            btnReturnDeposit.Enabled = True
        ElseIf e.Result.result = FCC_SUCCESS Then
            'change complete
            printer.PrintFooter(True, 0)
            ClearInput()
        ElseIf e.Result.result = FCC_CANCEL Or cancelled = True Then
            printer.PrintCancelCashin(e.Result.Cash)
            ClearInput()
        ElseIf e.Result.result = FCC_SHORTAGE Or _
               e.Result.result = FCC_INVENTORY_ERROR Or _
               e.Result.result = FCC_MACHINE_ERROR Then
            'change complete
            Dim wkDispVal As String = ""
            Dim wkUnpaidChange As Integer
            Dim wkInPayValue As Integer
            Dim wkDispPayStr As String
            Dim wkPayValue As Integer


            wkInPayValue = 0
            wkDispPayStr = ""
            wkPayValue = 0


            ' Cash(0) is treated as inserted cash plus ManualDeposit, and Cash(1) as dispensed
            ' cash, with 0 passed as its manual part. Both totals are added onto the zeroed ByRef
            ' counters.
            wkDispVal = Me.getDetailDenom(e.Result.Cash(0).Denomination, wkInPayValue, e.Result.ManualDeposit)
            wkDispPayStr = Me.getDetailDenom(e.Result.Cash(1).Denomination, wkPayValue, 0)

            ' Worked example: 2000 inserted (including manual), sale Amount 1250, and 500
            ' dispensed gives 2000 − 1250 − 500 = 250, so the message asks for 2.50 to be paid at
            ' the desk. A zero or negative value shows no message, but it is still passed to
            ' PrintFooter.
            wkUnpaidChange = ((wkInPayValue) - (e.Result.Amount)) - wkPayValue


            If wkUnpaidChange > 0 Then
                'change Shortage/Inventory Error/Machine Error
                MsgBox("Cash Changer could not pay changes because of insufficient inventory." & vbCrLf & _
                               "Inserted Amount is " & wkDispVal & vbCrLf & _
                               "Dispensed Amount is " & wkDispPayStr & vbCrLf & _
                               "Take change " & VB.Format(wkUnpaidChange / 100, "##0.#0") & " at the customer desk.")
            End If

            printer.PrintFooter(False, wkUnpaidChange)
            ClearInput()
        Else
            MsgBox("Change Operation failed. " + e.Result.result)
            btnReturnDeposit.Enabled = True
        End If

        cancelled = False                                           'change the state.

        currentManualAmount = 0                         'Integrate a manual input.
        currencyManualDetailList.Clear()                'Integrate a manual input.
        operateManualInputArea(True, False)             'Operate a manual input area.

    End Sub


    ''' <summary>
    ''' Sums fv × Piece of each denomination, plus manual, into amount. Since amount is ByRef and
    ''' added to, callers must pass a counter set to 0. manual is parsed as an integer in
    ''' hundredths. Example: one entry with fv 500 and Piece 2, and manual "300", adds 1000 + 300 =
    ''' 1300 and returns lines "  5.00Euro 2 Pieces, " and "  Manual Input 3.00Euro, ". With no
    ''' denominations and no manual amount, it returns "Nothing".
    ''' </summary>
    Private Function getDetailDenom(ByRef dnm As DenominationType(), ByRef amount As Integer, ByVal manual As String) As String

        Dim wkDetail As String = ""
        Dim wkIdx As Integer

        If Not IsNothing(dnm) Or Integer.Parse(manual) > 0 Then

            If Not IsNothing(dnm) Then
                For wkIdx = 0 To dnm.Length - 1
                    amount += dnm(wkIdx).fv * dnm(wkIdx).Piece

                    wkDetail += vbCrLf & _
                             "  " & VB.Format(dnm(wkIdx).fv / 100, "##0.#0") & "Euro " & _
                             dnm(wkIdx).Piece & " Pieces, "
                Next
            End If

            If Integer.Parse(manual) > 0 Then
                amount += Integer.Parse(manual)

                wkDetail += vbCrLf & _
                            "  Manual Input " & VB.Format(manual / 100, "##0.#0") & "Euro, "
            End If
        Else
            wkDetail = "Nothing"
        End If

        getDetailDenom = wkDetail

    End Function

#End Region

#Region " Cancel "
    ''' <summary>
    ''' btnFixSales.Enabled is True only between a confirmed cash-in and the Fix Sales click, so it
    ''' selects a cash-in cancel; otherwise a change is running and it is cancelled instead. Manual
    ''' totals are cleared here only for the cash-in case, because the change completion clears them
    ''' itself.
    ''' </summary>
    Private Sub btnReturnDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturnDeposit.Click
        btnReturnDeposit.Enabled = False            'Button to cancel is invalid.
        If btnFixSales.Enabled = True Then
            btnFixSales.Enabled = False             'Fix Sales button is invalid.
            txtNumber.Enabled = False
            txtAmount.Enabled = False
            txtCount.Enabled = False

            currentManualAmount = 0                 'Integrate a manual input.
            currencyManualDetailList.Clear()        'Integrate a manual input.
            operateManualInputArea(True, False)     'Operate a manual input area.

            CancelCashIn()
        Else
            CancelChangeOperation()
        End If
    End Sub

    ''' <summary>
    ''' The outcome is handled in clsLantaFenService_CashinCancelOperationCompleted.
    ''' </summary>
    Private Sub CancelCashIn()
        Dim CI As New CashinCancelRequestType       'Define Authentication Args

        CI.Id = 1                                   'Id
        CI.SeqNo = GetSequenceNumber()              'SeqNo

        appTrace1.TraceEvent(TraceEventType.Information, 1, "CancelCashIn-Start")
        Try
            clsLantaFenService.CashinCancelOperationAsync(CI)  'It starts the cancel of a cashin.
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A communication error is only written to the console. The screen is not cleared, and Cancel
    ''' stays disabled from the click.
    ''' </summary>
    Private Sub clsLantaFenService_CashinCancelOperationCompleted(ByVal sender As Object, ByVal e As WebReference1.CashinCancelOperationCompletedEventArgs) Handles clsLantaFenService.CashinCancelOperationCompleted
        appTrace1.TraceEvent(TraceEventType.Information, 1, "CancelCashIn-End")
        If Not IsNothing(e.Error) Then
            Console.WriteLine("Communication Error. " + e.Error.ToString)
            Exit Sub
        End If

        ' FCC_SHORTAGE_CANCEL counts as a completed cancel, and the returned cash is printed.
        If e.Result.result = FCC_SUCCESS Or _
           e.Result.result = FCC_SHORTAGE_CANCEL Then
            printer.PrintCancelCashin(e.Result.Cash)
        Else
            MsgBox("Cancel Cashin failed. " + e.Result.result)
            Exit Sub
        End If
        txtGuidance.Text = ""
        ClearInput()
    End Sub

    ''' <summary>
    ''' Unlike the cash-in cancel, this call is synchronous and blocks the form until the service
    ''' replies. Success only sets cancelled; the pending ChangeOperationCompleted then prints the
    ''' cancel receipt and clears the screen.
    ''' </summary>
    Private Sub CancelChangeOperation()
        Dim changeCancelReq As New ChangeCancelRequestType      'Define Authentication Args
        Dim changeCancelRes As ChangeCancelResponseType  'Define Authentication Args
        With changeCancelReq
            .Id = 1                                 'Id
            .SeqNo = GetSequenceNumber()            'SeqNo
        End With
        Try
            appTrace1.TraceEvent(TraceEventType.Information, 1, "ChangeCancel-Start")
            changeCancelRes = clsLantaFenService.ChangeCancelOperation(changeCancelReq)
            appTrace1.TraceEvent(TraceEventType.Information, 1, "ChangeCancel-End")

            If changeCancelRes.result = FCC_SUCCESS Then
                cancelled = True
            Else
                MsgBox("Change Cancel could not be achieved. " + changeCancelRes.result)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#End Region

#Region "Manual Input"
    ''' <summary>
    ''' These hold the amount added by the latest manual submission and the list length before it,
    ''' so a failed update can be undone.
    ''' </summary>
    Private manualRollbackAmount As Long
    Private manualRollbackCount As Integer

    ''' <summary>
    ''' Example: with 2 entries before a submission that added 3 (count 5) and 7550, it removes
    ''' entries 2 to 4 and subtracts 7550. If nothing was appended, nothing is subtracted. The
    ''' amount is zeroed, so a repeat call subtracts nothing.
    ''' </summary>
    Private Sub RollbackManualInput()
        If currencyManualDetailList.Count > manualRollbackCount Then
            currentManualAmount -= manualRollbackAmount
            currencyManualDetailList.RemoveRange(manualRollbackCount, currencyManualDetailList.Count - manualRollbackCount)
        End If
        manualRollbackAmount = 0
    End Sub

    Private Sub btnManualSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManualSet.Click
        Dim clsUpdateManualDepositTotalRequestType As New UpdateManualDepositTotalRequestType         'Definition of authentication phase argument
        Dim wkAmount As Long
        Dim pieceCount As Integer
        Dim otherAmount As Double
        Dim IX As Integer

        Dim InType As CurrencyType = Nothing


        ' Fields 0 to 14 must parse as Integer piece counts, and later fields as Double amounts.
        ' The loop stops at the first bad field.
        For IX = 0 To txtManual.Length - 1
            If IX <= 14 Then
                If Not Integer.TryParse(txtManual(IX).Text, pieceCount) Then
                    Exit For
                End If
            Else
                If Not Double.TryParse(txtManual(IX).Text, otherAmount) Then
                    Exit For
                End If
            End If
        Next

        ' A loop that completes leaves IX equal to txtManual.Length, so any other value is the
        ' index of the field that failed.
        If IX <> txtManual.Length Then
            MsgBox("Please confirm Manual Input Area")
            txtManual(IX).Focus()
            Exit Sub
        End If

        ' The list length is saved before appending, for RollbackManualInput.
        manualRollbackCount = currencyManualDetailList.Count
        'Change Input to Data Corresponds to the note
        For IX = 0 To txtMNoteLabelObjArray.GetLength(0) - 1
            If txtMNoteValueObjArray(IX).Text <> 0 Then
                InType = New CurrencyType
                InType.type = CURRENCY_TYPE_NOTE
                InType.cc = "EUR"
                InType.fv = Double.Parse(txtMNoteLabelObjArray(IX).Text) * 100
                InType.piece = txtMNoteValueObjArray(IX).Text

                wkAmount += Double.Parse(txtMNoteLabelObjArray(IX).Text) * Double.Parse(txtMNoteValueObjArray(IX).Text) * 100
                currencyManualDetailList.Add(InType)

            End If
        Next IX


        For IX = 0 To txtMCoinLabelObjArray.GetLength(0) - 1
            If txtMCoinValueObjArray(IX).Text <> 0 Then
                InType = New CurrencyType
                InType.type = CURRENCY_TYPE_COIN
                InType.cc = "EUR"
                InType.fv = Double.Parse(txtMCoinLabelObjArray(IX).Text) * 100
                InType.piece = txtMCoinValueObjArray(IX).Text

                wkAmount += Double.Parse(txtMCoinLabelObjArray(IX).Text) * Double.Parse(txtMCoinValueObjArray(IX).Text) * 100
                currencyManualDetailList.Add(InType)

            End If
        Next IX


        ' Index 0 is credit, 1 is check, 2 is coupon, and any higher index is other. Each entry is
        ' one piece whose fv is the amount entered; "15.50" gives 1550.
        For IX = 0 To txtMOtherValueObjArray.GetLength(0) - 1
            If txtMOtherValueObjArray(IX).Text <> 0 Then
                InType = New CurrencyType

                Select Case IX
                    Case 0
                        InType.type = CURRENCY_TYPE_CREDIT
                    Case 1
                        InType.type = CURRENCY_TYPE_CHECK
                    Case 2
                        InType.type = CURRENCY_TYPE_COUPON
                    Case Else
                        InType.type = CURRENCY_TYPE_OTHER
                End Select

                InType.cc = "EUR"
                InType.fv = txtMOtherValueObjArray(IX).Text * 100
                InType.piece = 1

                wkAmount += txtMOtherValueObjArray(IX).Text * 100
                currencyManualDetailList.Add(InType)

            End If
        Next IX

        ' With no nonzero entries, no request is sent. The request carries the cumulative manual
        ' total and the whole accumulated list, not just this submission. Example: 6000 earlier
        ' and 1550 now sends Amount 7550 with all entries.
        If currencyManualDetailList.Count > 0 Then

            clsUpdateManualDepositTotalRequestType.Id = 1  'Execute button press Id.
            clsUpdateManualDepositTotalRequestType.SeqNo = GetSequenceNumber()  'Execute button press SeqNo
            currentManualAmount += wkAmount
            manualRollbackAmount = wkAmount
            clsUpdateManualDepositTotalRequestType.Amount = currentManualAmount
            clsUpdateManualDepositTotalRequestType.DepositCurrency = currencyManualDetailList.ToArray(GetType(CurrencyType))

            Try
                appTrace2.TraceEvent(TraceEventType.Information, 1, "UpdateManualDepositTotalRequest-Start")
                ' This is sent through the second proxy, clsLantaFenService2, and traced on
                ' appTrace2. The input area is changed before the reply arrives.
                clsLantaFenService2.UpdateManualDepositTotalOperationAsync(clsUpdateManualDepositTotalRequestType)    'UpdateManualDepositTotalOperation method begin.
                operateManualInputArea(False, False)
            Catch ex As Exception
                ' If the call throws, the totals just added are removed again.
                RollbackManualInput()
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' On an error or failed result, the totals are rolled back. The input area is then left as
    ''' btnManualSet_Click set it, because operateManualInputArea(True, True) runs only on success.
    ''' </summary>
    Private Sub clsLantaFenService2_UpdateManualDepositTotalOperationCompleted(ByVal sender As Object, ByVal e As WebReference1.UpdateManualDepositTotalOperationCompletedEventArgs) Handles clsLantaFenService2.UpdateManualDepositTotalOperationCompleted
        appTrace2.TraceEvent(TraceEventType.Information, 1, "UpdateManualDepositTotalRequest-End")

        If Not IsNothing(e.Error) Then
            RollbackManualInput()
            Console.WriteLine("Communication Error. " + e.Error.ToString)
            Exit Sub
        End If

        If e.Result.result <> FCC_SUCCESS Then
            RollbackManualInput()
            MsgBox("Manual Cashin failed. " + e.Result.result)
            Exit Sub
        End If

        operateManualInputArea(True, True)                    'Operate a manual input area.
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control, or to the previous one when Shift is held.
    ''' </summary>
    Private Sub txtManual_Keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim forward As Boolean

        ' Return the status of the SHIFT key.  
        forward = Not (e.Modifiers = Keys.Shift)

        ' If the user presses ENTER.  
        If e.KeyCode = Keys.Enter Then
            ' Move to the next or previous control.  
            Me.SelectNextControl(Me.ActiveControl, forward, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Digit keys are blocked once the box being typed in (Me.ActiveControl) already holds 3
    ''' characters for count fields 0 to 14 (at most 999 pieces), or 6 characters for amount fields.
    ''' Non-digit keys are not filtered here; btnManualSet_Click rejects what does not parse.
    ''' </summary>
    Private Sub txtManual_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' This event occurs after the KeyDown event and before the KeyUp event.  
        Dim idx As Integer

        idx = getTxtManualIndex(sender, txtManual)

        If e.KeyChar >= "0"c And e.KeyChar <= "9"c Then
            If idx <= 14 Then
                If VB.Len(Me.ActiveControl.Text) >= 3 Then
                    e.Handled = True
                End If
            Else
                If VB.Len(Me.ActiveControl.Text) >= 6 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalizes a field on leaving it. For counts, "007" becomes "7". A decimal such as "2.6"
    ''' fails Integer.TryParse, but the Double path rounds it with CInt to "3" ("2.5" gives "2").
    ''' Amount fields are reformatted, so 1234.5 becomes "1,234.50".
    ''' </summary>
    Private Sub txtManual_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dValue As Double
        Dim iValue As Integer
        Dim iIdx As Integer
        iIdx = getTxtManualIndex(sender, txtManual)

        If iIdx <= 14 Then
            If Integer.TryParse(txtManual(iIdx).Text, iValue) Then
                txtManual(iIdx).Text = iValue
            End If

            If Double.TryParse(txtManual(iIdx).Text, dValue) Then
                txtManual(iIdx).Text = CInt(dValue)
            End If
        Else
            If Double.TryParse(txtManual(iIdx).Text, dValue) Then
                txtManual(iIdx).Text = VB.Format(dValue, "#,##0.00")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the position of sender in the array, or -1 if it is not there.
    ''' </summary>
    Private Function getTxtManualIndex(ByVal sender As Object, ByVal txtManual() As TextBox) As Integer
        Dim ix As Integer
        Dim idx As Integer = -1

        For ix = 0 To txtManual.Length - 1
            If txtManual(ix).Equals(sender) Then
                idx = ix
                Exit For
            End If
        Next
        getTxtManualIndex = idx
    End Function

#End Region

#Region "Menu"

#Region "Replenish(from entrance)"
    ''' <summary>
    ''' Replenishment from Entrance
    ''' </summary>
    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        ' A disabled Begin button is treated as a transaction in progress. The header is printed
        ' and the transaction controls are disabled before the synchronous request. On a failed
        ' result, ClearInput restores the screen; an exception only shows a message and leaves the
        ' replenishment UI in place.
        Dim clsStartReplenishmentFromEntranceRequest As New StartReplenishmentFromEntranceRequestType              'Definition of authentication phase argument
        Dim clsStartReplenishmentFromEntranceResponse As StartReplenishmentFromEntranceResponseType

        'Controll just when MODE is any Outflow/Inflow mode.
        If btnBeginDeposit.Enabled = False Then
            MsgBox("Please finish the current transaction first.")
            Exit Sub
        End If

        printer.PrintRepFEHeader()
        'Operated after a transaction was finished.
        exclusionProcessing(False)
        EndToolStripMenuItem.Enabled = True
        CancelToolStripMenuItem.Enabled = True
        txtGuidance.Text = "Processing Replenishment From Entrance "

        clsStartReplenishmentFromEntranceRequest.Id = 1
        clsStartReplenishmentFromEntranceRequest.SeqNo = GetSequenceNumber()  'Execute button press SeqNo

        Try
            appTrace1.TraceEvent(TraceEventType.Information, 1, "StartReplenishmentFromEntrance-Start")
            'Replenish from entrance begin.
            clsStartReplenishmentFromEntranceResponse = clsLantaFenService.StartReplenishmentFromEntranceOperation(clsStartReplenishmentFromEntranceRequest)
            appTrace1.TraceEvent(TraceEventType.Information, 1, "StartReplenishmentFromEntrance-End")

            If clsStartReplenishmentFromEntranceResponse.result <> FCC_SUCCESS Then
                MsgBox("Start Replenishment From Entrance failed. " + clsStartReplenishmentFromEntranceResponse.result)
                ClearInput()
                txtGuidance.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replenishment from EntranceReplenishment End
    ''' </summary>
    Private Sub EndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndToolStripMenuItem.Click
        ' A failed result returns before ClearInput, so the replenishment screen remains. On
        ' success, the end receipt is printed and each denomination is listed as an optional
        ' device prefix plus value and count. Example: "RBW 20.00:5". A devid that matches neither
        ' constant gets no prefix.
        Dim i As Integer
        Dim clsEndReplenishmentFromEntranceRequest As New EndReplenishmentFromEntranceRequestType              'Definition of authentication phase argument
        Dim clsEndReplenishmentFromEntranceResponse As EndReplenishmentFromEntranceResponseType
        Dim DenomInfo As String = ""
        clsEndReplenishmentFromEntranceRequest.Id = 1                                                           'Id
        clsEndReplenishmentFromEntranceRequest.SeqNo = GetSequenceNumber()                                      'SeqNo

        Try
            appTrace1.TraceEvent(TraceEventType.Information, 1, "EndReplenishmentFromEntrance-Start")
            clsEndReplenishmentFromEntranceResponse = clsLantaFenService.EndReplenishmentFromEntranceOperation(clsEndReplenishmentFromEntranceRequest)
            appTrace1.TraceEvent(TraceEventType.Information, 1, "EndReplenishmentFromEntrance-End")

            If clsEndReplenishmentFromEntranceResponse.result <> FCC_SUCCESS Then
                MsgBox("End Replenishment From Entrance failed. " + clsEndReplenishmentFromEntranceResponse.result)
                Exit Sub
            End If

            printer.PrintEndRepFE(clsEndReplenishmentFromEntranceResponse.Cash)

            If Not IsNothing(clsEndReplenishmentFromEntranceResponse.Cash.Denomination) Then
                For i = 0 To clsEndReplenishmentFromEntranceResponse.Cash.Denomination.Length - 1
                    If clsEndReplenishmentFromEntranceResponse.Cash.Denomination(i).devid = DEVID_RBW100 Then
                        DenomInfo += "RBW "
                    ElseIf clsEndReplenishmentFromEntranceResponse.Cash.Denomination(i).devid = DEVID_RCW100 Then
                        DenomInfo += "RCW "
                    End If
                    DenomInfo += VB.Format(clsEndReplenishmentFromEntranceResponse.Cash.Denomination(i).fv / 100, "##0.#0") & ":" & _
                                 clsEndReplenishmentFromEntranceResponse.Cash.Denomination(i).Piece & _
                                 vbCrLf
                Next
                MsgBox(DenomInfo)

            End If
            ClearInput()
            txtGuidance.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replenishment from EntranceReplenishment Cancel
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        ' Here FCC_SHORTAGE, not FCC_SHORTAGE_CANCEL as in the cash-in cancel, also counts as a
        ' completed cancel. The returned cash is printed through PrintCancelCashin.
        Dim clsReplenishmentFromEntranceCancelRequest As New ReplenishmentFromEntranceCancelRequestType             'Definition of authentication phase argument
        Dim clsReplenishmentFromEntranceCancelResponse As ReplenishmentFromEntranceCancelResponseType

        clsReplenishmentFromEntranceCancelRequest.Id = 1                                                            'Id
        clsReplenishmentFromEntranceCancelRequest.SeqNo = GetSequenceNumber()

        Try
            appTrace1.TraceEvent(TraceEventType.Information, 1, "CancelReplenishmentFromEntrance-Start")
            clsReplenishmentFromEntranceCancelResponse = clsLantaFenService.ReplenishmentFromEntranceCancelOperation(clsReplenishmentFromEntranceCancelRequest)
            appTrace1.TraceEvent(TraceEventType.Information, 1, "CancelReplenishmentFromEntrance-End")

            If clsReplenishmentFromEntranceCancelResponse.result = FCC_SUCCESS Or _
               clsReplenishmentFromEntranceCancelResponse.result = FCC_SHORTAGE Then
                printer.PrintCancelCashin(clsReplenishmentFromEntranceCancelResponse.Cash)
                ClearInput()
                txtGuidance.Text = ""
            Else
                MsgBox("Cancel Replenishment From Entrance failed. " + clsReplenishmentFromEntranceCancelResponse.result)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Unlock(IFR Repfill)"
    Private Sub IFRUnlockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IFRUnlockToolStripMenuItem.Click
        RequestUnlockUnit()
    End Sub

    ''' <summary>
    ''' Carry out unlock sentence of the BRUBox.(IFR)
    ''' </summary>
    Private Sub RequestUnlockUnit()
        ' repFC_state is set before the asynchronous call. Only the completion handler clears it,
        ' on an error or failed result.
        Dim clsRequest As New UnLockUnitRequestType
        clsRequest.Id = 1
        clsRequest.SeqNo = GetSequenceNumber()
        clsRequest.Option = New UnLockUnitOptionType
        ' The unlock targets the unit with id DEVID_RBW100, the same id shown as "RBW" in the
        ' end-replenishment listing.
        clsRequest.Option.type = DEVID_RBW100

        appTrace1.TraceEvent(TraceEventType.Information, 1, "UnlockUnit-Start")
        Try
            repFC_state = True
            clsLantaFenService.UnLockUnitOperationAsync(clsRequest)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only on success are the transaction controls disabled and the IFR cancel menu item enabled,
    ''' with repFC_state still True.
    ''' </summary>
    Private Sub clsLantaFenService_UnlockUnitOperationCompleted(ByVal sender As Object, ByVal e As WebReference1.UnLockUnitOperationCompletedEventArgs) Handles clsLantaFenService.UnLockUnitOperationCompleted
        appTrace1.TraceEvent(TraceEventType.Information, 1, "UnlockUnit-End")
        If Not IsNothing(e.Error) Then
            repFC_state = False
            Console.WriteLine("Communication Error. " + e.Error.ToString)
            Exit Sub
        End If
        If e.Result.result <> FCC_SUCCESS Then
            repFC_state = False
            MsgBox("UnlockUnit failed. " + e.Result.result)
            Exit Sub
        End If

        'Operated after a transaction was finished.
        exclusionProcessing(False)
        IFRCancelToolStripMenuItem.Enabled = True
    End Sub

#End Region   '-- Unlock end
#End Region   'Menu end

End Class
