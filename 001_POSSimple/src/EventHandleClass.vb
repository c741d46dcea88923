''' <summary>
''' Receives the events the cash-handling service pushes once RegisterEvent has succeeded. The
''' service is the TCP client: it connects to the port frmMain registers and sends ASCII messages
''' &lt;BbxEventRequest&gt;EVENT&lt;/BbxEventRequest&gt;, each followed by one Chr(0). Every event is
''' handed to one of frmMain's Invoke-safe methods, so the form is only changed on its own thread.
''' The listener runs on a background thread for as long as the form lives.
''' </summary>
Public Class EventHandleClass

    ' The port frmMain.RegisterEvent sends to the service as the destination for events.
    Public Shared EVENT_PORT As Integer = 55561

    Private frm As frmMain
    Private server As System.Net.Sockets.TcpListener = Nothing
    Private client As System.Net.Sockets.TcpClient = Nothing
    Private stopped As Boolean = False

    ' The last Status of a StatusChangeEvent. Its Amount is the deposit only while cash is
    ' being put in and counted.
    Private currentStatus As Integer = -1

    Public Sub New(ByVal frm As frmMain)
        Me.frm = frm
        AddHandler frm.Disposed, AddressOf frm_Disposed

        Dim th As New System.Threading.Thread(AddressOf Listen)
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub frm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        stopped = True
        Try
            If Not IsNothing(client) Then client.Close()
            If Not IsNothing(server) Then server.Stop()
        Catch ex As Exception
            Console.WriteLine("EventHandleClass: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Listens until the form is disposed. The service connects again when its connection drops,
    ''' so each connection is read to its end and the next one accepted. If the port cannot be
    ''' opened, it is tried again a second later.
    ''' </summary>
    Private Sub Listen()
        Do While Not stopped
            Try
                server = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, EVENT_PORT)
                server.Server.SetSocketOption(System.Net.Sockets.SocketOptionLevel.Socket, System.Net.Sockets.SocketOptionName.ReuseAddress, True)
                server.Start()
                Do While Not stopped
                    client = server.AcceptTcpClient()
                    Receive(client)
                    client.Close()
                Loop
            Catch ex As Exception
                If Not stopped Then
                    Console.WriteLine("EventHandleClass: " + ex.Message)
                    System.Threading.Thread.Sleep(1000)
                End If
            Finally
                server.Stop()
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Reads one connection. A message may arrive in several reads or several in one read; each
    ''' one ends at Chr(0).
    ''' </summary>
    Private Sub Receive(ByVal cl As System.Net.Sockets.TcpClient)
        Dim stream As System.Net.Sockets.NetworkStream = cl.GetStream()
        Dim buffer(4095) As Byte
        Dim received As Integer
        Dim msg As String = ""
        Dim pos As Integer

        Do
            received = stream.Read(buffer, 0, buffer.Length)
            If received = 0 Then
                Exit Do
            End If
            msg += System.Text.Encoding.ASCII.GetString(buffer, 0, received)

            pos = msg.IndexOf(Chr(0))
            Do While pos >= 0
                HandleEvent(msg.Substring(0, pos))
                msg = msg.Substring(pos + 1)
                pos = msg.IndexOf(Chr(0))
            Loop
        Loop
    End Sub

    ''' <summary>
    ''' Passes one event to the form. A message that cannot be read or handled is written to the
    ''' console and the next one is read.
    ''' </summary>
    Private Sub HandleEvent(ByVal text As String)
        Dim doc As New System.Xml.XmlDocument
        Dim ev As System.Xml.XmlNode

        Try
            doc.LoadXml(text)
            ev = doc.DocumentElement.SelectSingleNode("*")
            If IsNothing(ev) Then
                Exit Sub
            End If

            Select Case ev.Name
                Case "HeartBeatEvent"
                    ' Only tells that the service is alive.

                Case "StatusChangeEvent"
                    Dim statusNode As System.Xml.XmlNode = ev.SelectSingleNode("Status")
                    Dim amountNode As System.Xml.XmlNode = ev.SelectSingleNode("Amount")
                    If Not IsNothing(statusNode) Then
                        currentStatus = CInt(statusNode.InnerText)
                        frm.SetGuidance(frm.GetStatusString(currentStatus))
                    End If
                    ' Amount is in minor units, so 1250 is shown as "12.50".
                    If Not IsNothing(amountNode) And _
                       (currentStatus = frmMain.STATUS_CODE_DEPOSIT_WAIT Or currentStatus = frmMain.STATUS_CODE_DEPOSIT_COUNTING) Then
                        frm.SetDeposit(Format(CDbl(amountNode.InnerText) / 100, "#,##0.00"))
                    End If

                Case "GlyCashierEvent"
                    HandleCashierEvent(CInt(ev.Attributes("devid").InnerText), ev.SelectSingleNode("*"))

                Case "InventoryResponse"
                    frm.SetEventInventory(ev)
            End Select

        Catch ex As Exception
            Console.WriteLine("EventHandleClass: " + ex.GetBaseException().Message + " " + text)
        End Try
    End Sub

    ''' <summary>
    ''' Events of one device unit: devid 1 is the note unit, 2 the coin unit.
    ''' </summary>
    Private Sub HandleCashierEvent(ByVal devid As Integer, ByVal ev As System.Xml.XmlNode)
        If IsNothing(ev) Then
            Exit Sub
        End If

        Select Case ev.Name
            Case "eventStatusChange"
                frm.SetStatus(devid, ev.SelectSingleNode("DeviceStatusID").InnerText)
            Case "eventEmpty"
                frm.SetStatus(devid, "Empty")
            Case "eventLow"
                frm.SetStatus(devid, "NearEmpty")
            Case "eventExist"
                frm.SetStatus(devid, "Exist")
            Case "eventHigh"
                frm.SetStatus(devid, "NearFull")
            Case "eventFull"
                frm.SetStatus(devid, "Full")

            Case "eventError"
                Dim codeNode As System.Xml.XmlNode = ev.SelectSingleNode("ErrorCode")
                Dim urlNode As System.Xml.XmlNode = ev.SelectSingleNode("RecoveryURL")
                ' The recovery screen navigates to the URL, so an event without one shows nothing.
                If Not IsNothing(urlNode) AndAlso urlNode.InnerText <> "" Then
                    If IsNothing(codeNode) Then
                        frm.ShowRecoveryScreen("", urlNode.InnerText)
                    Else
                        frm.ShowRecoveryScreen(codeNode.InnerText, urlNode.InnerText)
                    End If
                End If

            Case "eventLocked", "eventClosed"
                ' After the note unit was unlocked for a replenishment from its cassette
                ' (repFC_state), locking or closing it again starts that replenishment.
                If devid = frmMain.DEVID_RBW100 And frm.repFC_state Then
                    frm.StartReplenishmentFromCassette()
                End If
        End Select
    End Sub

End Class
