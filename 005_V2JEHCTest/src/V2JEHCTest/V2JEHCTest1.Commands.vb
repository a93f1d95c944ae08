' Event handlers for a device-test form: each command button clears the grids tied to its reply,
' stores a space-padded command code in gDriveMode and calls Send. Send reads the device number,
' IP address, port and repeat interval from text boxes into shared fields and calls TCPClient only
' if every value converts. On a bad value it writes an error to RecvText and posts EndCom instead.
' Sendchk makes similar checks before the buttons that open the other test dialogs, and reports
' through its ErrFG argument. ChkBut4 validates SetAreaDataTable row by row, and the Resize
' handler stretches the grids and text boxes with the window.
Imports System.Net
Imports System.Net.Sockets

Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

    Public Delegate Sub SetSendTextBoxDelegate(ByVal Value As String)
    Public Delegate Sub SetRecvTextBoxDelegate(ByVal Value As String)
    Public Delegate Sub SetLogTextBoxDelegate(ByVal Value As String)
    Public Delegate Sub SetRecvTimeTextBoxDelegate(ByVal Value As String)
    Public Delegate Sub SetPortTextBoxDelegate(ByVal value1 As String, ByVal value2 As String)
    Public Delegate Sub LogDelegate(ByVal Value() As Byte, ByVal value2 As Integer, ByVal Value3 As Integer)
    Public Delegate Sub SetWKTextDelegate(ByVal Value As String)
    Public Delegate Sub SetWK2TextDelegate(ByVal Value As String)
    Public Delegate Sub SetWSTextDelegate(ByVal Value As String)
    Public Delegate Sub SetMachineTextBoxDelegate(ByVal Value As String)
    Public Delegate Sub SetMonitorTextBoxDelegate(ByVal Value As String)
    Public Delegate Sub scrolltextDelegate(ByVal Value As Object)
    Public Delegate Sub RFDDelegate(ByVal Value() As Byte, ByVal value2 As Integer)
    Public Delegate Sub RASDelegate(ByVal Value() As Byte, ByVal value2 As Integer)


    ''' <summary>
    ''' Validates every row of SetAreaDataTable and collects that row's problems in Message. Each
    ''' row with at least one problem adds one block to RecvLogText, so ErrCnt counts faulty rows,
    ''' not faulty fields.
    ''' </summary>
    Private Sub ChkBut4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBut4.Click
        Dim row As DataRow
        Dim RowCount As Integer
        Dim Message As String = Nothing
        Dim ErrCnt As Integer = 0
        Dim StartAreaCnt As Integer = 0
        ' Indexes 0 to 500 hold the number codes of up to 501 C rows, collected in table order.
        Dim KeyNo(500) As String
        Dim i3 As Integer
        ' k is the sub number the next row should carry. For rows 1, 2, 5 it reaches 3 at the
        ' third row, reports "3～5" and resyncs to 6, so one gap yields one message.
        Dim k As Integer = 1

        If SetAreaDataTable.Rows.Count <= 0 Then
            Exit Sub
        End If

        For Each row In SetAreaDataTable.Rows
            ' IndexOf gives the 0-based position, so RowCount is the 1-based row number used in
            ' the log and in the END check.
            RowCount = SetAreaDataTable.Rows.IndexOf(row) + 1

            If Int(row(0)) = k Then
                k = k + 1
            Else
                Message = Message + "サブが、連続していない。　サブ＝" & k & "～" & Int(row(0)) & "/ " & vbCrLf
                k = Int(row(0)) + 1
            End If

            If Trim(row(1)) = "" Then
                Message = Message + "変数が、設定されていない。/ " & vbCrLf
            End If

            If row(2) = "C" Then
                If Trim(row(5)) = "000" Or Trim(row(5)) = "" Then
                    Message = Message + "Key＝C(調理MD)なのに、No.が設定されていない。  / " & vbCrLf
                Else
                    ' StartAreaCnt is the next free slot, and also the count of C rows seen so
                    ' far.
                    KeyNo(StartAreaCnt) = row(5)
                    StartAreaCnt = StartAreaCnt + 1
                End If

                If Trim(row(4)) <> "T" Then
                    Message = Message + "調理ﾓｰﾄﾞなのに、範囲KBが T に設定されていない。範囲kb= " & row(4) & " / " & vbCrLf
                End If
            ElseIf row(2) = "M" Then
                If Trim(row(3)) = "000" Or Trim(row(3)) = "" Then
                    Message = Message + "マルチキーなのに、調理Mが設定されていない。  / " & vbCrLf
                End If
                ' A match forces i3 to 999 so the check below can tell a found key from a loop
                ' that ran to the end, however many C rows there are.
                For i3 = 0 To StartAreaCnt
                    ' KeyNo holds only C rows above the current one, so an M row passes only when
                    ' its C row comes earlier in the table.
                    If row(3) = KeyNo(i3) Then
                        i3 = 999
                        Exit For
                    End If
                Next
                If i3 <> 999 Then
                    Message = Message + "マルチキーなのに、存在しない調理Mを指定している。:" & row(3) & " / " & vbCrLf
                End If
            ElseIf row(2) = "S" Then
                If Trim(row(3)) <> "000" Then
                    Message = Message + "シングルキーなのに、調理Mが設定されている。 調理M=" & row(3) & " / " & vbCrLf
                End If
            Else
                Message = Message + "KEY区分が間違っている。KEY=" & row(2) & " / " & vbCrLf
            End If


            ' The length test is needed because InStr with an empty search string returns 1, and
            ' finds two adjacent letters too, so such a value would otherwise pass.
            If Len(row(4)) <> 1 Or InStr(1, "HNTZ", row(4)) = 0 Then
                Message = Message + "範囲KBが、H,T,N,Z に設定されていない。 範KB=" & row(4) & " / " & vbCrLf
            End If

            ' A blank range is accepted only when the range kind is N or Z.
            If Trim(row(6)) = "" And row(4) <> "N" And row(4) <> "Z" Then
                Message = Message + "設定範囲が、設定されていない。  / " & vbCrLf
            End If

            If Len(row(8)) <> 1 Or InStr(1, "ASMR", row(8)) = 0 Then
                Message = Message + "Mtpが、A,S,M,R に設定されていない。 Mtp=" & row(8) & " / " & vbCrLf
            End If

            ' The last row must carry END = Y and every other row must carry N, so the table ends
            ' exactly once.
            If RowCount = SetAreaDataTable.Rows.Count Then
                If row(9) = "" Or row(9) <> "Y" Then
                    Message = Message + "ENDが、正しく設定されていない。 END=" & row(9) & " / " & vbCrLf
                End If
            Else
                If row(9) = "" Or row(9) <> "N" Then
                    Message = Message + "ENDが、正しく設定されていない。 END=" & row(9) & " / " & vbCrLf
                End If
            End If

            If Message <> "" Then
                ' Format with "###行目：" prefixes the row number, e.g. row 3 gives "3行目：".
                RecvLogText.Text = RecvLogText.Text + "【設定範囲】：" + Format(RowCount, "###行目：") + Message
                scrolltext(Me.RecvLogText)
                ErrCnt = ErrCnt + 1
            End If
            ' Reset so the next row's messages start empty.
            Message = ""
        Next

        ' The OK line is written only when no row logged a problem.
        If ErrCnt = 0 Then
            RecvLogText.Text = RecvLogText.Text & "【設定範囲】：チェックＯＫ！" & vbCrLf
            scrolltext(Me.RecvLogText)
        End If

    End Sub

    ''' <summary>
    ''' Each Try converts one input. A failure shows its message, posts EndCom through BeginInvoke
    ''' so it runs after this handler returns, and leaves before TCPClient is reached.
    ''' </summary>
    Private Sub Send()
        ' sDriveMode keeps the command chosen by the button for this send.
        sDriveMode = gDriveMode
        Try
            ComNo = Me.ComNoBox1.Text + Me.ComNoBox2.Text + Me.ComNoBox3.Text + Me.ComNoBox4.Text
        Catch ex As Exception
            Me.RecvText.Text = "★Error:機器番号を正しく指定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        Try
            ' IPAddress.Parse throws on text that is not a valid address, and that exception
            ' drives the error branch.
            IpAddr = Net.IPAddress.Parse(IPBox1.Text + "." + IPBox2.Text + "." + IPBox3.Text + "." + IPBox4.Text)
        Catch ex As Exception
            Me.RecvText.Text = "★Error:IPアドレスを正しく指定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        Try
            ' The port text is converted implicitly, so non-numeric text throws and is reported
            ' here.
            intPortNo = PortBox1.Text
        Catch ex As Exception
            Me.RecvText.Text = "★Error:ポートNO.を正しく指定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        Try
            ' The interval is typed in seconds and stored in milliseconds: "5" gives 5000. Zero or
            ' a negative value is rejected in the branch below.
            ContinueTimer = CInt(ContinueText.Text) * 1000
            If ContinueTimer <= 0 Then
                Me.RecvText.Text = "★Error:連続送信間隔は0以上の整数に設定してください。"
                Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
                Exit Sub
            End If
        Catch ex As Exception
            Me.RecvText.Text = "★Error:連続送信間隔は0以上の整数に設定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        ' Reached only when every input above converted.
        TCPClient()
    End Sub

    ''' <summary>
    ''' ErrFG is set to 1 first and becomes 0 only after the last check, so every early Exit Sub
    ''' leaves it non-zero for the caller to test.
    ''' </summary>
    Private Sub Sendchk(ByRef ErrFG As Integer)
        ErrFG = 1

        ' The device-info text must already be loaded: at least 49 characters in WKTEXT and 84 in
        ' WK2TEXT.
        If Len(WKTEXT.Text) < 49 Then
            Me.RecvText.Text = "★ERROR:機種情報を読み込んでから移動してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End If

        If Len(WK2TEXT.Text) < 84 Then
            Me.RecvText.Text = "★ERROR:機種情報２を読み込んでから移動してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End If

        Try
            ComNo = Me.ComNoBox1.Text + Me.ComNoBox2.Text + Me.ComNoBox3.Text + Me.ComNoBox4.Text
        Catch ex As Exception
            Me.RecvText.Text = "★Error:機器番号を正しく指定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        Try
            ' IpaddrText is kept as text because the dialog buttons pass it on to the dialogs they
            ' open.
            IpaddrText = IPBox1.Text + "." + IPBox2.Text + "." + IPBox3.Text + "." + IPBox4.Text
            IpAddr = Net.IPAddress.Parse(IpaddrText)
        Catch ex As Exception
            Me.RecvText.Text = "★Error:IPアドレスを正しく指定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        Try
            ' This check reads PortBox2, while Send reads PortBox1.
            intPortNo = PortBox2.Text
        Catch ex As Exception
            Me.RecvText.Text = "★Error:ポートNO.を正しく指定してください。"
            Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
            Exit Sub
        End Try

        ErrFG = 0

    End Sub

    Private Sub CmdRK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRK.Click
        ' Command codes are padded with spaces to six characters, e.g. "RK" plus four spaces.
        gDriveMode = "RK    "
        Send()

    End Sub

    Private Sub CmdRK2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRK2.Click
        gDriveMode = "RK2   "
        Send()
    End Sub

    Private Sub CmdRFD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRFD.Click
        ' An RFD reply rebuilds the format data, so the old monitor table is discarded entirely
        ' and CSV output is disabled until data returns.
        RecvLogText.Text = ""
        If Not MonDataTable Is Nothing Then
            MonDataTable.Clear()
            MonDataTable.Reset()
            MonDataTable = Nothing
            MonitorGrid.DataSource = MonDataTable
            CSVButton.Enabled = False
        End If

        FormatDataTable.Clear()
        FormatGrid.DataSource = FormatDataTable
        FormatClearButton.Enabled = False

        gDriveMode = "RFD   "
        Send()
    End Sub

    Private Sub CmdRFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRFS.Click
        If Not SMonDataTable Is Nothing Then
            SMonDataTable.Clear()
            SMonDataTable.Reset()
            SMonDataTable = Nothing
            SMonitorGrid.DataSource = SMonDataTable
        End If

        RecvLogText.Text = ""
        SettingDataTable.Clear()
        SettingGrid.DataSource = SettingDataTable
        SettingClearButton.Enabled = False
        gDriveMode = "RFS   "
        Send()
    End Sub

    Private Sub CmdRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRE.Click
        RecvLogText.Text = ""
        ErrorDataTable.Clear()
        ErrorGrid.DataSource = ErrorDataTable
        ErrorClearButton.Enabled = False
        gDriveMode = "RE    "
        Send()
    End Sub

    Private Sub CmdRAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRAS.Click
        RecvLogText.Text = ""
        SetAreaDataTable.Clear()
        SetAreaGrid.DataSource = SetAreaDataTable
        SetAreaClearButton.Enabled = False
        gDriveMode = "RAS   "
        Send()
    End Sub

    Private Sub CmdRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRD.Click
        If FormatDataTable.Rows.Count > 0 Then
            ' MonHeaderSet runs only when the table has no columns yet. Later RD requests then
            ' just empty the rows.
            If MonDataTable.Columns.Count = 0 Then
                MonHeaderSet()
            End If
            MonDataTable.Clear()
            MonitorGrid.DataSource = MonDataTable
        End If
        gDriveMode = "RD    "
        Send()
    End Sub

    Private Sub CmdRLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRLD.Click
        RecvLogText.Text = ""
        If FormatDataTable.Rows.Count > 0 Then
            If MonDataTable.Columns.Count = 0 Then
                MonHeaderSet()
            End If
            MonDataTable.Clear()
            MonitorGrid.DataSource = MonDataTable
        End If
        gDriveMode = "RLD   "
        Send()
    End Sub

    Private Sub CmdRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRS.Click
        If SettingDataTable.Rows.Count > 0 Then
            If SMonDataTable.Columns.Count = 0 Then
                SettingHeaderSet()
            End If
            SMonDataTable.Clear()
            SMonitorGrid.DataSource = SMonDataTable
        End If
        gDriveMode = "RS    "
        Send()
    End Sub

    Private Sub CmdWK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWK.Click
        gDriveMode = "WK    "
        Send()
    End Sub

    Private Sub CmdWK2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWK2.Click

        ' The write is sent only when LenB of WK2TEXT is exactly 84. Otherwise the message shows
        ' the actual value next to 84.
        If LenB(WK2TEXT.Text) = 84 Then
            gDriveMode = "WK2   "
            Send()
        Else
            RecvText.Text = "★WK2 のレコード長が正しくない：84≠" & LenB(WK2TEXT.Text) & vbCrLf
        End If

    End Sub
    Private Sub CmdWS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWS.Click
        ' WS is sent only when LenB of WSTEXT exceeds 10, which the message ties to reading
        ' settings with RS first.
        If LenB(WSTEXT.Text) > 10 Then
            gDriveMode = "WS    "
            Send()
        Else
            RecvText.Text = "★RSを実行して、設定値を読み込んでから書込みください。" & vbCrLf
        End If
    End Sub

    Private Sub BtnMod4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMod4.Click
        Dim ErrFG As Integer


        ' The dialog opens only if Sendchk cleared ErrFG. It then receives the ComNo and
        ' IpaddrText that Sendchk just set.
        Sendchk(ErrFG)
        If ErrFG <> 0 Then Exit Sub

        Dim Mod4dialog As New V2JEHCTest4(ComNo, IpaddrText, PortBox1.Text, "1")
        Mod4dialog.Owner = Me
        Mod4dialog.ShowDialog()
    End Sub

    Private Sub BtnMod2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMod2.Click
        Dim ErrFG As Integer


        Sendchk(ErrFG)
        If ErrFG <> 0 Then Exit Sub

        Dim Mod2dialog As New V2JEHCTest2(ComNo, IpaddrText, PortBox1.Text, PortBox2.Text, TimeoutText.Text, RCPTYP, Waitmsec)
        Mod2dialog.Owner = Me
        Mod2dialog.ShowDialog()
    End Sub

    Private Sub BtnMod3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMod3.Click
        Dim ErrFG As Integer

        Sendchk(ErrFG)
        If ErrFG <> 0 Then Exit Sub

        Dim Mod3dialog As New V2JEHCTest3(ComNo, IpaddrText, PortBox1.Text, PortBox3.Text, TimeoutText.Text, FTPusid, FTPpw, FTPpass, PCpass)
        Mod3dialog.Owner = Me
        Mod3dialog.ShowDialog()
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub V2JEHCTest1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim Wid As Integer
        Dim Hight As Integer
        Dim Adj As Integer
        Dim Adj2 As Integer

        Wid = Me.Width
        Hight = Me.Height
        ' The sizes below are the designer's; fx and fy scale them as autoscaling scaled the
        ' controls for the running font. GroupBox1, which this handler never resizes, was designed
        ' 630 by 159.
        Dim fx As Single = GroupBox1.Width / 630
        Dim fy As Single = GroupBox1.Height / 159

        ' Adj is the width beyond the scaled 1023. With fx = 1 and a width of 1200, Adj is 177 and
        ' GroupBox3 becomes 1188 wide.
        If Wid < 1023 * fx Then
            Adj = 0
        Else
            Adj = Wid - 1023 * fx
        End If

        If Hight < 600 * fy Then
            Adj2 = 0
        Else
            ' Below 600 scaled, nothing changes height. From there on the offset is measured
            ' against 752: with fy = 1, a height of 700 gives -52, which moves GroupBox3 up and
            ' shortens both views, while a height of 900 gives 148.
            Adj2 = Hight - 752 * fy
        End If

        ' GroupBox3 moves down by the same Adj2 that MonitorGrid and RecvLogText grow by, so the
        ' extra height goes to those two views.
        GroupBox3.Location = New System.Drawing.Point(0, 437 * fy + Adj2)
        MonitorGrid.Height = 120 * fy + Adj2
        RecvLogText.Height = 158 * fy + Adj2

        GroupBox3.Width = 1011 * fx + Adj
        WK2TEXT.Width = 487 * fx + Adj
        WSTEXT.Width = 487 * fx + Adj
        SMonitorGrid.Width = 487 * fx + Adj
        MonitorGrid.Width = 487 * fx + Adj
        SettingGrid.Width = 487 * fx + Adj
        SetAreaGrid.Width = 487 * fx + Adj

    End Sub

    Private Sub CmdHelp0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp0.Click

        ' Each help button opens the same help form modally and passes a key string: HP1 here, and
        ' the command name on the other buttons.
        Dim HelpForm As New V2JEHCTestHelp("HP1")
        HelpForm.Owner = Me
        HelpForm.ShowDialog()
    End Sub

    Private Sub CmdHelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp1.Click
        Dim HelpForm As New V2JEHCTestHelp("RFD")
        HelpForm.Owner = Me
        HelpForm.ShowDialog()
    End Sub

    Private Sub CmdHelp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp2.Click
        Dim HelpForm As New V2JEHCTestHelp("RFS")
        HelpForm.Owner = Me
        HelpForm.ShowDialog()
    End Sub

    Private Sub CmdHelp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp3.Click
        Dim HelpForm As New V2JEHCTestHelp("RE")
        HelpForm.Owner = Me
        HelpForm.ShowDialog()

    End Sub

    Private Sub CmdHelp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp4.Click
        Dim HelpForm As New V2JEHCTestHelp("RAS")
        HelpForm.Owner = Me
        HelpForm.ShowDialog()
    End Sub

End Class
End Namespace
