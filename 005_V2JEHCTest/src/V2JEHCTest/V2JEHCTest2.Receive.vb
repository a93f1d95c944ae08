' Unpacks fixed-width Shift-JIS records from received byte buffers into DataTable rows for four
' record kinds and sends the results to the form's grids, log textbox and clear buttons. Each
' receive method walks the buffer one record at a time. It puts a 10-byte lead-in at the start of
' the log text, then slices the fields using the matching length table. RRIRecv and RRDRecv pass
' every field through RCPI or RCPD, which convert it by the column's attribute and record a grid
' alignment in IColumnStyle or DColumnStyle for the grid methods to apply later. UI changes are
' queued with BeginInvoke so they run on the form's thread, and a row whose end column reads "Y"
' sets RecvEndFLG and RetryCount.
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.Text

Namespace V2JEHCTest
Partial Public Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

#Region "変数定義"

#Region "Formatデータコレクション用の変数定義と初期設定"

    '↑変数に入れたのは、配列の要素数が固定でないため、将来的に拡張される時の影響を少なくする。


#End Region

#Region "Infoデータコレクション用の変数定義と初期設定"

#End Region

#End Region


#Region "Deleagate_calss"

#End Region

#Region "*** ClearButton BloackSet ****"

    ''' <summary>
    ''' These enable and disable helpers take no arguments, so the receive methods can wrap them in
    ''' New MethodInvoker and queue them through BeginInvoke, which keeps the Enabled change on the
    ''' form's thread.
    ''' </summary>
    Private Sub RFRIClearEnable()
        Me.RCPIFMTClearButton.Enabled = True
    End Sub
    Private Sub RFRDClearEnable()
        Me.RCPDFMTClearButton.Enabled = True
    End Sub
    Private Sub RRIClearEnable()
        Me.RCPIClearButton.Enabled = True
    End Sub
    Private Sub RRDClearEnable()
        Me.RCPDClearButton.Enabled = True
    End Sub

    Private Sub RFRDClearDisable()
        Me.RCPIFMTClearButton.Enabled = False
    End Sub
    Private Sub RRIClearDisable()
        Me.RCPIClearButton.Enabled = False
    End Sub

    Private Sub RRDClearDisable()
        Me.RCPDClearButton.Enabled = False
    End Sub
#End Region

#Region "*** Receve CPIFMT ****"

    ''' <summary>
    ''' Each 92-byte record is a 10-byte lead-in followed by the fields named in RCPIFMTTableHeader,
    ''' with widths taken from RCPIFMTTableLength in the same order. 10 plus the widths must fit in
    ''' 92, and bytTempBuffer should hold whole records, because a short tail is read past its end.
    ''' For a 184-byte buffer the loop runs with index 0 and 92.
    ''' </summary>
    Private Sub RFRIRecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer)
        Dim intRecvBufferOffset1 As Integer = 10
        '受信バッファのポジションを代入。初回は10番目
        Dim ix As Integer = 0
        Dim ix2 As Integer = 0
        Dim StringData1 As String = ""
        For index As Integer = 0 To bytTempBuffer.Length - 1 Step 92
            '繰り返回数は、受け取ったバフッサー長ー１まで、
            RCPIFMTDataRow = RCPIFMTDataTable.NewRow()
            ' The offset is reset for each record and is relative to index, so field k starts at
            ' index + 10 + the widths of fields 0 to k-1. For the second record with widths 4 and
            ' 6, the fields start at 102 and 106.
            intRecvBufferOffset1 = 10
            ' bytReceiveBuffer1 is a class field that all four receive methods resize and fill, so
            ' overlapping calls would overwrite each other's bytes.
            ReDim bytReceiveBuffer1(9)
            ix = 0
            Do
                bytReceiveBuffer1(ix) = bytTempBuffer(index + ix)
                ix += 1
            Loop Until ix = 10
            ' The lead-in starts the log text but is never stored in the row.
            StringData1 = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
            ix = 0
            ' ix, not i1, indexes both the length table and the row columns; they advance
            ' together, so row column ix receives field ix.
            For i1 As Integer = 0 To RCPIFMTTableHeader.Length - 1
                ReDim bytReceiveBuffer1(RCPIFMTTableLength(ix) - 1)
                For ix2 = 0 To RCPIFMTTableLength(ix) - 1
                    bytReceiveBuffer1(ix2) = bytTempBuffer(intRecvBufferOffset1 + index + ix2)
                Next
                ' The row gets the trimmed text while the log keeps the untrimmed field, so the
                ' log line keeps the record's original positions.
                RCPIFMTDataRow.Item(ix) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim
                StringData1 += System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                intRecvBufferOffset1 += RCPIFMTTableLength(ix)
                ix += 1
            Next
            ' intDataLength is the length of the whole buffer, so every record's log entry shows
            ' the same total. BeginInvoke passes the text to the textbox delegate without waiting.
            Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(StringData1) & "【Len：" & intDataLength.ToString & vbCrLf)
            RCPIFMTDataTable.Rows.Add(RCPIFMTDataRow)
            ' Column 14, the fifteenth field, acts as the end marker. "Y" sets RetryCount to 99
            ' and RecvEndFLG, enables the format clear button and replaces RCPIDataTable with an
            ' empty DataTable. Records after the "Y" in the same buffer are still parsed and
            ' added.
            If RCPIFMTDataRow(14) = "Y" Then
                RetryCount = 99
                Me.BeginInvoke(New MethodInvoker(AddressOf RFRIClearEnable))
                RCPIDataTable = New DataTable
                RecvEndFLG = True
            End If
        Next
    End Sub

#End Region

#Region "Receve CPDFMT処理"

    ''' <summary>
    ''' Follows the same steps as RFRIRecv with a 93-byte stride and the CPDFMT tables. On a "Y" in
    ''' column 14 it enables RCPDFMTClearButton and replaces RCPDDataTable instead.
    ''' </summary>
    Private Sub RFRDRecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer)
        Dim intRecvBufferOffset1 As Integer = 10
        '受信バッファのポジションを代入。初回は10番目
        Dim ix As Integer = 0
        Dim ix2 As Integer = 0
        Dim StringData1 As String = ""
        For index As Integer = 0 To bytTempBuffer.Length - 1 Step 93
            '繰り返回数は、受け取ったバフッサー長ー１まで、
            RCPDFMTDataRow = RCPDFMTDataTable.NewRow()
            intRecvBufferOffset1 = 10
            ReDim bytReceiveBuffer1(9)
            ix = 0
            Do
                bytReceiveBuffer1(ix) = bytTempBuffer(index + ix)
                ix += 1
            Loop Until ix = 10
            StringData1 = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
            ix = 0
            For i1 As Integer = 0 To RCPDFMTTableHeader.Length - 1
                ReDim bytReceiveBuffer1(RCPDFMTTableLength(ix) - 1)
                For ix2 = 0 To RCPDFMTTableLength(ix) - 1
                    bytReceiveBuffer1(ix2) = bytTempBuffer(intRecvBufferOffset1 + index + ix2)
                Next
                RCPDFMTDataRow.Item(ix) = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim
                StringData1 += System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                intRecvBufferOffset1 += RCPDFMTTableLength(ix)
                ix += 1
            Next
            Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(StringData1) & "【Len：" & intDataLength.ToString & vbCrLf)
            RCPDFMTDataTable.Rows.Add(RCPDFMTDataRow)
            If RCPDFMTDataRow(14) = "Y" Then
                RetryCount = 99
                Me.BeginInvoke(New MethodInvoker(AddressOf RFRDClearEnable))
                RCPDDataTable = New DataTable
                RecvEndFLG = True
            End If
        Next
    End Sub

#End Region

#Region "Receve CPI"

    '*****************************************
    'INPUT bytTempBuffer データ受信バッファ
    '*****************************************
    Private Sub RRIRecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer, ByVal RecLength As Integer)
        Dim intRecvBufferOffset1 As Integer = 10
        '受信バッファのポジションを代入。初回は10番目
        Dim ix As Integer = 0
        Dim ix2 As Integer = 0
        Dim StringData1 As String = ""
        Dim PlcGetData As String
        Dim PlcSetData As String
        ' The stride comes from RecLength, which must be positive, because a Step of 0 never
        ' advances index. Each record still starts with a 10-byte lead-in, and the fields after it
        ' must fit within RecLength.
        For index As Integer = 0 To bytTempBuffer.Length - 1 Step RecLength
            '繰り返回数は、受け取ったバフッサー長ー１まで、
            RCPIDataRow = RCPIDataTable.NewRow()
            intRecvBufferOffset1 = 10
            ReDim bytReceiveBuffer1(9)
            ix = 0
            Do
                bytReceiveBuffer1(ix) = bytTempBuffer(index + ix)
                ix += 1
            Loop Until ix = 10
            StringData1 = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
            ix = 0
            For i1 As Integer = 0 To RCPITableHeader.Length - 1
                ReDim bytReceiveBuffer1(RCPITableLength(ix) - 1)
                For ix2 = 0 To RCPITableLength(ix) - 1
                    bytReceiveBuffer1(ix2) = bytTempBuffer(intRecvBufferOffset1 + index + ix2)
                Next

                ' The raw field goes to RCPI, which writes the converted text into PlcSetData
                ' through its ByRef parameter and also sets IColumnStyle(ix). The row stores the
                ' converted value while the log keeps the raw bytes.
                PlcGetData = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                PlcSetData = ""
                RCPI(ix, PlcGetData, PlcSetData)
                RCPIDataRow.Item(ix) = PlcSetData
                StringData1 += System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                intRecvBufferOffset1 += RCPITableLength(ix)
                ix += 1
            Next
            ' These run after RCPI has set every column's alignment, so the first two columns end
            ' up right-aligned whatever their attribute.
            IColumnStyle(0) = DataGridViewContentAlignment.MiddleRight
            IColumnStyle(1) = DataGridViewContentAlignment.MiddleRight
            Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(StringData1) & "【Len：" & intDataLength.ToString & vbCrLf)

            RCPIDataTable.Rows.Add(RCPIDataRow)
            ' After the field loop ix equals the number of header columns, so ix - 1 is the last
            ' column. Its converted value, not the raw text, is compared with "Y", and a blank
            ' last field converts to "---" and never matches.
            If RCPIDataRow(ix - 1) = "Y" Then
                RetryCount = 99
                Me.BeginInvoke(New MethodInvoker(AddressOf RRIClearEnable))
                RecvEndFLG = True
            End If
        Next
        ' This is queued once after all records. Because BeginInvoke does not wait, the grid
        ' update reads IColumnStyle as the final record left it.
        Me.BeginInvoke(New MethodInvoker(AddressOf RCPIGridControl))
    End Sub

#End Region

#Region "Receve CPD"

    '*****************************************
    'INPUT bytTempBuffer データ受信バッファ
    '*****************************************
    Private Sub RRDRecv(ByVal bytTempBuffer() As Byte, ByVal intDataLength As Integer, ByVal RecLength As Integer)
        ' Mirrors RRIRecv using RCPD and the CPD tables. It does not override the first two column
        ' alignments, and a "Y" in the last column enables RCPDClearButton before RCPDGridControl
        ' is queued.
        Dim intRecvBufferOffset1 As Integer = 10
        '受信バッファのポジションを代入。初回は10番目
        Dim ix As Integer = 0
        Dim ix2 As Integer = 0
        Dim StringData1 As String = ""

        Dim PlcGetData As String
        Dim PlcSetData As String
        For index As Integer = 0 To bytTempBuffer.Length - 1 Step RecLength
            '繰り返回数は、受け取ったバフッサー長ー１まで、
            RCPDDataRow = RCPDDataTable.NewRow()
            intRecvBufferOffset1 = 10
            ReDim bytReceiveBuffer1(9)
            ix = 0
            Do
                bytReceiveBuffer1(ix) = bytTempBuffer(index + ix)
                ix += 1
            Loop Until ix = 10
            StringData1 = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
            ix = 0
            For i1 As Integer = 0 To RCPDTableHeader.Length - 1
                ReDim bytReceiveBuffer1(RCPDTableLength(ix) - 1)
                For ix2 = 0 To RCPDTableLength(ix) - 1
                    bytReceiveBuffer1(ix2) = bytTempBuffer(intRecvBufferOffset1 + index + ix2)
                Next

                PlcGetData = System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                PlcSetData = ""
                RCPD(ix, PlcGetData, PlcSetData)

                RCPDDataRow.Item(ix) = PlcSetData
                StringData1 += System.Text.Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                intRecvBufferOffset1 += RCPDTableLength(ix)
                ix += 1
            Next
            Me.BeginInvoke(addRecvTextboxDelegate, RecvSet(StringData1) & "【Len：" & intDataLength.ToString & vbCrLf)

            RCPDDataTable.Rows.Add(RCPDDataRow)
            If RCPDDataRow(ix - 1) = "Y" Then
                RetryCount = 99
                Me.BeginInvoke(New MethodInvoker(AddressOf RRDClearEnable))
                RecvEndFLG = True
            End If
        Next
        Me.BeginInvoke(New MethodInvoker(AddressOf RCPDGridControl))
    End Sub

#End Region

#Region "属性別データ変換"

    Private Sub RCPD(ByVal I As Integer, ByVal s As String, ByRef S2 As String)
        Dim StrData As String = Nothing
        Dim RetData As String = Nothing
        StrData = s
        Dim SignStr As String
        Dim Atr As String = RCPDTableATR(I)
        ' A whitespace-only field skips parsing and becomes "---". With an attribute outside the
        ' listed groups, DColumnStyle(I) keeps its previous value in that case.
        If StrData.Trim <> "" Then
            If Atr = "I" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                ' Convert.ToInt32 throws FormatException on non-digits. Neither this method nor
                ' RRDRecv catches it, so one bad field ends the whole receive call.
                RetData = CStr(Convert.ToInt32(MidB(StrData, 1, RCPDTableLength(I)).Trim))
            ElseIf Atr = "S" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                ' Only "-" counts as a sign. The digit slice skips the first position either way,
                ' so "+" or a space there gives a positive result.
                If MidB(StrData, 1, 1) = "-" Then
                    SignStr = "-"
                Else
                    SignStr = ""
                End If
                ' RCPDTableSSU(I) holds the fraction digit count as text: it is compared with "0"
                ' here and converted implicitly in the subtraction below.
                If RCPDTableSSU(I) = "0" Then
                    ' The sign is read from the first byte and the digits start at the second, so
                    ' the integer part is length - 3 bytes. With length 8 that reads bytes 2 to 6.
                    ' The caller passes the field untrimmed, so these offsets count from its start.
                    RetData = (SignStr & CStr(Convert.ToInt32(MidB(StrData, 2, RCPDTableLength(I) - 3).Trim))).Trim
                    ' The last two positions of the field are trimmed and appended with no
                    ' separator; for length 8, "-00012  " gives "-12" and the blank tail adds
                    ' nothing. Substring throws if its start lies past the string's end, which is
                    ' what the length check prevents.
                    If StrData.Length > RCPDTableLength(I) - 2 Then
                        RetData &= StrData.Substring(RCPDTableLength(I) - 2).Trim
                    End If
                Else
                    ' With length 10 and SSU 2, "-00012345 " takes positions 2 to 6 ("00012",
                    ' giving 12) as the integer part, and Substring(6) gives "345" after trimming,
                    ' so the result is "-12.345".
                    RetData = (SignStr & CStr(Convert.ToInt32(MidB(StrData, 2, RCPDTableLength(I) - RCPDTableSSU(I) - 3).Trim))).Trim & "." & StrData.Substring(RCPDTableLength(I) - RCPDTableSSU(I) - 2).Trim
                End If
            ElseIf Atr = "N" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                If RCPDTableSSU(I) = "0" Then
                    ' Without a sign byte, the integer part is the first length - 2 positions;
                    ' with length 6, "0012  " gives "12" and an empty tail.
                    RetData = CStr(Convert.ToInt32(MidB(StrData, 1, RCPDTableLength(I) - 2).Trim))
                    If StrData.Length > RCPDTableLength(I) - 2 Then
                        RetData &= StrData.Substring(RCPDTableLength(I) - 2).Trim
                    End If
                Else
                    ' This layout has no sign byte. With length 10 and two fractional digits, the
                    ' integer part is bytes 1 to 6 and the fraction is Substring(6), so the two
                    ' parts sit back to back.
                    RetData = CStr(Convert.ToInt32(MidB(StrData, 1, RCPDTableLength(I) - RCPDTableSSU(I) - 2).Trim)) & "." & StrData.Substring(RCPDTableLength(I) - RCPDTableSSU(I) - 2).Trim
                End If
            ElseIf Atr = "A" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                ' A, O, W and R are handled the same way: the trimmed text goes through ElseSelect
                ' and the column is aligned left.
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "O" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "W" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "R" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "T" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                ' T, M, D and F pass the untrimmed field and the attribute letter to TimerSelect.
                ' F is the only one of these aligned left.
                RetData = TimerSelect("T", StrData)
            ElseIf Atr = "M" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                RetData = TimerSelect("M", StrData)
            ElseIf Atr = "D" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                RetData = TimerSelect("D", StrData)
            ElseIf Atr = "F" Then
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = TimerSelect("F", StrData)
            Else
                DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
                ' An unknown attribute still produces ElseSelect's result, but MsgBox is modal and
                ' holds up the calling receive loop until it is closed, once for each such field
                ' of every record.
                MsgBox("予期しない属性です。：" & Atr & " Data:" & RetData, MsgBoxStyle.OkOnly)
            End If
        Else
            RetData = "---"
            ' Blank fields use the same attribute groups as the parsing branches, so a column
            ' keeps the same alignment whether or not it had data.
            Select Case Atr
                Case "A", "O", "W", "F", "R"
                    DColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                Case "T", "M", "D", "N", "S", "I"
                    DColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
            End Select
        End If
        ' Every branch assigns RetData, so the caller's empty PlcSetData is always replaced.
        S2 = RetData
    End Sub

    ''' <summary>
    ''' Applies the same conversion as RCPD to the RCPI tables and writes the alignment to
    ''' IColumnStyle.
    ''' </summary>
    Private Sub RCPI(ByVal I As Integer, ByVal s As String, ByRef S2 As String)
        Dim StrData As String = Nothing
        Dim RetData As String = Nothing
        StrData = s
        Dim SignStr As String
        Dim Atr As String = RCPITableATR(I)
        If StrData.Trim <> "" Then
            If Atr = "I" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                RetData = CStr(Convert.ToInt32(MidB(StrData, 1, RCPITableLength(I)).Trim))
            ElseIf Atr = "S" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                If MidB(StrData, 1, 1) = "-" Then
                    SignStr = "-"
                Else
                    SignStr = ""
                End If
                If RCPITableSSU(I) = "0" Then
                    RetData = (SignStr & CStr(Convert.ToInt32(MidB(StrData, 2, RCPITableLength(I) - 3).Trim))).Trim
                    If StrData.Length > RCPITableLength(I) - 2 Then
                        RetData &= StrData.Substring(RCPITableLength(I) - 2).Trim
                    End If
                Else
                    RetData = (SignStr & CStr(Convert.ToInt32(MidB(StrData, 2, RCPITableLength(I) - RCPITableSSU(I) - 3).Trim))).Trim & "." & StrData.Substring(RCPITableLength(I) - RCPITableSSU(I) - 2).Trim
                End If
            ElseIf Atr = "N" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                If RCPITableSSU(I) = "0" Then
                    RetData = CStr(Convert.ToInt32(MidB(StrData, 1, RCPITableLength(I) - 2).Trim))
                    If StrData.Length > RCPITableLength(I) - 2 Then
                        RetData &= StrData.Substring(RCPITableLength(I) - 2).Trim
                    End If
                Else
                    RetData = CStr(Convert.ToInt32(MidB(StrData, 1, RCPITableLength(I) - RCPITableSSU(I) - 2).Trim)) & "." & StrData.Substring(RCPITableLength(I) - RCPITableSSU(I) - 2).Trim
                End If
            ElseIf Atr = "A" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "O" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "W" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "R" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
            ElseIf Atr = "T" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                RetData = TimerSelect("T", StrData)
            ElseIf Atr = "M" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                RetData = TimerSelect("M", StrData)
            ElseIf Atr = "D" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
                RetData = TimerSelect("D", StrData)
            ElseIf Atr = "F" Then
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                ' Unlike in RCPD, "F" here is treated as plain text rather than sent to
                ' TimerSelect.
                RetData = ElseSelect(StrData.Trim)
            Else
                IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                RetData = ElseSelect(StrData.Trim)
                MsgBox("予期しない属性です。：" & Atr & " Data:" & RetData, MsgBoxStyle.OkOnly)
            End If
        Else
            RetData = "---"
            Select Case Atr
                Case "A", "O", "W", "F", "R"
                    IColumnStyle(I) = DataGridViewContentAlignment.MiddleLeft
                Case "T", "M", "D", "N", "S", "I"
                    IColumnStyle(I) = DataGridViewContentAlignment.MiddleRight
            End Select
        End If
        S2 = RetData
    End Sub

#End Region

#Region ""
    ''' <summary>
    ''' Binds the table and scrolls to the top only when the grid shows a row, since a grid with no
    ''' rows rejects index 0.
    ''' </summary>
    Private Sub RCPIFMTGridControl()
        Me.RCPIFMTGrid.DataSource = RCPIFMTDataTable
        If RCPIFMTGrid.Rows.Count > 0 Then
            RCPIFMTGrid.FirstDisplayedScrollingRowIndex = 0
        End If
        RCPIFMTGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        RCPIFMTGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Works the same as RCPIFMTGridControl, for the CPDFMT grid and table.
    ''' </summary>
    Private Sub RCPDFMTGridControl()
        Me.RCPDFMTGrid.DataSource = RCPDFMTDataTable
        If RCPDFMTGrid.Rows.Count > 0 Then
            RCPDFMTGrid.FirstDisplayedScrollingRowIndex = 0
        End If
        RCPDFMTGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        RCPDFMTGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Queued from RRIRecv after a buffer is parsed. It applies the IColumnStyle alignments
    ''' gathered during conversion and turns off header sorting, so rows stay in table order.
    ''' </summary>
    Private Sub RCPIGridControl()
        Me.RCPIGrid.DataSource = RCPIDataTable
        If RCPIDataTable.Rows.Count > 0 Then
            RCPIGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' IColumnStyle is indexed by grid column position, so it needs an entry for every grid
            ' column and relies on the grid's columns following the table's order.
            For i As Integer = 0 To RCPIGrid.ColumnCount - 1
                RCPIGrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                RCPIGrid.Columns(i).DefaultCellStyle.Alignment = IColumnStyle(i)
                RCPIGrid.Columns(i).CellTemplate.Style.Alignment = IColumnStyle(i)
            Next
        End If
        ' Scrolls to the newest row. With no rows the index is -1, which the setter rejects; the
        ' empty Catch absorbs that, and AutoResizeColumns is skipped as well.
        Try
            RCPIGrid.FirstDisplayedScrollingRowIndex = RCPIGrid.Rows.Count - 1
            RCPIGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
        End Try
        RCPIGrid.Refresh()
    End Sub


#End Region

End Class

End Namespace
