' Checks recipe data rows against the recipe index, the format table and the owner form's set-area
' table, writes each row's problems to RecvText, and lays out the grids when the form is resized.
' CmdChk6_Click walks every data row: it first finds the row's cooking-mode entry in the set-area
' table, then checks each format column of the row's index group through SetAChk. SetAChk parses a
' value by attribute and either matches it against a listed value or tests it against a bound,
' returning its verdict through the ByRef ErrTXT and ErrRC. EDTstr separately turns a value into a
' fixed-width field by attribute. The help buttons open the help form modally with their own key.
Namespace V2JEHCTest
Partial Public Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one line to RecvText for each data row with problems, or a single OK line when no row
    ''' has any. MstEr collects one row's messages and is cleared after each row, so messages from
    ''' the grid-count checks below are carried into the first row's line. The set-area data is read
    ''' from the owner form, so the owner must be a V2JEHCTest1.
    ''' </summary>
    Private Sub CmdChk6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChk6.Click

        Dim DeDS1 As DataRow
        Dim MstEr As String = Nothing
        Dim LCnt As Integer = 0
        Dim RCPNo As Integer
        Dim SCMode As Integer
        Dim SCModeMD As Integer
        Dim RFMode As String = ""

        Dim ChMode As String
        Dim ChMode2 As String = ""
        Dim SFRow As DataRow
        Dim ChkRsl As Integer = 0
        Dim SAHKB As String = ""
        Dim SANo As Integer = 0
        Dim SASetA As String = ""
        Dim CntI As Integer
        Dim SAHensu As String
        Dim EndP As Integer
        Dim ParaPos As Integer
        Dim SALen As Integer
        Dim SASsu As Integer
        Dim SATR As String
        Dim DVal As String
        Dim ErrTXT As String = ""
        Dim ErrRC As Integer = 0


        '***** マスタエラー情報作成処理 *****
        If RCPIGrid.RowCount = 0 Then
            MstEr = MstEr + "** RCPインデックスが、読み込まれていない。 / " + vbCrLf
        End If
        If RCPDGrid.RowCount = 0 Then
            MstEr = MstEr + "** RCPデーターが、読み込まれていない。 / " + vbCrLf
        End If
        ' The Y/N check at the end of each row reads the END column at this position; IndexOf
        ' gives -1 when no column has that name.
        CntI = RCPDDataTable.Columns.IndexOf("END") '取得行のColumn位置を取得する
        '****************************************************
        '***  マスターチェック処理を行う(Stert)       ***
        '****************************************************
        If RCPIDataTable.Rows.Count > 0 And RCPDDataTable.Rows.Count > 0 Then
            For Each DeDS1 In RCPDDataTable.Rows
                RCPNo = RCPDDataTable.Rows.IndexOf(DeDS1) + 1

                ' Column 0 is the sub No., used 1-based as an index row number: sub No. 3 reads
                ' RCPIDataTable.Rows(2) further down, so any value above the index row count is
                ' reported.
                SCMode = DeDS1(0)
                If SCMode > RCPIDataTable.Rows.Count Then
                    MstEr = MstEr + "サブNo.（" + CStr(SCMode) + "）が、サブNo.に存在しない。  / "
                End If
                ' Only a single F or N passes; IndexOf would find "" or "FN" too.
                If Len(DeDS1(1)) <> 1 Or "FN".IndexOf(DeDS1(1)) < 0 Then
                    MstEr = MstEr + ("検索KBが、正しく設定されていない。　更新KB=" & DeDS1(1) & " / ")
                End If
                '<++ 2012.07.06
                SCModeMD = DeDS1(2)
                ChMode = Trim(DeDS1(3))

                If CType(Owner, V2JEHCTest1).SetAreaGrid.Rows.Count > 0 Then

                    ' These are reset for each row so that results of the previous row don't carry
                    ' into this one.
                    ChkRsl = 0
                    RFMode = ""     'V1.10 2007.02.05 add
                    ErrRC = 0       'V1.32 2018.02.08 add
                    ErrTXT = ""
                    ' First pass: find the "C" row whose column 5 equals this row's mode number.
                    ' RFMode takes that row's variable name (column 1), which the second pass
                    ' skips. The scan stops at the first such row, whether or not its mode text
                    ' agrees with ChMode.
                    For Each SFRow In CType(Owner, V2JEHCTest1).SetAreaGrid.DataSource.Rows
                        '----AddStrt 2015-06-08 バグ'----- 登録電子ジャーサブNo2番がマスターにないのにOKになる
                        If Trim(SFRow(5)) = SCModeMD Then
                            If Trim(SFRow(2)) = "C" Then
                                ChkRsl = 1
                                RFMode = Trim(SFRow(1))
                                ChMode2 = Trim(SFRow(6))

                                If ChMode = ChMode2 Then
                                    Exit For
                                Else
                                    MstEr = MstEr + "調理MD設（" + ChMode + "）が、設定範囲データーの（" + ChMode2 + "）と異なる。 / " + vbCrLf
                                    Exit For
                                End If
                            End If
                        End If
                        '----AddEnd
                    Next

                    ' No "C" row for this mode number leaves ChkRsl at 0; it is reported with the
                    ' inf: prefix.
                    If ChkRsl = 0 Then
                        MstEr = MstEr + "inf:調理ﾓｰﾄﾞ（" + CStr(SCModeMD) + ":" + ChMode + "）が、設定範囲データーに存在しない。 / " + vbCrLf
                    End If

                    '調理MD存在チェック
                    ParaPos = 2 ' 検索パラメータ書き込み位置
                    ' Second pass: format row k (from 0) maps to data column k+3, because ParaPos
                    ' starts at 2 and steps before each read. Only format rows whose column 13
                    ' equals column 7 of this sub No.'s index row are checked, so each sub No.
                    ' checks its own group of columns.
                    For Each SRFRow As DataRow In RCPDFMTDataTable.Rows
                        ' A sub No. with no index row, reported above, has no values to check.
                        If SCMode > RCPIDataTable.Rows.Count Then Exit For

                        ParaPos = ParaPos + 1
                        SASetA = Trim(DeDS1(ParaPos)) ' 変数内容
                        SAHensu = Trim(SRFRow(4))
                        SALen = SRFRow(6)        ' 変数長
                        SASsu = SRFRow(7)        ' ⼩数点
                        SATR = Trim(SRFRow(8))   ' 属性
                        ChMode2 = Trim(SRFRow(13))
                        DVal = RCPIDataTable.Rows(SCMode - 1)(7)
                        If ChMode2 = DVal Then
                            ' The mode variable found in the first pass is not range-checked
                            ' itself.
                            If RFMode <> SAHensu Then
                                ' Reset per variable; ErrTXT is appended to MstEr after each
                                ' variable, so it must start empty.
                                ChkRsl = 0
                                ErrRC = 0
                                ErrTXT = ""
                                ' Scans all set-area rows for this variable without stopping after
                                ' a match, so several "S" or "M" rows, such as one lower and one
                                ' upper bound, each call SetAChk. "S" rows apply to every mode;
                                ' "M" rows apply only when column 3 equals this row's mode number.
                                For Each SFRow In CType(Owner, V2JEHCTest1).SetAreaGrid.DataSource.Rows

                                    If Trim(SFRow(1)) = SAHensu Then

                                        SAHKB = Trim(SFRow(2))
                                        SANo = SFRow(3)

                                        If Not SAHKB = "C" Then

                                            If SAHKB = "S" Then

                                                ChkRsl = 1
                                                ChMode = Trim(SFRow(4))
                                                ChMode2 = Trim(SFRow(6))
                                                EndP = SFRow(5)

                                                ' Arguments are matched by position: ChMode (column
                                                ' 4) arrives as SetAChk's check kind, EndP (column
                                                ' 5) as its bound side and ChMode2 (column 6) as the
                                                ' range or listed value; ErrTXT and ErrRC come back
                                                ' changed.
                                                Call SetAChk(SASetA, SAHensu, ChMode, EndP, ChMode2, SALen, SASsu, SATR, ErrTXT, ErrRC)    'V1.32 2018.02.08 add

                                            ElseIf SAHKB = "M" Then

                                                If SANo = SCModeMD Then
                                                    ChkRsl = 1
                                                    ChMode = Trim(SFRow(4))
                                                    ChMode2 = Trim(SFRow(6))
                                                    EndP = SFRow(5)
                                                    Call SetAChk(SASetA, SAHensu, ChMode, EndP, ChMode2, SALen, SASsu, SATR, ErrTXT, ErrRC) 'V1.32 2018.02.08 add
                                                End If
                                            End If
                                        Else
                                            ' A "C" row for this variable means it is also
                                            ' registered as a cooking mode; this is reported and
                                            ' ends the scan.
                                            If RFMode = SAHensu Then
                                                Exit For
                                            Else
                                                MstEr = MstEr + SAHensu + "は、複数の調理ﾓｰﾄﾞとして登録されている。　 / " + vbCrLf
                                                Exit For
                                            End If
                                        End If
                                    End If

                                Next

                                ' V1.32 2018.02.08 mod STRT
                                If ChkRsl = 1 Then
                                    ' ChMode now holds column 4 of the last matching row. For a
                                    ' "T" (listed values) check, SetAChk sets ErrRC to 1 on any
                                    ' equal value, so an ErrRC still at 0 after the scan means no
                                    ' listed value matched.
                                    If ChMode = "T" Then
                                        If ErrRC = 0 Then
                                            ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + SASetA + "）が設定範囲テーブルに見つからなかった。 / " + vbCrLf
                                        End If
                                    End If


                                Else
                                    ' ChkRsl 0 means no "S" row, and no "M" row for this mode,
                                    ' covers the variable.
                                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値が設定範囲テーブルに存在しない。 / " + vbCrLf
                                End If
                                MstEr = MstEr + ErrTXT
                                'V1.32 2018.02.08 End
                            End If

                        End If

                    Next

                End If
                '-->

                If DeDS1(CntI) = "" Or InStr(1, "YN", DeDS1(CntI)) = 0 Then
                    ' Reached for an empty END value, which needs its own test because InStr finds
                    ' an empty string at position 1, or for a value not found in "YN".
                    MstEr = MstEr + ("ENDが、Y/N に設定されていない。 Mpt=" & DeDS1(CntI) & " / ")
                End If

                If MstEr <> "" Then
                    ' The # placeholders print the sub No. without leading zeros, e.g. 12 gives
                    ' the prefix "サブ（12）:".
                    RecvText.Text = RecvText.Text + "【RCV-RRD】：" + Format(SCMode, "サブ（###）:") + MstEr
                    scrolltext(RecvText)
                    LCnt = LCnt + 1
                End If

                MstEr = ""
            Next DeDS1
            ' LCnt counts the rows that printed messages; zero means every row passed.
            If LCnt = 0 Then
                RecvText.Text = RecvText.Text + "【RCV-RRD】：チェックＯＫ！" + vbCrLf
                scrolltext(RecvText)
            End If
        Else
            ' Without both tables there is nothing to check but what is not loaded.
            RecvText.Text = RecvText.Text + "【RCV-RRD】：" + MstEr + vbCrLf
        End If

        '****************************************************
        '***  マスターチェック処理を行う(End)         ***
        '****************************************************

    End Sub

    ''' <summary>
    ''' Parses Value (the row's setting) and SASetA (the set-area value) by attribute ATR, into
    ''' numbers (VType 1) or text (VType 0 and 2). It then applies check kind SAHKB: "T" sets ErrRC
    ''' to 1 when the two are equal, and "H" appends to ErrTXT when Value is below (SANo 1) or above
    ''' (SANo 2) the bound. Among the ByRef parameters, only ErrTXT and ErrRC are written.
    ''' </summary>
    Private Sub SetAChk( _
                        ByRef Value As String, _
                        ByRef SAHensu As String, _
                        ByRef SAHKB As String, _
                        ByRef SANo As Integer, _
                        ByRef SASetA As String, _
                        ByRef Len As Integer, _
                        ByRef Ssu As Integer, _
                        ByRef ATR As String, _
                        ByRef ErrTXT As String, _
                        ByRef ErrRC As Integer)


        ' 範囲/基準値  V1.32 2018.02.08 ErrRC add

        Dim NNValue As String = "" ' 登録値  文字用
        Dim NNNValue As Double = 0 ' 登録値　数値用
        Dim HNNValue As String = ""
        Dim HNNNValue As Double = 0 ' 範囲/基準値
        Dim VType As Integer = 0   ' 種類を判定（０：文字、１：整数、２：小数点、３：比較値算出)
        Dim SLen As Integer = 0
        Dim HLen As Integer = 0

        SLen = LenB(Value)      ' 値の長さを求める
        HLen = LenB(SASetA)     ' 範囲の長さを求める

        ' An ATR not listed below leaves VType 0 and both texts empty, so a "T" check counts it as
        ' equal.
        Select Case ATR         ' 属性判定

            Case "A", "O", "W", "F", "R"   ' 英数字、英数字（変数）、視聴（変数）、表示値（変数）、連数値(変数)

                ' Text attributes compare the value as given; only the range side is trimmed.
                NNValue = MidB(Value, 1, SLen)
                HNNValue = Trim(MidB(SASetA, 1, HLen))
                VType = 0

            Case "I" ' 整数値

                VType = 1
                ' Both sides are parsed as whole numbers with no decimal scaling.
                NNNValue = Convert.ToInt32(Value)
                HNNNValue = Convert.ToInt32(SASetA)

            Case "S"  ' 少数値

                VType = 1
                Try
                    ' A leading ":" is skipped and the last two positions are dropped from each
                    ' side. Only the range side is divided by 10^Ssu: with Ssu 2, range digits
                    ' 1250 compare as 12.5, while the setting's digits are taken as they are.
                    If MidB(Value, 1, 1) = ":" Then
                        NNNValue = Convert.ToDouble(MidB(Value, 2, SLen - 3))
                    Else
                        NNNValue = Convert.ToDouble(MidB(Value, 1, SLen - 2))
                    End If

                    If MidB(SASetA, 1, 1) = ":" Then
                        HNNNValue = Convert.ToDouble(MidB(SASetA, 2, HLen - 3)) / (10 ^ Ssu)
                    Else
                        HNNNValue = Convert.ToDouble(MidB(SASetA, 1, HLen - 2)) / (10 ^ Ssu)
                    End If
                Catch ex As Exception
                    ' A value that is no number can be neither found nor compared.
                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + Value + "）か設定範囲(" + SASetA + ")が数値でない。 / " + vbCrLf
                    Exit Sub
                End Try

            Case "N"

                VType = 1
                Try
                    ' Handled like "S" but without the leading-":" case.
                    NNNValue = Convert.ToDouble(MidB(Value, 1, SLen - 2))
                    HNNNValue = Convert.ToDouble(MidB(SASetA, 1, HLen - 2)) / (10 ^ Ssu)
                Catch ex As Exception
                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + Value + "）か設定範囲(" + SASetA + ")が数値でない。 / " + vbCrLf
                    Exit Sub
                End Try

            Case "T"

                ' Positions 1-2, 4-5 and 7-8 are joined, dropping the separators at 3 and 6, so
                ' HH:MM:SS becomes six digits HHMMSS. The range side is only trimmed, so it must
                ' already be in that form for the two to compare.
                NNValue = MidB(Value, 1, 2) + MidB(Value, 4, 2) + MidB(Value, 7, 2)
                HNNValue = Trim(MidB(SASetA, 1, HLen))
                VType = 2

            Case "M"

                ' A value with a separator at position 5 becomes six digits from positions 1-4 and
                ' 6-7.
                NNValue = MidB(Value, 1, 4) + MidB(Value, 6, 2)
                HNNValue = Trim(MidB(SASetA, 1, HLen))
                VType = 2

            Case "D"

                ' A value with separators at positions 5 and 8 becomes eight digits.
                NNValue = MidB(Value, 1, 4) + MidB(Value, 6, 2) + MidB(Value, 9, 2)
                HNNValue = Trim(MidB(SASetA, 1, HLen))
                VType = 2

        End Select
        ' Equal values set ErrRC to 1 and leave at once; unequal values do nothing here, so the
        ' caller decides after seeing every listed row.
        Select Case SAHKB
            Case "T"
                If VType = 1 Then
                    If NNNValue <> HNNNValue Then

                    Else
                        ErrRC = 1
                        Exit Sub
                    End If

                Else
                    If NNValue <> HNNValue Then

                    Else
                        ErrRC = 1
                        Exit Sub
                    End If
                End If
            Case "H"
                ' Only VType 1 and 2 are tested, so text attributes (VType 0) pass an "H" check
                ' untested; SANo 3 tests nothing.
                Select Case VType
                    Case 1
                        Select Case SANo

                            Case 1
                                If NNNValue < HNNNValue Then
                                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + CStr(NNNValue) + "）が設定範囲(" + CStr(HNNNValue) + ")より小さい。 / " + vbCrLf
                                End If
                            Case 2
                                If NNNValue > HNNNValue Then
                                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + CStr(NNNValue) + "）が設定範囲(" + CStr(HNNNValue) + ")より大きい。 / " + vbCrLf
                                End If
                            Case 3


                        End Select

                    Case 2
                        Select Case SANo

                            Case 1
                                ' VType 2 compares as strings; for digit strings of equal length
                                ' this matches numeric order, e.g. "093000" < "120000".
                                If NNValue < HNNValue Then
                                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + NNValue + "）が設定範囲(" + HNNValue + ")より小さい。 / " + vbCrLf
                                End If
                            Case 2
                                If NNValue > HNNValue Then
                                    ErrTXT = ErrTXT + "変数（" + SAHensu + "）の設定値（" + NNValue + "）が設定範囲(" + HNNValue + ")より大きい。 / " + vbCrLf
                                End If
                            Case 3
                        End Select

                    Case 3

                        ErrTXT = ErrTXT + "変数（" + SAHensu + "）の属性（" + ATR + "）なのに、数値型のが設定範囲(" + SAHKB + ")が設定されている。 / " + vbCrLf


                End Select

            ' "N" and "Z" check nothing and leave ErrRC as it was.
            Case "N"

            Case "Z"

        End Select

    End Sub


    ''' <summary>
    ''' Writes DVal to DVal2 as a field of DLen positions, chosen by attribute DATR; "---" gives
    ''' DLen spaces for every attribute except "I". "T", "M" and "D" values that are too long, and
    ''' any attribute not listed, leave DVal2 as the caller passed it.
    ''' </summary>
    Private Sub EDTstr(ByRef DVal2 As String, _
                       ByVal DVal As String, _
                       ByVal DLen As Integer, _
                       ByVal DSsu As Integer, _
                       ByVal DATR As String)

        Dim DNN As String = ""
        Dim NNNValue As Double = 0 ' 登録値　数値用
        Dim TempVal As String = ""
        Dim SLen As Integer = 0
        Dim HLen As Integer = 0

        SLen = LenB(DVal)      ' 値の長さを求める

        Select Case DATR         ' 属性判定

            Case "A", "O", "W", "F", "R"   ' 英数字、英数字（変数）、視聴（変数）、表示値（変数）、連数値(変数)

                If DVal = "---" Then
                    DVal2 = Space(DLen)
                Else
                    ' Pads with spaces and then cuts to DLen, so shorter text is right-padded and
                    ' longer text truncated.
                    DVal2 = MidB(DVal + Space(DLen), 1, DLen)
                End If

            Case "I" ' 整数値

                NNNValue = Convert.ToInt32(DVal)
                TempVal = NNNValue.ToString()
                HLen = LenB(TempVal)
                ' Trace with DVal "007" (SLen 3): the number 7 gives TempVal "7" and HLen 1. The
                ' 11-position string "00000000007", sliced from 11+1-3 = 9 for 3 positions, gives
                ' "007", restoring the input's width with zeros. PadLeft then right-aligns it,
                ' e.g. DLen 5 gives "  007".
                DVal2 = MidB("0000000000" + TempVal, 11 + HLen - SLen, SLen).PadLeft(DLen)

            Case "S"  ' 少数値
                If DVal = "---" Then
                    DVal2 = Space(DLen)
                    Exit Sub
                Else
                    ' Fewer than three positions can't hold digits plus the two-position suffix,
                    ' so the result is spaces.
                    If SLen < 3 Then
                        DVal2 = Space(DLen)
                        Exit Sub
                    End If
                End If
                If MidB(DVal, 1, 1) = ":" Then
                    NNNValue = Convert.ToDouble(MidB(DVal, 2, SLen - 3))
                Else
                    NNNValue = Convert.ToDouble(MidB(DVal, 1, SLen - 2))
                End If
                If DSsu > 0 Then
                    NNNValue = NNNValue * (10 ^ DSsu)
                End If
                ' The last two positions are kept unchanged as a suffix after the digits.
                DNN = MidB(DVal, SLen - 1, 2)
                TempVal = "0000000000" + Math.Abs(NNNValue).ToString()
                HLen = LenB(TempVal)

                If NNNValue >= 0 Then
                    ' The result is the sign, then the last DLen-3 positions of the zero-padded
                    ' absolute value, then the suffix: DLen positions in all. For example, DVal
                    ' "42ab" with DSsu 1 and DLen 8: 42 becomes 420, TempVal has 13 positions, and
                    ' the slice from 9 for 5 positions is "00420", giving "+00420ab".
                    DVal2 = "+" + MidB(TempVal, HLen - DLen + 4, DLen - 3) + DNN
                Else

                    DVal2 = "-" + MidB(TempVal, HLen - DLen + 4, DLen - 3) + DNN
                End If

            Case "N"

                If DVal = "---" Then
                    DVal2 = Space(DLen)
                    Exit Sub
                Else
                    If SLen < 3 Then
                        DVal2 = Space(DLen)
                        Exit Sub
                    End If
                End If
                NNNValue = Convert.ToDouble(MidB(DVal, 1, SLen - 2))
                If DSsu > 0 Then
                    NNNValue = NNNValue * (10 ^ DSsu)
                End If
                DNN = MidB(DVal, SLen - 1, 2)
                TempVal = "0000000000" + Math.Abs(NNNValue).ToString()
                HLen = LenB(TempVal)
                ' Same as "S" but with no sign, so the digits take DLen-2 positions.
                DVal2 = MidB(TempVal, HLen - DLen + 3, DLen - 2) + DNN

            Case "T"

                If DVal = "---" Then
                    DVal2 = Space(DLen)
                    Exit Sub
                Else
                    If SLen > 8 Then
                        Exit Sub
                    End If
                End If
                ' Left-pads with zeros to 8 positions, so the 7-position "1:23:45" becomes
                ' "01:23:45" and then "012345" on the next line.
                DVal = Mid("00000000" + DVal, SLen + 1, 8)
                DVal2 = MidB(DVal, 1, 2) + MidB(DVal, 4, 2) + MidB(DVal, 7, 2)

            Case "M"

                If DVal = "---" Then
                    DVal2 = Space(DLen)
                    Exit Sub
                Else
                    If SLen > 7 Then
                        Exit Sub
                    End If
                End If
                ' Pads to 7 positions and keeps positions 1-4 and 6-7.
                DVal = Mid("0000000" + DVal, SLen + 1, 7)
                DVal2 = MidB(DVal, 1, 4) + MidB(DVal, 6, 2)

            Case "D"

                If DVal = "---" Then
                    DVal2 = Space(DLen)
                Else
                    ' Pads to 10 positions and keeps positions 1-4, 6-7 and 9-10; a longer value
                    ' leaves DVal2 unchanged.
                    If SLen <= 10 Then
                        DVal = Mid("0000000000" + DVal, SLen + 1, 10)
                        DVal2 = MidB(DVal, 1, 4) + MidB(DVal, 6, 2) + MidB(DVal, 9, 2)
                    End If
                End If

        End Select

    End Sub

    Private Sub V2JEHCTest2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim fLen As Integer
        Dim fHei As Integer
        Dim fW As Integer
        Dim fH As Integer

        ' フォームの現在の幅、高さを保存
        fLen = Me.Width
        fHei = Me.Height

        '現在のフォーム幅、高さと初期値の差を求める（エラーだったら小さい方をゼロにする）
        ' The numbers below are those of the 6x12 design font; fx and fy scale them to the form's
        ' font, as AutoScaleMode Font scaled the controls.
        Dim fx As Single = Me.CurrentAutoScaleDimensions.Width / 6
        Dim fy As Single = Me.CurrentAutoScaleDimensions.Height / 12
        ' fW is the width beyond the scaled design width of 1023, or zero when the form is
        ' narrower. The left and right grid columns each get half of it and RecvText gets all of
        ' it. At fx 1 and width 1223, fW is 200: Panel2 moves to x 605, each grid widens to 594
        ' and RecvText to 1074.
        If fLen < 1023 * fx Then
            fW = 0
        Else
            fW = fLen - 1023 * fx
        End If
        ' fH is zero below the scaled height of 400 and otherwise the height less 700 (scaled);
        ' half of it moves the lower panels and grids down and lengthens every grid.
        If fHei < 400 * fy Then
            fH = 0
        Else
            fH = fHei - 700 * fy
        End If

        '変更対象レイアウト調整
        Panel2.Location = New Point(CInt(505 * fx + fW / 2), CInt(210 * fy))
        Panel3.Location = New Point(CInt(6 * fx), CInt(432 * fy + fH / 2))
        Panel4.Location = New Point(CInt(505 * fx + fW / 2), CInt(432 * fy + fH / 2))

        RCPDFMTGrid.Location = New Point(CInt(506 * fx + fW / 2), CInt(233 * fy))
        RCPIGrid.Location = New Point(CInt(6 * fx), CInt(456 * fy + fH / 2))
        RCPDGrid.Location = New Point(CInt(506 * fx + fW / 2), CInt(456 * fy + fH / 2))

        '変更対象サイズ変更
        RCPIFMTGrid.Height = CInt(194 * fy + fH / 2)
        RCPDFMTGrid.Height = CInt(194 * fy + fH / 2)
        RCPIGrid.Height = CInt(197 * fy + fH / 2)
        RCPDGrid.Height = CInt(197 * fy + fH / 2)

        RecvText.Width = 874 * fx + fW
        RCPIFMTGrid.Width = CInt(494 * fx + fW / 2)
        RCPDFMTGrid.Width = CInt(494 * fx + fW / 2)
        RCPIGrid.Width = CInt(494 * fx + fW / 2)
        RCPDGrid.Width = CInt(494 * fx + fW / 2)

    End Sub

    Private Sub CmdHelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp1.Click

        'ヘルプ
        Dim Hform As New V2JEHCTestHelp("RFRI")
        Hform.Owner = Me
        Hform.ShowDialog()

    End Sub

    Private Sub CmdHelp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp2.Click

        'ヘルプ
        Dim Hform As New V2JEHCTestHelp("RFRD")
        Hform.Owner = Me
        Hform.ShowDialog()

    End Sub

    Private Sub CmdHelp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp3.Click

        'ヘルプ
        Dim Hform As New V2JEHCTestHelp("RRI")
        Hform.Owner = Me
        Hform.ShowDialog()

    End Sub

    Private Sub CmdHelp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHelp4.Click

        'ヘルプ
        Dim Hform As New V2JEHCTestHelp("RRD")
        Hform.Owner = Me
        Hform.ShowDialog()

    End Sub

End Class
End Namespace
