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

    ''' <summary>Splits a reply into its rows, each starting with the given reply code.</summary>
    Function Rows(ByVal reply As String, ByVal head As String) As String()
        Return reply.Split(New String() {head}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module
