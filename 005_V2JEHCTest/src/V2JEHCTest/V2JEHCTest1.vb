Imports System.Net.Sockets
Imports System.Net
Imports System.Data
Imports System.Threading

Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a different control to one
    ''' of these fields moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents SendText As System.Windows.Forms.TextBox
    ''' <summary>
    ''' All these text boxes hold only strings, so any numeric use of RecvText, TimeoutText,
    ''' RecvTimeText or ContinueText has to parse the Text property, which may be empty or
    ''' non-numeric and makes Integer.Parse throw a FormatException.
    ''' </summary>
    Friend WithEvents RecvText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TimeoutText As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RecvTimeText As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RecvLogText As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LogClearButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms makes radio buttons in the same container exclusive, so if OneTimeRadio and
    ''' ContinueRadio share GroupBox2 as their parent, checking one unchecks the other.
    ''' </summary>
    Friend WithEvents OneTimeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ContinueRadio As System.Windows.Forms.RadioButton
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 when no item is selected, and with an editable
    ''' DropDownStyle its Text can hold a value that is not in Items.
    ''' </summary>
    Friend WithEvents ComNoBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComNoBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComNoBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComNoBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The port text boxes give only text; a TCP port must fall between 0 and 65535, so a parsed
    ''' value such as 70000 must be rejected before it reaches a socket call.
    ''' </summary>
    Friend WithEvents PortBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IPBox4 As System.Windows.Forms.TextBox
    Friend WithEvents IPBox3 As System.Windows.Forms.TextBox
    Friend WithEvents IPBox2 As System.Windows.Forms.TextBox
    Friend WithEvents IPBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CSVButton As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ContinueText As System.Windows.Forms.TextBox
    Friend WithEvents TextCopyButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The DataGridView controls, like every control here, belong to the thread that created their
    ''' handles, so filling their rows from a socket or timer thread must also go through Invoke.
    ''' </summary>
    Friend WithEvents MonitorGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SMonitorGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PortBox3 As System.Windows.Forms.TextBox
    Friend WithEvents PortBox2 As System.Windows.Forms.TextBox
    Friend WithEvents WKTEXT As System.Windows.Forms.TextBox
    Friend WithEvents WK2TEXT As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents RevisionLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents CmdWK As System.Windows.Forms.Button
    Friend WithEvents CmdWK2 As System.Windows.Forms.Button
    Friend WithEvents MachineText As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmdWS As System.Windows.Forms.Button
    Friend WithEvents WSTEXT As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents CmdRK2 As System.Windows.Forms.Button
    Friend WithEvents CmdRS As System.Windows.Forms.Button
    Friend WithEvents BtnMod3 As System.Windows.Forms.Button
    Friend WithEvents CmdRD As System.Windows.Forms.Button
    Friend WithEvents BtnMod2 As System.Windows.Forms.Button
    Friend WithEvents CmdRAS As System.Windows.Forms.Button
    Friend WithEvents CmdRK As System.Windows.Forms.Button
    Friend WithEvents CmdRE As System.Windows.Forms.Button
    Friend WithEvents CmdRFD As System.Windows.Forms.Button
    Friend WithEvents CmdRFS As System.Windows.Forms.Button
    Friend WithEvents CmdRLD As System.Windows.Forms.Button
    Friend WithEvents CmdHelp0 As System.Windows.Forms.Button
    Friend WithEvents BoxEndDat As System.Windows.Forms.TextBox
    Friend WithEvents BoxStDat As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents BoxEndTim As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents BoxStTim As System.Windows.Forms.TextBox
    Friend WithEvents LabelFuk As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdHelp4 As System.Windows.Forms.Button
    Friend WithEvents CmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents CmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents CmdHelp1 As System.Windows.Forms.Button
    Friend WithEvents ChkBut4 As System.Windows.Forms.Button
    Friend WithEvents SetAreaGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SetAreaClearButton As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ChkBut3 As System.Windows.Forms.Button
    Friend WithEvents ChkBut2 As System.Windows.Forms.Button
    Friend WithEvents ChkBut1 As System.Windows.Forms.Button
    Friend WithEvents ErrorGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SettingGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FormatGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SettingClearButton As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ErrorClearButton As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents FormatClearButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnMod4 As System.Windows.Forms.Button
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms, so FileName should be read
    ''' only after that result.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim SendStrings As String
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. Concatenating with &amp; treats
    ''' Nothing as empty, but calling a member such as Length or Substring on one of these fields
    ''' before it is assigned throws a NullReferenceException.
    ''' </summary>
    Dim RecvCD As String
    Dim RecvNo As String
    Dim RecvData As String
    Dim RecvMaker As String
    Dim RecvMachineType As String
    Dim RecvMachineName As String
    Dim RecvMachineNo As String

    ''' <summary>
    ''' Like the fields above, these mode strings are Nothing until assigned, so comparing them with
    ''' = "" is True while calling their Equals method throws.
    ''' </summary>
    Dim sDriveMode As String
    Dim gDriveMode As String
    ''' <summary>
    ''' Integer fields start at 0, and VB checks integer overflow by default, so adding 1 to a
    ''' counter at 2147483647 raises an OverflowException instead of wrapping.
    ''' </summary>
    Dim TimerSuccess As Integer
    Dim ComNo As String
    ''' <summary>
    ''' IpAddr and IpaddrText are separate fields, and no declaration keeps them in step.
    ''' IPAddress.Parse throws a FormatException when any of the four dotted parts is above 255, so
    ''' IpAddr stays Nothing unless parsing succeeds.
    ''' </summary>
    Dim IpAddr As IPAddress
    Dim IpaddrText As String
    ''' <summary>
    ''' TcpClient.Connect throws ArgumentOutOfRangeException for a port outside 0 to 65535, and an
    ''' unset intPortNo is 0.
    ''' </summary>
    Dim intPortNo As Integer
    Dim ContinueTimer As Integer
    ''' <summary>
    ''' A Boolean field starts as False.
    ''' </summary>
    Dim RecvEndFLG As Boolean

    ''' <summary>
    ''' These arrays are Nothing until ReDim or an assignment gives them elements. Indexing before
    ''' then throws a NullReferenceException, and their indexes run from 0 to Length - 1.
    ''' </summary>
    Dim ColumnStyle() As DataGridViewContentAlignment
    Dim sColumnStyle() As DataGridViewContentAlignment

    ''' <summary>
    ''' These strings and CntFG also start as Nothing, and Waitmsec starts at 0.
    ''' </summary>
    Dim RCPTYP As String
    Dim FTPusid As String
    Dim FTPpw As String
    Dim FTPpass As String
    Dim Waitmsec As Integer
    Dim CntFG As String
    ''' <summary>
    ''' Unlike the other fields, objTcpClient is Public, so code outside the form can replace or
    ''' close it. After Close, GetStream throws an ObjectDisposedException, and before any
    ''' assignment the field is Nothing.
    ''' </summary>
    Public objTcpClient As TcpClient

    ' テキストボックスに値を設定する為のデリゲート

    '受信テキストボックスに値を追加するデリゲート

    'ログテキストボックスに値を追加するデリゲート

    'RFDデータ受信呼び出し

    'REデータ受信呼び出し

    'RFSデータ受信呼び出し

    'RASデータ受信呼び出し


    '受信LOG呼び出し

    'Portテキストボックスに値を設定する為のデリゲート

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment; clipboard access and common dialogs such as
    ''' SaveFileDialog fail on an MTA thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' My.Forms returns the form's default instance. The message loop runs until that form
        ' closes, and then Main returns and the process ends.
        System.Windows.Forms.Application.Run(My.Forms.V2JEHCTest1)
    End Sub
    ''' <summary>
    ''' Each DataSet has its own DataRow field. A row created by Table.NewRow stays detached until
    ''' Rows.Add, and a row can belong to only one table, so adding a row from one of these DataSets
    ''' to another's table throws an ArgumentException; ImportRow copies it instead.
    ''' </summary>
    Private FormatDataSet As DataSet
    Private FormatDataRow As DataRow

    ''' <summary>
    ''' MonDataSet and SMonDataSet are separate objects, so a change to a row in one never shows up
    ''' in the other.
    ''' </summary>
    Private MonDataSet As DataSet
    Private MonDataRow As DataRow

    Private SMonDataSet As DataSet
    Private SMonDataRow As DataRow

    ''' <summary>
    ''' The same ownership rule applies to error and setting rows: clearing a table with Rows.Clear
    ''' detaches the held DataRow, and later reads of its fields throw a RowNotInTableException.
    ''' </summary>
    Private ErrorDataSet As DataSet
    Private ErrorDataRow As DataRow

    Private SettingDataSet As DataSet
    Private SettingDataRow As DataRow

    ''' <summary>
    ''' SetAreaDataRow follows the same rule, and all these DataSet and DataRow fields are Nothing
    ''' until assigned.
    ''' </summary>
    Private SetAreaDataSet As DataSet
    Private SetAreaDataRow As DataRow

    ''' <summary>
    ''' A System.Threading.Timer calls back on a thread-pool thread, not the UI thread, so the
    ''' callback must not touch controls directly and has to go through Invoke or BeginInvoke.
    ''' Holding the timer in this field also keeps it from being garbage-collected while it should
    ''' still fire.
    ''' </summary>
    Private TimerSR As System.Threading.Timer

End Class
End Namespace
