Namespace V2JEHCTest
Partial Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SendText = New System.Windows.Forms.TextBox
        Me.RecvText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TimeoutText = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.RecvTimeText = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.RecvLogText = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.LogClearButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BoxEndDat = New System.Windows.Forms.TextBox
        Me.BoxStDat = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.BoxEndTim = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.BoxStTim = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PortBox3 = New System.Windows.Forms.TextBox
        Me.PortBox2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ComNoBox4 = New System.Windows.Forms.ComboBox
        Me.ComNoBox3 = New System.Windows.Forms.ComboBox
        Me.ComNoBox2 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComNoBox1 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ContinueText = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PortBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.IPBox4 = New System.Windows.Forms.TextBox
        Me.IPBox3 = New System.Windows.Forms.TextBox
        Me.IPBox2 = New System.Windows.Forms.TextBox
        Me.IPBox1 = New System.Windows.Forms.TextBox
        Me.ContinueRadio = New System.Windows.Forms.RadioButton
        Me.OneTimeRadio = New System.Windows.Forms.RadioButton
        Me.RevisionLabel = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.CmdRLD = New System.Windows.Forms.Button
        Me.StopButton = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.CSVButton = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextCopyButton = New System.Windows.Forms.Button
        Me.MonitorGrid = New System.Windows.Forms.DataGridView
        Me.SMonitorGrid = New System.Windows.Forms.DataGridView
        Me.WKTEXT = New System.Windows.Forms.TextBox
        Me.WK2TEXT = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.CmdWK = New System.Windows.Forms.Button
        Me.CmdWK2 = New System.Windows.Forms.Button
        Me.MachineText = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.CmdWS = New System.Windows.Forms.Button
        Me.WSTEXT = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnMod4 = New System.Windows.Forms.Button
        Me.CmdHelp0 = New System.Windows.Forms.Button
        Me.CmdExit = New System.Windows.Forms.Button
        Me.CmdRK2 = New System.Windows.Forms.Button
        Me.CmdRS = New System.Windows.Forms.Button
        Me.BtnMod3 = New System.Windows.Forms.Button
        Me.CmdRD = New System.Windows.Forms.Button
        Me.BtnMod2 = New System.Windows.Forms.Button
        Me.CmdRAS = New System.Windows.Forms.Button
        Me.CmdRK = New System.Windows.Forms.Button
        Me.CmdRE = New System.Windows.Forms.Button
        Me.CmdRFD = New System.Windows.Forms.Button
        Me.CmdRFS = New System.Windows.Forms.Button
        Me.LabelFuk = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CmdHelp4 = New System.Windows.Forms.Button
        Me.CmdHelp3 = New System.Windows.Forms.Button
        Me.CmdHelp2 = New System.Windows.Forms.Button
        Me.CmdHelp1 = New System.Windows.Forms.Button
        Me.ChkBut4 = New System.Windows.Forms.Button
        Me.SetAreaGrid = New System.Windows.Forms.DataGridView
        Me.SetAreaClearButton = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.ChkBut3 = New System.Windows.Forms.Button
        Me.ChkBut2 = New System.Windows.Forms.Button
        Me.ChkBut1 = New System.Windows.Forms.Button
        Me.ErrorGrid = New System.Windows.Forms.DataGridView
        Me.SettingGrid = New System.Windows.Forms.DataGridView
        Me.FormatGrid = New System.Windows.Forms.DataGridView
        Me.SettingClearButton = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.ErrorClearButton = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.FormatClearButton = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        CType(Me.MonitorGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMonitorGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SetAreaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SettingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormatGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SendText
        '
        Me.SendText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SendText.Location = New System.Drawing.Point(8, 164)
        Me.SendText.Name = "SendText"
        Me.SendText.ReadOnly = True
        Me.SendText.Size = New System.Drawing.Size(496, 19)
        Me.SendText.TabIndex = 0
        '
        'RecvText
        '
        Me.RecvText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RecvText.Location = New System.Drawing.Point(8, 204)
        Me.RecvText.Multiline = True
        Me.RecvText.Name = "RecvText"
        Me.RecvText.ReadOnly = True
        Me.RecvText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecvText.Size = New System.Drawing.Size(496, 43)
        Me.RecvText.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "送信データ"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "受信データ"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(510, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "機種情報WK"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(232, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 15)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Timeout"
        '
        'TimeoutText
        '
        Me.TimeoutText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TimeoutText.Location = New System.Drawing.Point(290, 80)
        Me.TimeoutText.MaxLength = 5
        Me.TimeoutText.Name = "TimeoutText"
        Me.TimeoutText.Size = New System.Drawing.Size(40, 19)
        Me.TimeoutText.TabIndex = 40
        Me.TimeoutText.Text = "500"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(231, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 16)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "RecvTime"
        '
        'RecvTimeText
        '
        Me.RecvTimeText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.RecvTimeText.Location = New System.Drawing.Point(290, 102)
        Me.RecvTimeText.MaxLength = 5
        Me.RecvTimeText.Name = "RecvTimeText"
        Me.RecvTimeText.ReadOnly = True
        Me.RecvTimeText.Size = New System.Drawing.Size(40, 19)
        Me.RecvTimeText.TabIndex = 34
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(334, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 16)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "ms"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(334, 106)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 16)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "ms"
        '
        'RecvLogText
        '
        Me.RecvLogText.AcceptsReturn = True
        Me.RecvLogText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvLogText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RecvLogText.Location = New System.Drawing.Point(8, 275)
        Me.RecvLogText.Multiline = True
        Me.RecvLogText.Name = "RecvLogText"
        Me.RecvLogText.ReadOnly = True
        Me.RecvLogText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecvLogText.Size = New System.Drawing.Size(496, 154)
        Me.RecvLogText.TabIndex = 38
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 255)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "送受信データログ"
        '
        'LogClearButton
        '
        Me.LogClearButton.Location = New System.Drawing.Point(136, 249)
        Me.LogClearButton.Name = "LogClearButton"
        Me.LogClearButton.Size = New System.Drawing.Size(88, 24)
        Me.LogClearButton.TabIndex = 41
        Me.LogClearButton.Text = "クリアする"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BoxEndDat)
        Me.GroupBox2.Controls.Add(Me.BoxStDat)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.BoxEndTim)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.BoxStTim)
        Me.GroupBox2.Controls.Add(Me.RecvTimeText)
        Me.GroupBox2.Controls.Add(Me.TimeoutText)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.PortBox3)
        Me.GroupBox2.Controls.Add(Me.PortBox2)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.ComNoBox4)
        Me.GroupBox2.Controls.Add(Me.ComNoBox3)
        Me.GroupBox2.Controls.Add(Me.ComNoBox2)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.ComNoBox1)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ContinueText)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.PortBox1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.IPBox4)
        Me.GroupBox2.Controls.Add(Me.IPBox3)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.IPBox2)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.IPBox1)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.ContinueRadio)
        Me.GroupBox2.Controls.Add(Me.OneTimeRadio)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 144)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "通信設定"
        '
        'BoxEndDat
        '
        Me.BoxEndDat.BackColor = System.Drawing.Color.Silver
        Me.BoxEndDat.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.BoxEndDat.Location = New System.Drawing.Point(81, 101)
        Me.BoxEndDat.MaxLength = 8
        Me.BoxEndDat.Name = "BoxEndDat"
        Me.BoxEndDat.Size = New System.Drawing.Size(72, 19)
        Me.BoxEndDat.TabIndex = 84
        Me.BoxEndDat.Text = "99999999"
        '
        'BoxStDat
        '
        Me.BoxStDat.BackColor = System.Drawing.Color.Silver
        Me.BoxStDat.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.BoxStDat.Location = New System.Drawing.Point(81, 80)
        Me.BoxStDat.MaxLength = 8
        Me.BoxStDat.Name = "BoxStDat"
        Me.BoxStDat.Size = New System.Drawing.Size(72, 19)
        Me.BoxStDat.TabIndex = 82
        Me.BoxStDat.Text = "00000000"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(9, 104)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 16)
        Me.Label29.TabIndex = 87
        Me.Label29.Text = "Log区間 End"
        '
        'BoxEndTim
        '
        Me.BoxEndTim.BackColor = System.Drawing.Color.Silver
        Me.BoxEndTim.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.BoxEndTim.Location = New System.Drawing.Point(157, 101)
        Me.BoxEndTim.MaxLength = 6
        Me.BoxEndTim.Name = "BoxEndTim"
        Me.BoxEndTim.Size = New System.Drawing.Size(54, 19)
        Me.BoxEndTim.TabIndex = 86
        Me.BoxEndTim.Text = "999999"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(9, 84)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(87, 16)
        Me.Label28.TabIndex = 85
        Me.Label28.Text = "Log区間 St"
        '
        'BoxStTim
        '
        Me.BoxStTim.BackColor = System.Drawing.Color.Silver
        Me.BoxStTim.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.BoxStTim.Location = New System.Drawing.Point(157, 80)
        Me.BoxStTim.MaxLength = 6
        Me.BoxStTim.Name = "BoxStTim"
        Me.BoxStTim.Size = New System.Drawing.Size(54, 19)
        Me.BoxStTim.TabIndex = 83
        Me.BoxStTim.Text = "000000"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(202, 37)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 16)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "3:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(133, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 16)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "2:"
        '
        'PortBox3
        '
        Me.PortBox3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PortBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PortBox3.Location = New System.Drawing.Point(217, 34)
        Me.PortBox3.MaxLength = 5
        Me.PortBox3.Name = "PortBox3"
        Me.PortBox3.Size = New System.Drawing.Size(48, 19)
        Me.PortBox3.TabIndex = 49
        Me.PortBox3.Text = "00000"
        '
        'PortBox2
        '
        Me.PortBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PortBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PortBox2.Location = New System.Drawing.Point(151, 34)
        Me.PortBox2.MaxLength = 5
        Me.PortBox2.Name = "PortBox2"
        Me.PortBox2.Size = New System.Drawing.Size(48, 19)
        Me.PortBox2.TabIndex = 48
        Me.PortBox2.Text = "00000"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(9, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "機器番号"
        '
        'ComNoBox4
        '
        Me.ComNoBox4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ComNoBox4.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.ComNoBox4.Location = New System.Drawing.Point(201, 55)
        Me.ComNoBox4.Name = "ComNoBox4"
        Me.ComNoBox4.Size = New System.Drawing.Size(32, 20)
        Me.ComNoBox4.TabIndex = 38
        Me.ComNoBox4.Text = "1"
        '
        'ComNoBox3
        '
        Me.ComNoBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ComNoBox3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.ComNoBox3.Location = New System.Drawing.Point(161, 55)
        Me.ComNoBox3.Name = "ComNoBox3"
        Me.ComNoBox3.Size = New System.Drawing.Size(32, 20)
        Me.ComNoBox3.TabIndex = 37
        Me.ComNoBox3.Text = "0"
        '
        'ComNoBox2
        '
        Me.ComNoBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ComNoBox2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.ComNoBox2.Location = New System.Drawing.Point(121, 55)
        Me.ComNoBox2.Name = "ComNoBox2"
        Me.ComNoBox2.Size = New System.Drawing.Size(32, 20)
        Me.ComNoBox2.TabIndex = 36
        Me.ComNoBox2.Text = "0"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(326, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 16)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "sec"
        '
        'ComNoBox1
        '
        Me.ComNoBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ComNoBox1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.ComNoBox1.Location = New System.Drawing.Point(81, 55)
        Me.ComNoBox1.Name = "ComNoBox1"
        Me.ComNoBox1.Size = New System.Drawing.Size(32, 20)
        Me.ComNoBox1.TabIndex = 35
        Me.ComNoBox1.Text = "0"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(217, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(8, 16)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "."
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(243, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 14)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "Mon間隔"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(168, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 16)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "."
        '
        'ContinueText
        '
        Me.ContinueText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ContinueText.Location = New System.Drawing.Point(298, 55)
        Me.ContinueText.MaxLength = 5
        Me.ContinueText.Name = "ContinueText"
        Me.ContinueText.Size = New System.Drawing.Size(27, 19)
        Me.ContinueText.TabIndex = 39
        Me.ContinueText.Text = "10"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(121, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 16)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "TCPPort"
        '
        'PortBox1
        '
        Me.PortBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PortBox1.Location = New System.Drawing.Point(81, 34)
        Me.PortBox1.MaxLength = 5
        Me.PortBox1.Name = "PortBox1"
        Me.PortBox1.Size = New System.Drawing.Size(48, 19)
        Me.PortBox1.TabIndex = 34
        Me.PortBox1.Text = "33334"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "IPAddress"
        '
        'IPBox4
        '
        Me.IPBox4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.IPBox4.Location = New System.Drawing.Point(225, 12)
        Me.IPBox4.MaxLength = 3
        Me.IPBox4.Name = "IPBox4"
        Me.IPBox4.Size = New System.Drawing.Size(40, 19)
        Me.IPBox4.TabIndex = 33
        Me.IPBox4.Text = "xxx"
        '
        'IPBox3
        '
        Me.IPBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.IPBox3.Location = New System.Drawing.Point(177, 12)
        Me.IPBox3.MaxLength = 3
        Me.IPBox3.Name = "IPBox3"
        Me.IPBox3.Size = New System.Drawing.Size(40, 19)
        Me.IPBox3.TabIndex = 32
        Me.IPBox3.Text = "254"
        '
        'IPBox2
        '
        Me.IPBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.IPBox2.Location = New System.Drawing.Point(129, 12)
        Me.IPBox2.MaxLength = 3
        Me.IPBox2.Name = "IPBox2"
        Me.IPBox2.Size = New System.Drawing.Size(40, 19)
        Me.IPBox2.TabIndex = 31
        Me.IPBox2.Text = "168"
        '
        'IPBox1
        '
        Me.IPBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.IPBox1.Location = New System.Drawing.Point(81, 12)
        Me.IPBox1.MaxLength = 3
        Me.IPBox1.Name = "IPBox1"
        Me.IPBox1.Size = New System.Drawing.Size(40, 19)
        Me.IPBox1.TabIndex = 30
        Me.IPBox1.Text = "192"
        '
        'ContinueRadio
        '
        Me.ContinueRadio.Location = New System.Drawing.Point(274, 29)
        Me.ContinueRadio.Name = "ContinueRadio"
        Me.ContinueRadio.Size = New System.Drawing.Size(82, 24)
        Me.ContinueRadio.TabIndex = 1
        Me.ContinueRadio.Text = "連続通信"
        '
        'OneTimeRadio
        '
        Me.OneTimeRadio.Checked = True
        Me.OneTimeRadio.Location = New System.Drawing.Point(275, 10)
        Me.OneTimeRadio.Name = "OneTimeRadio"
        Me.OneTimeRadio.Size = New System.Drawing.Size(81, 24)
        Me.OneTimeRadio.TabIndex = 0
        Me.OneTimeRadio.TabStop = True
        Me.OneTimeRadio.Text = "単独通信"
        '
        'RevisionLabel
        '
        Me.RevisionLabel.AutoSize = True
        Me.RevisionLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RevisionLabel.ForeColor = System.Drawing.Color.MediumBlue
        Me.RevisionLabel.Location = New System.Drawing.Point(395, 112)
        Me.RevisionLabel.Name = "RevisionLabel"
        Me.RevisionLabel.Size = New System.Drawing.Size(26, 12)
        Me.RevisionLabel.TabIndex = 156
        Me.RevisionLabel.Text = "000"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.Azure
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox14.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox14.Location = New System.Drawing.Point(368, 112)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(36, 12)
        Me.TextBox14.TabIndex = 155
        Me.TextBox14.Text = "Rev."
        '
        'CmdRLD
        '
        Me.CmdRLD.BackColor = System.Drawing.Color.SpringGreen
        Me.CmdRLD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRLD.Location = New System.Drawing.Point(245, 60)
        Me.CmdRLD.Name = "CmdRLD"
        Me.CmdRLD.Size = New System.Drawing.Size(104, 22)
        Me.CmdRLD.TabIndex = 81
        Me.CmdRLD.Text = "Logデータ(RLD)"
        Me.CmdRLD.UseVisualStyleBackColor = False
        '
        'StopButton
        '
        Me.StopButton.Enabled = False
        Me.StopButton.Location = New System.Drawing.Point(134, 36)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(105, 23)
        Me.StopButton.TabIndex = 43
        Me.StopButton.Text = "連続タイマーStop"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(508, 302)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(173, 21)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "モニターデータ履歴(編集表示）"
        '
        'CSVButton
        '
        Me.CSVButton.Enabled = False
        Me.CSVButton.Location = New System.Drawing.Point(795, 296)
        Me.CSVButton.Name = "CSVButton"
        Me.CSVButton.Size = New System.Drawing.Size(120, 21)
        Me.CSVButton.TabIndex = 51
        Me.CSVButton.Text = "CSV出力"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "csv"
        Me.SaveFileDialog1.Filter = "CSVファイル(*.csv)|*.csv"
        Me.SaveFileDialog1.Title = "保存CSVファイルの指定"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(508, 228)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(129, 17)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "設定データ(編集表示)"
        '
        'TextCopyButton
        '
        Me.TextCopyButton.Location = New System.Drawing.Point(230, 249)
        Me.TextCopyButton.Name = "TextCopyButton"
        Me.TextCopyButton.Size = New System.Drawing.Size(128, 24)
        Me.TextCopyButton.TabIndex = 58
        Me.TextCopyButton.Text = "クリップボードにコピー"
        '
        'MonitorGrid
        '
        Me.MonitorGrid.AllowUserToAddRows = False
        Me.MonitorGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonitorGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        Me.MonitorGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MonitorGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.MonitorGrid.ColumnHeadersHeight = 18
        Me.MonitorGrid.Location = New System.Drawing.Point(510, 316)
        Me.MonitorGrid.Name = "MonitorGrid"
        Me.MonitorGrid.RowHeadersWidth = 15
        DataGridViewCellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonitorGrid.RowsDefaultCellStyle = DataGridViewCellStyle37
        Me.MonitorGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonitorGrid.RowTemplate.Height = 15
        Me.MonitorGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MonitorGrid.Size = New System.Drawing.Size(487, 113)
        Me.MonitorGrid.TabIndex = 59
        '
        'SMonitorGrid
        '
        Me.SMonitorGrid.AllowUserToAddRows = False
        Me.SMonitorGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SMonitorGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        Me.SMonitorGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SMonitorGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.SMonitorGrid.ColumnHeadersHeight = 18
        Me.SMonitorGrid.Location = New System.Drawing.Point(510, 242)
        Me.SMonitorGrid.Name = "SMonitorGrid"
        Me.SMonitorGrid.RowHeadersWidth = 15
        DataGridViewCellStyle40.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SMonitorGrid.RowsDefaultCellStyle = DataGridViewCellStyle40
        Me.SMonitorGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SMonitorGrid.RowTemplate.Height = 15
        Me.SMonitorGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SMonitorGrid.Size = New System.Drawing.Size(487, 54)
        Me.SMonitorGrid.TabIndex = 60
        '
        'WKTEXT
        '
        Me.WKTEXT.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WKTEXT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WKTEXT.Location = New System.Drawing.Point(510, 128)
        Me.WKTEXT.Name = "WKTEXT"
        Me.WKTEXT.Size = New System.Drawing.Size(487, 19)
        Me.WKTEXT.TabIndex = 71
        Me.WKTEXT.Text = "WK"
        '
        'WK2TEXT
        '
        Me.WK2TEXT.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WK2TEXT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WK2TEXT.Location = New System.Drawing.Point(512, 167)
        Me.WK2TEXT.Name = "WK2TEXT"
        Me.WK2TEXT.Size = New System.Drawing.Size(487, 19)
        Me.WK2TEXT.TabIndex = 72
        Me.WK2TEXT.Text = "WK2"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(510, 152)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(111, 15)
        Me.Label26.TabIndex = 73
        Me.Label26.Text = "機種情報WK2"
        '
        'CmdWK
        '
        Me.CmdWK.BackColor = System.Drawing.Color.Gold
        Me.CmdWK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWK.Location = New System.Drawing.Point(627, 106)
        Me.CmdWK.Name = "CmdWK"
        Me.CmdWK.Size = New System.Drawing.Size(110, 22)
        Me.CmdWK.TabIndex = 74
        Me.CmdWK.Text = "機種データ(WK)"
        Me.CmdWK.UseVisualStyleBackColor = False
        '
        'CmdWK2
        '
        Me.CmdWK2.BackColor = System.Drawing.Color.Gold
        Me.CmdWK2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWK2.Location = New System.Drawing.Point(627, 147)
        Me.CmdWK2.Name = "CmdWK2"
        Me.CmdWK2.Size = New System.Drawing.Size(110, 21)
        Me.CmdWK2.TabIndex = 75
        Me.CmdWK2.Text = "機種データ(WK2)"
        Me.CmdWK2.UseVisualStyleBackColor = False
        '
        'MachineText
        '
        Me.MachineText.BackColor = System.Drawing.Color.White
        Me.MachineText.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MachineText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MachineText.Location = New System.Drawing.Point(366, 38)
        Me.MachineText.Multiline = True
        Me.MachineText.Name = "MachineText"
        Me.MachineText.ReadOnly = True
        Me.MachineText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MachineText.Size = New System.Drawing.Size(254, 70)
        Me.MachineText.TabIndex = 15
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(673, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 17
        Me.Label25.Text = "機種情報"
        '
        'CmdWS
        '
        Me.CmdWS.BackColor = System.Drawing.Color.Gold
        Me.CmdWS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWS.Location = New System.Drawing.Point(627, 186)
        Me.CmdWS.Name = "CmdWS"
        Me.CmdWS.Size = New System.Drawing.Size(110, 21)
        Me.CmdWS.TabIndex = 78
        Me.CmdWS.Text = "設定書込(WS)"
        Me.CmdWS.UseVisualStyleBackColor = False
        '
        'WSTEXT
        '
        Me.WSTEXT.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WSTEXT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WSTEXT.Location = New System.Drawing.Point(510, 206)
        Me.WSTEXT.Name = "WSTEXT"
        Me.WSTEXT.Size = New System.Drawing.Size(487, 19)
        Me.WSTEXT.TabIndex = 77
        Me.WSTEXT.Text = "WS"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(505, 193)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(111, 15)
        Me.Label27.TabIndex = 76
        Me.Label27.Text = "設定書込(WS)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnMod4)
        Me.GroupBox1.Controls.Add(Me.CmdHelp0)
        Me.GroupBox1.Controls.Add(Me.CmdExit)
        Me.GroupBox1.Controls.Add(Me.CmdRK2)
        Me.GroupBox1.Controls.Add(Me.CmdRS)
        Me.GroupBox1.Controls.Add(Me.BtnMod3)
        Me.GroupBox1.Controls.Add(Me.CmdRD)
        Me.GroupBox1.Controls.Add(Me.RevisionLabel)
        Me.GroupBox1.Controls.Add(Me.CmdRLD)
        Me.GroupBox1.Controls.Add(Me.BtnMod2)
        Me.GroupBox1.Controls.Add(Me.TextBox14)
        Me.GroupBox1.Controls.Add(Me.CmdRAS)
        Me.GroupBox1.Controls.Add(Me.CmdRK)
        Me.GroupBox1.Controls.Add(Me.CmdRE)
        Me.GroupBox1.Controls.Add(Me.CmdRFD)
        Me.GroupBox1.Controls.Add(Me.CmdRFS)
        Me.GroupBox1.Controls.Add(Me.MachineText)
        Me.GroupBox1.Controls.Add(Me.LabelFuk)
        Me.GroupBox1.Controls.Add(Me.StopButton)
        Me.GroupBox1.Location = New System.Drawing.Point(375, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(630, 159)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        '
        'BtnMod4
        '
        Me.BtnMod4.BackColor = System.Drawing.Color.PowderBlue
        Me.BtnMod4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMod4.Location = New System.Drawing.Point(134, 8)
        Me.BtnMod4.Name = "BtnMod4"
        Me.BtnMod4.Size = New System.Drawing.Size(114, 26)
        Me.BtnMod4.TabIndex = 188
        Me.BtnMod4.Text = "名称更新テスト"
        Me.BtnMod4.UseVisualStyleBackColor = False
        '
        'CmdHelp0
        '
        Me.CmdHelp0.BackColor = System.Drawing.Color.Pink
        Me.CmdHelp0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdHelp0.Location = New System.Drawing.Point(564, 7)
        Me.CmdHelp0.Name = "CmdHelp0"
        Me.CmdHelp0.Size = New System.Drawing.Size(55, 26)
        Me.CmdHelp0.TabIndex = 80
        Me.CmdHelp0.Text = "Help"
        Me.CmdHelp0.UseVisualStyleBackColor = False
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.Color.PowderBlue
        Me.CmdExit.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdExit.Location = New System.Drawing.Point(502, 7)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(56, 26)
        Me.CmdExit.TabIndex = 79
        Me.CmdExit.Text = "終了"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'CmdRK2
        '
        Me.CmdRK2.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRK2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRK2.Location = New System.Drawing.Point(6, 34)
        Me.CmdRK2.Name = "CmdRK2"
        Me.CmdRK2.Size = New System.Drawing.Size(123, 22)
        Me.CmdRK2.TabIndex = 19
        Me.CmdRK2.Text = "機種データ（RK2)"
        Me.CmdRK2.UseVisualStyleBackColor = False
        '
        'CmdRS
        '
        Me.CmdRS.BackColor = System.Drawing.Color.SpringGreen
        Me.CmdRS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRS.Location = New System.Drawing.Point(135, 82)
        Me.CmdRS.Name = "CmdRS"
        Me.CmdRS.Size = New System.Drawing.Size(104, 22)
        Me.CmdRS.TabIndex = 25
        Me.CmdRS.Text = "設定(RS)"
        Me.CmdRS.UseVisualStyleBackColor = False
        '
        'BtnMod3
        '
        Me.BtnMod3.BackColor = System.Drawing.Color.PowderBlue
        Me.BtnMod3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMod3.Location = New System.Drawing.Point(368, 8)
        Me.BtnMod3.Name = "BtnMod3"
        Me.BtnMod3.Size = New System.Drawing.Size(125, 26)
        Me.BtnMod3.TabIndex = 13
        Me.BtnMod3.Text = "制御/画像テスト"
        Me.BtnMod3.UseVisualStyleBackColor = False
        '
        'CmdRD
        '
        Me.CmdRD.BackColor = System.Drawing.Color.SpringGreen
        Me.CmdRD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRD.Location = New System.Drawing.Point(135, 59)
        Me.CmdRD.Name = "CmdRD"
        Me.CmdRD.Size = New System.Drawing.Size(104, 22)
        Me.CmdRD.TabIndex = 24
        Me.CmdRD.Text = "モニタデータ(RD)"
        Me.CmdRD.UseVisualStyleBackColor = False
        '
        'BtnMod2
        '
        Me.BtnMod2.BackColor = System.Drawing.Color.PowderBlue
        Me.BtnMod2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMod2.Location = New System.Drawing.Point(251, 8)
        Me.BtnMod2.Name = "BtnMod2"
        Me.BtnMod2.Size = New System.Drawing.Size(114, 26)
        Me.BtnMod2.TabIndex = 12
        Me.BtnMod2.Text = "RCPテスト"
        Me.BtnMod2.UseVisualStyleBackColor = False
        '
        'CmdRAS
        '
        Me.CmdRAS.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRAS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRAS.Location = New System.Drawing.Point(6, 130)
        Me.CmdRAS.Name = "CmdRAS"
        Me.CmdRAS.Size = New System.Drawing.Size(123, 22)
        Me.CmdRAS.TabIndex = 23
        Me.CmdRAS.Text = "設定範囲(RAS)"
        Me.CmdRAS.UseVisualStyleBackColor = False
        '
        'CmdRK
        '
        Me.CmdRK.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRK.Location = New System.Drawing.Point(6, 11)
        Me.CmdRK.Name = "CmdRK"
        Me.CmdRK.Size = New System.Drawing.Size(123, 22)
        Me.CmdRK.TabIndex = 18
        Me.CmdRK.Text = "機種データ（RK)"
        Me.CmdRK.UseVisualStyleBackColor = False
        '
        'CmdRE
        '
        Me.CmdRE.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRE.Location = New System.Drawing.Point(6, 106)
        Me.CmdRE.Name = "CmdRE"
        Me.CmdRE.Size = New System.Drawing.Size(123, 22)
        Me.CmdRE.TabIndex = 22
        Me.CmdRE.Text = "エラー情報(RE)"
        Me.CmdRE.UseVisualStyleBackColor = False
        '
        'CmdRFD
        '
        Me.CmdRFD.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRFD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRFD.Location = New System.Drawing.Point(6, 59)
        Me.CmdRFD.Name = "CmdRFD"
        Me.CmdRFD.Size = New System.Drawing.Size(123, 22)
        Me.CmdRFD.TabIndex = 20
        Me.CmdRFD.Text = "モニタデータFMT(RFD)"
        Me.CmdRFD.UseVisualStyleBackColor = False
        '
        'CmdRFS
        '
        Me.CmdRFS.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRFS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRFS.Location = New System.Drawing.Point(6, 82)
        Me.CmdRFS.Name = "CmdRFS"
        Me.CmdRFS.Size = New System.Drawing.Size(123, 22)
        Me.CmdRFS.TabIndex = 21
        Me.CmdRFS.Text = "設定FMT(RFS)"
        Me.CmdRFS.UseVisualStyleBackColor = False
        '
        'LabelFuk
        '
        Me.LabelFuk.AutoSize = True
        Me.LabelFuk.Font = New System.Drawing.Font("MS UI Gothic", 7.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelFuk.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelFuk.Location = New System.Drawing.Point(424, 111)
        Me.LabelFuk.Name = "LabelFuk"
        Me.LabelFuk.Size = New System.Drawing.Size(215, 11)
        Me.LabelFuk.TabIndex = 187
        Me.LabelFuk.Text = "Produced by TalleTix co. ltd."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmdHelp4)
        Me.GroupBox3.Controls.Add(Me.CmdHelp3)
        Me.GroupBox3.Controls.Add(Me.CmdHelp2)
        Me.GroupBox3.Controls.Add(Me.CmdHelp1)
        Me.GroupBox3.Controls.Add(Me.ChkBut4)
        Me.GroupBox3.Controls.Add(Me.SetAreaGrid)
        Me.GroupBox3.Controls.Add(Me.SetAreaClearButton)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.ChkBut3)
        Me.GroupBox3.Controls.Add(Me.ChkBut2)
        Me.GroupBox3.Controls.Add(Me.ChkBut1)
        Me.GroupBox3.Controls.Add(Me.ErrorGrid)
        Me.GroupBox3.Controls.Add(Me.SettingGrid)
        Me.GroupBox3.Controls.Add(Me.FormatGrid)
        Me.GroupBox3.Controls.Add(Me.SettingClearButton)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.ErrorClearButton)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.FormatClearButton)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(8, 434)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1008, 286)
        Me.GroupBox3.TabIndex = 187
        Me.GroupBox3.TabStop = False
        '
        'CmdHelp4
        '
        Me.CmdHelp4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp4.ForeColor = System.Drawing.Color.Black
        Me.CmdHelp4.Location = New System.Drawing.Point(842, 140)
        Me.CmdHelp4.Name = "CmdHelp4"
        Me.CmdHelp4.Size = New System.Drawing.Size(49, 24)
        Me.CmdHelp4.TabIndex = 206
        Me.CmdHelp4.Text = "Help4"
        Me.CmdHelp4.UseVisualStyleBackColor = False
        '
        'CmdHelp3
        '
        Me.CmdHelp3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp3.ForeColor = System.Drawing.Color.Black
        Me.CmdHelp3.Location = New System.Drawing.Point(347, 140)
        Me.CmdHelp3.Name = "CmdHelp3"
        Me.CmdHelp3.Size = New System.Drawing.Size(49, 24)
        Me.CmdHelp3.TabIndex = 205
        Me.CmdHelp3.Text = "Help3"
        Me.CmdHelp3.UseVisualStyleBackColor = False
        '
        'CmdHelp2
        '
        Me.CmdHelp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp2.ForeColor = System.Drawing.Color.Black
        Me.CmdHelp2.Location = New System.Drawing.Point(842, 5)
        Me.CmdHelp2.Name = "CmdHelp2"
        Me.CmdHelp2.Size = New System.Drawing.Size(49, 24)
        Me.CmdHelp2.TabIndex = 204
        Me.CmdHelp2.Text = "Help2"
        Me.CmdHelp2.UseVisualStyleBackColor = False
        '
        'CmdHelp1
        '
        Me.CmdHelp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp1.ForeColor = System.Drawing.Color.Black
        Me.CmdHelp1.Location = New System.Drawing.Point(345, 5)
        Me.CmdHelp1.Name = "CmdHelp1"
        Me.CmdHelp1.Size = New System.Drawing.Size(49, 24)
        Me.CmdHelp1.TabIndex = 203
        Me.CmdHelp1.Text = "Help1"
        Me.CmdHelp1.UseVisualStyleBackColor = False
        '
        'ChkBut4
        '
        Me.ChkBut4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkBut4.ForeColor = System.Drawing.Color.Black
        Me.ChkBut4.Location = New System.Drawing.Point(760, 140)
        Me.ChkBut4.Name = "ChkBut4"
        Me.ChkBut4.Size = New System.Drawing.Size(76, 24)
        Me.ChkBut4.TabIndex = 202
        Me.ChkBut4.Text = "Errチェック"
        Me.ChkBut4.UseVisualStyleBackColor = False
        '
        'SetAreaGrid
        '
        Me.SetAreaGrid.AllowUserToAddRows = False
        Me.SetAreaGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SetAreaGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.SetAreaGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SetAreaGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.SetAreaGrid.ColumnHeadersHeight = 18
        Me.SetAreaGrid.Location = New System.Drawing.Point(511, 165)
        Me.SetAreaGrid.Name = "SetAreaGrid"
        Me.SetAreaGrid.RowHeadersWidth = 15
        DataGridViewCellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SetAreaGrid.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.SetAreaGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SetAreaGrid.RowTemplate.Height = 15
        Me.SetAreaGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SetAreaGrid.Size = New System.Drawing.Size(487, 108)
        Me.SetAreaGrid.TabIndex = 201
        '
        'SetAreaClearButton
        '
        Me.SetAreaClearButton.BackColor = System.Drawing.Color.White
        Me.SetAreaClearButton.Enabled = False
        Me.SetAreaClearButton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SetAreaClearButton.Location = New System.Drawing.Point(628, 140)
        Me.SetAreaClearButton.Name = "SetAreaClearButton"
        Me.SetAreaClearButton.Size = New System.Drawing.Size(120, 24)
        Me.SetAreaClearButton.TabIndex = 200
        Me.SetAreaClearButton.Text = "フォーマットクリア"
        Me.SetAreaClearButton.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(509, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(126, 16)
        Me.Label24.TabIndex = 199
        Me.Label24.Text = "設定範囲データ"
        '
        'ChkBut3
        '
        Me.ChkBut3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkBut3.ForeColor = System.Drawing.Color.Black
        Me.ChkBut3.Location = New System.Drawing.Point(265, 140)
        Me.ChkBut3.Name = "ChkBut3"
        Me.ChkBut3.Size = New System.Drawing.Size(76, 24)
        Me.ChkBut3.TabIndex = 198
        Me.ChkBut3.Text = "Errチェック"
        Me.ChkBut3.UseVisualStyleBackColor = False
        '
        'ChkBut2
        '
        Me.ChkBut2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkBut2.ForeColor = System.Drawing.Color.Black
        Me.ChkBut2.Location = New System.Drawing.Point(760, 5)
        Me.ChkBut2.Name = "ChkBut2"
        Me.ChkBut2.Size = New System.Drawing.Size(76, 24)
        Me.ChkBut2.TabIndex = 197
        Me.ChkBut2.Text = "Errチェック"
        Me.ChkBut2.UseVisualStyleBackColor = False
        '
        'ChkBut1
        '
        Me.ChkBut1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkBut1.ForeColor = System.Drawing.Color.Black
        Me.ChkBut1.Location = New System.Drawing.Point(263, 5)
        Me.ChkBut1.Name = "ChkBut1"
        Me.ChkBut1.Size = New System.Drawing.Size(76, 24)
        Me.ChkBut1.TabIndex = 196
        Me.ChkBut1.Text = "Errチェック"
        Me.ChkBut1.UseVisualStyleBackColor = False
        '
        'ErrorGrid
        '
        Me.ErrorGrid.AllowUserToAddRows = False
        Me.ErrorGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ErrorGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle26
        Me.ErrorGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ErrorGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.ErrorGrid.ColumnHeadersHeight = 18
        Me.ErrorGrid.Location = New System.Drawing.Point(9, 165)
        Me.ErrorGrid.Name = "ErrorGrid"
        Me.ErrorGrid.RowHeadersWidth = 15
        DataGridViewCellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ErrorGrid.RowsDefaultCellStyle = DataGridViewCellStyle28
        Me.ErrorGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ErrorGrid.RowTemplate.Height = 15
        Me.ErrorGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ErrorGrid.Size = New System.Drawing.Size(494, 108)
        Me.ErrorGrid.TabIndex = 195
        '
        'SettingGrid
        '
        Me.SettingGrid.AllowUserToAddRows = False
        Me.SettingGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SettingGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.SettingGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SettingGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.SettingGrid.ColumnHeadersHeight = 18
        Me.SettingGrid.Location = New System.Drawing.Point(511, 30)
        Me.SettingGrid.Name = "SettingGrid"
        Me.SettingGrid.RowHeadersWidth = 15
        DataGridViewCellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SettingGrid.RowsDefaultCellStyle = DataGridViewCellStyle31
        Me.SettingGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SettingGrid.RowTemplate.Height = 15
        Me.SettingGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SettingGrid.Size = New System.Drawing.Size(487, 108)
        Me.SettingGrid.TabIndex = 194
        '
        'FormatGrid
        '
        Me.FormatGrid.AllowUserToAddRows = False
        Me.FormatGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormatGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.FormatGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FormatGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.FormatGrid.ColumnHeadersHeight = 18
        Me.FormatGrid.Location = New System.Drawing.Point(9, 30)
        Me.FormatGrid.Name = "FormatGrid"
        Me.FormatGrid.RowHeadersWidth = 15
        DataGridViewCellStyle34.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormatGrid.RowsDefaultCellStyle = DataGridViewCellStyle34
        Me.FormatGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormatGrid.RowTemplate.Height = 15
        Me.FormatGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FormatGrid.Size = New System.Drawing.Size(494, 108)
        Me.FormatGrid.TabIndex = 193
        '
        'SettingClearButton
        '
        Me.SettingClearButton.BackColor = System.Drawing.Color.White
        Me.SettingClearButton.Enabled = False
        Me.SettingClearButton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SettingClearButton.Location = New System.Drawing.Point(628, 5)
        Me.SettingClearButton.Name = "SettingClearButton"
        Me.SettingClearButton.Size = New System.Drawing.Size(120, 24)
        Me.SettingClearButton.TabIndex = 192
        Me.SettingClearButton.Text = "フォーマットクリア"
        Me.SettingClearButton.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(509, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(126, 16)
        Me.Label19.TabIndex = 191
        Me.Label19.Text = "設定フォーマットデータ"
        '
        'ErrorClearButton
        '
        Me.ErrorClearButton.BackColor = System.Drawing.Color.White
        Me.ErrorClearButton.Enabled = False
        Me.ErrorClearButton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ErrorClearButton.Location = New System.Drawing.Point(139, 140)
        Me.ErrorClearButton.Name = "ErrorClearButton"
        Me.ErrorClearButton.Size = New System.Drawing.Size(120, 24)
        Me.ErrorClearButton.TabIndex = 190
        Me.ErrorClearButton.Text = "フォーマットクリア"
        Me.ErrorClearButton.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(7, 146)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 16)
        Me.Label18.TabIndex = 189
        Me.Label18.Text = "エラー情報データ"
        '
        'FormatClearButton
        '
        Me.FormatClearButton.BackColor = System.Drawing.Color.White
        Me.FormatClearButton.Enabled = False
        Me.FormatClearButton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.FormatClearButton.Location = New System.Drawing.Point(137, 5)
        Me.FormatClearButton.Name = "FormatClearButton"
        Me.FormatClearButton.Size = New System.Drawing.Size(120, 24)
        Me.FormatClearButton.TabIndex = 188
        Me.FormatClearButton.Text = "フォーマットクリア"
        Me.FormatClearButton.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 187
        Me.Label9.Text = "測定フォーマットデータ"
        '
        'V2JEHCTest1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1030, 734)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.RecvLogText)
        Me.Controls.Add(Me.RecvText)
        Me.Controls.Add(Me.SendText)
        Me.Controls.Add(Me.SMonitorGrid)
        Me.Controls.Add(Me.WSTEXT)
        Me.Controls.Add(Me.MonitorGrid)
        Me.Controls.Add(Me.WK2TEXT)
        Me.Controls.Add(Me.WKTEXT)
        Me.Controls.Add(Me.CmdWS)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CmdWK2)
        Me.Controls.Add(Me.CmdWK)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TextCopyButton)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CSVButton)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LogClearButton)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "V2JEHCTest1"
        Me.Text = "V2JEHCTest"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.MonitorGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SMonitorGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.SetAreaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SettingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormatGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
