Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading

''' <summary>
''' 005's control/picture form V2JEHCTest3 and its name-change dialog V2JEHCTest4, opened from the
''' main form after RK and RK2 as a user does, against the real 006 Form1 (on an STA thread of its
''' own) and, for the pictures, a real FTP server (Debian's python3-pyftpdlib) on 127.0.0.1:33336
''' with the user, password and folder 006's RK2 names. The forms open modally, so each step runs
''' on the open dialog from a timer inside its modal loop.
''' </summary>
Public Class V2JEHCTest3Tests

    ''' <summary>Pumps messages until the check holds (and 300 ms more, for the queued updates).</summary>
    Private Shared Sub PumpUntil(ByVal check As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Dim quiet As DateTime = DateTime.Now.AddMilliseconds(300)
        While DateTime.Now < quiet AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
            If Not check() Then quiet = DateTime.Now.AddMilliseconds(300)
        End While
        Assert.True(check(), "the exchange did not end")
    End Sub

    ''' <summary>
    ''' Clicks a button that opens a T modally, runs the steps on it from inside its modal loop and
    ''' closes it if the steps left it open; a failure of the steps is thrown here.
    ''' </summary>
    Private Shared Sub InDialog(Of T As Form)(ByVal button As Button, ByVal steps As Action(Of T))
        Dim failure As Exception = Nothing
        Dim ran As Boolean = False
        Dim timer As New System.Windows.Forms.Timer() With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(d) d.Visible)
                If dialog Is Nothing Then Return
                timer.Stop()
                ran = True
                Try
                    steps(dialog)
                Catch ex As Exception
                    failure = ex
                End Try
                If dialog.Visible AndAlso dialog.DialogResult = DialogResult.None Then dialog.Close()
            End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
        Assert.True(ran, GetType(T).Name & " did not open")
    End Sub

    ''' <summary>
    ''' With 006 listening, shows the main form, types 127.0.0.1, reads RK and RK2, and runs the
    ''' steps on the V2JEHCTest3 that 制御/画像テスト opens.
    ''' </summary>
    Private Shared Sub WithForm3(ByVal steps As Action(Of Global.V2JEHCTest.V2JEHCTest3))
        Using sim As New Device006()
            Dim f As New Global.V2JEHCTest.V2JEHCTest1()
            f.Show()
            Try
                f.IPBox1.Text = "127"
                f.IPBox2.Text = "0"
                f.IPBox3.Text = "0"
                f.IPBox4.Text = "1"
                For Each read As Button In {f.CmdRK, f.CmdRK2}
                    read.PerformClick()
                    PumpUntil(Function() f.CmdRK.Enabled)
                Next
                InDialog(f.BtnMod3, steps)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Clicks one of the form's command buttons and waits until EndCom enables them again.</summary>
    Private Shared Sub Exchange(ByVal f3 As Global.V2JEHCTest.V2JEHCTest3, ByVal button As Button)
        button.PerformClick()
        PumpUntil(Function() f3.RfcButton.Enabled)
    End Sub

    <Fact>
    Public Sub RFCThenRC_FillTheFormatAndControlGrids()
        WithForm3(
            Sub(f3)
                Exchange(f3, f3.RfcButton)
                Assert.Equal(2, f3.RCFMTGrid.Rows.Count)
                Assert.Equal({"CK", "4144", "SSC", "01", "00", "PWR", "001", "POWER", "POWER", "N"}, Enumerable.Range(0, 10).Select(Function(i) CStr(f3.RCFMTGrid(i, 0).FormattedValue)))
                Assert.Equal("Y", CStr(f3.RCFMTGrid(9, 1).FormattedValue))

                Exchange(f3, f3.CmdRC)
                Assert.Equal(1, f3.RCGrid.Rows.Count)
                Assert.Equal({"POWER", "START"}, {f3.RCGrid.Columns(0).HeaderText, f3.RCGrid.Columns(1).HeaderText})
                Assert.Equal({"0", "0"}, {f3.RCGrid(0, 0).FormattedValue, f3.RCGrid(1, 0).FormattedValue})
                Assert.Contains("【Rcv】:AC    000100【Len：12", f3.RecvText.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PictureWriteThenRead_RoundTripsTheFileThroughTheDevicesFTPFolder()
        Dim root As String = Path.Combine(Path.GetTempPath(), "V2JEHCTest3Tests")
        If Directory.Exists(root) Then Directory.Delete(root, True)
        Dim pc As String = Directory.CreateDirectory(Path.Combine(root, "pc")).FullName & Path.DirectorySeparatorChar
        Dim folder As String = Directory.CreateDirectory(Path.Combine(root, "ftp", "PIC2")).FullName
        Dim picture As Byte()
        Using bitmap As New Bitmap(40, 30), stream As New MemoryStream()
            bitmap.SetPixel(3, 4, Color.Red)
            bitmap.Save(stream, Imaging.ImageFormat.Png)
            picture = stream.ToArray()
        End Using
        File.WriteAllBytes(pc & "up.png", picture)

        ' The FTP server that RK2 points at: port 3 33336, user USER, password PASS, folder PIC2/.
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p 33336 -u USER -P PASS -w -d """ & Path.Combine(root, "ftp") & """") With {.UseShellExecute = False})
        Try
            Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
            Do
                Try
                    Using probe As New System.Net.Sockets.TcpClient("127.0.0.1", 33336)
                    End Using
                    Exit Do
                Catch ex As System.Net.Sockets.SocketException
                    Assert.True(DateTime.Now < deadline, "the FTP server did not start")
                    Thread.Sleep(200)
                End Try
            Loop

            WithForm3(
                Sub(f3)
                    Assert.Equal({"USER      ", "PASS      ", "PIC2/               ", "33336"}, {f3.FTPUSID.Text, f3.FtpPasswordBox.Text, f3.FTPPass.Text, f3.Port3.Text})
                    f3.PCPass.Text = pc
                    f3.FTPPicWBox.Text = "up.png"
                    f3.PicWriteButton.PerformClick()
                    Assert.Equal(picture, File.ReadAllBytes(Path.Combine(folder, "up.png")))
                    Assert.NotNull(f3.PictureBox2.Image)

                    ' The FTP directory lists the folder, and picking its one file fills the read box.
                    File.Delete(pc & "up.png")
                    f3.FTPPicRBox.Text = ""
                    InDialog(Of Global.V2JEHCTest.ItemPickerForm)(f3.CmdFtpDir, Sub(picker) picker.OkButton.PerformClick())
                    Assert.Equal("up.png", f3.FTPPicRBox.Text)
                    f3.CmdPicR.PerformClick()
                    Assert.Equal(picture, File.ReadAllBytes(pc & "up.png"))
                    Assert.Equal(New Size(40, 30), f3.PictureBox1.Image.Size)
                End Sub)
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub NameDialog_WNShowsTheDevicesAnswer_AndABlankSubIsRefused()
        WithForm3(
            Sub(f3)
                InDialog(Of Global.V2JEHCTest.V2JEHCTest4)(f3.BtnMod4,
                    Sub(f4)
                        Assert.Equal({"WN    ", "0001", "5", "01"}, {f4.WNTEXT1.Text, f4.WNTEXT2.Text, f4.WNTEXT3.Text, f4.WNTEXT4.Text})
                        f4.WNTEXT5.Text = "ｶﾒﾗ1"
                        f4.WNTEXT6.Text = "画像カメラ１"
                        f4.CmdWN.PerformClick()
                        Dim answer As String = "AN    0001501ｶﾒﾗ1" & Space(16) & "画像カメラ１" & Space(18) & "F"
                        Assert.StartsWith("RCV:" & answer & "【Len：", f4.RecvText.Text)

                        f4.RecvText.Text = ""
                        f4.WNTEXT4.Text = " "
                        f4.CmdWN.PerformClick()
                        Assert.Equal("サブがブランクです。" & vbCrLf, f4.RecvText.Text)
                        Dim closing As Boolean = False
                        AddHandler f4.FormClosing, Sub() closing = True
                        f4.CmdRet.PerformClick()
                        Assert.True(closing)
                    End Sub)
            End Sub)
    End Sub
End Class
