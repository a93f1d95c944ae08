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
    ''' Reads RK and RK2 on the main form, clicks RCPテスト and runs the body on the form it opens.
    ''' </summary>
    Private Shared Sub WithRCPForm(ByVal body As Action(Of Global.V2JEHCTest.V2JEHCTest2))
        Using sim As New Device006()
            Dim main As New Global.V2JEHCTest.V2JEHCTest1()
            main.Show()
            main.IPBox1.Text = "127" : main.IPBox2.Text = "0" : main.IPBox3.Text = "0" : main.IPBox4.Text = "1"
            Try
                For Each b As Button In {main.CmdRK, main.CmdRK2}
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
            End Sub)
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
            End Sub)
    End Sub

End Class
