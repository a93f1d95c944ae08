' Holds the shared state of the form: byte buffers for receiving and sending, a retry counter, a
' folder path, delegate instances bound to the form's handler methods, and paired header and
' length string arrays with DataTables for several tables. Every field is created when the form
' instance is built, before New runs InitializeComponent, so the form's other members can use
' them.
Imports System.Threading 'マルチスレッドに必要
Imports System.Net.Sockets 'TcpClientに必要
Imports System.Text 'Encodingに必要
Imports System.IO 'クラスや列挙等の定義
Imports System.Runtime.Serialization  '配列コピー用
Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form


    Dim gFlg As Boolean = False
    ''' <summary>
    ''' VB array bounds are upper indexes, so New Byte(7180) gives 7181 bytes; the second receive
    ''' buffer has the same size.
    ''' </summary>
    Dim bytReceiveBuffer() As Byte = New Byte(7180) {}
    Dim bytReceiveBuffer1() As Byte = New Byte(7180) {}
    ''' <summary>
    ''' Each send buffer holds 256 bytes, indexes 0 to 255.
    ''' </summary>
    Dim bytSendBuffer1() As Byte = New Byte(255) {}
    Dim bytSendBuffer() As Byte = New Byte(255) {}
    Private RetryCount As Integer = 0
    ''' <summary>
    ''' The path ends in a backslash, so a file name appended to it lands inside that folder.
    ''' </summary>
    Dim PCpass As String = "C:\FTPPIC\"
    ''' <summary>
    ''' Each delegate is built once with the form and binds one handler to a fixed signature; the
    ''' add- variants reuse the Set delegate types with different target methods.
    ''' </summary>
    Private SendTextboxDelegate As New SetSendTextBoxDelegate(AddressOf SetSendTextBox)
    Private RecvTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf SetRecvTextBox)
    Private MachineTextboxDelegate As New SetMachineTextBoxDelegate(AddressOf SetMachineTextBox)
    Private LogTextboxDelegate As New SetLogTextBoxDelegate(AddressOf SetLogTextBox)
    Private RecvTimeTextboxDelegate As New SetRecvTimeTextBoxDelegate(AddressOf SetRecvTimeTextBox)
    Private addRecvTextboxDelegate As New SetRecvTextBoxDelegate(AddressOf AddRecvTextBox)
    Private addRecvLogTextboxDelegate As New SetLogTextBoxDelegate(AddressOf AddRecvLogTextBox)
    Private addSendLogTextboxDelegate As New SetLogTextBoxDelegate(AddressOf AddSendLogTextBox)
    Private RFDRecvDelegate As New RFDDelegate(AddressOf RFDRecv)
    ''' <summary>
    ''' RERecv and RFSRecv take a byte buffer and its length, the same as RFDRecv, so they share
    ''' the RFDDelegate type.
    ''' </summary>
    Private RERecvDelegate As New RFDDelegate(AddressOf RERecv)
    Private RFSRecvDelegate As New RFDDelegate(AddressOf RFSRecv)
    Private RASRecvDelegate As New RASDelegate(AddressOf RASRecv)
    Private LogRecvDelegate As New LogDelegate(AddressOf LogRecv)
    Private PortTextboxDelegate As New SetPortTextBoxDelegate(AddressOf SetPortTextBox)
    Private WSTEXTDelegate As New SetWSTextDelegate(AddressOf SetWSText)
    Private WKTEXTDelegate As New SetWKTextDelegate(AddressOf SetWKText)
    Private WK2TEXTDelegate As New SetWK2TextDelegate(AddressOf SetWK2Text)

    ''' <summary>
    ''' Header and length arrays pair by index: both hold 18 entries here, and the lengths, stored
    ''' as strings, sum to 91.
    ''' </summary>
    Dim FormatTableHeader() As String = {"ﾒｰｶ", "分類", "識別", "ｻﾌﾞ", "変数", "開始", "長", "小", "属", "表", "設ｻﾌﾞ", "略名", "画順", "画属", "ｸﾞﾗﾌ", "色", "正式名", "END"}
    Dim FormatTableLength() As String = {"3", "6", "3", "2", "6", "3", "3", "1", "1", "1", "2", "20", "2", "2", "1", "4", "30", "1"}
    Dim FormatDataTable As New DataTable
    Dim MonDataTable As New DataTable
    ''' <summary>
    ''' Declared with upper bounds 255, so this is a 256 by 256 grid of strings, as is SMonData.
    ''' </summary>
    Dim MonData(255, 255) As String
    Dim SMonDataTable As New DataTable
    Dim SMonData(255, 255) As String
    ''' <summary>
    ''' 9 entries each; the lengths sum to 80.
    ''' </summary>
    Dim ErrorTableHeader() As String = {"ﾒｰｶ", "分類", "識別", "ｻﾌﾞ", "ｴﾗｰ", "名称", "略名", "Lv", "END"}
    Dim ErrorTableLength() As String = {"3", "6", "3", "2", "4", "40", "20", "1", "1"}
    Dim ErrorDataTable As New DataTable
    ''' <summary>
    ''' 14 entries each; the lengths sum to 82.
    ''' </summary>
    Dim SettingTableHeader() As String = {"ﾒｰｶ", "分類", "識別", "ｻﾌﾞ", "変数", "開始", "長", "小", "属", "連ｻﾌﾞ", "設Lv", "略名", "正式名", "END"}
    Dim SettingTableLength() As String = {"3", "6", "3", "2", "6", "3", "3", "1", "1", "2", "1", "20", "30", "1"}
    Dim SettingDataTable As New DataTable
    ''' <summary>
    ''' 10 entries each; the lengths sum to 53.
    ''' </summary>
    Dim SetAreaTableHeader() As String = {"サブ", "変数", "Key", "調理M", "範KB", "No.", "設定値", "NextNO", "Mtp", "END"}
    Dim SetAreaTableLength() As String = {"4", "6", "1", "3", "1", "3", "30", "3", "1", "1"}
    Dim SetAreaDataTable As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True; the base call runs in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
