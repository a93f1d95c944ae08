Imports System.Net.Sockets
Imports System.Threading

' The port is shared by every simulator, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Talks to a simulator form that runs on the test's own thread: the request goes out on a worker
''' thread while this thread pumps the form's messages, so its Timer1 can accept and answer.
''' </summary>
Module Device
    Public ReadOnly SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    ''' <summary>Sends one request and returns all the device wrote before it closed the connection.</summary>
    Function Ask(ByVal request As String, Optional ByVal port As Integer = 33334, Optional ByVal seconds As Integer = 30) As String
        Dim reply As String = Nothing
        Dim worker As New Thread(
            Sub()
                Using client As New System.Net.Sockets.TcpClient("127.0.0.1", port)
                    Dim stream As NetworkStream = client.GetStream()
                    Dim bytes As Byte() = SJIS.GetBytes(request)
                    stream.Write(bytes, 0, bytes.Length)
                    Dim all As New IO.MemoryStream()
                    Dim buffer(4095) As Byte
                    Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                    While count > 0
                        all.Write(buffer, 0, count)
                        count = stream.Read(buffer, 0, buffer.Length)
                    End While
                    reply = SJIS.GetString(all.ToArray())
                End Using
            End Sub)
        worker.IsBackground = True
        worker.Start()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        While worker.IsAlive AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Assert.False(worker.IsAlive, "no answer to " & request)
        Return reply
    End Function

    ''' <summary>
    ''' Opens two connections that send nothing, the first closed at once and the second left open,
    ''' then asks: the device must give both up and answer the request.
    ''' </summary>
    Function AskAfterSilentClients(ByVal request As String, Optional ByVal port As Integer = 33334) As String
        Using Watchdog(30, "a device with a silent client")
            Call New System.Net.Sockets.TcpClient("127.0.0.1", port).Close()
            Using silent As New System.Net.Sockets.TcpClient("127.0.0.1", port)
                Return Ask(request, port)
            End Using
        End Using
    End Function

    ''' <summary>Ends the whole run when the caller has not finished in time: a hang would never end.</summary>
    Function Watchdog(ByVal seconds As Integer, ByVal what As String) As IDisposable
        Return New System.Threading.Timer(Sub(state) Environment.FailFast(what & " hung"), Nothing, seconds * 1000, Timeout.Infinite)
    End Function

    ''' <summary>
    ''' A device on port 33334 that reads one request and writes the pieces 300 ms apart, then stays
    ''' silent with the connection open. Stop the listener when done.
    ''' </summary>
    Function Scripted(ByVal ParamArray pieces As String()) As TcpListener
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 33334)
        listener.Start()
        Dim worker As New Thread(
            Sub()
                Try
                    Using client As System.Net.Sockets.TcpClient = listener.AcceptTcpClient()
                        Dim stream As NetworkStream = client.GetStream()
                        Dim request(4095) As Byte
                        stream.Read(request, 0, request.Length)
                        For Each piece As String In pieces
                            Thread.Sleep(300)
                            Dim bytes As Byte() = SJIS.GetBytes(piece)
                            stream.Write(bytes, 0, bytes.Length)
                        Next
                        Thread.Sleep(10000)
                    End Using
                Catch ex As Exception
                    ' The test stopped the listener, or the client left.
                End Try
            End Sub)
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    ''' <summary>Splits a reply into its rows, each starting with the given reply code.</summary>
    Function Rows(ByVal reply As String, ByVal head As String) As String()
        Return reply.Split(New String() {head}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module

''' <summary>
''' 006 in an application domain of its own: there its forms keep their own X connection, so
''' its message loop cannot take the X events 007's log box waits for while 007 scrolls it.
''' </summary>
Friend NotInheritable Class Device006
    Implements IDisposable
    Private ReadOnly domain As AppDomain = AppDomain.CreateDomain("006", Nothing, AppDomain.CurrentDomain.SetupInformation)
    Private ReadOnly runner As Runner006 = CType(domain.CreateInstanceAndUnwrap(GetType(Runner006).Assembly.FullName, GetType(Runner006).FullName), Runner006)

    Public Sub New()
        runner.Start()
    End Sub

    ''' <summary>The text of one of 006's controls.</summary>
    Public Function Text(ByVal name As String) As String
        Return runner.Text(name)
    End Function

    ''' <summary>The name of the back colour of one of 006's controls.</summary>
    Public Function BackColor(ByVal name As String) As String
        Return runner.BackColor(name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        runner.Stop()
        AppDomain.Unload(domain)
    End Sub
End Class

''' <summary>Runs 006's Form1 with its own message loop on an STA thread, listening after 接続.</summary>
Public Class Runner006
    Inherits MarshalByRefObject
    Private form As V2TCPSCCK.Form1
    Private loopThread As Thread

    Public Sub Start()
        Dim shown As New ManualResetEvent(False)
        loopThread = New Thread(
            Sub()
                form = New V2TCPSCCK.Form1()
                AddHandler form.Shown, Sub() shown.Set()
                Application.Run(form)
            End Sub)
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.Start()
        If Not shown.WaitOne(30000) Then Throw New TimeoutException("006 did not start")
        form.Invoke(New Action(Sub()
                                  form.TextBox3.Text = "0"
                                  form.Button1.PerformClick()
                              End Sub))
    End Sub

    Public Function Text(ByVal name As String) As String
        Return CStr(form.Invoke(New Func(Of String)(Function() form.Controls.Find(name, True)(0).Text)))
    End Function

    Public Function BackColor(ByVal name As String) As String
        Return CStr(form.Invoke(New Func(Of String)(Function() form.Controls.Find(name, True)(0).BackColor.Name)))
    End Function

    Public Sub [Stop]()
        form.Invoke(New Action(
            Sub()
                form.Button2.PerformClick()
                form.Close()
            End Sub))
        loopThread.Join(10000)
    End Sub
End Class
