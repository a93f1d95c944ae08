' Helpers that size grid rows to their font, turn short codes into display text, prefix an
' outgoing value with its drive-mode code, and measure or slice text by Shift_JIS bytes. The
' functions share no state and do not call one another, so each can be used alone. Lookups compare
' whole codes exactly, trailing spaces included. They differ on an unknown code: some return a
' fixed default, some echo the input, and the send builders return a marker.
Namespace V2JEHCTest
Module Module1
    ''' <summary>
    ''' Where a grid font's line is taller than the designer's rows (Mono substitutes a taller font
    ''' for MS UI Gothic), a cell whose text does not fit is painted empty; rows and headers are made
    ''' a line of text plus the cell borders high.
    ''' </summary>
    Public Sub FitGridRows(ByVal ParamArray grids() As DataGridView)
        For Each grid As DataGridView In grids
            ' The 4 pixels are the cell borders and padding on top of one measured line. For
            ' example, a 16-pixel line gives 20. Math.Max only ever raises the height, so a
            ' designer height that is already large enough is kept.
            grid.RowTemplate.Height = Math.Max(grid.RowTemplate.Height, TextRenderer.MeasureText("漢", grid.RowTemplate.DefaultCellStyle.Font).Height + 4)
            grid.ColumnHeadersHeight = Math.Max(grid.ColumnHeadersHeight, TextRenderer.MeasureText("漢", grid.ColumnHeadersDefaultCellStyle.Font).Height + 4)
        Next
    End Sub
    Public Function KColorSelect(ByVal s As String) As String
        ' Only the first two characters decide the colour, so any longer code with a listed prefix
        ' matches. A string shorter than two characters is compared whole.
        Dim selectText As String = Left(s, 2)
        Select Case selectText
            Case "41"
                Return "Red"
            Case "56"
                Return "Blue"
            Case "44"
                Return "Green"
            Case "47"
                Return "Orange"
            Case "46"
                Return "Pink"
            ' Any prefix not listed falls back to black rather than to an empty value.
            Case Else
                Return "Black"
        End Select
    End Function
    Public Function MakerSelect(ByVal s As String) As String
        ' Each key is two letters plus a trailing space, so a code without the space matches
        ' nothing.
        Select Case s
            Case "AG "
                Return "アイギ"
            Case "AH "
                Return "AiHO"
            Case "CC "
                Return "中部コーポレーション"
            Case "CK "
                Return "コメットカトウ"
            Case "DK "
                Return "ダイキン"
            Case "FD "
                Return "富士電機"
            Case "FJ "
                Return "フジマック"
            Case "FK "
                Return "福島工業"
            Case "HA "
                Return "日立"
            Case "HD "
                Return "ハイデック"
            Case "HZ "
                Return "ホシザキ"
            Case "MT "
                Return "メトロ電気工業"
            Case "MZ "
                Return "マルゼン"
            Case "NK "
                Return "中西製作所"
            Case "NW "
                Return "ニチワ電機"
            Case "NC "
                Return "日本調理機"
            Case "PS "
                Return "パナソニック"
            Case "SA "
                Return "三洋電機"
            Case "SF "
                Return "ソフテック"
            Case "SW "
                Return "三和厨理"
            Case "TN "
                Return "タニコー"
            Case "WS "
                Return "ワシオ厨理工業"
            Case "ZZ "
                Return "その他"
            ' An unknown maker code gives an empty string, not the code itself.
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' The z argument chooses how the digit string s is cut up. The caller must supply at least 6
    ''' characters for T and M and 8 for D; a shorter s makes Substring throw.
    ''' </summary>
    Public Function TimerSelect(ByVal z As String, ByVal s As String) As String
        Select Case z
            Case "T"
                ' For example, "123456" becomes "12:34:56".
                Return s.Substring(0, 2) & ":" & s.Substring(2, 2) & ":" & s.Substring(4, 2)
            Case "M"
                ' For example, "123456" becomes "1234:56".
                Return s.Substring(0, 4) & ":" & s.Substring(4, 2)
            Case "D"
                ' For example, "12345678" becomes "1234/56/78".
                Return s.Substring(0, 4) & "/" & s.Substring(4, 2) & "/" & s.Substring(6, 2)
            Case Else
                ' An unrecognised selector returns Nothing, so callers must handle a missing
                ' result.
                Return Nothing
        End Select
    End Function
    Public Function TypeSelect(ByVal s As String) As String
        Select Case s
            Case "F "
                Return "冷凍庫"
            Case "R "
                Return "冷蔵庫"
            Case "H1"
                Return "熱機器"
            Case "H2"
                Return "高温熱機器"
            Case "E "
                Return "その他"
            Case "X "
                Return "消毒"
            Case "W "
                Return "洗浄"
            Case Else
                ' Unlike MakerSelect, an unknown code is shown as it came in rather than blanked.
                Return s
        End Select
    End Function
    Public Function ElseSelect(ByVal s As String) As String
        Select Case s
            Case "RUN"
                Return "運転中"
            Case "STOP"
                Return "停止中"
            Case "COOL"
                Return "冷却運転"
            Case "DEF"
                Return "除霜運転"
            Case "OPEN"
                Return "開"
            Case "CLOSE"
                Return "閉"
            Case "WIND1"
                Return "風量1"
            Case "WIND2"
                Return "風量2"
            Case "WIND3"
                Return "風量3"
            Case "WIND4"
                Return "風量4"
            Case "WIND5"
                Return "風量5"
            Case "WIND6"
                Return "風量6"
            Case "WIND7"
                Return "風量7"
            Case "WIND8"
                Return "風量8"
            Case "WIND9"
                Return "風量9"
            Case "OZON"
                Return "オゾン出力運転"
            Case "OZOF"
                Return "オゾン停止" 'オゾン停止
            Case Else
                ' Unlisted states, including wind levels outside 1 to 9, pass through unchanged.
                Return s
        End Select
    End Function

    Public Function sendset(ByVal DriveMode As String, ByVal s As String) As String
        ' DriveMode must match a six-character code padded with spaces. Each matching branch
        ' returns that code followed by s; for example, "RK    " with "01" gives "RK    01".
        If DriveMode = "RK    " Then
            Return "RK    " + s
        ElseIf DriveMode = "RK2   " Then
            Return "RK2   " + s
        ElseIf DriveMode = "RF    " Then
            Return "RF    " + s
        ElseIf DriveMode = "RD    " Then
            Return "RD    " + s
        ElseIf DriveMode = "RN    " Then
            Return "RN    " + s
        ElseIf DriveMode = "RE    " Then
            Return "RE    " + s
        ElseIf DriveMode = "RFD   " Then
            Return "RFD   " + s
        ElseIf DriveMode = "RFS   " Then
            Return "RFS   " + s
        ElseIf DriveMode = "RS    " Then
            Return "RS    " + s
        ElseIf DriveMode = "WK    " Then
            Return "WK    " + s
        ElseIf DriveMode = "WK2   " Then
            Return "WK2   " + s
        ElseIf DriveMode = "WS    " Then
            Return "WS    " + s
        ElseIf DriveMode = "RAS   " Then
            Return "RAS   " + s
        ElseIf DriveMode = "RLD   " Then
            Return "RLD   " + s


        Else
            ' An unmatched mode returns only "ETC" and drops s. A code belonging to SendSet2 or
            ' SendSet3 ends up here too.
            Return "ETC"
        End If
    End Function
    Public Function SendSet2(ByVal DriveMode As String, ByVal s As String) As String

        If DriveMode = "RFRI  " Then
            Return "RFRI  " + s
        ElseIf DriveMode = "RFRD  " Then
            Return "RFRD  " + s
        ElseIf DriveMode = "RRI   " Then
            Return "RRI   " + s
        ElseIf DriveMode = "RRD   " Then
            Return "RRD   " + s
        ElseIf DriveMode = "WRI   " Then
            Return "WRI   " + s
        ElseIf DriveMode = "WRD   " Then
            Return "WRD   " + s
        Else
            ' The same "ETC" marker is returned for modes that only sendset or SendSet3 accept.
            Return "ETC"
        End If
    End Function

    Public Function SendSet3(ByVal DriveMode As String, ByVal s As String) As String

        If DriveMode = "RFC   " Then
            Return "RFC   " + s
        ElseIf DriveMode = "RC    " Then
            Return "RC    " + s
        ElseIf DriveMode = "WC    " Then
            Return "WC    " + s
        Else
            ' As in the other two builders, s is discarded when the mode is not one of this group.
            Return "ETC"
        End If
    End Function
    ''' <summary>
    ''' 文字列の一部をバイト数指定で取り出す(バイト数表記はShift_JISに従う)
    ''' </summary>
    ''' <param name="stTarget">取り出す文字列</param>
    ''' <param name="iStart">開始位置のバイト数(1バイトから始まる)</param>
    ''' <param name="iByteSize">取り出すバイト数</param>
    ''' <returns>取り出された文字列</returns>
    Public Function MidB(ByVal stTarget As String, ByVal iStart As Integer, _
        ByVal iByteSize As Integer) As String

        'Shift_JIS形式に変換する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding( _
            "Shift_JIS")
        Dim sjisBytes As Byte() = enc.GetBytes(stTarget)

        ' iStart counts from 1, so one is subtracted to get the array offset. Kanji take two
        ' bytes, so in "ab漢" the call MidB(s, 3, 2) returns "漢". A range past the end of the bytes
        ' throws.
        Return enc.GetString(sjisBytes, iStart - 1, iByteSize)
    End Function

    ''' <summary>
    ''' 文字列のバイト数をカウントする。バイト数表記はShift_JISに従う
    ''' </summary>
    ''' <param name="buf">対象の文字列</param>
    ''' <returns>バイト数</returns>
    Public Function LenB(ByVal buf As String) As String
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        ' Two-byte characters count twice, so "ab漢" gives 4 where Len gives 3.
        Return sjisEnc.GetBytes(buf).Length
    End Function

End Module
End Namespace
