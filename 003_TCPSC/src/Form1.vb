''' <summary>
''' Answers fixed-width text commands over TCP with canned reply records and shows the traffic and a
''' device record on the form. Button1 starts a listener on every local address and a timer; each
''' tick accepts at most one waiting connection, reads one request, looks up its first six
''' characters in KS and writes back the matching rows of DT, each prefixed by "A" and the echoed
''' request. KS, DT, Cnt and CntMax are parallel by index, and Cnt carries the row position between
''' calls, so RD steps through its list one row per request across connections. A WK request
''' replaces the device record in DT(0)(0) and KisChg redraws its fields; Button2 stops the listener
''' and the timer.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Field initializers run in declaration order, so this is set before the listener below is
    ''' built from it; assigning it afterwards would change only what Form1_Load shows in Port, not
    ''' the port listened on.
    ''' </summary>
    Dim intPortNo As Integer = 33334
    ''' <summary>
    ''' Bound to IPAddress.Any, so connections on any local interface are accepted; the one object
    ''' is created with the form, started by Button1 and stopped by Button2.
    ''' </summary>
    Dim objTcpListener As System.Net.Sockets.TcpListener = _
        New System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, intPortNo)
    ''' <summary>
    ''' Overwritten from TextBox3 by Button1 and used only as the pause Sleep(WAT + 1) between
    ''' records of a multi-row reply, not as the timer interval; with the default 50 each pause is
    ''' 51 ms.
    ''' </summary>
    Dim WAT As Integer = 50                '待機ミリ秒
    ''' <summary>
    ''' Row position per command, parallel to KS and DT. Slots 1, 2 and 4 are reset to 0 at each
    ''' request, so those lists always replay from their first row; slot 3 keeps its value between
    ''' requests and connections; the other slots are never changed and stay 0.
    ''' </summary>
    Dim Cnt As Integer() = {0, 0, 0, 0, 0, 0, 0, 0}
    ''' <summary>
    ''' Unit number taken from characters 7 to 10 of the last request; it reaches KisKncBox only
    ''' when KisChg runs, at load and after a WK request.
    ''' </summary>
    Dim KNC As String = "0001"
    ''' <summary>
    ''' Entries are padded to six characters because the handler compares exactly the first six
    ''' characters of the request with them: "RFD   0001" gives Cmd "RFD   " and index 2, while a
    ''' shorter or lowercase command finds no match. The index picks the row list in DT and the
    ''' slots in Cnt and CntMax.
    ''' </summary>
    Dim KS As String() = {"RK    ", "RE    ", "RFD   ", "RD    ", "RFS   ", "RS    ", "WK    ", "WS    "}
    ''' <summary>
    ''' Reply rows, one list per KS entry in the same order. DT(0) holds the single device record
    ''' that WK overwrites and KisChg slices for display; DT(3) is sent one row per request,
    ''' cycling; DT(1), DT(2) and DT(4) are sent whole; DT(5) has one row, and DT(6) and DT(7) hold
    ''' only an empty row, so their reply is the echo alone.
    ''' </summary>
    Dim DT As String()() = {
        New String() {
            "CK 4144  CSV-E10             00001     "},
        New String() {
            "CK 4144  SSC01E01 ｵｰﾌﾞﾝﾊｲリミット作動異常                 Oﾊｲﾘﾐｯﾄ             1N",
            "CK 4144  SSC02E02 ﾎﾞｲﾗｰﾊｲリミット作動異常                 Bﾊｲﾘﾐｯﾄ             1N",
            "CK 4144  SSC03E03 ﾎﾞｲﾗ低水位異常                          低水位              1N",
            "CK 4144  SSC04E04 庫内ﾌｧﾝﾓｰﾀ異常                          ﾌｧﾝﾓｰﾀｰ             1N",
            "CK 4144  SSC05E05 ｵｰﾌﾞﾝｾﾝｻｰ異常                           ｵｰﾌﾞﾝｾﾝｻｰ           2N",
            "CK 4144  SSC06E06 芯温ｾﾝｻｰ異常                            芯温ｾﾝｻｰ            3N",
            "CK 4144  SSC07E07 排蒸気温ｾﾝｻｰ異常                        排蒸S異常           2N",
            "CK 4144  SSC08E08 停電異常                                停電                3N",
            "CK 4144  SSC09E09 ﾎﾞｲﾗｰﾊｲﾘﾐｯﾄｾﾝｻｰ異常                     ﾎﾞｲﾗHｾﾝｻｰ           2N",
            "CK 4144  SSC10E10 ｵｰﾌﾟﾝﾋｰﾀｰﾏｸﾞﾈｯﾄ異常                     OHﾏｸﾞﾈｯﾄ            2N",
            "CK 4144  SSC11E11 ﾎﾞｲﾗｰﾋｰﾀｰﾏｸﾞﾈｯﾄ異常                     BHﾏｸﾞﾈｯﾄ            2N",
            "CK 4144  SSC12E22 排水詰まり異常                          排水詰まり          3N",
            "CK 4144  SSC13E24 設定異常                                設定異常            3N",
            "CK 4144  SSC14E25 給水異常                                給水異常            3N",
            "CK 4144  SSC15E26 ｵｰﾌﾞﾝ昇温異常                           ｵｰﾌﾞﾝ昇温           2N",
            "CK 4144  SSC16E27 ﾎﾞｲﾗｰ昇温異常                           ﾎﾞｲﾗｰ昇温           2N",
            "CK 4144  SSC17E28 ｲﾝﾊﾞｰﾀ異常                              ｲﾝﾊﾞｰﾀ              2N",
            "CK 4144  SSC18E29 軟水器交換時期                          軟水器交換          3N",
            "CK 4144  SSC19E30 給水ｽｲｯﾁ異常                            給水ｽｲｯﾁ            2N",
            "CK 4144  SSC20E31 ｵｰﾌﾟﾝﾏｸﾞﾈｯﾄｽｲｯﾁ寿命                     OMAG寿命            3N",
            "CK 4144  SSC21E32 ﾎﾞｲﾗｰﾏｸﾞﾈｯﾄｽｲｯﾁ寿命                     BMAG寿命            3N",
            "CK 4144  SSC22E33 ｵｰﾌﾟﾝﾎﾞｲﾗｰ元ﾏｸﾞﾈｯﾄSW溶着異常            M溶着異常           2N",
            "CK 4144  SSC23E35 洗剤不足異常                            洗剤                3Y"},
        New String() {
            "CK 4144  SSC01ITP1  0010071SY25庫温1               0101Y#00F庫内温度1                     N",
            "CK 4144  SSC02ITP2  0080071SN  庫温2               0201N#6F0庫内温度2                     N",
            "CK 4144  SSC03CTP1  0150071SY27芯温1               0301Y#6FF芯温1                         N",
            "CK 4144  SSC04CTP2  0220071SN  芯温2               0401N#6F0芯温2                         N",
            "CK 4144  SSC05CTP3  0290071SN  芯温3               0501N#6FF芯温3                         N",
            "CK 4144  SSC06WET   0360071SY30湿度                0601N#6F6湿度                          N",
            "CK 4144  SSC07TIM   0430080OY  D時刻               0701N    ﾃﾞｰﾀｰ時刻                     N",
            "CK 4144  SSC08RUN   0510010RN  運転                0801N    運転                          N",
            "CK 4144  SSC09STMD  0520100OY  停止MD              0901N    停止ﾓｰﾄﾞ                      N",
            "CK 4144  SSC10CKMD  0620100AY  調理MD              1001N    調理ﾓｰﾄﾞ                      N",
            "CK 4144  SSC11WIN   0720100OY  風量                1101N    風量                          N",
            "CK 4144  SSC12DOR1  0820100AY  扉1                 1201N    扉1                           N",
            "CK 4144  SSC13DOR2  0920100AY  扉2                 1301N    扉2                           N",
            "CK 4144  SSC14MENU  1020030AY  ﾒﾆｭｰ                1401N    ﾒﾆｭｰ                          N",
            "CK 4144  SSC15MNAME 1050320OY  ﾒﾆｭｰ名              1501N    ﾒﾆｭｰ名                        N",
            "CK 4144  SSC16STEP  1370020AY  Step                1601N    Step                          N",
            "CK 4144  SSC17TIMER 1390060TY  タイマー            1701N    タイマー                      N",
            "CK 4144  SSC18SW1   1450010RN  余熱                1801N    余熱                          N",
            "CK 4144  SSC19SW2   1460010RN  加湿                1901N    加湿                          N",
            "CK 4144  SSC20SW3   1470010RN  ﾀﾞﾝﾊﾟｰ              2001N    ダンパー                      N",
            "CK 4144  SSC21STEAM 1480050AY  蒸気量              2101N    蒸気量                        N",
            "CK 4144  SSC22SW4   1530010RN  ｸｰﾘﾝｸﾞ              2201N    ｸｰﾘﾝｸﾞ                        N",
            "CK 4144  SSC23SW5   1540010RN  給水                2301N    給水                          N",
            "CK 4144  SSC24SW6   1550010RN  排水                2401N    排水                          N",
            "CK 4144  SSC25ST1   1560071SY  庫設1               2503N    庫内設定1                     N",
            "CK 4144  SSC26ST2   1630071SN  庫設2               2603N    庫内設定2                     N",
            "CK 4144  SSC27SCT1  1700071SY  芯設1               2703N    芯温設定1                     N",
            "CK 4144  SSC28SCT2  1770071SN  芯設2               2803N    芯温設定2                     N",
            "CK 4144  SSC29SCT3  1840071SN  芯設3               2903N    芯温設定3                     N",
            "CK 4144  SSC30SWET  1910071SY  湿度設              3003N    湿度設定                      N",
            "CK 4144  SSC31ER1   1980040AY  警報１              3104N    警報１                        N",
            "CK 4144  SSC32ER2   2020040AY  警報２              3204N    警報２                        N",
            "CK 4144  SSC33ER3   2060040AY  警報３              3304N    警報３                        N",
            "CK 4144  SSC34ER4   2100040AY  警報４              3404N    警報４                        N",
            "CK 4144  SSC35ENE   2140110NY  消費電力            3501N    消費電力                      Y"},
        New String() {
            "+0120℃       +0100℃              +0500％１０３５1                    50Hz      OPEN                                                           000     000                                                          000001000Ｗ",
            "+0130℃       +0101℃              +0500％１０３６1                    50Hz      OPEN                                                           000     000                                                          000001010Ｗ",
            "+0140℃       +0102℃              +0500％１０３７1                    50Hz      OPEN                                                           000     000                                                          000001020Ｗ",
            "+0200℃       +0103℃              +0579％１０３８1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2100℃              +0900％                000001100Ｗ",
            "+0310℃       +0104℃              +0625％１０３９1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2101℃              +0900％                000001300Ｗ",
            "+0420℃       +0105℃              +0671％１０４０1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2102℃              +0900％                000001500Ｗ",
            "+0530℃       +0106℃              +0717％１０４１1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2103℃              +0900％                000001700Ｗ",
            "+0640℃       +0200℃              +0763％１０４２1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2104℃              +0900％                000001900Ｗ",
            "+0750℃       +0294℃              +0809％１０４３1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2105℃              +0900％                000002100Ｗ",
            "+0860℃       +0388℃              +0855％１０４４1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2106℃              +0900％                000002300Ｗ",
            "+0970℃       +0482℃              +0901％１０４５1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％010+2150℃       +2107℃              +0900％                000002500Ｗ",
            "+1080℃       +0576℃              +0898％１０４６1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％010+2150℃       +2108℃              +0900％                000002700Ｗ",
            "+1190℃       +0670℃              +0900％１０４７1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％010+2150℃       +2109℃              +0900％                000002900Ｗ",
            "+1300℃       +0764℃              +0902％１０４８1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2110℃              +0900％                000003100Ｗ",
            "+1410℃       +0858℃              +0905％１０４９1芯温      ｽﾁｰﾑ      50Hz      CLOSE               051ウナギのかば焼き                01      010 90％000+2150℃       +2111℃              +0900％                000003300Ｗ",
            "+1520℃       +0952℃              +0901％１０５０1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2112℃              +0900％                000003500Ｗ",
            "+1630℃       +1046℃              +0898％１０５１1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2113℃              +0900％                000003700Ｗ",
            "+1740℃       +1140℃              +0900％１０５２1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2114℃              +0900％                000003900Ｗ",
            "+1850℃       +1234℃              +0902％１０５３1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2115℃              +0900％                000004100Ｗ",
            "+1960℃       +1328℃              +0905％１０５４1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2116℃              +0900％                000004300Ｗ",
            "+2070℃       +1422℃              +0901％１０５５1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2117℃              +0900％                000004500Ｗ",
            "+2180℃       +1516℃              +0898％１０５６1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2118℃              +0900％                000004700Ｗ",
            "+2190℃       +1610℃              +0900％１０５７1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2119℃              +0900％                000004900Ｗ",
            "+2180℃       +1704℃              +0902％１０５８1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2120℃              +0900％                000005100Ｗ",
            "+2190℃       +1798℃              +0905％１０５９1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2121℃              +0900％                000005300Ｗ",
            "+2180℃       +1892℃              +0901％１１００1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2122℃              +0900％                000005500Ｗ",
            "+2190℃       +1986℃              +0898％１１０１1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2123℃              +0900％                000005700Ｗ",
            "+2180℃       +2080℃              +0900％１１０２1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2124℃              +0900％                000005900Ｗ",
            "+2190℃       +2090℃              +0902％１１０３1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2125℃              +0900％                000006100Ｗ",
            "+2180℃       +2108℃              +0905％１１０４1芯温      CONVI     40Hz      CLOSE               051ウナギのかば焼き                02      010 90％000+2150℃       +2126℃              +0900％                000006300Ｗ",
            "+2000℃       +2110℃              +0600％１１０５0                    無風      OPEN                                                           000     000                                                          000006301Ｗ",
            "+1820℃       +0800℃              +0500％１１０６0                    無風      OPEN                                                           000     000                                                          000006302Ｗ",
            "+1640℃       +0701℃              +0500％１１０７0                    無風      OPEN                                                           000     000                                                          000006303Ｗ",
            "+1460℃       +0602℃              +0500％１１０８0                    無風      OPEN                                                           000     000                                                          000006304Ｗ",
            "+1280℃       +0503℃              +0500％１１０９0                    無風      OPEN                                                           000     000                                                          000006305Ｗ",
            "+1100℃       +0404℃              +0500％１１１０0                    無風      OPEN                                                           000     000                                                          000006306Ｗ",
            "+0920℃       +0405℃              +0500％１１１１0                    無風      OPEN                                                           000     000                                                          000006307Ｗ",
            "+0840℃       +0406℃              +0500％１１１２0                    無風      OPEN                                                           000     000                                                          000006308Ｗ",
            "+0780℃       +0407℃              +0500％１１１３0                    無風      OPEN                                                           000     000                                                          000006309Ｗ",
            "+0740℃       +0408℃              +0500％１１１４0                    無風      OPEN                                                           000     000                                                          000006310Ｗ",
            "+0730℃       +0409℃              +0500％１１１５0                    無風      OPEN                                                           000     000                                                          000006311Ｗ",
            "+0730℃       +0410℃              +0500％１１１６0                    無風      OPEN                                                           000     000                                                          000006312Ｗ",
            "+0750℃       +0411℃              +0550％１１１７1タイマー  ｽﾁｰﾑ      無風      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006350Ｗ",
            "+0860℃       +0502℃              +0600％１１１８1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006400Ｗ",
            "+0970℃       +0593℃              +0650％１１１９1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006450Ｗ",
            "+1080℃       +0684℃              +0700％１１２０1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006500Ｗ",
            "+1190℃       +0805℃              +0705％１１２１1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006550Ｗ",
            "+1300℃       +0926℃              +0701％１１２２1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006600Ｗ",
            "+1410℃       +1047℃              +0702％１１２３1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006650Ｗ",
            "+1520℃       +1168℃              +0700％１１２４1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006700Ｗ",
            "+1630℃       +1289℃              +0705％１１２５1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006750Ｗ",
            "+1740℃       +1410℃              +0701％１１２６1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006800Ｗ",
            "+1850℃       +1531℃              +0702％１１２７1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006850Ｗ",
            "+1960℃       +1652℃              +0700％１１２８1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006900Ｗ",
            "+2070℃       +1773℃              +0705％１１２９1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000006950Ｗ",
            "+2180℃       +1894℃              +0701％１１３０1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007000Ｗ",
            "+2190℃       +2015℃              +0702％１１３１1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007050Ｗ",
            "+2180℃       +2136℃              +0700％１１３２1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007100Ｗ",
            "+2190℃       +2157℃              +0705％１１３３1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007150Ｗ",
            "+2180℃       +2158℃              +0701％１１３４1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007200Ｗ",
            "+2190℃       +2159℃              +0702％１１３５1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007250Ｗ",
            "+2180℃       +2160℃              +0700％１１３６1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007300Ｗ",
            "+2190℃       +2161℃              +0705％１１３７1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007350Ｗ",
            "+2180℃       +2162℃              +0701％１１３８1タイマー  ｽﾁｰﾑ      50Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007400Ｗ",
            "+2000℃       +0800℃              +0702％１１３９1タイマー  ｽﾁｰﾑ      40Hz      CLOSE               022蒸野菜                          01003000010 70％000+2150℃                            +0700％                000007450Ｗ",
            "+1820℃       +0701℃              +0500％１１４０0                    無風      OPEN                                                           000     000                                                          000007451Ｗ",
            "+1640℃       +0602℃              +0500％１１４１0                    無風      OPEN                                                           000     000                                                          000007452Ｗ",
            "+1460℃       +0503℃              +0500％１１４２0                    無風      OPEN                                                           000     000                                                          000007453Ｗ",
            "+1280℃       +0404℃              +0500％１１４３0                    無風      OPEN                                                           000     000                                                          000007454Ｗ",
            "+1100℃       +0405℃              +0500％１１４４0                    無風      OPEN                                                           000     000                                                          000007455Ｗ",
            "+0920℃       +0406℃              +0500％１１４５0                    無風      OPEN                                                           000     000                                                          000007456Ｗ",
            "+0740℃       +0407℃              +0500％１１４６0                    無風      OPEN                                                           000     000                                                          000007457Ｗ"},
        New String() {
            "CK 4144  SSC01SMD   0010100O090動作MD              動作モード                    N",
            "CK 4144  SSC02CMD   0110100O100調理MD              調理モード                    N",
            "CK 4144  SSC03STA   0210071S010庫温                庫内温度                      N",
            "CK 4144  SSC04STB   0280071S030芯温                芯温                          N",
            "CK 4144  SSC05TMR   0350060T170タイマー            タイマー                      N",
            "CK 4144  SSC06WET   0410010R190加湿                加湿                          N",
            "CK 4144  SSC07STM   0420050N210蒸気                蒸気量                        N",
            "CK 4144  SSC08WIN   0470100A110風量                風量                          N",
            "CK 4144  SSC09DMP   0570010R200ダンパー            ダンパー                      N",
            "CK 4144  SSC10MENU  0580030A140メニュー番号        メニュー番号                  N",
            "CK 4144  SSC11RUN   0610010R080運転                運転                          Y"},
        New String() {
            "芯温調理　CONVI     +2200℃+2000℃0000001090％0:OFF     00000"},
        New String() {""},
        New String() {""}
        }


    ''' <summary>
    ''' Starts serving. The listener must be running before the timer fires, because the tick
    ''' handler calls Pending, which throws InvalidOperationException on a listener that has not
    ''' been started.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' CInt would throw on empty or non-numeric text, so such text leaves the click without
        ' effect. Decimal text is rounded to a whole number.
        If Not IsNumeric(TextBox3.Text) Then Exit Sub
        ' The two buttons are toggled together so that only the action matching the current state
        ' can be clicked, and Start is not reached a second time while serving.
        Button1.Enabled = False
        Button2.Enabled = True
        WAT = CInt(TextBox3.Text)
        objTcpListener.Start()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Stops serving in the reverse order of Button1_Click; the timer is stopped too, since a tick
    ''' calling Pending on a stopped listener would throw.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Button1.Enabled = True
        Button2.Enabled = False
        ' Closing the listener drops connections that were queued but not yet accepted by a tick.
        objTcpListener.Stop()
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Handles at most one connection per tick: it accepts a waiting client, gathers its request,
    ''' answers it, and closes the connection in the Finally block whether the reply finished or the
    ''' client left. The one-second Poll and the pauses between records hold the thread running this
    ''' handler for as long as a reply takes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' New Byte(2048) gives the upper bound, so the buffer holds 2049 bytes and a single Read
        ' returns at most that many.
        Dim bytRcvDt As Byte() = New Byte(2048) {}
        Dim bytSndDt As Byte()
        Dim strMsg As String = Nothing
        Dim strRec As String
        Dim Cmd As String
        Dim intMsgLen As Integer
        ' Last row index of each DT list by KS position: DT(1) has 23 rows (0 to 22), DT(2) 35 and
        ' DT(4) 11. A 0 here means a single-row reply, because Cnt stays 0 and the loop exits
        ' after the first row. Slot 3 is not used; CntDMAX governs it.
        Dim CntMax As Integer() = {0, 22, 34, 0, 10, 0, 0, 0}
        ' Last row index of DT(3), which has 72 rows; Cnt(3) wraps to 0 after row 71 has been
        ' sent.
        Dim CntDMAX As Integer = 71
        strRec = ""
        With objTcpListener
            ' AcceptTcpClient blocks until a client connects, so it is only called when Pending
            ' reports one; otherwise the tick returns at once.
            If .Pending() = False Then Exit Sub
            Dim objTcpClient As Net.Sockets.TcpClient = .AcceptTcpClient()
            With objTcpClient
                Try
                With .GetStream()
                    Do
                        ' DataAvailable is checked first so that Read is only called when bytes
                        ' are already waiting.
                        If .DataAvailable = True Then
                            '受信データーをすべてバッファに蓄積
                            intMsgLen = .Read(bytRcvDt, 0, bytRcvDt.Length)          '基本的に４０バイト
                            'バッファを文字列に変換
                            strMsg = _
                                System.Text.Encoding.Default.GetString(bytRcvDt, 0, intMsgLen)
                        Else
                            ' Until the first Read, strMsg is Nothing and the loop waits for the
                            ' request. The request is handled at the first check that finds no
                            ' more data waiting.
                            If Not (strMsg Is Nothing) Then
                                TextBox1.Text = "クライアントから「" & strMsg & "」を受信しました。"
                                ' TextBox2 is cleared here and then collects one log line per
                                ' record sent for this request.
                                TextBox2.Text = ""
                                ' The request is positional: characters 1 to 6 are the command and
                                ' 7 to 10 the unit number. For "RS    0003", Cmd is "RS    " and
                                ' KNC becomes "0003"; Mid returns a shorter or empty string for a
                                ' short request instead of failing.
                                Cmd = Mid(strMsg, 1, 6)
                                KNC = Mid(strMsg, 7, 4)
                                ' Only the full-list commands restart from row 0; Cnt(3) is left
                                ' alone so that RD continues where the previous request stopped.
                                Cnt(1) = 0
                                Cnt(2) = 0
                                Cnt(4) = 0
                                ' IndexOf compares with String equality, so the match is exact and
                                ' case-sensitive.
                                Dim IDX As Integer = Array.IndexOf(KS, Cmd)
                                '存在しなければ「-1」が返される
                                If IDX >= 0 Then
                                    Do
                                        ' For single-row commands Cnt(IDX) is always 0; for RD it
                                        ' is the stored position; for the full lists it runs from
                                        ' 0 up to CntMax(IDX).
                                        strRec = DT(IDX)(Cnt(IDX))
                                        ' Each record is "A", then the request from its second
                                        ' position on as bytMid and bytLen cut it, then one row;
                                        ' every record of a multi-row reply repeats the same echo
                                        ' in front of its row.
                                        Dim sndmsg As String = "A" & bytMid(strMsg, 2, bytLen(strMsg) - 1) & strRec
                                        ' The row index leads each log line, so a full list shows
                                        ' 0 up to its CntMax value.
                                        TextBox2.AppendText(Cnt(IDX) & ":" & sndmsg & vbCr & vbCrLf)
                                        If Cmd = "WK    " Then
                                            ' Characters 1 to 10 of the reply are the reply mark,
                                            ' the rest of the six-character command and the
                                            ' four-character unit number. Whatever follows them
                                            ' becomes the new device record. strRec is the empty
                                            ' DT(6) row here, so nothing is appended. The rows of
                                            ' DT(1), DT(2) and DT(4) carry their own copy of the
                                            ' leading fields and are not changed by this.
                                            DT(0)(0) = Mid(sndmsg, 11)
                                            ' KisChg reads DT(0)(0) again, so the boxes show the
                                            ' record just written together with the unit number
                                            ' from this request.
                                            KisChg()
                                        End If
                                        ' The reply is encoded as Shift_JIS while the request was
                                        ' decoded with Encoding.Default; the two agree only when
                                        ' the default encoding is Shift_JIS.
                                        bytSndDt = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(sndmsg)
                                        ' Each record goes out as its own Write with no separator
                                        ' added by this code; an IOException here ends the reply
                                        ' and lands in the Catch below.
                                        .Write(bytSndDt, 0, bytSndDt.Length)
                                        ' RD sends one row per request and advances the stored
                                        ' position: three RD requests receive rows 0, 1 and 2, and
                                        ' the request after row 71 receives row 0 again.
                                        If IDX = 3 Then
                                            Cnt(3) = Cnt(3) + 1
                                            If Cnt(3) > CntDMAX Then Cnt(3) = 0
                                            Exit Do
                                        Else
                                            ' Full lists are sent row by row until Cnt(IDX)
                                            ' reaches CntMax(IDX): RE sends rows 0 to 22, 23
                                            ' records with 22 pauses, about 22 × 51 = 1122 ms at
                                            ' the default delay. Single-row commands leave at once
                                            ' because 0 < 0 is false.
                                            If Cnt(IDX) < CntMax(IDX) Then
                                                Cnt(IDX) = Cnt(IDX) + 1           ' カウントアップ
                                                ' The pause follows every record except the last;
                                                ' with WAT at 0 it is still 1 ms.
                                                Threading.Thread.Sleep(WAT + 1)                 ' 待機時間（ミリ秒）
                                            Else
                                                Exit Do
                                            End If
                                        End If

                                    Loop
                                Else
                                    ' An unknown command is only shown; nothing is written back
                                    ' and the connection is closed in Finally.
                                    TextBox1.Text = "解析不能ﾃﾞｰﾀｰ受信:" & strMsg
                                    TextBox2.Text = ""
                                End If
                                ' Leaves after one request, so a connection gets one reply; a
                                ' further request on the same connection is not read.
                                Exit Do
                            ElseIf Not objTcpClient.Client.Poll(1000000, Net.Sockets.SelectMode.SelectRead) OrElse objTcpClient.Available = 0 Then
                                ' Nothing came within a second, or the client closed without
                                ' sending: there is no request to answer.
                                Exit Do
                            End If
                        End If
                    Loop
                End With
                Catch ex As System.IO.IOException
                    ' The client left during the reply; the records not yet sent are dropped.
                Finally
                    ' Closing the client here releases the connection on every path, including
                    ' after the IOException caught above; other exceptions still pass through this
                    ' block before propagating.
                    .Close()
                End Try
            End With
        End With

    End Sub

    ''' <summary>
    ''' Fills the display before serving starts: local address, port, delay and the default device
    ''' record.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RR As String = ""
        ' A dotted IPv4 address is at most 15 characters and IPv6 text holds colons, so the first
        ' entry under 16 characters without a colon is shown. Only the first seven entries are
        ' checked; if none is an IPv4 address, the last one read is shown.
        Dim AddressList() As System.Net.IPAddress = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList
        ' Math.Min also keeps the index inside a list shorter than seven entries; with no entries
        ' the loop body never runs and IPadd gets RR unchanged.
        For i As Integer = 0 To Math.Min(6, AddressList.Length - 1)
            RR = AddressList(i).ToString()
            If Len(RR) < 16 AndAlso InStr(RR, ":") = 0 Then Exit For
        Next
        IPadd.Text = RR
        ' Port and TextBox3 receive the Integer values through implicit conversion to text, so
        ' TextBox3 starts at 50, which Button1 reads back.
        Port.Text = intPortNo
        TextBox3.Text = WAT
        TextBox1.Text = ""
        ' KisKncBox shows this value until a WK request runs KisChg with a unit number from the
        ' client.
        KNC = "0001"
        KisChg()
    End Sub

    ''' <summary>
    ''' Copies the unit number and four fields of the device record into the display boxes. It only
    ''' reads shared state and is called at load and after each WK request, so a new record becomes
    ''' visible only through it.
    ''' </summary>
    Private Sub KisChg()
        KisKncBox.Text = KNC
        ' The fields sit side by side: each start is the previous start plus its length, 1 + 3 =
        ' 4, 4 + 6 = 10, 10 + 20 = 30, covering positions 1 to 39. A record written by WK must
        ' keep this layout or the boxes show shifted text.
        KisMakerBox.Text = bytMid(DT(0)(0), 1, 3)
        KisClassBox.Text = bytMid(DT(0)(0), 4, 6)
        KisNameBox.Text = bytMid(DT(0)(0), 10, 20)
        KisNumbrBox.Text = bytMid(DT(0)(0), 30, 10)
    End Sub
End Class
