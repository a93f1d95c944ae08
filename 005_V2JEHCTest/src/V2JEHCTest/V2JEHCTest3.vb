' A Windows form that exchanges fixed-length Shift-JIS commands with a device over TCP, and moves
' image files to and from it over FTP through clsFTP. The RFC, RC and WC buttons set gDriveMode
' and gText2, and Send3 prepares the tables. TCPClient3 then disables the command buttons and
' starts a background thread whose SendReceive sends the command and polls the stream until a
' complete reply, a device error code or a timeout. Complete replies go by BeginInvoke to RFCRecv,
' which fills the format table from 86-byte records, or to RCRecv, which fills one data row whose
' columns come from the format rows. The worker and form threads share RecvEndFLG, RetryCount and
' both DataTables, and RC or WC needs a format read by RFC first.
Imports System.Threading
Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Net.Sockets        'TcpClient,NetworkStream 用
Namespace V2JEHCTest
Public Class V2JEHCTest3
    Public Delegate Sub SetSendTextBoxDelegate(ByVal Value As String)         'SetTextBoxを非同期的に処理するためのデリゲート
    Public Delegate Sub SetRecvTextBoxDelegate(ByVal Value As String)         'SetTextBoxを非同期的に処理するためのデリゲート
    Public Delegate Sub scrolltextDelegate(ByVal Value As Object)         'SetTextBoxを非同期的に処理するためのデリゲート
    Public Delegate Sub SetRecvTimeTextBoxDelegate(ByVal Value As String)         'SetTextBoxを非同期的に処理するためのデリゲート
    ''' <summary>
    ''' Carries a complete reply and its byte count from the receive thread to RFCRecv on the form's
    ''' thread.
    ''' </summary>
    Public Delegate Sub RFCDelegate(ByVal Value As Byte(), ByVal value2 As Integer)
    ''' <summary>
    ''' Carries a complete reply and its byte count from the receive thread to RCRecv on the form's
    ''' thread.
    ''' </summary>
    Public Delegate Sub RCDelegate(ByVal Value As Byte(), ByVal value2 As Integer)

    ''' <summary>
    ''' Full command text as sent: the SendSet3 header followed by gText2, or the SendText contents
    ''' in ETC mode.
    ''' </summary>
    Private SendStrings As String
    ''' <summary>
    ''' Set by RecvSet from each reply: RecvCD is its first six characters, RecvNo the next four and
    ''' RecvData the rest.
    ''' </summary>
    Private RecvCD As String
    Private RecvNo As String
    Private RecvData As String
    ''' <summary>
    ''' sDriveMode backs DriveMode and is copied from gDriveMode by Send3; the button handlers write
    ''' only gDriveMode, and gText2 is the payload appended after the command header.
    ''' </summary>
    Private sDriveMode As String
    Private gDriveMode As String
    Private gText2 As String
    ''' <summary>
    ''' Reset to 0 at the start of SendReceive and set to 1 only when the exchange loop ends without
    ''' an exception.
    ''' </summary>
    Private TimerSuccess As Integer
    Private gflg As Boolean = False

    Private ComNo As String
    Private IpAddr As System.Net.IPAddress
    ''' <summary>
    ''' Port for the TCP connection; Send3 resets it from Port1 before each command.
    ''' </summary>
    Private intPortNo As Integer
    Private ContinueTimer As Integer
    ''' <summary>
    ''' Ends the inner polling loop in SendReceive; besides that loop, RFCRecv also sets it on the
    ''' form's thread when the last format record arrives.
    ''' </summary>
    Private RecvEndFLG As Boolean

    ''' <summary>
    ''' Read chunks land in bytReceiveBuffer and are appended to the growing data array in
    ''' SendReceive; after each complete reply both receive buffers are replaced by new 7681-byte
    ''' arrays.
    ''' </summary>
    Private bytReceiveBuffer(5120) As Byte
    Private bytReceiveBuffer1(5120) As Byte
    Private bytSendBuffer1(255) As Byte
    Private bytSendBuffer(255) As Byte
    ''' <summary>
    ''' Counts timeouts within one SendReceive; the send is repeated while it is at most 4, and each
    ''' final outcome sets it to 99 to stop the loop.
    ''' </summary>
    Private RetryCount As Integer = 0

    Private ColumnStyle As DataGridViewContentAlignment()
    ''' <summary>
    ''' The ten fields of one format record; RCFMTTableLength gives their byte widths, which add up
    ''' to 76, so with the 10-byte header each record is 86 bytes, the size SendReceive waits for in
    ''' RFC mode.
    ''' </summary>
    Private ReadOnly RCFMTTableHeader As String() = {"ﾒｰｶ", "分類", "識", "ｻﾌﾞ", "有s", "変数", "開始", "略名", "名称", "END"}
    Private ReadOnly RCFMTTableLength As String() = {3, 6, 3, 2, 2, 6, 3, 20, 30, 1}
    Private RCFMTDataSet As DataSet
    Private RCFMTDataTable As DataTable = New DataTable
    Private RCFMTDataRow As DataRow
    Private RCDataSet As DataSet
    ''' <summary>
    ''' RCDataTable gets its columns from RCHeaderSet, one per format row; the RFC branch of
    ''' SendReceive sets it to Nothing until RFCRecv or the Finally block creates a new one.
    ''' </summary>
    Private RCDataTable As DataTable = New DataTable
    Private RCDataRow As DataRow
    Private RCData(255, 255) As String

    ''' <summary>
    ''' Held as a Form and cast back to V2JEHCTest3 by the shared property.
    ''' </summary>
    Private Shared _V2JEHCTest3Instance As System.Windows.Forms.Form

    Private SendTextboxDelegate As New SetSendTextBoxDelegate(AddressOf SetSendTextBox)
    Private RecvTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf SetRecvTextBox)
    Private addRecvTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf AddRecvTextBox)
    Private addSendTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf AddSendTextBox)
    Private RecvTimeTextboxDelegate As New SetRecvTimeTextBoxDelegate(AddressOf SetRecvTimeTextBox)
    Private RFCRecvDelegate As New RFCDelegate(AddressOf RFCRecv)
    Private RCRecvDelegate As New RCDelegate(AddressOf RCRecv)

    Public Shared Property V2JEHCTest3Instance() As V2JEHCTest3
        Get
            Return CType(_V2JEHCTest3Instance, V2JEHCTest3)
        End Get
        Set(ByVal Value As V2JEHCTest3)
            _V2JEHCTest3Instance = Value
        End Set
    End Property
    Public Property DriveMode() As String
        Get
            Return sDriveMode
        End Get
        Set(ByVal Value As String)
            sDriveMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Reply code expected for the current command: the first character of DriveMode replaced by A,
    ''' so "RFC   " gives "AFC   ", and both "RC    " and "WC    " give "AC    "; RecvSet compares
    ''' against it.
    ''' </summary>
    Public ReadOnly Property recvMode() As String
        Get
            Return "A" & sDriveMode.Substring(1)
        End Get
    End Property
    ''' <summary>
    ''' Fills the connection and FTP fields from the arguments and builds the format table with one
    ''' column per RCFMTTableHeader entry; the data table starts without columns, which RCHeaderSet
    ''' adds later. IPAddress.Parse throws on an address it cannot parse, so the form is not created
    ''' then.
    ''' </summary>
    Public Sub New(ByVal Pkno As String, ByVal Pipadd As String, ByVal Pport1 As Integer, ByVal Pport3 As Integer, ByVal Ptimeout As String, ByVal PFTPusid As String, ByVal PFTPpw As String, ByVal pFTPpass As String, ByVal PPCpass As String)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        MachineNoBox.Text = Pkno
        ComNo = Pkno

        IPAddBox.Text = Pipadd
        IpAddr = System.Net.IPAddress.Parse(Pipadd)
        Port1.Text = Pport1
        Port3.Text = Pport3
        intPortNo = Pport1
        TimeoutText.Text = Ptimeout
        FTPUSID.Text = PFTPusid
        FtpPasswordBox.Text = PFTPpw
        FTPPass.Text = pFTPpass
        PCPass.Text = PPCpass

        ' データセットの作成 
        RCFMTDataSet = New DataSet("RCフォーマット")
        'テーブル スキーマの定義 
        RCFMTDataTable = RCFMTDataSet.Tables.Add("RCFMT")
        Dim column As String
        For Each column In RCFMTTableHeader
            RCFMTDataTable.Columns.Add(column)
        Next
        ' データセットの作成 
        RCDataSet = New DataSet("RCデータ")
        'テーブル スキーマの定義 
        RCDataTable = RCDataSet.Tables.Add("RC")
    End Sub

    Private Sub BtnMod1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMod1.Click
        Me.Close()
    End Sub
    Private Sub BtnMod4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMod4.Click
        ' Opens V2JEHCTest4 modally for the same machine and address, owned by this form.
        Dim Form4 As New V2JEHCTest4(ComNo, IPAddBox.Text, Port1.Text, "5")
        Form4.Owner = Me
        Form4.ShowDialog()
    End Sub

    Private Sub RCClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCClearButton.Click
        'dataGridをクリアする。
        RCDataTable.Clear()
        Me.RCGrid.DataSource = Nothing
    End Sub
    Private Sub RCFMTClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCFMTClearButton.Click
        'dataGridをクリアする。
        RCFMTDataTable.Clear()
        Me.RCFMTGrid.DataSource = Nothing
    End Sub
    Private Sub RfcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RfcButton.Click
        gDriveMode = "RFC   "
        gText2 = ""
        Send3()
    End Sub
    Private Sub CmdRC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRC.Click
        ' RC needs the format rows, since they set both the data table's columns and the reply
        ' length SendReceive waits for.
        If RCFMTDataTable.Rows.Count = 0 Then
            SendText.Text = "【ERR】RC Format を読み込んでから実行してください！"
            Exit Sub
        End If
        gDriveMode = "RC    "
        gText2 = ""
        Send3()
    End Sub
    Private Sub WcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WcButton.Click
        Dim i As Integer = 0
        If RCDataTable.Rows.Count = 0 Then
            SendText.Text = "【ERR】RC データーを読み込んでから実行してください!"
            Exit Sub
        End If
        gDriveMode = "WC    "
        gText2 = ""
        ' The WC payload is the last row RCRecv built, its values concatenated in column order,
        ' one per format row; it is built here, before Send3 clears the data table.
        For i = 0 To RCFMTGrid.Rows.Count - 1
            gText2 &= RCDataRow(i)
        Next i
        Send3()
    End Sub

    Private Sub PcDirButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PcDirButton.Click
        Dim PC_OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

        PC_OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog

        '[ファイル名] 初期表示ファイル名
        PC_OpenFileDialog1.FileName = "*.*"

        '[場所] 初期表示フォルダ
        PC_OpenFileDialog1.InitialDirectory = PCPass.Text
        '[フィルタインデックス] 初期表示ファイルの【種類】
        PC_OpenFileDialog1.FilterIndex = 2
        '[タイトル] OpenFileDIalogのタイトル
        PC_OpenFileDialog1.Title = "画像書込みにセットするファイルを選択してください"
        '[ダイアログボックスを閉じる前に現在のディレクトリを復元する]
        PC_OpenFileDialog1.RestoreDirectory = True
        'ダイアログを表示する 
        If PC_OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim SelectedDir As String = System.IO.Path.GetDirectoryName(PC_OpenFileDialog1.FileName)
            ' File paths are built by adding the file name straight onto PCPass, so it must end
            ' with the directory separator (a backslash on Windows).
            If SelectedDir IsNot Nothing AndAlso Not SelectedDir.EndsWith(System.IO.Path.DirectorySeparatorChar) Then SelectedDir &= System.IO.Path.DirectorySeparatorChar
            PCPass.Text = SelectedDir
        End If
    End Sub

    Private Sub CmdFtpDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFtpDir.Click

        ' Lists the FTP directory and closes the connection before the listing is parsed.
        Dim ftp As New clsFTP(IPAddBox.Text, FTPPass.Text, RTrim(FTPUSID.Text), RTrim(FtpPasswordBox.Text), RTrim(Port3.Text))
        ftp.Login()
        Dim iFiles() As String = ftp.GetFileList("-AlL")
        Dim i As Integer
        ftp.CloseConnection()

        Dim sFiles(iFiles.Length - 1) As String
        Dim s() As String
        ' Takes the last space-separated token of each listing line as the file name, so the name
        ' is expected as the final field.
        For i = 0 To iFiles.Length - 1
            s = iFiles(i).Split(New [Char]() {" "c})   'スペースで分割
            sFiles(i) = s(s.GetUpperBound(0))          '最大要素(ファイル名)を取り出す
        Next
        Dim FilePicker As New ItemPickerForm(sFiles)
        ' The chosen name goes into both the read and write boxes, so picture read and write use
        ' the same remote file.
        If FilePicker.ShowDialog() = DialogResult.OK Then
            FTPPicRBox.Text = FilePicker.Selection.Trim
            FTPPicWBox.Text = FilePicker.Selection.Trim
        End If
    End Sub
    Private Sub CmdPicR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPicR.Click
        intPortNo = Port3.Text
        With PictureBox1   'クリア
            If .Image IsNot Nothing Then	'Nothingでクリア
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        If FTPPicRBox.Text = "" Then
            RecvText.Text = "読込画像が指定されていません。"
            Exit Sub
        End If

        SendText.Text = "FTP 画像受信：" & FTPPicRBox.Text
        Dim URIPath As New System.Uri("FTP://" & IPAddBox.Text & ":" & RTrim(Port3.Text) & "/" & RTrim(FTPPass.Text) & RTrim(FTPPicRBox.Text))
        RecvText.Text = "FTPで、(FTP://" & IPAddBox.Text & ":" & RTrim(Port3.Text) & "/" & RTrim(FTPPass.Text) & RTrim(FTPPicRBox.Text) & "）より画像を読込" & vbCrLf
        Dim ftp1 As New clsFTP(IPAddBox.Text, FTPPass.Text, RTrim(FTPUSID.Text), RTrim(FtpPasswordBox.Text), RTrim(Port3.Text))
        ' The file is downloaded into the PCPass folder under its remote name and then loaded from
        ' there; PCPass is expected to end with a separator, as PcDirButton_Click keeps it.
        Dim TFile As String = PCPass.Text & RTrim(FTPPicRBox.Text)
        ftp1.Login()
        ftp1.DownloadFile(FTPPicRBox.Text, TFile, False)
        ftp1.CloseConnection()

        Dim fs As System.IO.FileStream = Nothing
        ' Load errors are added to RecvText, and the stream is closed in every case.
        Try
            'ファイルオープン
            fs = New System.IO.FileStream(TFile, System.IO.FileMode.Open)
            'PictureBox.Imageに設定する
            PictureBox1.Image = Image.FromStream(fs)
        Catch ex As Exception
            RecvText.Text += ex.Message & vbCrLf
        Finally
            '後処理
            If fs IsNot Nothing Then fs.Close()
        End Try

    End Sub
    Private Sub PicWriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicWriteButton.Click
        intPortNo = Port3.Text
        With PictureBox2   'クリア
            If .Image IsNot Nothing Then	'Nothingでクリア
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        Dim testfile As String
        testfile = PCPass.Text & RTrim(FTPPicWBox.Text)
        SendText.Text = "FTP 画像送信：" & testfile
        Dim fileStream As System.IO.StreamReader
        If FTPPicWBox.Text.Trim = "" Then
            RecvText.Text = "書込み画像ファイルが指定されていません。"
            Exit Sub
        End If
        ' The file is opened as text only to check that it exists and can be read, with a message
        ' for each failure kind; it is closed again before the upload.
        Try
            fileStream = System.IO.File.OpenText(testfile)
        Catch ex As System.IO.FileNotFoundException
            RecvText.Text = "ファイルが見つかりませんでした。" & ex.Message
            Exit Sub
        Catch ex As System.IO.IOException
            RecvText.Text = "ファイルがロックされている可能性があります。" & ex.Message
            Exit Sub
        Catch ex As System.UnauthorizedAccessException
            RecvText.Text = "必要なアクセス許可がありません。" & ex.Message
            Exit Sub
        End Try
        fileStream.Close()
        ' Uploads the local file by its full path, then shows the same file in PictureBox2.
        Dim ftp1 As New clsFTP(IPAddBox.Text, FTPPass.Text, RTrim(FTPUSID.Text), RTrim(FtpPasswordBox.Text), RTrim(Port3.Text))
        ftp1.Login()

        ftp1.UploadFile(testfile)
        ftp1.CloseConnection()

        Dim fs As New System.IO.FileStream(testfile, System.IO.FileMode.Open)
        PictureBox2.Image = Image.FromStream(fs)
        '後処理
        fs.Close()

    End Sub

    ''' <summary>
    ''' Re-enables the buttons TCPClient3 disabled; DataArival3 queues it on the form's thread after
    ''' every exchange, whatever its outcome.
    ''' </summary>
    Private Sub EndCom()
        RfcButton.Enabled = True
        CmdRC.Enabled = True
        WcButton.Enabled = True
        BtnMod1.Enabled = True
        RCFMTClearButton.Enabled = True
        RCClearButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Stretches the text boxes, grids and panel by how far the form exceeds its design size.
    ''' Example with the design font (fx = fy = 1): a 1200 by 800 form gives stepX = 178 and stepY =
    ''' 110, so both text boxes and grids become 1087 wide, the panel 1189 wide, RecvText 250 high,
    ''' and the panel moves down by 110.
    ''' </summary>
    Private Sub V2JEHCTest3_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim sizeX As Integer = Me.Width
        Dim sizeY As Integer = Me.Height
        Dim stepX As Integer
        Dim stepY As Integer
        ' The sizes below are those of the 6x12 design font; fx and fy scale them to the form's
        ' font, as AutoScaleMode Font scaled the controls.
        Dim fx As Single = Me.CurrentAutoScaleDimensions.Width / 6
        Dim fy As Single = Me.CurrentAutoScaleDimensions.Height / 12
        ' Below the minimum width the controls keep their design width.
        If sizeX < 1022 * fx Then
            stepX = 0
        Else
            stepX = sizeX - 1022 * fx
        End If
        If sizeY < 560 * fy Then
            stepY = 0
        Else
            stepY = sizeY - 690 * fy
        End If

        Panel1.Location = New System.Drawing.Point(-3 * fx, 206 * fy + stepY)
        RecvText.Height = 140 * fy + stepY
        SendText.Width = 909 * fx + stepX
        RecvText.Width = 909 * fx + stepX
        Panel1.Width = 1011 * fx + stepX
        RCFMTGrid.Width = 909 * fx + stepX
        RCGrid.Width = 909 * fx + stepX

    End Sub
    '---------------------------------------------------------------------------
    '送信
    '---------------------------------------------------------------------------
    Private Sub Send3()
        ' DriveMode is read by SendReceive, RecvSet and recvMode, so it is set from gDriveMode
        ' before the thread starts.
        sDriveMode = gDriveMode
        intPortNo = Port1.Text
        Select Case DriveMode
            ' A new format read drops the old format rows and unbinds the grid before the reply
            ' fills the table again.
            Case "RFC   "
                RCFMTDataTable.Clear()
                Me.RCFMTGrid.DataSource = Nothing
                RCFMTClearButton.Enabled = False
            Case "RC    ", "WC    "
                ' RC and WC rebuild the data columns from the current format rows and clear
                ' earlier data rows.
                If RCFMTDataTable.Rows.Count > 0 Then
                    RCHeaderSet()
                End If
                RCDataTable.Clear()
                Me.RCGrid.DataSource = Nothing
        End Select
        TCPClient3()
    End Sub

    ''' <summary>
    ''' Disables the command and clear buttons so no second exchange starts while the thread runs;
    ''' EndCom turns them back on.
    ''' </summary>
    Private Sub TCPClient3()
        RfcButton.Enabled = False
        CmdRC.Enabled = False
        WcButton.Enabled = False
        BtnMod1.Enabled = False
        RCFMTClearButton.Enabled = False
        RCClearButton.Enabled = False
        'サブルーチンのスレッドを分ける
        Dim ReceiveThread As New System.Threading.Thread(AddressOf DataArival3)

        ' A background thread does not keep the process alive if the form closes during an
        ' exchange.
        ReceiveThread.IsBackground = True

        'スレッドを実行 
        ReceiveThread.Start()

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. BeginInvoke posts to the form's queue in order, so the format
    ''' grid is rebound and the buttons re-enabled only after any RFCRecv or RCRecv calls that
    ''' SendReceive queued.
    ''' </summary>
    Private Sub DataArival3()
        SendReceive()
        Me.BeginInvoke(New MethodInvoker(AddressOf RCFMTGridControl))
        Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
    End Sub

    ''' <summary>
    ''' Sends the command and collects reply bytes in data until a complete reply, a device error or
    ''' a timeout. The outer loop resends after each timeout; RetryCount goes from 1 to 5, so a
    ''' silent device gets five sends. ContinueFC stops resends once RFC data has started, and
    ''' RetryFC marks that bytes of the current reply have arrived, so a timeout then reports a
    ''' length error instead of retrying.
    ''' </summary>
    Private Sub SendReceive()
        Dim needReceive As Integer = 0
        Dim strAllMsg As String = ""
        Dim TotalLen As Integer = 0
        Dim TimeOuted As Long
        Dim ContinueFC As Boolean = False
        Dim RetryFC As Boolean = False
        RetryCount = 0
        TimerSuccess = 0
        Dim data(0) As Byte

        ' In ETC mode the text in SendText is sent as typed; otherwise SendSet3 builds the header
        ' from DriveMode and ComNo.
        If gDriveMode = "ETC" Then
            SendStrings = SendText.Text
            Me.Invoke(SendTextboxDelegate, SendStrings)
        Else
            SendStrings = SendSet3(DriveMode, ComNo) + gText2
            Me.BeginInvoke(SendTextboxDelegate, SendStrings)
        End If

        Dim sockClient As New System.Net.Sockets.TcpClient

        Dim nsStream As NetworkStream
        Dim i As Integer = 0
        Dim TimerStart As Long
        RecvEndFLG = False
        Dim e As Exception

        Try
            Me.BeginInvoke(RecvTextboxDelegate, "接続中です...")
            ' On a failed connect the method returns; DataArival3 still queues EndCom, so the
            ' buttons come back.
            sockClient.Connect(IpAddr, intPortNo)
        Catch e
            Me.BeginInvoke(RecvTextboxDelegate, "接続に失敗しました:" + e.ToString)
            sockClient.Close()
            Exit Sub
        End Try

        nsStream = sockClient.GetStream()
        Try
            Do
                Me.BeginInvoke(addRecvTextboxDelegate, "通信中です...")

                ' The send buffer is the Shift_JIS bytes of the command, so its length is the byte
                ' count, not the character count.
                ReDim bytSendBuffer1(SendStrings.Length - 1)
                bytSendBuffer1 = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(SendStrings)
                RecvEndFLG = False


                ' After an RFC reply has begun, later passes only keep reading and do not send
                ' again.
                If Not ContinueFC Then
                    nsStream.Write(bytSendBuffer1, 0, bytSendBuffer1.Length)
                    Me.BeginInvoke(addSendTextboxDelegate, SendStrings & vbCrLf)
                    TimerStart = Now.Ticks
                End If

                Do
                    TimeOuted = Now.Ticks
                    ' TimeoutText is in milliseconds and a tick is 100 ns, so 3000 gives
                    ' 30,000,000 ticks, 3 seconds. Text that is not a number throws and ends the
                    ' exchange through the Catch block.
                    If (TimeOuted - TimerStart) > (Convert.ToInt32(TimeoutText.Text) * 10000) Then
                        If Not RetryFC Then
                            Me.BeginInvoke(addRecvTextboxDelegate, "タイムアウトしました。" + vbCrLf)
                            Me.BeginInvoke(addRecvTextboxDelegate, "Timeout" + vbCrLf)
                            RetryCount += 1
                            RecvEndFLG = True
                        Else
                            strAllMsg = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(data)
                            Me.BeginInvoke(addRecvTextboxDelegate, "データ長異常:[" + strAllMsg + "]")
                            Me.BeginInvoke(addRecvTextboxDelegate, "Length Error: Length = " + strAllMsg.Length.ToString() & vbCrLf)
                            RetryCount = 99
                            RecvEndFLG = True
                        End If
                    End If

                    ' Read is called only when bytes are waiting, so the loop keeps polling the
                    ' clock and the stream without blocking.
                    If nsStream.DataAvailable = True Then
                        RetryFC = True
                        ' Elapsed time in milliseconds cut to two decimals: 12,345,678 ticks gives
                        ' 1234.5678 ms, shown as 1234.56.
                        Me.BeginInvoke(RecvTimeTextboxDelegate, (Math.Floor((TimeOuted - TimerStart) / 10000 * 100) / 100).ToString)

                        needReceive = nsStream.Read(bytReceiveBuffer, 0, bytReceiveBuffer.Length)

                        '戻ってきた内容をつなげる。
                        ReDim Preserve data(TotalLen + needReceive - 1)                    '1度に受け取ったバイトを1つのデータにする
                        ' Appends the chunk: with 10 bytes held and 76 read, data grows to 86
                        ' elements and the chunk fills indexes 10 to 85.
                        For i = TotalLen To TotalLen + needReceive - 1
                            data(i) = bytReceiveBuffer(i - TotalLen)
                        Next
                        TotalLen = TotalLen + needReceive

                        ' Exactly 10 bytes is a bare reply of code and number; a NAK, NFND or NRDY
                        ' code there is shown and ends the exchange without a retry.
                        If TotalLen = 10 Then
                            '(1)データがコマンドならコマンド処理
                            ReDim bytReceiveBuffer1(9)
                            For i = 0 To 9
                                bytReceiveBuffer1(i) = data(i)
                            Next
                            strAllMsg = strAllMsg & System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

                            Select Case MidB(strAllMsg, 1, 6)
                                Case "NAK   "
                                    Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strAllMsg) + " /*Len：" + TotalLen.ToString() & vbCrLf)
                                    RetryCount = 99
                                    RecvEndFLG = True
                                    ' Exit Do leaves only the inner polling loop; RetryCount 99
                                    ' then ends the outer one.
                                    Exit Do
                                Case "NFND  "
                                    Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strAllMsg) + " /*Len：" + TotalLen.ToString() & vbCrLf)
                                    RetryCount = 99
                                    RecvEndFLG = True
                                    Exit Do
                                Case "NRDY  "
                                    Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strAllMsg) + " /*Len：" + TotalLen.ToString() & vbCrLf)
                                    RetryCount = 99
                                    RecvEndFLG = True
                                    Exit Do
                                Case Else
                            End Select
                        End If
                        Select Case DriveMode
                            Case "RFC   "
                                ContinueFC = True
                                If Not RCDataTable Is Nothing Then
                                    ' RCGrid is bound to the table, so it is dropped on the form's thread.
                                    Me.Invoke(New MethodInvoker(
                                        Sub()
                                            RCDataTable.Clear()
                                            RCDataTable.Reset()
                                            RCDataTable = Nothing
                                        End Sub))
                                End If
                                i = 0
                                ' A format reply is complete when its length is a whole number of
                                ' 86-byte records, such as 172 bytes for two. It goes to RFCRecv,
                                ' which ends the exchange when a record's END field is Y;
                                ' otherwise reading goes on with a fresh timeout.
                                If TotalLen Mod 86 = 0 Then
                                    Me.BeginInvoke(RFCRecvDelegate, data, TotalLen)             'RC フォーマット
                                    TimerStart = Now.Ticks
                                    needReceive = 0
                                    TotalLen = 0
                                    ' ReDim without Preserve makes new arrays, so the array just
                                    ' queued for RFCRecv is not changed by later reads.
                                    ReDim data(256)
                                    ReDim bytReceiveBuffer(7680)
                                    ReDim bytReceiveBuffer1(7680)
                                    RetryFC = False
                                End If
                            Case "RC    ", "WC    "
                                ' An RC or WC reply is the 10-byte header plus one byte per format
                                ' row, so five format rows make a 15-byte reply. Once that length
                                ' is reached, the row is queued for RCRecv and the exchange ends.
                                Dim ColumnLen = RCFMTGrid.Rows.Count
                                i = 0
                                If TotalLen Mod (ColumnLen + 10) = 0 Then
                                    Me.BeginInvoke(RCRecvDelegate, data, TotalLen)             'RC データー
                                    TimerStart = Now.Ticks
                                    needReceive = 0
                                    TotalLen = 0
                                    ReDim data(256)
                                    ReDim bytReceiveBuffer(7680)
                                    ReDim bytReceiveBuffer1(7680)
                                    RetryCount = 99
                                    RecvEndFLG = True
                                End If
                            Case Else
                                ' Any other mode takes a reply longer than 10 bytes as complete,
                                ' shows it through RecvSet and ends.
                                If TotalLen > 10 Then
                                    ReDim bytReceiveBuffer1(TotalLen - 1)
                                    For i = 0 To TotalLen - 1
                                        bytReceiveBuffer1(i) = data(i)
                                    Next
                                    strAllMsg = strAllMsg & System.Text.Encoding.GetEncoding("shift-jis").GetString(bytReceiveBuffer1)
                                    Me.BeginInvoke(RecvTextboxDelegate, "機器から【" + RecvSet(strAllMsg) + " 】を受信しました。データ長：" + TotalLen.ToString)
                                    Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strAllMsg) & vbCrLf)
                                    RetryCount = 99
                                    RecvEndFLG = True
                                End If
                        End Select
                    End If

                Loop Until RecvEndFLG = True
                ' Bytes held from an incomplete reply are not counted toward the next pass.
                TotalLen = 0

            Loop While RetryCount <= 4
            Array.Clear(data, 0, data.Length)
            Array.Clear(bytSendBuffer, 0, bytSendBuffer.Length)
            Array.Clear(bytSendBuffer1, 0, bytSendBuffer1.Length)
            Array.Clear(bytReceiveBuffer, 0, bytReceiveBuffer.Length)
            Array.Clear(bytReceiveBuffer1, 0, bytReceiveBuffer1.Length)
            nsStream.Close()

            TimerSuccess = 1
        Catch ex As Exception
            RetryCount = 99
            MsgBox(ex.Message)
            nsStream.Close()
        Finally
            'RFCの取得で失敗した時、予めデータセットとデータテーブルのオブジェクトを作成し、データテーブル
            'への書き込めるようにしておく
            If RCFMTDataTable Is Nothing Then
                RCFMTDataTable = New DataTable
            End If
            If RCDataTable Is Nothing Then
                RCDataTable = New DataTable
            End If
        End Try
        nsStream = Nothing

        sockClient.Close()
        sockClient = Nothing
    End Sub

    ''' <summary>
    ''' Makes one data column per format row, named by that row's eighth field (略名), in format-row
    ''' order, which RCRecv relies on when it fills the columns by index.
    ''' </summary>
    Private Sub RCHeaderSet()
        RCDataTable.Clear()
        RCDataTable.Columns.Clear()
        Dim intCols As Integer = 0
        Dim SingleFMT As DataRow
        If RCFMTDataTable.Rows.Count > 0 Then
            For Each SingleFMT In RCFMTDataTable.Rows
                RCDataTable.Columns.Add(SingleFMT(7))
                intCols += 1
            Next
        End If
        intCols = intCols - 1
    End Sub
    Private Sub SetSendTextBox(ByVal value As String)
        SendText.Text = value
    End Sub

    Private Sub SetRecvTextBox(ByVal value As String)
        RecvText.Text = value
    End Sub
    ''' <summary>
    ''' Appends with a timestamp and the 【Rcv】 tag but adds no line break, so callers end the text
    ''' with vbCrLf where they need one.
    ''' </summary>
    Private Sub AddRecvTextBox(ByVal value As String)
        RecvText.Text += Now.ToString() & "【Rcv】:" & value
    End Sub
    ''' <summary>
    ''' Same as AddRecvTextBox with the 【Snd】 tag, then scrolls RecvText to its end.
    ''' </summary>
    Private Sub AddSendTextBox(ByVal value As String)
        RecvText.Text += Now.ToString() & "【Snd】:" & value
        scrolltext(RecvText)
    End Sub
    ''' <summary>
    ''' The parameter is untyped and its members are bound late, so any control with Text,
    ''' SelectionStart, Focus and ScrollToCaret works; the caret goes to the end before scrolling,
    ''' and focus moves to that control.
    ''' </summary>
    Private Sub scrolltext(ByVal s)
        s.SelectionStart = s.Text.Length
        s.Focus()
        s.ScrollToCaret()
    End Sub
    Private Sub SetRecvTimeTextBox(ByVal value As String)
        RecvTimeText.Text = value
    End Sub
    Private Sub RCFMTClearEnable()
        RCFMTClearButton.Enabled = True
    End Sub
    Private Sub RCClearEnable()
        RCClearButton.Enabled = True
    End Sub
    Private Sub RCFMTClearDisable()
        RCFMTClearButton.Enabled = False
    End Sub
    Private Sub RCClearDisable()
        RCClearButton.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs on the form's thread with one complete format reply. Each 86-byte record is a 10-byte
    ''' header followed by the ten fields at offsets 10, 13, 19, 22, 24, 26, 32, 35, 55 and 85; each
    ''' field is decoded as Shift-JIS, trimmed and stored, and the untrimmed text is logged through
    ''' RecvSet.
    ''' </summary>
    Private Sub RFCRecv(ByVal bytTempBuffer As Byte(), ByVal intDataLength As Integer)
        Dim bufp As Integer = 10
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strTempString As String = ""
        ' A buffer of its own: the receive thread goes on resizing the form's one meanwhile.
        Dim bytReceiveBuffer1() As Byte
        ' i is the start of each record; the buffer is exactly as long as the reply, a multiple of
        ' 86.
        For i = 0 To bytTempBuffer.Length - 1 Step 86
            RCFMTDataRow = RCFMTDataTable.NewRow()
            bufp = 10
            ReDim bytReceiveBuffer1(9)
            For j = 0 To 9
                bytReceiveBuffer1(j) = bytTempBuffer(i + j)
            Next
            strTempString = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

            j = 0
            For Each column As String In RCFMTTableHeader
                '各項目の幅で切り取りをする
                ReDim bytReceiveBuffer1(RCFMTTableLength(j) - 1)
                For k = 0 To RCFMTTableLength(j) - 1
                    bytReceiveBuffer1(k) = bytTempBuffer(bufp + i + k)
                Next
                RCFMTDataRow(j) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim
                strTempString += System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                bufp += RCFMTTableLength(j)
                j = j + 1
            Next

            Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strTempString) & "【Len：" + intDataLength.ToString() & vbCrLf)
            RCFMTDataTable.Rows.Add(RCFMTDataRow)
            ' An END field of Y marks the last record: setting RetryCount and RecvEndFLG stops the
            ' worker's loops, and a new empty data table replaces the one the worker released.
            If RCFMTDataRow(j - 1) = "Y" Then

                RetryCount = 99
                Me.BeginInvoke(New MethodInvoker(AddressOf RCClearEnable))
                RCDataTable = New DataTable
                RecvEndFLG = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on the form's thread with one RC or WC reply: after the 10-byte header, byte 10 + j
    ''' goes to data column j, which RCHeaderSet made from format row j. The row is logged and
    ''' added, and RCGridControl is queued to show it.
    ''' </summary>
    Private Sub RCRecv(ByVal bytTempBuffer As Byte(), ByVal intDataLength As Integer)
        Dim bufp As Integer = 10
        Dim j As Integer
        Dim strTempString As String = ""
        Dim bytReceiveBuffer1() As Byte
        If RCFMTDataTable.Rows.Count > 0 Then
            RCDataRow = RCDataTable.NewRow()
            bufp = 10
            ReDim bytReceiveBuffer1(9)
            For j = 0 To 9
                bytReceiveBuffer1(j) = bytTempBuffer(j)
            Next
            strTempString = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

            j = 0
            For Each column As DataRow In RCFMTDataTable.Rows
                '各項目の幅で切り取りをする
                ReDim bytReceiveBuffer1(0)
                bytReceiveBuffer1(0) = bytTempBuffer(j + 10)
                RCDataRow(j) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim
                strTempString += System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                bufp += 1
                j = j + 1
            Next

            Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strTempString) & "【Len：" + intDataLength.ToString() & vbCrLf)
            RCDataTable.Rows.Add(RCDataRow)
        End If
        Me.BeginInvoke(New MethodInvoker(AddressOf RCGridControl))
    End Sub
    ''' <summary>
    ''' Binds the format table to its grid, scrolls to the first row and sizes the columns to their
    ''' contents; it is queued after every exchange, whatever the mode.
    ''' </summary>
    Private Sub RCFMTGridControl()
        Me.RCFMTGrid.DataSource = RCFMTDataTable
        If Me.RCFMTGrid.Rows.Count > 0 Then
            Me.RCFMTGrid.FirstDisplayedScrollingRowIndex = 0
        End If
        RCFMTGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Me.RCFMTGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Rebinds the data grid, turns off sorting when the first row arrives, centres the newest
    ''' row's cells and scrolls to that row.
    ''' </summary>
    Private Sub RCGridControl()
        Me.RCGrid.DataSource = RCDataTable
        RCGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        For k = 0 To RCGrid.ColumnCount - 1
            If RCDataTable.Rows.Count = 1 Then
                RCGrid.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            RCGrid(k, RCDataTable.Rows.Count - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        Me.RCGrid.FirstDisplayedScrollingRowIndex = Me.RCGrid.Rows.Count - 1
        RCGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Me.RCGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Splits a reply into code (6 characters), number (4) and data, and returns the text to show.
    ''' Example: with DriveMode "RC    ", recvMode is "AC    " and a reply starting "AC    " is
    ''' returned as is. When the code is the expected one or recvMode is "ATC   ", only AFC and AC
    ''' codes return text and others return Nothing; otherwise NAK, NFND, NRDY and ETC pass through
    ''' and any other code gets a format-error prefix.
    ''' </summary>
    Private Function RecvSet(ByVal s As String) As String
        Dim LastData As String = Nothing
        ' Fewer than 10 characters cannot hold code and number, so the length-error text is
        ' returned.
        If s.Length > 9 Then
            RecvCD = s.Substring(0, 6)
            RecvNo = s.Substring(6, 4)
            RecvData = s.Substring(10, s.Length - 10)
        Else
            LastData = "受信長エラー:" + s
            Return LastData
        End If
        If recvMode = RecvCD Or recvMode = "ATC   " Then
            Select Case RecvCD
                Case "AFC   "
                    LastData = s
                Case "AC    "
                    LastData = s
                Case Else
            End Select
        Else
            Select Case RecvCD
                Case "NAK   "
                    LastData = s
                Case "NFND  "
                    LastData = s
                Case "NRDY  "
                    LastData = s
                Case "ETC   "
                    LastData = s
                Case Else
                    LastData = "フォーマット エラー:" + s
            End Select
        End If
        Return LastData
    End Function

    ''' <summary>
    ''' When the stored folder is missing, falls back to D:\ and then to C:\, which is not checked.
    ''' </summary>
    Private Sub V2JEHCTest3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not System.IO.Directory.Exists(PCPass.Text) Then
            PCPass.Text = "D:\"
            If Not System.IO.Directory.Exists(PCPass.Text) Then
                PCPass.Text = "C:\"
            End If
        End If
        FitGridRows(RCFMTGrid, RCGrid)

    End Sub

End Class
End Namespace
