Namespace V2BELLARENTest
Partial Class V2BELLARENTest2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SendText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RecvText As System.Windows.Forms.TextBox
    Friend WithEvents RCPIFMTGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RCPIFMTClearButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RCPDFMTGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RCPDFMTClearButton As System.Windows.Forms.Button
    Friend WithEvents RCPIGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents CmdRet As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents KNO As System.Windows.Forms.TextBox
    Friend WithEvents Port2 As System.Windows.Forms.TextBox
    Friend WithEvents IPAddBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RecvTimeText As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TimeoutText As System.Windows.Forms.TextBox
    Friend WithEvents RCPIClearButton As System.Windows.Forms.Button
    Friend WithEvents CmdRFRD As System.Windows.Forms.Button
    Friend WithEvents CmdRFRI As System.Windows.Forms.Button
    Friend WithEvents CmdRRD As System.Windows.Forms.Button
    Friend WithEvents CmdRRI As System.Windows.Forms.Button
    Friend WithEvents RCPDGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RRIsubText As System.Windows.Forms.TextBox
    Friend WithEvents RRItnkbText As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RRDtnkbText As System.Windows.Forms.TextBox
    Friend WithEvents RRDsubtext As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CmdCSVRI As System.Windows.Forms.Button
    Friend WithEvents CmbCsvRFI As System.Windows.Forms.Button
    Friend WithEvents CmdCsvRFD As System.Windows.Forms.Button
    Friend WithEvents CmdChk3 As System.Windows.Forms.Button
    Friend WithEvents CmdChk4 As System.Windows.Forms.Button
    Friend WithEvents CmdHelp1 As System.Windows.Forms.Button
    Friend WithEvents CmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents CmdChk5 As System.Windows.Forms.Button
    Friend WithEvents CmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents CmdWRI As System.Windows.Forms.Button
    Friend WithEvents Waitms As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CmdWRI2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmdWRD2 As System.Windows.Forms.Button
    Friend WithEvents CmdWRD As System.Windows.Forms.Button
    Friend WithEvents CmdHelp4 As System.Windows.Forms.Button

End Class
End Namespace
