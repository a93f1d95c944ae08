' Two button handlers validate tables loaded on this form and write their findings to RecvText.
' Each handler walks its table row by row and gathers every problem in the row into ErrMsg. A row
' that has errors is logged as one line with its 1-based row number, and ErrMsg is then cleared
' for the next row. If no row had errors, an OK line is logged. CmdChk4 also cross-checks each row
' against SetAreaGrid and SettingGrid on the Owner form, so that form must be a V2JEHCTest1 and
' its grids should be loaded first. Option Strict Off lets DataRow fields be compared directly
' with numbers and strings through implicit conversion.
Option Strict Off
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Namespace V2JEHCTest
Partial Public Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks each row of RCPDFMTDataTable for field content, numbering, byte positions and
    ''' per-attribute sizes, and checks it against the owner's setting data; the output lines are
    ''' tagged 【RCV-RFRD】.
    ''' </summary>
    Private Sub CmdChk4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChk4.Click
        Dim DRow As DataRow
        Dim intRowCount As Integer
        ' Expected start position of the current row; the first row must start at 1.
        Dim binno As Integer = 1
        Dim ErrMsg As String = Nothing
        Dim ErrCount As Integer = 0
        Dim btext As String
        Dim buhin As String
        Dim stext As String
        ' Next expected sub number; the sub numbers must run 1, 2, 3 and so on.
        Dim sub1 As Integer = 1

        'チェックスタート

        If CType(Owner, V2JEHCTest1).SetAreaGrid.RowCount = 0 Then
            ' ErrMsg is not cleared before the loop, so this message is logged together with row
            ' 1's errors.
            ErrMsg += "** 設定範囲データーが、読み込まれていない。 / " & vbNewLine
        End If

        If RCPDFMTDataTable.Rows.Count > 0 Then
            For Each DRow In RCPDFMTDataTable.Rows
                intRowCount = RCPDFMTDataTable.Rows.IndexOf(DRow) + 1

                'メーカーチェック
                If Len(DRow(0)) <> 2 Or InStr(1, "AG AH CC CK DK FD FJ FK HA HD HZ MT MZ NC NK NS NW PS SA SF SW TN WS ZZ ", DRow(0)) = 0 Then
                    ErrMsg += "メーカーが、正しく設定されていない。 メーカー=" & DRow(0) & " / "
                End If

                '機器分類チェック
                If Trim(DRow(1)) = "" Then
                    ErrMsg += "機器分類が、設定されていない。  / "
                End If

                '識別チェック
                If Trim(DRow(2)) = "" Then
                    ErrMsg += "識別が、設定されていない。  / "
                End If

                'サブチェック
                If Trim(DRow(3)) = "" Then
                    ErrMsg += "サブが、設定されていない。  / "
                ElseIf Int(DRow(3)) = sub1 Then
                    sub1 += 1
                Else
                    ErrMsg += "サブが、連続していない。　サブ＝" & sub1 & "～" & Int(DRow(3)) & "/ " & vbNewLine
                    sub1 = Int(DRow(3)) + 1
                End If

                '変数チェック
                btext = Trim(DRow(4))
                If btext = "" Then
                    ErrMsg += "変数が、設定されていない。  / " & vbNewLine
                End If
                ' The variable name must appear in column 1 of the set-area table behind
                ' SetAreaGrid; kms flags a match.
                If CType(Owner, V2JEHCTest1).SetAreaGrid.Rows.Count > 0 Then
                    Dim kms As Integer
                    kms = 0
                    For Each DR As DataRow In CType(Owner, V2JEHCTest1).SetAreaGrid.DataSource.Rows
                        If Trim(DR(1)) = btext Then
                            kms = 1
                            Exit For
                        End If
                    Next
                    If kms = 0 Then
                        ErrMsg += "変数（" & btext & "）が、設定範囲データーに存在しない。 / " & vbNewLine
                    End If
                End If

                'チェック（開始）
                If binno <> DRow(5) Then
                    ErrMsg += "開始位置が正しくない。　開始=" & DRow(5) & " ≠ " & binno & " / "
                End If

                ' The next expected start is this row's own start plus its length, not binno plus
                ' length, so one wrong start is reported once and does not shift the later rows:
                ' start 1 with length 4 expects 5 next.
                binno = Val(DRow(5)) + Val(DRow(6))

                '長さ
                '属性が'Ａ'、'0'でない時の、少数のチェック
                If (DRow(8) = "A" Or DRow(8) = "O") AndAlso DRow(7) <> 0 Then
                    ErrMsg += "文字の少数が０桁でない。少数=" & DRow(7) & " / "
                End If
                '属性が'04'の時の、長さ、少数、属性のチェック
                If DRow(13) = "04" Then
                    If DRow(6) <> 4 Then
                        ErrMsg += "警報の長さが４桁でない。長さ=" & DRow(6) & " / "
                    End If
                    If DRow(7) <> 0 Then
                        ErrMsg += "警報の少数が０桁でない。少数=" & DRow(7) & " / "
                    End If
                    If DRow(8) = "" Or DRow(8) <> "A" Then
                        ErrMsg += "警報の属性が'Ａ'でない。属性=" & DRow(8) & " / "
                    End If
                End If
                ' Timer (T) fields must be 6 long, switch (R) fields 1 long, and date (D) fields 8
                ' long, all with no decimals.
                If DRow(8) = "T" Then
                    If DRow(6) <> 6 Then
                        ErrMsg += "タイマーの長さが６桁でない。長さ=" & DRow(6) & " / "
                    End If
                    If DRow(7) <> 0 Then
                        ErrMsg += "タイマーの少数が０桁でない。少数=" & DRow(7) & " / "
                    End If
                End If
                If DRow(8) = "R" Then
                    If DRow(6) <> 1 Then
                        ErrMsg += "スイッチの長さが６桁でない。長さ=" & DRow(6) & " / "
                    End If
                    If DRow(7) <> 0 Then
                        ErrMsg += "スイッチの少数が０桁でない。少数=" & DRow(7) & " / "
                    End If
                End If
                If DRow(8) = "D" Then
                    If DRow(6) <> 8 Then
                        ErrMsg += "日付の長さが６桁でない。長さ=" & DRow(6) & " / "
                    End If
                    If DRow(7) <> 0 Then
                        ErrMsg += "日付の少数が０桁でない。少数=" & DRow(7) & " / "
                    End If
                End If
                ' The attribute must be a single letter from the list. The length test is needed
                ' for the same InStr reason as the maker code.
                If Len(DRow(8)) <> 1 Or InStr(1, "TMAOWSNRDFI", DRow(8)) = 0 Then
                    ErrMsg += "属性が、正しく設定されていない。 属性=" & DRow(8) & " / "
                End If


                ' Column 9 links the row to a row of SettingGrid by number; a non-numeric value is
                ' reported as not set.
                If Not IsNumeric(Trim(DRow(9))) Then
                    ErrMsg += "連動サブが、設定されていない。  / "
                Else
                    Dim bValue As Integer = Trim(DRow(9))
                    ' Only numbers from 1 to SettingGrid.RowCount - 1 are cross-checked, against
                    ' grid row bValue - 1; other numbers skip the comparison without a message.
                    If bValue < CType(Owner, V2JEHCTest1).SettingGrid.RowCount And bValue > 0 Then
                        ' Column 3 of the linked setting row must hold the same number, which
                        ' means the settings are numbered in row order.
                        buhin = CType(Owner, V2JEHCTest1).SettingGrid.Item(3, bValue - 1).Value
                        If bValue <> CInt(buhin) Then
                            ErrMsg += "設定Formatのサブが、連番になっていない。  / "
                        End If
                        stext = CType(Owner, V2JEHCTest1).SettingGrid.Item(4, bValue - 1).Value
                        If btext <> Trim(stext) Then
                            ErrMsg += "設定Formatの変数と変数名が異なる。  / "
                        Else
                            stext = CType(Owner, V2JEHCTest1).SettingGrid.Item(8, bValue - 1).Value
                            If stext <> DRow(8) Then
                                ErrMsg += "変数（" & btext & "）の、属性が設定Formatと異なる。 / " & vbNewLine
                            End If
                            stext = CType(Owner, V2JEHCTest1).SettingGrid.Item(7, bValue - 1).Value
                            If stext <> DRow(7) Then
                                ErrMsg += "変数（" & btext & "）の、小数が設定Formatと異なる。 / " & vbNewLine
                            End If
                            stext = CType(Owner, V2JEHCTest1).SettingGrid.Item(6, bValue - 1).Value
                            If stext <> DRow(6) Then
                                ErrMsg += "変数（" & btext & "）の、長さが設定Formatと異なる。 / " & vbNewLine
                            End If
                            stext = CType(Owner, V2JEHCTest1).SettingGrid.Item(11, bValue - 1).Value
                            If stext <> DRow(11) Then
                                ErrMsg += "変数（" & btext & "）の、略名が設定Formatと異なる。 / " & vbNewLine
                            End If
                            stext = CType(Owner, V2JEHCTest1).SettingGrid.Item(12, bValue - 1).Value
                            If stext <> DRow(12) Then
                                ErrMsg += "変数（" & btext & "）の、正式名称が設定Formatと異なる。 / " & vbNewLine
                            End If
                        End If
                    End If
                End If

                'Lvチェック
                If Len(DRow(10)) <> 1 Or InStr(1, "01", DRow(10)) = 0 Then
                    ErrMsg += "設定Lvが、0/1 に設定されていない。 Lv=" & DRow(10) & " / "
                End If
                If Trim(DRow(11)) = "" Then
                    ErrMsg += "略名が、設定されていない。  / "
                End If
                If Trim(DRow(12)) = "" Then
                    ErrMsg += "正式名称が、設定されていない。  / "
                End If

                'Mpｔチェック
                If Len(DRow(13)) <> 1 Or "ACS".IndexOf(DRow(13)) < 0 Then
                    ErrMsg += "Mtpが、正しく設定されていない。 Mpt=" & DRow(13) & " / "
                End If
                'End="Y"チェック
                If intRowCount = RCPDFMTDataTable.Rows.Count Then
                    If DRow(14) = "" Or DRow(14) <> "Y" Then
                        ErrMsg += "ENDが、正しく設定されていない。 END=" & DRow(14) & " / "
                    End If
                Else
                    If DRow(14) = "" Or DRow(14) <> "N" Then
                        ErrMsg += "ENDが、正しく設定されていない。 END=" & DRow(14) & " / "
                    End If
                End If

                ' ErrCount counts rows that have errors, not individual messages.
                If ErrMsg <> "" Then
                    ' Format turns the row number into its label, so row 12 is written as "12行目：".
                    RecvText.Text &= "【RCV-RFRD】：" & Format(intRowCount, "###行目：") & ErrMsg & vbNewLine
                    Call scrolltext(RecvText)
                    ErrCount += 1
                End If
                ErrMsg = ""
            Next
            If ErrCount = 0 Then
                RecvText.Text &= "【RCV-RFRD】：チェックＯＫ！" & vbNewLine
                Call scrolltext(RecvText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks each row of the RCP index table (RCPIDataTable) for numbering, flags and links, and
    ''' checks registered entries against the RCP data grid; the output lines are tagged 【RCV-RRI】.
    ''' </summary>
    Private Sub CmdChk5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChk5.Click
        Dim DRow As DataRow
        Dim intRowCount As Integer
        Dim ErrMsg As String = Nothing
        Dim ErrCount As Integer = 0
        Dim ca As Integer
        Dim MptColumn As Integer
        Dim EndColumn As Integer
        Dim intCount As Integer
        Dim bsubNo As Integer
        Dim sub1 As Integer = 1

        'チェックスタート
        If RCPIGrid.RowCount = 0 Then
            ' These messages are logged with row 1's line, or alone when a table has no rows.
            ErrMsg += "** RCPインデックスが、読み込まれていない。 / " & vbNewLine
        End If
        If RCPDGrid.RowCount = 0 Then
            ErrMsg += "** RCPデーターが、読み込まれていない。 / " & vbNewLine
        End If

        ' Row checks run only when both tables have rows; otherwise the else branch logs just the
        ' load messages.
        If RCPIDataTable.Rows.Count > 0 And RCPDDataTable.Rows.Count > 0 Then

            ' Mpt and END are found by column name rather than by position.
            MptColumn = RCPIDataTable.Columns.IndexOf("Mpt")
            EndColumn = RCPIDataTable.Columns.IndexOf("END")
            For Each DRow In RCPIDataTable.Rows
                intRowCount = RCPIDataTable.Rows.IndexOf(DRow) + 1

                'サブチェック
                bsubNo = Int(DRow(0))
                ' Sub numbers follow the same 1, 2, 3 rule as CmdChk4, with counting restarting
                ' after a gap.
                If bsubNo = sub1 Then
                    sub1 += 1
                Else
                    ErrMsg += "サブが、連続していない。　サブ＝" & sub1 & "～" & bsubNo & "/ " & vbNewLine
                    sub1 = bsubNo + 1
                End If
                'FGチェック
                If Len(DRow(1)) <> 1 Or InStr(1, "FN", DRow(1)) = 0 Then
                    ErrMsg += "検索FGが、F/N でない。 FG=" & DRow(1) & " / "
                End If
                'サブNo.チェック
                intCount = CInt(DRow(2))
                ' A NextNo of 0 means no link. Because the sub numbers must run from 1 to the row
                ' count, any nonzero value up to that count names an existing row: with 10 rows,
                ' 12 is reported.
                If intCount <> 0 Then
                    If intCount > RCPIDataTable.Rows.Count Then
                        ErrMsg += "NextNo（" & CStr(intCount) & "）が、サブNo.に存在しない。  / "
                    End If
                End If
                If Len(DRow(3)) <> 1 Or InStr(1, "YN", DRow(3)) = 0 Then
                    ErrMsg += "登録FGが、Y/N に設定されていない。 FG=" & DRow(3) & " / "
                ElseIf DRow(3) = "Y" Then
                    ' A registered sub No. must have its RCP data row.
                    ca = 0
                    For Each DR As DataRow In RCPDGrid.DataSource.Rows
                        If CInt(DR(0)) = bsubNo Then
                            ca = 1
                            Exit For
                        End If
                    Next
                    If ca = 0 Then
                        ErrMsg += "サブNo.（" & CStr(bsubNo) & "）が、RCPデーターに存在しない。 / " & vbNewLine
                    End If
                End If
                If Len(DRow(4)) <> 1 Or InStr(1, "YN", DRow(4)) = 0 Then
                    ErrMsg += "開始FGが、Y/N に設定されていない。 FG=" & DRow(4) & " / "
                End If
                ' Mpt here allows only S or A, which is narrower than the A/C/S rule in CmdChk4.
                If Len(DRow(MptColumn)) <> 1 Or InStr(1, "SA", DRow(MptColumn)) = 0 Then
                    ErrMsg += "Mptが、S/A に設定されていない。 Mpt=" & DRow(MptColumn) & " / "
                End If
                If Len(DRow(EndColumn)) <> 1 Or InStr(1, "YN", DRow(EndColumn)) = 0 Then
                    ErrMsg += "ENDが、Y/N に設定されていない。 Mpt=" & DRow(EndColumn) & " / "
                End If

                If ErrMsg <> "" Then
                    RecvText.Text &= "【RCV-RRI】：" & Format(intRowCount, "###行目：") & ErrMsg & vbNewLine
                    Call scrolltext(RecvText)
                    ErrCount += 1
                End If
                ErrMsg = ""
            Next
            If ErrCount = 0 Then
                RecvText.Text &= "【RCV-RRI】：チェックＯＫ！" & vbNewLine
                Call scrolltext(RecvText)
            End If
        Else
            ' Holds only the load messages, since no row check ran.
            RecvText.Text &= "【RCV-RRI】：" & ErrMsg & vbNewLine
        End If
    End Sub

End Class
End Namespace
