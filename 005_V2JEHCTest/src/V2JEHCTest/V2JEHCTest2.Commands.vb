' Builds fixed-width recipe commands for a unit whose number, IP address and ports are passed to
' the constructor, and hands each one to Send2. Every command handler first sets gDriveMode to a
' six-character command name and gText2 to that command's payload, then makes the call. The
' constructor builds two format tables whose columns follow the header arrays, plus two data
' tables with no columns yet. RRI, RRD, WRI and WRD refuse to run until their format table has
' rows, and the write paths pair each grid cell with one format row to get that cell's length,
' decimals and attribute. Any of the four grids' tables can be cleared or written to a Shift_JIS
' CSV file.
Imports System
Imports System.Threading
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.ComponentModel

Namespace V2JEHCTest
Partial Public Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

    '変数定義
    'コマンド
    Dim sDriveMode As String
    'データ用
    Dim gDriveMode As String
    ''' <summary>
    ''' Each command handler overwrites this just before Send2: empty for RFRI and RFRD, a
    ''' six-character key for RRI and RRD, and one whole record per selected row for WRI and WRD.
    ''' </summary>
    Dim gText2 As String            'データバッファ１と２を兼用
    Dim gflg As Boolean = False
    'ＣＰＵ２のパラメータ
    Dim ComNo As String
    ''' <summary>
    ''' Parsed once in the constructor, while BtnMod4 passes IPAddBox.Text instead, so an edit to
    ''' that box reaches V2JEHCTest4 but not this field.
    ''' </summary>
    Dim IpAddr As System.Net.IPAddress
    Dim intPortNo As Integer
    Dim Port1 As String

    ''' <summary>
    ''' The declared upper bound is 5120, so each receive array holds 5121 bytes, and each send
    ''' array below holds 256.
    ''' </summary>
    Dim bytReceiveBuffer(5120) As Byte  '受信バッファ
    Dim bytReceiveBuffer1(5120) As Byte  '受信バッファ
    Dim bytSendBuffer1(255) As Byte     '送信バッファ
    Dim bytSendBuffer(255) As Byte     '送信バッファ
    Dim RetryCount As Integer = 0       'Retry Counter
    'RCPI
    'RCPI-FMT用
    ReadOnly RCPIFMTTableHeader() As String = {"ﾒｰｶ", "分類", "識", _
                "ｻﾌﾞ", "変数", "開始", "長", "小", "属", "表Lv", "変F", _
                "略名", "名称", "RCPkb", "END"}
    ''' <summary>
    ''' Holds one width per header above, matched by index, with 15 entries in both arrays; the
    ''' numeric literals are stored as strings because the array is typed String.
    ''' </summary>
    ReadOnly RCPIFMTTableLength() As String = {3, 6, 3, 2, 6, 3, 3, 1, 1, 1, 1, 20, 30, 1, 1}
    Dim RCPIFMTDataSet As System.Data.DataSet
    Dim RCPIFMTDataTable As New System.Data.DataTable
    'RCPD-FMT用
    ReadOnly RCPDFMTTableHeader() As String = {"ﾒｰｶ", "分類", "識", _
                "ｻﾌﾞ", "変数", "開始", "長", "小", "属", "連s", "Lv", _
                "略名", "名称", "Mpt", "END"}
    ''' <summary>
    ''' Pairs with its headers the same way as the index format, except that position 9 is 連s with
    ''' width 2 instead of 表Lv with width 1.
    ''' </summary>
    ReadOnly RCPDFMTTableLength() As String = {3, 6, 3, 2, 6, 3, 3, 1, 1, 2, 1, 20, 30, 1, 1}
    Dim RCPDFMTDataSet As System.Data.DataSet
    Dim RCPDFMTDataTable As New System.Data.DataTable
    'RCP用
    Dim RCPITableHeader(20) As String
    Dim RCPITableLength(20) As Int32
    Dim RCPIDataSet As System.Data.DataSet
    Dim RCPIDataTable As New System.Data.DataTable
    ''' <summary>
    ''' Upper bounds of 255 give 256 by 256 string cells.
    ''' </summary>
    Dim RCPIData(255, 255) As String
    Dim RCPITableATR(20) As String
    Dim RCPITableSSU(20) As Int32

    'RCPデータ
    Dim RCPDTableHeader(20) As String
    Dim RCPDTableLength(20) As Int32
    Dim RCPDDataSet As System.Data.DataSet
    Dim RCPDDataTable As New System.Data.DataTable
    Dim RCPDData(255, 255) As String
    Dim RCPDTableATR(20) As String
    Dim RCPDTableSSU(20) As Int32

    'スレッドで使うコントロール
    Private Shared _V2JEHCTest2Instance As System.Windows.Forms.Form
    'スレッドセーフな値設定
    Private SendTextboxDelegate As New SetSendTextBoxDelegate(AddressOf SetSendTextBox)
    Private RecvTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf SetRecvTextBox)
    ''' <summary>
    ''' Both add delegates reuse the SetRecvTextBoxDelegate type, so AddRecvTextBox and
    ''' AddSendTextBox must keep SetRecvTextBox's signature.
    ''' </summary>
    Private addRecvTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf AddRecvTextBox)
    Private addSendTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf AddSendTextBox)
    'スレッドセーフなタイマー処理
    Private RecvTimeTextboxDelegate As New SetRecvTimeTextBoxDelegate(AddressOf SetRecvTimeTextBox)

    'スレッドセーフな呼び出し
    Private RFRIRecvDelegate As New RFRIDelegate(AddressOf RFRIRecv)
    Private RFRDRecvDelegate As New RFRDDelegate(AddressOf RFRDRecv)
    Private RRIRecvDelegate As New RRIDelegate(AddressOf RRIRecv)
    Private RRDRecvDelegate As New RRDDelegate(AddressOf RRDRecv)

    Public Shared Property V2JEHCTest2Instance() As V2JEHCTest2
        Get
            ' The instance is stored as a plain Form and cast back on read, so this returns
            ' Nothing until a V2JEHCTest2 has been assigned.
            Return CType(_V2JEHCTest2Instance, V2JEHCTest2)
        End Get
        Set(ByVal value As V2JEHCTest2)
            _V2JEHCTest2Instance = value
        End Set
    End Property

    Public Property DriveMode() As String
        Get
            Return sDriveMode
        End Get
        Set(ByVal value As String)
            sDriveMode = value
        End Set
    End Property

    Public ReadOnly Property recvMode() As String
        Get
            ' Swaps the first character of the mode for "A", so "RFRI  " gives "AFRI  ". An empty
            ' mode makes Substring(1) throw, and so does a mode that was never set.
            recvMode = "A" & sDriveMode.Substring(1)
        End Get
    End Property

    ''' <summary>
    ''' Waitmsec is taken ByRef but only read into Waitms.Text. IPAddress.Parse throws on a
    ''' malformed address, so the form cannot be built with one.
    ''' </summary>
    Public Sub New(ByVal Pkno As String, ByVal Pipadd As String, _
        ByVal Pport1 As Int32, ByVal Pport2 As Int32, ByVal Ptimeout As String, _
            ByVal RCPTYP As String, ByRef Waitmsec As Integer)

        ' この呼び出しは、 Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        FitGridRows(RCPIFMTGrid, RCPDFMTGrid, RCPIGrid, RCPDGrid)
        KNO.Text = Pkno
        ComNo = Pkno
        IPAddBox.Text = Pipadd
        IpAddr = System.Net.IPAddress.Parse(Pipadd)
        ' Port2.Text shows Pport2 as text, while intPortNo keeps the same value as a number.
        Port2.Text = Pport2
        ' Port1 is kept as text and only handed on to V2JEHCTest4. Port2 is the port this form
        ' uses.
        Port1 = Pport1               '2015.2.16
        intPortNo = Pport2
        TimeoutText.Text = Ptimeout

        Waitms.Text = Waitmsec

        RCPIFMTDataSet = New DataSet("RCPインデックス・フォーマット")
        RCPIFMTDataTable = RCPIFMTDataSet.Tables.Add("RCPIFMT")

        ' Columns are added in header order, so indexes 5 to 8 are 開始, 長, 小 and 属, the indexes the
        ' write paths read by number.
        For Each MyColumn In RCPIFMTTableHeader
            RCPIFMTDataTable.Columns.Add(MyColumn)
        Next

        RCPDFMTDataSet = New DataSet("RCPデータ・フォーマット")
        RCPDFMTDataTable = RCPDFMTDataSet.Tables.Add("RCPDFMT")

        For Each MyColumn In RCPDFMTTableHeader
            RCPDFMTDataTable.Columns.Add(MyColumn)
        Next

        RCPIDataSet = New DataSet("RCPI　インデックス・データー・グリド")
        ' Both data tables start with no columns.
        RCPIDataTable = RCPIDataSet.Tables.Add("RCPI")
        RCPDDataSet = New DataSet("RCPD　レシピ情報・データー・グリド")      'データセットの複数化２．５
        RCPDDataTable = RCPDDataSet.Tables.Add("RCPD")                      'データテーブルを複数に
        ' Autoscaling ran in InitializeComponent and scaled what the Resize handler set while it
        ' ran, so the layout is made again at the final scale.
        V2JEHCTest2_Resize(Me, EventArgs.Empty)
    End Sub

    Private Sub CmdRFRI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRFRI.Click
        ' Command names are padded to six characters. In the write paths, SendText shows the same
        ' name followed by the unit number and gText2.
        gDriveMode = "RFRI  "
        gText2 = ""
        Send2()
        ' Row header widths are refitted only after Send2 returns, and only when the grid has
        ' rows.
        If RCPIFMTGrid.RowCount > 0 Then RCPIFMTGrid.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
    End Sub
    Private Sub CmdRFRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRFRD.Click
        gDriveMode = "RFRD  "
        gText2 = ""
        Send2()
        If RCPDFMTGrid.RowCount > 0 Then RCPDFMTGrid.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
    End Sub
    Private Sub CmdRRI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRRI.Click
        ' RCPIFMTClearButton empties this table's rows, so after a clear this check blocks reads
        ' until the table has rows again.
        If RCPIFMTDataTable.Rows.Count = 0 Then
            SendText.Text = "【ERR】RCP Index Format を読み込んでから実行してください！"
            Exit Sub
        End If

        gDriveMode = "RRI   "
        ' The payload is the sub field space-padded and cut to five characters, plus one flag
        ' character; for example "12" and "1" give "12   1".
        gText2 = MidB(RRIsubText.Text & "     ", 1, 5) & MidB(RRItnkbText.Text & " ", 1, 1)
        Send2()

    End Sub
    Private Sub CmdRRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRRD.Click
        If RCPDFMTDataTable.Rows.Count = 0 Then
            SendText.Text = "【ERR】RCP Data Format を読み込んでから実行してください！"
            Exit Sub
        End If
        gDriveMode = "RRD   "
        gText2 = MidB(RRDsubtext.Text & "     ", 1, 5) & MidB(RRDtnkbText.Text & " ", 1, 1)
        Send2()
    End Sub

    Private Sub CmdWRI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWRI.Click

        CmdWRIck("A")
    End Sub

    Private Sub CmdWRI2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWRI2.Click

        CmdWRIck("D")
    End Sub

    Private Sub CmdWRIck(ByVal UPKB As String)

        Dim ckno As Integer = 0
        Dim i As Integer = 0
        Dim KB As String = UPKB
        Dim HenData As String
        Dim DLen As Integer
        Dim DSsu As Integer
        Dim mzi As Integer
        Dim DATR As String
        Dim sVal As Integer

        ' CInt throws on non-numeric wait text here, before RecvText is cleared or anything is
        ' sent.
        Dim Wms As Integer = CInt(Waitms.Text)
        Dim SRcnt As Integer = RCPIGrid.SelectedRows.Count
        Dim aSData As String = ""

        RecvText.Text = ""


        gDriveMode = "WRI   "
        ' Like the read, the write needs the format rows each cell is paired with.
        If RCPIFMTDataTable.Rows.Count = 0 Then
            SendText.Text = "【ERR】RCP Index Format を読み込んでから実行してください！"
            Exit Sub
        End If

        ' Each selected row becomes one WRI record, sent on its own Send2 call.
        For Each r As System.Windows.Forms.DataGridViewRow In Me.RCPIGrid.SelectedRows
            ckno += 1
            gText2 = ""
            ' The start position makes the five characters taken end at the value's last
            ' character, so a cell 0 of "12" becomes "00012". Cells 0 and 2 are zero-filled this
            ' way, cells 3 and 4 give one character each, and cell 1 is not sent.
            gText2 = MidB("00000" & r.Cells(0).Value, r.Cells(0).Value.length + 1, 5) _
                        & "S" & MidB("00000" & r.Cells(2).Value, r.Cells(2).Value.length + 1, 5) _
                            & MidB(r.Cells(3).Value & " ", 1, 1) & MidB(r.Cells(4).Value & " ", 1, 1)

            ' Data cells run from index 5 to Count-3, and cell i is paired with format row i-5.
            ' The format table therefore needs at least Count-7 rows, or the row lookup throws.
            ' The last cell is never sent.
            For i = 5 To r.Cells.Count - 3
                sVal = RCPIFMTDataTable.Rows(i - 5).Item(5)
                DLen = RCPIFMTDataTable.Rows(i - 5).Item(6)
                DSsu = RCPIFMTDataTable.Rows(i - 5).Item(7)
                DATR = RCPIFMTDataTable.Rows(i - 5).Item(8)
                HenData = r.Cells(i).Value
                EDTstr(aSData, HenData, DLen, DSsu, DATR)
                gText2 += aSData
            Next

            ' The second-to-last cell adds one character, then KB is appended: "A" from CmdWRI or
            ' "D" from CmdWRI2.
            gText2 += MidB(r.Cells(r.Cells.Count - 2).Value & " ", 1, 1)
            gText2 += KB
            SendText.Text = "WRI   " & KNO.Text & gText2
            RecvText.Text += "Snd:" & SendText.Text & vbCrLf
            ' Marks the row header with A or D, so the rows already sent stay visible in the grid.
            r.HeaderCell.Value = KB

            Send2()
            ' Sleeps on the UI thread for the wait plus 1 ms after every row; with 100 in Waitms,
            ' three rows block for at least 303 ms.
            System.Threading.Thread.sleep((Int(Waitms.Text) + 1))
        Next
        If RCPIGrid.RowCount > 0 Then RCPIGrid.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
        ' With nothing selected, gDriveMode has still become "WRI   ", but Send2 is never called
        ' and only this message is shown.
        If ckno = 0 Then
            SendText.Text = "WRI:送信行が選択されていない。"
        End If

    End Sub



    Private Sub CmdWRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWRD.Click
        CmdWRDck("A")
    End Sub
    Private Sub CmdWRD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWRD2.Click
        CmdWRDck("D")
    End Sub

    ''' <summary>
    ''' Mirrors CmdWRIck for RCPDGrid, taking widths from the data format table.
    ''' </summary>
    Private Sub CmdWRDck(ByVal UPKB As String)

        Dim ckno As Integer = 0
        Dim i As Integer = 0
        Dim KB As String = UPKB
        Dim HenData As String
        Dim DLen As Integer
        Dim DSsu As Integer
        Dim mzi As Integer
        Dim DATR As String
        Dim sVal As Integer

        Dim Wms As Integer = CInt(Waitms.Text)
        Dim SRcnt As Integer = RCPDGrid.SelectedRows.Count
        Dim aSData As String = ""
        RecvText.Text = ""


        gDriveMode = "WRD   "
        If RCPDFMTDataTable.Rows.Count = 0 Then
            SendText.Text = "【ERR】RCP Data Format を読み込んでから実行してください！"
            Exit Sub
        End If

        For Each r As System.Windows.Forms.DataGridViewRow In Me.RCPDGrid.SelectedRows
            ckno += 1
            ' WRD records are shorter than WRI records: cell 0 zero-filled to five, "S", cell 2
            ' zero-filled to three, then the data, with no single-character fields.
            gText2 = MidB("00000" & r.Cells(0).Value, r.Cells(0).Value.length + 1, 5) _
                        & "S" & MidB("000" & r.Cells(2).Value, r.Cells(2).Value.length + 1, 3)

            ' Data cells run from 3 to Count-2 and are paired with format row i-3, so Count-4
            ' format rows are needed. Only the last cell is left out.
            For i = 3 To r.Cells.Count - 2
                sVal = RCPDFMTDataTable.Rows(i - 3).Item(5)
                DLen = RCPDFMTDataTable.Rows(i - 3).Item(6)
                DSsu = RCPDFMTDataTable.Rows(i - 3).Item(7)
                DATR = RCPDFMTDataTable.Rows(i - 3).Item(8)
                HenData = r.Cells(i).Value
                EDTstr(aSData, HenData, DLen, DSsu, DATR)
                gText2 += aSData
            Next
            gText2 += KB
            SendText.Text = "WRD   " & KNO.Text & gText2
            RecvText.Text += "Snd:" & SendText.Text & vbCrLf
            r.HeaderCell.Value = KB
            Send2()

            System.Threading.Thread.sleep((Int(Waitms.Text) + 1))
        Next
        If RCPDGrid.RowCount > 0 Then RCPDGrid.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
        If ckno = 0 Then
            SendText.Text = "WRD:送信行が選択されていない。"
        End If
    End Sub


    Private Sub RCPIFMTClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCPIFMTClearButton.Click

        ' Clear drops the rows but keeps the columns built in the constructor, and the grid is
        ' bound again to show the empty table. EndCom turns this button back on.
        RCPIFMTDataTable.Clear()
        RCPIFMTGrid.DataSource = RCPIFMTDataTable

        RCPIFMTClearButton.Enabled = False
    End Sub

    Private Sub RCPDFMTClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCPDFMTClearButton.Click
        RCPDFMTDataTable.Clear()
        RCPDFMTGrid.DataSource = RCPDFMTDataTable

        RCPDFMTClearButton.Enabled = False
    End Sub
    Private Sub RCPIClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCPIClearButton.Click

        ' EndCom does not re-enable this button or RCPDClearButton, unlike the two format clear
        ' buttons.
        RCPIDataTable.Clear()
        RCPIGrid.DataSource = RCPIDataTable

        RCPIClearButton.Enabled = False
    End Sub
    Private Sub RCPDClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCPDClearButton.Click

        RCPDDataTable.Clear()
        RCPDGrid.DataSource = RCPDDataTable

        RCPDClearButton.Enabled = False

    End Sub

    Private Sub CmbCsvRFI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCsvRFI.Click
        ' DataSource is passed as a DataTable. A grid with no table bound passes Nothing, and the
        ' resulting failure is caught and shown inside CSVOUT.
        CSVOUT(RCPIFMTGrid.DataSource)
    End Sub
    Private Sub CmdCsvRFD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCsvRFD.Click
        CSVOUT(RCPDFMTGrid.DataSource)
    End Sub
    Private Sub CmdCSVRI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCSVRI.Click
        CSVOUT(RCPIGrid.DataSource)
    End Sub
    Private Sub CmdCSVRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCSVRD.Click
        CSVOUT(RCPDGrid.DataSource)
    End Sub
    Private Sub CSVOUT(ByVal CsvFile As System.Data.DataTable)

        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            Dim csvstr As System.IO.StreamWriter = Nothing

            Try
                'StreamWriterを開く
                With CsvFile
                    ' The file is opened, overwriting any existing one, before the table is read,
                    ' so it is created even if reading the table then fails.
                    csvstr = New System.IO.StreamWriter( _
                        SaveFileDialog2.FileName, _
                            False, _
                                System.Text.Encoding.GetEncoding("Shift_JIS"))
                    'タイトルを書き込む
                    Dim sp As Integer = .Columns.Count
                    Dim lp As Integer = sp - 1
                    For i As Integer = 0 To sp - 1
                        ' Caption defaults to the column name, so for the format tables the header
                        ' line repeats the header arrays.
                        Dim field As String = .Columns(i).Caption
                        ' A field containing a quote, comma, CR or LF, or starting or ending with
                        ' a space or tab, is wrapped in quotes with its inner quotes doubled, so
                        ' 5" x becomes "5"" x".
                        If field.IndexOf(""""c) > -1 OrElse _
                            field.IndexOf(","c) > -1 OrElse _
                            field.IndexOf(ControlChars.Cr) > -1 OrElse _
                            field.IndexOf(ControlChars.Lf) > -1 OrElse _
                            field.StartsWith(" ") OrElse _
                            field.StartsWith(vbTab) OrElse _
                            field.EndsWith(" ") OrElse _
                            field.EndsWith(vbTab) Then
                            If field.IndexOf(""""c) > -1 Then
                                field = field.Replace("""", """""")
                            End If

                            field = """" & field & """"

                        End If
                        csvstr.Write(field)
                        '最後の列以外ならカンマを書き込む
                        If lp > i Then
                            csvstr.Write(","c)
                        End If
                    Next
                    '改行
                    csvstr.Write(ControlChars.CrLf)
                    'データを書き込む
                    Dim record As System.Data.DataRow
                    For Each record In .Rows
                        For i As Integer = 0 To sp - 1
                            ' DBNull cells become an empty string through ToString.
                            Dim field As String = record(i).ToString()
                            If field.IndexOf(""""c) > -1 OrElse _
                                field.IndexOf(","c) > -1 OrElse _
                                field.IndexOf(ControlChars.Cr) > -1 OrElse _
                                field.IndexOf(ControlChars.Lf) > -1 OrElse _
                                field.StartsWith(" ") OrElse _
                                field.StartsWith(vbTab) OrElse _
                                field.EndsWith(" ") OrElse _
                                field.EndsWith(vbTab) Then
                                If field.IndexOf(""""c) > -1 Then
                                    field = field.Replace("""", """""")
                                End If

                                field = """" & field & """"

                            End If
                            csvstr.Write(field)
                            '最後の列以外ならカンマを書き込む
                            If lp > i Then
                                csvstr.Write(","c)
                            End If
                        Next
                        '改行
                        csvstr.Write(ControlChars.CrLf)
                    Next

                End With

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' Closing in Finally flushes and releases the file both on success and after a
                ' caught error.
                If csvstr IsNot Nothing Then csvstr.Close()
            End Try
        End If

    End Sub

    Private Sub BtnMod4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMod4.Click
        ' Passes the box text rather than IpAddr, along with the literal "3". ShowDialog blocks
        ' this form until V2JEHCTest4 closes, and Owner keeps that form above this one.
        Dim Form4 As New V2JEHCTest4(ComNo, IPAddBox.Text, Port1, "3")
        Form4.Owner = Me
        Form4.ShowDialog()

    End Sub

    ''' <summary>
    ''' Despite its name, this handles CmdRet.Click.
    ''' </summary>
    Private Sub BtnMod1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRet.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Re-enables the return, read, format clear and CSV buttons, and leaves the write buttons and
    ''' the two data clear buttons as they are.
    ''' </summary>
    Private Sub EndCom()
        CmdRet.Enabled = True
        CmdRFRI.Enabled = True
        CmdRFRD.Enabled = True
        CmdRRI.Enabled = True
        CmdRRD.Enabled = True
        RCPIFMTClearButton.Enabled = True
        RCPDFMTClearButton.Enabled = True

        CmbCsvRFI.Enabled = True
        CmdCsvRFD.Enabled = True
        CmdCSVRI.Enabled = True
        CmdCSVRD.Enabled = True
    End Sub
End Class
End Namespace
