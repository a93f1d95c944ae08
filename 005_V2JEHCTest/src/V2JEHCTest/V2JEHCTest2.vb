' Declares the layout of a Windows Forms form and the state fields it keeps. The controls include
' text boxes for sent and received text, the IP address, the port, the timeout and the wait time.
' There are also DataGridView grids, clear buttons, command buttons and four panels. Dispose
' releases the designer's component container before the base form cleans up. Class-level fields
' hold received result strings, timer and receive-end flags, grid column alignment arrays and
' DataRow references, so values can carry over from one event handler to the next.
Namespace V2JEHCTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class V2JEHCTest2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' disposing is True only on an explicit Dispose call, so the container is released
            ' only then and not on the finalizer path. The container may also be Nothing when no
            ' designer component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its window handle and its child controls here, so this call
            ' has to run on every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause bind to these controls' events. If another
    ''' control is assigned to one of these fields, those handlers move to the new control. Friend
    ''' gives access to any code in the same assembly.
    ''' </summary>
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
    Friend WithEvents CmdChk6 As System.Windows.Forms.Button
    Friend WithEvents RCPDClearButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmdCSVRD As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnMod4 As System.Windows.Forms.Button

    '<結果コード>
    Dim SendStrings As String
    ''' <summary>
    ''' These receive fields, like the other class-level Dim fields, are Private. Each String starts
    ''' as Nothing until it is assigned, so callers that read them before a receive must handle
    ''' Nothing.
    ''' </summary>
    Dim RecvCD As String
    Dim RecvNo As String
    Dim RecvData As String
    Dim RecvMaker As String
    Dim RecvMachineType As String
    Dim RecvMachineName As String
    Dim RecvMachineNo As String
    ''' <summary>
    ''' This Integer starts at 0 until it is set.
    ''' </summary>
    Dim TimerSuccess As Integer 'ドライブタイマー設定
    'Socket通信用変数関連
    Dim ContinueTimer As Integer
    ''' <summary>
    ''' This flag starts as False, and it stays False until it is set explicitly.
    ''' </summary>
    Dim RecvEndFLG As Boolean
    'ComCSV グリッド設定用配列
    Dim IColumnStyle() As DataGridViewContentAlignment
    Dim DColumnStyle() As DataGridViewContentAlignment
    'RCPINFGrid 設定用定数と変数
    Private RCPIFMTDataRow As DataRow

    'RCPDATAFMTGrid 設定用定数と変数
    Private RCPDFMTDataRow As DataRow

    'RCPINF設定用配列
    Private RCPIDataRow As DataRow

    ''' <summary>
    ''' Like the three DataRow fields above, this one starts as Nothing. A DataRow can only be added
    ''' to the DataTable that created it, so any row stored here must come from the table it will be
    ''' added to.
    ''' </summary>
    Private RCPDDataRow As DataRow
    ''********************************************************************************************************
    '相手機器の情報設定用
    'Cd,No,MaterialCode,Machine1,Machine2,
    '出力 変数配列     RecvCd[6],RecvMaterialCode[18]","RecvNo[2],RecvData[6],,Machinetype[1],Machine[8],MachineNo[4]
    '************************** Form1 から移動
    'Delegate 用変数　Receive→フォーム

    'Delegate 用変数　Receive→フォーム
    '*****************************************




End Class
End Namespace
