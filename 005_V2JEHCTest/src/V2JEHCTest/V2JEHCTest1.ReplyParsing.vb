' Turns fixed-length Shift-JIS replies from a device into DataTable rows and log text. RASRecv and
' LogRecv cut the receive buffer into records, decode each field into a new row, and send the text
' to the form through BeginInvoke. On a record whose end marker is "Y", both set RetryCount to 99
' and RecvEndFLG to True so that other code can see reception is over. RecvSet splits a reply into
' a code, a number and a payload, stores them in shared fields, and checks the code against
' recvMode. The header builders lay out columns in the order that the row filling expects.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Text

Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits Form

    ''' <summary>
    ''' Reads the buffer as 63-byte records: the first 10 bytes start the log text, and the fields
    ''' follow at offset 10 with widths taken in order from SetAreaTableLength. For example, a
    ''' 126-byte buffer gives intPoint 0 and 63, which makes two rows.
    ''' </summary>
    Private Sub RASRecv(ByVal bytTempBuffer As Byte(), ByVal intDataLength As Integer)

        Dim intStrartPoint As Integer = 10
        Dim intLen As Integer = 0
        Dim intRecv As Integer
        Dim ReadString As String = ""
        ' A buffer of its own: the receive thread goes on resizing the form's one meanwhile.
        Dim bytReceiveBuffer1() As Byte

        For intPoint = 0 To bytTempBuffer.Length - 1 Step 63
            'データテーブルの行を作成
            SetAreaDataRow = SetAreaDataTable.NewRow

            ' The offset grows by each field width, so it has to be reset for every record.
            intStrartPoint = 10
            ReDim bytReceiveBuffer1(9)
            For intRecv = 0 To 9
                bytReceiveBuffer1(intRecv) = bytTempBuffer(intPoint + intRecv)
            Next
            ReadString = Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
            ' intRecv is reused as the field index, so SetAreaTableHeader and SetAreaTableLength
            ' must list the same fields in the same order.
            intRecv = 0
            For Each strHD As String In SetAreaTableHeader
                ReDim bytReceiveBuffer1(SetAreaTableLength(intRecv) - 1)
                For intLen = 0 To SetAreaTableLength(intRecv) - 1
                    bytReceiveBuffer1(intLen) = bytTempBuffer(intStrartPoint + intPoint + intLen)
                Next
                SetAreaDataRow(intRecv) = Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1).Trim()
                ' The untrimmed text is added here, so the log string keeps the raw positions that
                ' RecvSet cuts by.
                ReadString += Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)
                intStrartPoint += SetAreaTableLength(intRecv)

                intRecv += 1
            Next
            Me.BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(ReadString) & " 】を受信しました。データ長：" & intDataLength.ToString)
            Me.BeginInvoke(addRecvLogTextboxDelegate, RecvSet(ReadString) & vbNewLine)
            'データテーブルに行を追加
            SetAreaDataTable.Rows.Add(SetAreaDataRow)

            ' Item(9) is the tenth field, and "Y" marks the last record of the transfer.
            If SetAreaDataRow.Item(9) = "Y" Then
                RetryCount = 99
                Me.BeginInvoke(New MethodInvoker(AddressOf SetAreaFormatEnable))
                RecvEndFLG = True
            End If
        Next

    End Sub
    ''' <summary>
    ''' intRecLength is the record size used to step through the buffer, while intDataLength appears
    ''' only in the log text.
    ''' </summary>
    Private Sub LogRecv(ByVal bytTempBuffer As Byte(), ByVal intDataLength As Integer, ByVal intRecLength As Integer)
        Dim intLen As Integer = 0
        Dim RecvData As String = ""
        Dim dataEndByte As Integer = bytTempBuffer.Length - 1
        Dim dataStartByte As Integer
        Dim FcolumnByte As DataRow
        Dim intColumno As Integer
        Dim intColumnByte As Integer = 10
        Dim sWord As String = Nothing
        Dim sData As String = Nothing
        Dim bytReceiveBuffer1() As Byte

        ' ReDim takes an upper bound, so the array has Count+1 slots: slot 0 for the time column
        ' and slots 1..Count for Item(3) values, which must stay in that range.
        ReDim ColumnStyle(FormatDataTable.Rows.Count)
        ColumnStyle(0) = DataGridViewContentAlignment.MiddleLeft
        For Each FcolumnByte In FormatDataTable.Rows
            intColumno = Convert.ToInt32(FcolumnByte.Item(3))
            ' Text-like attributes are left-aligned and numeric or time attributes are
            ' right-aligned; an unknown code falls back to left.
            Select Case CStr(FcolumnByte.Item(8))
                Case "A", "O", "W", "F", "R"
                    ColumnStyle(intColumno) = DataGridViewContentAlignment.MiddleLeft
                Case "I", "S", "N", "T", "M", "D"
                    ColumnStyle(intColumno) = DataGridViewContentAlignment.MiddleRight
                Case Else
                    ColumnStyle(intColumno) = DataGridViewContentAlignment.MiddleLeft
            End Select
        Next

        Call MonitorGridControl()
        For dataStartByte = 0 To dataEndByte Step intRecLength
            MonDataRow = MonDataTable.NewRow

            ReDim bytReceiveBuffer1(intRecLength - 1)
            For intLen = 0 To intRecLength - 1
                bytReceiveBuffer1(intLen) = bytTempBuffer(dataStartByte + intLen)
            Next
            RecvData = Encoding.GetEncoding("Shift-JIS").GetString(bytReceiveBuffer1)

            ' The "#" formats drop leading zeros, so a time of "093015" becomes 93015 and is shown
            ' as "9:30:15", and "001530" as "0:15:30".
            MonDataRow(0) = CInt(MidB(RecvData, 11, 8)).ToString("####/##/##") & " " & CInt(MidB(RecvData, 19, 6)).ToString("#0:00:00")
            For Each FcolumnByte In FormatDataTable.Rows
                ' Item(5) is an offset past the 24-byte head that holds the code, number, date
                ' (positions 11–18) and time (19–24); an offset of 1 gives position 25.
                intColumnByte = FcolumnByte.Item(5) + 24
                intColumno = FormatDataTable.Rows.IndexOf(FcolumnByte) + 1
                sWord = MidB(RecvData, intColumnByte, Convert.ToInt32(FcolumnByte.Item(6)))
                ' An all-blank field is shown as "----" rather than parsed.
                If sWord.Trim <> "" Then
                    ' Item(13) = 4 marks an error-code field, which is translated only when
                    ' ErrorDataTable has rows; otherwise the trimmed code is kept.
                    If FcolumnByte.Item(13) = 4 Then
                        If ErrorDataTable.Rows.Count <> 0 Then
                            sData = ErrorSelect(sWord.Trim)
                        Else
                            sData = sWord.Trim
                        End If
                    ElseIf FcolumnByte.Item(8) = "I" Then
                        sData = Convert.ToInt32(sWord.Trim)
                    ElseIf FcolumnByte.Item(8) = "S" Then
                        'sign part
                        Dim sSign As String
                        ' The "S" layout puts the sign in position 1, the digits in the next
                        ' Item(6)-3 characters, and a two-character suffix in the last two. With
                        ' width 8 and 1 decimal, "-01234cm" gives "-1234"/10 = -123.4, shown with
                        ' "F1" as "-123.4cm".
                        If MidB(sWord, 1, 1) = "-" Then
                            sSign = "-"
                        Else
                            sSign = ""
                        End If
                        If FcolumnByte.Item(7) = "0" Then
                            sData = (sSign & (Convert.ToInt32(MidB(sWord, 2, FcolumnByte.Item(6) - 3).Trim))).Trim
                        Else
                            sData = Convert.ToDouble(sSign & (Convert.ToInt32(MidB(sWord, 2, FcolumnByte.Item(6) - 3).Trim)) / (10 ^ FcolumnByte.Item(7))).ToString("F" & FcolumnByte.Item(7))
                        End If
                        'sign end
                        If sWord.Length > FcolumnByte.Item(6) - 2 Then sData += sWord.Substring(FcolumnByte.Item(6) - 2).Trim
                    ElseIf FcolumnByte.Item(8) = "N" Then
                        ' The "N" layout puts the digits in the first Item(6)-2 characters and the
                        ' suffix in the last two. With width 6 and 2 decimals, "1250mA" gives
                        ' 1250/100 = "12.50mA".
                        If FcolumnByte.Item(7) = "0" Then
                            sData = (Convert.ToInt32(MidB(sWord, 1, FcolumnByte.Item(6) - 2).Trim))
                        Else
                            sData = Convert.ToDouble(Convert.ToInt32(MidB(sWord, 1, FcolumnByte.Item(6) - 2).Trim) / (10 ^ FcolumnByte.Item(7))).ToString("F" & FcolumnByte.Item(7))
                        End If
                        If sWord.Length > FcolumnByte.Item(6) - 2 Then sData += sWord.Substring(FcolumnByte.Item(6) - 2).Trim
                    ElseIf FcolumnByte.Item(8) = "A" Then
                        sData = ElseSelect(sWord.Trim)
                    ElseIf FcolumnByte.Item(8) = "O" Then
                        sData = ElseSelect(sWord.Trim)
                    ElseIf FcolumnByte.Item(8) = "W" Then
                        sData = ElseSelect(sWord.Trim)
                    ElseIf FcolumnByte.Item(8) = "R" Then
                        sData = ElseSelect(sWord.Trim)
                    ElseIf FcolumnByte.Item(8) = "T" Then
                        ' Time-type fields are passed untrimmed, together with their attribute
                        ' letter.
                        sData = TimerSelect("T", sWord)
                    ElseIf FcolumnByte.Item(8) = "M" Then
                        sData = TimerSelect("M", sWord)
                    ElseIf FcolumnByte.Item(8) = "D" Then
                        sData = TimerSelect("D", sWord)
                    Else
                        sData = ElseSelect(sWord.Trim)
                        ' MsgBox is modal, so parsing of the buffer stops until the box is
                        ' dismissed.
                        MsgBox("予期しない属性です。：" & FcolumnByte.Item(8) & " Data:" & sData)
                    End If
                Else
                    sData = "----"
                End If
                ' The cell is chosen by Item(3), not by the row's position in FormatDataTable.
                MonDataRow(Convert.ToInt32(FcolumnByte.Item(3))) = sData
            Next

            Me.BeginInvoke(addRecvLogTextboxDelegate, RecvSet(RecvData) & " Len：" & intDataLength.ToString & vbNewLine)
            'データテーブルに行を追加
            MonDataTable.Rows.Add(MonDataRow)

            ' The end marker is the last byte of the record.
            If MidB(RecvData, intRecLength, 1) = "Y" Then
                RetryCount = 99
                Me.BeginInvoke(RecvTextboxDelegate, "機器から【" & RecvSet(RecvData) & " 】を受信しました。データ長：" & intDataLength.ToString)
                Me.BeginInvoke(New MethodInvoker(AddressOf MonitorGridControl))
                RecvEndFLG = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' RecvData here is the class field, not LogRecv's local variable. The shared fields change
    ''' even when the result is an error, but a reply under 10 characters leaves them as they were.
    ''' </summary>
    Private Function RecvSet(ByVal s As String) As String
        RecvSet = Nothing

        If s.Length > 9 Then
            RecvCD = s.Substring(0, 6)
            RecvNo = s.Substring(6, 4)
            RecvData = s.Substring(10, s.Length - 10)
        Else
            RecvSet = "受信長エラー:" & s
            Exit Function
        End If

        ' Positive replies are accepted only when they match the expected mode or the mode is "ATC
        ' ", which also takes the negative replies. Otherwise only negative replies pass and
        ' everything else is reported as a format error.
        If recvMode = RecvCD Or recvMode = "ATC   " Then
            ' When the mode matches, a code not listed below leaves the result as Nothing. When
            ' the mode is "ATC   ", only the listed codes return s.
            Select Case RecvCD
                Case "AK    "
                    RecvSet = s
                    ' The AK payload holds a 3-character maker code, a 6-character type code, a
                    ' 20-character name at position 10 and a 10-character serial at position 30.
                    RecvMaker = MakerSelect(RecvData.Substring(0, 3))
                    RecvMachineType = TypeSelect(RecvData.Substring(3, 6))
                    RecvMachineName = MidB(RecvData, 10, 20)
                    RecvMachineNo = MidB(RecvData, 30, 10)

                    MachineText.ForeColor = System.Drawing.Color.FromName(KColorSelect(RecvMachineType))

                    Me.BeginInvoke(MachineTextboxDelegate, "メーカー:" & RecvMaker & vbNewLine & "機器分類:" & RecvMachineType & vbNewLine & "機器名:" & RecvMachineName & vbNewLine & "製造番号:" & RecvMachineNo)
                Case "AK2   "
                    RecvSet = s
                    ' Two 5-character fields at positions 21 and 26 are passed to the port
                    ' display.
                    Me.BeginInvoke(PortTextboxDelegate, MidB(RecvData, 21, 5), MidB(RecvData, 26, 5))
                Case "AFD   "
                    RecvSet = s
                Case "AFS   "
                    RecvSet = s
                Case "AD    "
                    RecvSet = s
                Case "AS    "
                    RecvSet = s
                Case "AE    "
                    RecvSet = s
                Case "AAS   "
                    RecvSet = s
                Case "ALD   "
                    RecvSet = s
                Case "NAK   ", "NFND  ", "NRDY  ", "ETC   "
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
    ''' <summary>
    ''' Scans the rows in order for a code equal to column 4 and returns column 5 of the first
    ''' match; an unknown code comes back trimmed.
    ''' </summary>
    Public Function ErrorSelect(ByVal s As String) As String
        Dim ErrorRow As DataRow

        For Each ErrorRow In ErrorDataTable.Rows
            If s.Trim = Convert.ToString(ErrorRow.Item(4)).Trim Then
                Return Convert.ToString(ErrorRow.Item(5)).Trim
            End If
        Next

        Return s.Trim
    End Function

    ''' <summary>
    ''' The time column goes first so that it sits at index 0, and each format row's column 11
    ''' becomes a header after it in row order. Column names must be unique, so a second call on the
    ''' same table throws.
    ''' </summary>
    Private Sub MonHeaderSet()
        'set header
        MonDataTable.Columns.Add("時刻")
        If FormatDataTable.Rows.Count > 0 Then
            For Each FcolumnHeader As DataRow In FormatDataTable.Rows
                MonDataTable.Columns.Add(FcolumnHeader(11))
            Next
        End If
        'header set finished
    End Sub
    ''' <summary>
    ''' Works like MonHeaderSet, but builds SMonDataTable's columns from SettingDataTable.
    ''' </summary>
    Private Sub SettingHeaderSet()
        'set header
        SMonDataTable.Columns.Add("時刻")
        If SettingDataTable.Rows.Count > 0 Then
            For Each FcolumnHeader As DataRow In SettingDataTable.Rows
                SMonDataTable.Columns.Add(FcolumnHeader(11))
            Next
        End If
        'header set finished
    End Sub

End Class
End Namespace
