Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' 005's RCP test form V2JEHCTest2, opened from the main form's RCPテスト after RK and RK2 and
''' clicked as a user does, against the real 006 Form1 (on a thread of its own, as in
''' V2JEHCTestTests). RCPテスト shows the form modally, so each test body runs from a timer inside
''' that modal loop and closes the form at its end.
''' </summary>
Public Class V2JEHCTest2Tests

    ''' <summary>
    ''' Reads RK and RK2 (and RAS if asked) on the main form, clicks RCPテスト and runs the body on
    ''' the form it opens.
    ''' </summary>
    Private Shared Sub WithRCPForm(ByVal body As Action(Of Global.V2JEHCTest.V2JEHCTest2), Optional ByVal withRAS As Boolean = False)
        Using sim As New Device006()
            Dim main As New Global.V2JEHCTest.V2JEHCTest1()
            main.Show()
            main.IPBox1.Text = "127" : main.IPBox2.Text = "0" : main.IPBox3.Text = "0" : main.IPBox4.Text = "1"
            Try
                For Each b As Button In If(withRAS, {main.CmdRK, main.CmdRK2, main.CmdRAS}, {main.CmdRK, main.CmdRK2})
                    b.PerformClick()
                    Pump(Function() Not main.CmdRK.Enabled)
                Next
                Dim failure As Exception = Nothing
                Dim opener As New System.Windows.Forms.Timer() With {.Interval = 50}
                AddHandler opener.Tick,
                    Sub()
                        Dim f = Application.OpenForms.OfType(Of Global.V2JEHCTest.V2JEHCTest2)().FirstOrDefault()
                        If f Is Nothing OrElse Not f.Visible Then Exit Sub
                        opener.Stop()
                        Try
                            body(f)
                        Catch ex As Exception
                            failure = ex
                        Finally
                            f.Close()
                        End Try
                    End Sub
                opener.Start()
                main.BtnMod2.PerformClick()
                opener.Dispose()
                If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Pumps messages while busy holds and then a little longer for the queued updates. A message
    ''' box (modal, so it would stop the test) is closed and fails the test with its text.
    ''' </summary>
    Private Shared Sub Pump(ByVal busy As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
        Dim quiet As DateTime = DateTime.Now.AddMilliseconds(300)
        While DateTime.Now < quiet AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
            If busy() Then quiet = DateTime.Now.AddMilliseconds(300)
            For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If open.Modal AndAlso open.Visible AndAlso Not TypeOf open Is Global.V2JEHCTest.V2JEHCTest2 Then
                    Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    open.Close()
                    Assert.Fail("a modal window: " & If(text Is Nothing, open.GetType().Name, CStr(text.GetValue(open))))
                End If
            Next
        End While
        Assert.False(busy(), "the exchange did not end")
    End Sub

    ''' <summary>Clicks a button of the RCP form and waits until EndCom has enabled 戻る again.</summary>
    Private Shared Sub Click(ByVal f As Global.V2JEHCTest.V2JEHCTest2, ByVal button As Button)
        button.PerformClick()
        Pump(Function() Not f.CmdRet.Enabled)
    End Sub

    Private Shared Function Cells(ByVal grid As DataGridView, ByVal row As Integer) As String()
        Return Enumerable.Range(0, grid.ColumnCount).Select(Function(i) CStr(grid(i, row).FormattedValue)).ToArray()
    End Function

    <Fact>
    Public Sub RFRIThenRRI_FillTheIndexGridsAndAWriteShowsEachRowsAnswer()
        WithRCPForm(
            Sub(f)
                Assert.Equal("33335", f.Port2.Text)
                ' The record read is refused until the format has been read.
                Click(f, f.CmdRRI)
                Assert.Equal("【ERR】RCP Index Format を読み込んでから実行してください！", f.SendText.Text)

                Click(f, f.CmdRFRI)
                Assert.Equal(3, f.RCPIFMTGrid.RowCount)
                Assert.Equal({"CK", "4144", "SSC", "01", "MENU", "001", "003", "0", "I", "5", "N", "メニューＮｏ．", "メニュＮｏ．", "1", "N"}, Cells(f.RCPIFMTGrid, 0))
                Assert.True(f.RCPIFMTGrid.Rows(0).Height >= TextRenderer.MeasureText("漢", f.RCPIFMTGrid.RowTemplate.DefaultCellStyle.Font).Height + 4)

                Click(f, f.CmdRRI)
                Assert.Equal(99, f.RCPIGrid.RowCount)
                Assert.Equal({"サブ", "FG", "NextNo", "登録FG", "開始FG", "メニューＮｏ．", "次のＮｏ．", "メニュー名", "Mpt", "END"}, f.RCPIGrid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
                Assert.Equal({"1", "F", "50", "Y", "Y", "1", "50", "ローストビーフ（焼成）", "S", "N"}, Cells(f.RCPIGrid, 0))
                Assert.True(f.RCPIClearButton.Enabled)

                ' WRI書(A) sends each selected row back; the device answers each with ARI, and the
                ' receive box keeps every row's exchange.
                f.RCPIGrid.ClearSelection()
                f.RCPIGrid.Rows(0).Selected = True
                f.RCPIGrid.Rows(1).Selected = True
                f.CmdWRI.PerformClick()
                Pump(Function() f.RecvText.Text.Split({"【Rcv】"}, StringSplitOptions.None).Length < 3)
                Assert.Contains("Snd:WRI   000100001S00050YY", f.RecvText.Text)
                Assert.Contains("【Rcv】:ARI   000100001F00050YY", f.RecvText.Text)
                Assert.Contains("【Rcv】:ARI   000100002F00000YY", f.RecvText.Text)
                Assert.Equal("A", f.RCPIGrid.Rows(0).HeaderCell.Value)

                ' With the format cleared, the write is refused as the read is.
                f.RCPIFMTClearButton.PerformClick()
                f.CmdWRI.PerformClick()
                Assert.Equal("【ERR】RCP Index Format を読み込んでから実行してください！", f.SendText.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RCPChecks_ReportBlankSubsAndSubNumbersWithoutTheirRows()
        WithRCPForm(
            Sub(f)
                For Each read As Button In {f.CmdRFRI, f.CmdRFRD, f.CmdRRI, f.CmdRRD}
                    Click(f, read)
                Next

                ' A blank sub in either format is reported, and the check goes on.
                f.RCPIFMTGrid(3, 1).Value = ""
                f.CmdChk3.PerformClick()
                Assert.Contains("【RCV-RFRI】：2行目：サブが、設定されていない。", f.RecvText.Text)
                f.RCPDFMTGrid(3, 1).Value = ""
                f.CmdChk4.PerformClick()
                Assert.Contains("【RCV-RFRD】：2行目：", f.RecvText.Text)
                Assert.Contains("サブが、設定されていない。", f.RecvText.Text.Split({"【RCV-RFRD】"}, StringSplitOptions.None)(1))

                ' A registered index row needs its data row.
                f.RCPIGrid(3, 6).Value = "Y"
                f.CmdChk5.PerformClick()
                Assert.Contains("サブNo.（7）が、RCPデーターに存在しない。", f.RecvText.Text)

                ' A data row whose sub No. has no index row is reported, not read.
                f.RCPDGrid(0, 0).Value = "999"
                f.CmdChk6.PerformClick()
                Assert.Contains("サブNo.（999）が、サブNo.に存在しない。", f.RecvText.Text)
            End Sub, withRAS:=True)
    End Sub

    ''' <summary>
    ''' Hands one RRI or RRD record of a single field with the given attribute, width and decimals
    ''' to the form's receive step, as the exchange does, and returns what the grid row shows.
    ''' </summary>
    Private Shared Function Received(ByVal f As Global.V2JEHCTest.V2JEHCTest2, ByVal kind As String, ByVal atr As String, ByVal field As String, ByVal width As Integer, ByVal decimals As Integer) As String
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim part As String = If(kind = "RRI", "RCPI", "RCPD")
        Dim setting As New Dictionary(Of String, Object) From {
            {part & "TableHeader", New String() {"x"}}, {part & "TableLength", New Integer() {width}},
            {part & "TableATR", New String() {atr}}, {part & "TableSSU", New Integer() {decimals}},
            {If(kind = "RRI", "I", "D") & "ColumnStyle", New DataGridViewContentAlignment(1) {}}}
        For Each pair As KeyValuePair(Of String, Object) In setting
            f.GetType().GetField(pair.Key, flags).SetValue(f, pair.Value)
        Next
        Dim table As DataTable = CType(f.GetType().GetField(part & "DataTable", flags).GetValue(f), DataTable)
        table.Reset()
        table.Columns.Add("x")
        f.DriveMode = kind & "   "
        Dim record As Byte() = Device.SJIS.GetBytes("A" & kind.Substring(1) & "   0001" & field)
        f.GetType().GetMethod(kind & "Recv", flags).Invoke(f, New Object() {record, record.Length, record.Length})
        Application.DoEvents()
        Return CStr(table.Rows(0)(0))
    End Function

    <Fact>
    Public Sub RecordFields_ShowLargeNumbersBlankPaddedSignsAndEveryFractionDigit()
        Dim f As New Global.V2JEHCTest.V2JEHCTest2("0001", "127.0.0.1", 33334, 33335, "3000", "Y", 100)
        f.Show()
        Try
            Assert.Equal("40000", Received(f, "RRD", "I", "40000", 5, 0))
            Assert.Equal("40000", Received(f, "RRI", "I", "40000", 5, 0))
            Assert.Equal("-12.5℃", Received(f, "RRD", "S", "  -125℃", 8, 1))
            Assert.Equal("12.5％", Received(f, "RRD", "N", "00125％", 7, 1))
            Assert.Equal("12.5％", Received(f, "RRI", "N", "00125％", 7, 1))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RangeCheckAndWriteFormat_ReadIntegersColonValuesAndDatesAndReportNonNumbers()
        Dim f As New Global.V2JEHCTest.V2JEHCTest2("0001", "127.0.0.1", 33334, 33335, "3000", "Y", 100)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' SetAChk(value, variable, kind, bound, reference, length, decimals, attribute, ErrTXT, ErrRC)
        Dim check As Func(Of Object(), Object()) =
            Function(args)
                f.GetType().GetMethod("SetAChk", flags).Invoke(f, args)
                Return args
            End Function
        Assert.Contains("より大きい", CStr(check({"50", "V", "H", 2, "30", 2, 0, "I", "", 0})(8)))
        Assert.Equal(0, check({"5", "V", "T", 0, "6", 1, 0, "I", "", 0})(9))
        Assert.Contains("より小さい", CStr(check({":12.5℃", "V", "H", 1, "+0300℃", 7, 1, "S", "", 0})(8)))
        Assert.Contains("数値でない", CStr(check({"abc℃", "V", "H", 1, "+0300℃", 7, 1, "S", "", 0})(8)))
        Assert.Contains("数値でない", CStr(check({"abc％", "V", "T", 0, "0500％", 6, 0, "N", "", 0})(8)))

        ' EDTstr(result, value, length, decimals, attribute)
        Dim format As Func(Of String, Integer, Integer, String, String) =
            Function(value, length, decimals, atr)
                Dim args As Object() = {Nothing, value, length, decimals, atr}
                f.GetType().GetMethod("EDTstr", flags).Invoke(f, args)
                Return CStr(args(0))
            End Function
        Assert.Equal("20130529", format("2013/05/29", 8, 0, "D"))
        Assert.Equal("+0125℃", format(":12.5℃", 7, 1, "S"))
        f.Dispose()
    End Sub

    ''' <summary>Whether the control lies wholly within its form's client area.</summary>
    Private Shared Function Inside(ByVal c As Control) As Boolean
        Dim form As Form = c.FindForm()
        Return form.ClientRectangle.Contains(form.RectangleToClient(c.RectangleToScreen(c.ClientRectangle)))
    End Function

    <Fact>
    Public Sub ShownForms_KeepTheirLogBoxesAndHelpButtonsInside()
        WithRCPForm(
            Sub(f)
                Assert.True(Inside(f.CmdHelp2) AndAlso Inside(f.CmdHelp4), "Help2 or Help4 lies outside the RCP form")
                Dim client As New V2TCPClientS.Form1()
                Dim device As New V2TCPSCCK.Form1()
                client.Show()
                device.Show()
                Try
                    Assert.True(Inside(client.TextBox2), "007's log box lies outside its form")
                    Assert.True(Inside(device.TextBox1) AndAlso Inside(device.TextBox2), "006's log boxes lie outside its form")
                Finally
                    client.Close()
                    device.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RFRDCheckAndCSV_ReportBadDataAndWriteTheGridWithItsCaptions()
        WithRCPForm(
            Sub(f)
                Click(f, f.CmdRFRD)
                Assert.Equal(8, f.RCPDFMTGrid.RowCount)

                ' A maker code the list does not hold, typed into row 1, is reported on that row.
                f.RCPDFMTGrid(0, 0).Value = "XX"
                f.CmdChk4.PerformClick()
                Assert.Contains("【RCV-RFRD】：1行目：", f.RecvText.Text)
                Assert.Contains("メーカーが、正しく設定されていない。 メーカー=XX / ", f.RecvText.Text)

                ' CSV出力(RFD) asks for the file; the test accepts the dialog with the name it set.
                Dim file As String = Path.Combine(Path.GetTempPath(), "V2JEHCTest2Tests.csv")
                IO.File.Delete(file)
                f.SaveFileDialog2.FileName = file
                Dim accept As New System.Windows.Forms.Timer() With {.Interval = 100}
                AddHandler accept.Tick,
                    Sub()
                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If open IsNot f AndAlso open.Modal AndAlso open.AcceptButton IsNot Nothing Then
                                accept.Stop()
                                open.AcceptButton.PerformClick()
                            End If
                        Next
                    End Sub
                accept.Start()
                f.CmdCsvRFD.PerformClick()
                accept.Dispose()
                Dim lines As String() = IO.File.ReadAllLines(file, Device.SJIS)
                Assert.Equal(9, lines.Length)
                Assert.Equal("ﾒｰｶ,分類,識,ｻﾌﾞ,変数,開始,長,小,属,連s,Lv,略名,名称,Mpt,END", lines(0))
                Assert.StartsWith("XX,4144,SSC,01,SCMD,001,018,0,O,01,0,調理MD設,", lines(1))

                ' A file that cannot be written is reported.
                f.SaveFileDialog2.FileName = "/proc/V2JEHCTest2Tests.csv"
                Dim shown As New List(Of String)
                Dim answer As New System.Windows.Forms.Timer() With {.Interval = 100}
                AddHandler answer.Tick,
                    Sub()
                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                            If text IsNot Nothing Then
                                shown.Add(CStr(text.GetValue(open)))
                                open.Close()
                            ElseIf open IsNot f AndAlso open.Modal AndAlso open.AcceptButton IsNot Nothing Then
                                open.AcceptButton.PerformClick()
                            End If
                        Next
                    End Sub
                answer.Start()
                f.CmdCsvRFD.PerformClick()
                answer.Dispose()
                Assert.Single(shown)
            End Sub)
    End Sub

End Class
