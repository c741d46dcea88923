' Drives a cash-handling point-of-sale form through a device-controller web service: it polls
' device status, registers an event listener, shows note and coin inventory, and keeps the running
' sale total. Status polling and event registration go through clsLantaFenService, while reset and
' inventory calls go through clsLantaFenService2. GetStatusAsync starts a loop in its completion
' handler. The loop polls again each second until the status is idle, and it sends a reset when
' the code calls for one. On idle it saves the verification info in gobjVerify and calls
' UpdateInventory. The inventory completion fills the note and coin panels and then applies that
' saved info. Sale lines are entered through the number, amount and count boxes, and SetItem adds
' each one to the total and sends the new total to the service.
Imports POSSimple.WebReference1
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Synchronous status query that blocks the form's thread until the service answers. It shows
    ''' the raw status code on success, and it shows any exception, such as an unreachable service,
    ''' in a message box.
    ''' </summary>
    Private Sub GetStatus()
        Dim reqGetStatus As New StatusRequestType()
        ' The Id is only the current time as text. The sequence number, not the Id, comes from the
        ' shared counter.
        reqGetStatus.Id = CStr(Now)
        reqGetStatus.SeqNo = GetSequenceNumber()
        reqGetStatus.Option = New StatusOptionType()
        reqGetStatus.Option.type = CStr(FCC_REQ_GETST_WITHOUT_CASH)

        Dim ResStatus As StatusResponseType

        Try

            appTrace1.TraceEvent(CType(SourceLevels.Information, TraceEventType), 2, "GetStatus-Start")
            ResStatus = clsLantaFenService.GetStatus(reqGetStatus)
            appTrace1.TraceEvent(CType(SourceLevels.Information, TraceEventType), 2, "GetStatus-End")

            If ResStatus.result = FCC_SUCCESS Then
                MsgBox(ResStatus.Status.Code)
            Else
                MsgBox("FCC Error")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a status request and returns at once, and the answer arrives in
    ''' clsLantaFenService_GetStatusCompleted. Unlike GetStatus, it also asks for verification info,
    ''' which the handler keeps in gobjVerify once the device is idle.
    ''' </summary>
    Private Sub GetStatusAsync()

        Dim reqGetStatus As New StatusRequestType()
        reqGetStatus.Id = CStr(Now)
        reqGetStatus.SeqNo = GetSequenceNumber()
        reqGetStatus.Option = New StatusOptionType()
        reqGetStatus.Option.type = CStr(FCC_REQ_GETST_WITHOUT_CASH)
        reqGetStatus.RequireVerification = New RequireVerificationType()
        reqGetStatus.RequireVerification.type = CStr(FCC_REQ_GETST_VERIFY_ON)

        Try
            appTrace1.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "GetStatus-Start")

            ' Only errors raised while starting the call are caught here. Service and transport
            ' failures come back later through e.Error in the completion handler.
            clsLantaFenService.GetStatusAsync(reqGetStatus)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The status loop has no retry limit. On a call error, a failed result, or any non-idle code,
    ''' it waits one second and polls again. The wait is awaited, so the form's thread keeps
    ''' handling its messages for that second.
    ''' </summary>
    Private Async Sub clsLantaFenService_GetStatusCompleted(ByVal sender As Object, ByVal e As POSSimple.WebReference1.GetStatusCompletedEventArgs) Handles clsLantaFenService.GetStatusCompleted
        appTrace1.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "GetStatus-End")
        ' When e.Error is set, reading e.Result would throw, so this branch must come before any
        ' use of the result.
        If Not IsNothing(e.Error) Then
            txtGuidance.Text = "Device controller cannot be reached. Retrying..."
            Await System.Threading.Tasks.Task.Delay(1000)

            GetStatusAsync()
            Exit Sub
        End If

        If e.Result.result = FCC_SUCCESS Then
            SetGuidance("Connected")

            ' The listener is created only in the registration completion handler. Until that
            ' handler runs, each successful poll sends another registration request.
            If IsNothing(clsTCPEventListener) Then
                RegisterEvent()
            End If

            If e.Result.Status.Code = STATUS_CODE_IDLE Then
                SetGuidance("Ready")

                ' The inventory completion handler applies this info after it redraws the panels,
                ' and it then clears it.
                gobjVerify = e.Result.RequireVerifyInfos

                ' Idle is the only path that does not schedule another poll, so the loop ends
                ' here.
                UpdateInventory()

            ElseIf e.Result.Status.Code <> STATUS_CODE_IDLE Then
                ' Only codes numerically above the idle code, other than the reset code, trigger a
                ' reset. A code below idle, or the reset code itself while a reset is already
                ' running, just waits a second and polls again.
                If e.Result.Status.Code > STATUS_CODE_IDLE And e.Result.Status.Code <> STATUS_CODE_RESET Then
                    Dim reqReset As New ResetRequestType
                    With reqReset
                        .Id = "Initial Reset"
                        .SeqNo = GetSequenceNumber()
                    End With
                    Try
                        ' If machine in just rebooting after verification mode
                        Await System.Threading.Tasks.Task.Delay(1000)

                        ' The reset is fire-and-forget, and no handler for its completion appears
                        ' here.
                        appTrace2.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "Reset-Start")
                        ' The reset goes through clsLantaFenService2, while status polling stays on
                        ' clsLantaFenService.
                        clsLantaFenService2.ResetOperationAsync(reqReset)

                        ' Polling restarts as soon as the reset is sent, without waiting for the
                        ' reset to finish, so later polls watch the device through the reset.
                        GetStatusAsync()
                    Catch ex As Exception
                        ' An exception while sending the reset ends the loop, because no further
                        ' poll is issued.
                        MsgBox(" Exception:" + ex.ToString() + vbCrLf)
                        Exit Sub
                    End Try
                Else
                    Await System.Threading.Tasks.Task.Delay(1000)
                    GetStatusAsync()
                End If
            End If
        Else
            ' A reply whose result is not success is retried after one second, the same way as a
            ' transport error.
            Await System.Threading.Tasks.Task.Delay(1000)
            GetStatusAsync()
        End If
    End Sub

    ''' <summary>
    ''' Can be called from a thread other than the one that created txtGuidance. In that case it
    ''' calls itself again on the form's thread through Me.Invoke, which waits until the text is
    ''' set.
    ''' </summary>
    Public Sub SetGuidance(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.txtGuidance.InvokeRequired Then
            Dim callback As New SetGuidanceCallback(AddressOf SetGuidance)
            Me.Invoke(callback, New Object() {[text]})
        Else
            txtGuidance.Text = [text]
        End If
    End Sub

    ''' <summary>
    ''' Blanks warning kinds 3, 4 and 6 for both device ids, then sets kinds 1, 2 and 5 from the
    ''' three verification lists. An entry counts only when its val equals FCC_RES_GETST_VERIFY_ON.
    ''' Kind 1 is set once for each face value in that entry's cash, so an entry with three
    ''' denominations makes three calls.
    ''' </summary>
    Private Sub SetVerifyInfo(ByVal objVerify As RequireVerifyInfosType)
        Dim i As Integer
        Dim j As Integer

        SetWarningLabel(3, DEVID_RBW100, "")
        SetWarningLabel(3, DEVID_RCW100, "")
        SetWarningLabel(4, DEVID_RBW100, "")
        SetWarningLabel(4, DEVID_RCW100, "")
        SetWarningLabel(6, DEVID_RCW100, "")

        Dim objVerifyDenomination As RequireVerifyDenominationType()
        objVerifyDenomination = objVerify.RequireVerifyDenominationInfos
        Dim objCash As CashType
        Dim objDenomination As DenominationType()
        Dim strDevID As String
        Dim strVal As String
        Dim objVerifyContainerInfos As RequireVerifyCollectionContainerType()
        Dim objMixContainerInfos As RequireVerifyMixStackerType()
        ' Each of the three lists may be Nothing, and a missing list is simply skipped.
        If Not IsNothing(objVerifyDenomination) Then
            For i = 0 To objVerifyDenomination.GetLength(0) - 1
                strDevID = objVerifyDenomination(i).devid
                strVal = objVerifyDenomination(i).val
                objCash = objVerifyDenomination(i).Cash

                If strVal = FCC_RES_GETST_VERIFY_ON Then
                    ' An entry that is flagged for verification but carries no Cash sets no
                    ' denomination warning.
                    If Not IsNothing(objCash) Then
                        objDenomination = objCash.Denomination
                        For j = 0 To objDenomination.GetLength(0) - 1
                            SetWarningLabel(1, strDevID, objDenomination(j).fv)
                        Next
                    End If
                End If
            Next
        End If

        objVerifyContainerInfos = objVerify.RequireVerifyCollectionContainerInfos
        If Not IsNothing(objVerifyContainerInfos) Then
            For i = 0 To objVerifyContainerInfos.GetLength(0) - 1
                strDevID = objVerifyContainerInfos(i).devid
                strVal = objVerifyContainerInfos(i).val

                If strVal = FCC_RES_GETST_VERIFY_ON Then
                    SetWarningLabel(2, strDevID, "")
                End If
            Next
        End If

        objMixContainerInfos = objVerify.RequireVerifyMixStackerInfos
        If Not IsNothing(objMixContainerInfos) Then
            For i = 0 To objMixContainerInfos.GetLength(0) - 1
                strDevID = objMixContainerInfos(i).devid
                strVal = objMixContainerInfos(i).val

                If strVal = FCC_RES_GETST_VERIFY_ON Then
                    SetWarningLabel(5, strDevID, "")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' ANSI profile reader from the Windows API. It writes the value as a null-terminated string
    ''' into the caller's preallocated buffer and returns the number of characters it copied.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
                                                 Alias "GetPrivateProfileStringA" _
                                                 (ByVal lpSectionName As String, _
                                                  ByVal lpKeyName As String, _
                                                  ByVal lpDefault As String, _
                                                  ByVal lpReturnedString As String, _
                                                  ByVal nSize As Integer, _
                                                  ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Tells the service which address and port should receive device events. The address stays at
    ''' its fixed default unless key JIKKI in section ApplicationMode of POSSimple.ini, in the
    ''' working directory, reads "1". In that case the first address resolved for this host is used.
    ''' </summary>
    Private Sub RegisterEvent()
        Dim reqRegister As New RegisterEventRequestType()
        Dim addrs As IPAddress()

        Dim appMode As String
        Dim currentDir As String

        Dim strHostName As String
        Dim strIPAddr As String

        strIPAddr = "192.168.0.1"
        strHostName = Dns.GetHostName()
        addrs = Dns.GetHostAddresses(strHostName)

        currentDir = Directory.GetCurrentDirectory()
        ' The API fills this 255-character buffer in place, and the default "0" is written when
        ' the key or file is missing.
        appMode = Space(255)
        GetPrivateProfileString("ApplicationMode", "JIKKI", "0", appMode, Len(appMode), currentDir + "\POSSimple.ini")

        ' Cuts the buffer at the first null character. For a value of 1, the buffer is "1", then
        ' Chr(0), then spaces, so InStr returns 2 and Left keeps "1".
        appMode = Microsoft.VisualBasic.Left(appMode, InStr(appMode, Chr(0)) - 1)
        ' addrs(0) is whichever address the resolver lists first for this host name.
        If addrs.Length > 0 And appMode = "1" Then
            strIPAddr = addrs(0).ToString()
        End If

        With reqRegister
            .Id = CStr(Now)
            .SeqNo = GetSequenceNumber()
            .Url = strIPAddr
            .Port = CStr(EventHandleClass.EVENT_PORT)
        End With

        Try
            appTrace1.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "RegisterEvent-Start")
            clsLantaFenService.RegisterEventOperationAsync(reqRegister)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On success, creates the event listener and shows frmItemList together, once. After that, the
    ''' listener being set stops the status handler from registering again.
    ''' </summary>
    Private Sub clsLantaFenService_RegisterEventOperationCompleted(ByVal sender As Object, ByVal e As POSSimple.WebReference1.RegisterEventOperationCompletedEventArgs) Handles clsLantaFenService.RegisterEventOperationCompleted
        appTrace1.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "RegisterEvent-End")

        Try
            ' After a failed call, reading e.Result throws and lands in the Catch below. This
            ' check covers a reply that arrives with no result value.
            If IsNothing(e.Result.result) Then
                Console.WriteLine("Communication Error " + e.Error.ToString())
                Exit Sub
            End If

            If e.Result.result = FCC_SUCCESS Then
                Console.WriteLine("clsLantaFenService_RegisterEventOperationCompleted")
                If IsNothing(clsTCPEventListener) Then
                    ' The listener is given this form so it can reach the form's members.
                    clsTCPEventListener = New EventHandleClass(Me)
                    frmItemList.Show()
                End If
            End If

        Catch ex As Exception
            Console.WriteLine("Communication Error " + ex.Message)
            Console.WriteLine("Inner Exception:" + ex.InnerException.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the form for a new transaction by advancing the sequence number, clearing the entry
    ''' and money fields, and dropping any manual-input details.
    ''' </summary>
    Private Sub ClearInput()
        AddSequenceNumber()

        txtNumber.Text = ""
        txtNumber.Enabled = False
        txtAmount.Text = "0.00"
        txtAmount.Enabled = False
        txtCount.Text = "1"
        txtCount.Enabled = False
        lblName.Text = ""

        txtTotal.Text = "0.00"
        txtDeposit.Text = "0.00"
        txtChange.Text = "0.00"

        ' Everything is enabled first, and the lines below then disable the controls that need a
        ' deposit in progress, leaving Begin Deposit on. Swapping this order would re-enable those
        ' controls.
        exclusionProcessing(True)

        currentManualAmount = 0
        currencyManualDetailList.Clear()
        operateManualInputArea(False, False)

        btnFixSales.Enabled = False
        btnReturnDeposit.Enabled = False
        btnBeginDeposit.Enabled = True
        btnManualSet.Enabled = False

        EndToolStripMenuItem.Enabled = False
        CancelToolStripMenuItem.Enabled = False
        IFREndToolStripMenuItem.Enabled = False
        IFRCancelToolStripMenuItem.Enabled = False

        repFC_state = False
        btnBeginDeposit.Focus()
    End Sub

    ''' <summary>
    ''' Turns every operation button and menu item on or off as one group. Callers that need a
    ''' subset, such as ClearInput, adjust individual controls afterwards.
    ''' </summary>
    Private Sub exclusionProcessing(ByVal enabled As Boolean)
        btnBeginDeposit.Enabled = enabled
        btnReturnDeposit.Enabled = enabled
        btnFixSales.Enabled = enabled
        btnManualSet.Enabled = enabled

        StartToolStripMenuItem.Enabled = enabled
        EndToolStripMenuItem.Enabled = enabled
        CancelToolStripMenuItem.Enabled = enabled
        IFRUnlockToolStripMenuItem.Enabled = enabled
        IFREndToolStripMenuItem.Enabled = enabled
        IFRCancelToolStripMenuItem.Enabled = enabled
        CollectAllToolStripMenuItem.Enabled = enabled
        CollectSurplusToolStripMenuItem.Enabled = enabled
        CollectVerificationToolStripMenuItem.Enabled = enabled
        TurnOffToolStripMenuItem.Enabled = enabled
        RebootToolStripMenuItem.Enabled = enabled
        RBWLockUnitToolStripMenuItem.Enabled = enabled
        RCWLockUnitToolStripMenuItem.Enabled = enabled
        LockToolStripMenuItem.Enabled = enabled
        UnlockToolStripMenuItem.Enabled = enabled
        LockRCWToolStripMenuItem.Enabled = enabled
        UnlockRCWToolStripMenuItem.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Change is deposit minus total, parsed from the formatted text. For example, a deposit of
    ''' 1,000.00 and a total of 750.50 give 249.50, and a short deposit shows a negative value.
    ''' </summary>
    Private Sub CalcChange()
        txtChange.Text = Format(CDbl(txtDeposit.Text) - CDbl(txtTotal.Text), "#,##0.00")
    End Sub

    ''' <summary>
    ''' Adds amount times count to the total, prints a journal line, recomputes change, and then
    ''' sends the new total to the service synchronously. It returns silently if either box is not
    ''' numeric.
    ''' </summary>
    Public Sub SetItem()
        Dim Amount As Double
        Dim sub_Total As String
        Dim Count As Double

        Dim reqRefreshSales As New RefreshSalesTotalRequestType
        Dim resRefreshSales As RefreshSalesTotalResponseType
        Dim strCount As String

        If IsNumeric(txtAmount.Text) = False Then
            Exit Sub
        End If

        If IsNumeric(txtCount.Text) = False Then
            Exit Sub
        End If

        Amount = CDbl(txtAmount.Text)
        ' Count is a Double, but CInt rounds it to a whole number first. For example, 2.5 becomes
        ' 2 and 3.5 becomes 4.
        Count = CInt(txtCount.Text)

        ' For a total of 100.00, amount 25.50 and count 3, the total becomes 176.50 and sub_Total
        ' is "76.50".
        txtTotal.Text = Format(CDbl(txtTotal.Text) + (Amount * Count), "#,##0.00")
        sub_Total = Format(Amount * Count, "#,##0.00")
        strCount = Format(Count, "#,###")

        ' Builds a fixed-width journal line: the name is padded to 15 characters, the count is
        ' right-aligned in 8 and the subtotal in 10. Math.Max keeps Space from getting a negative
        ' width when a field is longer, and a count of 0 formats as an empty string under "#,###".
        printer.PrintJournal(txtNumber.Text + ":" + lblName.Text + Space(Math.Max(0, 15 - lblName.Text.Length)) _
                             + Space(Math.Max(0, 8 - strCount.Length)) + strCount + Space(Math.Max(0, 10 - sub_Total.Length)) + sub_Total)

        CalcChange()

        With reqRefreshSales
            .Id = "1"
            .SeqNo = GetSequenceNumber()
            ' The service receives the total in hundredths, so 176.50 is sent as 17650.
            .Amount = CDbl(txtTotal.Text) * 100
        End With
        Try
            ' The local total and journal line are already updated here, so a failed refresh
            ' leaves them as they are.
            resRefreshSales = clsLantaFenService.RefreshSalesTotalOperation(reqRefreshSales)

            If resRefreshSales.result <> FCC_SUCCESS Then
                MsgBox("Refresh SalesTotal could not be achieved. " & resRefreshSales.result)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        txtNumber.Focus()
        txtNumber.SelectAll()
    End Sub

    ''' <summary>
    ''' Non-numeric text is wiped and focus is kept in the box. Empty text is allowed to leave.
    ''' </summary>
    Private Sub txtNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNumber.Validating
        If IsNumeric(txtNumber.Text) = False Then
            If txtNumber.Text = "" Then
                Exit Sub
            End If
            txtNumber.Text = ""
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter, looks up the item number. An unknown item, marked by itemNum -1, is labelled
    ''' Undefined and focus moves to the amount box for a manual price. A known item fills its price
    ''' and jumps to the count box.
    ''' </summary>
    Private Sub txtNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumber.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim item As ItemsClass
            If IsNumeric(txtNumber.Text) = True Then
                item = frmItemList.getItemsClass(CInt(txtNumber.Text))
                If item.itemNum = -1 Then
                    lblName.Text = "Undefined"
                    txtAmount.Focus()
                Else
                    lblName.Text = item.itemName
                    txtAmount.Text = Format(item.itemAmount, "#,##0.00")
                    txtCount.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on a numeric count commits the line. The count is then selected so the next entry
    ''' overwrites it.
    ''' </summary>
    Private Sub txtCount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCount.KeyUp
        If e.KeyCode = Keys.Enter Then
            If IsNumeric(txtCount.Text) = True Then
                SetItem()
                txtCount.SelectAll()
            End If
        End If
    End Sub

    Private Sub txtAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtCount.Focus()
        End If
    End Sub

    Private Sub txtCount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCount.Enter
        txtCount.SelectAll()
    End Sub

    ''' <summary>
    ''' Requests the full inventory through clsLantaFenService2, and the reply is handled in
    ''' clsLantaFenService2_InventoryOperationCompleted.
    ''' </summary>
    Private Sub UpdateInventory()
        Dim reqInventory As New InventoryRequestType
        reqInventory.Id = CStr(Now)
        reqInventory.SeqNo = GetSequenceNumber()
        reqInventory.Option = New InventoryOptionType()
        reqInventory.Option.type = CStr(FCC_REQ_All_INV)

        Try
            appTrace2.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "GetInventory-Start")
            clsLantaFenService2.InventoryOperationAsync(reqInventory)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub clsLantaFenService2_InventoryOperationCompleted(ByVal sender As Object, ByVal e As WebReference1.InventoryOperationCompletedEventArgs) Handles clsLantaFenService2.InventoryOperationCompleted
        appTrace2.TraceEvent(CType(SourceLevels.Information, TraceEventType), 1, "GetInventory-End")

        ' The first inventory reply after start-up resets the sale form once. This runs before the
        ' error checks, so even a failed first reply clears the input.
        If initial_state = -1 Then
            initial_state = 0
            ClearInput()
        End If

        If Not IsNothing(e.Error) Then
            Console.WriteLine("Communication Error. " + e.Error.ToString())
            Exit Sub
        End If

        If e.Result.result <> FCC_SUCCESS Then
            MsgBox("Get Inventory failed. " & e.Result.result)
            Exit Sub
        End If

        Console.WriteLine("clsLantaFenService_InventoryOperationCompleted")
        SetInventory(e.Result)

        ' Verification warnings are applied after the panels are redrawn. gobjVerify is then
        ' cleared so that later inventory refreshes do not apply them again.
        If Not IsNothing(gobjVerify) Then
            SetVerifyInfo(gobjVerify)
            gobjVerify = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Works in two passes. Dispensable cash fills the note and coin fields in order from index 0.
    ''' Cash-unit totals then go into the last field, and for coins into the second-to-last,
    ''' overwriting whatever the first pass put there.
    ''' </summary>
    Sub SetInventory(ByVal inv As InventoryResponseType)
        Dim objDenomination As DenominationType()
        Dim objCashUnit As CashUnitType()
        Dim objCashUnits As CashUnitsType()
        Dim i As Integer, j As Integer, intPiece As Integer, intNotePiece As Integer, intDenomIndex As Integer
        Dim intUnitno As Integer
        Dim itemCntCoin As Integer = 0
        Dim itemCntNote As Integer = 0

        ' These running sums start at zero once, so several cash-unit entries with the same device
        ' id add into one total.
        intNotePiece = 0
        intPiece = 0
        For i = 0 To inv.Cash.GetLength(0) - 1
            If inv.Cash(i).type = FCC_RES_DISPENSABLE_INV Then
                objDenomination = inv.Cash(i).Denomination
                ' A dispensable entry that has only one denomination is skipped entirely.
                If objDenomination.GetLength(0) > 1 Then
                    For j = 0 To objDenomination.GetLength(0) - 1
                        If objDenomination(j).devid = DEVID_RBW100 Then
                            ' When the note fields are full, Exit For leaves the whole
                            ' denomination loop, so coins listed later in the same entry are not
                            ' shown.
                            If itemCntNote >= txtNoteLabelObjArray.Length Then
                                Exit For
                            End If

                            ' Face values arrive in hundredths, so 1000 displays as 10.00.
                            txtNoteLabelObjArray(itemCntNote).Text = Format(objDenomination(j).fv / 100, "#,##0.00")
                            txtNoteLabelObjArray(itemCntNote).Visible = True
                            txtNoteValueObjArray(itemCntNote).Text = objDenomination(j).Piece
                            txtNoteValueObjArray(itemCntNote).Visible = True
                            ' The denomination's Status value is used as an index into bkColors.
                            txtNoteValueObjArray(itemCntNote).BackColor = bkColors(CInt(objDenomination(j).Status))
                            itemCntNote = itemCntNote + 1
                        ElseIf objDenomination(j).devid = DEVID_RCW100 Then
                            If itemCntCoin >= txtCoinLabelObjArray.Length Then
                                Exit For
                            End If
                            txtCoinLabelObjArray(itemCntCoin).Text = Format(objDenomination(j).fv / 100, "#,##0.00")
                            txtCoinLabelObjArray(itemCntCoin).Visible = True
                            txtCoinValueObjArray(itemCntCoin).Text = objDenomination(j).Piece
                            txtCoinValueObjArray(itemCntCoin).Visible = True
                            txtCoinValueObjArray(itemCntCoin).BackColor = bkColors(CInt(objDenomination(j).Status))
                            itemCntCoin = itemCntCoin + 1
                        End If
                    Next
                End If
            End If
        Next
        ' Cash units may be Nothing, and in that case only the per-denomination fields are filled.
        objCashUnits = inv.CashUnits
        If Not IsNothing(objCashUnits) Then
            For i = 0 To objCashUnits.GetLength(0) - 1
                objCashUnit = objCashUnits(i).CashUnit
                If objCashUnits(i).devid = DEVID_RBW100 Then
                    For j = 0 To objCashUnit.GetLength(0) - 1
                        intUnitno = objCashUnit(j).unitno
                        ' Pieces from these five note units are summed into the single collection
                        ' figure for notes.
                        If intUnitno = UNITNO_RBW_CTGY1 Or _
                            intUnitno = UNITNO_RBW_CTGY2 Or _
                            intUnitno = UNITNO_RBW_CTGY3 Or _
                            intUnitno = UNITNO_RBW_CTGY4A Or _
                            intUnitno = UNITNO_RBW_CTGY4B Then
                            objDenomination = objCashUnit(j).Denomination
                            If Not IsNothing(objDenomination) Then
                                For intDenomIndex = 0 To objDenomination.GetLength(0) - 1
                                    intNotePiece = intNotePiece + objDenomination(intDenomIndex).Piece
                                Next
                            End If
                        End If
                    Next
                    txtNoteLabelObjArray(txtNoteLabelObjArray.Length - 1).Text = COLLECT_CAS_NAME_NOTE
                    txtNoteLabelObjArray(txtNoteLabelObjArray.Length - 1).Visible = True
                    txtNoteValueObjArray(txtNoteValueObjArray.Length - 1).Text = CStr(intNotePiece)
                    txtNoteValueObjArray(txtNoteValueObjArray.Length - 1).Visible = True
                ElseIf objCashUnits(i).devid = DEVID_RCW100 Then
                    For j = 0 To objCashUnit.GetLength(0) - 1
                        intUnitno = objCashUnit(j).unitno
                        ' Only the overflow unit counts toward the coin collection figure.
                        If intUnitno = UNITNO_RCW_OVF Then
                            objDenomination = objCashUnit(j).Denomination
                            If Not IsNothing(objDenomination) Then
                                For intDenomIndex = 0 To objDenomination.GetLength(0) - 1
                                    intPiece = intPiece + objDenomination(intDenomIndex).Piece
                                Next
                            End If
                        End If
                    Next
                    txtCoinLabelObjArray(txtCoinLabelObjArray.Length - 1).Text = COLLECT_CAS_NAME_COIN
                    txtCoinLabelObjArray(txtCoinLabelObjArray.Length - 1).Visible = True
                    txtCoinValueObjArray(txtCoinValueObjArray.Length - 1).Text = CStr(intPiece)
                    txtCoinValueObjArray(txtCoinValueObjArray.Length - 1).Visible = True
                    ' Set new CoinMix field
                    If (Not txtCoinLabelObjArray(txtCoinLabelObjArray.Length - 2).Visible) Or _
                        txtCoinLabelObjArray(txtCoinLabelObjArray.Length - 2).Text = COLLECT_CAS_NAME_MIX Then
                        ' The mix figure is written only when the second-to-last coin field is
                        ' unused or already shows the mix name, so a denomination placed there by
                        ' the first pass is kept. intPiece is reset here so that the mix sum does
                        ' not include the overflow sum already shown.
                        intPiece = 0
                        For j = 0 To objCashUnit.GetLength(0) - 1
                            intUnitno = objCashUnit(j).unitno
                            If intUnitno = UNITNO_RCW_MIX Then
                                objDenomination = objCashUnit(j).Denomination
                                If Not IsNothing(objDenomination) Then
                                    For intDenomIndex = 0 To objDenomination.GetLength(0) - 1
                                        intPiece = intPiece + objDenomination(intDenomIndex).Piece
                                    Next
                                End If
                            End If
                        Next
                        txtCoinLabelObjArray(txtCoinLabelObjArray.Length - 2).Text = COLLECT_CAS_NAME_MIX
                        txtCoinLabelObjArray(txtCoinLabelObjArray.Length - 2).Visible = True
                        txtCoinValueObjArray(txtCoinValueObjArray.Length - 2).Text = CStr(intPiece)
                        txtCoinValueObjArray(txtCoinValueObjArray.Length - 2).Visible = True
                    End If
                End If
            Next
        End If

    End Sub

End Class
