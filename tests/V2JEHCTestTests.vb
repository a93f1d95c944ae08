Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading

''' <summary>
''' 005's main form V2JEHCTest1, typed into and clicked as a user does, against the real 006 Form1 as
''' the device. 005 talks to the device on a worker thread and hands the replies to its own thread
''' through BeginInvoke, so the test pumps this thread's messages while 006 runs on a thread of its
''' own with its own message loop.
''' </summary>
Public Class V2JEHCTestTests

    ''' <summary>
    ''' Shows 005's main form with the device's address typed into the IP boxes and a Timeout that
    ''' outlasts 006's pauses on a busy machine (006 fails if the client leaves mid-reply).
    ''' </summary>
    Private Shared Function Start005() As Global.V2JEHCTest.V2JEHCTest1
        Dim f As New Global.V2JEHCTest.V2JEHCTest1()
        f.Show()
        f.TimeoutText.Text = "3000"
        f.IPBox1.Text = "127"
        f.IPBox2.Text = "0"
        f.IPBox3.Text = "0"
        f.IPBox4.Text = "1"
        Return f
    End Function

    ''' <summary>
    ''' Clicks a button and pumps messages until EndCom has enabled the command buttons again.
    ''' Returns what any modal window raised meanwhile showed (a message box's text, else the form's
    ''' type), closing each, since a modal window would otherwise stop the test.
    ''' </summary>
    Private Shared Function Click(ByVal f As Global.V2JEHCTest.V2JEHCTest1, ByVal button As Button) As List(Of String)
        Dim shown As New List(Of String)
        Dim closer As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If open.Modal AndAlso open.Visible Then
                        Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        shown.Add(If(text Is Nothing, open.GetType().Name, CStr(text.GetValue(open))))
                        open.BeginInvoke(New MethodInvoker(AddressOf open.Close))
                    End If
                Next
            End Sub
        closer.Start()
        button.PerformClick()
        ' The parsers queue their last updates behind EndCom, so a short pump follows it.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
        Dim quiet As DateTime = DateTime.Now.AddMilliseconds(300)
        While DateTime.Now < quiet AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
            If Not f.CmdRK.Enabled Then quiet = DateTime.Now.AddMilliseconds(300)
        End While
        closer.Dispose()
        Assert.True(f.CmdRK.Enabled, "the exchange did not end")
        Return shown
    End Function

    <Fact>
    Public Sub RK_FillsTheMachineInfoThatTheSubFormsWaitFor()
        Using sim As New Device006()
            Dim f As Global.V2JEHCTest.V2JEHCTest1 = Start005()
            Try
                ' Sendchk refuses a sub-form until RK and RK2 have been read.
                Assert.Empty(Click(f, f.BtnMod2))
                Assert.Equal("★ERROR:機種情報を読み込んでから移動してください。", f.RecvText.Text)

                Assert.Empty(Click(f, f.CmdRK))
                Assert.Equal("メーカー:コメットカトウ" & vbNewLine & "機器分類:4144  " & vbNewLine & "機器名:CSV-E10             " & vbNewLine & "製造番号:00001     ", f.MachineText.Text)
                Assert.Equal("WK    0001CK 4144  CSV-E10             00001     ", f.WKTEXT.Text)
                Assert.Empty(Click(f, f.CmdRK2))
                Assert.Equal({"33335", "33336"}, {f.PortBox2.Text, f.PortBox3.Text})
                Assert.Equal("WK2   0001CK 4144  002YY31YNYN3333533336USER      PASS      PIC2/               0100", f.WK2TEXT.Text)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RFDThenRD_AddsAMonitorRowThatCSVWritesAndTheClearEmptiesTheFormat()
        Using sim As New Device006()
            Dim f As Global.V2JEHCTest.V2JEHCTest1 = Start005()
            Try
                Assert.Empty(Click(f, f.CmdRFD))
                Assert.Equal(35, f.FormatGrid.Rows.Count)
                Assert.Equal({"CK", "4144", "SSC", "01", "ITP1"}, Enumerable.Range(0, 5).Select(Function(i) CStr(f.FormatGrid(i, 0).FormattedValue)))
                ' Rows must be a text line high, or the cells are painted empty.
                Assert.InRange(f.FormatGrid.Rows(0).Height, TextRenderer.MeasureText("漢", f.FormatGrid.RowTemplate.DefaultCellStyle.Font).Height + 4, 100)

                Assert.Empty(Click(f, f.CmdRD))
                Assert.Equal(1, f.MonitorGrid.Rows.Count)
                Assert.Equal({"庫温1", "庫温2", "芯温1"}, {f.MonitorGrid.Columns(1).HeaderText, f.MonitorGrid.Columns(2).HeaderText, f.MonitorGrid.Columns(3).HeaderText})
                Assert.Equal({"12.0℃", "----", "10.0℃"}, {f.MonitorGrid(1, 0).FormattedValue, f.MonitorGrid(2, 0).FormattedValue, f.MonitorGrid(3, 0).FormattedValue})

                ' CSV出力 asks for the file; the test accepts the dialog with the name it set.
                Dim file As String = Path.Combine(Path.GetTempPath(), "V2JEHCTestTests.csv")
                IO.File.Delete(file)
                f.SaveFileDialog1.FileName = file
                Dim accept As New System.Windows.Forms.Timer() With {.Interval = 100}
                AddHandler accept.Tick,
                    Sub()
                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If open IsNot f AndAlso open.AcceptButton IsNot Nothing Then
                                accept.Stop()
                                open.AcceptButton.PerformClick()
                            End If
                        Next
                    End Sub
                accept.Start()
                Assert.True(f.CSVButton.Enabled)
                f.CSVButton.PerformClick()
                accept.Dispose()
                Dim lines As String() = IO.File.ReadAllLines(file, Device.SJIS)
                Assert.Equal(2, lines.Length)
                Assert.StartsWith("時刻,庫温1,庫温2,芯温1,", lines(0))
                Assert.Contains(",12.0℃,----,10.0℃,", lines(1))

                Assert.True(f.FormatClearButton.Enabled)
                f.FormatClearButton.PerformClick()
                Assert.Equal(0, f.FormatGrid.Rows.Count)
                Assert.False(f.FormatClearButton.Enabled)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RS_AfterRFSFillsTheSettingMonitorAndTheWSText()
        Using sim As New Device006()
            Dim f As Global.V2JEHCTest.V2JEHCTest1 = Start005()
            Try
                Assert.Empty(Click(f, f.CmdRFS))
                Assert.Equal(10, f.SettingGrid.Rows.Count)
                Assert.Empty(Click(f, f.CmdRS))
                Assert.Equal(1, f.SMonitorGrid.Rows.Count)
                Assert.Equal({"コンビ：芯温", "220.0℃", "200.0℃", "00:00:00"}, Enumerable.Range(1, 4).Select(Function(i) CStr(f.SMonitorGrid(i, 0).FormattedValue)))
                Assert.StartsWith("WS    0001コンビ：芯温　　　+2200℃+2000℃", f.WSTEXT.Text)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Checks_ReportABlankSubAndGoOnToTheNextRow()
        Using sim As New Device006()
            Dim f As Global.V2JEHCTest.V2JEHCTest1 = Start005()
            Try
                For Each read As Button In {f.CmdRFD, f.CmdRFS, f.CmdRE}
                    Assert.Empty(Click(f, read))
                Next
                For Each check As KeyValuePair(Of DataGridView, Button) In {
                        New KeyValuePair(Of DataGridView, Button)(f.FormatGrid, f.ChkBut1),
                        New KeyValuePair(Of DataGridView, Button)(f.SettingGrid, f.ChkBut2),
                        New KeyValuePair(Of DataGridView, Button)(f.ErrorGrid, f.ChkBut3)}
                    check.Key(3, 1).Value = ""
                    f.RecvLogText.Text = ""
                    check.Value.PerformClick()
                    Assert.Contains("2行目：サブが、設定されていない。", f.RecvLogText.Text)
                    Assert.Contains("3行目：", f.RecvLogText.Text)
                Next
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RKAndRLD_ReadRepliesWhoseHeaderCameFirstAndShowTheFirstHour()
        Dim f As Global.V2JEHCTest.V2JEHCTest1 = Start005()
        Dim device As System.Net.Sockets.TcpListener = Nothing
        Try
            ' RK's header alone first, then the record.
            device = Scripted("AK    0001", "CK 4144  CSV-E10             00001     ")
            Assert.Empty(Click(f, f.CmdRK))
            Assert.Equal("WK    0001CK 4144  CSV-E10             00001     ", f.WKTEXT.Text)
            device.Stop()

            ' A log row of 00:15:30, read with 006's format.
            Using sim As New Device006()
                Assert.Empty(Click(f, f.CmdRFD))
            End Using
            Dim rows As String()() = CType(GetType(V2TCPSCCK.Form1).GetField("DT", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(New V2TCPSCCK.Form1()), String()())
            Dim row As String = rows(20)(0).Replace("20130529090030", "20130529001530")
            device = Scripted("ALD   0001" & row.Substring(0, row.Length - 1) & "Y")
            Assert.Empty(Click(f, f.CmdRLD))
            Assert.Equal("2013/05/29 0:15:30", f.MonitorGrid(0, 0).FormattedValue)
        Finally
            If device IsNot Nothing Then device.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecvSet_AcceptsTheExpectedReplyAndTheRefusalsAndFlagsTheRest()
        Dim f As New Global.V2JEHCTest.V2JEHCTest1()
        f.Show()
        Dim recvSet As MethodInfo = f.GetType().GetMethod("RecvSet", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim parse As Func(Of String, String) = Function(s) CStr(recvSet.Invoke(f, {s}))
        Try
            f.DriveMode = "RFD   "
            Assert.Equal("AFD   0001data", parse("AFD   0001data"))
            Assert.Equal("NAK   0001", parse("NAK   0001"))
            Assert.Equal("フォーマット エラー:AD    0001data", parse("AD    0001data"))
            Assert.Equal("受信長エラー:AFD   001", parse("AFD   001"))
            Assert.Equal("ETC   0001", parse("ETC   0001"))
            ' The catch-all mode takes the refusals too.
            f.DriveMode = "TC    "
            Assert.Equal("NAK   0001", parse("NAK   0001"))
            ' WK is answered with AK, which also fills the machine info.
            f.DriveMode = "WK    "
            Assert.Equal("AK    0001CK 4144  CSV-E10             00001     ", parse("AK    0001CK 4144  CSV-E10             00001     "))
            Application.DoEvents()
            Assert.StartsWith("メーカー:コメットカトウ", f.MachineText.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Module1_PadsCommandsAndCountsShiftJISBytes()
        Assert.Equal("RK    0001", Global.V2JEHCTest.Module1.sendset("RK    ", "0001"))
        Assert.Equal("ETC", Global.V2JEHCTest.Module1.sendset("RK", "0001"))
        Assert.Equal("RFRI  0001", Global.V2JEHCTest.Module1.SendSet2("RFRI  ", "0001"))
        ' Full-width characters take two bytes, half-width katakana one.
        Assert.Equal("3", Global.V2JEHCTest.Module1.LenB("あa"))
        Assert.Equal("4", Global.V2JEHCTest.Module1.LenB("ｶﾅ漢"))
        Assert.Equal("い", Global.V2JEHCTest.Module1.MidB("あいう", 3, 2))
        Assert.Equal("ﾅ漢", Global.V2JEHCTest.Module1.MidB("ｶﾅ漢字", 2, 3))
    End Sub

End Class
