Option Explicit On
Imports System.IO.Ports
Imports Encoding = System.Text.Encoding

Namespace V2JEHCTest
Partial Public Class V2JEHCTest2
    Inherits Form

	Private Sub RCPDGridControl()
		RCPDGrid.DataSource = RCPDDataTable
		
		If RCPDGrid.Rows.Count > 0 Then
			RCPDGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
			For i = 0 To RCPDGrid.ColumnCount - 1
				RCPDGrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
				' DColumnStyle needs an entry for every grid column.
				RCPDGrid.Columns(i).DefaultCellStyle.Alignment = DColumnStyle(i)
				RCPDGrid.Columns(i).CellTemplate.Style.Alignment = DColumnStyle(i)
			Next
		End If
		
		Try
			' With no rows the index is -1; the Try swallows that failure.
			RCPDGrid.FirstDisplayedScrollingRowIndex = RCPDGrid.Rows.Count - 1
			RCPDGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
		Catch ex As Exception
		End Try
		RCPDGrid.Refresh()
	End Sub
	
	Private Function RecvSet(ByVal s As String) As String
		RecvSet = vbNullString
		
		' At least 10 characters: a 6-character code, a 4-character number, then data, which may
		' be empty.
		If s.Length > 9 Then
			RecvCD = s.Substring(0, 6)
			RecvNo = s.Substring(6, 4)
			RecvData = s.Substring(10, s.Length - 10)
		Else
			RecvSet = "受信長エラー:" & s
			Exit Function
		End If
		
		' Codes are compared padded to 6 characters. In this branch, a code other than the four
		' A-codes leaves the result as Nothing, so the message is dropped with no error text.
		If recvMode = RecvCD Or recvMode = "ATC   " Then
			'指定内メッセージ以外破棄
			Select Case RecvCD
				Case "AFRI  "
					RecvSet = s
					
					
				Case "AFRD  "
					RecvSet = s
					
					
				Case "ARI   "
					RecvSet = s
					
					
				Case "ARD   "
					RecvSet = s
			End Select
		Else
			Select Case RecvCD
				Case "NAK   "
					RecvSet = s
					
				Case "NFND  "
					RecvSet = s
					
				Case "NRDY  "
					RecvSet = s
					
				Case "ETC   "
					RecvSet = s
					
				Case Else
					RecvSet = "フォーマット エラー:" & s
					
			End Select
		End If
	End Function
	
	Public Delegate Sub RFRDDelegate(ByVal Value As Byte(), ByVal value2 As Integer)
	Public Delegate Sub RFRIDelegate(ByVal Value As Byte(), ByVal value2 As Integer)
	Public Delegate Sub RRDDelegate(ByVal Value As Byte(), ByVal value2 As Integer, ByVal value3 As Integer)
	Public Delegate Sub RRIDelegate(ByVal Value As Byte(), ByVal value2 As Integer, ByVal value3 As Integer)
	Public Delegate Sub SetRecvTextBoxDelegate(ByVal Value As String)
	Public Delegate Sub SetRecvTimeTextBoxDelegate(ByVal Value As String)
	Public Delegate Sub SetSendTextBoxDelegate(ByVal Value As String)
	Public Delegate Sub scrolltextDelegate(ByVal Value As Object)

	'---------------------------------------------------------------------------
	'送信（ポート2）
	'---------------------------------------------------------------------------
	Private ReceiveThread2 As System.Threading.Thread

	''' <summary>
	''' Sends gDriveMode with gText2 to port 2 and hands the reply to the receive parsers. The command
	''' is composed here, so a WRI/WRD loop can set gText2 for its next row at once; an exchange still
	''' running from the previous row is waited for first, because the exchanges share their buffers.
	''' </summary>
	Private Sub Send2()
		If ReceiveThread2 IsNot Nothing Then ReceiveThread2.Join()
		sDriveMode = gDriveMode
		Select Case DriveMode
			Case "RFRI  "
				RCPIFMTDataTable.Clear()
				RCPIFMTGrid.DataSource = RCPIFMTDataTable
				RCPIFMTClearButton.Enabled = False
			Case "RFRD  "
				RCPDFMTDataTable.Clear()
				RCPDFMTGrid.DataSource = RCPDFMTDataTable
				RCPDFMTClearButton.Enabled = False
			Case "RRI   "
				RCPIHeaderSet()
			Case "RRD   "
				RCPDHeaderSet()
		End Select
		SendStrings = SendSet2(DriveMode, ComNo) + gText2
		TCPClient2()
	End Sub

	Private Sub TCPClient2()
		' The buttons stay disabled until EndCom runs after SendReceive2 returns.
		CmdRet.Enabled = False
		CmdRFRI.Enabled = False
		CmdRFRD.Enabled = False
		CmdRRI.Enabled = False
		CmdRRD.Enabled = False
		RCPIFMTClearButton.Enabled = False
		RCPDFMTClearButton.Enabled = False
		ReceiveThread2 = New System.Threading.Thread(AddressOf DataArival2)
		ReceiveThread2.IsBackground = True
		ReceiveThread2.Start()
	End Sub

	Private Sub DataArival2()
		SendReceive2()
		Select Case DriveMode
			Case "RFRI  "
				Me.BeginInvoke(New MethodInvoker(AddressOf RCPIFMTGridControl))
			Case "RFRD  "
				Me.BeginInvoke(New MethodInvoker(AddressOf RCPDFMTGridControl))
		End Select
		Me.BeginInvoke(New MethodInvoker(AddressOf EndCom))
	End Sub

	''' <summary>
	''' Rebuilds the RCPI columns and the field arrays RRIRecv reads: the fixed sub (5), FG (1),
	''' NextNo (5), 登録FG (1) and 開始FG (1) fields, one field per index format row, then Mpt (1) and
	''' END (1). CmdWRIck sends the cells back in the same order.
	''' </summary>
	Private Sub RCPIHeaderSet()
		Dim n As Integer = RCPIFMTDataTable.Rows.Count
		RCPITableHeader = New String() {"サブ", "FG", "NextNo", "登録FG", "開始FG"}
		RCPITableLength = New Integer() {5, 1, 5, 1, 1}
		RCPITableATR = New String() {"I", "A", "I", "A", "A"}
		RCPITableSSU = New Integer() {0, 0, 0, 0, 0}
		ReDim Preserve RCPITableHeader(n + 6), RCPITableLength(n + 6), RCPITableATR(n + 6), RCPITableSSU(n + 6)
		For i As Integer = 0 To n - 1
			RCPITableHeader(i + 5) = RCPIFMTDataTable.Rows(i)(11)
			RCPITableLength(i + 5) = RCPIFMTDataTable.Rows(i)(6)
			RCPITableSSU(i + 5) = RCPIFMTDataTable.Rows(i)(7)
			RCPITableATR(i + 5) = RCPIFMTDataTable.Rows(i)(8)
		Next
		RCPITableHeader(n + 5) = "Mpt" : RCPITableLength(n + 5) = 1 : RCPITableATR(n + 5) = "A"
		RCPITableHeader(n + 6) = "END" : RCPITableLength(n + 6) = 1 : RCPITableATR(n + 6) = "A"
		ReDim IColumnStyle(n + 6)
		RCPIDataTable = New DataTable("RCPI")
		For Each MyColumn As String In RCPITableHeader
			RCPIDataTable.Columns.Add(MyColumn)
		Next
		RCPIGrid.DataSource = RCPIDataTable
	End Sub

	''' <summary>
	''' The same for RCPD: the fixed sub (5), FG (1) and 調理MD (3) fields, one field per data format
	''' row, then END (1), in the order CmdWRDck sends them back.
	''' </summary>
	Private Sub RCPDHeaderSet()
		Dim n As Integer = RCPDFMTDataTable.Rows.Count
		RCPDTableHeader = New String() {"サブ", "FG", "調理MD"}
		RCPDTableLength = New Integer() {5, 1, 3}
		RCPDTableATR = New String() {"I", "A", "I"}
		RCPDTableSSU = New Integer() {0, 0, 0}
		ReDim Preserve RCPDTableHeader(n + 3), RCPDTableLength(n + 3), RCPDTableATR(n + 3), RCPDTableSSU(n + 3)
		For i As Integer = 0 To n - 1
			RCPDTableHeader(i + 3) = RCPDFMTDataTable.Rows(i)(11)
			RCPDTableLength(i + 3) = RCPDFMTDataTable.Rows(i)(6)
			RCPDTableSSU(i + 3) = RCPDFMTDataTable.Rows(i)(7)
			RCPDTableATR(i + 3) = RCPDFMTDataTable.Rows(i)(8)
		Next
		RCPDTableHeader(n + 3) = "END" : RCPDTableLength(n + 3) = 1 : RCPDTableATR(n + 3) = "A"
		ReDim DColumnStyle(n + 3)
		RCPDDataTable = New DataTable("RCPD")
		For Each MyColumn As String In RCPDTableHeader
			RCPDDataTable.Columns.Add(MyColumn)
		Next
		RCPDGrid.DataSource = RCPDDataTable
	End Sub

	''' <summary>
	''' Runs on the worker thread; every control update goes through BeginInvoke. As in the other
	''' forms, the outer loop makes send attempts and the inner loop polls the stream until a reply,
	''' a timeout or an error code arrives.
	''' </summary>
	Private Sub SendReceive2()
		Dim needReceive As Integer = 0
		Dim strAllMsg As String = ""
		Dim TotalLen As Integer = 0
		Dim RecLength As Integer = 10
		Dim Batch As Integer
		Dim TimeOuted As Long
		Dim TimerStart As Long
		Dim ContinueFC As Boolean = False
		Dim RetryFC As Boolean = False
		Dim data(0) As Byte
		Dim i As Integer
		RetryCount = 0
		TimerSuccess = 0

		Me.BeginInvoke(SendTextboxDelegate, SendStrings)
		Select Case DriveMode
			Case "RRI   "
				For Each L As Integer In RCPITableLength
					RecLength += L
				Next
			Case "RRD   "
				For Each L As Integer In RCPDTableLength
					RecLength += L
				Next
		End Select

		Dim sockClient As New System.Net.Sockets.TcpClient
		Dim nsStream As System.Net.Sockets.NetworkStream
		RecvEndFLG = False
		Try
			' The write loops gather every row's exchange in the box, so only the reads start it anew.
			If DriveMode <> "WRI   " And DriveMode <> "WRD   " Then Me.BeginInvoke(RecvTextboxDelegate, "接続中です...")
			sockClient.Connect(IpAddr, intPortNo)
		Catch e As Exception
			Me.BeginInvoke(RecvTextboxDelegate, "接続に失敗しました:" + e.ToString)
			sockClient.Close()
			Exit Sub
		End Try

		nsStream = sockClient.GetStream()
		Try
			Do
				bytSendBuffer1 = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(SendStrings)
				RecvEndFLG = False
				If Not ContinueFC Then
					nsStream.Write(bytSendBuffer1, 0, bytSendBuffer1.Length)
					Me.BeginInvoke(addSendTextboxDelegate, SendStrings & vbCrLf)
					TimerStart = Now.Ticks
				End If

				Do
					TimeOuted = Now.Ticks
					If (TimeOuted - TimerStart) > (Convert.ToInt32(TimeoutText.Text) * 10000) Then
						If Not RetryFC Then
							Me.BeginInvoke(addRecvTextboxDelegate, "タイムアウトしました。" + vbCrLf)
							RetryCount += 1
							RecvEndFLG = True
						Else
							strAllMsg = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(data)
							Me.BeginInvoke(addRecvTextboxDelegate, "データ長異常:[" + strAllMsg + "]" + vbCrLf)
							RetryCount = 99
							RecvEndFLG = True
						End If
					End If

					If nsStream.DataAvailable = True Then
						RetryFC = True
						Me.BeginInvoke(RecvTimeTextboxDelegate, (Math.Floor((TimeOuted - TimerStart) / 10000 * 100) / 100).ToString)
						needReceive = nsStream.Read(bytReceiveBuffer, 0, bytReceiveBuffer.Length)
						ReDim Preserve data(TotalLen + needReceive - 1)
						For i = TotalLen To TotalLen + needReceive - 1
							data(i) = bytReceiveBuffer(i - TotalLen)
						Next
						TotalLen = TotalLen + needReceive

						' A reply of exactly 10 bytes is header only; NAK, NFND and NRDY end both loops.
						If TotalLen = 10 Then
							strAllMsg = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(data, 0, 10)
							Select Case MidB(strAllMsg, 1, 6)
								Case "NAK   ", "NFND  ", "NRDY  "
									Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strAllMsg) + " /*Len：" + TotalLen.ToString() & vbCrLf)
									RetryCount = 99
									RecvEndFLG = True
									Exit Do
							End Select
						End If

						' Format records are 92 (RFRI) and 93 (RFRD) bytes; RRI and RRD records are as
						' long as the fields of their format. A batch goes to the parser once it holds
						' whole records, and the parser ends the exchange at the END record.
						Batch = 0
						Select Case DriveMode
							Case "RFRI  "
								If TotalLen Mod 92 = 0 Then Batch = 92
							Case "RFRD  "
								If TotalLen Mod 93 = 0 Then Batch = 93
							Case "RRI   ", "RRD   "
								If TotalLen Mod RecLength = 0 Then Batch = RecLength
							Case Else
								' WRI and WRD end as soon as more than 10 bytes arrive.
								If TotalLen > 10 Then
									strAllMsg = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(data, 0, TotalLen)
									Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(strAllMsg) + " /*Len：" + TotalLen.ToString() & vbCrLf)
									RetryCount = 99
									RecvEndFLG = True
								End If
						End Select
						If Batch > 0 Then
							ContinueFC = True
							Select Case DriveMode
								Case "RFRI  "
									Me.BeginInvoke(RFRIRecvDelegate, data, TotalLen)
								Case "RFRD  "
									Me.BeginInvoke(RFRDRecvDelegate, data, TotalLen)
								Case "RRI   "
									Me.BeginInvoke(RRIRecvDelegate, data, TotalLen, RecLength)
								Case "RRD   "
									Me.BeginInvoke(RRDRecvDelegate, data, TotalLen, RecLength)
							End Select
							' One sub number (transfer code other than "A") is answered with one record.
							If (DriveMode = "RRI   " Or DriveMode = "RRD   ") AndAlso MidB(gText2, 6, 1) <> "A" Then
								RetryCount = 99
								RecvEndFLG = True
							End If
							' The parser keeps the batch it was handed; the next one starts afresh.
							TimerStart = Now.Ticks
							TotalLen = 0
							ReDim data(0)
							RetryFC = False
						End If
					End If
				Loop Until RecvEndFLG = True
				TotalLen = 0
			Loop While RetryCount <= 4
			nsStream.Close()
			TimerSuccess = 1
		Catch ex As Exception
			RetryCount = 99
			MsgBox(ex.Message)
			nsStream.Close()
		End Try
		sockClient.Close()
	End Sub

	Private Sub SetSendTextBox(ByVal value As String)
		SendText.Text = value
	End Sub
	Private Sub SetRecvTextBox(ByVal value As String)
		RecvText.Text = value
	End Sub
	Private Sub AddRecvTextBox(ByVal value As String)
		' Each log line starts with the local time and a direction tag. AppendText adds to the end
		' without rebuilding the whole text, which keeps a long multi-record log fast.
		RecvText.AppendText(Now.ToString() & "【Rcv】:" & value)
		scrolltext(RecvText)
	End Sub
	Private Sub AddSendTextBox(ByVal value As String)
		RecvText.AppendText(Now.ToString() & "【Snd】:" & value)
		scrolltext(RecvText)
	End Sub
	Private Sub SetRecvTimeTextBox(ByVal value As String)
		RecvTimeText.Text = value
	End Sub
	Private Sub scrolltext(ByVal s)
		s.SelectionStart = s.Text.Length
		s.Focus()
		s.ScrollToCaret()
	End Sub

End Class
End Namespace
