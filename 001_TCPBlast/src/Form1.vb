''' <summary>
''' Answers a fixed-width text protocol over TCP with replies taken from built-in tables. Button1
''' starts a listener on port 33334 and Timer1. Each Timer1 tick accepts at most one waiting client,
''' reads its request and looks up the request's first six characters in KS. That index selects the
''' row set in DT, the row cursor in Cnt and the last row in CntMAX. The reply is Shift_JIS text
''' built from the request and one DT row, and some kinds send several rows with a pause of WAT
''' between them. A WK request replaces DT(0)(0), which KisChg shows in the Kis boxes; KisChg also
''' runs at load. Button2 stops the listener and the timer.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' The listener is created with this port, and the Port box shows it. VB runs field
    ''' initializers in declaration order, so this field must stay above objTcpListener, or the
    ''' listener would be built with port 0.
    ''' </summary>
    Dim intPortNo As Integer = 33334
    ''' <summary>
    ''' Listens on all local addresses. It is created once with the form and is never blocked on:
    ''' Button1 and Button2 start and stop it, and Timer1 checks Pending before accepting.
    ''' </summary>
    Dim objTcpListener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, _
                                                                                     intPortNo)
  ''' <summary>
  ''' Pause in milliseconds between the rows of a multi-row reply. TextBox3 shows it at load, and
  ''' Button1 replaces it from TextBox3 each time serving starts.
  ''' </summary>
  Dim WAT As Integer = 200

  ''' <summary>
  ''' One row cursor per KS entry, in the same order as KS. Entries 1, 2 and 4 are reset for every
  ''' request. Entry 3 keeps its value across requests and connections. The others never change, so
  ''' those kinds always send row 0.
  ''' </summary>
  Dim Cnt() As Integer = {0, 0, 0, 0, 0, 0, 0, 0}
  ''' <summary>
  ''' Last index of DT(3), which has 74 rows, numbered 0 to 73. When Cnt(3) would reach 74 it goes
  ''' back to 0, so the next RD request gets row 0 again.
  ''' </summary>
  Dim CntDMAX As Integer = 73

  ''' <summary>
  ''' Each request overwrites this with its characters 7 to 10. KisKncBox shows the new value only
  ''' when KisChg runs, which is at load and after a WK request.
  ''' </summary>
  Dim KNC As String = "0001"
  ' 機機Ｎｏ．

  Dim KS() As String = {"RK    ", "RE    ", "RFD   ", "RD    ", "RFS   ", "RS    ", "WK    ", "WS    "}

  ''' <summary>
  ''' Row sets in KS order: 1 row for RK, 15 for RE, 26 for RFD, 74 for RD, 7 for RFS and 1 for RS.
  ''' WK and WS each have one empty row, so their replies add no table text. The row counts must
  ''' match CntMAX and CntDMAX, or DT(IDX)(Cnt(IDX)) goes out of range. DT(0)(0) is the only row
  ''' changed at run time, by WK.
  ''' </summary>
  Dim DT()() As String = { _
    New String() {"FK 5689-1QXF-012SF           1A-00002  "}, _
    New String() { _
      "FK 5689-1BF101Hi  庫内高温警報                            高温警報            2N", _
      "FK 5689-1BF105Lo  庫内低温警報                            低温警報            2N", _
      "FK 5689-1BF109COP 冷凍機異常                              機械異常            1N", _
      "FK 5689-1BF111HP  高圧カット                              高圧ｶｯﾄ             1N", _
      "FK 5689-1BF113FL  フィルターサイン                        ﾌｨﾙﾀｰｻｲﾝ            4N", _
      "FK 5689-1BF115CE  通信エラー                              通信エラー          0N", _
      "FK 5689-1BF116E0  庫内センサー異常                        庫内ｾﾝｻｰ            3N", _
      "FK 5689-1BF117E1  復帰センサー異常                        復帰ｾﾝｻｰ            3N", _
      "FK 5689-1BF118E2  警報センサー異常                        警報ｾﾝｻｰ            3N", _
      "FK 5689-1BF126E10 芯温センサー異常１                      芯温ｾﾝｻｰ1           3N", _
      "FK 5689-1BF127E11 芯温センサー異常２                      芯温ｾﾝｻｰ2           3N", _
      "FK 5689-1BF128E12 芯温センサー異常３                      芯温ｾﾝｻｰ3           3N", _
      "FK 5689-1BF129E13 芯温センサー異常４                      芯温ｾﾝｻｰ4           3N", _
      "FK 5689-1BF132DOR 扉開放警報                              扉解放              3N", _
      "FK 5689-1BF133nFR 冷却能力不足                            冷却不良            2Y"}, _
    New String() { _
      "FK 5689-1BF101C0    0010070SY14庫内温              0101Y#00F庫内ｾﾝｻｰ温度                  N", _
      "FK 5689-1BF102C1    0080070SN  除霜温              0202N    除霜ｾﾝｻｰ温度                  N", _
      "FK 5689-1BF103C2    0150070SN  警報温              0302N    警報ｾﾝｻｰ温度                  N", _
      "FK 5689-1BF104C6    0220070SY15芯温1               0401Y#6F0芯温ｾﾝｻｰ温度1                 N", _
      "FK 5689-1BF105C7    0290070SN  芯温2               0502N#6FF芯温ｾﾝｻｰ温度2                 N", _
      "FK 5689-1BF106C8    0360070SN  芯温3               0602N#6F6芯温ｾﾝｻｰ温度3                 N", _
      "FK 5689-1BF107C9    0430070SN  芯温4               0702N#6F7芯温ｾﾝｻｰ温度4                 N", _
      "FK 5689-1BF108RUN   0500100AY  運転                0801N    運転                          N", _
      "FK 5689-1BF109DEF   0600100AN  除霜                0902N    除霜                          N", _
      "FK 5689-1BF110FRA   0700100AY  運転ﾓｰﾄﾞ            1001N    運転モード                    N", _
      "FK 5689-1BF111DOR   0800100AY  扉                  1101N    扉                            N", _
      "FK 5689-1BF112OZN   0900100AY  オゾン              1201N    オゾン                        N", _
      "FK 5689-1BF113WIN   1000100AY  風量                1301N    風量                          N", _
      "FK 5689-1BF114STA   1100070SN  庫内設定            1503N    庫内設定温度                  N", _
      "FK 5689-1BF115STB   1170070SN  芯温設定            1603N    芯温設定温度                  N", _
      "FK 5689-1BF116Z1    1240070SN  芯温設定2           9902N    芯温設定温度２                N", _
      "FK 5689-1BF117Z2    1310070SN  芯温設定3           9902N    芯温設定温度３                N", _
      "FK 5689-1BF118Z3    1380070SN  芯温設定4           9902N    芯温設定温度４                N", _
      "FK 5689-1BF119MENUNM1450200AY  ﾒﾆｭｰ名              1701N    メニュー名                    N", _
      "FK 5689-1BF120MENU  1650030AY  ﾒﾆｭｰ番号            1801N    メニュー番号                  N", _
      "FK 5689-1BF121STEP  1680030AY  ｽﾃｯﾌﾟ               1901N    ステップ                      N", _
      "FK 5689-1BF122ER1   1710040AY  警報1               2004N    警報1ﾃﾞｰﾀ                     N", _
      "FK 5689-1BF123ER2   1750040AY  警報2               2104N    警報2ﾃﾞｰﾀ                     N", _
      "FK 5689-1BF124ER3   1790040AY  警報3               2204N    警報3ﾃﾞｰﾀ                     N", _
      "FK 5689-1BF125ER4   1830040AY  警報4               2304N    警報4ﾃﾞｰﾀ                     N", _
      "FK 5689-1BF126ENE   1870110NY  消費電力            9902N    消費電力                      Y"}, _
    New String() { _
      "+0012℃              +0013℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001800W ", _
      "+0011℃              +0013℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001801W ", _
      "+0002℃              +0005℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001802W ", _
      "-0003℃              -0002℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001803W ", _
      "-0008℃              -0007℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001804W ", _
      "-0012℃              -0010℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001805W ", _
      "-0015℃              -0013℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001806W ", _
      "-0018℃              -0016℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001807W ", _
      "-0021℃              -0018℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001808W ", _
      "-0023℃              -0021℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001809W ", _
      "-0025℃              -0023℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001810W ", _
      "-0026℃              -0024℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001811W ", _
      "-0028℃              -0026℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001812W ", _
      "-0030℃              -0028℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001813W ", _
      "-0032℃              -0029℃                     RUN                 ショック  CLOSE     OFF       50Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001814W ", _
      "-0033℃              -0030℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001815W ", _
      "-0034℃              -0032℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001816W ", _
      "-0036℃              -0033℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001817W ", _
      "-0036℃              -0034℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001818W ", _
      "-0037℃              -0035℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001819W ", _
      "-0039℃              -0036℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001820W ", _
      "-0040℃              -0037℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001821W ", _
      "-0040℃              -0038℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001822W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001823W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001824W ", _
      "-0041℃              -0040℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001825W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001826W ", _
      "-0040℃              -0038℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001827W ", _
      "-0040℃              -0037℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001828W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000001829W ", _
      "-0040℃              -0040℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0038℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0038℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0039℃                     RUN                 ショック  CLOSE     OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0038℃                     STOP                ショック  OPEN      OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0038℃                     STOP                ショック  OPEN      OFF       40Hz      -0040℃-0030℃                     ジャガイモのサラダ  001001                000008000W ", _
      "-0040℃              -0039℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002000W ", _
      "-0040℃              -0039℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002001W ", _
      "-0037℃              -0038℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002002W ", _
      "-0034℃              -0038℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002003W ", _
      "-0029℃              -0038℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002004W ", _
      "-0025℃              -0037℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002005W ", _
      "-0021℃              -0037℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002006W ", _
      "-0017℃              -0036℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002007W ", _
      "-0013℃              -0035℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002008W ", _
      "-0010℃              -0035℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002009W ", _
      "-0007℃              -0033℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002010W ", _
      "-0004℃              -0032℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002011W ", _
      "-0001℃              -0032℃                     STOP      DEF       霜取中    OPEN      ON        無風                                                                                   000002012W ", _
      "+0001℃              -0030℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002013W ", _
      "+0001℃              -0027℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002014W ", _
      "+0002℃              -0023℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002015W ", _
      "+0003℃              -0020℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002016W ", _
      "+0005℃              -0017℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002017W ", _
      "+0007℃              -0015℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002018W ", _
      "+0008℃              -0012℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002019W ", _
      "+0010℃              -0011℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002020W ", _
      "+0011℃              -0008℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002021W ", _
      "+0010℃              -0006℃                     STOP      DEF       霜取中    OPEN      ON        5Hz                                                                                    000002022W ", _
      "+0005℃              -0002℃                     STOP                ショック  OPEN      OFF       50Hz      -0020℃                                                                      000018012W ", _
      "-0005℃              -0006℃                     RUN                 ショック  OPEN      OFF       50Hz      -0021℃                                                                      000018012W ", _
      "-0012℃              -0012℃                     RUN                 ショック  OPEN      OFF       50Hz      -0022℃                                                                      000018012W ", _
      "-0017℃              -0015℃                     RUN                 ショック  OPEN      OFF       50Hz      -0023℃                                                                      000018012W ", _
      "-0020℃              -0019℃                     RUN                 ショック  OPEN      OFF       50Hz      -0024℃                                                                      000018012W ", _
      "-0021℃              -0021℃                     RUN                 ショック  OPEN      OFF       40Hz      -0025℃                                                                      000018012W ", _
      "-0021℃              -0020℃                     RUN                 ショック  OPEN      OFF       40Hz      -0026℃                                                                      000018012W ", _
      "-0020℃              -0019℃                     RUN                 ショック  OPEN      OFF       40Hz      -0027℃                                                                      000018012W ", _
      "-0020℃              -0018℃                     RUN                 ショック  OPEN      OFF       40Hz      -0028℃                                                                      000018012W ", _
      "-0020℃              -0018℃                     RUN                 ショック  OPEN      OFF       40Hz      -0029℃                                                                      000018012W ", _
      "-0020℃              -0019℃                     RUN                 ショック  OPEN      OFF       40Hz      -0030℃                                                                      000018012W "}, _
    New String() { _
      "FK 5689-1BF101STA   0010070S150庫内                庫内設定温度                  N", _
      "FK 5689-1BF102STB   0080070S160芯温                芯温設定温度                  N", _
      "FK 5689-1BF103TMR   0150070N170タイマー            タイマー                      N", _
      "FK 5689-1BF104FRA   0220100A170運転モード          運転モード                    N", _
      "FK 5689-1BF105WIN   0320010A180風量                風量                          N", _
      "FK 5689-1BF106OZN   0330010R140オゾン              オゾン                        N", _
      "FK 5689-1BF107RUN   0340010R140運転                運転                          Y"}, _
    New String() {"-0025℃       +0040分TIMER     300"}, _
    New String() {""}, _
    New String() {""}}

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    ' TextBox3 must hold a number because the text is converted implicitly; other text leaves
    ' the click without effect. It is read only here, so an edit made while listening takes
    ' effect after the next start.
    If Not IsNumeric(TextBox3.Text) Then Exit Sub
    ' Disabling Button1 while serving prevents a second Start on a listener that is already
    ' running. Button2 becomes the only way back.
    Button1.Enabled = False
    Button2.Enabled = True

    ' The text is converted to Integer implicitly. VB rounds a fractional value to the nearest
    ' even number, so "2.5" gives 2 and "3.5" gives 4.
    WAT = TextBox3.Text
    ' The listener starts before the timer. Pending throws on a listener that has not been
    ' started, so the first tick must not come before Start.
    objTcpListener.Start()
    Timer1.Start()

  End Sub

  ''' <summary>
  ''' Returns the form to its idle state. Start on the next Button1 click reopens the listener.
  ''' </summary>
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Button1.Enabled = True
    Button2.Enabled = False

    ' Stop closes the listening socket, and connections that are waiting but not yet accepted are
    ' dropped. The timer is also stopped so that no later tick calls Pending on the stopped
    ' listener.
    objTcpListener.Stop()
    Timer1.Stop()

  End Sub

  ''' <summary>
  ''' Handles one whole connection inside a single tick: accept, read the request, reply, close. The
  ''' handler runs on the form's thread, so the Sleeps between rows and any MsgBox keep the form
  ''' unresponsive until the exchange ends.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    Dim intCounter As Integer
    ' Each Read takes at most 256 bytes.
    Dim bytReceived(255) As Byte
    ' Stays Nothing until the first Read. This lets the loop tell "nothing received yet" apart
    ' from "received something and the stream is now quiet".
    Dim strReceived As String = Nothing

    Dim sendData() As Byte
    Dim KSM As String
    Dim IDX As Integer
    ' Last row index for each query kind, indexed the same way as KS. RE sends rows 0 to 14 (15
    ' rows), RFD sends 0 to 25, and RFS sends 0 to 6. Kinds with 0 send a single row. Index 3 is
    ' handled separately below.
    Dim CntMAX() As Integer = {0, 14, 25, 0, 6, 0, 0, 0}

    ' Only one client is served per tick. Others wait in the listener's queue for later ticks.
    With objTcpListener

      'クライアントが接続要求中かどうか調べます
      If .Pending() = False Then
        ' Returning here avoids blocking in AcceptTcpClient. The next tick checks again.
        Exit Sub
      End If

      ' Returns at once, because Pending has just reported a waiting connection.
      Dim objTcpClient As System.Net.Sockets.TcpClient = .AcceptTcpClient()
      Dim objNetworkStream As System.Net.Sockets.NetworkStream = objTcpClient.GetStream()

      ' The Catch covers only IOException. Any other exception leaves the tick after Finally
      ' closes the client.
      Try
      ' Reads while bytes are available. Once the stream is empty after at least one Read, the
      ' received text is treated as the complete request and answered. Before the first Read, Poll
      ' waits up to one second for data.
      Do
        If objNetworkStream.DataAvailable = True Then
          'クライアントからデータ受信
          intCounter = objNetworkStream.Read(bytReceived, 0, bytReceived.Length)

          ' The request is decoded with Encoding.Default but replies are encoded as Shift_JIS.
          ' Non-ASCII text comes back unchanged only where the default code page is Shift_JIS.
          strReceived = System.Text.Encoding.Default.GetString(bytReceived, 0, intCounter)
        Else
          If Not (strReceived Is Nothing) Then

            TextBox1.Text = "クライアントから「" & strReceived & "」を受信しました。"
            ' Cleared so that TextBox2 lists only the rows of the current reply.
            TextBox2.Text = ""

            ' KS entries are padded with spaces to six characters. A client must send "RE"
            ' followed by four spaces; a request shorter than six characters cannot match and ends
            ' in the MsgBox branch.
            KSM = Mid(strReceived, 1, 6)
            KNC = Mid(strReceived, 7, 4)
            ' Resetting these cursors makes every RE, RFD or RFS reply start from its first row.
            ' Cnt(3) is left alone, so RD moves forward one row per request.
            Cnt(1) = 0
            Cnt(2) = 0
            Cnt(4) = 0

            ' Needs an exact, case-sensitive match with a KS entry. Any other value returns -1.
            IDX = Array.IndexOf(KS, KSM)

            If IDX >= 0 Then
              ' Sends rows until the cursor reaches CntMAX(IDX). RD leaves after one row through
              ' its own exit below.
              Do
                ' For RK, RS, WK and WS the cursor is always 0, so their only row is sent.
                Dim RT As String = DT(IDX)(Cnt(IDX))

                ' The reply is "A", then bytMid of the request from its second position for
                ' bytLen(strReceived) - 1, then the row. Every row of a multi-row reply carries
                ' the same prefix; only the row text changes.
                Dim sendMSG As String = "A" & bytMid(strReceived, 2, bytLen(strReceived) - 1) & RT

                ' Each log line is the row index, a colon and the reply. For RD the index shown is
                ' the row sent, before the cursor moves on.
                TextBox2.Text = TextBox2.Text & Cnt(IDX) & ":" & sendMSG & vbNewLine

                ' WK's DT row is empty, so the reply ends with the request-derived text. Mid from
                ' position 11 keeps everything after the leading "A" and the nine characters that
                ' follow it. That text becomes the row later RK replies return, and KisChg shows
                ' it.
                If KSM = "WK    " Then
                  DT(0)(0) = Mid(sendMSG, 11)
                  KisChg()
                End If

                ' Each row is encoded and written separately with no line break added. Only the
                ' pause of WAT separates consecutive rows on the stream.
                sendData = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(sendMSG)
                objNetworkStream.Write(sendData, 0, sendData.Length)

                ' RD sends one row per request and then advances the shared cursor. For example,
                ' Cnt(3) = 73 becomes 74, which is more than CntDMAX, so it wraps to 0.
                If IDX = 3 Then
                  Cnt(3) = Cnt(3) + 1
                  If Cnt(3) > CntDMAX Then Cnt(3) = 0
                  Exit Do
                End If

                ' With RE, CntMAX is 14, so rows 0 to 14 go out: 15 writes and 14 pauses.
                ' Single-row kinds compare 0 < 0 and leave after one write.
                If Cnt(IDX) < CntMAX(IDX) Then
                  Cnt(IDX) = Cnt(IDX) + 1
                  ' Sleeps one millisecond more than WAT, so a WAT of 0 still pauses. With the
                  ' default 200 each pause is 201 ms, and RFD's 25 pauses take about 5 seconds.
                  System.Threading.Thread.Sleep(WAT + 1)
                Else
                  Exit Do
                End If
              Loop


            Else
              ' An unknown kind gets no reply. The client's connection stays open until the
              ' message box is dismissed, because Close runs only after that.
              MsgBox("解析不能ﾃﾞｰﾀｰ受信:" & strReceived)
            End If

            ' One request per connection: anything sent after this point is never read, because
            ' the connection closes.
            Exit Do
          ElseIf Not objTcpClient.Client.Poll(1000000, System.Net.Sockets.SelectMode.SelectRead) OrElse objTcpClient.Available = 0 Then
            ' Nothing came within a second, or the client closed without sending: no request.
            Exit Do
          End If
        End If
      Loop
      Catch ex As System.IO.IOException
        ' The client left during the reply; the rows not yet sent are dropped.
      Finally
        ' Runs on every path out of the Try, so each accepted client is closed before the tick
        ' ends.
        objTcpClient.Close()
      End Try

    End With


  End Sub

  ''' <summary>
  ''' Fills the display fields and the Kis boxes before any serving starts.
  ''' </summary>
  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim RT As String = ""
    Dim ix As Integer

    ' Resolves the local host name to get this machine's addresses for display.
    Dim AddressList() As System.Net.IPAddress = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList
    ' Looks at no more than the first seven addresses. If the list is empty the loop body never
    ' runs and RT stays empty.
    For ix = 0 To Math.Min(6, AddressList.Length - 1)
      RT = AddressList(ix).ToString()
      ' Stops at the first address shorter than 16 characters with no colon. This excludes IPv6
      ' forms, since a dotted IPv4 address has at most 15 characters. If none qualifies, RT keeps
      ' the last address examined.
      If Len(RT) < 16 AndAlso InStr(RT, ":") = 0 Then
        Exit For
      End If
    Next

    ' For display only: the listener is bound to every address, whatever this box shows.
    IPadd.Text = RT
    ' Implicit conversion to text. Editing this box does not change the listening port.
    Port.Text = intPortNo

    ' Shows the default pause, which Button1 reads back into WAT.
    TextBox3.Text = WAT
    TextBox1.Text = ""

    ' Sets the same value as the field initializer before KisChg displays it.
    KNC = "0001"
    ' 機機Ｎｏ．


    KisChg()


  End Sub

  ''' <summary>
  ''' Copies KNC and pieces of DT(0)(0) into the Kis boxes. It runs at load and after each WK
  ''' request, so the boxes follow the row that RK replies return.
  ''' </summary>
  Private Sub KisChg()
    KisKncBox.Text = KNC
    ' The start and length pairs (1,3), (4,6), (10,20) and (30,10) cover positions 1 to 39 without
    ' gaps or overlap. This matches the 39 characters of the initial DT(0)(0).
    KisMakerBox.Text = bytMid(DT(0)(0), 1, 3)
    KisClassBox.Text = bytMid(DT(0)(0), 4, 6)
    KisNameBox.Text = bytMid(DT(0)(0), 10, 20)
    KisNumbrBox.Text = bytMid(DT(0)(0), 30, 10)

  End Sub


End Class
