' Each command button copies a port number into intPortNo and a command string into SendText, then
' calls Send with no arguments, so these two shared fields carry the whole request. Load fills the
' command boxes with default strings, shows the host's IPv4 prefix in IPAddBox, and creates a
' stopped timer. Some buttons refuse to send while a length field (DLen, SLen, RILen, RDLen or
' CLen) is zero, and show a message naming the format command to run first. Two other handlers
' skip Send and copy an image file by FTP between C:\FTPPIC and a path on the address in IPAddBox.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyIPAddress As String
        Dim i As Integer

        MyIPAddress = ""

        ' Each default pads the command name to six characters before its digits. For example,
        ' "RK" is followed by four spaces and "RFD" by three, so "0001" always starts at position
        ' 7.
        BoxRK.Text = "RK    0001"
        BoxRE.Text = "RE    0001"
        BocRFD.Text = "RFD   0001"
        BoxRD.Text = "RD    0001"
        BoxRFS.Text = "RFS   0001"
        BoxRS.Text = "RS    0001"

        TextBox8.Text = ""
        TextBox9.Text = ""

        BoxRK2.Text = "RK2   0001"

        TextBox12.Text = ""

        BoxRAS.Text = "RAS   0001"

        BoxRLD.Text = "RLD   0001"

        TextBox2.Text = ""

        ' This placeholder is replaced further down once the host address has been read.
        IPAddBox.Text = "xxx.xxx.xxx.xxx"

        RCPBox1.Text = "RFRI  0001"
        RCPBox2.Text = "RFRD  0001"
        RCPBox3.Text = "RRI   000100001A"
        RCPBox4.Text = "WRI   "
        RCPBox5.Text = "RRD   000100001S"
        RCPBox6.Text = "WRD   "

        FTPPicRBox.Text = ""
        FTPPicWBox.Text = ""

        CntBox1.Text = "RFC   0001"
        CntBox2.Text = "RC    0001"
        CntBox3.Text = ""

        i = 0

        ' IPv4 addresses are tried before IPv6 ones. A dotted IPv4 string is at most 15
        ' characters, and IPv6 strings hold colons. Indices 0 through 6, as far as the list goes,
        ' are tried. If none is an IPv4 address, the last one read is kept.
        Dim AddressList() As System.Net.IPAddress = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList
        Do
            MyIPAddress = AddressList(i).ToString
            If Len(MyIPAddress) < 16 AndAlso InStr(MyIPAddress, ":") = 0 Then Exit Do
            i = i + 1
        Loop Until i > 6 OrElse i >= AddressList.Length
        IPAddBox.Text = bytMid(MyIPAddress, 1, InStrRev(MyIPAddress, ".")) & "xxx"

        ' Infinite for both times leaves the timer created but stopped. ThTimerRcv_Tick runs only after another
        ' Change call starts it.
        ThTimer = New System.Threading.Timer(AddressOf ThTimerRcv_Tick)
        ThTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        ' Autoscaling runs before Load and scales what the Resize handler set while it ran, so the
        ' log box is laid out again at the final scale.
        Form1_Resize(Me, EventArgs.Empty)

    End Sub

    Private Sub CmdRK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRK.Click

        ' The port is read from the box at click time, so editing PortBox affects the next send
        ' without reloading anything.
        intPortNo = PortBox.Text
        SendText = BoxRK.Text
        ' Send is called only after both intPortNo and SendText are set. It takes no parameters,
        ' so these fields must be assigned first in every handler.
        Send()

    End Sub

    Private Sub CmdRK2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRK2.Click

        intPortNo = PortBox.Text
        SendText = BoxRK2.Text
        Send()

    End Sub

    Private Sub CmdRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRE.Click

        intPortNo = PortBox.Text
        SendText = BoxRE.Text
        Send()

    End Sub

    Private Sub CmdRFD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRFD.Click

        intPortNo = PortBox.Text
        SendText = BocRFD.Text
        Send()

    End Sub

    Private Sub CmdRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRD.Click

        intPortNo = PortBox.Text
        ' While DLen is zero, nothing is sent and only a message box appears.
        If DLen = 0 Then
            MsgBox("RFD  :を実行してフォーマットを読み込んでから送信してください。")
        Else
            SendText = BoxRD.Text
            Send()
        End If

    End Sub

    Private Sub CmdRFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRFS.Click

        intPortNo = PortBox.Text
        SendText = BoxRFS.Text
        Send()

    End Sub

    Private Sub CmdRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRS.Click

        intPortNo = PortBox.Text
        If SLen = 0 Then
            MsgBox("RFS  :を実行してフォーマットを読み込んでから送信してください。")
        Else
            SendText = BoxRS.Text
            Send()
        End If

    End Sub

    Private Sub CmdRAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRAS.Click
        intPortNo = PortBox.Text
        SendText = BoxRAS.Text
        Send()
    End Sub

    Private Sub CmdRLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRLD.Click

        intPortNo = PortBox.Text
        ' Each of BoxRLD2 through BoxRLD5 gets zeros appended and is passed to bytMid with start 1
        ' and lengths 8, 6, 8 and 6, in that order. An empty box therefore contributes only zeros.
        ' The four parts follow the BoxRLD text with no separators.
        SendText = BoxRLD.Text & bytMid(BoxRLD2.Text & "00000000", 1, 8) & bytMid(BoxRLD3.Text & "000000", 1, 6) & _
                  bytMid(BoxRLD4.Text & "00000000", 1, 8) & bytMid(BoxRLD5.Text & "000000", 1, 6)
        Send()

    End Sub

    Private Sub CmdRcp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp1.Click

        ' The RCP buttons take their port from Port2, not PortBox.
        intPortNo = Port2.Text
        SendText = RCPBox1.Text
        Send()

    End Sub

    Private Sub CmdRcp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp2.Click

        intPortNo = Port2.Text
        SendText = RCPBox2.Text
        Send()

    End Sub

    Private Sub CmdRcp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp3.Click

        intPortNo = Port2.Text

        ' RRI is sent only while RILen is nonzero. Otherwise a message asks the user to run RFRI
        ' and RRI first.
        If RILen = 0 Then
            MsgBox("RFRIを実行してフォーマットを読込み、RRIを実行して現在値を取り込んでください。")
        Else
            SendText = RCPBox3.Text
            Send()
        End If

    End Sub

    Private Sub CmdRcp5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp5.Click

        intPortNo = Port2.Text

        ' This guard works the same way as the RRI one, but uses RDLen.
        If RDLen = 0 Then
            MsgBox("RFRDを実行してフォーマットを読込み、RRDを実行して現在値を取り込んでください。")
        Else
            SendText = RCPBox5.Text
            Send()
        End If

    End Sub

    Private Sub CmdCnt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCnt1.Click

        intPortNo = PortBox.Text
        SendText = CntBox1.Text
        Send()

    End Sub

    Private Sub CmdCnt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCnt2.Click

        intPortNo = PortBox.Text
        ' RC and the send from CntBox3 share the same CLen guard.
        If CLen = 0 Then
            MsgBox("RFC  :を実行してフォーマットを読込んでください。")
        Else
            SendText = CntBox2.Text
            Send()
        End If

    End Sub

    Private Sub CmdCnt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCnt3.Click

        intPortNo = PortBox.Text
        If CLen = 0 Then
            MsgBox("RFC を実行してフォーマットを読込んで、RCを実行して現在値を取り込んでから送信してください。")
        Else
            SendText = CntBox3.Text
            Send()
        End If

    End Sub

    ''' <summary>
    ''' This button sends whatever is in TextBox8 with no guard. TextBox8 is empty after Load, so an
    ''' unedited click passes an empty SendText.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        intPortNo = PortBox.Text
        SendText = TextBox8.Text
        Send()

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        intPortNo = PortBox.Text
        SendText = TextBox12.Text
        Send()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        intPortNo = PortBox.Text
        ' TextBox9 goes out only while SLen is nonzero, which is the same condition CmdRS checks.
        If SLen = 0 Then
            MsgBox("RFS を実行してフォーマットを読み込み、RSを実行して現在値を取り込んでから送信してください。")
        Else
            SendText = TextBox9.Text
            Send()
        End If

    End Sub

    ''' <summary>
    ''' The WRI and WRD buttons have no length guard, unlike RRI and RRD.
    ''' </summary>
    Private Sub CmdRcp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp4.Click

        intPortNo = Port2.Text
        SendText = RCPBox4.Text
        Send()

    End Sub

    Private Sub CmdRcp6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp6.Click

        intPortNo = Port2.Text
        SendText = RCPBox6.Text
        Send()

    End Sub

    Private Sub CmdWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWN.Click

        intPortNo = PortBox.Text
        SendText = WNBox.Text
        Send()

    End Sub

    Private Sub CmdRcp7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp7.Click

        Dim buffer() As Byte
        Dim tmppth As String
        Dim fs As System.IO.FileStream

        Dim ftpReq As System.Net.FtpWebRequest
        Dim ftpRes As System.Net.FtpWebResponse
        Dim resStream As System.IO.Stream
        Dim uri As System.Uri


        ' Port3 is also stored in intPortNo, but the FTP address below takes its port from
        ' Port3.Text directly.
        intPortNo = Port3.Text

        ' TextBox12 is cleared on Load and must hold text before an image can be read.
        If TextBox12.Text = "" Then
            MsgBox("RK2 を実行して機種情報２（FTP格納場所）を読込んでから、画像取り込みを実行してください。")
            Exit Sub
        End If

        If FTPPicRBox.Text = "" Then
            MsgBox("読み込む画像を指定してください。")
            Exit Sub
        End If

        TextBox2.Text = "FTPで、(FTP://" & IPAddBox.Text & ":" & RTrim(Port3.Text) & "/" & RTrim(FTPPas.Text) & RTrim(FTPPicRBox.Text) & "）より画像を読込"

        uri = New System.Uri("FTP://" & IPAddBox.Text & ":" & RTrim(Port3.Text) & "/" & RTrim(FTPPas.Text) & RTrim(FTPPicRBox.Text))

        ' FileStream does not create folders, so C:\FTPPIC must already exist or opening the file
        ' throws.
        tmppth = "C:\FTPPIC\" & RTrim(FTPPicRBox.Text)

        'リクエストの作成
        ftpReq = CType(System.Net.WebRequest.Create(uri), System.Net.FtpWebRequest)
        'ログインユーザー名とパスワードを指定
        ftpReq.Credentials = _
           New System.Net.NetworkCredential(RTrim(FTPUSID.Text), RTrim(FTPPW.Text))
        'メソッドを設定
        ftpReq.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
        'ファイル転送が完了すると、サーバは接続を終了
        ftpReq.KeepAlive = False
        'バイナリモードで転送する
        ftpReq.UseBinary = True
        'パッシブモードを有効にしない
        ftpReq.UsePassive = False

        'FTPサーバーから応答を受信する
        ftpRes = CType(ftpReq.GetResponse, System.Net.FtpWebResponse)

        '応答ストリームを取得する
        resStream = ftpRes.GetResponseStream()
        ' FileMode.Create overwrites a local file of the same name. The file is opened only after
        ' the server has responded to the download request.
        fs = New System.IO.FileStream(tmppth, System.IO.FileMode.Create, System.IO.FileAccess.Write)

        ' The 1024-byte buffer is refilled until Read returns 0. For a 2500-byte image the reads
        ' return 1024, 1024, 452 and then 0.
        buffer = New Byte(1023) {}
        'ストリームから読み込み、fsに書き込む
        Do
            Dim readSize As Integer = resStream.Read(buffer, 0, buffer.Length)
            If readSize = 0 Then
                Exit Do
            End If
            ' Only readSize bytes are written, so the stale tail of the buffer after a short final
            ' read never reaches the file.
            fs.Write(buffer, 0, readSize)
        Loop

        '閉じる
        fs.Close()
        ' The response stream is closed before the status is printed, but ftpRes stays open until
        ' its own Close call.
        resStream.Close()

        'FTPサーバーから送信されたステータスコードとステータス説明を表示する
        Console.WriteLine("{0}: {1}", ftpRes.StatusCode, ftpRes.StatusDescription)

        '閉じる
        ftpRes.Close()
    End Sub

    Private Sub CmdRcp8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRcp8.Click

        Dim buffer() As Byte
        Dim fs As System.IO.FileStream

        Dim ftpReq As System.Net.FtpWebRequest
        Dim ftpRes As System.Net.FtpWebResponse
        Dim reqStream As System.IO.Stream
        Dim uri As System.Uri
        Dim tmppth As String
        Dim readSize As Integer

        intPortNo = Port3.Text

        If TextBox12.Text = "" Then
            MsgBox("RK2 を実行して機種情報２（FTP格納場所）を読込んでから、画像書込みを実行してください。")
            Exit Sub
        End If

        ' Nothing is sent unless a file name is given, and the same name is used for both the
        ' local path and the remote path.
        If FTPPicWBox.Text = "" Then
            MsgBox("書き込む画像を指定してください。")
            Exit Sub
        End If

        ' FileMode.Open is used below, so the named file must already exist in C:\FTPPIC or the
        ' upload fails before any data is copied.
        tmppth = "C:\FTPPIC\" & RTrim(FTPPicWBox.Text)

        uri = New System.Uri("FTP://" & IPAddBox.Text & ":" & RTrim(Port3.Text) & "/" & RTrim(FTPPas.Text) & RTrim(FTPPicWBox.Text))
        TextBox2.Text = "FTPで、(FTP://" & IPAddBox.Text & ":" & RTrim(Port3.Text) & "/" & RTrim(FTPPas.Text) & RTrim(FTPPicWBox.Text) & "）へ画像を書込"

        'リクエストの作成
        ftpReq = CType(System.Net.WebRequest.Create(uri), System.Net.FtpWebRequest)
        'ログインユーザー名とパスワードを指定
        ftpReq.Credentials = _
          New System.Net.NetworkCredential(RTrim(FTPUSID.Text), RTrim(FTPPW.Text))
        'メソッドを設定
        ftpReq.Method = System.Net.WebRequestMethods.Ftp.UploadFile
        'ファイル転送が完了すると、サーバは接続を終了
        ftpReq.KeepAlive = False
        'バイナリモードで転送する
        ftpReq.UseBinary = True
        'パッシブモードを有効にしない
        ftpReq.UsePassive = False

        '要求ストリームを取得する
        '.NET Framework 2.0以降の場合
        reqStream = ftpReq.GetRequestStream()
        'ファイルを開く
        fs = New System.IO.FileStream(tmppth, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        'ファイルから読み込み、要求ストリームに書き込む
        buffer = New Byte(1023) {}
        ' This loop copies the same 1024-byte chunks as the download, but in the other direction,
        ' writing each read's byte count to the request stream.
        Do
            readSize = fs.Read(buffer, 0, buffer.Length)
            If readSize = 0 Then
                Exit Do
            End If
            'ストリームに書き込む
            reqStream.Write(buffer, 0, readSize)
        Loop

        '閉じる
        fs.Close()
        ' The upload is finished by closing the request stream, and only after that is GetResponse
        ' called to collect the server's reply.
        reqStream.Close()

        'FTPサーバーからの応答を受信する
        ftpRes = CType(ftpReq.GetResponse, System.Net.FtpWebResponse)

        'FTPサーバーから送信されたステータスコードとステータス説明を表示する
        Console.WriteLine("{0}: {1}", ftpRes.StatusCode, ftpRes.StatusDescription)

        '閉じる
        ftpRes.Close()
    End Sub
End Class
