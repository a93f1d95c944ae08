' Turns each fixed-width sequencer response string into one new timestamped row of a monitor
' table. A layout table supplies, for each field, its offset, length, attribute, decimal count and
' target column. UpdateMonitor reads its layout from FormatDataTable and fills MonDataTable, while
' Sett does the same from SettingDataTable into SMonDataTable. Both also record a per-column
' alignment array and then post a grid refresh with BeginInvoke. Each field is decoded by its
' attribute: integers and fixed-point numbers are scaled by a power of ten, other fields go to
' ElseSelect, ErrorSelect or TimerSelect, and blank fields become "----".
Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

#Region "シーケンサモニタリングモジュール"
    ''' <summary>
    ''' Layout columns used are dr(5) field offset, dr(6) field length, dr(7) decimal places, dr(8)
    ''' attribute letter, dr(13) function type and dr(3) destination column in MonDataRow. A
    ''' non-numeric value in a numeric field makes Convert.ToInt32 throw, so the row is never added
    ''' to MonDataTable.
    ''' </summary>
    Private Sub UpdateMonitor(ByVal s As String)


        Dim i As Integer
        Dim Place As Integer = 10
        Dim Data As String = Nothing
        Dim Str1 As String = Nothing
        Dim minus As String

        ' With no layout rows, nothing is added and no refresh is posted.
        If FormatDataTable.Rows.Count > 0 Then
            MonDataRow = MonDataTable.NewRow
            ' ReDim gives Count+1 slots: slot 0 for the timestamp column, and slots 1..Count for
            ' the layout rows in table order.
            ReDim ColumnStyle(FormatDataTable.Rows.Count)
            ColumnStyle(0) = DataGridViewContentAlignment.MiddleLeft

            MonDataRow(0) = Now.ToString
            '現在時刻の記録列

            For Each dr As DataRow In FormatDataTable.Rows
                ' Layout offsets are shifted 10 characters into s, so dr(5)=3 reads from position
                ' 13.
                Place = dr(5) + 10
                ' i is the row's 1-based position in the layout, so ColumnStyle is indexed by
                ' layout order while the value itself goes to column dr(3).
                i = FormatDataTable.Rows.IndexOf(dr) + 1
                Data = MidB(s, Place, Convert.ToInt32(dr(6)))

                ' Whitespace-only fields skip decoding and get the "----" placeholder below.
                If Data.Trim <> "" Then

                    Select Case dr(13)
                        ' Function type 4 is translated through ErrorSelect only when
                        ' ErrorDataTable has entries; otherwise the trimmed raw text is shown.
                        ' ColumnStyle(i) is not set on this path.
                        Case 4 'ファンクションタイプは・・・・
                            '機器の状態と通信エラーを分けてもらう。
                            '機器状態の場合はchk列が１になっている。
                            If ErrorDataTable.Rows.Count <> 0 Then
                                Str1 = ErrorSelect(Data.Trim)
                            Else
                                Str1 = Data.Trim
                            End If
                        Case Else   'その他の場合
                            Select Case dr(8)
                                Case "I" '属性Iは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                                    ' Str1 is a String, so the parsed integer goes back to text
                                    ' without leading zeros: "007" shows as 7.
                                    Str1 = Convert.ToInt32(Data.Trim)
                                Case "S" '属性Sは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                                    ' Position 1 is the sign slot and is skipped for the digits
                                    ' whether or not it holds "-".
                                    If MidB(Data, 1, 1) = "-" Then
                                        minus = "-"
                                    Else
                                        minus = ""
                                    End If

                                    If dr(7) = "0" Then
                                        ' S field layout: sign at position 1, digits at 2 through
                                        ' dr(6)-2, and the last two characters as a suffix.
                                        Str1 = (minus & Convert.ToInt32(MidB(Data, 2, dr(6) - 3).Trim)).Trim
                                    Else
                                        ' & binds looser than /, so the magnitude is scaled before
                                        ' the sign is prefixed. For example, dr(6)=6, dr(7)=1 and
                                        ' Data "-012xx" give digits "012" = 12, then 12/10 = 1.2,
                                        ' then "-1.2", which parses to -1.2 and formats with "F1"
                                        ' as "-1.2".
                                        Str1 = Convert.ToDouble(minus & Convert.ToInt32(MidB(Data, 2, dr(6) - 3).Trim) / 10 ^ dr(7)).ToString("F" & dr(7))
                                    End If

                                    ' Everything from 0-based index dr(6)-2 onward, such as a
                                    ' two-character unit, is trimmed and appended.
                                    If Data.Length > dr(6) - 2 Then
                                        Str1 &= Data.Substring(dr(6) - 2).Trim
                                    End If

                                Case "N" '属性Nは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                                    If dr(7) = "0" Then
                                        ' N fields have no sign slot, so the digits are the first
                                        ' dr(6)-2 characters.
                                        Str1 = Convert.ToInt32(MidB(Data, 1, dr(6) - 2).Trim)
                                    Else
                                        ' For example, dr(6)=6, dr(7)=2 and digits "1234" give
                                        ' 1234/100 = 12.34, which formats with "F2" as "12.34".
                                        Str1 = Convert.ToDouble(Convert.ToInt32(MidB(Data, 1, dr(6) - 2).Trim) / 10 ^ dr(7)).ToString("F" & dr(7))
                                    End If

                                    If Data.Length > dr(6) - 2 Then
                                        Str1 &= Data.Substring(dr(6) - 2).Trim
                                    End If

                                Case "A" '属性Aは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                                    Str1 = ElseSelect(Data.Trim)
                                Case "O" '属性Oは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                                    Str1 = ElseSelect(Data.Trim)
                                Case "W" '属性Wは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                                    Str1 = ElseSelect(Data.Trim)
                                Case "R" '属性Rは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                                    Str1 = ElseSelect(Data.Trim)
                                Case "T" '属性Tは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                                    ' Timer attributes pass the untrimmed Data along with the
                                    ' attribute letter.
                                    Str1 = TimerSelect("T", Data)
                                Case "M" '属性Mは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                                    Str1 = TimerSelect("M", Data)
                                Case "D" '属性Dは
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                                    Str1 = TimerSelect("D", Data)

                                Case Else
                                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                                    Str1 = ElseSelect(Data.Trim)
                                    ' An unknown attribute is still shown through ElseSelect, but
                                    ' a modal box appears for it on every update.
                                    MsgBox("予期しない属性です。：" & dr(8) & " Data:" & Str1)
                            End Select
                    End Select
                Else
                    ColumnStyle(i) = DataGridViewContentAlignment.MiddleCenter
                    Str1 = "----"
                    '●この処理はどうかと思っていたのだが

                End If
                ' Every branch reassigns Str1, so no value from the previous field carries over.
                MonDataRow(Convert.ToInt32(dr(3))) = Str1

            Next

            ' The row is added only after all fields are filled, so the bound grid never sees a
            ' partial row.
            MonDataTable.Rows.Add(MonDataRow)
            '●dr(3) には0 ～n の順列が入っている。

            ' SendReceive runs this on the UI thread (the table is bound to the grid); the grid
            ' refresh is posted to follow it.
            Me.BeginInvoke(New MethodInvoker(AddressOf MonitorGridControl))

        End If

    End Sub
#End Region

#Region "シーケンサモニタリングモジュール設定"
    ''' <summary>
    ''' Uses the same decoding as UpdateMonitor, driven by SettingDataTable into SMonDataRow and
    ''' sColumnStyle. It has no function-type branch and adds attribute F to the ElseSelect group.
    ''' </summary>
    Private Sub Sett(ByVal s As String)
        Dim i As Integer
        Dim Place As Integer = 10
        Dim Data As String = Nothing
        Dim Str1 As String = Nothing
        Dim minus As String


        If SettingDataTable.Rows.Count > 0 Then
            SMonDataRow = SMonDataTable.NewRow
            ReDim sColumnStyle(SettingDataTable.Rows.Count)
            sColumnStyle(0) = DataGridViewContentAlignment.MiddleLeft

            SMonDataRow(0) = Now.ToString
            '現在時刻の記録列

            For Each dr As DataRow In SettingDataTable.Rows
                Place = dr(5) + 10
                i = SettingDataTable.Rows.IndexOf(dr) + 1
                Data = MidB(s, Place, Convert.ToInt32(dr(6)))

                If Data.Trim <> "" Then
                    ' CStr makes the attribute compare as text in every case.
                    Select Case CStr(dr(8))
                        Case "I" '属性Iは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                            Str1 = Convert.ToInt32(Data.Trim)
                        Case "S" '属性Sは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                            If MidB(Data, 1, 1) = "-" Then
                                minus = "-"
                            Else
                                minus = ""
                            End If

                            If dr(7) = "0" Then
                                Str1 = (minus & Convert.ToInt32(MidB(Data, 2, dr(6) - 3).Trim)).Trim
                            Else
                                Str1 = Convert.ToDouble(minus & Convert.ToInt32(MidB(Data, 2, dr(6) - 3).Trim) / 10 ^ dr(7)).ToString("F" & dr(7))
                            End If

                            If Data.Length > dr(6) - 2 Then
                                Str1 &= Data.Substring(dr(6) - 2).Trim
                            End If
                        Case "N" '属性Nは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                            If dr(7) = "0" Then
                                Str1 = Convert.ToInt32(MidB(Data, 1, dr(6) - 2).Trim)
                            Else
                                Str1 = Convert.ToDouble(Convert.ToInt32(MidB(Data, 1, dr(6) - 2).Trim) / 10 ^ dr(7)).ToString("F" & dr(7))
                            End If
                            If Data.Length > dr(6) - 2 Then
                                Str1 &= Data.Substring(dr(6) - 2).Trim
                            End If

                        Case "A" '属性Aは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                            Str1 = ElseSelect(Data.Trim)
                        Case "O" '属性Oは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                            Str1 = ElseSelect(Data.Trim)
                        Case "W" '属性Wは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                            Str1 = ElseSelect(Data.Trim)
                        Case "F" '属性Fは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                            Str1 = ElseSelect(Data.Trim)
                        Case "R" '属性Rは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                            Str1 = ElseSelect(Data.Trim)
                        Case "T" '属性Tは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                            ' Unlike UpdateMonitor, the attribute letter is passed straight from
                            ' dr(8).
                            Str1 = TimerSelect(dr(8), Data)
                        Case "M" '属性Mは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                            Str1 = TimerSelect(dr(8), Data)
                        Case "D" '属性Dは
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleRight
                            Str1 = TimerSelect(dr(8), Data)
                        Case Else
                            sColumnStyle(i) = DataGridViewContentAlignment.MiddleLeft
                            Str1 = ElseSelect(Data.Trim)
                            MsgBox("予期しない属性です。：" & dr(8) & " Data:" & Str1)
                    End Select
                Else
                    sColumnStyle(i) = DataGridViewContentAlignment.MiddleCenter
                    Str1 = "----"
                    '●この処理はどうかと思っていたのだが

                End If
                SMonDataRow(Convert.ToInt32(dr(3))) = Str1

            Next

            SMonDataTable.Rows.Add(SMonDataRow)
            '●dr(3) には0 ～n の順列が入っている。
        End If

        ' This call sits outside the If, so sMonitorGridControl is posted even when
        ' SettingDataTable is empty and no row was added.
        Me.BeginInvoke(New MethodInvoker(AddressOf sMonitorGridControl))

    End Sub


#End Region
End Class
End Namespace
