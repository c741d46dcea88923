' Updates the main form from device events, which may arrive on threads other than the UI thread.
' SetWarningLabel and SetEventInventory each check InvokeRequired and, when it is set, call
' themselves again through Me.Invoke with a matching delegate, so their real work runs only on the
' UI thread. SetWarningLabel shows or hides warning labels chosen by an event flag, a device id
' and a face value. SetEventInventory turns an EventInventory XML node into an
' InventoryResponseType, with Cash and then CashUnits each holding Denomination arrays, and passes
' it to SetInventory.
Imports System.Xml
Imports POSSimple.WebReference1

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "クラス変数"

#End Region

#Region "デリゲート"

    ''' <summary>
    ''' Each delegate has the same parameters as the form method it stands for, so that method can
    ''' be queued onto the UI thread through Me.Invoke.
    ''' </summary>
    Public Delegate Sub SetDepositCallback(ByVal text As String)
    Public Delegate Sub SetEventInventoryCallback(ByVal node As XmlNode)
    Public Delegate Sub SetGuidanceCallback(ByVal text As String)
    Public Delegate Sub SetStatusCallback(ByVal devid As Integer, ByVal text As String)
    Public Delegate Sub SetWarningLabelCallback(ByVal flg As Integer, ByVal devid As String, ByVal fv As String)
    Public Delegate Sub ShowRecoveryScreenCallback(ByVal errorCode As String, ByVal recoveryUrl As String)
    Public Delegate Sub StartReplenishmentFromCassetteCallback()

#End Region

#Region "警告ラベルの表示"
    ''' <summary>イベント発生時に警告ラベルを表示する</summary>
    ''' <param name="proc">イベントフラグ</param>
    ''' <param name="devid">デバイスID</param>
    ''' <param name="fv">額面</param>
    Public Sub SetWarningLabel(ByVal proc As Integer, ByVal devid As String, ByVal fv As String)

        ' The same index i serves both the denomination label array and its warning label array,
        ' so a warning label sits at the same position as the label it belongs to.
        Dim i As Integer

        'Invokeが必要な場合（InvokeRequired=true)
        If Me.InvokeRequired Then

            'デリゲートを生成し、自身を呼び出す
            Dim cbd As New SetWarningLabelCallback(AddressOf SetWarningLabel)
            ' Invoke waits until the UI thread has run the call, and the same three arguments are
            ' passed on, so the Else branch below then runs on the UI thread.
            Me.Invoke(cbd, New Object() {proc, devid, fv})
        Else

            '微少金庫重送の場合
            If proc = 1 Then

                'デバイスA(紙幣)の場合
                If devid = DEVID_RBW100 Then

                    'ラベル配列のループ
                    For i = 0 To txtNoteLabelObjArray.GetLength(0) - 2

                        '額面が一致した場合
                        If fv = (Double.Parse(txtNoteLabelObjArray(i).Text) * 100) Then

                            '警告ラベルを表示状態にする
                            txtNoteWarnLabelObjArray(i).Visible = True
                        End If
                    Next i
                Else

                    'デバイスB(硬貨)の場合(Collect Casはスルー)
                    For i = 0 To txtCoinLabelObjArray.GetLength(0) - 2
                        ' The collect cassette label is skipped before Double.Parse, so its text
                        ' is never parsed as a number.
                        If txtCoinLabelObjArray(i).Text <> COLLECT_CAS_NAME_MIX Then
                            ' fv is compared as a number against the label's face value times 100,
                            ' so a label reading 10 matches an fv of 1000.
                            If fv = (Double.Parse(txtCoinLabelObjArray(i).Text) * 100) Then
                                ' Only labels whose value matches are shown, and no label is
                                ' hidden here, so warnings from earlier events stay visible.
                                txtCoinWarnLabelObjArray(i).Visible = True
                            End If
                        End If
                    Next i
                End If

                'マルチ金庫重送の場合
            ElseIf proc = 2 Then

                'デバイスA(紙幣)の場合
                If devid = DEVID_RBW100 Then

                    '重送ラベル(マルチ)を表示状態にする。
                    txtNoteWarnLabelObjArray(3).Visible = True
                Else

                    '重送ラベル(マルチ)を表示状態にする。
                    txtCoinWarnLabelObjArray(8).Visible = True
                End If

                'ジャムの場合
            ElseIf proc = 3 Then

                '紙幣の場合
                If devid = DEVID_RBW100 Then

                    'すべての警告ラベルを非表示状態にする
                    For i = 0 To txtNoteWarnLabelObjArray.GetLength(0) - 2
                        ' The loop stops one short of the last index, so the array's final element
                        ' is never hidden by a jam.
                        txtNoteWarnLabelObjArray(i).Visible = False
                    Next i
                Else

                    '硬貨の場合(Collect Casはスルー)
                    For i = 0 To txtCoinWarnLabelObjArray.GetLength(0) - 2
                        ' The bound comes from the warning array but the test reads the coin label
                        ' array, so both arrays must have at least that many elements.
                        If txtCoinLabelObjArray(i).Text <> COLLECT_CAS_NAME_MIX Then
                            txtCoinWarnLabelObjArray(i).Visible = False
                        End If
                    Next i
                End If

                'マルチ金庫重送消去の場合
            ElseIf proc = 4 Then

                '紙幣の場合
                If devid = DEVID_RBW100 Then

                    '重送ラベル(マルチ)を非表示状態にする
                    txtNoteWarnLabelObjArray(3).Visible = False
                Else

                    '硬貨の場合
                    txtCoinWarnLabelObjArray(8).Visible = False
                End If

                'コレクト引取りカセット差込警告
            ElseIf proc = 5 Then
                ' Flags 5 and 6 ignore devid and always act on coin warning label 7. A flag
                ' outside 1 to 6 changes nothing.
                txtCoinWarnLabelObjArray(7).Visible = True
            ElseIf proc = 6 Then
                txtCoinWarnLabelObjArray(7).Visible = False
            End If
        End If

    End Sub

#End Region

#Region "ReceiveResponse---EventInventory"
    ''' <summary>
    ''' EventInventoryのイベントを受信し、SetInventoryメソッドを実行する
    ''' </summary>
    ''' <param name="node"></param>
    ''' <remarks></remarks>
    Public Sub SetEventInventory(ByVal node As XmlNode)

        'Invokeが必要な場合（InvokeRequired=true)
        If Me.InvokeRequired Then

            'デリゲートを生成し、自身を呼び出す
            Dim cbd As New SetEventInventoryCallback(AddressOf SetEventInventory)
            ' Passes the same node to the UI thread and waits until parsing and SetInventory have
            ' finished there.
            Me.Invoke(cbd, New Object() {node})
        Else

            Dim xnodeCash As XmlNode
            Dim xnodeCashList As XmlNodeList
            Dim cash As CashType
            Dim cashArray() As CashType, deno As DenominationType
            Dim denoNode As XmlNode
            Dim denoNodeList As XmlNodeList
            Dim denoArray() As DenominationType
            Dim xnodeCashUnits As XmlNode
            Dim xnodeCashUnitsList As XmlNodeList
            Dim xnodeCashUnit As XmlNode
            Dim xnodeCashUnitList As XmlNodeList
            Dim cashUnit As CashUnitType
            Dim cashUnitArray() As CashUnitType
            Dim cashUnits As CashUnitsType
            Dim cashUnitsArray() As CashUnitsType
            Dim unitDeno As DenominationType
            Dim denoUnitNodeList As XmlNodeList
            Dim denoUnitNode As XmlNode
            Dim denoUnitArray() As DenominationType
            Dim idx As Integer

            Dim inventoryRes As InventoryResponseType
            inventoryRes = New InventoryResponseType

            ' Id, SeqNo and User are read as child elements, so each must be present;
            ' SelectSingleNode returns Nothing for a missing one and reading InnerText then fails.
            inventoryRes.Id = node.SelectSingleNode("./Id").InnerText
            inventoryRes.SeqNo = node.SelectSingleNode("./SeqNo").InnerText
            inventoryRes.User = node.SelectSingleNode("./User").InnerText
            xnodeCashList = node.SelectNodes("./Cash")
            idx = 0

            ' Sized from the node count, so zero Cash elements give an empty array rather than
            ' Nothing. For example, two Cash elements give indexes 0 and 1.
            ReDim cashArray(xnodeCashList.Count - 1)
            'Cashの分繰り返し
            For Each xnodeCash In xnodeCashList

                cash = New CashType
                ' type is read as an attribute, unlike the child elements above.
                cash.type = xnodeCash.Attributes.ItemOf("type").InnerText

                'Cashの中のdenominationを取得
                denoNodeList = xnodeCash.SelectNodes("./Denomination")
                ' The Denomination index restarts at 0 for each Cash element.
                Dim i As Integer = 0

                ' A new array is created for each Cash, which matters because cash.Denomination
                ' keeps a reference to it. Reusing one array would leave every Cash pointing at
                ' the last one's denominations.
                ReDim denoArray(denoNodeList.Count - 1)
                'denominationの分繰り返し
                For Each denoNode In denoNodeList

                    'denominationオブジェクトを生成
                    deno = New DenominationType
                    deno.cc = denoNode.Attributes.ItemOf("cc").InnerText
                    deno.fv = denoNode.Attributes.ItemOf("fv").InnerText
                    deno.rev = denoNode.Attributes.ItemOf("rev").InnerText
                    deno.devid = denoNode.Attributes.ItemOf("devid").InnerText
                    ' Piece and Status are child elements of Denomination, while cc, fv, rev and
                    ' devid are its attributes.
                    deno.Piece = denoNode.SelectSingleNode("./Piece").InnerText
                    deno.Status = denoNode.SelectSingleNode("./Status").InnerText

                    'denominationタイプの配列に格納
                    denoArray(i) = deno
                    i = i + 1
                Next
                'denominationタイプ配列をcashにセット
                cash.Denomination = denoArray
                cashArray(idx) = cash
                idx = idx + 1
            Next
            'cashタイプ配列をinventoryRTにセット
            inventoryRes.Cash = cashArray

            ' CashUnits elements nest one level deeper than Cash: CashUnits carries devid, each
            ' CashUnit inside carries unitno, st, nf, ne and max, and each CashUnit holds its own
            ' Denomination elements.
            xnodeCashUnitsList = node.SelectNodes("./CashUnits")
            idx = 0

            ReDim cashUnitsArray(xnodeCashUnitsList.Count - 1)
            'CashUnitsの分繰り返し
            For Each xnodeCashUnits In xnodeCashUnitsList

                cashUnits = New CashUnitsType
                cashUnits.devid = xnodeCashUnits.Attributes.ItemOf("devid").InnerText

                'CashUnitsの中のCashUnitを取得
                xnodeCashUnitList = xnodeCashUnits.SelectNodes("./CashUnit")
                ' Counts CashUnit entries within the current CashUnits only.
                Dim i As Integer = 0

                ReDim cashUnitArray(xnodeCashUnitList.Count - 1)
                'CashUnitの分繰り返し
                For Each xnodeCashUnit In xnodeCashUnitList

                    'CashUnitオブジェクトを生成
                    cashUnit = New CashUnitType
                    cashUnit.unitno = xnodeCashUnit.Attributes.ItemOf("unitno").InnerText
                    cashUnit.st = xnodeCashUnit.Attributes.ItemOf("st").InnerText
                    cashUnit.nf = xnodeCashUnit.Attributes.ItemOf("nf").InnerText
                    cashUnit.ne = xnodeCashUnit.Attributes.ItemOf("ne").InnerText
                    cashUnit.max = xnodeCashUnit.Attributes.ItemOf("max").InnerText
                    ' Counts Denomination entries within the current CashUnit only.
                    Dim y As Integer = 0
                    denoUnitNodeList = xnodeCashUnit.SelectNodes("./Denomination")

                    ' A fresh array is created for each CashUnit for the same reason as with Cash:
                    ' the CashUnit keeps a reference to it.
                    ReDim denoUnitArray(denoUnitNodeList.Count - 1)
                    'denominationの分繰り返し
                    For Each denoUnitNode In denoUnitNodeList

                        'denoUnitオブジェクトを生成
                        unitDeno = New DenominationType
                        unitDeno.cc = denoUnitNode.Attributes.ItemOf("cc").InnerText
                        unitDeno.fv = denoUnitNode.Attributes.ItemOf("fv").InnerText
                        unitDeno.rev = denoUnitNode.Attributes.ItemOf("rev").InnerText
                        unitDeno.devid = denoUnitNode.Attributes.ItemOf("devid").InnerText
                        unitDeno.Piece = denoUnitNode.SelectSingleNode("./Piece").InnerText
                        unitDeno.Status = denoUnitNode.SelectSingleNode("./Status").InnerText

                        'denominationタイプの配列に格納
                        denoUnitArray(y) = unitDeno
                        y = y + 1
                    Next
                    'denominationタイプ配列をcashUnitオブジェクトにセット
                    cashUnit.Denomination = denoUnitArray

                    ' Because i advances once per node, a CashUnits with three CashUnit elements
                    ' fills indexes 0 to 2 of an array sized 3.
                    cashUnitArray(i) = cashUnit
                    i = i + 1
                Next
                'cashUnit型の配列をcashUnitsオブジェクトにセット
                cashUnits.CashUnit = cashUnitArray

                cashUnitsArray(idx) = cashUnits
                idx = idx + 1
            Next
            'cashUnits型の配列をinventoryRTにセット
            inventoryRes.CashUnits = cashUnitsArray

            ' This is the non-Invoke branch, so SetInventory is called on the UI thread with the
            ' fully built response.
            SetInventory(inventoryRes)

        End If
    End Sub
#End Region

End Class
