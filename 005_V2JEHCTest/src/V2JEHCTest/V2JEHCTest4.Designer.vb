Namespace V2JEHCTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V2JEHCTest4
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WNTEXT1 = New System.Windows.Forms.TextBox
        Me.CmdWN = New System.Windows.Forms.Button
        Me.WNTEXT2 = New System.Windows.Forms.TextBox
        Me.WNTEXT5 = New System.Windows.Forms.TextBox
        Me.WNTEXT6 = New System.Windows.Forms.TextBox
        Me.WNTEXT7 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SendText = New System.Windows.Forms.TextBox
        Me.RecvText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmdRet = New System.Windows.Forms.Button
        Me.WNTEXT3 = New System.Windows.Forms.TextBox
        Me.WNTEXT4 = New System.Windows.Forms.TextBox
        Me.Label0 = New System.Windows.Forms.Label
        Me.Port1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.IPAddBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.RecvTimeText = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'WNTEXT1
        '
        Me.WNTEXT1.BackColor = System.Drawing.SystemColors.Control
        Me.WNTEXT1.Enabled = False
        Me.WNTEXT1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WNTEXT1.Location = New System.Drawing.Point(77, 54)
        Me.WNTEXT1.Name = "WNTEXT1"
        Me.WNTEXT1.Size = New System.Drawing.Size(54, 19)
        Me.WNTEXT1.TabIndex = 75
        Me.WNTEXT1.Text = "WN"
        '
        'CmdWN
        '
        Me.CmdWN.BackColor = System.Drawing.Color.Gold
        Me.CmdWN.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdWN.Location = New System.Drawing.Point(511, 53)
        Me.CmdWN.Name = "CmdWN"
        Me.CmdWN.Size = New System.Drawing.Size(110, 22)
        Me.CmdWN.TabIndex = 76
        Me.CmdWN.Text = "名称変更(WN)"
        Me.CmdWN.UseVisualStyleBackColor = False
        '
        'WNTEXT2
        '
        Me.WNTEXT2.BackColor = System.Drawing.SystemColors.Control
        Me.WNTEXT2.Enabled = False
        Me.WNTEXT2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WNTEXT2.Location = New System.Drawing.Point(134, 54)
        Me.WNTEXT2.Name = "WNTEXT2"
        Me.WNTEXT2.Size = New System.Drawing.Size(35, 19)
        Me.WNTEXT2.TabIndex = 77
        Me.WNTEXT2.Text = "0001"
        '
        'WNTEXT5
        '
        Me.WNTEXT5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WNTEXT5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.WNTEXT5.Location = New System.Drawing.Point(221, 54)
        Me.WNTEXT5.MaxLength = 20
        Me.WNTEXT5.Name = "WNTEXT5"
        Me.WNTEXT5.Size = New System.Drawing.Size(101, 19)
        Me.WNTEXT5.TabIndex = 102
        Me.WNTEXT5.Text = "略名３４５６７８９０"
        '
        'WNTEXT6
        '
        Me.WNTEXT6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WNTEXT6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.WNTEXT6.Location = New System.Drawing.Point(324, 54)
        Me.WNTEXT6.MaxLength = 30
        Me.WNTEXT6.Name = "WNTEXT6"
        Me.WNTEXT6.Size = New System.Drawing.Size(156, 19)
        Me.WNTEXT6.TabIndex = 103
        Me.WNTEXT6.Text = "正式名称５６７８９ABCDEF"
        '
        'WNTEXT7
        '
        Me.WNTEXT7.BackColor = System.Drawing.SystemColors.Control
        Me.WNTEXT7.Enabled = False
        Me.WNTEXT7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WNTEXT7.Location = New System.Drawing.Point(486, 54)
        Me.WNTEXT7.MaxLength = 1
        Me.WNTEXT7.Name = "WNTEXT7"
        Me.WNTEXT7.Size = New System.Drawing.Size(19, 19)
        Me.WNTEXT7.TabIndex = 104
        Me.WNTEXT7.Text = "S"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 19)
        Me.Label6.TabIndex = 97
        Me.Label6.Text = "受信データ"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(7, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 19)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "送信データ"
        '
        'SendText
        '
        Me.SendText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SendText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SendText.Location = New System.Drawing.Point(77, 78)
        Me.SendText.Name = "SendText"
        Me.SendText.ReadOnly = True
        Me.SendText.Size = New System.Drawing.Size(658, 20)
        Me.SendText.TabIndex = 95
        Me.SendText.Text = "WC    0001"
        '
        'RecvText
        '
        Me.RecvText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RecvText.Location = New System.Drawing.Point(77, 101)
        Me.RecvText.Multiline = True
        Me.RecvText.Name = "RecvText"
        Me.RecvText.ReadOnly = True
        Me.RecvText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecvText.Size = New System.Drawing.Size(658, 91)
        Me.RecvText.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 19)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "名称書込み"
        '
        'CmdRet
        '
        Me.CmdRet.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdRet.Location = New System.Drawing.Point(628, 4)
        Me.CmdRet.Name = "CmdRet"
        Me.CmdRet.Size = New System.Drawing.Size(103, 27)
        Me.CmdRet.TabIndex = 99
        Me.CmdRet.Text = "戻る（Close)"
        '
        'WNTEXT3
        '
        Me.WNTEXT3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WNTEXT3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WNTEXT3.Location = New System.Drawing.Point(172, 54)
        Me.WNTEXT3.MaxLength = 1
        Me.WNTEXT3.Name = "WNTEXT3"
        Me.WNTEXT3.Size = New System.Drawing.Size(21, 19)
        Me.WNTEXT3.TabIndex = 100
        Me.WNTEXT3.Text = "1"
        '
        'WNTEXT4
        '
        Me.WNTEXT4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.WNTEXT4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.WNTEXT4.Location = New System.Drawing.Point(194, 54)
        Me.WNTEXT4.MaxLength = 2
        Me.WNTEXT4.Name = "WNTEXT4"
        Me.WNTEXT4.Size = New System.Drawing.Size(23, 19)
        Me.WNTEXT4.TabIndex = 101
        Me.WNTEXT4.Text = "01"
        '
        'Label0
        '
        Me.Label0.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label0.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label0.Location = New System.Drawing.Point(-4, 5)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(91, 25)
        Me.Label0.TabIndex = 102
        Me.Label0.Text = "名称変更"
        '
        'Port1
        '
        Me.Port1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Port1.Enabled = False
        Me.Port1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Port1.Location = New System.Drawing.Point(374, 7)
        Me.Port1.Name = "Port1"
        Me.Port1.Size = New System.Drawing.Size(59, 20)
        Me.Port1.TabIndex = 208
        Me.Port1.Text = "00000"
        Me.Port1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(312, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 207
        Me.Label4.Text = "Port 1:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(80, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 12)
        Me.Label22.TabIndex = 206
        Me.Label22.Text = "Cmd 　機器No."
        '
        'IPAddBox
        '
        Me.IPAddBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.IPAddBox.Enabled = False
        Me.IPAddBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IPAddBox.Location = New System.Drawing.Point(163, 6)
        Me.IPAddBox.Name = "IPAddBox"
        Me.IPAddBox.Size = New System.Drawing.Size(145, 20)
        Me.IPAddBox.TabIndex = 205
        Me.IPAddBox.Text = "192.168.254.xxx"
        Me.IPAddBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(95, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 204
        Me.Label9.Text = "IPaddress"
        '
        'RecvTimeText
        '
        Me.RecvTimeText.Enabled = False
        Me.RecvTimeText.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RecvTimeText.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.RecvTimeText.Location = New System.Drawing.Point(675, 53)
        Me.RecvTimeText.MaxLength = 5
        Me.RecvTimeText.Name = "RecvTimeText"
        Me.RecvTimeText.ReadOnly = True
        Me.RecvTimeText.Size = New System.Drawing.Size(40, 20)
        Me.RecvTimeText.TabIndex = 209
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(716, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 16)
        Me.Label15.TabIndex = 211
        Me.Label15.Text = "ms"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(629, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 15)
        Me.Label13.TabIndex = 210
        Me.Label13.Text = "RcvTim"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(170, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 12)
        Me.Label2.TabIndex = 212
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(170, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 12)
        Me.Label3.TabIndex = 213
        Me.Label3.Text = "FM Sub"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(223, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 12)
        Me.Label7.TabIndex = 214
        Me.Label7.Text = "略名(20)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(331, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 12)
        Me.Label8.TabIndex = 215
        Me.Label8.Text = "正式名称(30)"
        '
        'V2BELLARENTest4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(742, 200)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RecvTimeText)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Port1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.IPAddBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.WNTEXT4)
        Me.Controls.Add(Me.WNTEXT3)
        Me.Controls.Add(Me.CmdRet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SendText)
        Me.Controls.Add(Me.RecvText)
        Me.Controls.Add(Me.WNTEXT7)
        Me.Controls.Add(Me.WNTEXT6)
        Me.Controls.Add(Me.WNTEXT5)
        Me.Controls.Add(Me.WNTEXT2)
        Me.Controls.Add(Me.WNTEXT1)
        Me.Controls.Add(Me.CmdWN)
        Me.Name = "V2BELLARENTest4"
        Me.Text = "V2BELLARENTest4"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WNTEXT1 As System.Windows.Forms.TextBox
    Friend WithEvents CmdWN As System.Windows.Forms.Button
    Friend WithEvents WNTEXT2 As System.Windows.Forms.TextBox
    Friend WithEvents WNTEXT5 As System.Windows.Forms.TextBox
    Friend WithEvents WNTEXT6 As System.Windows.Forms.TextBox
    Friend WithEvents WNTEXT7 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SendText As System.Windows.Forms.TextBox
    Friend WithEvents RecvText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdRet As System.Windows.Forms.Button
    Friend WithEvents WNTEXT3 As System.Windows.Forms.TextBox
    Friend WithEvents WNTEXT4 As System.Windows.Forms.TextBox
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents Port1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents IPAddBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RecvTimeText As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
End Namespace
