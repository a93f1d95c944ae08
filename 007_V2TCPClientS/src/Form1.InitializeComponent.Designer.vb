Partial Class Form1
    Inherits System.Windows.Forms.Form


    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CmdRK = New System.Windows.Forms.Button()
        Me.BoxRK = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BoxRE = New System.Windows.Forms.TextBox()
        Me.CmdRE = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BocRFD = New System.Windows.Forms.TextBox()
        Me.CmdRFD = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BoxRD = New System.Windows.Forms.TextBox()
        Me.CmdRD = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BoxRFS = New System.Windows.Forms.TextBox()
        Me.CmdRFS = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BoxRS = New System.Windows.Forms.TextBox()
        Me.CmdRS = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.IPAddBox = New System.Windows.Forms.TextBox()
        Me.PortBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BoxRK2 = New System.Windows.Forms.TextBox()
        Me.CmdRK2 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BoxRAS = New System.Windows.Forms.TextBox()
        Me.CmdRAS = New System.Windows.Forms.Button()
        Me.RcpLabel8 = New System.Windows.Forms.Label()
        Me.FTPPicWBox = New System.Windows.Forms.TextBox()
        Me.CmdRcp8 = New System.Windows.Forms.Button()
        Me.RcpLabel2 = New System.Windows.Forms.Label()
        Me.RCPBox2 = New System.Windows.Forms.TextBox()
        Me.CmdRcp2 = New System.Windows.Forms.Button()
        Me.RcpLabel7 = New System.Windows.Forms.Label()
        Me.FTPPicRBox = New System.Windows.Forms.TextBox()
        Me.CmdRcp7 = New System.Windows.Forms.Button()
        Me.RcpLabel6 = New System.Windows.Forms.Label()
        Me.RCPBox6 = New System.Windows.Forms.TextBox()
        Me.CmdRcp6 = New System.Windows.Forms.Button()
        Me.RcpLabel5 = New System.Windows.Forms.Label()
        Me.RCPBox5 = New System.Windows.Forms.TextBox()
        Me.CmdRcp5 = New System.Windows.Forms.Button()
        Me.RcpLabel4 = New System.Windows.Forms.Label()
        Me.RCPBox4 = New System.Windows.Forms.TextBox()
        Me.CmdRcp4 = New System.Windows.Forms.Button()
        Me.RcpLabel3 = New System.Windows.Forms.Label()
        Me.RCPBox3 = New System.Windows.Forms.TextBox()
        Me.CmdRcp3 = New System.Windows.Forms.Button()
        Me.RcpLabel1 = New System.Windows.Forms.Label()
        Me.RCPBox1 = New System.Windows.Forms.TextBox()
        Me.CmdRcp1 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.CntLabel3 = New System.Windows.Forms.Label()
        Me.CntBox3 = New System.Windows.Forms.TextBox()
        Me.CmdCnt3 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Port2 = New System.Windows.Forms.TextBox()
        Me.Port3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CntLabel2 = New System.Windows.Forms.Label()
        Me.CntBox2 = New System.Windows.Forms.TextBox()
        Me.CmdCnt2 = New System.Windows.Forms.Button()
        Me.CntLabel1 = New System.Windows.Forms.Label()
        Me.CntBox1 = New System.Windows.Forms.TextBox()
        Me.CmdCnt1 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FTPPas = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.FTPUSID = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.FTPPW = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.KNO = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BoxRRILen = New System.Windows.Forms.TextBox()
        Me.BoxRRDlen = New System.Windows.Forms.TextBox()
        Me.BoxRClen = New System.Windows.Forms.TextBox()
        Me.BoxRDLen = New System.Windows.Forms.TextBox()
        Me.BoxRSLen = New System.Windows.Forms.TextBox()
        Me.BoxRASLen = New System.Windows.Forms.TextBox()
        Me.BoxRFDLen = New System.Windows.Forms.TextBox()
        Me.BoxRELen = New System.Windows.Forms.TextBox()
        Me.BoxRKLen = New System.Windows.Forms.TextBox()
        Me.BoxRK2Len = New System.Windows.Forms.TextBox()
        Me.BoxRFSLen = New System.Windows.Forms.TextBox()
        Me.BoxRFRDLen = New System.Windows.Forms.TextBox()
        Me.BoxAFRILen = New System.Windows.Forms.TextBox()
        Me.BoxWCLen = New System.Windows.Forms.TextBox()
        Me.BoxRFCLen = New System.Windows.Forms.TextBox()
        Me.BoxRGLen = New System.Windows.Forms.TextBox()
        Me.BoxWGLen = New System.Windows.Forms.TextBox()
        Me.BoxWK2Len = New System.Windows.Forms.TextBox()
        Me.BoxWKLen = New System.Windows.Forms.TextBox()
        Me.BoxWRDLen = New System.Windows.Forms.TextBox()
        Me.BoxWRILen = New System.Windows.Forms.TextBox()
        Me.BoxWSLen = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.LabRevNo = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.BoxRLDLen = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.BoxRLD = New System.Windows.Forms.TextBox()
        Me.CmdRLD = New System.Windows.Forms.Button()
        Me.BoxRLD2 = New System.Windows.Forms.TextBox()
        Me.BoxRLD3 = New System.Windows.Forms.TextBox()
        Me.BoxRLD4 = New System.Windows.Forms.TextBox()
        Me.BoxRLD5 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelEvrizo = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.WNBox = New System.Windows.Forms.TextBox()
        Me.CmdWN = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdRK
        '
        Me.CmdRK.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRK.Location = New System.Drawing.Point(165, 20)
        Me.CmdRK.Name = "CmdRK"
        Me.CmdRK.Size = New System.Drawing.Size(44, 23)
        Me.CmdRK.TabIndex = 0
        Me.CmdRK.Text = "送信"
        Me.CmdRK.UseVisualStyleBackColor = False
        '
        'BoxRK
        '
        Me.BoxRK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRK.Location = New System.Drawing.Point(83, 22)
        Me.BoxRK.Name = "BoxRK"
        Me.BoxRK.Size = New System.Drawing.Size(75, 19)
        Me.BoxRK.TabIndex = 1
        Me.BoxRK.Text = "RK    0001"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(9, 410)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(881, 269)
        Me.TextBox2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "機器情報"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(16, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ＥＲＲ情報"
        '
        'BoxRE
        '
        Me.BoxRE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRE.Location = New System.Drawing.Point(84, 71)
        Me.BoxRE.Name = "BoxRE"
        Me.BoxRE.Size = New System.Drawing.Size(75, 19)
        Me.BoxRE.TabIndex = 5
        Me.BoxRE.Text = "RE    0001"
        '
        'CmdRE
        '
        Me.CmdRE.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRE.Location = New System.Drawing.Point(165, 69)
        Me.CmdRE.Name = "CmdRE"
        Me.CmdRE.Size = New System.Drawing.Size(45, 23)
        Me.CmdRE.TabIndex = 4
        Me.CmdRE.Text = "送信"
        Me.CmdRE.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(16, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "MonFmt"
        '
        'BocRFD
        '
        Me.BocRFD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BocRFD.Location = New System.Drawing.Point(84, 95)
        Me.BocRFD.Name = "BocRFD"
        Me.BocRFD.Size = New System.Drawing.Size(75, 19)
        Me.BocRFD.TabIndex = 8
        Me.BocRFD.Text = "RFD   0001"
        '
        'CmdRFD
        '
        Me.CmdRFD.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRFD.Location = New System.Drawing.Point(165, 93)
        Me.CmdRFD.Name = "CmdRFD"
        Me.CmdRFD.Size = New System.Drawing.Size(45, 23)
        Me.CmdRFD.TabIndex = 7
        Me.CmdRFD.Text = "送信"
        Me.CmdRFD.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(16, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "MonData"
        '
        'BoxRD
        '
        Me.BoxRD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRD.Location = New System.Drawing.Point(84, 120)
        Me.BoxRD.Name = "BoxRD"
        Me.BoxRD.Size = New System.Drawing.Size(75, 19)
        Me.BoxRD.TabIndex = 11
        Me.BoxRD.Text = "RD    0001"
        '
        'CmdRD
        '
        Me.CmdRD.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRD.Location = New System.Drawing.Point(165, 117)
        Me.CmdRD.Name = "CmdRD"
        Me.CmdRD.Size = New System.Drawing.Size(45, 23)
        Me.CmdRD.TabIndex = 10
        Me.CmdRD.Text = "送信"
        Me.CmdRD.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(16, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "設定Fmt"
        '
        'BoxRFS
        '
        Me.BoxRFS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRFS.Location = New System.Drawing.Point(84, 144)
        Me.BoxRFS.Name = "BoxRFS"
        Me.BoxRFS.Size = New System.Drawing.Size(75, 19)
        Me.BoxRFS.TabIndex = 14
        Me.BoxRFS.Text = "RFS   0001"
        '
        'CmdRFS
        '
        Me.CmdRFS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRFS.Location = New System.Drawing.Point(165, 142)
        Me.CmdRFS.Name = "CmdRFS"
        Me.CmdRFS.Size = New System.Drawing.Size(45, 23)
        Me.CmdRFS.TabIndex = 13
        Me.CmdRFS.Text = "送信"
        Me.CmdRFS.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(17, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "設定Data"
        '
        'BoxRS
        '
        Me.BoxRS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRS.Location = New System.Drawing.Point(85, 169)
        Me.BoxRS.Name = "BoxRS"
        Me.BoxRS.Size = New System.Drawing.Size(75, 19)
        Me.BoxRS.TabIndex = 17
        Me.BoxRS.Text = "RS    0001"
        '
        'CmdRS
        '
        Me.CmdRS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRS.Location = New System.Drawing.Point(166, 167)
        Me.CmdRS.Name = "CmdRS"
        Me.CmdRS.Size = New System.Drawing.Size(45, 23)
        Me.CmdRS.TabIndex = 16
        Me.CmdRS.Text = "送信"
        Me.CmdRS.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(16, 257)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "機種書込"
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(103, 256)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(690, 19)
        Me.TextBox8.TabIndex = 20
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button7.Location = New System.Drawing.Point(800, 257)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(42, 23)
        Me.Button7.TabIndex = 19
        Me.Button7.Text = "送信"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Location = New System.Drawing.Point(9, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(241, 218)
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox2.Location = New System.Drawing.Point(9, 250)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(882, 143)
        Me.PictureBox2.TabIndex = 23
        Me.PictureBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(16, 304)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "設定書込"
        '
        'TextBox9
        '
        Me.TextBox9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(103, 302)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(691, 19)
        Me.TextBox9.TabIndex = 25
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button8.Location = New System.Drawing.Point(800, 303)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(42, 23)
        Me.Button8.TabIndex = 24
        Me.Button8.Text = "送信"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(520, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "IPaddress"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(520, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Port 1:"
        '
        'IPAddBox
        '
        Me.IPAddBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IPAddBox.Location = New System.Drawing.Point(588, 5)
        Me.IPAddBox.Name = "IPAddBox"
        Me.IPAddBox.Size = New System.Drawing.Size(185, 22)
        Me.IPAddBox.TabIndex = 31
        Me.IPAddBox.Text = "192.168.254.xxx"
        Me.IPAddBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PortBox
        '
        Me.PortBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PortBox.Location = New System.Drawing.Point(589, 32)
        Me.PortBox.Name = "PortBox"
        Me.PortBox.Size = New System.Drawing.Size(59, 22)
        Me.PortBox.TabIndex = 32
        Me.PortBox.Text = "33334"
        Me.PortBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(0, 396)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(854, 12)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "RS---+----1----+----2----+----3----+----4----+----5----+----6----+----7----+----8" & _
            "----+----9----+----0----+----1----+----2----+----3----+----4"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TextBox10.Location = New System.Drawing.Point(520, 60)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox10.Size = New System.Drawing.Size(370, 56)
        Me.TextBox10.TabIndex = 34
        Me.TextBox10.Text = resources.GetString("TextBox10.Text")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label12.Location = New System.Drawing.Point(15, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 12)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "機種情報２"
        '
        'BoxRK2
        '
        Me.BoxRK2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BoxRK2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRK2.Location = New System.Drawing.Point(83, 46)
        Me.BoxRK2.Name = "BoxRK2"
        Me.BoxRK2.Size = New System.Drawing.Size(75, 19)
        Me.BoxRK2.TabIndex = 36
        Me.BoxRK2.Text = "RK2   0001"
        '
        'CmdRK2
        '
        Me.CmdRK2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRK2.Location = New System.Drawing.Point(164, 44)
        Me.CmdRK2.Name = "CmdRK2"
        Me.CmdRK2.Size = New System.Drawing.Size(45, 23)
        Me.CmdRK2.TabIndex = 35
        Me.CmdRK2.Text = "送信"
        Me.CmdRK2.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(15, 280)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 12)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "機種２書込"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TextBox12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(102, 279)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(691, 19)
        Me.TextBox12.TabIndex = 39
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button10.Location = New System.Drawing.Point(800, 280)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(42, 23)
        Me.Button10.TabIndex = 38
        Me.Button10.Text = "送信"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label14.Location = New System.Drawing.Point(17, 194)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "設定範囲"
        '
        'BoxRAS
        '
        Me.BoxRAS.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BoxRAS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRAS.Location = New System.Drawing.Point(85, 193)
        Me.BoxRAS.Name = "BoxRAS"
        Me.BoxRAS.Size = New System.Drawing.Size(75, 19)
        Me.BoxRAS.TabIndex = 42
        Me.BoxRAS.Text = "RAS   0001"
        '
        'CmdRAS
        '
        Me.CmdRAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRAS.Location = New System.Drawing.Point(166, 191)
        Me.CmdRAS.Name = "CmdRAS"
        Me.CmdRAS.Size = New System.Drawing.Size(45, 23)
        Me.CmdRAS.TabIndex = 41
        Me.CmdRAS.Text = "送信"
        Me.CmdRAS.UseVisualStyleBackColor = False
        '
        'RcpLabel8
        '
        Me.RcpLabel8.AutoSize = True
        Me.RcpLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel8.Location = New System.Drawing.Point(553, 198)
        Me.RcpLabel8.Name = "RcpLabel8"
        Me.RcpLabel8.Size = New System.Drawing.Size(53, 12)
        Me.RcpLabel8.TabIndex = 68
        Me.RcpLabel8.Text = "画像書込"
        '
        'FTPPicWBox
        '
        Me.FTPPicWBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FTPPicWBox.Location = New System.Drawing.Point(612, 196)
        Me.FTPPicWBox.Name = "FTPPicWBox"
        Me.FTPPicWBox.Size = New System.Drawing.Size(181, 19)
        Me.FTPPicWBox.TabIndex = 67
        Me.FTPPicWBox.Text = "@v0001.jpg"
        '
        'CmdRcp8
        '
        Me.CmdRcp8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp8.Location = New System.Drawing.Point(799, 196)
        Me.CmdRcp8.Name = "CmdRcp8"
        Me.CmdRcp8.Size = New System.Drawing.Size(42, 23)
        Me.CmdRcp8.TabIndex = 66
        Me.CmdRcp8.Text = "送信"
        Me.CmdRcp8.UseVisualStyleBackColor = False
        '
        'RcpLabel2
        '
        Me.RcpLabel2.AutoSize = True
        Me.RcpLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel2.Location = New System.Drawing.Point(260, 49)
        Me.RcpLabel2.Name = "RcpLabel2"
        Me.RcpLabel2.Size = New System.Drawing.Size(49, 12)
        Me.RcpLabel2.TabIndex = 65
        Me.RcpLabel2.Text = "DataFmt"
        '
        'RCPBox2
        '
        Me.RCPBox2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RCPBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPBox2.Location = New System.Drawing.Point(318, 48)
        Me.RCPBox2.Name = "RCPBox2"
        Me.RCPBox2.Size = New System.Drawing.Size(106, 19)
        Me.RCPBox2.TabIndex = 64
        '
        'CmdRcp2
        '
        Me.CmdRcp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp2.Location = New System.Drawing.Point(429, 46)
        Me.CmdRcp2.Name = "CmdRcp2"
        Me.CmdRcp2.Size = New System.Drawing.Size(44, 23)
        Me.CmdRcp2.TabIndex = 63
        Me.CmdRcp2.Text = "送信"
        Me.CmdRcp2.UseVisualStyleBackColor = False
        '
        'RcpLabel7
        '
        Me.RcpLabel7.AutoSize = True
        Me.RcpLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel7.Location = New System.Drawing.Point(553, 174)
        Me.RcpLabel7.Name = "RcpLabel7"
        Me.RcpLabel7.Size = New System.Drawing.Size(53, 12)
        Me.RcpLabel7.TabIndex = 61
        Me.RcpLabel7.Text = "画像読込"
        '
        'FTPPicRBox
        '
        Me.FTPPicRBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FTPPicRBox.Location = New System.Drawing.Point(612, 172)
        Me.FTPPicRBox.Name = "FTPPicRBox"
        Me.FTPPicRBox.Size = New System.Drawing.Size(181, 19)
        Me.FTPPicRBox.TabIndex = 60
        Me.FTPPicRBox.Text = "@v0001.jpg"
        '
        'CmdRcp7
        '
        Me.CmdRcp7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp7.Location = New System.Drawing.Point(799, 172)
        Me.CmdRcp7.Name = "CmdRcp7"
        Me.CmdRcp7.Size = New System.Drawing.Size(42, 23)
        Me.CmdRcp7.TabIndex = 59
        Me.CmdRcp7.Text = "送信"
        Me.CmdRcp7.UseVisualStyleBackColor = False
        '
        'RcpLabel6
        '
        Me.RcpLabel6.AutoSize = True
        Me.RcpLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel6.Location = New System.Drawing.Point(18, 352)
        Me.RcpLabel6.Name = "RcpLabel6"
        Me.RcpLabel6.Size = New System.Drawing.Size(53, 12)
        Me.RcpLabel6.TabIndex = 58
        Me.RcpLabel6.Text = "Data書込"
        '
        'RCPBox6
        '
        Me.RCPBox6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RCPBox6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPBox6.Location = New System.Drawing.Point(103, 348)
        Me.RCPBox6.Name = "RCPBox6"
        Me.RCPBox6.Size = New System.Drawing.Size(691, 19)
        Me.RCPBox6.TabIndex = 57
        '
        'CmdRcp6
        '
        Me.CmdRcp6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp6.Location = New System.Drawing.Point(800, 349)
        Me.CmdRcp6.Name = "CmdRcp6"
        Me.CmdRcp6.Size = New System.Drawing.Size(42, 23)
        Me.CmdRcp6.TabIndex = 56
        Me.CmdRcp6.Text = "送信"
        Me.CmdRcp6.UseVisualStyleBackColor = False
        '
        'RcpLabel5
        '
        Me.RcpLabel5.AutoSize = True
        Me.RcpLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel5.Location = New System.Drawing.Point(260, 98)
        Me.RcpLabel5.Name = "RcpLabel5"
        Me.RcpLabel5.Size = New System.Drawing.Size(53, 12)
        Me.RcpLabel5.TabIndex = 55
        Me.RcpLabel5.Text = "Data読込"
        '
        'RCPBox5
        '
        Me.RCPBox5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RCPBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPBox5.Location = New System.Drawing.Point(318, 97)
        Me.RCPBox5.Name = "RCPBox5"
        Me.RCPBox5.Size = New System.Drawing.Size(106, 19)
        Me.RCPBox5.TabIndex = 54
        '
        'CmdRcp5
        '
        Me.CmdRcp5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp5.Location = New System.Drawing.Point(429, 94)
        Me.CmdRcp5.Name = "CmdRcp5"
        Me.CmdRcp5.Size = New System.Drawing.Size(44, 23)
        Me.CmdRcp5.TabIndex = 53
        Me.CmdRcp5.Text = "送信"
        Me.CmdRcp5.UseVisualStyleBackColor = False
        '
        'RcpLabel4
        '
        Me.RcpLabel4.AutoSize = True
        Me.RcpLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel4.Location = New System.Drawing.Point(18, 326)
        Me.RcpLabel4.Name = "RcpLabel4"
        Me.RcpLabel4.Size = New System.Drawing.Size(56, 12)
        Me.RcpLabel4.TabIndex = 52
        Me.RcpLabel4.Text = "Index書込"
        '
        'RCPBox4
        '
        Me.RCPBox4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RCPBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPBox4.Location = New System.Drawing.Point(103, 325)
        Me.RCPBox4.Name = "RCPBox4"
        Me.RCPBox4.Size = New System.Drawing.Size(690, 19)
        Me.RCPBox4.TabIndex = 51
        '
        'CmdRcp4
        '
        Me.CmdRcp4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp4.Location = New System.Drawing.Point(800, 326)
        Me.CmdRcp4.Name = "CmdRcp4"
        Me.CmdRcp4.Size = New System.Drawing.Size(42, 23)
        Me.CmdRcp4.TabIndex = 50
        Me.CmdRcp4.Text = "送信"
        Me.CmdRcp4.UseVisualStyleBackColor = False
        '
        'RcpLabel3
        '
        Me.RcpLabel3.AutoSize = True
        Me.RcpLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel3.Location = New System.Drawing.Point(260, 73)
        Me.RcpLabel3.Name = "RcpLabel3"
        Me.RcpLabel3.Size = New System.Drawing.Size(56, 12)
        Me.RcpLabel3.TabIndex = 49
        Me.RcpLabel3.Text = "index読込"
        '
        'RCPBox3
        '
        Me.RCPBox3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RCPBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPBox3.Location = New System.Drawing.Point(318, 72)
        Me.RCPBox3.Name = "RCPBox3"
        Me.RCPBox3.Size = New System.Drawing.Size(106, 19)
        Me.RCPBox3.TabIndex = 48
        '
        'CmdRcp3
        '
        Me.CmdRcp3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp3.Location = New System.Drawing.Point(429, 70)
        Me.CmdRcp3.Name = "CmdRcp3"
        Me.CmdRcp3.Size = New System.Drawing.Size(44, 23)
        Me.CmdRcp3.TabIndex = 47
        Me.CmdRcp3.Text = "送信"
        Me.CmdRcp3.UseVisualStyleBackColor = False
        '
        'RcpLabel1
        '
        Me.RcpLabel1.AutoSize = True
        Me.RcpLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.RcpLabel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.RcpLabel1.Location = New System.Drawing.Point(260, 25)
        Me.RcpLabel1.Name = "RcpLabel1"
        Me.RcpLabel1.Size = New System.Drawing.Size(52, 12)
        Me.RcpLabel1.TabIndex = 46
        Me.RcpLabel1.Text = "IndexFmt"
        '
        'RCPBox1
        '
        Me.RCPBox1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RCPBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RCPBox1.Location = New System.Drawing.Point(318, 24)
        Me.RCPBox1.Name = "RCPBox1"
        Me.RCPBox1.Size = New System.Drawing.Size(106, 19)
        Me.RCPBox1.TabIndex = 45
        '
        'CmdRcp1
        '
        Me.CmdRcp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRcp1.Location = New System.Drawing.Point(430, 22)
        Me.CmdRcp1.Name = "CmdRcp1"
        Me.CmdRcp1.Size = New System.Drawing.Size(43, 23)
        Me.CmdRcp1.TabIndex = 44
        Me.CmdRcp1.Text = "送信"
        Me.CmdRcp1.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox3.Location = New System.Drawing.Point(250, 1)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(269, 218)
        Me.PictureBox3.TabIndex = 62
        Me.PictureBox3.TabStop = False
        '
        'CntLabel3
        '
        Me.CntLabel3.AutoSize = True
        Me.CntLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.CntLabel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.CntLabel3.Location = New System.Drawing.Point(258, 193)
        Me.CntLabel3.Name = "CntLabel3"
        Me.CntLabel3.Size = New System.Drawing.Size(53, 12)
        Me.CntLabel3.TabIndex = 71
        Me.CntLabel3.Text = "制御指示"
        '
        'CntBox3
        '
        Me.CntBox3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.CntBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CntBox3.Location = New System.Drawing.Point(318, 191)
        Me.CntBox3.Name = "CntBox3"
        Me.CntBox3.Size = New System.Drawing.Size(106, 19)
        Me.CntBox3.TabIndex = 70
        '
        'CmdCnt3
        '
        Me.CmdCnt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdCnt3.Location = New System.Drawing.Point(430, 189)
        Me.CmdCnt3.Name = "CmdCnt3"
        Me.CmdCnt3.Size = New System.Drawing.Size(43, 23)
        Me.CmdCnt3.TabIndex = 69
        Me.CmdCnt3.Text = "送信"
        Me.CmdCnt3.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(256, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 12)
        Me.Label24.TabIndex = 72
        Me.Label24.Text = "レシピー通信"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(12, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(146, 12)
        Me.Label25.TabIndex = 73
        Me.Label25.Text = "機種・Err・モニター・設定通信"
        '
        'Port2
        '
        Me.Port2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port2.Location = New System.Drawing.Point(676, 32)
        Me.Port2.Name = "Port2"
        Me.Port2.Size = New System.Drawing.Size(59, 22)
        Me.Port2.TabIndex = 74
        Me.Port2.Text = "00000"
        Me.Port2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Port3
        '
        Me.Port3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port3.Location = New System.Drawing.Point(765, 32)
        Me.Port3.Name = "Port3"
        Me.Port3.Size = New System.Drawing.Size(59, 22)
        Me.Port3.TabIndex = 75
        Me.Port3.Text = "00000"
        Me.Port3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(652, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "2:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(741, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "3:"
        '
        'CntLabel2
        '
        Me.CntLabel2.AutoSize = True
        Me.CntLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.CntLabel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.CntLabel2.Location = New System.Drawing.Point(260, 168)
        Me.CntLabel2.Name = "CntLabel2"
        Me.CntLabel2.Size = New System.Drawing.Size(53, 12)
        Me.CntLabel2.TabIndex = 83
        Me.CntLabel2.Text = "制御読込"
        '
        'CntBox2
        '
        Me.CntBox2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.CntBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CntBox2.Location = New System.Drawing.Point(318, 167)
        Me.CntBox2.Name = "CntBox2"
        Me.CntBox2.Size = New System.Drawing.Size(106, 19)
        Me.CntBox2.TabIndex = 82
        '
        'CmdCnt2
        '
        Me.CmdCnt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdCnt2.Location = New System.Drawing.Point(429, 165)
        Me.CmdCnt2.Name = "CmdCnt2"
        Me.CmdCnt2.Size = New System.Drawing.Size(44, 23)
        Me.CmdCnt2.TabIndex = 81
        Me.CmdCnt2.Text = "送信"
        Me.CmdCnt2.UseVisualStyleBackColor = False
        '
        'CntLabel1
        '
        Me.CntLabel1.AutoSize = True
        Me.CntLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.CntLabel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.CntLabel1.Location = New System.Drawing.Point(260, 145)
        Me.CntLabel1.Name = "CntLabel1"
        Me.CntLabel1.Size = New System.Drawing.Size(49, 12)
        Me.CntLabel1.TabIndex = 80
        Me.CntLabel1.Text = "制御Fmt"
        '
        'CntBox1
        '
        Me.CntBox1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.CntBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CntBox1.Location = New System.Drawing.Point(318, 144)
        Me.CntBox1.Name = "CntBox1"
        Me.CntBox1.Size = New System.Drawing.Size(106, 19)
        Me.CntBox1.TabIndex = 79
        '
        'CmdCnt1
        '
        Me.CmdCnt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdCnt1.Location = New System.Drawing.Point(429, 142)
        Me.CmdCnt1.Name = "CmdCnt1"
        Me.CmdCnt1.Size = New System.Drawing.Size(44, 23)
        Me.CmdCnt1.TabIndex = 78
        Me.CmdCnt1.Text = "送信"
        Me.CmdCnt1.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox4.Location = New System.Drawing.Point(547, 166)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(345, 52)
        Me.PictureBox4.TabIndex = 84
        Me.PictureBox4.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(256, 124)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 85
        Me.Label17.Text = "制御通信"
        '
        'FTPPas
        '
        Me.FTPPas.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FTPPas.Location = New System.Drawing.Point(591, 142)
        Me.FTPPas.Name = "FTPPas"
        Me.FTPPas.Size = New System.Drawing.Size(144, 19)
        Me.FTPPas.TabIndex = 86
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(519, 144)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 13)
        Me.Label18.TabIndex = 87
        Me.Label18.Text = "FTP:Pass"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(744, 123)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 13)
        Me.Label19.TabIndex = 89
        Me.Label19.Text = "FTP:USID"
        '
        'FTPUSID
        '
        Me.FTPUSID.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FTPUSID.Location = New System.Drawing.Point(814, 120)
        Me.FTPUSID.Name = "FTPUSID"
        Me.FTPUSID.Size = New System.Drawing.Size(76, 19)
        Me.FTPUSID.TabIndex = 88
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(741, 146)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 91
        Me.Label20.Text = "PassWord"
        '
        'FTPPW
        '
        Me.FTPPW.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FTPPW.Location = New System.Drawing.Point(815, 142)
        Me.FTPPW.Name = "FTPPW"
        Me.FTPPW.Size = New System.Drawing.Size(75, 19)
        Me.FTPPW.TabIndex = 90
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(592, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(131, 12)
        Me.Label21.TabIndex = 92
        Me.Label21.Text = "0----+----1----+----2"
        '
        'KNO
        '
        Me.KNO.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.KNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KNO.Location = New System.Drawing.Point(832, 3)
        Me.KNO.Name = "KNO"
        Me.KNO.Size = New System.Drawing.Size(59, 22)
        Me.KNO.TabIndex = 93
        Me.KNO.Text = "0001"
        Me.KNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(780, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 12)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "機器No."
        '
        'BoxRRILen
        '
        Me.BoxRRILen.Location = New System.Drawing.Point(480, 72)
        Me.BoxRRILen.Name = "BoxRRILen"
        Me.BoxRRILen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRRILen.TabIndex = 95
        Me.BoxRRILen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRRDlen
        '
        Me.BoxRRDlen.Location = New System.Drawing.Point(480, 95)
        Me.BoxRRDlen.Name = "BoxRRDlen"
        Me.BoxRRDlen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRRDlen.TabIndex = 96
        Me.BoxRRDlen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRClen
        '
        Me.BoxRClen.Location = New System.Drawing.Point(479, 166)
        Me.BoxRClen.Name = "BoxRClen"
        Me.BoxRClen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRClen.TabIndex = 97
        Me.BoxRClen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRDLen
        '
        Me.BoxRDLen.Location = New System.Drawing.Point(212, 120)
        Me.BoxRDLen.Name = "BoxRDLen"
        Me.BoxRDLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRDLen.TabIndex = 98
        Me.BoxRDLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRSLen
        '
        Me.BoxRSLen.Location = New System.Drawing.Point(212, 167)
        Me.BoxRSLen.Name = "BoxRSLen"
        Me.BoxRSLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRSLen.TabIndex = 99
        Me.BoxRSLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRASLen
        '
        Me.BoxRASLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRASLen.Location = New System.Drawing.Point(212, 191)
        Me.BoxRASLen.Name = "BoxRASLen"
        Me.BoxRASLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRASLen.TabIndex = 100
        Me.BoxRASLen.Text = "63"
        Me.BoxRASLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRFDLen
        '
        Me.BoxRFDLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRFDLen.Location = New System.Drawing.Point(212, 93)
        Me.BoxRFDLen.Name = "BoxRFDLen"
        Me.BoxRFDLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRFDLen.TabIndex = 103
        Me.BoxRFDLen.Text = "101"
        Me.BoxRFDLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRELen
        '
        Me.BoxRELen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRELen.Location = New System.Drawing.Point(212, 71)
        Me.BoxRELen.Name = "BoxRELen"
        Me.BoxRELen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRELen.TabIndex = 102
        Me.BoxRELen.Text = "90"
        Me.BoxRELen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRKLen
        '
        Me.BoxRKLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRKLen.Location = New System.Drawing.Point(212, 22)
        Me.BoxRKLen.Name = "BoxRKLen"
        Me.BoxRKLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRKLen.TabIndex = 101
        Me.BoxRKLen.Text = "49"
        Me.BoxRKLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRK2Len
        '
        Me.BoxRK2Len.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRK2Len.Location = New System.Drawing.Point(212, 44)
        Me.BoxRK2Len.Name = "BoxRK2Len"
        Me.BoxRK2Len.Size = New System.Drawing.Size(34, 19)
        Me.BoxRK2Len.TabIndex = 104
        Me.BoxRK2Len.Text = "84"
        Me.BoxRK2Len.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRFSLen
        '
        Me.BoxRFSLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRFSLen.Location = New System.Drawing.Point(212, 145)
        Me.BoxRFSLen.Name = "BoxRFSLen"
        Me.BoxRFSLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRFSLen.TabIndex = 105
        Me.BoxRFSLen.Text = "92"
        Me.BoxRFSLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRFRDLen
        '
        Me.BoxRFRDLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRFRDLen.Location = New System.Drawing.Point(480, 48)
        Me.BoxRFRDLen.Name = "BoxRFRDLen"
        Me.BoxRFRDLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRFRDLen.TabIndex = 107
        Me.BoxRFRDLen.Text = "93"
        Me.BoxRFRDLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxAFRILen
        '
        Me.BoxAFRILen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxAFRILen.Location = New System.Drawing.Point(479, 24)
        Me.BoxAFRILen.Name = "BoxAFRILen"
        Me.BoxAFRILen.Size = New System.Drawing.Size(34, 19)
        Me.BoxAFRILen.TabIndex = 106
        Me.BoxAFRILen.Text = "92"
        Me.BoxAFRILen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWCLen
        '
        Me.BoxWCLen.BackColor = System.Drawing.SystemColors.Info
        Me.BoxWCLen.Location = New System.Drawing.Point(479, 191)
        Me.BoxWCLen.Name = "BoxWCLen"
        Me.BoxWCLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxWCLen.TabIndex = 109
        Me.BoxWCLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRFCLen
        '
        Me.BoxRFCLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRFCLen.Location = New System.Drawing.Point(479, 145)
        Me.BoxRFCLen.Name = "BoxRFCLen"
        Me.BoxRFCLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRFCLen.TabIndex = 108
        Me.BoxRFCLen.Text = "86"
        Me.BoxRFCLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRGLen
        '
        Me.BoxRGLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxRGLen.Location = New System.Drawing.Point(847, 172)
        Me.BoxRGLen.Name = "BoxRGLen"
        Me.BoxRGLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRGLen.TabIndex = 110
        Me.BoxRGLen.Text = "20"
        Me.BoxRGLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWGLen
        '
        Me.BoxWGLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxWGLen.Location = New System.Drawing.Point(847, 196)
        Me.BoxWGLen.Name = "BoxWGLen"
        Me.BoxWGLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxWGLen.TabIndex = 111
        Me.BoxWGLen.Text = "20"
        Me.BoxWGLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWK2Len
        '
        Me.BoxWK2Len.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxWK2Len.Location = New System.Drawing.Point(847, 282)
        Me.BoxWK2Len.Name = "BoxWK2Len"
        Me.BoxWK2Len.Size = New System.Drawing.Size(34, 19)
        Me.BoxWK2Len.TabIndex = 113
        Me.BoxWK2Len.Text = "84"
        Me.BoxWK2Len.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWKLen
        '
        Me.BoxWKLen.BackColor = System.Drawing.SystemColors.Menu
        Me.BoxWKLen.Location = New System.Drawing.Point(847, 259)
        Me.BoxWKLen.Name = "BoxWKLen"
        Me.BoxWKLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxWKLen.TabIndex = 112
        Me.BoxWKLen.Text = "49"
        Me.BoxWKLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWRDLen
        '
        Me.BoxWRDLen.BackColor = System.Drawing.SystemColors.Info
        Me.BoxWRDLen.Location = New System.Drawing.Point(847, 349)
        Me.BoxWRDLen.Name = "BoxWRDLen"
        Me.BoxWRDLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxWRDLen.TabIndex = 116
        Me.BoxWRDLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWRILen
        '
        Me.BoxWRILen.BackColor = System.Drawing.SystemColors.Info
        Me.BoxWRILen.Location = New System.Drawing.Point(847, 326)
        Me.BoxWRILen.Name = "BoxWRILen"
        Me.BoxWRILen.Size = New System.Drawing.Size(34, 19)
        Me.BoxWRILen.TabIndex = 115
        Me.BoxWRILen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxWSLen
        '
        Me.BoxWSLen.BackColor = System.Drawing.SystemColors.Info
        Me.BoxWSLen.Location = New System.Drawing.Point(847, 305)
        Me.BoxWSLen.Name = "BoxWSLen"
        Me.BoxWSLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxWSLen.TabIndex = 114
        Me.BoxWSLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Location = New System.Drawing.Point(473, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 12)
        Me.Label23.TabIndex = 117
        Me.Label23.Text = "RcvLen"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(206, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 12)
        Me.Label26.TabIndex = 118
        Me.Label26.Text = "RcvLen"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox14.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox14.Location = New System.Drawing.Point(835, 38)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(36, 12)
        Me.TextBox14.TabIndex = 119
        Me.TextBox14.Text = "Rev."
        '
        'LabRevNo
        '
        Me.LabRevNo.AutoSize = True
        Me.LabRevNo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabRevNo.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabRevNo.Location = New System.Drawing.Point(866, 38)
        Me.LabRevNo.Name = "LabRevNo"
        Me.LabRevNo.Size = New System.Drawing.Size(26, 12)
        Me.LabRevNo.TabIndex = 120
        Me.LabRevNo.Text = "000"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(521, 122)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 12)
        Me.Label27.TabIndex = 121
        Me.Label27.Text = "FTP画像通信"
        '
        'BoxRLDLen
        '
        Me.BoxRLDLen.BackColor = System.Drawing.SystemColors.HighlightText
        Me.BoxRLDLen.Location = New System.Drawing.Point(470, 4)
        Me.BoxRLDLen.Name = "BoxRLDLen"
        Me.BoxRLDLen.Size = New System.Drawing.Size(34, 19)
        Me.BoxRLDLen.TabIndex = 129
        Me.BoxRLDLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label28.Location = New System.Drawing.Point(15, 9)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 12)
        Me.Label28.TabIndex = 127
        Me.Label28.Text = "MonLog"
        '
        'BoxRLD
        '
        Me.BoxRLD.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BoxRLD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRLD.Location = New System.Drawing.Point(76, 6)
        Me.BoxRLD.Name = "BoxRLD"
        Me.BoxRLD.Size = New System.Drawing.Size(73, 19)
        Me.BoxRLD.TabIndex = 126
        Me.BoxRLD.Text = "RLD   0001"
        '
        'CmdRLD
        '
        Me.CmdRLD.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdRLD.Location = New System.Drawing.Point(421, 4)
        Me.CmdRLD.Name = "CmdRLD"
        Me.CmdRLD.Size = New System.Drawing.Size(43, 23)
        Me.CmdRLD.TabIndex = 125
        Me.CmdRLD.Text = "送信"
        Me.CmdRLD.UseVisualStyleBackColor = False
        '
        'BoxRLD2
        '
        Me.BoxRLD2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BoxRLD2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRLD2.Location = New System.Drawing.Point(169, 6)
        Me.BoxRLD2.Name = "BoxRLD2"
        Me.BoxRLD2.Size = New System.Drawing.Size(63, 19)
        Me.BoxRLD2.TabIndex = 130
        Me.BoxRLD2.Text = "00000000"
        '
        'BoxRLD3
        '
        Me.BoxRLD3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BoxRLD3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRLD3.Location = New System.Drawing.Point(232, 6)
        Me.BoxRLD3.Name = "BoxRLD3"
        Me.BoxRLD3.Size = New System.Drawing.Size(51, 19)
        Me.BoxRLD3.TabIndex = 131
        Me.BoxRLD3.Text = "000000"
        '
        'BoxRLD4
        '
        Me.BoxRLD4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BoxRLD4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRLD4.Location = New System.Drawing.Point(303, 6)
        Me.BoxRLD4.Name = "BoxRLD4"
        Me.BoxRLD4.Size = New System.Drawing.Size(63, 19)
        Me.BoxRLD4.TabIndex = 132
        Me.BoxRLD4.Text = "99999999"
        '
        'BoxRLD5
        '
        Me.BoxRLD5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BoxRLD5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BoxRLD5.Location = New System.Drawing.Point(366, 6)
        Me.BoxRLD5.Name = "BoxRLD5"
        Me.BoxRLD5.Size = New System.Drawing.Size(49, 19)
        Me.BoxRLD5.TabIndex = 133
        Me.BoxRLD5.Text = "999999"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(152, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 13)
        Me.Label29.TabIndex = 134
        Me.Label29.Text = "St"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(284, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 13)
        Me.Label30.TabIndex = 135
        Me.Label30.Text = "En"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.BoxRLD5)
        Me.Panel1.Controls.Add(Me.BoxRLD4)
        Me.Panel1.Controls.Add(Me.BoxRLD3)
        Me.Panel1.Controls.Add(Me.BoxRLD2)
        Me.Panel1.Controls.Add(Me.BoxRLDLen)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.BoxRLD)
        Me.Panel1.Controls.Add(Me.CmdRLD)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Location = New System.Drawing.Point(9, 220)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(510, 30)
        Me.Panel1.TabIndex = 136
        '
        'LabelEvrizo
        '
        Me.LabelEvrizo.AutoSize = True
        Me.LabelEvrizo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelEvrizo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelEvrizo.Location = New System.Drawing.Point(665, 230)
        Me.LabelEvrizo.Name = "LabelEvrizo"
        Me.LabelEvrizo.Size = New System.Drawing.Size(223, 13)
        Me.LabelEvrizo.TabIndex = 137
        Me.LabelEvrizo.Text = "Produced by Quaviro.co.jp"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(847, 373)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(34, 19)
        Me.TextBox1.TabIndex = 141
        Me.TextBox1.Text = "64"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Location = New System.Drawing.Point(16, 372)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 140
        Me.Label31.Text = "名称変更"
        '
        'WNBox
        '
        Me.WNBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.WNBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WNBox.Location = New System.Drawing.Point(103, 370)
        Me.WNBox.Name = "WNBox"
        Me.WNBox.Size = New System.Drawing.Size(691, 19)
        Me.WNBox.TabIndex = 139
        Me.WNBox.Text = "WN    0001101１２３４５６７８９０１２３４５６７８９０１２３４５S"
        '
        'CmdWN
        '
        Me.CmdWN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdWN.Location = New System.Drawing.Point(800, 371)
        Me.CmdWN.Name = "CmdWN"
        Me.CmdWN.Size = New System.Drawing.Size(42, 23)
        Me.CmdWN.TabIndex = 138
        Me.CmdWN.Text = "送信"
        Me.CmdWN.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(892, 678)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.WNBox)
        Me.Controls.Add(Me.CmdWN)
        Me.Controls.Add(Me.LabelEvrizo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.LabRevNo)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.BoxWRDLen)
        Me.Controls.Add(Me.BoxWRILen)
        Me.Controls.Add(Me.BoxWSLen)
        Me.Controls.Add(Me.BoxWK2Len)
        Me.Controls.Add(Me.BoxWKLen)
        Me.Controls.Add(Me.BoxWGLen)
        Me.Controls.Add(Me.BoxRGLen)
        Me.Controls.Add(Me.BoxWCLen)
        Me.Controls.Add(Me.BoxRFCLen)
        Me.Controls.Add(Me.BoxRFRDLen)
        Me.Controls.Add(Me.BoxAFRILen)
        Me.Controls.Add(Me.BoxRFSLen)
        Me.Controls.Add(Me.BoxRK2Len)
        Me.Controls.Add(Me.BoxRFDLen)
        Me.Controls.Add(Me.BoxRELen)
        Me.Controls.Add(Me.BoxRKLen)
        Me.Controls.Add(Me.BoxRASLen)
        Me.Controls.Add(Me.BoxRSLen)
        Me.Controls.Add(Me.BoxRDLen)
        Me.Controls.Add(Me.BoxRClen)
        Me.Controls.Add(Me.BoxRRDlen)
        Me.Controls.Add(Me.BoxRRILen)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.KNO)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.FTPPW)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.FTPUSID)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.FTPPas)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CntLabel2)
        Me.Controls.Add(Me.CntBox2)
        Me.Controls.Add(Me.CmdCnt2)
        Me.Controls.Add(Me.CntLabel1)
        Me.Controls.Add(Me.CntBox1)
        Me.Controls.Add(Me.CmdCnt1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Port3)
        Me.Controls.Add(Me.Port2)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.CntLabel3)
        Me.Controls.Add(Me.CntBox3)
        Me.Controls.Add(Me.CmdCnt3)
        Me.Controls.Add(Me.RcpLabel8)
        Me.Controls.Add(Me.FTPPicWBox)
        Me.Controls.Add(Me.CmdRcp8)
        Me.Controls.Add(Me.RcpLabel2)
        Me.Controls.Add(Me.RCPBox2)
        Me.Controls.Add(Me.CmdRcp2)
        Me.Controls.Add(Me.RcpLabel7)
        Me.Controls.Add(Me.FTPPicRBox)
        Me.Controls.Add(Me.CmdRcp7)
        Me.Controls.Add(Me.RcpLabel6)
        Me.Controls.Add(Me.RCPBox6)
        Me.Controls.Add(Me.CmdRcp6)
        Me.Controls.Add(Me.RcpLabel5)
        Me.Controls.Add(Me.RCPBox5)
        Me.Controls.Add(Me.CmdRcp5)
        Me.Controls.Add(Me.RcpLabel4)
        Me.Controls.Add(Me.RCPBox4)
        Me.Controls.Add(Me.CmdRcp4)
        Me.Controls.Add(Me.RcpLabel3)
        Me.Controls.Add(Me.RCPBox3)
        Me.Controls.Add(Me.CmdRcp3)
        Me.Controls.Add(Me.RcpLabel1)
        Me.Controls.Add(Me.RCPBox1)
        Me.Controls.Add(Me.CmdRcp1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BoxRAS)
        Me.Controls.Add(Me.CmdRAS)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BoxRK2)
        Me.Controls.Add(Me.CmdRK2)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PortBox)
        Me.Controls.Add(Me.IPAddBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BoxRS)
        Me.Controls.Add(Me.CmdRS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BoxRFS)
        Me.Controls.Add(Me.CmdRFS)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BoxRD)
        Me.Controls.Add(Me.CmdRD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BocRFD)
        Me.Controls.Add(Me.CmdRFD)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BoxRE)
        Me.Controls.Add(Me.CmdRE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.BoxRK)
        Me.Controls.Add(Me.CmdRK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox4)
        Me.Name = "Form1"
        Me.Text = "PC側(ConnectV2-S  Rev12)"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
