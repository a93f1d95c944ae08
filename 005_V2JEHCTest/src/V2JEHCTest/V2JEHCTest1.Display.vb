Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

    Public Property DriveMode() As String
        Get
            Return sDriveMode
        End Get
        Set(ByVal value As String)
            sDriveMode = value
        End Set
    End Property

    Public ReadOnly Property recvMode() As String
        Get
            ' The expected reply code is the command code with its first letter replaced by "A":
            ' "RFD   " expects "AFD   ", and both "RK    " and "WK    " expect "AK    ".
            Return "A" & sDriveMode.Substring(1)
        End Get
    End Property

    ''' <summary>
    ''' The tables get their columns from the header arrays before any reply arrives, because the
    ''' parsers fill each row by column index.
    ''' </summary>
    Private Sub V2JEHCTest1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each MyColumn As String In FormatTableHeader
            FormatDataTable.Columns.Add(MyColumn)
        Next
        For Each MyColumn As String In ErrorTableHeader
            ErrorDataTable.Columns.Add(MyColumn)
        Next
        For Each MyColumn As String In SettingTableHeader
            SettingDataTable.Columns.Add(MyColumn)
        Next
        For Each MyColumn As String In SetAreaTableHeader
            SetAreaDataTable.Columns.Add(MyColumn)
        Next
        FormatGrid.DataSource = FormatDataTable
        ErrorGrid.DataSource = ErrorDataTable
        SettingGrid.DataSource = SettingDataTable
        SetAreaGrid.DataSource = SetAreaDataTable
        FitGridRows(FormatGrid, ErrorGrid, SettingGrid, SetAreaGrid, MonitorGrid, SMonitorGrid)
        ' Autoscaling runs before Load and scales whatever the Resize handler set while it ran, so
        ' the layout is made again at the final scale.
        V2JEHCTest1_Resize(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs SendReceive on a worker thread, so the form keeps painting while it waits for the
    ''' device. In 連続通信 mode TimerSR repeats it every ContinueTimer milliseconds until
    ''' StopButton is pressed.
    ''' </summary>
    Private Sub TCPClient()
        ' The command buttons stay disabled until EndCom, so only one exchange runs at a time.
        CmdRK.Enabled = False
        CmdRK2.Enabled = False
        CmdRFD.Enabled = False
        CmdRD.Enabled = False
        CmdRLD.Enabled = False
        CmdRFS.Enabled = False
        CmdRS.Enabled = False
        CmdRE.Enabled = False
        CmdRAS.Enabled = False
        CmdWK.Enabled = False
        CmdWK2.Enabled = False
        CmdWS.Enabled = False
        BtnMod2.Enabled = False
        BtnMod3.Enabled = False
        BtnMod4.Enabled = False
        CmdExit.Enabled = False

        If ContinueRadio.Checked Then
            StopButton.Enabled = True
            TimerSR = New System.Threading.Timer(AddressOf TimerSR_Tick, Nothing, 0, System.Threading.Timeout.Infinite)
        Else
            Dim ReceiveThread As New System.Threading.Thread(AddressOf DataArival)
            ' As a background thread, it does not keep the process alive after the form closes.
            ReceiveThread.IsBackground = True
            ReceiveThread.Start()
        End If
    End Sub

    Private Sub DataArival()
        SendReceive()
        Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. The next exchange is armed only after this one has ended, so
    ''' two exchanges never overlap even when one takes longer than the interval.
    ''' </summary>
    Private Sub TimerSR_Tick(ByVal state As Object)
        SendReceive()
        SyncLock Me
            If TimerSR IsNot Nothing Then
                TimerSR.Change(ContinueTimer, System.Threading.Timeout.Infinite)
            End If
        End SyncLock
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        SyncLock Me
            If TimerSR IsNot Nothing Then
                TimerSR.Dispose()
                TimerSR = Nothing
            End If
        End SyncLock
        EndCom()
    End Sub

    Private Sub EndCom()
        CmdRK.Enabled = True
        CmdRK2.Enabled = True
        CmdRFD.Enabled = True
        CmdRD.Enabled = True
        CmdRLD.Enabled = True
        CmdRFS.Enabled = True
        CmdRS.Enabled = True
        CmdRE.Enabled = True
        CmdRAS.Enabled = True
        CmdWK.Enabled = True
        CmdWK2.Enabled = True
        CmdWS.Enabled = True
        BtnMod2.Enabled = True
        BtnMod3.Enabled = True
        BtnMod4.Enabled = True
        CmdExit.Enabled = True
        StopButton.Enabled = False
    End Sub

    Private Sub SetSendTextBox(ByVal value As String)
        SendText.Text = value
    End Sub
    Private Sub SetRecvTextBox(ByVal value As String)
        RecvText.Text = value
    End Sub
    Private Sub SetMachineTextBox(ByVal value As String)
        MachineText.Text = value
    End Sub
    Private Sub SetLogTextBox(ByVal value As String)
        RecvLogText.Text = value
    End Sub
    Private Sub SetRecvTimeTextBox(ByVal value As String)
        RecvTimeText.Text = value
    End Sub
    ' AppendText adds to the end without rebuilding the whole text, which keeps a long log of a
    ' multi-record reply fast.
    Private Sub AddRecvTextBox(ByVal value As String)
        RecvText.AppendText(value)
    End Sub
    Private Sub AddRecvLogTextBox(ByVal value As String)
        ' Each log line starts with the local time and a direction tag.
        RecvLogText.AppendText(Now.ToString() & "【Rcv】:" & value)
        scrolltext(RecvLogText)
    End Sub
    Private Sub AddSendLogTextBox(ByVal value As String)
        RecvLogText.AppendText(Now.ToString() & "【Snd】:" & value)
        scrolltext(RecvLogText)
    End Sub
    Private Sub SetPortTextBox(ByVal value1 As String, ByVal value2 As String)
        PortBox2.Text = value1
        PortBox3.Text = value2
    End Sub
    Private Sub SetWSText(ByVal value As String)
        WSTEXT.Text = value
    End Sub
    Private Sub SetWKText(ByVal value As String)
        WKTEXT.Text = value
    End Sub
    Private Sub SetWK2Text(ByVal value As String)
        WK2TEXT.Text = value
    End Sub
    Private Sub scrolltext(ByVal s)
        s.SelectionStart = s.Text.Length
        s.Focus()
        s.ScrollToCaret()
    End Sub

    Private Sub DataFormatEnable()
        FormatClearButton.Enabled = True
    End Sub
    Private Sub ErrorFormatEnable()
        ErrorClearButton.Enabled = True
    End Sub
    Private Sub SettingFormatEnable()
        SettingClearButton.Enabled = True
    End Sub
    Private Sub SetAreaFormatEnable()
        SetAreaClearButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Binds the monitor history and aligns each column as UpdateMonitor or LogRecv set it in
    ''' ColumnStyle, then scrolls to the newest row.
    ''' </summary>
    Private Sub MonitorGridControl()
        MonitorGrid.DataSource = MonDataTable
        If MonitorGrid.Rows.Count > 0 Then
            For i As Integer = 0 To MonitorGrid.ColumnCount - 1
                MonitorGrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                MonitorGrid.Columns(i).DefaultCellStyle.Alignment = ColumnStyle(i)
            Next
            CSVButton.Enabled = True
        End If
        Try
            ' An empty grid gives index -1, which throws; the resize is then skipped as well.
            MonitorGrid.FirstDisplayedScrollingRowIndex = MonitorGrid.Rows.Count - 1
            MonitorGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        Catch ex As Exception
        End Try
        MonitorGrid.Refresh()
    End Sub

    Private Sub sMonitorGridControl()
        SMonitorGrid.DataSource = SMonDataTable
        If SMonitorGrid.Rows.Count > 0 Then
            For i As Integer = 0 To SMonitorGrid.ColumnCount - 1
                SMonitorGrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                SMonitorGrid.Columns(i).DefaultCellStyle.Alignment = sColumnStyle(i)
            Next
        End If
        Try
            SMonitorGrid.FirstDisplayedScrollingRowIndex = SMonitorGrid.Rows.Count - 1
            SMonitorGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        Catch ex As Exception
        End Try
        SMonitorGrid.Refresh()
    End Sub

    Private Sub LogClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogClearButton.Click
        RecvLogText.Text = ""
    End Sub

    Private Sub TextCopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCopyButton.Click
        ' SetText refuses an empty string, so an empty log leaves the clipboard as it is.
        If RecvLogText.Text <> "" Then
            Clipboard.SetText(RecvLogText.Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes the monitor history as the RCP form's CSVOUT writes its grids: Shift_JIS, a header
    ''' line of the column captions, then one line per row.
    ''' </summary>
    Private Sub CSVButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSVButton.Click
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Using csvstr As New System.IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                Dim fields As New List(Of String)
                For Each column As DataColumn In MonDataTable.Columns
                    fields.Add(CSVField(column.Caption))
                Next
                csvstr.Write(String.Join(",", fields) & ControlChars.CrLf)
                For Each record As DataRow In MonDataTable.Rows
                    fields.Clear()
                    For Each item As Object In record.ItemArray
                        ' DBNull cells become empty strings through ToString.
                        fields.Add(CSVField(item.ToString()))
                    Next
                    csvstr.Write(String.Join(",", fields) & ControlChars.CrLf)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Quotes a field that holds a quote, comma, CR or LF, or begins or ends with a space or tab;
    ''' inner quotes are doubled. Any other field is written bare.
    ''' </summary>
    Private Function CSVField(ByVal field As String) As String
        If field.IndexOfAny(New Char() {""""c, ","c, ControlChars.Cr, ControlChars.Lf}) > -1 OrElse _
            field.StartsWith(" ") OrElse field.StartsWith(vbTab) OrElse _
            field.EndsWith(" ") OrElse field.EndsWith(vbTab) Then
            Return """" & field.Replace("""", """""") & """"
        End If
        Return field
    End Function

    Private Sub FormatClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatClearButton.Click
        ' Clear removes the rows but keeps the columns, so the grid keeps its headers.
        FormatDataTable.Clear()
        FormatGrid.DataSource = FormatDataTable
        FormatClearButton.Enabled = False
    End Sub

    Private Sub ErrorClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorClearButton.Click
        ErrorDataTable.Clear()
        ErrorGrid.DataSource = ErrorDataTable
        ErrorClearButton.Enabled = False
    End Sub

    Private Sub SettingClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingClearButton.Click
        SettingDataTable.Clear()
        SettingGrid.DataSource = SettingDataTable
        SettingClearButton.Enabled = False
    End Sub

    Private Sub SetAreaClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAreaClearButton.Click
        SetAreaDataTable.Clear()
        SetAreaGrid.DataSource = SetAreaDataTable
        SetAreaClearButton.Enabled = False
    End Sub

End Class

End Namespace
