' Validates every row of RCPIFMTDataTable as a record layout when CmdChk3 is clicked, collecting
' the problems for each row and appending them to RecvText. Rows are checked in table order
' because two running counters, the expected start position and the expected sub number, carry
' from one row to the next. Each row's messages are built in ErrString, written as one line, and
' cleared before the next row. A final OK line is written only if no row produced a message.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Namespace V2JEHCTest
Partial Public Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

    Private Sub CmdChk3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChk3.Click
        Dim R As DataRow
        Dim RwNo As Integer
        ' Expected start position of the next field. The first field must begin at 1.
        Dim cPos As Integer = 1
        Dim ErrString As String = Nothing
        Dim ErrCnt As Integer = 0
        ' Expected next sub number. Sub numbers must run 1, 2, 3 and so on without gaps.
        Dim TotalSubNo As Integer = 1

        ' An empty table writes nothing at all, not even the OK line.
        If RCPIFMTDataTable.Rows.Count > 0 Then
            For Each R In RCPIFMTDataTable.Rows
                ' The 1-based row number is used in the messages and to recognise the last row.
                RwNo = RCPIFMTDataTable.Rows.IndexOf(R) + 1
                ' InStr returns 1 when the searched text is empty, and finds a single letter too, so
                ' the length check is needed to reject such a maker code. A valid code must appear
                ' in this space-separated list.
                If Len(R.Item(0)) <> 2 Or InStr(1, "AG AH CC CK DK FD FJ FK HA HD HZ MT MZ NC NK NS NW PS SA SF SW TN WS ZZ ", R.Item(0)) = 0 Then
                    ErrString += "メーカーが、正しく設定されていない。 メーカー=" & R.Item(0) & " / "
                End If
                If Trim(R.Item(1)) = "" Then
                    ErrString += "機器分類が、設定されていない。  / "
                End If
                If Trim(R.Item(2)) = "" Then
                    ErrString += "識別が、設定されていない。  / "
                End If
                If Trim(R.Item(3)) = "" Then
                    ErrString += "サブが、設定されていない。  / "
                ElseIf Int(R.Item(3)) = TotalSubNo Then
                    TotalSubNo += 1
                Else
                    ' For example, if 1 is expected but the row holds 3, the gap is reported as
                    ' 1～3. The next line resets the expectation to 4, so one gap is reported once
                    ' rather than on every following row.
                    ErrString += "サブが、連続していない。　サブ＝" & TotalSubNo & "～" & Int(R.Item(3)) & "/ " & vbCrLf
                    TotalSubNo = Int(R.Item(3)) + 1
                End If
                If Trim(R.Item(4)) = "" Then
                    ErrString += "変数が、設定されていない。  / "
                End If
                ' With Option Strict Off, this comparison converts the cell at run time.
                If cPos <> R.Item(5) Then
                    ErrString += "開始位置が正しくない。　開始=" & R.Item(5) & " ≠ " & cPos & " / "
                End If
                ' The next expected start is this row's start plus its length. For example, start
                ' 1 and length 4 gives 5. Val turns non-numeric text into 0. Because the
                ' expectation follows the row's own start even when that start was wrong, one
                ' misplaced field is not reported again for every row after it.
                cPos = Val(R.Item(5)) + Val(R.Item(6))
                ' Attributes A and O must have zero decimal places.
                If (R.Item(8) = "A" Or R.Item(8) = "O") Then
                    If R.Item(7) <> 0 Then
                        ErrString += "文字の少数が０桁でない。少数=" & R.Item(7) & " / "
                    End If
                End If
                ' When column 13 holds "04", the row needs length 4, zero decimals and attribute
                ' A.
                If R.Item(13) = "04" Then
                    If R.Item(6) <> 4 Then
                        ErrString += "警報の長さが４桁でない。長さ=" & R.Item(6) & " / "
                    End If
                    If R.Item(7) <> 0 Then
                        ErrString += "警報の少数が０桁でない。少数=" & R.Item(7) & " / "
                    End If
                    If R.Item(8) = "" Or R.Item(8) <> "A" Then
                        ErrString += "警報の属性が'Ａ'でない。属性=" & R.Item(8) & " / "
                    End If
                End If
                ' Attributes T, R and D each fix a length (6, 1 and 8 in turn) and need zero
                ' decimals.
                If R.Item(8) = "T" Then
                    If R.Item(6) <> 6 Then
                        ErrString += "タイマーの長さが６桁でない。長さ=" & R.Item(6) & " / "
                    End If
                    If R.Item(7) <> 0 Then
                        ErrString += "タイマーの少数が０桁でない。少数=" & R.Item(7) & " / "
                    End If
                End If
                If R.Item(8) = "R" Then
                    If R.Item(6) <> 1 Then
                        ErrString += "スイッチの長さが１桁でない。長さ=" & R.Item(6) & " / "
                    End If
                    If R.Item(7) <> 0 Then
                        ErrString += "スイッチの少数が０桁でない。少数=" & R.Item(7) & " / "
                    End If
                End If
                If R.Item(8) = "D" Then
                    If R.Item(6) <> 8 Then
                        ErrString += "日付の長さが８桁でない。長さ=" & R.Item(6) & " / "
                    End If
                    If R.Item(7) <> 0 Then
                        ErrString += "日付の少数が０桁でない。少数=" & R.Item(7) & " / "
                    End If
                End If
                ' The length check is needed for the same InStr reason: an empty attribute, or two
                ' adjacent letters, would otherwise pass.
                If Len(R.Item(8)) <> 1 Or InStr(1, "TMAOWSNRDFI", R.Item(8)) = 0 Then
                    ErrString += "属性が、正しく設定されていない。 属性=" & R.Item(8) & " / "
                End If
                If Len(R.Item(9)) <> 1 Or InStr(1, "01234567", R.Item(9)) = 0 Then
                    ErrString += "表示Lvが、0,1,2,3,4,5,6,7 に設定されていない。 Lv=" & R.Item(9) & " / "
                End If
                If Len(R.Item(10)) <> 1 Or InStr(1, "YN", R.Item(10)) = 0 Then
                    ErrString += "変更FGが、Y/N に設定されていない。 FG=" & R.Item(10) & " / "
                End If
                If Trim(R.Item(11)) = "" Then
                    ErrString += "略名が、設定されていない。  / "
                End If
                If Trim(R.Item(12)) = "" Then
                    ErrString += "正式名称が、設定されていない。  / "
                End If
                If Len(R.Item(13)) <> 1 Or InStr(1, "012345678", R.Item(13)) = 0 Then
                    ErrString += "RCPKBが、0,1,2,3,4,5,6,7,8 に設定されていない。 KB=" & R.Item(13) & " / "
                End If
                ' The last row must have column 14 set to Y, and every earlier row must have it
                ' set to N.
                If RwNo = RCPIFMTDataTable.Rows.Count Then
                    If R.Item(14) = "" Or R.Item(14) <> "Y" Then
                        ErrString += "ENDが、正しく設定されていない。 END=" & R.Item(14) & " / "
                    End If
                Else
                    If R.Item(14) = "" Or R.Item(14) <> "N" Then
                        ErrString += "ENDが、正しく設定されていない。 END=" & R.Item(14) & " / "
                    End If
                End If
                ' ErrCnt counts rows with at least one problem, not the individual problems.
                If ErrString <> "" Then
                    RecvText.Text += "【RCV-RFRI】：" & Format(RwNo, "###行目：") & ErrString & vbCrLf
                    scrolltext(RecvText)
                    ErrCnt += 1
                End If
                ' Cleared here so that one row's messages never carry into the next row's line.
                ErrString = ""
            Next
            If ErrCnt = 0 Then
                RecvText.Text += "【RCV-RFRI】：チェックＯＫ！" & vbCrLf
                scrolltext(RecvText)
            End If
        End If
    End Sub

End Class
End Namespace
