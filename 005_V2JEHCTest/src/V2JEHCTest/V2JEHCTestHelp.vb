' Shows a help screen for one check type, chosen by a key string passed to the constructor. The
' constructor picks the content. The "HP1" key shows the picture and clears the text. Every other
' listed key hides the picture and fills HelpText with a numbered list of the checks run for that
' format or data set. The content is fixed for the life of the instance, so showing a different
' topic needs a new instance. The only other behaviour is focusing the return button on load and
' closing when it is clicked.
Option Explicit On

Namespace V2JEHCTest
Public Class V2JEHCTestHelp

    ''' <summary>
    ''' HelpNBR is matched against the fixed keys below. A key that matches no Case runs no branch,
    ''' so neither PictureBox1's visibility nor HelpText is changed here and both keep their values
    ''' from InitializeComponent. The call to InitializeComponent must come first, because the
    ''' controls assigned below are created by it.
    ''' </summary>
    Public Sub New(ByVal HelpNBR As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加してください。
        Select Case HelpNBR
            ' This is the only branch that makes PictureBox1 visible. It empties HelpText so that
            ' only the picture carries the help for this key.
            Case "HP1"
                PictureBox1.Visible = True
                HelpText.Text = ""

            ' The lines are joined with vbCrLf so that each check sits on its own line. The maker
            ' code list in the first two lines is repeated word for word in the RFS, RE, RFRI and
            ' RFRD texts. A change to the list has to be made in each of those five places.
            Case "RFD"
                PictureBox1.Visible = False
                HelpText.Text = "測定フォーマット(RFD)のチェック" & vbCrLf & _
                                 "①メーカーチェック：'AG AH CC CK DK FD FJ FK HA HD HZ MT'" & vbCrLf & _
                                 "                    'MZ NC NK NS NW PS SA SF SW TN WS ZZ'" & vbCrLf & _
                                 "②機器分類のブランクチェック" & vbCrLf & _
                                 "③識別のブランクチェック" & vbCrLf & _
                                 "④サブのブランクチェック" & vbCrLf & _
                                 "⑤変数のブランクチェック" & vbCrLf & _
                                 "⑥開始位置のチェック：前行の開始+長さが、開始になっているかのチェック" & vbCrLf & _
                                 "⑦属性＝'Ａ,O'の場合、小数＝０、チェック" & vbCrLf & _
                                 "⑧画属＝4(警報データ)の場合、長さ=４、小数)＝０、属性＝Ａチェック" & vbCrLf & _
                                 "⑨タイマーチェック：属性＝T(ﾀｲﾏｰ)の場合、長さ=６、小数＝０チェック" & vbCrLf & _
                                 "⑩ｽｲｯﾁチェック：属性＝R(ｽｲｯﾁ)の場合、長さ=１、小数＝０チェック" & vbCrLf & _
                                 "⑪日付チェック：属性＝D(日付)の場合、長さ=８、小数＝０チェック" & vbCrLf & _
                                 "⑫属性の項目チェック：属性が'T,M,A,O,W,S,N,R,D,F,I’チェック" & vbCrLf & _
                                 "⑬表示FGが、'Y,N'チェック" & vbCrLf & _
                                 "⑭グラフFGが、'Y,N'チェック" & vbCrLf & _
                                 "⑮略名のブランクチェック" & vbCrLf & _
                                 "⑯正式名称のブランクチェック" & vbCrLf & _
                                 "⑰ENDの項目チェック：表示が'N,Y’チェック" & vbCrLf & _
                                 "⑱サブの連続性チェック"

            ' This list follows the RFD list but inserts a range-information existence check as
            ' item six, which moves every later item down by one. It also adds two items that
            ' compare variables and subs against the measurement data format. The numbers shown to
            ' the user therefore differ from RFD's for the same check.
            Case "RFS"
                PictureBox1.Visible = False
                HelpText.Text = "設定フォーマット(RFS)のチェック" & vbCrLf & _
                                 "①メーカーチェック：'AG AH CC CK DK FD FJ FK HA HD HZ MT'" & vbCrLf & _
                                 "                    'MZ NC NK NS NW PS SA SF SW TN WS ZZ'" & vbCrLf & _
                                 "②機器分類のブランクチェック" & vbCrLf & _
                                 "③識別のブランクチェック" & vbCrLf & _
                                 "④サブのブランクチェック" & vbCrLf & _
                                 "⑤変数のブランクチェック" & vbCrLf & _
                                 "⑥変数の設定範囲情報存在チェック" & vbCrLf & _
                                 "⑦開始位置のチェック：前行の開始+長さが、開始になっているかのチェック" & vbCrLf & _
                                 "⑧属性＝'Ａ,O'の場合、小数＝０、チェック" & vbCrLf & _
                                 "⑨画属＝4(警報データ)の場合、長さ=４、小数)＝０、属性＝Ａチェック" & vbCrLf & _
                                 "⑩タイマーチェック：属性＝T(ﾀｲﾏｰ)の場合、長さ=６、小数＝０チェック" & vbCrLf & _
                                 "⑪ｽｲｯﾁチェック：属性＝R(ｽｲｯﾁ)の場合、長さ=１、小数＝０チェック" & vbCrLf & _
                                 "⑫日付チェック：属性＝D(日付)の場合、長さ=８、小数＝０チェック" & vbCrLf & _
                                 "⑬属性の項目チェック：属性が'T,M,A,O,W,S,N,R,D,F,I’チェック" & vbCrLf & _
                                 "⑭設定LVが、'0,1'チェック" & vbCrLf & _
                                 "⑮略名のブランクチェック" & vbCrLf & _
                                 "⑯正式名称のブランクチェック" & vbCrLf & _
                                 "⑰ENDの項目チェック：表示が'N,Y’チェック" & vbCrLf & _
                                 "⑱測定データーFMTとの変数名/略名/正式名称/長さ/小数/属性チェック" & vbCrLf & _
                                 "⑲連番サブを、測定データーFMTのサブに存在するかチェック" & vbCrLf & _
                                 "⑳サブの連続性チェック"

            ' This is a shorter list than the format checks. After the shared maker and blank
            ' checks, it checks the error field, the short name, a level limited to 0 through 5,
            ' the END flag and sub continuity.
            Case "RE"
                PictureBox1.Visible = False
                HelpText.Text = "エラー情報（RE)のチェック" & vbCrLf & _
                                 "①メーカーチェック：'AG AH CC CK DK FD FJ FK HA HD HZ MT'" & vbCrLf & _
                                 "                    'MZ NC NK NS NW PS SA SF SW TN WS ZZ'" & vbCrLf & _
                                 "②機器分類のブランクチェック" & vbCrLf & _
                                 "③識別のブランクチェック" & vbCrLf & _
                                 "④サブのブランクチェック" & vbCrLf & _
                                 "⑤エラーのブランクチェック" & vbCrLf & _
                                 "⑥略名のブランクのチェック" & vbCrLf & _
                                 "⑦Lvが、'0,1,2,3,4,5'チェック" & vbCrLf & _
                                 "⑧END項目の'Y,N’チェック" & vbCrLf & _
                                 "⑨サブの連続性チェック"

            ' Unlike the other data-set texts, this one has no maker check and starts with the
            ' variable blank check. Its items cover cooking-mode and multi/single key rules, plus
            ' the allowed letters for the key, range and Mtp fields.
            Case "RAS"
                PictureBox1.Visible = False
                HelpText.Text = "設定範囲データー(RAS)のチェック" & vbCrLf & _
                                "①変数のブランクチェック" & vbCrLf & _
                                "②調理モード（C)なのに、調理Mが設定されいる。（000）" & vbCrLf & _
                                 "③調理ﾓｰﾄﾞなのに、No.が設定されていないチェック。" & vbCrLf & _
                                 "④調理ﾓｰﾄﾞなのに、範囲KBが T に設定されていないチェック。" & vbCrLf & _
                                 "⑤マルチキーなのに、調理Mが設定されていないチェック。" & vbCrLf & _
                                 "⑥マルチキーなのに、存在しない調理Mを指定しているチェック。" & vbCrLf & _
                                 "⑦シングルキーなのに、調理Mが設定されているチェック。" & vbCrLf & _
                                 "⑧KEY区分が'M,S'チェック。" & vbCrLf & _
                                 "⑨範囲KBが、'H,T,N,Z' チェック。" & vbCrLf & _
                                 "⑩設定値=ブランクのチェック(範囲KB：N,Z以外）" & vbCrLf & _
                                 "⑪Mtp項目が、'A,S,M,R'チェック" & vbCrLf & _
                                 "⑫END項目が、'N,Y’チェック" & vbCrLf & _
                                 "⑬サブの連続性チェック"

            ' This text shares its first twelve items with the RFD text. It then differs by adding
            ' a display level limited to 0 through 7, a change flag and an RCP category limited to
            ' 0 through 8.
            Case "RFRI"
                PictureBox1.Visible = False
                HelpText.Text = "RCP-インデックス・フォーマット（RFRI）のチェック" & vbCrLf & _
                                 "①メーカーチェック：'AG AH CC CK DK FD FJ FK HA HD HZ MT'" & vbCrLf & _
                                 "                    'MZ NC NK NS NW PS SA SF SW TN WS ZZ'" & vbCrLf & _
                                 "②機器分類のブランクチェック" & vbCrLf & _
                                 "③識別のブランクチェック" & vbCrLf & _
                                 "④サブのブランクチェック" & vbCrLf & _
                                 "⑤変数のブランクチェック" & vbCrLf & _
                                 "⑥開始位置のチェック：前行の開始+長さが、開始になっているかのチェック" & vbCrLf & _
                                 "⑦属性＝'Ａ,O'の場合、小数＝０、チェック" & vbCrLf & _
                                 "⑧画属＝4(警報データ)の場合、長さ=４、小数)＝０、属性＝Ａチェック" & vbCrLf & _
                                 "⑨タイマーチェック：属性＝T(ﾀｲﾏｰ)の場合、長さ=６、小数＝０チェック" & vbCrLf & _
                                 "⑩ｽｲｯﾁチェック：属性＝R(ｽｲｯﾁ)の場合、長さ=１、小数＝０チェック" & vbCrLf & _
                                 "⑪日付チェック：属性＝D(日付)の場合、長さ=８、小数＝０チェック" & vbCrLf & _
                                 "⑫属性の項目チェック：属性が'T,M,A,O,W,S,N,R,D,F,I’チェック" & vbCrLf & _
                                 "⑬表示Lvチェック：Lvが’0,1,2,3,4,5,6,7’チェック" & vbCrLf & _
                                 "⑭変更FGチェック：FGが’Y,N’チェック" & vbCrLf & _
                                 "⑮略名のブランクチェック" & vbCrLf & _
                                 "⑯正式名称のブランクチェック" & vbCrLf & _
                                 "⑰RCPKBチェック：KBが’0,1,2,3,4,5,6,7,8’チェック" & vbCrLf & _
                                 "⑱ENDの項目チェック：表示が'N,Y’チェック" & vbCrLf & _
                                 "⑲サブの連続性チェック"

            ' Items past twenty are written as plain digits, "21" to "23", not as circled numbers.
            ' Any new item added at the end should follow that pattern. Several items compare this
            ' format against the setting format, so the help text must change if those comparisons
            ' do.
            Case "RFRD"
                PictureBox1.Visible = False
                HelpText.Text = "RCP-データー・フォーマット（RFRD）のチェック" & vbCrLf & _
                                "①メーカーチェック：'AG AH CC CK DK FD FJ FK HA HD HZ MT'" & vbCrLf & _
                                "                    'MZ NC NK NS NW PS SA SF SW TN WS ZZ'" & vbCrLf & _
                                "②機器分類のブランクチェック" & vbCrLf & _
                                "③識別のブランクチェック" & vbCrLf & _
                                "④サブのブランクチェック" & vbCrLf & _
                                "⑤変数のブランクチェック" & vbCrLf & _
                                "⑥変数の設定範囲情報存在チェック" & vbCrLf & _
                                "⑦開始位置のチェック：前行の開始+長さが、開始になっているかのチェック" & vbCrLf & _
                                "⑧属性＝'Ａ,O'の場合、小数(i7)＝０、チェック" & vbCrLf & _
                                "⑨画属＝4(警報データ)の場合、長さ=４、小数＝０、属性＝Ａチェック" & vbCrLf & _
                                "⑩タイマーチェック：属性＝T(ﾀｲﾏｰ)の場合、長さ=６、小数＝０チェック" & vbCrLf & _
                                "⑪ｽｲｯﾁチェック：属性＝R(ｽｲｯﾁ)の場合、長さ=１、小数＝０チェック" & vbCrLf & _
                                "⑫日付チェック：属性＝D(日付)の場合、長さ=８、小数＝０チェック" & vbCrLf & _
                                "⑬属性の項目チェック：属性が、'T,M,A,O,W,S,N,R,D,F,I’チェック" & vbCrLf & _
                                "⑭連動サブのブランクチェック" & vbCrLf & _
                                "⑮連携ｻﾌﾞNo.が設定Formatに存在するかチェック" & vbCrLf & _
                                "⑯ｻﾌﾞNo.を設定Formatと比較チェック" & vbCrLf & _
                                "⑰変数名を設定Formatと比較チェック" & vbCrLf & _
                                "⑱長さ・小数・属性　を設定Formatと比較チェック" & vbCrLf & _
                                "⑲設定Lvチェック：設定Lvが、’Y,N’チェック" & vbCrLf & _
                                "⑳略名(i11)=ブランクのチェック" & vbCrLf & _
                                "21正式名称 = ブランクのチェック" & vbCrLf & _
                                "22ENDの項目の'N,Y’チェック" & vbCrLf & _
                                "23サブの連続性チェック"

            ' This is one of only two texts, with RRD, that has no maker or format-field checks.
            ' It checks sub number continuity, Next number targets, and the Y/N and letter-code
            ' flags of the RCP index.
            Case "RRI"
                PictureBox1.Visible = False
                HelpText.Text = "RCP-インデックス（RRI）のチェック" & vbCrLf & _
                                "①サブNo.の連続性テスト" & vbCrLf & _
                                "②NextNo.のサブNo.存在チェック" & vbCrLf & _
                                "③登録FGの 'Y,N’チェック" & vbCrLf & _
                                "④登録FG='Y'時に、RCPデーターの存在チェック" & vbCrLf & _
                                "⑤開始区分の'Y/N'チェック" & vbCrLf & _
                                "⑥Mpt　 の'S,A,M'チェック" & vbCrLf & _
                                "⑦検査KBの'F,N'　チェック" & vbCrLf & _
                                "⑧END   の'Y,N'　チェック"

            ' These checks cross-reference other data sets. The RCP data is checked against the
            ' RRI index and the RAS setting ranges, including duplicate cooking-mode keys and
            ' value ranges for the H and T range kinds.
            Case "RRD"
                PictureBox1.Visible = False
                HelpText.Text = "RCP-データー（RRD）のチェック" & vbCrLf & _
                                "①サブNo.のインデックス（RRI）存在チェック" & vbCrLf & _
                                "②inf:調理モードの設定範囲(RAS)存在チェック" & vbCrLf & _
                                "③調理モード(Key)の重複項目、存在チェック" & vbCrLf & _
                                "④各項目の設定値の範囲チェック（H,T)" & vbCrLf & _
                                "⑤各項目の設定範囲(RAS)存在チェック" & vbCrLf & _
                                "⑥検査KBの'F,N'　チェック" & vbCrLf & _
                                "⑦END   の'Y,N'　チェック"
        End Select

    End Sub
    ''' <summary>
    ''' This closes the help screen when the return button is clicked. No result is handed back to
    ''' the caller.
    ''' </summary>
    Private Sub CmdRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRet.Click

        Me.Close()
    End Sub

    Private Sub V2JEHCTestHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting ActiveControl during Load gives CmdRet the focus when the screen first appears.
        ' A keyboard press that activates the focused button will then close the screen without a
        ' mouse click.
        Me.ActiveControl = CmdRet
    End Sub

End Class
End Namespace
