Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents BoxRClen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRDLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRSLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRASLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRFDLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRELen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRKLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRK2Len As System.Windows.Forms.TextBox
    Friend WithEvents BoxRFSLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRFRDLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxAFRILen As System.Windows.Forms.TextBox
    Friend WithEvents BoxWCLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRFCLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRGLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxWGLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxWK2Len As System.Windows.Forms.TextBox
    Friend WithEvents BoxWKLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxWRDLen As System.Windows.Forms.TextBox
    Friend WithEvents BoxWRILen As System.Windows.Forms.TextBox
    Friend WithEvents BoxWSLen As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents LabRevNo As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents BoxRLDLen As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents BoxRLD As System.Windows.Forms.TextBox
    Friend WithEvents CmdRLD As System.Windows.Forms.Button
    Friend WithEvents BoxRLD2 As System.Windows.Forms.TextBox
    Friend WithEvents BoxRLD3 As System.Windows.Forms.TextBox
    Friend WithEvents BoxRLD4 As System.Windows.Forms.TextBox
    Friend WithEvents BoxRLD5 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelEvrizo As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents WNBox As System.Windows.Forms.TextBox
    Friend WithEvents CmdWN As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
