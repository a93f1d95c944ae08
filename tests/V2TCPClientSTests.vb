Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

''' <summary>
''' 007's Form1, typed into and clicked as a user does, against the real 006 Form1 as the device.
''' 007's Send polls the socket on this thread without pumping messages, so 006 runs on a thread of
''' its own with its own message loop (see Device006).
''' </summary>
Public Class V2TCPClientSTests

    ''' <summary>Shows 007 and types the device's address into its IPaddress box.</summary>
    Private Shared Function Start007() As V2TCPClientS.Form1
        ' Loopback is where each test's device listens, whether that is the Device006 form or a
        ' bare TcpListener.
        Dim f As New V2TCPClientS.Form1()
        f.Show()
        f.IPAddBox.Text = "127.0.0.1"
        Return f
    End Function

    ''' <summary>Clicks a button and returns the text of every message box it raised, closing each.</summary>
    Private Shared Function Click(ByVal button As Button) As List(Of String)
        ' Filled by the timer's Tick handler on this same UI thread, so no locking is needed;
        ' stays empty when the click raises no message box.
        Dim messages As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread. It still fires while a message box is open
        ' because the box's modal loop pumps messages, even though PerformClick has not returned.
        Dim closer As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                ' The open forms are copied to a list first, because closing a form changes
                ' Application.OpenForms while it is being enumerated.
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If open.GetType().Name = "MessageBoxForm" Then
                        ' The text is read from the message box form's private msgbox_text field
                        ' by reflection, so this check depends on that form's internal layout.
                        messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                        open.Close()
                    End If
                Next
            End Sub
        closer.Start()
        ' Runs the button's handler synchronously. Every message box the handler raises is opened,
        ' captured and closed before this returns.
        button.PerformClick()
        ' Disposed as soon as the click returns, so no tick from this click fires during a later
        ' one.
        closer.Dispose()
        Return messages
    End Function

    ''' <summary>The lines of 007's log box.</summary>
    Private Shared Function Log(ByVal f As V2TCPClientS.Form1) As String()
        ' Empty entries are dropped, so a trailing CRLF adds no blank line, and an empty box gives
        ' an empty array rather than one empty string.
        Return f.TextBox2.Text.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub MachineInfo_RKAndRK2FillTheFormAndTheirWriteButtonsWriteBack()
        Using device As New Device006()
            Dim f As V2TCPClientS.Form1 = Start007()
            Try
                Assert.Empty(Click(f.CmdRK))
                Assert.Equal("0001", f.KNO.Text)
                ' This 49-character reply is the same shape that Replies_InPiecesOrOutOfTheUsual
                ' logs as ": 49" when it arrives in two pieces.
                Assert.Equal("WK    0001CK 4144  CSV-E10             00001     ", f.TextBox8.Text)
                f.TextBox8.Text = "WK    0001CK 4144  CSV-E99             00001     "
                Assert.Empty(Click(f.Button7))
                ' Only the 20-character name field is compared on the device, so the rest of the
                ' edited record must stay unchanged for WK to be accepted.
                Assert.Equal("CSV-E99             ", device.Text("KisNameBox"))

                Assert.Empty(Click(f.CmdRK2))
                Assert.Equal("WK2   0001CK 4144  002YY31YNYN3333533336USER      PASS      PIC2/               0100", f.TextBox12.Text)
                ' Port3 (33336) and the FTP user, password and folder read here are the values
                ' that the Ftp test's server is started with.
                Assert.Equal({"002", "33335", "33336", "USER      ", "PASS      ", "PIC2/               "},
                             {f.LabRevNo.Text, f.Port2.Text, f.Port3.Text, f.FTPUSID.Text, f.FTPPW.Text, f.FTPPas.Text})
                Assert.Equal({Color.White, Color.White, Color.White, Color.Gray, Color.White},
                             {f.RCPBox1.BackColor, f.FTPPicRBox.BackColor, f.CntBox1.BackColor, f.BoxRLD.BackColor, f.WNBox.BackColor})

                ' WK2 writes back a new FTP user with the FTP flag off; RK2 then grays the FTP group
                ' and still reads the folder from its own field.
                f.TextBox12.Text = f.TextBox12.Text.Substring(0, 23) & "N" & f.TextBox12.Text.Substring(24).Replace("USER      ", "NEWUSER   ")
                Assert.Empty(Click(f.Button10))
                Assert.Equal("NEWUSER   ", device.Text("FTPUSIDBox"))
                Assert.Empty(Click(f.CmdRK2))
                Assert.Equal({"NEWUSER   ", "PASS      ", "PIC2/               "}, {f.FTPUSID.Text, f.FTPPW.Text, f.FTPPas.Text})
                Assert.Equal(Color.Gray, f.FTPPicRBox.BackColor)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MonitorAndSettings_EachRequestLogsItsReplyWithTheLengthsRFDAndRFSSet()
        Using device As New Device006()
            Dim f As V2TCPClientS.Form1 = Start007()
            Try
                Assert.Empty(Click(f.CmdRE))
                ' Each AE row is 90 characters: 10 of header, 79 of body and a last flag
                ' character. The last row ends in Y, which is what the "3Y : 90/" check sees.
                Assert.Equal(23, Log(f).Count(Function(l) l.StartsWith("AE    0001CK 4144  SSC")))
                Assert.Contains("3Y : 90/", Log(f).Last())

                Assert.Empty(Click(f.CmdRFD))
                ' These lengths are what RD and RLD later check their replies against. They
                ' reappear below as "Ｗ : 232" and "247/247".
                Assert.Equal({"232", "247"}, {f.BoxRDLen.Text, f.BoxRLDLen.Text})
                Assert.Empty(Click(f.CmdRD))
                Assert.StartsWith("AD    0001+0120℃", Assert.Single(Log(f)))
                Assert.EndsWith("Ｗ : 232", Log(f)(0))

                Assert.Empty(Click(f.CmdRFS))
                Assert.Equal("70", f.BoxRSLen.Text)
                Assert.Empty(Click(f.CmdRS))
                ' RS fills TextBox9 for editing. WS (Button8) then sends that text back.
                Assert.StartsWith("WS    0001コンビ：芯温　　　+2200℃", f.TextBox9.Text)
                Assert.EndsWith(" : 70", Assert.Single(Log(f)))
                ' WS writes the edited settings back and RS returns them.
                f.TextBox9.Text = f.TextBox9.Text.Replace("+2200℃", "+1800℃")
                Assert.Empty(Click(f.Button8))
                Assert.StartsWith("AS    0001コンビ：芯温　　　+1800℃", Assert.Single(Log(f)))
                Assert.Empty(Click(f.CmdRS))
                Assert.StartsWith("WS    0001コンビ：芯温　　　+1800℃", f.TextBox9.Text)

                Assert.Empty(Click(f.CmdRAS))
                ' The AS reply for WS is cleared from the log by RAS, so only the 228 AAS rows are
                ' counted.
                Assert.Equal(228, Log(f).Count(Function(l) l.StartsWith("AAS   0001")))
                Assert.Contains("SY : 63/", Log(f).Last())

                ' RLD is answered once a WK2 has set the log flag; the short times are padded with zeros.
                Assert.Empty(Click(f.CmdRK2))
                ' Index 27 of the WK2 record is the N after "002YY31Y": 6 characters of code, 4 of
                ' number, 9 of "CK 4144  ", then 002, Y, Y, 3, 1, Y. Setting it to Y turns on the
                ' log flag.
                f.TextBox12.Text = f.TextBox12.Text.Substring(0, 27) & "Y" & f.TextBox12.Text.Substring(28)
                Assert.Empty(Click(f.Button10))
                f.BoxRLD2.Text = "20130529" : f.BoxRLD3.Text = "09" : f.BoxRLD4.Text = "20130529" : f.BoxRLD5.Text = "0903"
                Assert.Empty(Click(f.CmdRLD))
                ' The device has rows a minute apart. The range 09 to 0903 on the same date
                ' returns the ones at 09:00:30, 09:01:30 and 09:02:30, compared on their first 24
                ' characters.
                Assert.Equal({"ALD   000120130529090030", "ALD   000120130529090130", "ALD   000120130529090230"},
                             Log(f).Select(Function(l) l.Substring(0, 24)).ToArray())
                Assert.EndsWith("ＷY : 247/247", Log(f).Last())
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Recipe_ReadsOnPort2AndWritesBackWhatRRIAndRRDRead()
        Using device As New Device006()
            Dim f As V2TCPClientS.Form1 = Start007()
            Try
                Assert.Empty(Click(f.CmdRK2))
                Assert.Empty(Click(f.CmdRcp1))
                Assert.Empty(Click(f.CmdRcp2))
                ' RRI and RRD rows must match these lengths, as the "61/61" and "76/76" log
                ' suffixes below show.
                Assert.Equal({"61", "76"}, {f.BoxRRILen.Text, f.BoxRRDlen.Text})

                Assert.Empty(Click(f.CmdRcp3))
                Assert.Equal(99, Log(f).Count(Function(l) l.StartsWith("ARI   0001")))
                ' The last RRI row fetched is left in RCPBox4, and Rcp4 sends that text back
                ' as-is.
                Assert.StartsWith("WRI   000100099F00000NN099000", f.RCPBox4.Text)
                Assert.Empty(Click(f.CmdRcp4))
                Assert.StartsWith("ARI   000100099F00000NN099000", Assert.Single(Log(f)))
                Assert.EndsWith("SY : 61/61", Log(f)(0))

                Assert.Empty(Click(f.CmdRcp5))
                Assert.Equal("WRD   000100001F002熱風：芯温　　　　+2500℃+0500℃000000強　　　　1+000％0Y", f.RCPBox6.Text)
                Assert.Empty(Click(f.CmdRcp6))
                Assert.Equal("ARD   000100001F002熱風：芯温　　　　+2500℃+0500℃000000強　　　　1+000％0Y : 76/76", Assert.Single(Log(f)))
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Counter_RCReadsAndWCSwitchesTheDevice()
        Using device As New Device006()
            Dim f As V2TCPClientS.Form1 = Start007()
            Try
                Assert.Empty(Click(f.CmdCnt1))
                Assert.Equal("12", f.BoxRClen.Text)
                Assert.Empty(Click(f.CmdCnt2))
                ' The two digits after the number are the two switch states, both 0 here. Writing
                ' 11 turns the device's Run switch Lime.
                Assert.Equal("WC    000100", f.CntBox3.Text)

                f.CntBox3.Text = "WC    000111"
                Assert.Empty(Click(f.CmdCnt3))
                Assert.Equal("AC    000111 : 12", Assert.Single(Log(f)))
                Assert.Equal("Lime", device.BackColor("RunSW"))
                Assert.Empty(Click(f.CmdCnt2))
                Assert.Equal("WC    000111", f.CntBox3.Text)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WN_SendsTheNameChangeAndLogsThe64ByteAnswer()
        Using device As New Device006()
            Dim f As V2TCPClientS.Form1 = Start007()
            Try
                Assert.Empty(Click(f.CmdWN))
                ' The name field is made of full-width digits. The trailing F is the device's
                ' answer flag, and 64 is the logged byte length of the whole reply.
                Assert.Equal("AN    0001101１２３４５６７８９０１２３４５６７８９０１２３４５F : 64", Assert.Single(Log(f)))
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ftp_DownloadsAndUploadsWithTheUserPasswordAndFolderRK2Gave()
        ' The folder name includes the process id, so runs in parallel processes don't share
        ' files.
        Dim root As String = Path.Combine(Path.GetTempPath(), "V2TCPClientSTests." & Process.GetCurrentProcess().Id)
        Dim local As String = Path.Combine(root, "local")
        Directory.CreateDirectory(Path.Combine(root, "ftp", "PIC2"))
        Directory.CreateDirectory(local)
        ' 3000 bytes cycling through 0–250, so a truncated or shifted copy would not compare
        ' equal. The upload uses the reversed bytes so it can't be mistaken for the download.
        Dim picture As Byte() = Enumerable.Range(0, 3000).Select(Function(i) CByte(i Mod 251)).ToArray()
        File.WriteAllBytes(Path.Combine(root, "ftp", "PIC2", "get.jpg"), picture)
        ' The program keeps pictures under C:\FTPPIC\, which on this system is part of the file name.
        File.WriteAllBytes(Path.Combine(local, "C:\FTPPIC\put.jpg"), picture.Reverse().ToArray())
        ' The user, password and port match what RK2 reads from the device (USER, PASS, 33336).
        ' The PIC2 folder matches FTPPas, and -w lets the upload write.
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3",
            "-m pyftpdlib -i 127.0.0.1 -p 33336 -u USER -P PASS -w -d """ & Path.Combine(root, "ftp") & """") With {.UseShellExecute = False})
        Dim oldDirectory As String = Environment.CurrentDirectory
        Try
            ' Waits up to 100 × 100 ms for the server to accept connections. If it never does, the
            ' loop just ends and the FTP steps fail instead.
            For tries As Integer = 1 To 100
                Try
                    Dim probe As New System.Net.Sockets.TcpClient("127.0.0.1", 33336)
                    probe.Close()
                    Exit For
                Catch ex As SocketException
                    Thread.Sleep(100)
                End Try
            Next
            ' The relative name "C:\FTPPIC\..." used above and below resolves under this
            ' directory. It is restored in the Finally block.
            Environment.CurrentDirectory = local
            Using device As New Device006()
                Dim f As V2TCPClientS.Form1 = Start007()
                Try
                    Assert.Empty(Click(f.CmdRK2))
                    f.FTPPicRBox.Text = "get.jpg"
                    Assert.Empty(Click(f.CmdRcp7))
                    ' The downloaded copy lands under the relative C:\FTPPIC\ name inside the
                    ' local folder.
                    Assert.Equal(picture, File.ReadAllBytes(Path.Combine(local, "C:\FTPPIC\get.jpg")))
                    f.FTPPicWBox.Text = "put.jpg"
                    Assert.Empty(Click(f.CmdRcp8))
                    Assert.Equal(picture.Reverse().ToArray(), File.ReadAllBytes(Path.Combine(root, "ftp", "PIC2", "put.jpg")))
                Finally
                    f.Close()
                End Try
            End Using
        Finally
            Environment.CurrentDirectory = oldDirectory
            ' Killing the server before Directory.Delete releases its hold on the served folder.
            server.Kill()
            server.WaitForExit()
            Directory.Delete(root, True)
        End Try
    End Sub

    <Fact>
    Public Sub Requests_NeedingAFormatFirst_AreRefusedWithTheirMessage()
        Dim f As V2TCPClientS.Form1 = Start007()
        Try
            ' No device is running here, and the message box is expected before any connection is
            ' made.
            Assert.Equal({"RFD  :を実行してフォーマットを読み込んでから送信してください。"}, Click(f.CmdRD))
            For Each refused As Button In {f.CmdRS, f.Button8, f.CmdRcp3, f.CmdRcp5, f.CmdCnt2, f.CmdCnt3}
                Assert.Contains("を実行して", Assert.Single(Click(refused)))
            Next
            ' A refused request writes nothing to the log.
            Assert.Equal("", f.TextBox2.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Replies_InPiecesOrOutOfTheUsualAreLoggedAndEndTheExchange()
        Dim f As V2TCPClientS.Form1 = Start007()
        Dim device As TcpListener = Nothing
        Try
            Using Watchdog(60, "007 reading a reply")
                ' The no-file reply is one of the known ones.
                device = Scripted("NFND  0001")
                Assert.Empty(Click(f.CmdRK))
                ' Ten characters with no body is accepted as a complete known reply and logged
                ' with its length.
                Assert.Equal({"NFND  0001 : 10"}, Log(f))
                device.Stop()

                ' A fixed-length reply that comes in two pieces is read whole.
                device = Scripted("AK    0001CK 4144  ", "CSV-E10             00001     ")
                Assert.Empty(Click(f.CmdRK))
                Assert.Equal({"AK    0001CK 4144  CSV-E10             00001      : 49"}, Log(f))
                device.Stop()

                ' RLD rows before RFD gave their length are shown with a length error.
                device = Scripted("ALD   000120130529090030Y")
                Assert.Empty(Click(f.CmdRLD))
                ' The row is 25 characters. The expected length is still 0 because RFD was not
                ' run, so the row is logged and followed by the 25≠0 error.
                Assert.Equal({" : 25", ":受信データー長が正しくありません：25≠0Byt"}, Log(f))
                device.Stop()

                ' A row that says more are coming, then silence, ends in the timeout.
                device = Scripted("AE    0001" & New String("x"c, 79) & "N")
                Assert.Empty(Click(f.CmdRE))
                Assert.Equal("★受信タイムアウトしました。RcvWait=1,000ms (RE    0001)", f.TextBox2.Text)
            End Using
        Finally
            If device IsNot Nothing Then device.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Request_ToADeviceThatDoesNotAnswer_TimesOutWithItsMessage()
        ' This listener is started but never accepts or replies. 007's connection still completes
        ' through the listen backlog, so the request waits until it times out.
        Dim silent As New TcpListener(IPAddress.Loopback, 33334)
        Dim f As V2TCPClientS.Form1 = Start007()
        Try
            silent.Start()
            Assert.Empty(Click(f.CmdRK2))
            Assert.Equal("★受信タイムアウトしました。RcvWait=1,000ms (RK2   0001)", f.TextBox2.Text)
            ' A reply that times out leaves the RK2 fields at their starting values.
            Assert.Equal({"001", "00000", "00000"}, {f.LabRevNo.Text, f.Port2.Text, f.Port3.Text})
            ' With nothing listening at all the connection error is shown instead.
            silent.Stop()
            ' Once the listener is stopped the connection is refused, which raises exactly one
            ' message box.
            Assert.Single(Click(f.CmdRK))
        Finally
            silent.Stop()
            f.Close()
        End Try
    End Sub

End Class
