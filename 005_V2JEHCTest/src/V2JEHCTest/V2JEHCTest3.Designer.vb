Namespace V2JEHCTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V2JEHCTest3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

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
        Me.BtnMod1 = New System.Windows.Forms.Button
        Me.Label0 = New System.Windows.Forms.Label
        Me.RecvText = New System.Windows.Forms.TextBox
        Me.SendText = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TimeoutText = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.RecvTimeText = New System.Windows.Forms.TextBox
        Me.RfcButton = New System.Windows.Forms.Button
        Me.CmdRC = New System.Windows.Forms.Button
        Me.WcButton = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RCClearButton = New System.Windows.Forms.Button
        Me.RCFMTClearButton = New System.Windows.Forms.Button
        Me.RCGrid = New System.Windows.Forms.DataGridView
        Me.RCFMTGrid = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PcDirButton = New System.Windows.Forms.Button
        Me.CmdFtpDir = New System.Windows.Forms.Button
        Me.PicWriteButton = New System.Windows.Forms.Button
        Me.CmdPicR = New System.Windows.Forms.Button
        Me.Port1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.PCPass = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.MachineNoBox = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.FtpPasswordBox = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.FTPUSID = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.FTPPass = New System.Windows.Forms.TextBox
        Me.Port3 = New System.Windows.Forms.TextBox
        Me.RcpLabel8 = New System.Windows.Forms.Label
        Me.FTPPicWBox = New System.Windows.Forms.TextBox
        Me.RcpLabel7 = New System.Windows.Forms.Label
        Me.FTPPicRBox = New System.Windows.Forms.TextBox
        Me.IPAddBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnMod4 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RCGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RCFMTGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnMod1
        '
        Me.BtnMod1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMod1.Location = New System.Drawing.Point(880, 4)
        Me.BtnMod1.Name = "BtnMod1"
        Me.BtnMod1.Size = New System.Drawing.Size(110, 27)
        Me.BtnMod1.TabIndex = 82
        Me.BtnMod1.Text = "戻る（Close)"
        '
        'Label0
        '
        Me.Label0.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label0.ForeColor = System.Drawing.Color.DarkRed
        Me.Label0.Location = New System.Drawing.Point(9, 1)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(254, 25)
        Me.Label0.TabIndex = 81
        Me.Label0.Text = "制御　テスト"
        '
        'RecvText
        '
        Me.RecvText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RecvText.Location = New System.Drawing.Point(87, 64)
        Me.RecvText.Multiline = True
        Me.RecvText.Name = "RecvText"
        Me.RecvText.ReadOnly = True
        Me.RecvText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecvText.Size = New System.Drawing.Size(909, 140)
        Me.RecvText.TabIndex = 79
        '
        'SendText
        '
        Me.SendText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SendText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SendText.Location = New System.Drawing.Point(87, 41)
        Me.SendText.Name = "SendText"
        Me.SendText.ReadOnly = True
        Me.SendText.Size = New System.Drawing.Size(909, 20)
        Me.SendText.TabIndex = 86
        Me.SendText.Text = "WC    0001"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "送信データ"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "受信データ"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(711, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 16)
        Me.Label14.TabIndex = 161
        Me.Label14.Text = "ms"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(604, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 15)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "Timeout"
        '
        'TimeoutText
        '
        Me.TimeoutText.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeoutText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TimeoutText.Location = New System.Drawing.Point(657, 7)
        Me.TimeoutText.MaxLength = 5
        Me.TimeoutText.Name = "TimeoutText"
        Me.TimeoutText.ReadOnly = True
        Me.TimeoutText.Size = New System.Drawing.Size(49, 20)
        Me.TimeoutText.TabIndex = 159
        Me.TimeoutText.Text = "500"
        Me.TimeoutText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(854, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 16)
        Me.Label15.TabIndex = 166
        Me.Label15.Text = "ms"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(741, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 15)
        Me.Label13.TabIndex = 165
        Me.Label13.Text = "RecvTime"
        '
        'RecvTimeText
        '
        Me.RecvTimeText.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvTimeText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.RecvTimeText.Location = New System.Drawing.Point(802, 9)
        Me.RecvTimeText.MaxLength = 5
        Me.RecvTimeText.Name = "RecvTimeText"
        Me.RecvTimeText.ReadOnly = True
        Me.RecvTimeText.Size = New System.Drawing.Size(47, 20)
        Me.RecvTimeText.TabIndex = 164
        Me.RecvTimeText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RfcButton
        '
        Me.RfcButton.BackColor = System.Drawing.Color.PaleGreen
        Me.RfcButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RfcButton.Location = New System.Drawing.Point(149, 7)
        Me.RfcButton.Name = "RfcButton"
        Me.RfcButton.Size = New System.Drawing.Size(113, 22)
        Me.RfcButton.TabIndex = 167
        Me.RfcButton.Text = "RFC:制御通信FMT"
        Me.RfcButton.UseVisualStyleBackColor = False
        '
        'CmdRC
        '
        Me.CmdRC.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdRC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRC.Location = New System.Drawing.Point(267, 7)
        Me.CmdRC.Name = "CmdRC"
        Me.CmdRC.Size = New System.Drawing.Size(113, 22)
        Me.CmdRC.TabIndex = 168
        Me.CmdRC.Text = "RC:制御・読込"
        Me.CmdRC.UseVisualStyleBackColor = False
        '
        'WcButton
        '
        Me.WcButton.BackColor = System.Drawing.Color.Orange
        Me.WcButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.WcButton.Location = New System.Drawing.Point(384, 7)
        Me.WcButton.Name = "WcButton"
        Me.WcButton.Size = New System.Drawing.Size(113, 22)
        Me.WcButton.TabIndex = 169
        Me.WcButton.Text = "WC:制御・書込"
        Me.WcButton.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.RCClearButton)
        Me.Panel1.Controls.Add(Me.RCFMTClearButton)
        Me.Panel1.Controls.Add(Me.RCGrid)
        Me.Panel1.Controls.Add(Me.RCFMTGrid)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PcDirButton)
        Me.Panel1.Controls.Add(Me.CmdFtpDir)
        Me.Panel1.Controls.Add(Me.PicWriteButton)
        Me.Panel1.Controls.Add(Me.CmdPicR)
        Me.Panel1.Controls.Add(Me.Port1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.PCPass)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.MachineNoBox)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.FtpPasswordBox)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.FTPUSID)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.FTPPass)
        Me.Panel1.Controls.Add(Me.Port3)
        Me.Panel1.Controls.Add(Me.RcpLabel8)
        Me.Panel1.Controls.Add(Me.FTPPicWBox)
        Me.Panel1.Controls.Add(Me.RcpLabel7)
        Me.Panel1.Controls.Add(Me.FTPPicRBox)
        Me.Panel1.Controls.Add(Me.IPAddBox)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(-3, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1011, 584)
        Me.Panel1.TabIndex = 170
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(722, 213)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(276, 226)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 197
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FloralWhite
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(432, 213)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(276, 226)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 196
        Me.PictureBox1.TabStop = False
        '
        'RCClearButton
        '
        Me.RCClearButton.Enabled = False
        Me.RCClearButton.Location = New System.Drawing.Point(12, 147)
        Me.RCClearButton.Name = "RCClearButton"
        Me.RCClearButton.Size = New System.Drawing.Size(74, 24)
        Me.RCClearButton.TabIndex = 213
        Me.RCClearButton.Text = "データ・クリア"
        '
        'RCFMTClearButton
        '
        Me.RCFMTClearButton.Enabled = False
        Me.RCFMTClearButton.Location = New System.Drawing.Point(10, 27)
        Me.RCFMTClearButton.Name = "RCFMTClearButton"
        Me.RCFMTClearButton.Size = New System.Drawing.Size(74, 24)
        Me.RCFMTClearButton.TabIndex = 212
        Me.RCFMTClearButton.Text = "Formatクリア"
        '
        'RCGrid
        '
        Me.RCGrid.AllowUserToAddRows = False
        Me.RCGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RCGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RCGrid.ColumnHeadersHeight = 18
        Me.RCGrid.Location = New System.Drawing.Point(91, 128)
        Me.RCGrid.Name = "RCGrid"
        Me.RCGrid.RowHeadersWidth = 15
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCGrid.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.RCGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCGrid.RowTemplate.Height = 15
        Me.RCGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCGrid.Size = New System.Drawing.Size(909, 58)
        Me.RCGrid.TabIndex = 211
        '
        'RCFMTGrid
        '
        Me.RCFMTGrid.AllowUserToAddRows = False
        Me.RCFMTGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCFMTGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.RCFMTGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCFMTGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.RCFMTGrid.ColumnHeadersHeight = 18
        Me.RCFMTGrid.Location = New System.Drawing.Point(91, 5)
        Me.RCFMTGrid.Name = "RCFMTGrid"
        Me.RCFMTGrid.RowHeadersWidth = 15
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCFMTGrid.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.RCFMTGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCFMTGrid.RowTemplate.Height = 15
        Me.RCFMTGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RCFMTGrid.Size = New System.Drawing.Size(909, 119)
        Me.RCFMTGrid.TabIndex = 210
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 16)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "制御Format"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 208
        Me.Label2.Text = "制御(編集)"
        '
        'PcDirButton
        '
        Me.PcDirButton.BackColor = System.Drawing.Color.Gold
        Me.PcDirButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PcDirButton.Location = New System.Drawing.Point(266, 345)
        Me.PcDirButton.Name = "PcDirButton"
        Me.PcDirButton.Size = New System.Drawing.Size(136, 22)
        Me.PcDirButton.TabIndex = 207
        Me.PcDirButton.Text = "PCフォルダー照会"
        Me.PcDirButton.UseVisualStyleBackColor = False
        '
        'CmdFtpDir
        '
        Me.CmdFtpDir.BackColor = System.Drawing.Color.Gold
        Me.CmdFtpDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFtpDir.Location = New System.Drawing.Point(266, 319)
        Me.CmdFtpDir.Name = "CmdFtpDir"
        Me.CmdFtpDir.Size = New System.Drawing.Size(136, 22)
        Me.CmdFtpDir.TabIndex = 206
        Me.CmdFtpDir.Text = "FTPフォルダー照会"
        Me.CmdFtpDir.UseVisualStyleBackColor = False
        '
        'PicWriteButton
        '
        Me.PicWriteButton.BackColor = System.Drawing.Color.PaleGreen
        Me.PicWriteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicWriteButton.Location = New System.Drawing.Point(266, 407)
        Me.PicWriteButton.Name = "PicWriteButton"
        Me.PicWriteButton.Size = New System.Drawing.Size(136, 22)
        Me.PicWriteButton.TabIndex = 205
        Me.PicWriteButton.Text = "画像書込（PC⇒機器）"
        Me.PicWriteButton.UseVisualStyleBackColor = False
        '
        'CmdPicR
        '
        Me.CmdPicR.BackColor = System.Drawing.Color.PaleGreen
        Me.CmdPicR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPicR.Location = New System.Drawing.Point(266, 379)
        Me.CmdPicR.Name = "CmdPicR"
        Me.CmdPicR.Size = New System.Drawing.Size(136, 22)
        Me.CmdPicR.TabIndex = 204
        Me.CmdPicR.Text = "画像読込(機器⇒PC)"
        Me.CmdPicR.UseVisualStyleBackColor = False
        '
        'Port1
        '
        Me.Port1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Port1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port1.Location = New System.Drawing.Point(84, 265)
        Me.Port1.Name = "Port1"
        Me.Port1.Size = New System.Drawing.Size(59, 22)
        Me.Port1.TabIndex = 203
        Me.Port1.Text = "00000"
        Me.Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "Port 1:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 201
        Me.Label12.Text = "PC:Pass"
        '
        'PCPass
        '
        Me.PCPass.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PCPass.Location = New System.Drawing.Point(87, 346)
        Me.PCPass.Name = "PCPass"
        Me.PCPass.Size = New System.Drawing.Size(144, 19)
        Me.PCPass.TabIndex = 200
        Me.PCPass.Text = "C:\FTPPIC\"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(719, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 18)
        Me.Label8.TabIndex = 199
        Me.Label8.Text = "書込画像(PC⇒機器）"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(429, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 18)
        Me.Label11.TabIndex = 198
        Me.Label11.Text = "読込画像（機器⇒PC)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(17, 297)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 12)
        Me.Label27.TabIndex = 195
        Me.Label27.Text = "FTP画像通信"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(291, 238)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 12)
        Me.Label22.TabIndex = 194
        Me.Label22.Text = "機器No."
        '
        'MachineNoBox
        '
        Me.MachineNoBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.MachineNoBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MachineNoBox.Location = New System.Drawing.Point(343, 232)
        Me.MachineNoBox.Name = "MachineNoBox"
        Me.MachineNoBox.Size = New System.Drawing.Size(59, 22)
        Me.MachineNoBox.TabIndex = 193
        Me.MachineNoBox.Text = "0001"
        Me.MachineNoBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(88, 303)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(131, 12)
        Me.Label21.TabIndex = 192
        Me.Label21.Text = "0----+----1----+----2"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(253, 290)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 191
        Me.Label20.Text = "PassWord"
        '
        'FtpPasswordBox
        '
        Me.FtpPasswordBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FtpPasswordBox.Location = New System.Drawing.Point(327, 286)
        Me.FtpPasswordBox.Name = "FtpPasswordBox"
        Me.FtpPasswordBox.Size = New System.Drawing.Size(75, 19)
        Me.FtpPasswordBox.TabIndex = 190
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(256, 267)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 13)
        Me.Label19.TabIndex = 189
        Me.Label19.Text = "FTP:USID"
        '
        'FTPUSID
        '
        Me.FTPUSID.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FTPUSID.Location = New System.Drawing.Point(326, 264)
        Me.FTPUSID.Name = "FTPUSID"
        Me.FTPUSID.Size = New System.Drawing.Size(76, 19)
        Me.FTPUSID.TabIndex = 188
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 319)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 13)
        Me.Label18.TabIndex = 187
        Me.Label18.Text = "FTP:Pass"
        '
        'FTPPass
        '
        Me.FTPPass.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FTPPass.Location = New System.Drawing.Point(87, 317)
        Me.FTPPass.Name = "FTPPass"
        Me.FTPPass.Size = New System.Drawing.Size(144, 19)
        Me.FTPPass.TabIndex = 186
        '
        'Port3
        '
        Me.Port3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Port3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port3.Location = New System.Drawing.Point(173, 265)
        Me.Port3.Name = "Port3"
        Me.Port3.Size = New System.Drawing.Size(59, 22)
        Me.Port3.TabIndex = 184
        Me.Port3.Text = "00000"
        Me.Port3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RcpLabel8
        '
        Me.RcpLabel8.AutoSize = True
        Me.RcpLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel8.Location = New System.Drawing.Point(20, 411)
        Me.RcpLabel8.Name = "RcpLabel8"
        Me.RcpLabel8.Size = New System.Drawing.Size(53, 12)
        Me.RcpLabel8.TabIndex = 183
        Me.RcpLabel8.Text = "画像書込"
        '
        'FTPPicWBox
        '
        Me.FTPPicWBox.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.FTPPicWBox.Location = New System.Drawing.Point(79, 409)
        Me.FTPPicWBox.Name = "FTPPicWBox"
        Me.FTPPicWBox.Size = New System.Drawing.Size(181, 19)
        Me.FTPPicWBox.TabIndex = 182
        Me.FTPPicWBox.Text = "@E0002.jpg"
        '
        'RcpLabel7
        '
        Me.RcpLabel7.AutoSize = True
        Me.RcpLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel7.Location = New System.Drawing.Point(20, 383)
        Me.RcpLabel7.Name = "RcpLabel7"
        Me.RcpLabel7.Size = New System.Drawing.Size(53, 12)
        Me.RcpLabel7.TabIndex = 181
        Me.RcpLabel7.Text = "画像読込"
        '
        'FTPPicRBox
        '
        Me.FTPPicRBox.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.FTPPicRBox.Location = New System.Drawing.Point(79, 381)
        Me.FTPPicRBox.Name = "FTPPicRBox"
        Me.FTPPicRBox.Size = New System.Drawing.Size(181, 19)
        Me.FTPPicRBox.TabIndex = 180
        Me.FTPPicRBox.Text = "@E0002.jpg"
        '
        'IPAddBox
        '
        Me.IPAddBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.IPAddBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IPAddBox.Location = New System.Drawing.Point(85, 238)
        Me.IPAddBox.Name = "IPAddBox"
        Me.IPAddBox.Size = New System.Drawing.Size(185, 22)
        Me.IPAddBox.TabIndex = 179
        Me.IPAddBox.Text = "192.168.254.xxx"
        Me.IPAddBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(148, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 178
        Me.Label10.Text = "3:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 241)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 177
        Me.Label9.Text = "IPaddress"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox4.Location = New System.Drawing.Point(14, 373)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(400, 62)
        Me.PictureBox4.TabIndex = 185
        Me.PictureBox4.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(12, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(254, 27)
        Me.Label7.TabIndex = 176
        Me.Label7.Text = "画像（FTP)　テスト"
        '
        'BtnMod4
        '
        Me.BtnMod4.BackColor = System.Drawing.Color.PowderBlue
        Me.BtnMod4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMod4.Location = New System.Drawing.Point(505, 7)
        Me.BtnMod4.Name = "BtnMod4"
        Me.BtnMod4.Size = New System.Drawing.Size(86, 22)
        Me.BtnMod4.TabIndex = 199
        Me.BtnMod4.Text = "名称更新"
        Me.BtnMod4.UseVisualStyleBackColor = False
        '
        'V2JEHCTest3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LemonChiffon
        Me.ClientSize = New System.Drawing.Size(1006, 652)
        Me.Controls.Add(Me.BtnMod4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WcButton)
        Me.Controls.Add(Me.CmdRC)
        Me.Controls.Add(Me.RfcButton)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.RecvTimeText)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TimeoutText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SendText)
        Me.Controls.Add(Me.BtnMod1)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.RecvText)
        Me.Name = "V2JEHCTest3"
        Me.Text = "V2JEHCTEST3"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCFMTGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnMod1 As System.Windows.Forms.Button
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents RecvText As System.Windows.Forms.TextBox
    Friend WithEvents SendText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TimeoutText As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RecvTimeText As System.Windows.Forms.TextBox
    Friend WithEvents RfcButton As System.Windows.Forms.Button
    Friend WithEvents CmdRC As System.Windows.Forms.Button
    Friend WithEvents WcButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RCClearButton As System.Windows.Forms.Button
    Friend WithEvents RCFMTClearButton As System.Windows.Forms.Button
    Friend WithEvents RCGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RCFMTGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PcDirButton As System.Windows.Forms.Button
    Friend WithEvents CmdFtpDir As System.Windows.Forms.Button
    Friend WithEvents PicWriteButton As System.Windows.Forms.Button
    Friend WithEvents CmdPicR As System.Windows.Forms.Button
    Friend WithEvents Port1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PCPass As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents MachineNoBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents FtpPasswordBox As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents FTPUSID As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents FTPPass As System.Windows.Forms.TextBox
    Friend WithEvents Port3 As System.Windows.Forms.TextBox
    Friend WithEvents RcpLabel8 As System.Windows.Forms.Label
    Friend WithEvents FTPPicWBox As System.Windows.Forms.TextBox
    Friend WithEvents RcpLabel7 As System.Windows.Forms.Label
    Friend WithEvents FTPPicRBox As System.Windows.Forms.TextBox
    Friend WithEvents IPAddBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnMod4 As System.Windows.Forms.Button
End Class
End Namespace
