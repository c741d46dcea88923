' Formats a 35-column text receipt journal and appends it line by line to frmMain's journal box.
' The constructor loads header and footer lines from POSSimple.ini in the current directory.
' PrintHeader and PrintFooter frame a sale using the form's total, cash and change boxes. The
' replenishment and cancellation printers list denominations through GetDenominationTotal, and all
' output goes through PrintJournal.
Imports System.IO

Public Class PrintClass
    ''' <summary>
    ''' Header and footer text loaded from the INI file, stored at indexes 1 to MAXLINE; index 0
    ''' stays empty, so the printing loops start at 1.
    ''' </summary>
    Private JH_Line As String()
    Private JF_Line As String()
    Private pFrm As frmMain

    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" _
    (ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer


    Sub New(ByVal frm As frmMain)
        pFrm = frm
        ' Get working directory
        Dim temp As String
        Dim idx As Integer
        Dim maxLine As String
        Dim path As String

        path = IO.Directory.GetCurrentDirectory

        ' Get Service Object
        temp = GetIni("ServiceObject", "DEVICE", "RBWRCW", path & "\POSSimple.ini")

        ' Get initial journal header
        maxLine = GetIni("JournalHeader", "MAXLINE", "4", path & "\POSSimple.ini")
        ' ReDim to MAXLINE gives MAXLINE+1 slots, so the default of 4 yields indexes 0 to 4, with
        ' LINE1 to LINE4 at 1 to 4.
        ReDim JH_Line(CInt(maxLine))

        For idx = 1 To CInt(maxLine)
            JH_Line(idx) = GetIni("JournalHeader", "LINE" & idx, "", path & "\POSSimple.ini")
        Next

        ' Footer uses the same scheme with 2 lines by default; a missing LINEn key yields an empty
        ' string, printed as a blank centered line.
        maxLine = GetIni("JournalFooter", "MAXLINE", "2", path & "\POSSimple.ini")
        ReDim JF_Line(CInt(maxLine))

        For idx = 1 To CInt(maxLine)
            JF_Line(idx) = GetIni("JournalFooter", "LINE" & idx, "", path & "\POSSimple.ini")
        Next
    End Sub

    ''' <summary>
    ''' Reads one INI value through the Win32 API into a 255-space buffer; the API writes a
    ''' null-terminated string, so only the text before the first Chr(0) is returned, or Defaults
    ''' when the key is absent.
    ''' </summary>
    Private Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim wks As String

        wks = Space(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, wks, Len(wks), Filename)
        GetIni = Left(wks, InStr(wks, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' Left-pads text to center it in 35 columns; Int floors the half, so "ABCD" gets Int(31/2) =
    ''' 15 spaces.
    ''' </summary>
    Public Function Center(ByVal str As String) As String
        Dim spl As Integer
        spl = Int((35 - str.Length) / 2)
        Center = Space(spl) & str
    End Function

    ''' <summary>
    ''' Appends the line and a CRLF, moves the caret to the end, then focuses and scrolls the box so
    ''' the newest line is visible.
    ''' </summary>
    Public Sub PrintJournal(ByVal str As String)
        pFrm.txtJournal.Text = pFrm.txtJournal.Text & str & vbCrLf
        pFrm.txtJournal.SelectionStart = pFrm.txtJournal.Text.Length
        pFrm.txtJournal.Focus()
        pFrm.txtJournal.ScrollToCaret()
    End Sub

    Public Sub PrintHeader()
        Dim idx As Integer
        For idx = 1 To JH_Line.Length - 1
            PrintJournal(Center(JH_Line(idx)))
        Next

        ' The extra vbCrLf plus PrintJournal's own CRLF leaves a blank line before the column
        ' titles.
        PrintJournal(Center(Now.ToString("MM/dd/yyyy HH:mm:ss")) & vbCrLf)

        PrintJournal("#:Name" & Space(16) & "QTY" & Space(4) & "Amount")
        PrintJournal("-----------------------------------")
    End Sub

    Public Sub PrintFooter(ByVal paied As Boolean, ByVal unpaidAmount As Integer)
        PrintJournal("-----------------------------------")

        ' After 20 spaces and a 6-character label, the value is right-aligned in 9 characters to
        ' end at column 35; for example, "12.50" gets 4 leading spaces.
        PrintJournal(Space(20) & "TOTAL " & Space(9 - pFrm.txtTotal.Text.Length) & pFrm.txtTotal.Text & vbCrLf)
        PrintJournal(Space(20) & "Cash  " & Space(9 - pFrm.txtDeposit.Text.Length) & pFrm.txtDeposit.Text)

        PrintJournal(Space(20) & "Change" & Space(9 - pFrm.txtChange.Text.Length) & pFrm.txtChange.Text & vbCrLf & vbCrLf)
        ' unpaidAmount is in cents: 1250 prints as "12.50". txtChange must hold numeric text.
        If Not paied And CDbl(pFrm.txtChange.Text) > 0 Then
            PrintJournal("Non Paied Amount is " & Format((unpaidAmount / 100), "##0.#0") & "Euro")
            PrintJournal("!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!")
            PrintJournal("The Change is not paied. ")
            PrintJournal("Please goto customer desk with this")
            PrintJournal("ticket.")
            PrintJournal("!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!")
        End If

        Dim idx As Integer
        For idx = 1 To JF_Line.Length - 1
            PrintJournal(Center(JF_Line(idx)))
        Next
        PrintJournal("===================================")
    End Sub

    Public Sub PrintRepFEHeader()
        PrintJournal(Center(Now.ToString("MM/dd/yyyy HH:mm:ss")) & vbCrLf)
        PrintJournal(Center("Replenishment From Entrance"))

        PrintJournal("Denomination" & Space(8) & "QTY" & Space(6) & "Amount")
        PrintJournal("-----------------------------------")
    End Sub
    Public Sub PrintEndRepFE(ByVal cash As WebReference1.CashType)
        PrintJournal("-----------------------------------")
        GetDenominationTotal(cash.Denomination)
        PrintJournal("===================================")
    End Sub

    Public Sub PrintRepFCHeader()
        PrintJournal(Center(Now.ToString("MM/dd/yyyy HH:mm:ss")) & vbCrLf)
        PrintJournal(Center("Replenishment From Cassette"))

        PrintJournal("Denomination" & Space(8) & "QTY" & Space(6) & "Amount")
        PrintJournal("-----------------------------------")
    End Sub
    Public Sub PrintEndRepFC(ByVal cash As WebReference1.CashType)
        PrintJournal("-----------------------------------")
        GetDenominationTotal(cash.Denomination)
        PrintJournal("===================================")
    End Sub

    ''' <summary>
    ''' Prints one row per denomination and returns the sum in cents, with fv in cents. The value is
    ''' padded to 15, the piece count right-aligned in 8 and the amount in 12. For example, fv 500
    ''' with Piece 3 prints 5.00, 3 and 15.00 and adds 1500. A Nothing array prints "Nothing" and
    ''' returns 0.
    ''' </summary>
    Function GetDenominationTotal(ByVal denomination() As WebReference1.DenominationType) As Integer
        Dim denom As WebReference1.DenominationType
        Dim total As Integer
        Dim sAmount As String
        Dim sValue As String
        Dim idx As Integer
        total = 0

        If Not IsNothing(denomination) Then
            For idx = 0 To denomination.Length - 1
                denom = denomination(idx)
                sAmount = Format(denom.Piece * (denom.fv / 100), "#,##0.#0")
                sValue = Format(denom.fv / 100, "#,##0.#0")
                total += denom.Piece * CInt(denom.fv)
                PrintJournal(sValue & Space(15 - sValue.Length) & Space(8 - denom.Piece.Length) & denom.Piece & Space(12 - sAmount.Length) & sAmount)
            Next
        Else
            PrintJournal(Center("Nothing"))
        End If

        GetDenominationTotal = total
    End Function

    ''' <summary>
    ''' Prints each entry's table under a heading chosen by type (1 or 2), then compares the first
    ''' two totals. If they differ, the difference is shown in euros; for example, 2000 and 1500
    ''' print 5.00Euro.
    ''' </summary>
    Public Sub PrintCancelCashin(ByVal cash() As WebReference1.CashType)
        Dim total(2) As Integer
        Dim idx As Integer
        PrintJournal("-----------------------------------")
        PrintJournal("************ CANCELLED ************")
        For idx = 0 To cash.Length - 1
            total(idx) = 0
            If cash(idx).type = 1 Then
                PrintJournal(Center("Cash In Details"))
            End If
            If cash(idx).type = 2 Then
                PrintJournal(Center("Returned Cash Details"))
            End If
            total(idx) = GetDenominationTotal(cash(idx).Denomination)
        Next
        If total(0) <> total(1) Then
            PrintJournal("!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!")
            PrintJournal("Please goto customer desk with this")
            PrintJournal("ticket and get cash. " & Format(((total(0) - total(1)) / 100), "#,##0.#0") & "Euro")
            PrintJournal("!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!")
        End If
        PrintJournal("===================================")
    End Sub

End Class
