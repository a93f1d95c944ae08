Namespace V2JEHCTest
Partial Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.SendText = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.RecvText = New System.Windows.Forms.TextBox
        Me.RCPIFMTGrid = New System.Windows.Forms.DataGridView
        Me.RCPIFMTClearButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.RCPDFMTGrid = New System.Windows.Forms.DataGridView
        Me.RCPDFMTClearButton = New System.Windows.Forms.Button
        Me.RCPIGrid = New System.Windows.Forms.DataGridView
        Me.Label0 = New System.Windows.Forms.Label
        Me.CmdRet = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.KNO = New System.Windows.Forms.TextBox
        Me.Port2 = New System.Windows.Forms.TextBox
        Me.IPAddBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.RecvTimeText = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TimeoutText = New System.Windows.Forms.TextBox
        Me.RCPIClearButton = New System.Windows.Forms.Button
        Me.CmdRFRD = New System.Windows.Forms.Button
        Me.CmdRFRI = New System.Windows.Forms.Button
        Me.CmdRRD = New System.Windows.Forms.Button
        Me.CmdRRI = New System.Windows.Forms.Button
        Me.RCPDGrid = New System.Windows.Forms.DataGridView
        Me.RRIsubText = New System.Windows.Forms.TextBox
        Me.RRItnkbText = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.RRDtnkbText = New System.Windows.Forms.TextBox
        Me.RRDsubtext = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.CmdCSVRI = New System.Windows.Forms.Button
        Me.CmbCsvRFI = New System.Windows.Forms.Button
        Me.CmdCsvRFD = New System.Windows.Forms.Button
        Me.CmdChk3 = New System.Windows.Forms.Button
        Me.CmdChk4 = New System.Windows.Forms.Button
        Me.CmdHelp1 = New System.Windows.Forms.Button
        Me.CmdHelp2 = New System.Windows.Forms.Button
        Me.CmdChk5 = New System.Windows.Forms.Button
        Me.CmdHelp3 = New System.Windows.Forms.Button
        Me.CmdWRI = New System.Windows.Forms.Button
        Me.Waitms = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.CmdWRI2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.CmdWRD2 = New System.Windows.Forms.Button
        Me.CmdWRD = New System.Windows.Forms.Button
        Me.CmdHelp4 = New System.Windows.Forms.Button
        Me.CmdChk6 = New System.Windows.Forms.Button
        Me.RCPDClearButton = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.CmdCSVRD = New System.Windows.Forms.Button
        Me.BtnMod4 = New System.Windows.Forms.Button
        CType(Me.RCPIFMTGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RCPDFMTGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RCPIGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RCPDGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(98, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 14)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "送信"
        '
        'SendText
        '
        Me.SendText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SendText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SendText.Location = New System.Drawing.Point(126, 38)
        Me.SendText.Name = "SendText"
        Me.SendText.ReadOnly = True
        Me.SendText.Size = New System.Drawing.Size(642, 19)
        Me.SendText.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(98, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 26)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "受信"
        '
        'RecvText
        '
        Me.RecvText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RecvText.Location = New System.Drawing.Point(126, 64)
        Me.RecvText.Multiline = True
        Me.RecvText.Name = "RecvText"
        Me.RecvText.ReadOnly = True
        Me.RecvText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecvText.Size = New System.Drawing.Size(874, 143)
        Me.RecvText.TabIndex = 17
        '
        'RCPIFMTGrid
        '
        Me.RCPIFMTGrid.AllowUserToAddRows = False
        Me.RCPIFMTGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPIFMTGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RCPIFMTGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPIFMTGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RCPIFMTGrid.ColumnHeadersHeight = 18
        Me.RCPIFMTGrid.Location = New System.Drawing.Point(6, 233)
        Me.RCPIFMTGrid.Name = "RCPIFMTGrid"
        Me.RCPIFMTGrid.RowHeadersWidth = 15
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPIFMTGrid.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.RCPIFMTGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPIFMTGrid.RowTemplate.Height = 15
        Me.RCPIFMTGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPIFMTGrid.Size = New System.Drawing.Size(494, 194)
        Me.RCPIFMTGrid.TabIndex = 64
        '
        'RCPIFMTClearButton
        '
        Me.RCPIFMTClearButton.BackColor = System.Drawing.Color.SeaShell
        Me.RCPIFMTClearButton.Enabled = False
        Me.RCPIFMTClearButton.Location = New System.Drawing.Point(101, 1)
        Me.RCPIFMTClearButton.Name = "RCPIFMTClearButton"
        Me.RCPIFMTClearButton.Size = New System.Drawing.Size(92, 19)
        Me.RCPIFMTClearButton.TabIndex = 63
        Me.RCPIFMTClearButton.Text = "フォーマットクリア"
        Me.RCPIFMTClearButton.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "RFRIフォマット"
        '
        'RCPDFMTGrid
        '
        Me.RCPDFMTGrid.AllowUserToAddRows = False
        Me.RCPDFMTGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPDFMTGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.RCPDFMTGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPDFMTGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.RCPDFMTGrid.ColumnHeadersHeight = 18
        Me.RCPDFMTGrid.Location = New System.Drawing.Point(505, 233)
        Me.RCPDFMTGrid.Name = "RCPDFMTGrid"
        Me.RCPDFMTGrid.RowHeadersWidth = 15
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPDFMTGrid.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.RCPDFMTGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPDFMTGrid.RowTemplate.Height = 15
        Me.RCPDFMTGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPDFMTGrid.Size = New System.Drawing.Size(494, 194)
        Me.RCPDFMTGrid.TabIndex = 67
        '
        'RCPDFMTClearButton
        '
        Me.RCPDFMTClearButton.BackColor = System.Drawing.Color.SeaShell
        Me.RCPDFMTClearButton.Enabled = False
        Me.RCPDFMTClearButton.Location = New System.Drawing.Point(100, 1)
        Me.RCPDFMTClearButton.Name = "RCPDFMTClearButton"
        Me.RCPDFMTClearButton.Size = New System.Drawing.Size(92, 19)
        Me.RCPDFMTClearButton.TabIndex = 66
        Me.RCPDFMTClearButton.Text = "フォーマットクリア"
        Me.RCPDFMTClearButton.UseVisualStyleBackColor = False
        '
        'RCPIGrid
        '
        Me.RCPIGrid.AllowUserToAddRows = False
        Me.RCPIGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPIGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.RCPIGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPIGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.RCPIGrid.ColumnHeadersHeight = 18
        Me.RCPIGrid.Location = New System.Drawing.Point(6, 456)
        Me.RCPIGrid.Name = "RCPIGrid"
        Me.RCPIGrid.RowHeadersWidth = 15
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPIGrid.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.RCPIGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPIGrid.RowTemplate.Height = 15
        Me.RCPIGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPIGrid.Size = New System.Drawing.Size(494, 197)
        Me.RCPIGrid.TabIndex = 69
        '
        'Label0
        '
        Me.Label0.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label0.ForeColor = System.Drawing.Color.DarkRed
        Me.Label0.Location = New System.Drawing.Point(4, 4)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(254, 27)
        Me.Label0.TabIndex = 71
        Me.Label0.Text = "レシピ―テスト"
        '
        'CmdRet
        '
        Me.CmdRet.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdRet.Location = New System.Drawing.Point(896, 6)
        Me.CmdRet.Name = "CmdRet"
        Me.CmdRet.Size = New System.Drawing.Size(103, 27)
        Me.CmdRet.TabIndex = 72
        Me.CmdRet.Text = "戻る（Close)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(160, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 12)
        Me.Label22.TabIndex = 153
        Me.Label22.Text = "機器No."
        '
        'KNO
        '
        Me.KNO.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.KNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KNO.Location = New System.Drawing.Point(216, 8)
        Me.KNO.Name = "KNO"
        Me.KNO.ReadOnly = True
        Me.KNO.Size = New System.Drawing.Size(59, 22)
        Me.KNO.TabIndex = 152
        Me.KNO.Text = "0001"
        Me.KNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Port2
        '
        Me.Port2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port2.Location = New System.Drawing.Point(598, 8)
        Me.Port2.Name = "Port2"
        Me.Port2.ReadOnly = True
        Me.Port2.Size = New System.Drawing.Size(59, 22)
        Me.Port2.TabIndex = 148
        Me.Port2.Text = "00000"
        Me.Port2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IPAddBox
        '
        Me.IPAddBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IPAddBox.Location = New System.Drawing.Point(351, 8)
        Me.IPAddBox.Name = "IPAddBox"
        Me.IPAddBox.ReadOnly = True
        Me.IPAddBox.Size = New System.Drawing.Size(185, 22)
        Me.IPAddBox.TabIndex = 146
        Me.IPAddBox.Text = "192.168.254.xxx"
        Me.IPAddBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(544, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 145
        Me.Label10.Text = "Port2:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(283, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 144
        Me.Label9.Text = "IPaddress"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "csv"
        Me.SaveFileDialog2.Filter = "CSVファイル(*.csv)|*.csv"
        Me.SaveFileDialog2.Title = "保存CSVファイルの指定"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(979, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 16)
        Me.Label15.TabIndex = 159
        Me.Label15.Text = "ms"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(870, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 16)
        Me.Label14.TabIndex = 158
        Me.Label14.Text = "ms"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(892, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 15)
        Me.Label13.TabIndex = 157
        Me.Label13.Text = "RcvTim"
        '
        'RecvTimeText
        '
        Me.RecvTimeText.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvTimeText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.RecvTimeText.Location = New System.Drawing.Point(938, 38)
        Me.RecvTimeText.MaxLength = 5
        Me.RecvTimeText.Name = "RecvTimeText"
        Me.RecvTimeText.ReadOnly = True
        Me.RecvTimeText.Size = New System.Drawing.Size(40, 20)
        Me.RecvTimeText.TabIndex = 156
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(771, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.TabIndex = 155
        Me.Label12.Text = "Timeout"
        '
        'TimeoutText
        '
        Me.TimeoutText.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeoutText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TimeoutText.Location = New System.Drawing.Point(819, 38)
        Me.TimeoutText.MaxLength = 5
        Me.TimeoutText.Name = "TimeoutText"
        Me.TimeoutText.ReadOnly = True
        Me.TimeoutText.Size = New System.Drawing.Size(49, 20)
        Me.TimeoutText.TabIndex = 154
        Me.TimeoutText.Text = "500"
        Me.TimeoutText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RCPIClearButton
        '
        Me.RCPIClearButton.BackColor = System.Drawing.Color.SeaShell
        Me.RCPIClearButton.Enabled = False
        Me.RCPIClearButton.Location = New System.Drawing.Point(37, 2)
        Me.RCPIClearButton.Name = "RCPIClearButton"
        Me.RCPIClearButton.Size = New System.Drawing.Size(92, 19)
        Me.RCPIClearButton.TabIndex = 160
        Me.RCPIClearButton.Text = "フォーマットクリア"
        Me.RCPIClearButton.UseVisualStyleBackColor = False
        '
        'CmdRFRD
        '
        Me.CmdRFRD.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRFRD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRFRD.Location = New System.Drawing.Point(5, 59)
        Me.CmdRFRD.Name = "CmdRFRD"
        Me.CmdRFRD.Size = New System.Drawing.Size(90, 22)
        Me.CmdRFRD.TabIndex = 162
        Me.CmdRFRD.Text = "RCP:DataFMT"
        Me.CmdRFRD.UseVisualStyleBackColor = False
        '
        'CmdRFRI
        '
        Me.CmdRFRI.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRFRI.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRFRI.Location = New System.Drawing.Point(5, 36)
        Me.CmdRFRI.Name = "CmdRFRI"
        Me.CmdRFRI.Size = New System.Drawing.Size(90, 22)
        Me.CmdRFRI.TabIndex = 161
        Me.CmdRFRI.Text = "RCP:IndexFMT"
        Me.CmdRFRI.UseVisualStyleBackColor = False
        '
        'CmdRRD
        '
        Me.CmdRRD.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRRD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRRD.Location = New System.Drawing.Point(5, 180)
        Me.CmdRRD.Name = "CmdRRD"
        Me.CmdRRD.Size = New System.Drawing.Size(90, 22)
        Me.CmdRRD.TabIndex = 164
        Me.CmdRRD.Text = "RCP:Data読込"
        Me.CmdRRD.UseVisualStyleBackColor = False
        '
        'CmdRRI
        '
        Me.CmdRRI.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRRI.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRRI.Location = New System.Drawing.Point(5, 120)
        Me.CmdRRI.Name = "CmdRRI"
        Me.CmdRRI.Size = New System.Drawing.Size(90, 22)
        Me.CmdRRI.TabIndex = 163
        Me.CmdRRI.Text = "RCP:Index読込"
        Me.CmdRRI.UseVisualStyleBackColor = False
        '
        'RCPDGrid
        '
        Me.RCPDGrid.AllowUserToAddRows = False
        Me.RCPDGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPDGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.RCPDGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPDGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.RCPDGrid.ColumnHeadersHeight = 18
        Me.RCPDGrid.Location = New System.Drawing.Point(506, 456)
        Me.RCPDGrid.Name = "RCPDGrid"
        Me.RCPDGrid.RowHeadersWidth = 15
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPDGrid.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.RCPDGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPDGrid.RowTemplate.Height = 15
        Me.RCPDGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCPDGrid.Size = New System.Drawing.Size(494, 197)
        Me.RCPDGrid.TabIndex = 165
        '
        'RRIsubText
        '
        Me.RRIsubText.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RRIsubText.Location = New System.Drawing.Point(8, 96)
        Me.RRIsubText.Name = "RRIsubText"
        Me.RRIsubText.Size = New System.Drawing.Size(59, 22)
        Me.RRIsubText.TabIndex = 168
        Me.RRIsubText.Text = "00001"
        Me.RRIsubText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RRItnkbText
        '
        Me.RRItnkbText.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RRItnkbText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.RRItnkbText.Location = New System.Drawing.Point(74, 96)
        Me.RRItnkbText.MaxLength = 5
        Me.RRItnkbText.Name = "RRItnkbText"
        Me.RRItnkbText.Size = New System.Drawing.Size(16, 22)
        Me.RRItnkbText.TabIndex = 169
        Me.RRItnkbText.Text = "A"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 12)
        Me.Label7.TabIndex = 170
        Me.Label7.Text = "SubNo."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(72, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 12)
        Me.Label8.TabIndex = 171
        Me.Label8.Text = "転送KB"
        '
        'RRDtnkbText
        '
        Me.RRDtnkbText.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RRDtnkbText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.RRDtnkbText.Location = New System.Drawing.Point(74, 155)
        Me.RRDtnkbText.MaxLength = 5
        Me.RRDtnkbText.Name = "RRDtnkbText"
        Me.RRDtnkbText.Size = New System.Drawing.Size(16, 22)
        Me.RRDtnkbText.TabIndex = 173
        Me.RRDtnkbText.Text = "A"
        '
        'RRDsubtext
        '
        Me.RRDsubtext.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RRDsubtext.Location = New System.Drawing.Point(8, 155)
        Me.RRDsubtext.Name = "RRDsubtext"
        Me.RRDsubtext.Size = New System.Drawing.Size(59, 22)
        Me.RRDsubtext.TabIndex = 172
        Me.RRDsubtext.Text = "00001"
        Me.RRDsubtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(72, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 12)
        Me.Label11.TabIndex = 175
        Me.Label11.Text = "転送KB"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 142)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 12)
        Me.Label16.TabIndex = 174
        Me.Label16.Text = "SubNo."
        '
        'CmdCSVRI
        '
        Me.CmdCSVRI.BackColor = System.Drawing.Color.SeaShell
        Me.CmdCSVRI.Enabled = False
        Me.CmdCSVRI.Location = New System.Drawing.Point(131, 2)
        Me.CmdCSVRI.Name = "CmdCSVRI"
        Me.CmdCSVRI.Size = New System.Drawing.Size(92, 19)
        Me.CmdCSVRI.TabIndex = 176
        Me.CmdCSVRI.Text = "CSV出力(RI)"
        Me.CmdCSVRI.UseVisualStyleBackColor = False
        '
        'CmbCsvRFI
        '
        Me.CmbCsvRFI.BackColor = System.Drawing.Color.SeaShell
        Me.CmbCsvRFI.Enabled = False
        Me.CmbCsvRFI.Location = New System.Drawing.Point(196, 1)
        Me.CmbCsvRFI.Name = "CmbCsvRFI"
        Me.CmbCsvRFI.Size = New System.Drawing.Size(92, 19)
        Me.CmbCsvRFI.TabIndex = 177
        Me.CmbCsvRFI.Text = "CSV出力(RFI)"
        Me.CmbCsvRFI.UseVisualStyleBackColor = False
        '
        'CmdCsvRFD
        '
        Me.CmdCsvRFD.BackColor = System.Drawing.Color.SeaShell
        Me.CmdCsvRFD.Enabled = False
        Me.CmdCsvRFD.Location = New System.Drawing.Point(195, 1)
        Me.CmdCsvRFD.Name = "CmdCsvRFD"
        Me.CmdCsvRFD.Size = New System.Drawing.Size(92, 19)
        Me.CmdCsvRFD.TabIndex = 178
        Me.CmdCsvRFD.Text = "CSV出力(RFD)"
        Me.CmdCsvRFD.UseVisualStyleBackColor = False
        '
        'CmdChk3
        '
        Me.CmdChk3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdChk3.Location = New System.Drawing.Point(363, 1)
        Me.CmdChk3.Name = "CmdChk3"
        Me.CmdChk3.Size = New System.Drawing.Size(76, 19)
        Me.CmdChk3.TabIndex = 179
        Me.CmdChk3.Text = "Errチェック"
        Me.CmdChk3.UseVisualStyleBackColor = False
        '
        'CmdChk4
        '
        Me.CmdChk4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdChk4.Location = New System.Drawing.Point(361, 1)
        Me.CmdChk4.Name = "CmdChk4"
        Me.CmdChk4.Size = New System.Drawing.Size(76, 19)
        Me.CmdChk4.TabIndex = 180
        Me.CmdChk4.Text = "Errチェック"
        Me.CmdChk4.UseVisualStyleBackColor = False
        '
        'CmdHelp1
        '
        Me.CmdHelp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp1.Location = New System.Drawing.Point(445, 1)
        Me.CmdHelp1.Name = "CmdHelp1"
        Me.CmdHelp1.Size = New System.Drawing.Size(47, 19)
        Me.CmdHelp1.TabIndex = 181
        Me.CmdHelp1.Text = "Help1"
        Me.CmdHelp1.UseVisualStyleBackColor = False
        '
        'CmdHelp2
        '
        Me.CmdHelp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp2.Location = New System.Drawing.Point(443, 1)
        Me.CmdHelp2.Name = "CmdHelp2"
        Me.CmdHelp2.Size = New System.Drawing.Size(47, 19)
        Me.CmdHelp2.TabIndex = 182
        Me.CmdHelp2.Text = "Help2"
        Me.CmdHelp2.UseVisualStyleBackColor = False
        '
        'CmdChk5
        '
        Me.CmdChk5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdChk5.Location = New System.Drawing.Point(379, 2)
        Me.CmdChk5.Name = "CmdChk5"
        Me.CmdChk5.Size = New System.Drawing.Size(62, 19)
        Me.CmdChk5.TabIndex = 183
        Me.CmdChk5.Text = "Errチェック"
        Me.CmdChk5.UseVisualStyleBackColor = False
        '
        'CmdHelp3
        '
        Me.CmdHelp3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp3.Location = New System.Drawing.Point(442, 2)
        Me.CmdHelp3.Name = "CmdHelp3"
        Me.CmdHelp3.Size = New System.Drawing.Size(47, 19)
        Me.CmdHelp3.TabIndex = 184
        Me.CmdHelp3.Text = "Help3"
        Me.CmdHelp3.UseVisualStyleBackColor = False
        '
        'CmdWRI
        '
        Me.CmdWRI.BackColor = System.Drawing.Color.Gold
        Me.CmdWRI.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWRI.Location = New System.Drawing.Point(226, 0)
        Me.CmdWRI.Name = "CmdWRI"
        Me.CmdWRI.Size = New System.Drawing.Size(70, 22)
        Me.CmdWRI.TabIndex = 187
        Me.CmdWRI.Text = "WRI書(A)"
        Me.CmdWRI.UseVisualStyleBackColor = False
        '
        'Waitms
        '
        Me.Waitms.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Waitms.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Waitms.Location = New System.Drawing.Point(706, 10)
        Me.Waitms.MaxLength = 5
        Me.Waitms.Name = "Waitms"
        Me.Waitms.ReadOnly = True
        Me.Waitms.Size = New System.Drawing.Size(39, 20)
        Me.Waitms.TabIndex = 189
        Me.Waitms.Text = "20"
        Me.Waitms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(747, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 18)
        Me.Label17.TabIndex = 190
        Me.Label17.Text = "msec"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(675, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 16)
        Me.Label18.TabIndex = 191
        Me.Label18.Text = "Wait"
        '
        'CmdWRI2
        '
        Me.CmdWRI2.BackColor = System.Drawing.Color.Gold
        Me.CmdWRI2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWRI2.Location = New System.Drawing.Point(298, 0)
        Me.CmdWRI2.Name = "CmdWRI2"
        Me.CmdWRI2.Size = New System.Drawing.Size(70, 22)
        Me.CmdWRI2.TabIndex = 193
        Me.CmdWRI2.Text = "WRI書(D)"
        Me.CmdWRI2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CmdHelp1)
        Me.Panel1.Controls.Add(Me.CmdChk3)
        Me.Panel1.Controls.Add(Me.CmbCsvRFI)
        Me.Panel1.Controls.Add(Me.RCPIFMTClearButton)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(6, 210)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(493, 23)
        Me.Panel1.TabIndex = 194
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RCPDFMTClearButton)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.CmdHelp2)
        Me.Panel2.Controls.Add(Me.CmdChk4)
        Me.Panel2.Controls.Add(Me.CmdCsvRFD)
        Me.Panel2.Location = New System.Drawing.Point(505, 210)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(494, 23)
        Me.Panel2.TabIndex = 195
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 16)
        Me.Label4.TabIndex = 183
        Me.Label4.Text = "RFRDフォーマット"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.RCPIClearButton)
        Me.Panel3.Controls.Add(Me.CmdWRI2)
        Me.Panel3.Controls.Add(Me.CmdWRI)
        Me.Panel3.Controls.Add(Me.CmdHelp3)
        Me.Panel3.Controls.Add(Me.CmdChk5)
        Me.Panel3.Controls.Add(Me.CmdCSVRI)
        Me.Panel3.Location = New System.Drawing.Point(6, 432)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(493, 24)
        Me.Panel3.TabIndex = 196
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 15)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "RRI"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.CmdWRD2)
        Me.Panel4.Controls.Add(Me.CmdWRD)
        Me.Panel4.Controls.Add(Me.CmdHelp4)
        Me.Panel4.Controls.Add(Me.CmdChk6)
        Me.Panel4.Controls.Add(Me.RCPDClearButton)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.CmdCSVRD)
        Me.Panel4.Location = New System.Drawing.Point(505, 432)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(495, 24)
        Me.Panel4.TabIndex = 197
        '
        'CmdWRD2
        '
        Me.CmdWRD2.BackColor = System.Drawing.Color.Gold
        Me.CmdWRD2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWRD2.Location = New System.Drawing.Point(299, 1)
        Me.CmdWRD2.Name = "CmdWRD2"
        Me.CmdWRD2.Size = New System.Drawing.Size(70, 22)
        Me.CmdWRD2.TabIndex = 199
        Me.CmdWRD2.Text = "WRD書(D)"
        Me.CmdWRD2.UseVisualStyleBackColor = False
        '
        'CmdWRD
        '
        Me.CmdWRD.BackColor = System.Drawing.Color.Gold
        Me.CmdWRD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWRD.Location = New System.Drawing.Point(226, 1)
        Me.CmdWRD.Name = "CmdWRD"
        Me.CmdWRD.Size = New System.Drawing.Size(70, 22)
        Me.CmdWRD.TabIndex = 198
        Me.CmdWRD.Text = "WRD書(A)"
        Me.CmdWRD.UseVisualStyleBackColor = False
        '
        'CmdHelp4
        '
        Me.CmdHelp4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdHelp4.Location = New System.Drawing.Point(447, 1)
        Me.CmdHelp4.Name = "CmdHelp4"
        Me.CmdHelp4.Size = New System.Drawing.Size(47, 19)
        Me.CmdHelp4.TabIndex = 197
        Me.CmdHelp4.Text = "Help4"
        Me.CmdHelp4.UseVisualStyleBackColor = False
        '
        'CmdChk6
        '
        Me.CmdChk6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdChk6.Location = New System.Drawing.Point(381, 2)
        Me.CmdChk6.Name = "CmdChk6"
        Me.CmdChk6.Size = New System.Drawing.Size(62, 19)
        Me.CmdChk6.TabIndex = 196
        Me.CmdChk6.Text = "Errチェック"
        Me.CmdChk6.UseVisualStyleBackColor = False
        '
        'RCPDClearButton
        '
        Me.RCPDClearButton.BackColor = System.Drawing.Color.SeaShell
        Me.RCPDClearButton.Enabled = False
        Me.RCPDClearButton.Location = New System.Drawing.Point(35, 3)
        Me.RCPDClearButton.Name = "RCPDClearButton"
        Me.RCPDClearButton.Size = New System.Drawing.Size(92, 19)
        Me.RCPDClearButton.TabIndex = 194
        Me.RCPDClearButton.Text = "フォーマットクリア"
        Me.RCPDClearButton.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 15)
        Me.Label6.TabIndex = 195
        Me.Label6.Text = "RRD"
        '
        'CmdCSVRD
        '
        Me.CmdCSVRD.BackColor = System.Drawing.Color.SeaShell
        Me.CmdCSVRD.Enabled = False
        Me.CmdCSVRD.Location = New System.Drawing.Point(130, 3)
        Me.CmdCSVRD.Name = "CmdCSVRD"
        Me.CmdCSVRD.Size = New System.Drawing.Size(92, 19)
        Me.CmdCSVRD.TabIndex = 193
        Me.CmdCSVRD.Text = "CSV出力(RD)"
        Me.CmdCSVRD.UseVisualStyleBackColor = False
        '
        'BtnMod4
        '
        Me.BtnMod4.BackColor = System.Drawing.Color.PowderBlue
        Me.BtnMod4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMod4.Location = New System.Drawing.Point(804, 7)
        Me.BtnMod4.Name = "BtnMod4"
        Me.BtnMod4.Size = New System.Drawing.Size(86, 26)
        Me.BtnMod4.TabIndex = 198
        Me.BtnMod4.Text = "名称更新"
        Me.BtnMod4.UseVisualStyleBackColor = False
        '
        'V2JEHCTest2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(1007, 662)
        Me.Controls.Add(Me.BtnMod4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TimeoutText)
        Me.Controls.Add(Me.RecvTimeText)
        Me.Controls.Add(Me.Waitms)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.RRDtnkbText)
        Me.Controls.Add(Me.RRDsubtext)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.RRItnkbText)
        Me.Controls.Add(Me.RRIsubText)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SendText)
        Me.Controls.Add(Me.RecvText)
        Me.Controls.Add(Me.RCPDGrid)
        Me.Controls.Add(Me.CmdRRD)
        Me.Controls.Add(Me.CmdRRI)
        Me.Controls.Add(Me.CmdRFRD)
        Me.Controls.Add(Me.CmdRFRI)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.KNO)
        Me.Controls.Add(Me.Port2)
        Me.Controls.Add(Me.IPAddBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CmdRet)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.RCPIGrid)
        Me.Controls.Add(Me.RCPDFMTGrid)
        Me.Controls.Add(Me.RCPIFMTGrid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Name = "V2JEHCTest2"
        Me.Text = "V2JEHCTest2"
        CType(Me.RCPIFMTGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCPDFMTGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCPIGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCPDGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
