Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

    '現在のシートデーター格納用

    ''' <summary>
    ''' Checks every settings row and logs one line per faulty row. When no row is faulty it logs an
    ''' OK line instead. With an empty settings table nothing is logged at all.
    ''' </summary>
    Private Sub ChkBut2_Click(sender As Object, e As EventArgs) Handles ChkBut2.Click

        Dim row As DataRow
        Dim cno As Integer
        Dim idx As Integer
        Dim MSG As String
        Dim Err_Cnt As Integer
        Dim kanren_sub As String
        Dim pos As Integer
        Dim sub_ As Integer
        Dim hensu As String

        ' pos holds the start position the next settings row must have, and sub_ holds the sub
        ' number it must carry. Both begin at 1, so the first row must start at 1 with sub 1.
        pos = 1
        MSG = ""
        Err_Cnt = 0
        sub_ = 1

        ' 設定範囲データーのチェック
        If SetAreaDataTable.Rows.Count = 0 Then
            ' This message is not logged on its own. It stays in MSG and is written with the first
            ' settings row, so that row counts as faulty.
            MSG = MSG & "** 設定範囲データーが、読み込まれていない。 / " & vbCrLf
        End If


        '****設定Format ************************************************************
        If SettingDataTable.Rows.Count > 0 Then
            ' Rows are checked in table order, which is why the sub and start-position
            ' expectations can carry from one row to the next.
            For Each row In SettingDataTable.Rows
                ' cno is the 1-based row number used in the log and to find the last row for the
                ' END check.
                cno = SettingDataTable.Rows.IndexOf(row) + 1
                'メーカーが存在しない時
                If Len(row(0)) <> 2 Or InStr(1, "AG AH CC CK DK FD FJ FK HA HD HZ MT MZ NC NK NS NW PS SA SF SW TN WS ZZ ", row(0)) = 0 Then
                    ' A value passes only when it is two characters long and found in the
                    ' space-separated code list. Each listed code is two letters followed by a
                    ' space, so a two-letter value matches only a listed code: "AG" passes and
                    ' "GA" fails.
                    MSG = MSG & "メーカーが、正しく設定されていない。 メーカー=" & row(0) & " / " & vbCrLf
                End If

                '機器分類が存在しない時
                If Trim(row(1)) = "" Then
                    MSG = MSG & "機器分類が、設定されていない。  / " & vbCrLf
                End If

                '識別が存在しない時
                If Trim(row(2)) = "" Then
                    MSG = MSG & "識別が、設定されていない。  / " & vbCrLf
                End If

                'サブが存在しない時
                If Trim(row(3)) = "" Then
                    ' A blank sub gives this message and leaves the expected sub unchanged, so the
                    ' next row is still compared with the same number.
                    MSG = MSG & "サブが、設定されていない。  / " & vbCrLf
                    'サブが連続していない時
                ElseIf (Int(row(3)) = sub_) Then
                    'メッセージなし
                    sub_ = sub_ + 1
                Else
                    ' Any other number is reported as a gap and the expectation restarts after it.
                    ' Expecting 3 and reading 5 logs "サブ＝3～5" and expects 6 next; reading 2
                    ' instead logs "3～2" and expects 3.
                    MSG = MSG & "サブが、連続していない。　サブ＝" & sub_ & "～" & Int(row(3)) & "/ " & vbCrLf
                    sub_ = Int(row(3)) + 1
                End If

                '変数が存在しない時
                hensu = Trim(row(4))
                ' hensu is kept trimmed because the range lookup and the format comparison below
                ' both match against it.
                If hensu = "" Then
                    MSG = MSG & "変数が、設定されていない。  / " & vbCrLf
                End If
                '設定範囲マスタに存在しているか？
                If SetAreaDataTable.Rows.Count > 0 Then
                    ' idx is used as a found flag and becomes 1 on the first range row whose
                    ' column 1 matches the variable.
                    idx = 0
                    ' Each settings row scans the range table from the top, matching trimmed
                    ' column 1 against the variable.
                    For Each row2 As DataRow In SetAreaDataTable.Rows
                        If Trim(row2(1)) = hensu Then
                            idx = 1
                            Exit For
                        End If
                    Next
                    ' This message is only possible when range data exist. With an empty range
                    ' table, the header message already stands in the first row.
                    If idx = 0 Then
                        MSG = MSG & "変数（" & hensu & "）が、設定範囲データーに存在しない。 / " & vbCrLf
                    End If
                End If

                '開始位置が連続していない場合
                If pos <> row(5) Then
                    ' Start positions must chain: a row starting at 1 with length 3 sets the
                    ' expectation to 4 for the next row. The next expectation is computed from
                    ' this row's own start, so a single wrong start is reported once and does not
                    ' shift every later row. Val turns a non-numeric start or length into 0.
                    MSG = MSG & "開始位置が正しくない。　開始=" & row(5) & " ≠ " & pos & " / " & vbCrLf
                End If
                '次行の開始位置+長さを設定
                pos = Val(row(5)) + Val(row(6))

                '属性を超えている場合
                If Len(row(8)) <> 1 Or InStr(1, "TMAOWSNRDFI", row(8)) = 0 Then
                    ' The attribute must be exactly one character from "TMAOWSNRDFI". An empty or
                    ' longer value fails the length test first.
                    MSG = MSG & "属性が、正しく設定されていない。 属性=" & row(8) & " / " & vbCrLf
                End If
                '文字属性なのに少数がある場合
                If (row(8) = "A" Or row(8) = "O") AndAlso row(7) <> 0 Then
                    ' Attributes A and O are character types, so their decimal count must be 0.
                    MSG += "文字の少数が０桁でない。少数=" & row(7) & " / " & vbCrLf
                End If
                'タイマーの長さが６桁、少数なしでない場合
                If row(8) = "T" Then
                    ' Timer fields are fixed at six digits with no decimals. A row failing both
                    ' rules logs two messages.
                    If row(6) <> 6 Then
                        MSG = MSG & "タイマーの長さが６桁でない。長さ=" & row(6) & " / " & vbCrLf
                    End If
                    If row(7) <> 0 Then
                        MSG = MSG & "タイマーの少数が０桁でない。少数=" & row(7) & " / " & vbCrLf
                    End If
                End If
                'スイッチの長さが１桁、少数なしでない場合
                If row(8) = "R" Then
                    ' A switch field must be one digit with no decimals.
                    If row(6) <> 1 Then
                        MSG = MSG & "スイッチの長さが１桁でない。長さ=" & row(6) & " / " & vbCrLf
                    End If
                    If row(7) <> 0 Then
                        MSG = MSG & "スイッチの少数が０桁でない。少数=" & row(7) & " / " & vbCrLf
                    End If
                End If
                '日付の長さが８桁、少数なしでない場合
                If row(8) = "D" Then
                    ' A date field must be eight digits with no decimals.
                    If row(6) <> 8 Then
                        MSG = MSG & "日付の長さが８桁でない。長さ=" & row(6) & " / " & vbCrLf
                    End If
                    If row(7) <> 0 Then
                        MSG = MSG & "日付の少数が０桁でない。少数=" & row(7) & " / " & vbCrLf
                    End If
                End If
                '********測定データーFMTの存在 ***********************************


                '連サブが存在しない時
                kanren_sub = Trim(row(9))
                ' A blank linked sub is reported, while "00" means the row has no measurement
                ' format row and the lookup is skipped.
                If kanren_sub = "" Then
                    MSG = MSG & "連サブがない時は、'00'を設定する。  / " & vbCrLf
                Else
                    If kanren_sub <> "00" Then
                        ' When the format table is empty, a linked sub other than "00" is not
                        ' checked at all and no message is logged.
                        If FormatDataTable.Rows.Count > 0 Then
                            'なし
                            idx = 0
                            ' Only the first format row with a matching linked sub in column 3 is
                            ' compared, and the loop then exits.
                            For Each row2 As DataRow In FormatDataTable.Rows
                                ' The comparisons below are between trimmed texts, so "6" and "06"
                                ' count as different lengths.
                                If Trim(row2(3)) = kanren_sub Then
                                    idx = 1 '存在
                                    '変数
                                    If hensu <> Trim(row2(4)) Then
                                        MSG = MSG & "変数名（" & hensu & "）が、測定データーFMTと異なる。：" & Trim(row2(4)) & " / " & vbCrLf
                                    End If
                                    '略名
                                    If Trim(row(11)) <> Trim(row2(11)) Then
                                        MSG = MSG & "変数名（" & hensu & "）の略名（" & Trim(row(11)) & "）が、測定データーFMTと異なる。：" & Trim(row2(11)) & " / " & vbCrLf
                                    End If
                                    '正式名称
                                    If Trim(row(12)) <> Trim(row2(16)) Then
                                        ' The formal name in settings column 12 is compared with
                                        ' column 16 of the format row. Every other field here uses
                                        ' the same column number on both sides.
                                        MSG = MSG & "変数名（" & hensu & "）の正式名称(" & Trim(row(12)) & "）が、測定データーFMTと異なる。：" & Trim(row2(16)) & " / " & vbCrLf
                                    End If
                                    '長さ
                                    If Trim(row(6)) <> Trim(row2(6)) Then
                                        MSG = MSG & "変数名（" & hensu & "）の長さ（" & Trim(row(6)) & "）が、測定データーFMTと異なる。：" & Trim(row2(6)) & " / " & vbCrLf
                                    End If
                                    '小数
                                    If Trim(row(7)) <> Trim(row2(7)) Then
                                        MSG = MSG & "変数名（" & hensu & "）の小数（" & Trim(row(7)) & "）が、測定データーFMTと異なる。：" & Trim(row2(7)) & " / " & vbCrLf
                                    End If
                                    '属性
                                    If Trim(row(8)) <> Trim(row2(8)) Then
                                        MSG = MSG & "変数名（" & hensu & "）の属性（" & Trim(row(8)) & "）が、測定データーFMTと異なる。：" & Trim(row2(8)) & " / " & vbCrLf
                                    End If
                                    Exit For
                                End If
                            Next
                            ' idx was reset before the format scan, so a 1 left over from the
                            ' range lookup cannot hide a missing linked sub.
                            If idx = 0 Then
                                MSG = MSG & "連番サブ（" & kanren_sub & "）が、測定データーFMTに存在しない。 / " & vbCrLf
                            End If
                        End If
                    End If
                End If
                '********設定Lv *****************************************************
                If Len(row(10)) <> 1 Or InStr(1, "01", row(10)) = 0 Then
                    ' The level must be the single character "0" or "1".
                    MSG = MSG & "設定Lvが、0,1に設定されていない。 Lv=" & row(10) & " / " & vbCrLf
                End If
                '略名が存在しない時
                If Trim(row(11)) = "" Then
                    MSG = MSG & "略名が、設定されていない。  / " & vbCrLf
                End If
                '正式名称が存在しない時
                If Trim(row(12)) = "" Then
                    MSG = MSG & "正式名称が、設定されていない。  / " & vbCrLf
                End If
                'END（最終行の場合は、ENDは"Y"でなければならない)
                If cno = SettingDataTable.Rows.Count Then
                    ' Only the last row may be "Y", and every other row must be "N". When this
                    ' check passes, the table has exactly one END marker and it sits on its final
                    ' row.
                    If row(13) = "" Or row(13) <> "Y" Then
                        MSG = MSG & "ENDが、正しく設定されていない。 END=" & row(13) & " / " & vbCrLf
                    End If
                Else
                    If row(13) = "" Or row(13) <> "N" Then
                        MSG = MSG & "ENDが、正しく設定されていない。 END=" & row(13) & " / " & vbCrLf
                    End If
                End If
                '************************************************************************

                If MSG <> "" Then
                    ' Format(12, "###行目：") gives "12行目：". Each message already ends with a line
                    ' break, so the row's messages are written as separate lines.
                    RecvLogText.Text = RecvLogText.Text & "【設定Format】：" & Format(cno, "###行目：") & MSG

                    scrolltext(RecvLogText)
                    ' Err_Cnt counts faulty rows, not messages.
                    Err_Cnt = Err_Cnt + 1
                End If
                ' MSG is cleared after each row so that messages do not carry over to the next
                ' row.
                MSG = ""
            Next
            ' The OK line appears only when the table had rows and none of them collected a
            ' message.
            If Err_Cnt = 0 Then
                RecvLogText.Text = RecvLogText.Text & "【設定Format】：チェックＯＫ！" & vbCrLf
                scrolltext(RecvLogText)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks every error-code row with the same maker, sub, level and END rules as the settings
    ''' check. Here the messages for a row are joined by " / " on one line.
    ''' </summary>
    Private Sub ChkBut3_Click(sender As Object, e As EventArgs) Handles ChkBut3.Click

        Dim rowc As DataRow
        Dim cno As Integer
        Dim MSG As String
        Dim Err_Cnt As Integer
        Dim sub_ As Integer

        ' This check has no start-position chain and no lookup in other tables. Only the sub
        ' sequence carries state from row to row.
        MSG = ""
        Err_Cnt = 0
        sub_ = 1

        '****エラー情報 ************************************************************
        If ErrorDataTable.Rows.Count > 0 Then
            ' Rows are taken in table order. cno gives the 1-based row number shown in the log and
            ' marks the last row for the END rule.
            For Each rowc In ErrorDataTable.Rows
                cno = ErrorDataTable.Rows.IndexOf(rowc) + 1

                'メーカーが存在しない時
                If Len(rowc(0)) <> 2 Or InStr(1, "AG AH CC CK DK FD FJ FK HA HD HZ MT MZ NC NK NS NW PS SA SF SW TN WS ZZ ", rowc(0)) = 0 Then
                    ' Unlike the settings check, these messages carry no line break, so all of a
                    ' row's messages build one line that is ended when it is logged.
                    MSG = MSG & "メーカーが、正しく設定されていない。 メーカー=" & rowc(0) & " / "
                End If

                '機器分類が存在しない時
                If Trim(rowc(1)) = "" Then
                    MSG = MSG & "機器分類が、設定されていない。  / "
                End If

                '識別が存在しない時
                If Trim(rowc(2)) = "" Then
                    MSG = MSG & "識別が、設定されていない。  / "
                End If

                'サブが存在しない時
                If Trim(rowc(3)) = "" Then
                    MSG = MSG & "サブが、設定されていない。  / "
                    'サブが連続していない時
                ElseIf (Int(rowc(3)) = sub_) Then
                    'メッセージなし
                    sub_ = sub_ + 1
                Else
                    ' The gap message is the only message here that ends in a line break, so a sub
                    ' gap splits that row's log line after it. The expectation restarts as in the
                    ' settings check: expecting 2 and reading 4 expects 5 next.
                    MSG = MSG & "サブが、連続していない。　サブ＝" & sub_ & "～" & Int(rowc(3)) & "/ " & vbCrLf
                    sub_ = Int(rowc(3)) + 1
                End If

                'エラーが存在しない時
                If Trim(rowc(4)) = "" Then
                    ' The error, name and short-name columns only need to be non-blank after
                    ' trimming.
                    MSG = MSG & "エラーが、設定されていない。  / "
                End If
                '名称が存在しない時
                If Trim(rowc(5)) = "" Then
                    MSG = MSG & "名称が、設定されていない。  / "
                End If
                '略名が存在しない時
                If Trim(rowc(6)) = "" Then
                    MSG = MSG & "略名が、設定されていない。  / "
                End If

                'Lvが存在しない時
                If Len(rowc(7)) <> 1 Or InStr(1, "012345", rowc(7)) = 0 Then
                    ' The level must be a single digit from 0 to 5.
                    MSG = MSG & "Lvが、0,1,2,3,4,5に設定されていない。 Lv=" & rowc(7) & " / "
                End If
                'END（最終行の場合は、ENDは"Y"でなければならない)
                If cno = ErrorDataTable.Rows.Count Then
                    ' The same END rule applies, read from column 8: "Y" on the last error row and
                    ' "N" on all others.
                    If rowc(8) = "" Or rowc(8) <> "Y" Then
                        MSG = MSG & "ENDが、正しく設定されていない。 END=" & rowc(8) & " / "
                    End If
                Else
                    If rowc(8) = "" Or rowc(8) <> "N" Then
                        MSG = MSG & "ENDが、正しく設定されていない。 END=" & rowc(8) & " / "
                    End If
                End If

                ' A row is logged and counted only when at least one message was gathered for it.
                If MSG <> "" Then
                    ' A single line break ends the row's message line.
                    RecvLogText.Text = RecvLogText.Text & "【エラー情報】：" & Format(cno, "###行目：") & MSG & vbCrLf
                    scrolltext(RecvLogText)
                    Err_Cnt = Err_Cnt + 1
                End If
                ' MSG is cleared for the next row whether or not this row was logged.
                MSG = ""
            Next
            ' With an empty error table, neither row lines nor the OK line appear.
            If Err_Cnt = 0 Then
                RecvLogText.Text = RecvLogText.Text & "【エラー情報】：チェックＯＫ！" & vbCrLf
                scrolltext(RecvLogText)
            End If

        End If
    End Sub

End Class
End Namespace
