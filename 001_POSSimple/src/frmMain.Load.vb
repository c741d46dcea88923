' Sets up the main point-of-sale form and holds the shared code tables it and its partner code
' use: machine status codes, device result codes, unit numbers, device IDs, request and response
' flags, currency types and collection settings. At load, the item list is read from XML into the
' item grid and the recovery form is created in advance. The numbered text boxes are then grouped
' into arrays, the manual-entry area is cleared and locked, and input handlers are attached. Other
' routines show the recovery screen from any thread, map End and Escape to buttons, build sequence
' numbers and turn status codes into text.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status codes 0 to 18 match, in order, the first entries of the text table in
    ''' GetStatusString. The status text for 3, for example, is "DEPOSIT WAIT".
    ''' </summary>
    Public Shared STATUS_CODE_INIT As Integer = 0
    Public Shared STATUS_CODE_IDLE As Integer = 1
    Public Shared STATUS_CODE_CHANGE As Integer = 2
    Public Shared STATUS_CODE_DEPOSIT_WAIT As Integer = 3
    Public Shared STATUS_CODE_DEPOSIT_COUNTING As Integer = 4
    Public Shared STATUS_CODE_DISPENSE As Integer = 5
    Public Shared STATUS_CODE_DEPOSITREMOVWAIT As Integer = 6
    Public Shared STATUS_CODE_DISPENSEREMOVWAIT As Integer = 7
    Public Shared STATUS_CODE_RESET As Integer = 8
    Public Shared STATUS_CODE_DEPOSITCANCEL As Integer = 9
    Public Shared STATUS_CODE_CALCAMOUNT As Integer = 10
    Public Shared STATUS_CODE_CASHINCANCEL As Integer = 11
    Public Shared STATUS_CODE_COLLECT As Integer = 12
    Public Shared STATUS_CODE_ERROR As Integer = 13
    Public Shared STATUS_CODE_UPFARMA As Integer = 14
    Public Shared STATUS_CODE_READLOG As Integer = 15
    Public Shared STATUS_CODE_WAITREPLENISH As Integer = 16
    Public Shared STATUS_CODE_CALCREPLENISH As Integer = 17
    Public Shared STATUS_CODE_UNLOCKING As Integer = 18
    Public Shared STATUS_CODE_OCCUPY As Integer = 20

    ''' <summary>
    ''' Result codes are written in hex; success is zero, and the 20 to 22 and 63 to 64 ranges are
    ''' kept apart from the 1 to C range.
    ''' </summary>
    Public Shared FCC_SUCCESS As Integer = &H0
    Public Shared FCC_CANCEL As Integer = &H1
    Public Shared FCC_SHORTAGE_CANCEL As Integer = &H9
    Public Shared FCC_SHORTAGE As Integer = &HA
    Public Shared FCC_EXCLUSIVE_ERROR As Integer = &HB
    Public Shared FCC_INVENTORY_ERROR As Integer = &HC
    Public Shared FCC_VERIFICATION_ERROR As Integer = &H20
    Public Shared FCC_ILLEGAL_DENOMI_ERROR As Integer = &H21
    Public Shared FCC_SHORTAGE_STK_ERROR As Integer = &H22
    Public Shared FCC_INTERNAL_ERROR As Integer = &H63
    Public Shared FCC_MACHINE_ERROR As Integer = &H64

    Public Shared UNITNO_RBW_STK1 As Integer = 4043
    Public Shared UNITNO_RBW_STK2 As Integer = 4044
    Public Shared UNITNO_RBW_STK3 As Integer = 4045
    Public Shared UNITNO_RBW_CTGY1 As Integer = 4056
    Public Shared UNITNO_RBW_CTGY2 As Integer = 4057
    Public Shared UNITNO_RBW_CTGY3 As Integer = 4058
    Public Shared UNITNO_RBW_CTGY4A As Integer = 4059
    Public Shared UNITNO_RBW_CTGY4B As Integer = 4060
    Public Shared UNITNO_RBW_CAPBIN As Integer = 4069

    ''' <summary>
    ''' STK1 to STK3 share their numbers with the RBW units above, so a unit number only identifies
    ''' a unit together with a device ID from DEVID_RBW100 or DEVID_RCW100.
    ''' </summary>
    Public Shared UNITNO_RCW_STK1 As Integer = 4043
    Public Shared UNITNO_RCW_STK2 As Integer = 4044
    Public Shared UNITNO_RCW_STK3 As Integer = 4045
    Public Shared UNITNO_RCW_STK4 As Integer = 4046
    Public Shared UNITNO_RCW_STK5 As Integer = 4047
    Public Shared UNITNO_RCW_STK6 As Integer = 4048
    Public Shared UNITNO_RCW_STK7 As Integer = 4054
    Public Shared UNITNO_RCW_STK8 As Integer = 4055
    Public Shared UNITNO_RCW_OVF As Integer = 4084
    Public Shared UNITNO_RCW_MIX As Integer = 4165

    Public Shared DEVID_RBW100 As Integer = 1
    Public Shared DEVID_RCW100 As Integer = 2
    ''' <summary>
    ''' Several request and response flags reuse the values 0 and 1, so a value only has meaning
    ''' within its own group of constants.
    ''' </summary>
    Public Shared FCC_REQ_All_INV As Integer = 0
    Public Shared FCC_REQ_MACHINE_INV As Integer = 1
    Public Shared FCC_REQ_DISPENSABLE_INV As Integer = 2
    Public Shared FCC_REQ_CASSETTE_INV As Integer = 3
    Public Shared FCC_RES_BOTH_INV As Integer = 0
    Public Shared FCC_RES_MACHINE_INV As Integer = 3
    Public Shared FCC_RES_DISPENSABLE_INV As Integer = 4
    Public Shared FCC_REQ_GETST_WITHOUT_CASH As Integer = 0
    Public Shared FCC_REQ_GETST_WITH_CASH As Integer = 1
    Public Shared FCC_REQ_GETST_VERIFY_OFF As Integer = 0
    Public Shared FCC_REQ_GETST_VERIFY_ON As Integer = 1
    Public Shared FCC_RES_GETST_VERIFY_OFF As Integer = 0
    Public Shared FCC_RES_GETST_VERIFY_ON As Integer = 1
    Public Shared FCC_REQ_COLLECTION_TO_CST As Integer = 0
    Public Shared FCC_REQ_COLLECTION_TO_EXIT As Integer = 1
    Public Shared FCC_REQ_COLLECTION_MIX_OFF As Integer = 0
    Public Shared FCC_REQ_COLLECTION_MIX_ON As Integer = 1
    Public Shared FCC_REQ_COLLECTION_CASH_INFO As Integer = 5

    Public Shared CURRENCY_TYPE_OTHER As Integer = 0
    Public Shared CURRENCY_TYPE_NOTE As Integer = 1
    Public Shared CURRENCY_TYPE_COIN As Integer = 2
    Public Shared CURRENCY_TYPE_CREDIT As Integer = 3
    Public Shared CURRENCY_TYPE_CHECK As Integer = 4
    Public Shared CURRENCY_TYPE_COUPON As Integer = 5

    Public Shared COLLECT_PRTL_TYPE_CASH As Integer = 1
    Public Shared COLLECT_PRTL_TYPE_FILE As Integer = 2

    ''' <summary>
    ''' Cassette names and the list file name are used as text; each currency type below is numbered
    ''' from 0 for other to 5 for coupon.
    ''' </summary>
    Public Shared COLLECT_CAS_NAME_NOTE As String = "CST"
    Public Shared COLLECT_CAS_NAME_COIN As String = "COFB"
    Public Shared COLLECT_CAS_NAME_MIX As String = "MIX"
    Public Shared COLLECT_LISTFILE_NAME As String = "CollectList.xml"
    Private Shared appTrace1 As New TraceSource("LantaFenPosDemoEvt1")
    Private Shared appTrace2 As New TraceSource("LantaFenPosDemoEvt2")

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -1 lies outside every STATUS_CODE_ value.
        initial_state = -1
        ' Sequence numbering restarts at zero each time the form loads.
        seqNumber = 0

        printer = New PrintClass(Me)

        ' The relative file name resolves against the current working directory, and FileMode.Open
        ' throws if the file does not exist.
        Dim fs As New FileStream("ItemList.xml", FileMode.Open)
        Try
            ' The serializer reads an array of ItemsClass, so the XML root is the default array
            ' element that XmlSerializer expects for that type.
            Dim serial As New Xml.Serialization.XmlSerializer(GetType(ItemsClass()))
            Dim itms() As ItemsClass = serial.Deserialize(fs)

            Dim iCount As Integer = 0
            Dim itm As ItemsClass
            ' The row count is set before the loop so each Item(column, iCount) cell exists; an
            ' empty array gives an empty grid.
            frmItemList.dgItemList.RowCount = itms.GetLength(0)
            For Each itm In itms
                frmItemList.dgItemList.Item(0, iCount).Value = itm.itemNum
                frmItemList.dgItemList.Item(0, iCount).Style.Alignment =
                                                   DataGridViewContentAlignment.MiddleCenter
                frmItemList.dgItemList.Item(1, iCount).Value = itm.itemName
                frmItemList.dgItemList.Item(1, iCount).Style.Alignment =
                                                              DataGridViewContentAlignment.MiddleLeft
                ' The amount is stored in hundredths, so an itemAmount of 1250 is shown as 12.50
                ' and 5 as 0.05.
                frmItemList.dgItemList.Item(2, iCount).Value = Format(CInt(itm.itemAmount) / 100, "##0.00")
                iCount += 1
            Next itm

        Finally
            ' The stream is closed even when deserialisation throws, but the exception still
            ' leaves the Load handler.
            fs.Close()
        End Try
        ' Showing and then hiding the form forces its window handles to be created, so
        ' InvokeRequired on its WebBrowser reports correctly when ShowRecoveryScreen is later
        ' called from another thread.
        frmRecovery2.Show()
        frmRecovery2.Hide()

        GetStatusAsync()

        ' The designer's numbered boxes are grouped so they can be addressed by index, with
        ' element order following the control numbers.
        txtNoteLabelObjArray = New TextBox() {txtNoteLabel1, txtNoteLabel2, txtNoteLabel3, txtNoteLabel4}
        txtNoteValueObjArray = New TextBox() {txtNoteValue1, txtNoteValue2, txtNoteValue3, txtNoteValue4}
        txtNoteWarnLabelObjArray = New TextBox() {txtNoteWarnLabel1, txtNoteWarnLabel2, txtNoteWarnLabel3, txtNoteWarnLabel4}
        txtCoinLabelObjArray = New TextBox() {txtCoinLabel1, txtCoinLabel2, txtCoinLabel3, txtCoinLabel4, _
            txtCoinLabel5, txtCoinLabel6, txtCoinLabel7, txtCoinLabel8, txtCoinLabel9}
        txtCoinValueObjArray = New TextBox() {txtCoinValue1, txtCoinValue2, txtCoinValue3, txtCoinValue4, _
            txtCoinValue5, txtCoinValue6, txtCoinValue7, txtCoinValue8, txtCoinValue9}
        txtCoinWarnLabelObjArray = New TextBox() {txtCoinWarnLabel1, txtCoinWarnLabel2, txtCoinWarnLabel3, txtCoinWarnLabel4, _
            txtCoinWarnLabel5, txtCoinWarnLabel6, txtCoinWarnLabel7, txtCoinWarnLabel8, txtCoinWarnLabel9}

        txtMNoteLabelObjArray = New TextBox() {txtMNoteLabel1, txtMNoteLabel2, txtMNoteLabel3, txtMNoteLabel4, _
            txtMNoteLabel5, txtMNoteLabel6, txtMNoteLabel7}
        txtMNoteValueObjArray = New TextBox() {txtMNoteValue1, txtMNoteValue2, txtMNoteValue3, txtMNoteValue4, _
            txtMNoteValue5, txtMNoteValue6, txtMNoteValue7}
        txtMCoinLabelObjArray = New TextBox() {txtMCoinLabel1, txtMCoinLabel2, txtMCoinLabel3, txtMCoinLabel4, _
            txtMCoinLabel5, txtMCoinLabel6, txtMCoinLabel7, txtMCoinLabel8}
        txtMCoinValueObjArray = New TextBox() {txtMCoinValue1, txtMCoinValue2, txtMCoinValue3, txtMCoinValue4, _
            txtMCoinValue5, txtMCoinValue6, txtMCoinValue7, txtMCoinValue8}
        txtMOtherValueObjArray = New TextBox() {txtMCreditValue, txtMCheckValue, _
                                txtMCouponValue, txtMOtherValue}

        ' The note status box is element 0 and the coin status box is element 1.
        txtStatus = New TextBox() {txtNoteStatus, txtCoinStatus}

        ' This must come after the txtM arrays above are built, because operateManualInputArea
        ' loops over them; it zeroes every manual field and disables the area and its Set button.
        operateManualInputArea(True, False)

        ' Every manual-entry value box is in one list, so a single loop can attach the same three
        ' handlers to each of them.
        txtManual = New TextBox() {txtMNoteValue1, txtMNoteValue2, txtMNoteValue3, txtMNoteValue4, _
                                    txtMNoteValue5, txtMNoteValue6, txtMNoteValue7, _
                                    txtMCoinValue1, txtMCoinValue2, txtMCoinValue3, txtMCoinValue4, _
                                    txtMCoinValue5, txtMCoinValue6, txtMCoinValue7, txtMCoinValue8, _
                                    txtMCreditValue, txtMCheckValue, txtMCouponValue, txtMOtherValue}
        ' Handlers are added only here; adding them again would make each event run twice.
        For iCount = 0 To txtManual.Length - 1
            AddHandler txtManual(iCount).KeyUp, AddressOf Me.txtManual_Keyup
            AddHandler txtManual(iCount).KeyPress, AddressOf Me.txtManual_KeyPress
            AddHandler txtManual(iCount).LostFocus, AddressOf Me.txtManual_LostFocus
        Next
    End Sub

    ''' <summary>
    ''' The clear flag and the enabled flag act independently, so callers can reset values without
    ''' unlocking the fields, or unlock them without clearing.
    ''' </summary>
    Private Sub operateManualInputArea(ByVal clear As Boolean, ByVal enabled As Boolean)
        Dim i As Integer

        For i = 0 To txtMNoteValueObjArray.GetLength(0) - 1
            If clear Then
                ' With implicit conversion, note and coin count fields get "0", while the credit,
                ' check, coupon and other fields below get the money format "0.00".
                txtMNoteValueObjArray(i).Text = 0
            End If
            If enabled Then
                txtMNoteValueObjArray(i).Enabled = True
            Else
                txtMNoteValueObjArray(i).Enabled = False
            End If
        Next
        For i = 0 To txtMCoinValueObjArray.GetLength(0) - 1
            If clear Then
                txtMCoinValueObjArray(i).Text = 0
            End If
            If enabled Then
                txtMCoinValueObjArray(i).Enabled = True
            Else
                txtMCoinValueObjArray(i).Enabled = False
            End If
        Next
        For i = 0 To txtMOtherValueObjArray.GetLength(0) - 1
            If clear Then
                txtMOtherValueObjArray(i).Text = Format(0, "##0.00")
            End If
            If enabled Then
                txtMOtherValueObjArray(i).Enabled = True
            Else
                txtMOtherValueObjArray(i).Enabled = False
            End If
        Next
        If enabled Then
            btnManualSet.Enabled = True
        Else
            btnManualSet.Enabled = False
        End If
    End Sub

#Region "Eventhandler for RecoveryScreen"
    ''' <summary>
    ''' This can be called from any thread. Off the UI thread, it calls itself again through
    ''' Me.Invoke, which waits until the UI thread has run it.
    ''' </summary>
    Public Sub ShowRecoveryScreen(ByVal errorCode As String, ByVal recoveryUrl As String)
        If frmRecovery2.WebBrowser1.InvokeRequired Then
            Dim d As New ShowRecoveryScreenCallback(AddressOf ShowRecoveryScreen)
            Me.Invoke(d, New Object() {errorCode, recoveryUrl})
        Else
            printer.PrintJournal("Error Code:                    " & errorCode)
            ' A disabled Begin Deposit button is treated as a transaction in progress, so the
            ' journal gets an abort banner and the input is cleared. Either way, the button is
            ' then disabled until other code enables it again.
            If Not btnBeginDeposit.Enabled Then
                printer.PrintJournal(printer.Center("Abort Transaction"))
                printer.PrintJournal("===================================")
                ClearInput()
            End If
            btnBeginDeposit.Enabled = False
            frmRecovery2.lblErrorCode.Text = errorCode
            ' recoveryUrl must be an absolute URI, otherwise the Uri constructor throws
            ' UriFormatException.
            frmRecovery2.WebBrowser1.Navigate(New Uri(recoveryUrl))

            ' The form was created hidden at load, so showing it here reuses the same window.
            frmRecovery2.Show()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' The keys act only when the matching button is enabled, so the keyboard path follows the same
    ''' state as the mouse path.
    ''' </summary>
    Private Sub frmMain_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.End Then
            If Me.btnFixSales.Enabled Then
                Me.btnFixSales_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Me.btnReturnDeposit.Enabled Then
                Me.btnReturnDeposit_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The result is the current date as yyyyMMdd followed by a four-digit counter, so a counter of
    ''' 7 gives the date plus "0007". A counter of 10000 or more gives five digits. Reading the
    ''' number does not advance it.
    ''' </summary>
    Private Function GetSequenceNumber() As String
        Return Format(Now(), "yyyyMMdd") & Format(seqNumber, "0000")
    End Function

    ''' <summary>
    ''' This must be called separately to move on to the next number, and nothing in this class
    ''' resets it when the date changes.
    ''' </summary>
    Private Sub AddSequenceNumber()
        seqNumber = seqNumber + 1
    End Sub


    Public Function GetStatusString(ByVal st As Integer) As String
        Dim stString As String
        Dim status() As String = {"INIT", _
                                  "IDLE", _
                                  "CHANGE", _
                                  "DEPOSIT WAIT", _
                                  "DEPOSIT COUNTING", _
                                  "DISPENSE", _
                                  "WAIT REMOVING REJECTS", _
                                  "WAIT REMOVING DISPENSE", _
                                  "RESET", _
                                  "DEPOSIT CANCEL", _
                                  "CALCULATING AMOUNT", _
                                  "CASH IN CANCEL", _
                                  "COLLECTING", _
                                  "ERROR", _
                                  "DOWNLOADING FARMWARE", _
                                  "READING LOGS", _
                                  "WAIT REPLENISH", _
                                  "CALCULATING REPLENISH AMOUNT", _
                                  "UNLOCKING", _
                                  "WAITING INVENTORY", _
                                  "FIXED DEPOSIT AMOUNT", _
                                  "FIXED DISPENSE AMOUNT"}

        ' Any code past the end of the table, 22 or higher, gives "Unknown", and lower codes index
        ' the table directly.
        If st >= status.Length Then
            stString = "Unknown"
        Else
            stString = status(st)
        End If

        Return stString
    End Function


End Class
