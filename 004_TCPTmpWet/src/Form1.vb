' A Windows Forms TCP server that answers text requests with fixed reply rows held in memory.
' Start opens the listener and a timer, and each tick accepts at most one waiting client, reads
' its request, picks a reply set by the request's first six characters and writes the rows back
' before closing the connection. Row positions live in Cnt across ticks, so the RD readings
' advance from one connection to the next. A WK request rewrites DT(0)(0), which KisChg then shows
' in the form's text boxes.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class Form1
    ''' <summary>
    ''' Field initializers run in order, so the listener below is built with this port; changing
    ''' intPortNo later does not move it.
    ''' </summary>
    Dim intPortNo As Integer = 33334
    Dim objTcpListener As New TcpListener(IPAddress.Any, intPortNo)
    ''' <summary>
    ''' Pause in milliseconds between reply rows; Button1 replaces it with the number typed in
    ''' TextBox3.
    ''' </summary>
    Dim WAT As Integer = 200
    ''' <summary>
    ''' Current row index for each command, in the same order as KS. Entries 1, 2 and 4 are reset on
    ''' every request; entry 3 keeps its value across requests and connections; entries 0, 5, 6 and
    ''' 7 stay 0 because their MX limit is 0.
    ''' </summary>
    Dim Cnt() As Integer = {0, 0, 0, 0, 0, 0, 0, 0}
    ''' <summary>
    ''' Replaced by characters 7 to 10 of each request and shown in KisKncBox.
    ''' </summary>
    Dim KNC As String = "0001"
    ''' <summary>
    ''' Command keys, each padded to six characters, since they are compared whole against the first
    ''' six characters of a request. A key's position selects the DT row set, the Cnt counter and
    ''' the MX limit.
    ''' </summary>
    Dim KS() As String = {"RK    ", "RE    ", "RFD   ", "RD    ", "RFS   ", "RS    ", "WK    ", "WS    "}
    ''' <summary>
    ''' Reply rows per command, in KS order. Element 3 holds 29 rows that RD hands out one per
    ''' request. Element 0's single row is overwritten by WK replies.
    ''' </summary>
    Dim DT()() As String = New String(7)() {
                New String() {"ZZ 499   温湿度ＴＴＭ００２　1X-00001  "},
                New String() {"ZZ 499   00201Thi 高温異常                                高温異常            2N", _
                 "ZZ 499   00202Tlo 低温異常                                低温異常            2N", _
                 "ZZ 499   00203Whi 高湿異常                                高湿異常            2N", _
                 "ZZ 499   00204Wlo 低湿異常                                低湿異常            2N", _
                 "ZZ 499   00205TCT 温度センサー断線                        温Ｃ断線            3N", _
                 "ZZ 499   00206TST 温度センサーショート                    温Ｃ接触            3N", _
                 "ZZ 499   00207WCT 湿度センサー断線                        湿Ｃ断線            3N", _
                 "ZZ 499   00208WST 湿度センサーショート                    湿Ｃ接触            3Y"},
                New String() {"ZZ 499   00201TMP   0010071SY  温度                0101Y#00F温度                          N", _
                 "ZZ 499   00202WET   0080071SY  湿度                0201N#6F0湿度                          N", _
                 "ZZ 499   00203STU   0150071SY  上限温度            0303N    上限温度                      N", _
                 "ZZ 499   00204STD   0220071SY  下限温度            0403Y    下限温度                      N", _
                 "ZZ 499   00205SWU   0290071SY  上限湿度            0503N    上限湿度                      N", _
                 "ZZ 499   00206SWD   0360071SY  下限湿度            0603N    下限湿度                      N", _
                 "ZZ 499   00207ER1   0430040AY  警報1               0704N    警報1                         N", _
                 "ZZ 499   00208ER2   0470040AY  警報2               0804N    警報2                         N", _
                 "ZZ 499   00209ER3   0510040AY  警報3               0904N    警報3                         N", _
                 "ZZ 499   00210ER4   0550040AY  警報4               1004N    警報4                         Y"},
                New String() {"+0180℃+0800％+0200℃+0170℃+0900％+0700％                ", _
                 "+0185℃+0850％+0200℃+0170℃+0900％+0700％                ", _
                 "+0190℃+0900％+0200℃+0170℃+0900％+0700％Whi             ", _
                 "+0195℃+0901％+0200℃+0170℃+0900％+0700％Whi             ", _
                 "+0185℃+0902％+0200℃+0170℃+0900％+0700％Whi             ", _
                 "+0180℃+0900％+0200℃+0170℃+0900％+0700％Whi             ", _
                 "+0175℃+0898％+0200℃+0170℃+0900％+0700％                ", _
                 "+0170℃+0850％+0200℃+0170℃+0900％+0700％                ", _
                 "+0170℃+0850％+0200℃+0170℃+0900％+0700％                ", _
                 "+0180℃+0800％+0200℃+0170℃+0900％+0700％                ", _
                 "+0185℃+0750％+0200℃+0170℃+0900％+0700％                ", _
                 "+0190℃+0700％+0200℃+0170℃+0900％+0700％Wlo             ", _
                 "+0200℃+0650％+0200℃+0170℃+0900％+0700％Thi Wlo         ", _
                 "+0210℃+0660％+0200℃+0170℃+0900％+0700％Thi Wlo         ", _
                 "+0220℃+0670％+0200℃+0170℃+0900％+0700％Thi Wlo         ", _
                 "+0230℃+0700％+0200℃+0170℃+0900％+0700％Thi             ", _
                 "+0235℃+0730％+0200℃+0170℃+0900％+0700％Thi             ", _
                 "+0215℃+0760％+0200℃+0170℃+0900％+0700％Thi             ", _
                 "+0201℃+0790％+0200℃+0170℃+0900％+0700％Thi             ", _
                 "+0192℃+0820％+0200℃+0170℃+0900％+0700％                ", _
                 "+0184℃+0811％+0200℃+0170℃+0900％+0700％                ", _
                 "+0173℃+0812％+0200℃+0170℃+0900％+0700％                ", _
                 "+0167℃+0800％+0200℃+0170℃+0900％+0700％Tlo             ", _
                 "+0165℃+0850％+0200℃+0170℃+0900％+0700％Tlo             ", _
                 "+0170℃+0800％+0200℃+0170℃+0900％+0700％Tlo             ", _
                 "+0180℃+0850％+0200℃+0170℃+0900％+0700％                ", _
                 "+0190℃+0800％+0200℃+0170℃+0900％+0700％                ", _
                 "+0180℃+0850％+0200℃+0170℃+0900％+0700％                ", _
                 "+0190℃+0820％+0200℃+0170℃+0900％+0700％                "},
                New String() {"ZZ 499   00201STU   0010071S030上限温度設定        設定警報上限温度              N", _
                 "ZZ 499   00202STD   0080071S040下限温度設定        設定警報下限温度              N", _
                 "ZZ 499   00203SWU   0150071S050上限湿度設定        設定警報上限湿度              N", _
                 "ZZ 499   00204SWD   0220071S060下限湿度設定        設定警報下限湿度              Y"},
                New String() {"+0200℃+0170℃+0900％+0700％"},
                New String() {""},
                New String() {""}
                }
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text must convert to a whole number of milliseconds; other text leaves the click
        ' without effect.
        If Not IsNumeric(TextBox3.Text) Then Exit Sub
        Button1.Enabled = False
        Button2.Enabled = True
        WAT = TextBox3.Text
        ' Pending fails on a listener that has not been started, so the listener starts before the
        ' timer that polls it.
        objTcpListener.Start()
        Timer1.Start()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button1.Enabled = True
        Button2.Enabled = False
        ' Only the listener and the timer stop; a client that connected but was not yet accepted
        ' is not served.
        objTcpListener.Stop()
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the form does not respond while a reply is sent. Example: RE sends
    ''' rows 0 to 7, with seven pauses of WAT + 1 ms; at WAT = 200 that is about 1.4 seconds.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each Read replaces strDataReceived, so the request handled is the last chunk read before
        ' the stream goes quiet.
        Dim ioBuffer As Byte() = New Byte(255) {}
        Dim intBytesReceived As Integer
        Dim strDataReceived As String = Nothing
        Dim strRec As String = ""
        With objTcpListener
            ' Returning when no client waits keeps AcceptTcpClient from blocking the tick.
            If .Pending = False Then Exit Sub
            'クライアントの接続を受け入れる
            Dim objTcpClient As TcpClient = .AcceptTcpClient
            With objTcpClient
                Try
                'データの送受信にはネットワークストリームオブジェクトを取得
                With .GetStream
                    ' Highest row index sent for each command: 7, 9 and 3 are the last indexes of
                    ' the 8, 10 and 4 rows for RE, RFD and RFS. RD (index 3) is handled by its own
                    ' branch instead.
                    Dim MX() As Integer = {0, 7, 9, 0, 3, 0, 0, 0}
                    'クライアントの接続をチェックし、反応があったら処理を変える
                    Dim TK As String
                    Dim CntDMAX As Integer = 28
                    ' Keeps reading while data is available and handles the request only once the
                    ' stream goes quiet. Until something arrives, each pass waits up to one second
                    ' in Poll.
                    While True
                        'データを受信する
                        If (.DataAvailable = True) Then
                            intBytesReceived = .Read(ioBuffer, 0, ioBuffer.Length)
                            'フレームに載っているデータを取得する
                            strDataReceived = Encoding.Default.GetString(ioBuffer, 0, intBytesReceived)
                        Else
                            'データを受信した場合
                            If strDataReceived IsNot Nothing Then
                                'データの受信を表示する
                                TextBox1.Text = "クライアントから「" & strDataReceived & "」を受信しました。"
                                TextBox2.Text = ""
                                ' Requests shorter than six characters give a TK that matches no
                                ' key and are reported as unreadable.
                                TK = Mid(strDataReceived, 1, 6)
                                KNC = Mid(strDataReceived, 7, 4)
                                Cnt(1) = 0
                                Cnt(2) = 0
                                Cnt(4) = 0
                                ' IndexOf compares whole strings, so "RK" without its four
                                ' trailing spaces is not found.
                                Dim ix As Integer = Array.IndexOf(KS, TK)
                                If ix >= 0 Then
                                    While True
                                        strRec = DT(ix)(Cnt(ix))
                                        Dim strDataSend As String = "A" & bytMid(strDataReceived, 2, bytLen(strDataReceived) - 1) & strRec
                                        TextBox2.AppendText(Cnt(ix) & ":" & strDataSend & vbCr & vbCrLf)
                                        ' WK stores its reply from character 11 onward as the new
                                        ' DT(0)(0), so later RK replies carry it and KisChg shows
                                        ' it.
                                        If TK = "WK    " Then
                                            DT(0)(0) = Mid(strDataSend, 11)
                                            KisChg()
                                        End If
                                        ' Replies are always encoded as Shift_JIS, while requests
                                        ' are decoded with the system default encoding.
                                        Dim ioSendBuffer As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(strDataSend)
                                        'データを送信する
                                        .Write(ioSendBuffer, 0, ioSendBuffer.Length)
                                        ' RD answers one reading per request and moves to the
                                        ' next. With CntDMAX = 28 the index runs 0, 1, ... 28 (the last
                                        ' of the 29 rows) and then wraps to 0.
                                        If ix = 3 Then
                                            Cnt(3) = Cnt(3) + 1
                                            If Cnt(3) > CntDMAX Then
                                                Cnt(3) = 0
                                            End If
                                            Exit While
                                        Else
                                            ' Other commands send rows 0 through MX(ix) in a
                                            ' single connection, pausing after each row but the
                                            ' last.
                                            If Cnt(ix) < MX(ix) Then
                                                Cnt(ix) = Cnt(ix) + 1
                                                System.Threading.Thread.Sleep(WAT + 1)
                                            Else
                                                Exit While
                                            End If
                                        End If
                                    End While
                                Else
                                    ' An unknown key is only shown; nothing is sent back before
                                    ' the connection closes.
                                    TextBox1.Text = "解析不能ﾃﾞｰﾀｰ受信:" & strDataReceived
                                    TextBox2.Text = ""
                                End If
                                ' One request is handled per connection; any later request from
                                ' the same client is not read.
                                Exit While
                            ElseIf Not objTcpClient.Client.Poll(1000000, SelectMode.SelectRead) OrElse objTcpClient.Available = 0 Then
                                ' Nothing came within a second, or the client closed without
                                ' sending: there is no request to answer.
                                Exit While
                            End If
                        End If
                    End While
                End With
                Catch ex As System.IO.IOException
                    ' The client left during the reply; the lines not yet sent are dropped.
                Finally
                    ' Closing the client in Finally ends the connection whether the reply finished
                    ' or failed.
                    .Close()
                End Try
            End With
        End With
    End Sub
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    ''' <summary>
    ''' Shows the address, port and pause on the form and fills the device boxes from the first DT
    ''' row.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ip As String = ""
        Dim AddressList() As IPAddress = Dns.GetHostEntry(Dns.GetHostName).AddressList
        ' At most the first seven addresses are checked. With an empty list the loop does not run
        ' and the box stays blank; if none qualifies, the last address checked is shown.
        For i As Integer = 0 To Math.Min(6, AddressList.Length - 1)
            ' A dotted IPv4 address is at most 15 characters and holds no colon, so this takes the
            ' first one and passes over IPv6 entries.
            ip = AddressList(i).ToString
            If Len(ip) < 16 AndAlso InStr(ip, ":") = 0 Then
                Exit For
            End If
        Next
        IPadd.Text = ip
        Port.Text = intPortNo
        TextBox3.Text = WAT
        TextBox1.Text = ""
        KNC = "0001"
        KisChg()
    End Sub
    ''' <summary>
    ''' Copies KNC and slices of DT(0)(0), taken with bytMid from starting points 1, 4, 10 and 30,
    ''' into the device text boxes.
    ''' </summary>
    Private Sub KisChg()
        KisKncBox.Text = KNC
        KisMakerBox.Text = bytMid(DT(0)(0), 1, 3)
        KisClassBox.Text = bytMid(DT(0)(0), 4, 6)
        KisNameBox.Text = bytMid(DT(0)(0), 10, 20)
        KisNumbrBox.Text = bytMid(DT(0)(0), 30, 10)
    End Sub
End Class
