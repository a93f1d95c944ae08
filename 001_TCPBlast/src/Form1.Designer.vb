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

  'Windows フォーム デザイナーで必要です。
  Private components As System.ComponentModel.IContainer

  'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
  'Windows フォーム デザイナーを使用して変更できます。  
  'コード エディターを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
    Me.FileSystemWatcher2 = New System.IO.FileSystemWatcher()
    Me.TextBox2 = New System.Windows.Forms.TextBox()
    Me.Port = New System.Windows.Forms.TextBox()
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
    CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(16, 8)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(75, 23)
    Me.Button1.TabIndex = 0
    Me.Button1.Text = "接続"
    '
    'Button2
    '
    Me.Button2.Location = New System.Drawing.Point(96, 8)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(75, 23)
    Me.Button2.TabIndex = 1
    Me.Button2.Text = "切断"
    '
    'TextBox1
    '
    Me.TextBox1.Enabled = False
    Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.TextBox1.Location = New System.Drawing.Point(23, 103)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(397, 20)
    Me.TextBox1.TabIndex = 2
    '
    'FileSystemWatcher1
    '
    Me.FileSystemWatcher1.EnableRaisingEvents = True
    Me.FileSystemWatcher1.SynchronizingObject = Me
    '
    'FileSystemWatcher2
    '
    Me.FileSystemWatcher2.EnableRaisingEvents = True
    Me.FileSystemWatcher2.SynchronizingObject = Me
    '
    'TextBox2
    '
    Me.TextBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.TextBox2.Location = New System.Drawing.Point(23, 128)
    Me.TextBox2.Multiline = True
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.ReadOnly = True
    Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.TextBox2.Size = New System.Drawing.Size(397, 142)
    Me.TextBox2.TabIndex = 3
    '
    'Port
    '
    Me.Port.Enabled = False
    Me.Port.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Port.Location = New System.Drawing.Point(306, 38)
    Me.Port.Name = "Port"
    Me.Port.Size = New System.Drawing.Size(75, 23)
    Me.Port.TabIndex = 5
    Me.Port.Text = "33334"
    Me.Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.Location = New System.Drawing.Point(21, 45)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(64, 12)
    Me.Label1.TabIndex = 6
    Me.Label1.Text = "IPaddress"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.Location = New System.Drawing.Point(274, 45)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(30, 12)
    Me.Label2.TabIndex = 7
    Me.Label2.Text = "Port"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(1, 106)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(22, 12)
    Me.Label3.TabIndex = 8
    Me.Label3.Text = "RS"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(1, 131)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(22, 12)
    Me.Label4.TabIndex = 9
    Me.Label4.Text = "SD"
    '
    'IPadd
    '
    Me.IPadd.Enabled = False
    Me.IPadd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.IPadd.Location = New System.Drawing.Point(94, 40)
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
    Me.Label5.Location = New System.Drawing.Point(53, 70)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(31, 12)
    Me.Label5.TabIndex = 12
    Me.Label5.Text = "Wait"
    '
    'TextBox3
    '
    Me.TextBox3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.TextBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.TextBox3.Location = New System.Drawing.Point(96, 65)
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Size = New System.Drawing.Size(75, 23)
    Me.TextBox3.TabIndex = 11
    Me.TextBox3.Text = "200"
    Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'KisKncBox
    '
    Me.KisKncBox.Enabled = False
    Me.KisKncBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.KisKncBox.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.KisKncBox.Location = New System.Drawing.Point(85, 288)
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
    Me.KisMakerBox.Location = New System.Drawing.Point(85, 317)
    Me.KisMakerBox.Name = "KisMakerBox"
    Me.KisMakerBox.Size = New System.Drawing.Size(42, 23)
    Me.KisMakerBox.TabIndex = 14
    Me.KisMakerBox.Text = "200"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(21, 295)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(58, 12)
    Me.Label6.TabIndex = 15
    Me.Label6.Text = "機機Ｎｏ．"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(21, 328)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(64, 12)
    Me.Label7.TabIndex = 16
    Me.Label7.Text = "メーカーCD"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(21, 357)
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
    Me.KisClassBox.Location = New System.Drawing.Point(85, 346)
    Me.KisClassBox.Name = "KisClassBox"
    Me.KisClassBox.Size = New System.Drawing.Size(69, 23)
    Me.KisClassBox.TabIndex = 18
    Me.KisClassBox.Text = "123456"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(178, 299)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(44, 12)
    Me.Label9.TabIndex = 19
    Me.Label9.Text = "機種名"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(178, 328)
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
    Me.KisNameBox.Location = New System.Drawing.Point(225, 288)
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
    Me.KisNumbrBox.Location = New System.Drawing.Point(225, 317)
    Me.KisNumbrBox.Name = "KisNumbrBox"
    Me.KisNumbrBox.Size = New System.Drawing.Size(102, 23)
    Me.KisNumbrBox.TabIndex = 22
    Me.KisNumbrBox.Text = "123456"
    '
    'ShapeContainer1
    '
    Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.ShapeContainer1.Name = "ShapeContainer1"
    Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
    Me.ShapeContainer1.Size = New System.Drawing.Size(435, 395)
    Me.ShapeContainer1.TabIndex = 23
    Me.ShapeContainer1.TabStop = False
    '
    'RectangleShape1
    '
    Me.RectangleShape1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ButtonHighlight
    Me.RectangleShape1.Location = New System.Drawing.Point(15, 282)
    Me.RectangleShape1.Name = "RectangleShape1"
    Me.RectangleShape1.Size = New System.Drawing.Size(411, 102)
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label11.Location = New System.Drawing.Point(172, 75)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(22, 12)
    Me.Label11.TabIndex = 24
    Me.Label11.Text = "ms"
    '
    'Form1
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(435, 395)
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
    Me.Controls.Add(Me.Port)
    Me.Controls.Add(Me.TextBox2)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.ShapeContainer1)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.ForeColor = System.Drawing.SystemColors.MenuText
    Me.Name = "Form1"
    Me.Text = "機器応答(Lisner)"
    CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
  Friend WithEvents FileSystemWatcher2 As System.IO.FileSystemWatcher
  Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Port As System.Windows.Forms.TextBox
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
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
