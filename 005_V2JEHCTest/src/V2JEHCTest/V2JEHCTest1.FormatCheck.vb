' Checks every row of FormatDataTable, the measurement format definition, when ChkBut1 is clicked,
' and reports the result in RecvLogText. Each row's columns are tested in turn, and all messages
' for that row are gathered into errormei. Only a row that has messages is logged, under its row
' number. Two running values carry from row to row, the expected sub number and the expected start
' position, so the checks depend on row order. A single OK line is written when no row failed, and
' an empty table writes nothing.
Option Explicit On

Imports System.IO.Ports

Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' c counts the rows that produced at least one message, and decides at the end whether the OK
    ''' line is written.
    ''' </summary>
    Private Sub ChkBut1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBut1.Click

        Dim iNo As Integer
        Dim r As DataRow
        Dim c As Integer
        Dim errormei As String

        Dim SubNo As Integer
        Dim h As Integer

        ' h is the start position the next row must have, and SubNo is the sub number it must
        ' carry; both begin at 1 for the first row.
        h = 1
        errormei = Nothing
        c = 0
        SubNo = 1


        '項目数の読み込み
        If FormatDataTable.Rows.Count > 0 Then


            '項目数を求める
            For Each r In FormatDataTable.Rows
                ' iNo is the 1-based row number shown in the log, and it is also compared with the
                ' row count to find the last row.
                iNo = FormatDataTable.Rows.IndexOf(r)
                iNo += 1
                ' InStr returns 0 when the code is not found in the space-separated maker list; a
                ' code must be two letters, as a part of the list is found too.
                If Len(r.Item(0)) <> 2 Or (InStr(1, "AG AH CC CK DK FD FJ FK HA HD HZ MT MZ NC NK NS NW PS SA SF SW TN WS ZZ ", r.Item(0)) = 0) Then
                    errormei += "メーカーが、正しく設定されていない。 メーカー=" & r.Item(0) & " / " & vbCrLf
                End If
                If Trim(r.Item(1)) = "" Then
                    errormei += "機器分類が、設定されていない。  / " & vbCrLf
                End If
                If Trim(r.Item(2)) = "" Then
                    errormei += "識別が、設定されていない。  / " & vbCrLf
                End If
                If Trim(r.Item(3)) = "" Then
                    errormei += "サブが、設定されていない。  / " & vbCrLf
                ElseIf Int(r.Item(3)) = SubNo Then
                    SubNo += 1
                Else
                    ' After a gap the expected number restarts from the row's own value, so if 3
                    ' is expected and 5 is found, the log shows 3～5 once and the next row is
                    ' expected to be 6.
                    errormei += "サブが、連続していない。　サブ＝" & SubNo & "～" & Int(r.Item(3)) & "/ " & vbCrLf
                    SubNo = Int(r.Item(3)) + 1
                End If
                If Trim(r.Item(4)) = "" Then
                    errormei += "変数が、設定されていない。  / " & vbCrLf
                End If
                ' Fields must be contiguous: with h at 1, a first row starting at 1 with length 4
                ' sets h to 5, so the next row must start at 5.
                If h <> r.Item(5) Then
                    errormei += "開始位置が正しくない。　開始=" & r.Item(5) & " ≠ " & h & " / " & vbCrLf
                End If
                ' h is taken from this row's own start and length even when that start was wrong,
                ' so the next row is checked against where this row actually ends.
                h = Val(r.Item(5)) + Val(r.Item(6))
                If (r.Item(8) = "A" Or r.Item(8) = "O") AndAlso r.Item(7) <> 0 Then
                    errormei += "文字の少数が０桁でない。少数=" & r.Item(7) & " / " & vbCrLf
                End If
                ' Rows with screen attribute 04 are alarm fields, which must have length 4, no
                ' decimals and attribute A.
                If r.Item(13) = "04" Then
                    If r.Item(6) <> 4 Then
                        errormei += "警報の長さが４桁でない。長さ=" & r.Item(6) & " / " & vbCrLf
                    End If
                    If r.Item(7) <> 0 Then
                        errormei += "警報の少数が０桁でない。少数=" & r.Item(7) & " / " & vbCrLf
                    End If
                    If r.Item(8) = "" Or r.Item(8) <> "A" Then
                        errormei += "警報の属性が'Ａ'でない。属性=" & r.Item(8) & " / " & vbCrLf
                    End If
                End If
                ' Attributes T, R and D fix the length at 6, 1 and 8 respectively, each with no
                ' decimal places.
                If r.Item(8) = "T" Then
                    If r.Item(6) <> 6 Then
                        errormei += "タイマーの長さが６桁でない。長さ=" & r.Item(6) & " / " & vbCrLf
                    End If
                    If r.Item(7) <> 0 Then
                        errormei += "タイマーの少数が０桁でない。少数=" & r.Item(7) & " / " & vbCrLf
                    End If
                End If
                If r.Item(8) = "R" Then
                    If r.Item(6) <> 1 Then
                        errormei += "スイッチの長さが１桁でない。長さ=" & r.Item(6) & " / " & vbCrLf
                    End If
                    If r.Item(7) <> 0 Then
                        errormei += "スイッチの少数が０桁でない。少数=" & r.Item(7) & " / " & vbCrLf
                    End If
                End If
                If r.Item(8) = "D" Then
                    If r.Item(6) <> 8 Then
                        errormei += "日付の長さが８桁でない。長さ=" & r.Item(6) & " / " & vbCrLf
                    End If
                    If r.Item(7) <> 0 Then
                        errormei += "日付の少数が０桁でない。少数=" & r.Item(7) & " / " & vbCrLf
                    End If
                End If
                ' The length must be 1 so that InStr accepts only one of the listed letters, not a
                ' longer string that happens to appear inside the list.
                If (Len(r.Item(8)) <> 1 Or (InStr(1, "TMAOWSNRDFI", r.Item(8)) = 0)) Then
                    errormei += "属性が、正しく設定されていない。 属性=" & r.Item(8) & " / " & vbCrLf
                End If
                If (Len(r.Item(9)) <> 1 Or (InStr(1, "NY", r.Item(9)) = 0)) Then
                    errormei += "表示が、正しく設定されていない。 表示=" & r.Item(9) & " / " & vbCrLf
                End If
                If Trim(r.Item(11)) = "" Then
                    errormei += "略名が、設定されていない。  / " & vbCrLf
                End If
                If Trim(r.Item(12)) = "" Then
                    errormei += "画順が、設定されていない。  / " & vbCrLf
                End If
                ' The screen attribute must be a two-character code found in the comma-separated
                ' list 01 to 04.
                If (Len(r.Item(13)) <> 2 Or (InStr(1, "01,02,03,04", r.Item(13)) = 0)) Then
                    errormei += "画属が、正しく設定されていない。 画属=" & r.Item(13) & " / " & vbCrLf
                End If
                If (Len(r.Item(14)) <> 1 Or (InStr(1, "NY", r.Item(14)) = 0)) Then
                    errormei += "グラフが、正しく設定されていない。 グラフ=" & r.Item(14) & " / " & vbCrLf
                End If
                If Trim(r.Item(16)) = "" Then
                    errormei += "正式名称が、設定されていない。  / " & vbCrLf
                End If
                ' Column 17 marks the end of the format: the last row must hold Y and every
                ' earlier row must hold N.
                If iNo = FormatDataTable.Rows.Count Then
                    If r.Item(17) = "" Or r.Item(17) <> "Y" Then
                        errormei += "ENDが、正しく設定されていない。 END=" & r.Item(17) & " / " & vbCrLf
                    End If
                Else
                    If r.Item(17) = "" Or r.Item(17) <> "N" Then
                        errormei += "ENDが、正しく設定されていない。 END=" & r.Item(17) & " / " & vbCrLf
                    End If
                End If
                ' All messages for a row go into one log entry headed by its row number, and
                ' scrolltext is called after each append.
                If errormei <> "" Then
                    RecvLogText.Text += "【測定Format】：" & Format(iNo, "###行目：") & errormei
                    scrolltext(RecvLogText)
                    c += 1
                End If
                ' Clearing here keeps one row's messages from being logged again with the next
                ' row.
                errormei = ""
            Next

            ' The OK line appears only when every row passed all checks.
            If c = 0 Then
                RecvLogText.Text += "【測定Format】：チェックＯＫ！" & vbCrLf
                scrolltext(RecvLogText)
            End If

        End If '項目数の読み込み

    End Sub


End Class
End Namespace
