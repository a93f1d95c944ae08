''' <summary>
''' 001, 003 and 004 answer through their own Form1, started and clicked as a user does, and 002's
''' byte-count helpers that they call (with 007's own copy).
''' </summary>
Public Class SimulatorTests

    ''' <summary>Shows the form, types a zero wait and clicks 接続; the caller clicks 切断.</summary>
    Private Shared Sub Listen(ByVal form As Form, ByVal wait As TextBox, ByVal connect As Button)
        ' The form is shown before the wait box is set and 接続 is clicked; the caller's Finally
        ' clicks 切断 and closes it, which frees the shared port 33334 for the next test.
        form.Show()
        wait.Text = "0"
        connect.PerformClick()
    End Sub

    <Fact>
    Public Sub TCPBlast_AnswersEveryKindOfRequest()
        Dim f As New TCPBlast.Form1()
        Listen(f, f.TextBox3, f.Button1)
        Try
            Assert.Equal("FK ", f.KisMakerBox.Text)
            Assert.Equal("AK    0001FK 5689-1QXF-012SF           1A-00002  ", Ask("RK    0001"))
            ' Clients that connect and send nothing do not hold the device.
            Assert.Equal("AK    0001FK 5689-1QXF-012SF           1A-00002  ", AskAfterSilentClients("RK    0001"))

            ' Rows splits on the full row header, so 15 rows means the reply held the header 15
            ' times, and re(14) is the last row.
            Dim re As String() = Rows(Ask("RE    0001"), "AE    0001")
            Assert.Equal(15, re.Length)
            Assert.StartsWith("FK 5689-1BF133nFR 冷却能力不足", re(14))

            ' RD walks the status rows, one a request.
            Dim first As String = Ask("RD    0001")
            Assert.StartsWith("AD    0001+0012℃", first)
            ' Two RD requests on separate connections give successive rows, +0012℃ then +0011℃, so
            ' the device keeps its position between connections.
            Assert.StartsWith("AD    0001+0011℃", Ask("RD    0001"))

            ' WK stores the record, kanji and half-width katakana included, and RK returns it.
            Dim record As String = "ZZ 499   ｶﾅ名前テスト        SN-0000099"
            ' WK's reply echoes the stored record under the AK header, the same shape RK returns
            ' for it below.
            Assert.Equal("AK    0001" & record, Ask("WK    0001" & record))
            ' Ask pumps this thread's messages, so the form's boxes already show the written
            ' record when it returns.
            Assert.Equal("ｶﾅ名前テスト        ", f.KisNameBox.Text)
            Assert.Equal("SN-0000099", f.KisNumbrBox.Text)
            Assert.Equal("AK    0001" & record, Ask("RK    0001"))
        Finally
            f.Button2.PerformClick()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TCPSC_StoresKanjiRecordAndRejectsUnknownCode()
        Dim f As New TCPSC.Form1()
        Listen(f, f.TextBox3, f.Button1)
        Try
            Dim record As String = "ZZ 499   温湿度ﾃｽﾄ           1X-00009  "
            Ask("WK    0001" & record)
            Assert.Equal("AK    0001" & record, Ask("RK    0001"))
            Assert.Equal("温湿度ﾃｽﾄ           ", f.KisNameBox.Text)

            ' The reply held the AFD row header 35 times.
            Assert.Equal(35, Rows(Ask("RFD   0001"), "AFD   0001").Length)
            Assert.Equal("AK    0001" & record, AskAfterSilentClients("RK    0001"))

            ' A client that leaves during a reply only cuts that reply short.
            f.Button2.PerformClick()
            ' The listener is restarted with a wait of 100 instead of 0 for the leaving client
            ' below.
            f.TextBox3.Text = "100"
            f.Button1.PerformClick()
            Using Watchdog(30, "a reply to a client that left")
                Dim leaving As New Threading.Thread(
                    Sub()
                        Using client As New System.Net.Sockets.TcpClient("127.0.0.1", 33334)
                            client.GetStream().Write(SJIS.GetBytes("RFD   0001"), 0, 10)
                            ' Reading one byte makes sure the reply has begun before the client
                            ' leaves.
                            client.GetStream().ReadByte()
                            ' Lingering on with a zero timeout makes the close reset the
                            ' connection instead of ending it gracefully.
                            client.LingerState = New System.Net.Sockets.LingerOption(True, 0)
                        End Using
                    End Sub)
                leaving.Start()
                ' The form answers on this thread, so messages are pumped until the leaving client
                ' is done.
                While leaving.IsAlive
                    Application.DoEvents()
                End While
                Assert.Equal("AK    0001" & record, Ask("RK    0001"))
            End Using

            ' An unknown code is answered with no bytes, so Ask returns an empty string once the
            ' device closes the connection.
            Assert.Equal("", Ask("XX    0001"))
            Assert.StartsWith("解析不能ﾃﾞｰﾀｰ受信", f.TextBox1.Text)
        Finally
            f.Button2.PerformClick()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TCPTmpWet_StatusRowsWrapAfterTheLast()
        Dim f As New TCPTmpWet.Form1()
        Listen(f, f.TextBox3, f.Button1)
        Try
            Assert.Equal("AK    0001ZZ 499   温湿度ＴＴＭ００２　1X-00001  ", AskAfterSilentClients("RK    0001"))
            Dim seen As New List(Of String)
            For i As Integer = 1 To 30
                seen.Add(Ask("RD    0001"))
            Next
            Assert.StartsWith("AD    0001+0190℃+0820％", seen(28))
            ' Thirty reads come back in order, and read 30 equals read 1, so the rows wrap after
            ' the 29th.
            Assert.Equal(seen(0), seen(29))
        Finally
            f.Button2.PerformClick()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TCPClient_HelpersCountShiftJisBytes()
        Dim text As String = "AB温度ｶﾅ"
        ' Shift_JIS counts A and B as 1 byte each, each kanji as 2 and each half-width katakana as
        ' 1, giving 2 + 4 + 2 = 8.
        Assert.Equal("8", TCPClient.Module1.bytLen(text))
        ' bytMid starts at byte 3 and takes 4 bytes, exactly the two kanji; bytLeft(4) ends after
        ' 温, and bytRight(4) takes 2 + 1 + 1 bytes.
        Assert.Equal("温度", TCPClient.Module1.bytMid(text, 3, 4))
        Assert.Equal("AB温", TCPClient.Module1.bytLeft(text, 4))
        Assert.Equal("度ｶﾅ", TCPClient.Module1.bytRight(text, 4))
    End Sub

    <Fact>
    Public Sub ByteHelpers_DecodeShiftJisWhateverTheSystemCodePage()
        Dim text As String = "AB温度ｶﾅ"
        Dim systemDefault As Reflection.FieldInfo = GetType(System.Text.Encoding).GetField("defaultEncoding", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim saved As Object = System.Text.Encoding.Default
        ' The private field behind Encoding.Default is set to UTF-8 so that the helpers must
        ' decode Shift_JIS on their own; Finally restores it for later tests.
        systemDefault.SetValue(Nothing, New System.Text.UTF8Encoding())
        Try
            Assert.Equal({"温度", "AB温", "度ｶﾅ"}, {TCPClient.Module1.bytMid(text, 3, 4), TCPClient.Module1.bytLeft(text, 4), TCPClient.Module1.bytRight(text, 4)})
            Assert.Equal({"温度", "AB温", "度ｶﾅ"}, {V2TCPClientS.Module1.bytMid(text, 3, 4), V2TCPClientS.Module1.bytLeft(text, 4), V2TCPClientS.Module1.bytRight(text, 4)})
        Finally
            systemDefault.SetValue(Nothing, saved)
        End Try
    End Sub
End Class
