Option Explicit On
Imports System.IO.Ports
Imports WinV2JE.PortObservable.BlockSpi
Imports V2JEHC_NET45X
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
	
End Class
End Namespace
