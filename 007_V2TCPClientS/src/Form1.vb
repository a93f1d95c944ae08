' Declares a Windows Forms window: a TCP client with its network stream, a threading timer,
' integer counters and a default port number, together with a long list of labels, text boxes,
' buttons and picture boxes. The constructor builds these controls through InitializeComponent,
' and disposal releases the component container before handing off to the base form. Every field
' here is instance state, so each open Form1 keeps its own connection objects, counters and timer.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the stream of the TCP connection and stays Nothing until something assigns it, so any
    ''' read or write must first check that it has been set.
    ''' </summary>
    Dim objNetStream As System.Net.Sockets.NetworkStream
    Dim objTcpClient As System.Net.Sockets.TcpClient
    ''' <summary>
    ''' Unlike KIS1 and Kis2, which start as empty strings, SendText stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Dim SendText As String
    ''' <summary>
    ''' These six Int32 counters all start at zero, and each is limited to the signed 32-bit range.
    ''' </summary>
    Dim DLen As Int32 = 0
    Dim SLen As Int32 = 0
    Dim RILen As Int32 = 0
    Dim RDLen As Int32 = 0
    Dim RLLen As Int32 = 0
    Dim CLen As Int32 = 0
    ''' <summary>
    ''' Holds a default port of 33334 as a plain Integer, separate from the PortBox, Port2 and Port3
    ''' text boxes declared below.
    ''' </summary>
    Dim intPortNo As Integer = 33334
    Dim KIS1 As String = ""
    Dim Kis2 As String = ""
    ''' <summary>
    ''' Starts at zero, like the length counters above.
    ''' </summary>
    Dim RcvTimOut As Int32 = 0
    ''' <summary>
    ''' A System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread, so
    ''' any callback must reach the controls below through Invoke rather than touching them
    ''' directly.
    ''' </summary>
    Private ThTimer As Threading.Timer

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents control field below is
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only a call with disposing set to True, the path taken by an explicit Dispose, releases
        ' managed components; the finalizer path skips this block.
        If disposing Then
            ' The component container can be Nothing when no component needing it was added, so it
            ' is checked before Dispose is called.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both the disposing and the finalizing path, so the base form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls' events, and assigning a new
    ''' control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents CmdRK As System.Windows.Forms.Button
    Friend WithEvents BoxRK As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BoxRE As System.Windows.Forms.TextBox
    Friend WithEvents CmdRE As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BocRFD As System.Windows.Forms.TextBox
    Friend WithEvents CmdRFD As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BoxRD As System.Windows.Forms.TextBox
    Friend WithEvents CmdRD As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BoxRFS As System.Windows.Forms.TextBox
    Friend WithEvents CmdRFS As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BoxRS As System.Windows.Forms.TextBox
    Friend WithEvents CmdRS As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents IPAddBox As System.Windows.Forms.TextBox
    Friend WithEvents PortBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BoxRK2 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRK2 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BoxRAS As System.Windows.Forms.TextBox
    Friend WithEvents CmdRAS As System.Windows.Forms.Button
    Friend WithEvents RcpLabel8 As System.Windows.Forms.Label
    Friend WithEvents FTPPicWBox As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp8 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel2 As System.Windows.Forms.Label
    Friend WithEvents RCPBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp2 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel7 As System.Windows.Forms.Label
    Friend WithEvents FTPPicRBox As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp7 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel6 As System.Windows.Forms.Label
    Friend WithEvents RCPBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp6 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel5 As System.Windows.Forms.Label
    Friend WithEvents RCPBox5 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp5 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel4 As System.Windows.Forms.Label
    Friend WithEvents RCPBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp4 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel3 As System.Windows.Forms.Label
    Friend WithEvents RCPBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp3 As System.Windows.Forms.Button
    Friend WithEvents RcpLabel1 As System.Windows.Forms.Label
    Friend WithEvents RCPBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CmdRcp1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents CntLabel3 As System.Windows.Forms.Label
    Friend WithEvents CntBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CmdCnt3 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Port2 As System.Windows.Forms.TextBox
    Friend WithEvents Port3 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CntLabel2 As System.Windows.Forms.Label
    Friend WithEvents CntBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CmdCnt2 As System.Windows.Forms.Button
    Friend WithEvents CntLabel1 As System.Windows.Forms.Label
    Friend WithEvents CntBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CmdCnt1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents FTPPas As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents FTPUSID As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents FTPPW As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents KNO As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike most text boxes here, which are declared between a label and a button, BoxRRILen and
    ''' BoxRRDlen have no button declared beside them.
    ''' </summary>
    Friend WithEvents BoxRRILen As System.Windows.Forms.TextBox
    Friend WithEvents BoxRRDlen As System.Windows.Forms.TextBox

End Class
