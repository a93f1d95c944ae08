' Runs one request/reply exchange with a device over TCP for the mode in gDriveMode. It builds the
' request text, connects to IpAddr:intPortNo and sends the request as Shift_JIS bytes, then polls
' the stream and gathers bytes until the mode's length rule says the reply is complete. Replies
' that come as fixed-size records (RFD, RE, RFS, RAS, RLD) are passed on in whole-record batches
' through delegates; RFDRecv, RERecv and RFSRecv take such a batch and split it into DataTable
' rows by configured field widths. The shared fields RetryCount and RecvEndFLG link both sides:
' the inner loop stops on RecvEndFLG, and the outer loop stops once RetryCount passes 4, which the
' value 99 forces. Form updates go through Invoke/BeginInvoke so text boxes and grids are touched
' on the form's thread.
Imports System.Text
Imports System.Threading
Imports System.Net.Sockets
Imports System.Data.OleDb

Namespace V2JEHCTest
    ' フォームクラス
    Partial Public Class V2JEHCTest1
        Inherits System.Windows.Forms.Form


        ' #### 機器送受信機能 #######################################################################

        ' ****************************************************************************
        ' *  処理名    ：SendReceive
        ' ****************************************************************************
        Private Sub SendReceive()
            ' DateTime ticks (100 ns each), so the elapsed time in milliseconds is the tick
            ' difference divided by 10,000.
            Dim stTime As Long
            Dim edTime As Long
            ' intReadLength is the byte count of the last Read. intDataLength is the running total
            ' gathered for the current reply or record batch.
            Dim intReadLength As Integer = 0
            Dim intDataLength As Integer = 0
            Dim RecvdataSet As String = ""
            ' Starts with one byte and is regrown by ReDim Preserve on every read to hold exactly
            ' intDataLength bytes.
            Dim bytReceiveBufferTemp(0) As Byte                             ' バイトデータ構造バッファ
            Dim ri As Integer = 0
            ' True once any bytes have arrived since the current wait began. On timeout it decides
            ' between reporting "no reply" (a retry) and reporting a length error (which ends the
            ' exchange).
            Dim HaveData As Boolean = False
            ' Set by the record-stream modes after their first data, so later passes of the outer
            ' loop wait for more records instead of sending the request again.
            Dim mFlag As Boolean = False
            ' Expected body length for RD/RS/WS/RLD, taken from the last grid row. Without grid
            ' rows it is 10. RDataLength is the full RLD record length, that is, the body plus 25.
            Dim DataLength As Integer
            Dim RDataLength As Integer = 0

            ' RetryCount counts timeouts; 99 means finished. TimerSuccess becomes 1 only if the
            ' exchange loop finishes without an exception, and stays 0 on a connect failure or an
            ' error.
            RetryCount = 0
            TimerSuccess = 0


            ' sendset
            Select Case gDriveMode
                ' Mode codes are padded to six characters, so comparisons need the trailing
                ' spaces. The write modes send whatever text their box holds.
                Case "WS    "
                    ' 内容更新
                    SendStrings = WSTEXT.Text
                    ' Invoke waits until the form's thread has shown the text before the
                    ' connection starts.
                    Me.Invoke(SendTextboxDelegate, SendStrings)

                Case "WK    "
                    ' 内容更新
                    SendStrings = WKTEXT.Text
                    Me.Invoke(SendTextboxDelegate, SendStrings)

                Case "WK2   "
                    ' 内容更新
                    SendStrings = WK2TEXT.Text
                    Me.Invoke(SendTextboxDelegate, SendStrings)

                Case "RLD   "
                    ' データ送信フラグ設定
                    SendStrings = sendset(DriveMode, ComNo) + MidB(BoxStDat.Text + "00000000", 1, 8) + MidB(BoxStTim.Text + "000000", 1, 6) + MidB(BoxEndDat.Text + "00000000", 1, 8) + MidB(BoxEndTim.Text + "000000", 1, 6)

                    ' DataLength is built from cells 5 and 6 of the last FormatGrid row. For
                    ' example, cell 6 = 50 and cell 5 = 8 give DataLength 57 and RDataLength 82. A
                    ' blank or non-numeric cell throws here, before the Try blocks, so the error
                    ' leaves this method.
                    If FormatDataTable.Rows.Count = 0 Then
                        DataLength = 10
                        RDataLength = 10
                    Else
                        DataLength = Convert.ToInt16(FormatGrid.Rows(FormatGrid.Rows.Count - 1).Cells(6).Value) + Convert.ToInt16(FormatGrid.Rows(FormatGrid.Rows.Count - 1).Cells(5).Value) - 1
                        RDataLength = DataLength + 25
                    End If
                    ' 内容更新
                    Me.Invoke(SendTextboxDelegate, SendStrings)

                ' Every other mode sends only the sendset prefix. BeginInvoke does not wait for
                ' the display.
                Case Else
                    ' データ送信フラグ設定
                    SendStrings = sendset(DriveMode, ComNo)

                    ' 内容更新
                    Me.BeginInvoke(SendTextboxDelegate, SendStrings)

            End Select

            ' TCPクライアント
            objTcpClient = New TcpClient

            ' A fresh TcpClient is made per call and closed at the end of the With block,
            ' including on the connect-failure path.
            With objTcpClient
                ' データー受信完了フラグリセット
                RecvEndFLG = False

                '接続
                Try
                    BeginInvoke(RecvTextboxDelegate, "接続中です...")
                    ' If the connection fails, the client is closed and the method returns before
                    ' any stream exists. RetryCount stays 0 and TimerSuccess stays 0.
                    .Connect(IpAddr, intPortNo)
                Catch exp As System.Exception
                    Me.BeginInvoke(RecvTextboxDelegate, "接続に失敗しました:" & exp.ToString())
                    ' TCPクライアントクローズ処理へ
                    .Close()
                    Exit Sub

                End Try

                ' ストリーム選択
                Dim sockStream As NetworkStream = .GetStream

                ' Any exception from here on (socket, text-to-number conversion, array index)
                ' lands in the Catch below, which ends the exchange with RetryCount 99.
                Try
                    ' Outer loop: one pass per attempt. A timeout without data adds 1 to
                    ' RetryCount, so at most five attempts run (RetryCount 1 to 5).
                    Do
                        ' The send bytes come from the Shift_JIS encoding, so their count can
                        ' differ from the character count of SendStrings. The Write uses the byte
                        ' array's own length.
                        BeginInvoke(addRecvTextboxDelegate, "通信中です...")
                        ' バッファ確保
                        ReDim bytSendBuffer1(SendStrings.Length - 1)

                        ' 配列に変換
                        bytSendBuffer1 = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(SendStrings)

                        ' タイムアウトフラグ設定(念のため)
                        RecvEndFLG = False

                        ' After a record-stream mode has received data, a timeout pass only
                        ' restarts the clock and does not resend the request.
                        If Not mFlag Then
                            ' データー送信処理
                            sockStream.Write(bytSendBuffer1, 0, bytSendBuffer1.Length)

                            '送信ログに書き込み
                            BeginInvoke(addSendLogTextboxDelegate, SendStrings & vbCrLf)

                            ' データー送信完了タイマスタート
                            stTime = Now.Ticks
                        Else
                            ' Each wait for the next records gets the whole timeout again.
                            stTime = Now.Ticks
                        End If

                        ' Inner loop: polls DataAvailable and the clock with no pause between
                        ' checks, until some branch sets RecvEndFLG.
                        Do

                            ' データー送信完了タイマ監視処理
                            edTime = Now.Ticks
                            ' TimeoutText is in milliseconds; multiplying by 10,000 turns it into
                            ' ticks. For example, 3000 becomes 30,000,000 ticks (3 s). Non-numeric
                            ' text throws and goes to the Catch.
                            If edTime - stTime > Convert.ToInt32(TimeoutText.Text) * 10000 Then
                                ' Without data this counts as a retry. Once data has arrived, the
                                ' reply never reached its expected length, so the partial bytes
                                ' are shown and the exchange ends.
                                If HaveData = False Then
                                    ' 内容更新:タイムアウト
                                    BeginInvoke(addRecvTextboxDelegate, "タイムアウトしました。" & vbCrLf)
                                    ' 内容更新
                                    BeginInvoke(addRecvLogTextboxDelegate, "Timeout" & vbCrLf)
                                    ' リトライカウント加算
                                    RetryCount += 1
                                    ' データー受信完了フラグON
                                    RecvEndFLG = True
                                Else
                                    RecvdataSet = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBufferTemp)
                                    BeginInvoke(addRecvTextboxDelegate, "データ長異常:[" & RecvdataSet & "]")
                                    ' 内容更新
                                    BeginInvoke(addRecvLogTextboxDelegate, "Length Error: Length = " & RecvdataSet.Length.ToString & vbCrLf)

                                    ' リトライカウントセット
                                    RetryCount = 99
                                    ' データー受信完了フラグON
                                    RecvEndFLG = True
                                End If
                            End If

                            ' データー受信完了チェック
                            If (sockStream.DataAvailable) Then
                                ' The arrival time is shown in milliseconds with two decimals. For
                                ' example, 12,345,678 ticks gives 1234.5678 ms, which is
                                ' multiplied by 100, floored and divided back to 1234.56.
                                HaveData = True
                                'データ到達時間
                                BeginInvoke(RecvTimeTextboxDelegate, (Math.Floor((edTime - stTime) / 10 ^ 4 * 100) / 100).ToString)
                                'データー受信
                                intReadLength = sockStream.Read(bytReceiveBuffer, 0, bytReceiveBuffer.Length)

                                ' The new chunk is appended after the bytes already held. For
                                ' example, 10 bytes held plus 35 read resizes to 45 bytes and
                                ' copies into positions 10 to 44.
                                ReDim Preserve bytReceiveBufferTemp(intDataLength + intReadLength - 1)
                                For ri = intDataLength To intDataLength + intReadLength - 1
                                    bytReceiveBufferTemp(ri) = bytReceiveBuffer(ri - intDataLength)
                                Next ri
                                intDataLength = intDataLength + intReadLength
                                ' データー受信先頭

                                Dim StCode As String

                                ' The status header is checked only when the running total is
                                ' exactly 10 bytes. A reply whose first read brings more than 10
                                ' bytes goes straight to the mode's length check.
                                If intDataLength = 10 Then
                                    ReDim bytReceiveBuffer1(9)
                                    For ri = 0 To 9
                                        bytReceiveBuffer1(ri) = bytReceiveBufferTemp(ri)
                                    Next ri
                                    RecvdataSet = RecvdataSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                                    ' マルチカ判別
                                    StCode = MidB(RecvdataSet, 1, 6)
                                    ' A NAK, NFND or NRDY header ends the exchange at once.
                                    ' RetryCount 99 stops the outer loop, and Exit Do skips the
                                    ' mode-specific handling.
                                    Select Case StCode
                                        ' 未サポートコード発生
                                        Case "NAK   "
                                            ' 内容更新：未サポートコード
                                            BeginInvoke(RecvTextboxDelegate, DriveMode & ":命令がサポートされていません。" & vbCrLf)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True
                                            Exit Do
                                        Case "NFND  "
                                            ' 内容更新：データが存在していません
                                            BeginInvoke(RecvTextboxDelegate, DriveMode & ":機器にデーターが存在していません。" & vbCrLf)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True
                                            Exit Do
                                        Case "NRDY  "
                                            ' 内容更新：データ準備中
                                            BeginInvoke(RecvTextboxDelegate, DriveMode & ":Data準備中です。" & vbCrLf)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True
                                            Exit Do
                                        Case Else
                                            ' 今までのままの処理を行う
                                            ' The header is read again with the whole reply below.
                                            RecvdataSet = ""
                                    End Select
                                End If

                                ' Each case decides when the gathered bytes form a complete reply,
                                ' or complete records, for the mode in DriveMode.
                                Select Case DriveMode
                                    ' RK/WK replies count as complete at 45 bytes or more. The
                                    ' whole buffer is then decoded and shown.
                                    Case "RK    ", "WK    "
                                        ' データー長チェック：RK終了フォーマット判定
                                        If intDataLength > 44 Then
                                            ReDim bytReceiveBuffer1(intDataLength - 1)
                                            For ri = 0 To intDataLength - 1
                                                bytReceiveBuffer1(ri) = bytReceiveBufferTemp(ri)
                                            Next ri
                                            ' 結合
                                            RecvdataSet = RecvdataSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                                            ' 内容更新
                                            BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(RecvdataSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True

                                            ' Only for a read (RK): a "W"-prefixed cut of the
                                            ' reply goes to WKTEXTDelegate. The WK case at the top
                                            ' sends WKTEXT's text.
                                            If gDriveMode = "RK    " Then
                                                BeginInvoke(WKTEXTDelegate, "W" & MidB(RecvSet(RecvdataSet), 2, 48))
                                            End If
                                        End If
                                    ' RK2/WK2 replies count as complete at 84 bytes or more.
                                    Case "RK2   ", "WK2   "
                                        ' データー長チェック：RK終了フォーマット判定
                                        If intDataLength > 83 Then
                                            ReDim bytReceiveBuffer1(intDataLength - 1)
                                            For ri = 0 To intDataLength - 1
                                                bytReceiveBuffer1(ri) = bytReceiveBufferTemp(ri)
                                            Next ri
                                            ' 結合
                                            RecvdataSet = RecvdataSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                                            ' 内容更新
                                            BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(RecvdataSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True

                                            ' Fixed positions 25, 41, 51, 61 and 81 of the reply
                                            ' are cut into shared fields. Waitmsec goes through
                                            ' Int, so a non-numeric value there throws into the
                                            ' Catch.
                                            RCPTYP = MidB(RecvdataSet, 25, 1)                      '----基本情報テーブルセット
                                            FTPusid = MidB(RecvdataSet, 41, 10)
                                            FTPpw = MidB(RecvdataSet, 51, 10)
                                            FTPpass = MidB(RecvdataSet, 61, 20)
                                            Waitmsec = Int(MidB(RecvdataSet, 81, 4))


                                            If gDriveMode = "RK2   " Then
                                                BeginInvoke(WK2TEXTDelegate, "W" & MidB(RecvSet(RecvdataSet), 2, 83))
                                            End If

                                        End If
                                    ' RFD records are 101 bytes each. A batch is handed over only
                                    ' when the total is a whole multiple. For example, 202 bytes
                                    ' passes two records, while 150 bytes waits for more.
                                    Case "RFD   "
                                        mFlag = True
                                        ri = 0
                                        If intDataLength Mod 101 = 0 Then
                                            ' BeginInvoke receives the current array object. The
                                            ' ReDim below gives this method a new array, so the
                                            ' batch handed over is not overwritten by later reads.
                                            BeginInvoke(RFDRecvDelegate, bytReceiveBufferTemp, intDataLength)

                                            ' データー送信完了タイマスタート
                                            stTime = Now.Ticks

                                            ' The count is reset and HaveData cleared, so the next
                                            ' batch starts at position 0 and a later quiet period
                                            ' counts as a timeout, not a length error.
                                            intReadLength = 0
                                            intDataLength = 0
                                            ReDim bytReceiveBufferTemp(256)
                                            ReDim bytReceiveBuffer(7180)
                                            ReDim bytReceiveBuffer1(7180)

                                            ' パケット到着日時リセット
                                            HaveData = False
                                        End If
                                    ' RD is complete at more than DataLength + 9 bytes, meaning
                                    ' the 10-byte header plus the body. With DataLength 57, that
                                    ' is 67 bytes or more.
                                    Case "RD    "
                                        If FormatDataTable.Rows.Count = 0 Then
                                            DataLength = 10
                                        Else
                                            DataLength = Convert.ToInt16(FormatGrid.Rows(FormatGrid.Rows.Count - 1).Cells(6).Value) + Convert.ToInt16(FormatGrid.Rows(FormatGrid.Rows.Count - 1).Cells(5).Value) - 1
                                        End If
                                        If intDataLength > DataLength + 9 Then
                                            ReDim bytReceiveBuffer1(intDataLength - 1)
                                            For ri = 0 To intDataLength - 1
                                                bytReceiveBuffer1(ri) = bytReceiveBufferTemp(ri)
                                            Next ri
                                            ' 結合
                                            RecvdataSet = RecvdataSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                                            ' MonDataTable is bound to MonitorGrid, so the row is added
                                            ' on the form's thread: the grid is not thread-safe.
                                            Me.Invoke(New Action(Of String)(AddressOf UpdateMonitor), RecvdataSet)

                                            ' 内容更新
                                            BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(RecvdataSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True
                                        End If

                                    ' RLD records are RDataLength bytes. Without format rows that
                                    ' is 10, so every multiple of 10 bytes is handed over.
                                    ' RDataLength goes along so the receiver can split the batch.
                                    Case "RLD   "

                                        mFlag = True
                                        ri = 0
                                        If intDataLength Mod RDataLength = 0 Then
                                            BeginInvoke(LogRecvDelegate, bytReceiveBufferTemp, intDataLength, RDataLength)

                                            ' The ReDim happens after the BeginInvoke has taken
                                            ' the old array, so the handed-over bytes stay intact.
                                            ReDim bytReceiveBufferTemp(256)
                                            ReDim bytReceiveBuffer(7180)
                                            ReDim bytReceiveBuffer1(7180)

                                            ' データー送信完了タイマスタート
                                            stTime = Now.Ticks

                                            intReadLength = 0
                                            intDataLength = 0
                                            ' パケット到着日時リセット
                                            HaveData = False

                                        End If

                                    ' RE records are 90 bytes; otherwise the handling is the same
                                    ' as RFD.
                                    Case "RE    "
                                        mFlag = True
                                        ri = 0
                                        If intDataLength Mod 90 = 0 Then
                                            BeginInvoke(RERecvDelegate, bytReceiveBufferTemp, intDataLength)

                                            ' データー送信完了タイマスタート
                                            stTime = Now.Ticks

                                            intReadLength = 0
                                            intDataLength = 0
                                            ReDim bytReceiveBufferTemp(256)
                                            ReDim bytReceiveBuffer(7180)
                                            ReDim bytReceiveBuffer1(7180)

                                            ' パケット到着日時リセット
                                            HaveData = False
                                        End If


                                    ' RFS records are 92 bytes; otherwise the handling is the same
                                    ' as RFD.
                                    Case "RFS   "
                                        mFlag = True
                                        ri = 0
                                        If intDataLength Mod 92 = 0 Then
                                            BeginInvoke(RFSRecvDelegate, bytReceiveBufferTemp, intDataLength)

                                            ' データー送信完了タイマスタート
                                            stTime = Now.Ticks

                                            intReadLength = 0
                                            intDataLength = 0
                                            ReDim bytReceiveBufferTemp(256)
                                            ReDim bytReceiveBuffer(7180)
                                            ReDim bytReceiveBuffer1(7180)

                                            ' パケット到着日時リセット
                                            HaveData = False
                                        End If

                                    ' RS/WS use the settings grid's last row for DataLength and
                                    ' are complete at more than DataLength + 9 bytes. Sett runs
                                    ' synchronously on the form's thread before the reply text is
                                    ' shown.
                                    Case "RS    ", "WS    "
                                        If SettingDataTable.Rows.Count = 0 Then
                                            DataLength = 10
                                        Else
                                            DataLength = Convert.ToInt16(SettingGrid.Rows(SettingGrid.Rows.Count - 1).Cells(6).Value) + Convert.ToInt16(SettingGrid.Rows(SettingGrid.Rows.Count - 1).Cells(5).Value) - 1
                                        End If
                                        If intDataLength > DataLength + 9 Then
                                            ReDim bytReceiveBuffer1(intDataLength - 1)
                                            For ri = 0 To intDataLength - 1
                                                bytReceiveBuffer1(ri) = bytReceiveBufferTemp(ri)
                                            Next ri
                                            ' 結合
                                            RecvdataSet = RecvdataSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                                            ' 内容更新
                                            Me.Invoke(New Action(Of String)(AddressOf Sett), RecvdataSet)

                                            BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(RecvdataSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True

                                            ' Only a read (RS) passes a "W"-prefixed cut of the
                                            ' reply to WSTEXTDelegate. The WS case at the top
                                            ' sends WSTEXT's text.
                                            If gDriveMode = "RS    " Then
                                                ' This keeps intDataLength - 1 characters from
                                                ' position 2. For example, 120 bytes keep 119
                                                ' characters after the "W".
                                                BeginInvoke(WSTEXTDelegate, "W" & MidB(RecvSet(RecvdataSet), 2, intDataLength - 1))
                                            End If
                                        End If
                                    ' RAS records are 63 bytes; otherwise the handling is the same
                                    ' as RFD.
                                    Case "RAS   "
                                        mFlag = True
                                        ri = 0
                                        If intDataLength Mod 63 = 0 Then
                                            BeginInvoke(RASRecvDelegate, bytReceiveBufferTemp, intDataLength)

                                            ' データー送信完了タイマスタート
                                            stTime = Now.Ticks

                                            intReadLength = 0
                                            intDataLength = 0
                                            ReDim bytReceiveBufferTemp(256)
                                            ReDim bytReceiveBuffer(7180)
                                            ReDim bytReceiveBuffer1(7180)

                                            ' パケット到着日時リセット
                                            HaveData = False
                                        End If

                                    ' Any other mode is complete once more than the 10 header
                                    ' bytes have arrived.
                                    Case Else
                                        ' 10Byte以上データー受信後の処理
                                        If intDataLength > 10 Then
                                            ReDim bytReceiveBuffer1(intDataLength - 1)
                                            For ri = 0 To intDataLength - 1
                                                bytReceiveBuffer1(ri) = bytReceiveBufferTemp(ri)
                                            Next ri
                                            ' 結合
                                            RecvdataSet = RecvdataSet + System.Text.Encoding.GetEncoding("shift-jis").GetString(bytReceiveBuffer1)

                                            ' 内容更新
                                            BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(RecvdataSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                                            ' 内容更新
                                            BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvdataSet) & vbCrLf)

                                            ' リトライカウントセット
                                            RetryCount = 99
                                            ' データー受信完了フラグON
                                            RecvEndFLG = True
                                        End If
                                End Select
                            End If

                            ' データー受信完了
                        Loop Until RecvEndFLG = True

                        ' Resets the byte count before the next attempt, so a resent request's
                        ' reply is gathered from position 0.
                        intDataLength = 0
                    Loop Until RetryCount > 4


                    ' The form-level buffers are zeroed once the loop ends normally, before the
                    ' stream closes.
                    Array.Clear(bytReceiveBufferTemp, 0, bytReceiveBufferTemp.Length)
                    Array.Clear(bytSendBuffer, 0, bytSendBuffer.Length)
                    Array.Clear(bytSendBuffer1, 0, bytSendBuffer1.Length)
                    Array.Clear(bytReceiveBuffer, 0, bytReceiveBuffer.Length)
                    Array.Clear(bytReceiveBuffer1, 0, bytReceiveBuffer1.Length)


                    ' ネットワークストリームクローズ処理
                    sockStream.Close()

                    ' Set only on this path. The connect failure and the Catch both leave
                    ' TimerSuccess at 0.
                    TimerSuccess = 1

                Catch exp As System.Exception
                    ' 99 is above the loop limit of 4, so readers of RetryCount see the exchange
                    ' as finished even though it failed.
                    RetryCount = 99
                    MsgBox(exp.Message)

                    Me.BeginInvoke(RecvTextboxDelegate, "データ受信中に異常が発生しました：" & exp.ToString)

                    Console.WriteLine(exp.ToString())
                    ' ネットワークストリームクローズ処理へ
                    sockStream.Close()

                Finally

                    ' Runs on success and failure alike. Any of the five shared tables that is
                    ' Nothing gets an empty DataTable, so code that reads Rows.Count (as the RLD,
                    ' RD and RS checks here do) does not meet Nothing.
                    If MonDataTable Is Nothing Then
                        MonDataTable = New DataTable
                    End If
                    If FormatDataTable Is Nothing Then
                        FormatDataTable = New DataTable
                    End If
                    If ErrorDataTable Is Nothing Then
                        ErrorDataTable = New DataTable
                    End If
                    If SettingDataTable Is Nothing Then
                        SettingDataTable = New DataTable
                    End If
                    If SMonDataTable Is Nothing Then
                        SMonDataTable = New DataTable
                    End If

                End Try

                ' ストリーム解放処理
                sockStream = Nothing

                ' TCPクライアントクローズ処理
                .Close()

            End With

        End Sub

        ''' <summary>
        ''' Splits a batch of 101-byte records into FormatDataTable rows. Each record's first 10
        ''' bytes are decoded as a header, and the fields start at byte 10 with widths taken in
        ''' order from FormatTableLength, one per FormatTableHeader entry. The widths plus 10 must
        ''' fit within 101, or the copy runs past the record or the array.
        ''' </summary>
        Private Sub RFDRecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer)
            Dim bytIntCount As Integer = 10
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim dtRecvSet As String = ""
            ' A buffer of its own: the receive thread goes on resizing the form's one meanwhile.
            Dim bytReceiveBuffer1() As Byte

            ' j is the start of each record: 0, 101, 202 and so on. The loop covers the whole
            ' array, so its length should be a multiple of 101, as the RFD branch ensures when it
            ' hands over a batch.
            For j = 0 To bytTempBuffer.Length - 1 Step 101
                ' データテーブルの行を作成
                FormatDataRow = FormatDataTable.NewRow()

                ' Each record restarts the field offset just past its 10-byte header.
                bytIntCount = 10

                ReDim bytReceiveBuffer1(9)
                i = 0
                Do While i <= 9
                    bytReceiveBuffer1(i) = bytTempBuffer(j + i)
                    i = i + 1
                Loop

                dtRecvSet = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                i = 0

                ' i is both the column index of the row and the index into FormatTableLength. For
                ' example, widths 4 and 6 take record bytes 10 to 13 into column 0 and 14 to 19
                ' into column 1.
                For Each strHeader As String In FormatTableHeader

                    ReDim bytReceiveBuffer1(CInt(FormatTableLength(i) - 1))
                    For j2 As Integer = 0 To CInt(FormatTableLength(i) - 1)
                        bytReceiveBuffer1(j2) = bytTempBuffer(bytIntCount + j + j2)
                    Next j2

                    ' The row keeps the trimmed field, while dtRecvSet keeps the untrimmed text,
                    ' so the logged line keeps the record's exact layout.
                    FormatDataRow(i) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim

                    dtRecvSet = dtRecvSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                    bytIntCount = CInt(bytIntCount + FormatTableLength(i))

                    i = i + 1
                Next strHeader

                ' 内容更新

                BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(dtRecvSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                ' 内容更新
                BeginInvoke(addRecvLogTextboxDelegate, RecvSet(dtRecvSet) & vbCrLf)


                FormatDataTable.Rows.Add(FormatDataRow)
                ' A "Y" in column 17 ends the exchange: RetryCount 99 and RecvEndFLG True stop
                ' both of SendReceive's loops. DataFormatEnable is queued, and MonDataTable is
                ' replaced with a new empty table.
                If FormatDataRow(17) = "Y" Then
                    RetryCount = 99
                    Me.BeginInvoke(New MethodInvoker(AddressOf DataFormatEnable))
                    MonDataTable = New DataTable
                    ' データー受信完了フラグON
                    RecvEndFLG = True
                End If

            Next j

        End Sub

        ''' <summary>
        ''' Splits a batch of 90-byte records into ErrorDataTable rows, using the same
        ''' header-plus-widths layout as RFDRecv, with widths from ErrorTableLength.
        ''' </summary>
        Private Sub RERecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer)
            Dim bytIntCount As Integer = 10
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim dtRecvSet As String = ""
            Dim bytReceiveBuffer1() As Byte

            ' j steps through record starts 0, 90, 180 and so on, matching the RE branch's
            ' multiple-of-90 check.
            For j = 0 To bytTempBuffer.Length - 1 Step 90
                ' データテーブルの行を作成
                ErrorDataRow = ErrorDataTable.NewRow()

                bytIntCount = 10

                ReDim bytReceiveBuffer1(9)
                i = 0
                Do While i <= 9
                    bytReceiveBuffer1(i) = bytTempBuffer(j + i)
                    i = i + 1
                Loop

                dtRecvSet = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                i = 0

                For Each strHeader As String In ErrorTableHeader

                    ' Each field's bytes are copied from record start j, plus the running offset,
                    ' plus the position inside the field.
                    ReDim bytReceiveBuffer1(CInt(ErrorTableLength(i) - 1))
                    For j2 As Integer = 0 To CInt(ErrorTableLength(i) - 1)
                        bytReceiveBuffer1(j2) = bytTempBuffer(bytIntCount + j + j2)
                    Next j2

                    ErrorDataRow(i) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim

                    dtRecvSet = dtRecvSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                    bytIntCount = CInt(bytIntCount + ErrorTableLength(i))

                    i = i + 1
                Next strHeader

                ' 内容更新

                BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(dtRecvSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                ' 内容更新
                BeginInvoke(addRecvLogTextboxDelegate, RecvSet(dtRecvSet) & vbCrLf)


                ErrorDataTable.Rows.Add(ErrorDataRow)
                ' A "Y" in column 8 ends the exchange in the same way as RFDRecv's column-17
                ' check, and queues ErrorFormatEnable.
                If ErrorDataRow(8) = "Y" Then
                    RetryCount = 99
                    Me.BeginInvoke(New MethodInvoker(AddressOf ErrorFormatEnable))
                    MonDataTable = New DataTable
                    ' データー受信完了フラグON
                    RecvEndFLG = True
                End If

            Next j

        End Sub


        ''' <summary>
        ''' Splits a batch of 92-byte records into SettingDataTable rows, using the same layout with
        ''' widths from SettingTableLength.
        ''' </summary>
        Private Sub RFSRecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer)
            Dim bytIntCount As Integer = 10
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim dtRecvSet As String = ""
            Dim bytReceiveBuffer1() As Byte

            ' j steps through record starts 0, 92, 184 and so on, matching the RFS branch's
            ' multiple-of-92 check.
            For j = 0 To bytTempBuffer.Length - 1 Step 92
                ' データテーブルの行を作成

                SettingDataRow = SettingDataTable.NewRow()

                bytIntCount = 10

                ReDim bytReceiveBuffer1(9)
                i = 0
                Do While i <= 9
                    bytReceiveBuffer1(i) = bytTempBuffer(j + i)
                    i = i + 1
                Loop

                dtRecvSet = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                i = 0

                For Each strHeader As String In SettingTableHeader

                    ReDim bytReceiveBuffer1(CInt(SettingTableLength(i) - 1))
                    For j2 As Integer = 0 To CInt(SettingTableLength(i) - 1)
                        bytReceiveBuffer1(j2) = bytTempBuffer(bytIntCount + j + j2)
                    Next j2

                    ' The trimmed text goes into column i; the untrimmed text is added to the
                    ' logged line.
                    SettingDataRow(i) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim

                    dtRecvSet = dtRecvSet + System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                    bytIntCount = CInt(bytIntCount + SettingTableLength(i))

                    i = i + 1
                Next strHeader

                ' 内容更新

                BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(dtRecvSet) & " 】を受信しました。データ長：" & intDataLength.ToString)

                ' 内容更新
                BeginInvoke(addRecvLogTextboxDelegate, RecvSet(dtRecvSet) & vbCrLf)


                SettingDataTable.Rows.Add(SettingDataRow)
                ' A "Y" in column 13 ends the exchange and queues SettingFormatEnable. Unlike the
                ' other two record readers, this one leaves MonDataTable as it is.
                If SettingDataRow(13) = "Y" Then
                    RetryCount = 99
                    Me.BeginInvoke(New MethodInvoker(AddressOf SettingFormatEnable))
                    ' データー受信完了フラグON
                    RecvEndFLG = True
                End If

            Next j


        End Sub

    End Class
End Namespace
