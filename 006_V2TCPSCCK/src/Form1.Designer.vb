<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Port1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IPadd = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.KisKncBox = New System.Windows.Forms.TextBox()
        Me.KisMakerBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.KisClassBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.KisNameBox = New System.Windows.Forms.TextBox()
        Me.KisNumbrBox = New System.Windows.Forms.TextBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BnReady = New System.Windows.Forms.Button()
        Me.RunSW = New System.Windows.Forms.Button()
        Me.PowerSW = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Port2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Port3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.FTPPasBox2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FTPUSIDBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FTPPWBox = New System.Windows.Forms.TextBox()
        Me.FTPPasBox1 = New System.Windows.Forms.TextBox()
        Me.Waittime = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(16, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "接続"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(96, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "切断"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(23, 205)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(597, 20)
        Me.TextBox1.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(23, 230)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(597, 191)
        Me.TextBox2.TabIndex = 3
        '
        'Port1
        '
        Me.Port1.Enabled = False
        Me.Port1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port1.Location = New System.Drawing.Point(310, 38)
        Me.Port1.Name = "Port1"
        Me.Port1.Size = New System.Drawing.Size(75, 23)
        Me.Port1.TabIndex = 5
        Me.Port1.Text = "33334"
        Me.Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "IPaddress"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(264, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Port 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1, 210)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "RS"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1, 235)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "SD"
        '
        'IPadd
        '
        Me.IPadd.Enabled = False
        Me.IPadd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IPadd.Location = New System.Drawing.Point(84, 40)
        Me.IPadd.Name = "IPadd"
        Me.IPadd.Size = New System.Drawing.Size(166, 23)
        Me.IPadd.TabIndex = 10
        Me.IPadd.Text = "000.000.000.000"
        Me.IPadd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(41, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Wait"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBox3.Location = New System.Drawing.Point(84, 69)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(75, 23)
        Me.TextBox3.TabIndex = 11
        Me.TextBox3.Text = "180"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KisKncBox
        '
        Me.KisKncBox.Enabled = False
        Me.KisKncBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KisKncBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KisKncBox.Location = New System.Drawing.Point(85, 106)
        Me.KisKncBox.Name = "KisKncBox"
        Me.KisKncBox.Size = New System.Drawing.Size(48, 23)
        Me.KisKncBox.TabIndex = 13
        Me.KisKncBox.Text = "1234"
        Me.KisKncBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KisMakerBox
        '
        Me.KisMakerBox.Enabled = False
        Me.KisMakerBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KisMakerBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KisMakerBox.Location = New System.Drawing.Point(85, 135)
        Me.KisMakerBox.Name = "KisMakerBox"
        Me.KisMakerBox.Size = New System.Drawing.Size(42, 23)
        Me.KisMakerBox.TabIndex = 14
        Me.KisMakerBox.Text = "123"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "機機Ｎｏ．"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(21, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "メーカーCD"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "機器分類"
        '
        'KisClassBox
        '
        Me.KisClassBox.Enabled = False
        Me.KisClassBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KisClassBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KisClassBox.Location = New System.Drawing.Point(85, 164)
        Me.KisClassBox.Name = "KisClassBox"
        Me.KisClassBox.Size = New System.Drawing.Size(69, 23)
        Me.KisClassBox.TabIndex = 18
        Me.KisClassBox.Text = "123456"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(177, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "機種名"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(429, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 12)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "機番"
        '
        'KisNameBox
        '
        Me.KisNameBox.Enabled = False
        Me.KisNameBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KisNameBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KisNameBox.Location = New System.Drawing.Point(225, 106)
        Me.KisNameBox.Name = "KisNameBox"
        Me.KisNameBox.Size = New System.Drawing.Size(195, 23)
        Me.KisNameBox.TabIndex = 21
        Me.KisNameBox.Text = "12345678901234567890"
        '
        'KisNumbrBox
        '
        Me.KisNumbrBox.Enabled = False
        Me.KisNumbrBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KisNumbrBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KisNumbrBox.Location = New System.Drawing.Point(464, 106)
        Me.KisNumbrBox.Name = "KisNumbrBox"
        Me.KisNumbrBox.Size = New System.Drawing.Size(102, 23)
        Me.KisNumbrBox.TabIndex = 22
        Me.KisNumbrBox.Text = "1234567890"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(632, 429)
        Me.ShapeContainer1.TabIndex = 23
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RectangleShape1.FillColor = System.Drawing.SystemColors.Menu
        Me.RectangleShape1.Location = New System.Drawing.Point(8, 98)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(615, 102)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(174, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "ms"
        '
        'BnReady
        '
        Me.BnReady.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.BnReady.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BnReady.ForeColor = System.Drawing.Color.Turquoise
        Me.BnReady.Location = New System.Drawing.Point(419, 69)
        Me.BnReady.Name = "BnReady"
        Me.BnReady.Size = New System.Drawing.Size(205, 28)
        Me.BnReady.TabIndex = 34
        Me.BnReady.Text = "Data準備中へ切替（RRI・RRD）"
        Me.BnReady.UseVisualStyleBackColor = False
        '
        'RunSW
        '
        Me.RunSW.BackColor = System.Drawing.Color.Gainsboro
        Me.RunSW.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RunSW.Location = New System.Drawing.Point(329, 70)
        Me.RunSW.Name = "RunSW"
        Me.RunSW.Size = New System.Drawing.Size(85, 26)
        Me.RunSW.TabIndex = 36
        Me.RunSW.Text = "RunSW"
        Me.RunSW.UseVisualStyleBackColor = False
        '
        'PowerSW
        '
        Me.PowerSW.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.PowerSW.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PowerSW.Location = New System.Drawing.Point(238, 70)
        Me.PowerSW.Name = "PowerSW"
        Me.PowerSW.Size = New System.Drawing.Size(85, 26)
        Me.PowerSW.TabIndex = 35
        Me.PowerSW.Text = "PowerSW"
        Me.PowerSW.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(401, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 12)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "2"
        '
        'Port2
        '
        Me.Port2.Enabled = False
        Me.Port2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port2.Location = New System.Drawing.Point(419, 38)
        Me.Port2.Name = "Port2"
        Me.Port2.Size = New System.Drawing.Size(75, 23)
        Me.Port2.TabIndex = 37
        Me.Port2.Text = "33335"
        Me.Port2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(514, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 12)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "3"
        '
        'Port3
        '
        Me.Port3.Enabled = False
        Me.Port3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port3.Location = New System.Drawing.Point(532, 38)
        Me.Port3.Name = "Port3"
        Me.Port3.Size = New System.Drawing.Size(75, 23)
        Me.Port3.TabIndex = 39
        Me.Port3.Text = "33336"
        Me.Port3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 21.75!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label14.Location = New System.Drawing.Point(480, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(137, 29)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "スチコン"
        '
        'FTPPasBox2
        '
        Me.FTPPasBox2.Enabled = False
        Me.FTPPasBox2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FTPPasBox2.ForeColor = System.Drawing.Color.Black
        Me.FTPPasBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FTPPasBox2.Location = New System.Drawing.Point(427, 168)
        Me.FTPPasBox2.Name = "FTPPasBox2"
        Me.FTPPasBox2.Size = New System.Drawing.Size(191, 22)
        Me.FTPPasBox2.TabIndex = 42
        Me.FTPPasBox2.Text = "12345678901234567890"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(156, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "FTP/Pass"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(156, 142)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 12)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "FTP/USID"
        '
        'FTPUSIDBox
        '
        Me.FTPUSIDBox.Enabled = False
        Me.FTPUSIDBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FTPUSIDBox.ForeColor = System.Drawing.Color.Black
        Me.FTPUSIDBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FTPUSIDBox.Location = New System.Drawing.Point(225, 135)
        Me.FTPUSIDBox.Name = "FTPUSIDBox"
        Me.FTPUSIDBox.Size = New System.Drawing.Size(104, 23)
        Me.FTPUSIDBox.TabIndex = 44
        Me.FTPUSIDBox.Text = "1234567890"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(339, 142)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 12)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "PW"
        '
        'FTPPWBox
        '
        Me.FTPPWBox.Enabled = False
        Me.FTPPWBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FTPPWBox.ForeColor = System.Drawing.Color.Black
        Me.FTPPWBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FTPPWBox.Location = New System.Drawing.Point(368, 135)
        Me.FTPPWBox.Name = "FTPPWBox"
        Me.FTPPWBox.Size = New System.Drawing.Size(104, 23)
        Me.FTPPWBox.TabIndex = 46
        Me.FTPPWBox.Text = "1234567890"
        '
        'FTPPasBox1
        '
        Me.FTPPasBox1.BackColor = System.Drawing.SystemColors.Menu
        Me.FTPPasBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FTPPasBox1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.FTPPasBox1.Location = New System.Drawing.Point(224, 168)
        Me.FTPPasBox1.Name = "FTPPasBox1"
        Me.FTPPasBox1.Size = New System.Drawing.Size(200, 22)
        Me.FTPPasBox1.TabIndex = 48
        Me.FTPPasBox1.Text = "FTP://xxx.xxx.xxx.xxx/"
        '
        'Waittime
        '
        Me.Waittime.Enabled = False
        Me.Waittime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Waittime.ForeColor = System.Drawing.Color.Black
        Me.Waittime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Waittime.Location = New System.Drawing.Point(570, 135)
        Me.Waittime.MaxLength = 4
        Me.Waittime.Name = "Waittime"
        Me.Waittime.Size = New System.Drawing.Size(47, 23)
        Me.Waittime.TabIndex = 52
        Me.Waittime.Text = "100"
        Me.Waittime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(483, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 12)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "WRI/D Wait"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.FromArgb(255, 192, 128)
        Me.ClientSize = New System.Drawing.Size(632, 429)
        Me.Controls.Add(Me.Waittime)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.FTPPasBox1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.FTPPWBox)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.FTPUSIDBox)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.FTPPasBox2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Port3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Port2)
        Me.Controls.Add(Me.RunSW)
        Me.Controls.Add(Me.PowerSW)
        Me.Controls.Add(Me.BnReady)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.KisNumbrBox)
        Me.Controls.Add(Me.KisNameBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.KisClassBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.KisMakerBox)
        Me.Controls.Add(Me.KisKncBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.IPadd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Port1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Name = "Form1"
        Me.Text = "スチコン（次ステップ指示型）"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Port1 As System.Windows.Forms.TextBox
    Friend WithEvents IPadd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents KisNumbrBox As System.Windows.Forms.TextBox
    Friend WithEvents KisNameBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents KisClassBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents KisMakerBox As System.Windows.Forms.TextBox
    Friend WithEvents KisKncBox As System.Windows.Forms.TextBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BnReady As System.Windows.Forms.Button
    Friend WithEvents RunSW As System.Windows.Forms.Button
    Friend WithEvents PowerSW As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents FTPPWBox As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FTPUSIDBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents FTPPasBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Port3 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Port2 As System.Windows.Forms.TextBox
    Friend WithEvents FTPPasBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Waittime As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
