''' <summary>
''' 006 answers through its own Form1, started and clicked as a user does, on both its ports.
''' </summary>
Public Class V2TCPSCCKTests

    ''' <summary>Shows the form, types a small wait and clicks 接続; Disconnect clicks 切断.</summary>
    Private Shared Function Listen() As V2TCPSCCK.Form1
        Dim f As New V2TCPSCCK.Form1()
        f.Show()
        ' A wait of 0 keeps the device's answers from being delayed during the tests.
        f.TextBox3.Text = "0"
        f.Button1.PerformClick()
        Return f
    End Function

    Private Shared Sub Disconnect(ByVal f As V2TCPSCCK.Form1)
        ' Disconnecting before Close stops the listening ports, so the next test can listen on
        ' them again.
        f.Button2.PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub AnswersSingleAndStreamedCodesOnBothPorts()
        Dim f As V2TCPSCCK.Form1 = Listen()
        Try
            Assert.Equal("AK    0001CK 4144  CSV-E10             00001     ", Ask("RK    0001"))

            Dim rfd As String() = Rows(Ask("RFD   0001", 33335), "AFD   0001")
            Assert.Equal(35, rfd.Length)
            Assert.EndsWith("Y", rfd(34))

            ' An unknown request code is answered with NAK and the request's number.
            Assert.Equal("NAK   0001", Ask("XX    0001", 33335))
            ' Clients that connect and send nothing do not hold the device.
            Assert.Equal("AK    0001CK 4144  CSV-E10             00001     ", AskAfterSilentClients("RK    0001", 33335))
        Finally
            Disconnect(f)
        End Try
    End Sub

    <Fact>
    Public Sub WK2IsReadByRK2AndOpensTheLog()
        Dim f As V2TCPSCCK.Form1 = Listen()
        Try
            ' The start and end times are each 14 digits and sent back to back. Both ends are
            ' inclusive, so 09:01:30 to 09:03:30 yields three rows.
            Dim range As String = "20130529090130" & "20130529090330"
            ' RLD gets NAK until a WK2 has set the log flag.
            Assert.Equal("NAK   0001", Ask("RLD   0001" & range))

            ' Index 17 of this record, the second Y after "31Y", is the log flag, index 27 of the
            ' full WK2 request.
            Dim record As String = "CK 4144  002YY31YYYN4000140002usr       pwd       LOG/                0250"
            Assert.Equal("AK2   0001" & record, Ask("WK2   0001" & record))
            Assert.Equal("usr       ", f.FTPUSIDBox.Text)
            Assert.Equal("AK2   0001" & record, Ask("RK2   0001"))

            ' With the log flag set, RLD answers the rows in the range, the last marked Y.
            Dim rld As String() = Rows(Ask("RLD   0001" & range), "ALD   0001")
            Assert.Equal(3, rld.Length)
            Assert.StartsWith("20130529090130", rld(0))
            Assert.EndsWith("N", rld(1))
            Assert.EndsWith("Y", rld(2))
        Finally
            Disconnect(f)
        End Try
    End Sub

    <Fact>
    Public Sub RRISearchFindsTheRowOrAnswersN()
        Dim f As V2TCPSCCK.Form1 = Listen()
        Try
            Assert.Equal("ARI   000100050F00000YY050000ローストビーフ（燻製）　　　　SY", Ask("RRI   000100050S"))
            ' An absent row number gives N, then 44 spaces in place of the row body, then Y.
            Assert.Equal("ARI   000100100N" & Space(44) & "Y", Ask("RRI   000100100S"))
        Finally
            Disconnect(f)
        End Try
    End Sub

    <Fact>
    Public Sub WNRenamesTheItem()
        Dim f As V2TCPSCCK.Form1 = Listen()
        Try
            Dim names As String = "新名前１            " & "新しい項目の名前              "
            Dim request As String = "WN    0001101" & names
            ' Item 101 is renamed and answered with F. Item 901 below is answered with N, and
            ' nothing is renamed.
            Assert.Equal("AN    0001101" & names & "F", Ask(request))
            Assert.Equal("クライアントから「" & request & "」を受信しました。", f.TextBox1.Text)
            Assert.StartsWith("AFD   0001CK 4144  SSC01ITP1  0010071SY25新名前１            0101Y#00F新しい項目の名前              NAFD",
                              Ask("RFD   0001"))

            Assert.Equal("AN    0001901" & names & "N", Ask("WN    0001901" & names))
        Finally
            Disconnect(f)
        End Try
    End Sub

    <Fact>
    Public Sub SwitchesShowInRCAndBnReadyHoldsRRIAndRRD()
        Dim f As V2TCPSCCK.Form1 = Listen()
        Try
            Assert.Equal("AC    000100", Ask("RC    0001"))
            f.PowerSW.PerformClick()
            f.RunSW.PerformClick()
            ' The two digits follow the Power and Run switches. Turning Power off below also drops
            ' Run back to 00 and Gainsboro.
            Assert.Equal("AC    000111", Ask("RC    0001"))
            Assert.Equal(Color.Lime, f.RunSW.BackColor)
            f.PowerSW.PerformClick()
            Assert.Equal("AC    000100", Ask("RC    0001"))
            Assert.Equal(Color.Gainsboro, f.RunSW.BackColor)

            ' While BnReady is set, RRI and RRD are answered NRDY instead of with rows.
            f.BnReady.PerformClick()
            Assert.Equal("NRDY  0001", Ask("RRI   000100050S"))
            Assert.Equal("NRDY  0001", Ask("RRD   000100061S"))
        Finally
            Disconnect(f)
        End Try
    End Sub
End Class
