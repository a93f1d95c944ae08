' Builds a fixed-width WN (name change) command from the form's text boxes, sends it over TCP to a
' device, and shows the reply. The constructor stores the target address, the port and the format
' number chosen on the previous screen, and fills default field values. CmdWN_Click validates the
' fields, formats SendStrings, connects (or borrows the V2JEHCTest1 client when the port is 0),
' writes the Shift_JIS bytes, and polls the stream until a 10-byte status header, a 64-byte reply
' or a one-second timeout ends the wait. Replies and messages are appended to RecvText, and
' buffers and flags are fields reused across clicks.
Imports System.Math
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Namespace V2JEHCTest
Public Class V2JEHCTest4
    Dim ComNo As String
    Dim IpAddr As IPAddress
    Dim intPortNo As Int32
    Dim TimerSuccess As Integer
    Dim gDriveMode As String
    Dim SendStrings As String
    ''' <summary>
    ''' Raw per-read buffer of 257 bytes; each Read copies its bytes out into the growing local
    ''' tempByte array.
    ''' </summary>
    Dim bytReceiveBuffer(256) As Byte
    ''' <summary>
    ''' Holds a copy of the first 10 or 64 accumulated bytes for decoding, and is re-dimensioned to
    ''' exactly that size before each use.
    ''' </summary>
    Dim bytReceiveBuffer1(256) As Byte
    Dim bytSendBuffer1(255) As Byte
    Dim bytSendBuffer(255) As Byte
    ''' <summary>
    ''' Ends the polling loop in CmdWN_Click; every timeout and error-header branch sets it.
    ''' </summary>
    Dim RecvEndFLG As Boolean
    ''' <summary>
    ''' Only the values 0 and 99 are assigned in this class; 99 stops the jump back to keepGoing
    ''' after the polling loop.
    ''' </summary>
    Dim RetryCount As Integer = 0

    ''' <summary>
    ''' Format number from the previous screen; CmdWN_Click uses it to limit which format WNTEXT3
    ''' may hold.
    ''' </summary>
    Dim FmNo As String

    'コンストラクタ
    Public Sub New(ByVal ComNo As String, ByVal Pipadd As String, ByVal Pport1 As String, ByVal FM As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        IPAddBox.Text = Pipadd
        ' IPAddress.Parse and CInt throw on a malformed address or port, so the form cannot be
        ' built from bad connection text.
        IpAddr = IPAddress.Parse(Pipadd)
        intPortNo = CInt(Pport1)

        '前画面が選択したフォーマット番号を取得
        FmNo = FM

        ' Defaults: command code padded to six characters, sub number 01, empty name fields, and
        ' an S that the sent string also hard-codes at its end.
        WNTEXT1.Text = "WN    "
        WNTEXT2.Text = ComNo
        WNTEXT3.Text = FM
        WNTEXT4.Text = "01"
        WNTEXT5.Text = ""
        WNTEXT6.Text = ""
        WNTEXT7.Text = "S"
        SendText.Text = ""
        RecvText.Text = ""
    End Sub

    ' ****************************************
    '  閉じる
    ' ****************************************
    Private Sub CmdRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRet.Click
        Me.Close()
    End Sub

    ' ****************************************
    '  名称変更
    ' ****************************************
    Private Sub CmdWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWN.Click

        Dim readLen As Integer
        Dim byteLen As Integer = 0
        Dim tempStr As String = ""
        Dim tempByte As Byte() = New Byte(0) {}
        Dim FirstFLG As Boolean = False
        Dim startTime As Long
        Dim endTime As Long
        Dim readCnt As Integer = 0

        'フォーマットチェック
        '機器が押した番号
        Select Case FmNo
            ' Format 1 accepts WNTEXT3 of 1 or 2, format 3 accepts 3 or 4, and format 5 accepts
            ' only 5; any other FmNo skips this check.
            Case "1"
                If WNTEXT3.Text <> "1" And WNTEXT3.Text <> "2" Then
                    RecvText.Text = RecvText.Text & "フォーマット番号が正しくない。(2,3)" & vbCrLf
                    Exit Sub
                End If
            Case "3"
                If WNTEXT3.Text <> "3" And WNTEXT3.Text <> "4" Then
                    RecvText.Text = RecvText.Text & "フォーマット番号が正しくない。(3,4)" & vbCrLf
                    Exit Sub
                End If
            Case "5"
                If WNTEXT3.Text <> "5" Then
                    RecvText.Text = RecvText.Text & "フォーマット番号が正しくない。(5)" & vbCrLf
                    Exit Sub
                End If
        End Select


        '略名がブランク判定チェック
        If Trim(WNTEXT5.Text) = "" Then
            RecvText.Text = RecvText.Text & "略名がブランクです。" & vbCrLf
            Exit Sub
        End If

        '正式名称がブランク判定チェック
        If Trim(WNTEXT6.Text) = "" Then
            RecvText.Text = RecvText.Text & "正式名称がブランクです。" & vbCrLf
            Exit Sub
        End If

        'サブがブランク判定チェック
        If Trim(WNTEXT4.Text) = "" Then
            RecvText.Text = RecvText.Text & "サブがブランクです。" & vbCrLf
            Exit Sub
        End If

        ' Each failed check above appends a message and returns before any network work, so the
        ' counters are reset only for a valid request.
        RetryCount = 0
        '送信コマンド作成
        TimerSuccess = 0
        gDriveMode = "WN    "
        ' Fixed-width layout: 6-character command, station number left-padded with zeros to 4,
        ' 1-character format, sub number zero-padded to 2, short name padded to 20, full name
        ' padded to 30, then S; for station 12 and sub 1 the numeric fields become 0012 and 01.
        SendStrings = MidB(WNTEXT1.Text & "     ", 1, 6) & MidB("0000" & WNTEXT2.Text, (LenB(WNTEXT2.Text) + 1), 4) _
                      & MidB(WNTEXT3.Text & " ", 1, 1) & MidB("00" & CInt(WNTEXT4.Text), (LenB(CInt(WNTEXT4.Text)) + 1), 2) _
                      & MidB(WNTEXT5.Text & Space(20), 1, 20) & MidB(WNTEXT6.Text & Space(30), 1, 30) & "S"

        SendText.Text = "Snd:" & SendStrings

        '接続チェック---------------------------------------------------------
        Dim objTcpClient As TcpClient

        ' Port 0 reuses the client held by V2JEHCTest1, so no Connect is made for it below.
        If intPortNo = 0 Then
            objTcpClient = V2JEHCTest1.objTcpClient  ' 通常の方法で取得。
        Else
            objTcpClient = New TcpClient()  ' IPアドレスとポート番号でのテスト
        End If

        Dim objNetworkStream As NetworkStream

        RecvEndFLG = False

        If intPortNo = 0 Then

        Else
            Try '接続失敗を捕捉
                objTcpClient.Connect(IpAddr, intPortNo)
            Catch ex As Exception
                RecvText.Text = RecvText.Text & "接続に失敗しました:" & ex.ToString & vbCrLf
                objTcpClient.Close()
                Return
            End Try
        End If

        objNetworkStream = objTcpClient.GetStream()

        Try

keepGoing:
            ' The send buffer is rebuilt from SendStrings on each pass through keepGoing, and the
            ' Shift_JIS encoding sets its real byte length.
            bytSendBuffer1 = New Byte(SendStrings.Length - 1) {}
            bytSendBuffer1 = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(SendStrings)
            RecvEndFLG = False


            objNetworkStream.Write(bytSendBuffer1, 0, bytSendBuffer1.Length)

            ' Ticks are 100-nanosecond units, so the 10000000 limit below is one second counted
            ' from the write.
            startTime = Now.Ticks
            Do
                endTime = Now.Ticks
                If endTime - startTime > 10000000 Then
                    ' No data yet means a plain timeout; if some bytes arrived, the partial reply
                    ' is shown as a length error instead, and the loop ends once the current
                    ' iteration finishes.
                    If FirstFLG = False Then
                        RecvText.Text = RecvText.Text & "タイムアウトしました。" & vbCrLf
                        RecvText.Text = RecvText.Text & "Timeout" & vbCrLf
                        RetryCount = 99
                        RecvEndFLG = True
                    Else
                        tempStr = Encoding.GetEncoding("Shift-JIS").GetString(tempByte)
                        RecvText.Text = RecvText.Text & "データ長異常:[" & tempStr & "]" & vbCrLf
                        RecvText.Text = RecvText.Text & "Length Error:= " & tempStr.Length.ToString & vbCrLf
                        RetryCount = 99
                        RecvEndFLG = True
                    End If
                End If

                If objNetworkStream.DataAvailable Then
                    FirstFLG = True
                    ' Ticks divided by 10000 give milliseconds, truncated to two decimals:
                    ' 12345678 ticks give 1234.5678 ms, then Floor(123456.78)/100 = 1234.56. Each
                    ' read overwrites it, so it ends up holding the time of the last read.
                    RecvTimeText.Text = (Floor((endTime - startTime) / 10000 * 100) / 100).ToString
                    readLen = objNetworkStream.Read(bytReceiveBuffer, 0, bytReceiveBuffer.Length)

                    ' tempByte starts with one element, so the first ReDim sets it to exactly the
                    ' bytes received; later reads append after byteLen.
                    ReDim Preserve tempByte(byteLen + readLen - 1)

                    For readCnt = byteLen To byteLen + readLen - 1
                        tempByte(readCnt) = bytReceiveBuffer(readCnt - byteLen)
                    Next
                    byteLen = byteLen + readLen


                    ' Only an exact total of 10 bytes is treated as a status header, whose first
                    ' six characters are compared with the NAK, NFND and NRDY codes.
                    If byteLen = 10 Then
                        ReDim bytReceiveBuffer1(9)
                        For readCnt = 0 To 10 - 1
                            bytReceiveBuffer1(readCnt) = tempByte(readCnt)
                        Next

                        tempStr &= Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                        If MidB(tempStr, 1, 6) = "NAK   " Then
                            RecvText.Text = RecvText.Text & "WN 命令がサポートされていません。  " & vbCrLf
                            RetryCount = 99
                            RecvEndFLG = True
                            Exit Do
                        ElseIf MidB(tempStr, 1, 6) = "NFND  " Then
                            RecvText.Text = RecvText.Text & "WN :機器にデーターが存在していません。 " & vbCrLf
                            RetryCount = 99
                            RecvEndFLG = True
                            Exit Do
                        ElseIf MidB(tempStr, 1, 6) = "NRDY  " Then
                            RecvText.Text = RecvText.Text & "WN :Data準備中です。" & vbCrLf
                            RetryCount = 99
                            RecvEndFLG = True
                            Exit Do
                        Else
                            ' The header is decoded again with the whole reply below.
                            tempStr = ""
                        End If
                    End If
                    ' A total that is a multiple of 64 counts as a complete reply, but only the
                    ' first 64 bytes are decoded; the logged length is that of the last read, not
                    ' the total.
                    If byteLen Mod 64 = 0 Then
                        ReDim bytReceiveBuffer1(63)
                        For readCnt = 0 To 64 - 1
                            bytReceiveBuffer1(readCnt) = tempByte(readCnt)
                        Next
                        tempStr &= Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                        endTime = Now.Ticks
                        RecvText.Text = RecvText.Text & "RCV:" & tempStr & "【Len：" & readLen.ToString & vbCrLf

                        ' An N in the 64th position of the reply is reported as a missing record.
                        If MidB(tempStr, 64, 1) = "N" Then
                            RecvText.Text = RecvText.Text & "■レコードが見つからない！" & vbCrLf
                        End If

                        RetryCount = 99
                        FirstFLG = True
                        Exit Do

                    End If
                End If
            Loop While RecvEndFLG = False
            ' byteLen is reset before a possible resend, while tempByte and FirstFLG keep their
            ' contents.
            byteLen = 0
            If RetryCount <= 4 Then
                GoTo keepGoing
            End If

            'オブジェクトの破棄 
            Array.Clear(tempByte, 0, tempByte.Length)
            ' The buffers are zeroed, not released, so the field buffers keep their sizes for the
            ' next click.
            Array.Clear(bytSendBuffer, 0, bytSendBuffer.Length)
            Array.Clear(bytSendBuffer1, 0, bytSendBuffer1.Length)
            Array.Clear(bytReceiveBuffer, 0, bytReceiveBuffer.Length)
            Array.Clear(bytReceiveBuffer1, 0, bytReceiveBuffer1.Length)

            objNetworkStream.Close()

            ' TimerSuccess becomes 1 only when the whole exchange finishes without an exception.
            TimerSuccess = 1
            '*******************************************************************
        Catch ex As Exception

            ' Any exception in the send or receive steps shows its message in a box and closes the
            ' stream; the client is closed after the Try in both cases.
            RetryCount = 99
            MsgBox(ex.Message)
            objNetworkStream.Close()
        End Try

        objNetworkStream = Nothing
        ' This also closes a client borrowed from V2JEHCTest1 when the port is 0.
        objTcpClient.Close()
        objTcpClient = Nothing
    End Sub
End Class
End Namespace
