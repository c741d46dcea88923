' Runs as a hidden WinForms process that prints one text file on an OPOS receipt printer and
' returns the outcome as the process exit code. Load reads settings and starts a background
' worker. The worker checks the command line, reads the first device name under the OPOS
' POSPrinter registry key, loads the file, then opens, claims and enables the device and prints in
' one transaction. Status events and Timer1 then settle the final result. mintOposPrnSetting
' records how far the device was opened, and ClosePrinter uses it to undo exactly those steps.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System
Imports System.IO
Imports System.Text

#Region "レジストリキー"
''' <summary>
''' Win32 registry constants and ANSI advapi32 declarations; handles are 32-bit Integers, so a key
''' handle is passed and returned as a plain Integer.
''' </summary>
Module Registry
    ' Access rights  アクセス権
    Public Const READ_CONTROL As Integer = &H20000
    'キーの問い合わせ
    Public Const KEY_QUERY_VALUE As Integer = &H1
    'キーの列挙
    Public Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    'キーの変更の通知
    Public Const KEY_NOTIFY As Integer = &H10
    Public Const SYNCHRONIZE As Integer = &H100000
    Public Const STANDARD_RIGHTS_READ As Integer = (READ_CONTROL)
    ' root item
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002              '(&H80000002)
    Public Const ERROR_SUCCESS As Short = 0
    ''' <summary>
    ''' Worked value: &amp;H20000 Or &amp;H1 Or &amp;H8 Or &amp;H10 = &amp;H20019; the And Not
    ''' SYNCHRONIZE step clears a bit that is not set, so the mask stays &amp;H20019.
    ''' </summary>
    Public Const KEY_READ As Integer = ((STANDARD_RIGHTS_READ Or KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And Not SYNCHRONIZE)

    ''' <summary>
    ''' Receives the subkey's last-write time from RegEnumKeyEx; only the name is used afterwards.
    ''' </summary>
    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    ''' <summary>
    ''' ANSI variant: lpName must be a preallocated buffer, and lpcbName carries the buffer size in
    ''' and the copied character count out.
    ''' </summary>
    Public Declare Function RegEnumKeyEx Lib "advapi32.dll" Alias "RegEnumKeyExA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpName As String, ByRef lpcbName As Integer, ByVal Reserved As Integer, ByVal lpClass As String, ByRef lpcbClass As Integer, ByRef lpftLastWriteTime As FILETIME) As Integer
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

End Module
#End Region


''' <summary>
''' Hidden form that hosts the OPOS control, Timer1 and the worker that performs the whole print
''' job.
''' </summary>
Friend Class Form1
    Inherits System.Windows.Forms.Form
#Region "メンバ変数定義"
    Dim mintOposPrnErrorCode As Integer         'プリンタエラーコード
    Dim mintOposPrnStatusCode As Integer        'プリンタステ−タスコード
    ''' <summary>
    ''' Progress ladder NONE, OPEN, CLAIM, ENABLED, SENDDATA. It is raised after each successful
    ''' open step and lowered step by step in ClosePrinter, so it must be set right after each step
    ''' succeeds.
    ''' </summary>
    Dim mintOposPrnSetting As Integer = OPOSPRN_STATUS_NONE   'プリンタの設定無し＝０、オープン済み=1、クレーム済み=2、デバイス使用可能=3、USB転送モード設定=4
#Region "文字コード変換"
    Dim mintCharacterSet As Integer               '変換前文字コード保持
    ''' <summary>
    ''' Code page number from settings; it is both applied to the device's CharacterSet and used to
    ''' build CHARSET_PRINTER.
    ''' </summary>
    Dim REC_CHARACTER_SET As Integer     '変換対象文字コード
#Region "印刷タイミングの制御"
    ''' <summary>
    ''' Timer1 delay in milliseconds; the worker's wait loop gives up after twice this value.
    ''' </summary>
    Dim mintResultRetTimerInterval As Integer   '戻り結果返信間隔（ミリ秒）
    ''' <summary>
    ''' Print outcome gathered from status events: 0 before printing, Integer.MaxValue once the job
    ''' is sent, 1001 once the timer is armed, or the lowest listed status code seen.
    ''' </summary>
    Dim mintStatus As Integer = 0
    ''' <summary>
    ''' Written by Timer1_Tick and read by the worker after mblnTimerProcEnd turns True.
    ''' </summary>
    Dim mintRetCodeByTimer As Integer = OPOSPRN_SUCCESS
    ''' <summary>
    ''' Handshake flag that Timer1_Tick raises to end the worker's wait loop.
    ''' </summary>
    Dim mblnTimerProcEnd As Boolean = False
    ''' <summary>
    ''' Encoding built from REC_CHARACTER_SET; GetEncoding throws for a code page number it does not
    ''' know, and InitValue does not catch that.
    ''' </summary>
    Dim CHARSET_PRINTER As System.Text.Encoding    'プリンタ+ID文字コード
#End Region

#End Region
#End Region

#Region "初期処理"
    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     初期処理を実施します。</summary>
    ''' <remarks>
    ''' </remarks>

    ''' ---------------------------------------------------------------------------------------------
    Private Function InitValue() As Integer
        ' Loads settings into fields and Timer1. It is called from Load before any printer work,
        ' and it always returns success when no exception occurs.
        REC_CHARACTER_SET = My.MySettings.Default.CharacterSet
        mintResultRetTimerInterval = My.MySettings.Default.ResultWaitMS
        Timer1.Interval = mintResultRetTimerInterval
        '対象文字コードのエンコーディングを取得
        CHARSET_PRINTER = System.Text.Encoding.GetEncoding(REC_CHARACTER_SET)
        mintOposPrnErrorCode = 0        'プリンタエラーコード
        mintOposPrnStatusCode = 0       'プリンタステ−タスコード
        InitValue = OPOSPRN_SUCCESS
    End Function

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     起動パラメータの取得と正当性チェック</summary>
    ''' <param name="strFileName"></param>
    ''' <remarks>
    '''     プリンタに送信するデータの参照ファイル名が起動パラメータから取得されます。
    ''' </remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Function GetArgsInfo(ByRef strFileName As String) As Integer

        ' Returns success at once if the caller already passed a file name. Otherwise it takes the
        ' name from the command line and returns a distinct code for a bad count, a missing file
        ' or an exception.
        Dim strArgs() As String
        Dim Cmds() As String
        Dim strCmd As String
        Dim intCnt As Integer
        Dim intRetCode As Integer


        'コマンドラインを取得
        Cmds = System.Environment.GetCommandLineArgs()

        intCnt = 0      '起動パラメータの数（初期化)
        intRetCode = OPOSPRN_SUCCESS  '戻り値設定（初期化）

        '引数にファイル名が直接設定されている場合
        If Not String.IsNullOrEmpty(strFileName) Then
            '処理なし
        Else
            '例外処理
            Try
                '起動パラメータが１つも設定されていないときエラー
                For Each strCmd In Cmds
                    ' ReDim Preserve grows the array by one per argument and keeps the earlier
                    ' entries, so strArgs ends up as a full copy of Cmds.
                    ReDim Preserve strArgs(intCnt)         '起動プロパティ数の再定義
                    strArgs(intCnt) = strCmd               '起動プロパティの設定
                    intCnt += 1                         '起動プロパティ数のカウントアップ
                Next

                '起動パラメータの数が１つ（プリンタに送信するデータソースのフルパスでないとき）、
                '又は起動パラメータの数が３以上の場合
                If (intCnt < 2 Or 3 <= intCnt) Then
                    ' GetCommandLineArgs puts the program path first, so exactly two entries are
                    ' required. For example, "app.exe C:\r.txt" gives 2 and passes, while a bare
                    ' "app.exe" (1) or one with two file names (3) fails.
                    intRetCode = OPOSPRN_ERR_ARGS_CNT_NG
                    Exit Try
                End If

                'プリンタに送信するデータソースの正当性チェック
                If Not IO.File.Exists(strArgs(1)) Then
                    ' strArgs(1) is the first real argument; a missing file stops here before the
                    ' printer is touched.
                    intRetCode = OPOSPRN_ERR_ARGS_FILE_NOEXIST
                    Exit Try
                End If

                '送信ファイル名を設定
                strFileName = strArgs(1)
            Catch
                '例外発生時の終了コード設定
                intRetCode = OPOSPRN_ERR_ARGS_EXCEPTION
            End Try
        End If

        Return intRetCode
    End Function
#End Region
#Region "印刷ﾙｰﾄﾝ"
#Region "プリンタ情報取得"
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 機能      : XmlDocument のDOMをdisplayする
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub DisplayTree(ByVal node As XmlNode)
        ' Depth-first, pre-order walk: each node is written to the console before its children,
        ' and children are visited left to right through NextSibling.
        If Not IsNothing(node) Then
            Format(node)
        End If

        If node.HasChildNodes Then
            node = node.FirstChild
            While Not IsNothing(node)
                Call DisplayTree(node)
                node = node.NextSibling
            End While
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' [機能] Node表示フォーマット
    '
    ' [引数]
    '   node - XmlNode 
    '
    ' [戻値] 表示フォーマット
    '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Format(ByVal node As XmlNode)
        ' Leaf nodes print as tab, name<value>. Parent nodes print their name on one line, with
        ' name<value> pairs for each attribute when the node is an element.
        If Not node.HasChildNodes Then
            System.Console.WriteLine(vbTab & node.Name & "<" & node.Value & ">")
        Else
            System.Console.Write(node.Name)
            If XmlNodeType.Element = node.NodeType Then
                Dim attrmap As XmlNamedNodeMap = node.Attributes
                For Each attr As XmlNode In attrmap
                    System.Console.Write(" " & attr.Name & _
                    "<" & attr.Value & "> ")
                Next
            End If
            System.Console.WriteLine()
        End If

    End Sub

    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     登録されているプリンタ名を取得します。</summary>
    ''' <param name="strPrinterName"></param>
    ''' <remarks>
    '''     レジストリキーを列挙し、登録されているプリンタ名が取得されます。
    ''' </remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Function GetPrinterName(ByRef strPrinterName As String) As Integer

        ' Returns the name of the first subkey of the OPOS POSPrinter key in HKLM; OpenPrinter
        ' later passes this name to Open.
        Dim rv As Integer
        Dim HKey As Integer
        Dim intIndex As Integer = 0
        Const MAX_KEY_LENGTH As Integer = 128
        Const MAX_CLASS_LENGTH As Integer = 128
        Dim lpcbName As Integer = MAX_KEY_LENGTH
        Dim lpcbClass As Integer = MAX_CLASS_LENGTH
        Dim lpName As String
        Dim lpClass As String
        Dim ft As FILETIME
        Dim intRetCode As Integer

        ' Both buffers are prefilled with 128 null characters because the ANSI API writes into the
        ' existing string storage.
        lpName = New String(vbNullChar, lpcbName)
        lpClass = New String(vbNullChar, lpcbClass)
        intRetCode = OPOSPRN_SUCCESS
        'HKEY_LOCAL_MACHINE (&H80000002)を読み込む


        '引数にプリンタ名が直接設定されている場合
        If Not String.IsNullOrEmpty(strPrinterName) Then
            '処理なし
        Else

            'レジストリ情報の生成に失敗した場合の例外処理
            Try
                'レジストリ キーを生成
                rv = RegOpenKeyEx(HKEY_LOCAL_MACHINE, "Software\OLEforRetail\ServiceOPOS\POSPrinter", 0, KEY_READ, HKey)
                ' A failure to open the key returns the open error code; the key is closed only on
                ' the enumeration path.
                If rv <> ERROR_SUCCESS Then
                    intRetCode = OPOSPRN_ERR_REG_OPEN_NG
                    Exit Try
                End If

                'レジストリキーの列挙
                rv = RegEnumKeyEx(HKey, intIndex, lpName, lpcbName, 0, lpClass, lpcbClass, ft)
                'レジストリキーの開放
                RegCloseKey(HKey)

                ' Only index 0 is enumerated, so with several registered devices the first one
                ' wins. On success lpcbName holds the name length without its terminator, and the
                ' Substring below uses it to drop the padding.
                If rv <> ERROR_SUCCESS Then
                    intRetCode = OPOSPRN_ERR_REG_READ_NG
                    Exit Try
                End If

                'レジストリのPrinterName情報を取得
                strPrinterName = lpName.Substring(0, lpcbName)

            Catch
                'レジストリ情報生成失敗
                If HKey <> Nothing Then
                    RegCloseKey(HKey)
                End If
                ' On an exception the name is cleared, so the caller never gets a partly read
                ' value.
                strPrinterName = ""
                '例外発生時の終了コード設定
                intRetCode = OPOSPRN_ERR_REG_EXCEPTION
            End Try
        End If

        Return intRetCode
    End Function
#End Region
#Region "印刷データを取得"
    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     印刷対象のデータを取得します。</summary>
    ''' <param name="strFileName"></param>
    ''' <param name="strPrintData"></param>
    ''' <remarks>
    ''' </remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Function GetPrintData(ByVal strFileName As String, ByRef strPrintData() As String) As Integer

        ' Reads the whole file as Shift_JIS and splits it on CRLF into one print line per element.
        Dim FILE_READER As StreamReader
        Dim intRetCode As Integer

        intRetCode = OPOSPRN_SUCCESS  '戻り値設定（初期化）

        'ファイル読み込みに失敗した場合の例外処理
        Try
            'ファイルストリームの読み込み
            FILE_READER = New StreamReader(strFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))

            ' Split option 0 keeps empty entries, so a file ending in CRLF yields a final empty
            ' string that is still printed as an empty line. Lone LF characters stay inside a
            ' line.
            strPrintData = FILE_READER.ReadToEnd().Split({vbCrLf}, 0)

            'ファイルストリームのクローズ
            FILE_READER.Close()

        Catch
            ' Any read or decode exception maps to this fixed code; strPrintData is then left
            ' unassigned.
            intRetCode = 601

        End Try

        Return intRetCode

    End Function
#End Region
#Region "プリンタオープン処理"
    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     プリンタオープン処理を実施します。</summary>
    ''' <param name="strPrnName"></param>
    ''' <remarks>
    ''' </remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Function OpenPrinter(ByVal strPrnName As String) As Integer

        ' Runs Open, ClaimDevice and DeviceEnabled in that order. After each step succeeds,
        ' mintOposPrnSetting is raised so ClosePrinter can undo a partial open.
        Dim intError As Integer
        Dim intRetCode As Integer

        intRetCode = OPOSPRN_SUCCESS  '戻り値設定（初期化）

        Try
            'プリンタオープンを行う。
            intError = POSPrinter1.Open(strPrnName)
            ' OPOS errors become intError + OPOSPRN_RESULT_OFFSET. A result of 114 is first
            ' replaced by ResultCodeExtended, so the returned value is the extended code plus the
            ' offset.
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If

            'プリンタオープン済み設定
            mintOposPrnSetting = OPOSPRN_STATUS_OPEN

            'プリンタ着信を行う
            intError = POSPrinter1.ClaimDevice(0)
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If

            'プリンタクレーム済み設定
            mintOposPrnSetting = OPOSPRN_STATUS_CLAIM

            'プリンタ使用可能状態設定
            POSPrinter1.PowerNotify = 1             'プリンタ電源通知を受信する
            ' Setting DeviceEnabled returns nothing, so the following ResultCode read is how its
            ' failure is detected.
            POSPrinter1.DeviceEnabled = True        'デバイスが使用可能な状態かを返す

            'プリンタ使用可能状態判定
            intError = POSPrinter1.ResultCode
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If

            'プリンタ使用可能済み設定
            mintOposPrnSetting = OPOSPRN_STATUS_ENABLED

            'カバーセンサーと用紙切れセンサーを備えているか
            If (POSPrinter1.CapCoverSensor) = False Or (POSPrinter1.CapRecEmptySensor) = False Then
                ' The device must report both a cover sensor and a receipt-empty sensor; if either
                ' is missing the open fails, and the device stays enabled for ClosePrinter to
                ' undo.
                intRetCode = OPOSPRN_ERR_PRN_SENSE_NG
                Exit Try
            End If

            '共通インターフェースの設定
            mintCharacterSet = POSPrinter1.CharacterSet '文字コード保持
            ' The device's previous CharacterSet is saved in mintCharacterSet before the
            ' configured code page replaces it.
            POSPrinter1.CharacterSet = REC_CHARACTER_SET '文字コードを変換
            POSPrinter1.FlagWhenIdle = True 'スループットを維持

        Catch
            ' An exception thrown by the control ends the open; the state reached so far stays in
            ' mintOposPrnSetting.
            intRetCode = OPOSPRN_ERR_PRN_EXCEPTION
        End Try
        Return intRetCode
    End Function
#End Region
#Region "プリンタ送信処理"
    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     プリンタ送信処理を実施します。</summary>
    ''' <param name="strPrintData"></param>
    ''' <remarks>
    ''' </remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Function SendDataToPrinter(ByVal strPrintData() As String) As Integer

        ' Prints every data line, then RecLinesToPaperCut blank lines and a cut command, all
        ' inside one transaction on station 2.
        Dim intRow As Integer
        Dim intLine As Integer
        Dim intError As Integer
        Dim intRetCode As Integer

        intRetCode = OPOSPRN_SUCCESS  '戻り値設定（初期化）

        ' The state is set to SENDDATA before any check, so ClosePrinter always restores the print
        ' mode, even when printing fails early.
        Try
            'デバイスステータスイベントと印刷完了イベントを応答する
            POSPrinter1.AsyncMode = False

            'プリンタの状態が印刷状態(直接印刷)
            mintOposPrnSetting = OPOSPRN_STATUS_SENDDATA

            'プリンタ正常かどうかを判定する
            If (POSPrinter1.CtlState) <> 2 Then
                ' Any control state other than 2 refuses to print.
                intRetCode = OPOSPRN_ERR_PRN_STATUS_NG
                Exit Try
            End If

            'レシートステーション
            Dim intStation As Integer = 2

            'トランザクション管理
            intError = POSPrinter1.TransactionPrint(intStation, 11)
            ' Code 11 opens the transaction; each call inside it uses the same
            ' 114-to-extended-code rule as OpenPrinter.
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If

            '印刷向きの設定
            intError = POSPrinter1.RotatePrint(intStation, 1)
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If

            '印刷する文字列の指定
            POSPrinter1.BinaryConversion = 0
            For intRow = 0 To strPrintData.Length - 1
                ' Lines are sent in file order, and the first failing line aborts the rest of the
                ' job.
                intError = POSPrinter1.PrintNormal(intStation, (strPrintData(intRow)))
                If (intError <> 0) Then
                    If (intError = 114) Then
                        intError = POSPrinter1.ResultCodeExtended()
                    End If
                    intRetCode = intError + OPOSPRN_RESULT_OFFSET
                    Exit Try
                End If
            Next intRow

            POSPrinter1.BinaryConversion = 0
            ' Feeds enough blank lines to move the last printed line past the cutter before the
            ' cut command below.
            For intLine = 1 To POSPrinter1.RecLinesToPaperCut
                intError = POSPrinter1.PrintNormal(intStation, vbCrLf)
                If (intError <> 0) Then
                    If (intError = 114) Then
                        intError = POSPrinter1.ResultCodeExtended()
                    End If
                    intRetCode = intError + OPOSPRN_RESULT_OFFSET
                    Exit Try
                End If
            Next intLine

            '用紙カットの指定
            intError = POSPrinter1.PrintNormal(intStation, PRN_PAPER_CUT)
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If
            ' Integer.MaxValue arms status tracking before the closing transaction call, so
            ' StatusUpdateEvent can tell post-send events from earlier ones.
            mintStatus = Integer.MaxValue
            'トランザクション終了
            intError = POSPrinter1.TransactionPrint(intStation, 12)
            ' Code 12 ends the transaction; a failure here still leaves mintStatus armed.
            If (intError <> 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intRetCode = intError + OPOSPRN_RESULT_OFFSET
                Exit Try
            End If

        Catch
            intRetCode = OPOSPRN_ERR_PRN_EXCEPTION
        End Try

        ' Runs on every path, including after an exception, to put the control back into
        ' asynchronous, flag-when-idle mode.
        POSPrinter1.AsyncMode = True
        POSPrinter1.FlagWhenIdle = True

        SendDataToPrinter = intRetCode
    End Function
#End Region
#End Region
#Region "後処理"
    ''' ---------------------------------------------------------------------------------------------
    ''' <summary>
    '''     後処理を実施します。</summary>
    ''' <remarks>
    ''' </remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Function ClosePrinter() As Boolean
        ' Undoes the open in reverse order. Each block lowers mintOposPrnSetting one step, so the
        ' next block runs. For example, state CLAIM skips the first two blocks, releases the
        ' device, then closes it.
        Dim intError As Integer
        ' Only the first non-zero error is kept, in the same offset form as elsewhere; a later
        ' failure never overwrites it.
        Dim intError_org As Integer = 0
        '印刷モードか確認
        If (mintOposPrnSetting = OPOSPRN_STATUS_SENDDATA) Then
            '通常モードに戻す
            POSPrinter1.BinaryConversion = 0
            POSPrinter1.AsyncMode = True
            POSPrinter1.FlagWhenIdle = True
            mintOposPrnSetting = OPOSPRN_STATUS_ENABLED
        End If


        '使用可能状態か確認
        If (mintOposPrnSetting = OPOSPRN_STATUS_ENABLED) Then
            '使用不可能に設定する
            POSPrinter1.PowerNotify = 0
            ' PowerNotify is cleared first, so ErrorEvent and StatusUpdateEvent ignore any events
            ' raised while the device shuts down.
            POSPrinter1.DeviceEnabled = False
            intError = POSPrinter1.ResultCode()
            If (intError <> 0 AndAlso intError_org = 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intError_org = intError + OPOSPRN_RESULT_OFFSET
            End If
            ' The state drops even if disabling failed, so the release and close steps still run.
            mintOposPrnSetting = OPOSPRN_STATUS_CLAIM
        End If

        'クレーム済みか確認
        If (mintOposPrnSetting = OPOSPRN_STATUS_CLAIM) Then
            'クレームを解除する
            intError = POSPrinter1.ReleaseDevice()
            ' Release and Close are tried even after earlier failures.
            If (intError <> 0 AndAlso intError_org = 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intError_org = intError + OPOSPRN_RESULT_OFFSET
            End If
            mintOposPrnSetting = OPOSPRN_STATUS_OPEN
        End If

        'オープン済みか確認
        If (mintOposPrnSetting = OPOSPRN_STATUS_OPEN) Then
            'プリンタのクローズを行う
            intError = POSPrinter1.Close()
            If (intError <> 0 AndAlso intError_org = 0) Then
                If (intError = 114) Then
                    intError = POSPrinter1.ResultCodeExtended()
                End If
                intError_org = intError + OPOSPRN_RESULT_OFFSET
            End If
        End If
    End Function
#End Region


    ''' <summary>
    ''' An InitValue failure ends the process at once with its code; otherwise the form hides and
    ''' the print job runs on the worker thread.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim intRetCode As Integer = OPOSPRN_SUCCESS         '戻り値
        intRetCode = InitValue()            '初期処理
        If OPOSPRN_SUCCESS <> intRetCode Then
            System.Environment.Exit(intRetCode)
        End If
        Me.Visible = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub


    '====================================================================================================.

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' [機能]
    ' このサンプルプログラムには起動パラメータが必ず含まれるものと仮定しています。
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub POSPrinter1_OutputCompleteEvent(ByVal sender As System.Object, ByVal e As AxSMJOPOSPOSPrinterControlObjectLib._DPOSPrinterEvents_OutputCompleteEventEvent) Handles POSPrinter1.OutputCompleteEvent
    End Sub

    ''' <summary>
    ''' Acts only while PowerNotify is 1, that is, between OpenPrinter enabling the device and
    ''' ClosePrinter disabling it.
    ''' </summary>
    Private Sub POSPrinter1_ErrorEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxSMJOPOSPOSPrinterControlObjectLib._DPOSPrinterEvents_ErrorEventEvent) Handles POSPrinter1.ErrorEvent

        If POSPrinter1.PowerNotify() = 1 Then
            mintOposPrnErrorCode = 0
            ' Applies the same 114-to-extended-code rule, so the exit code matches the form the
            ' worker would report.
            If eventArgs.resultCode = 114 Then
                mintOposPrnErrorCode = eventArgs.resultCodeExtended
            Else
                mintOposPrnErrorCode = eventArgs.resultCode
            End If
            ClosePrinter()
            ' Undoes the open and exits the process directly, ahead of the worker's normal result.
            System.Environment.Exit(OPOSPRN_RESULT_OFFSET + mintOposPrnErrorCode)
        End If

    End Sub

    ''' <summary>
    ''' Gathers printer status into mintStatus while PowerNotify is 1.
    ''' </summary>
    Private Sub POSPrinter1_StatusUpdateEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxSMJOPOSPOSPrinterControlObjectLib._DPOSPrinterEvents_StatusUpdateEventEvent) Handles POSPrinter1.StatusUpdateEvent

        If POSPrinter1.PowerNotify() = 1 Then
            mintOposPrnStatusCode = eventArgs.status
            Select Case mintOposPrnStatusCode
                Case 24
                    ' Each listed status replaces mintStatus when its code is lower or when
                    ' mintStatus is still 1001. After the job is sent, any listed status beats
                    ' Integer.MaxValue, and a later status overrides a pending 1001.
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 11
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 2002 'ラインサーマルレバー開き
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 2003 'ラインサーマルヘッド過熱（一時停止中）
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 2004 'シリアルエラー
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 62  '0x003E デバイス使っていない
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 25
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 45
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 46
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                Case 47
                    If mintStatus > mintOposPrnStatusCode Or mintStatus = 1001 Then
                        mintStatus = mintOposPrnStatusCode
                    End If
                ' 1001 arms Timer1 only if nothing else was recorded since the send. If status 24
                ' arrived first, mintStatus is 24, the timer never starts, and the worker times
                ' out with OPOSPRN_ERR_PRN_STATUS_NG.
                Case 1001
                    If mintStatus = Integer.MaxValue Then
                        mintStatus = mintOposPrnStatusCode
                        Timer1.Enabled = True
                        Timer1.Start()
                    End If
            End Select
        End If
    End Sub

    Private Sub Timer1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Disposed

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A still-pending 1001 after one interval means success; any other status becomes
        ' OPOSPRN_RESULT_OFFSET plus that status.
        If mintStatus = 1001 Then
            mintRetCodeByTimer = OPOSPRN_SUCCESS
        Else
            mintRetCodeByTimer = OPOSPRN_RESULT_OFFSET + mintStatus
        End If
        Timer1.Stop()
        Timer1.Enabled = False
        ' Raised only after the result is stored, so the worker reads a complete
        ' mintRetCodeByTimer.
        mblnTimerProcEnd = True
    End Sub

    ''' <summary>
    ''' Runs the print pipeline. Steps before OpenPrinter return their code without touching the
    ''' device, and later failures call ClosePrinter first. e.Result always carries an Integer to
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim intRetCode As Integer = OPOSPRN_SUCCESS         '戻り値

        Dim strPrintData() As String           '送信データ
        Dim strDataFile As String              '参照情報ファイル名
        Dim strPrinterName As String           '送信プリンタ名

        'プリンタに送信するデータソースの正当性チェック
        strDataFile = ""
        intRetCode = GetArgsInfo(strDataFile)
        If OPOSPRN_SUCCESS <> intRetCode Then
            e.Result = intRetCode
            Exit Sub
        End If

        'プリンタ名称取得
        strPrinterName = ""
        intRetCode = GetPrinterName(strPrinterName)
        If OPOSPRN_SUCCESS <> intRetCode Then
            e.Result = intRetCode
            Exit Sub
        End If

        '印刷対象のデータを取得
        intRetCode = GetPrintData(strDataFile, strPrintData)
        If OPOSPRN_SUCCESS <> intRetCode Then
            e.Result = intRetCode
            Exit Sub
        End If

        'OPOSプリンタオープン処理
        intRetCode = OpenPrinter(strPrinterName)
        If OPOSPRN_SUCCESS <> intRetCode Then
            ClosePrinter()
            e.Result = intRetCode
            Exit Sub
        End If

        '印刷処理
        intRetCode = SendDataToPrinter(strPrintData)
        If (OPOSPRN_SUCCESS <> intRetCode) Then
            ClosePrinter()
            e.Result = intRetCode
            Exit Sub
        End If

        '一定時間待機
        mblnTimerProcEnd = False
        ' -1 marks that no timer result has arrived yet; it is replaced only when Timer1_Tick
        ' runs.
        mintRetCodeByTimer = -1
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' Waits for Timer1_Tick, for at most twice the timer interval. For example, with
        ' ResultWaitMS 500 the loop gives up after about 1000 ms.
        Do Until mblnTimerProcEnd = True
            My.Application.DoEvents()
            If sw.ElapsedMilliseconds > Timer1.Interval * 2 Then
                Exit Do
            End If
        Loop
        If mblnTimerProcEnd = True Then
            intRetCode = mintRetCodeByTimer
        Else
            ' A timeout, with no 1001 or with an earlier competing status, is reported as a status
            ' error.
            intRetCode = OPOSPRN_ERR_PRN_STATUS_NG
        End If
        ' The device is undone on both outcomes before the result is returned.
        ClosePrinter()

        e.Result = intRetCode

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The worker's result becomes the process exit code.
        System.Environment.Exit(CInt(e.Result))
    End Sub

    ''' <summary>
    ''' The STA thread is needed for the WinForms message loop and the hosted control; Run uses the
    ''' default Form1 instance.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.Form1)
    End Sub


End Class
