Imports System.IO
Imports System.Net

Namespace V2JEHCTest
''' <summary>
''' FTP client for the device's picture folder, built on .NET's FtpWebRequest. Every request goes to
''' ftp://host:port/folder/ with the user and password given here; the requests share one control
''' connection group until CloseConnection closes it.
''' </summary>
Public Class clsFTP
    Private ReadOnly BaseUri As String
    Private ReadOnly Credentials As NetworkCredential
    Private ReadOnly GroupName As String = Guid.NewGuid().ToString()

    Public Sub New(ByVal remoteHost As String, ByVal remotePath As String, ByVal remoteUser As String, ByVal remotePassword As String, ByVal remotePort As Integer)
        ' The folder comes padded from the RK2 reply, for example "PIC2/" and 15 spaces.
        Dim folder As String = remotePath.Trim()
        If folder <> "" AndAlso Not folder.EndsWith("/") Then folder &= "/"
        BaseUri = "ftp://" & remoteHost & ":" & remotePort & "/" & folder
        Credentials = New NetworkCredential(remoteUser, remotePassword)
    End Sub

    Private Function Request(ByVal fileName As String, ByVal method As String) As FtpWebRequest
        Dim ftp As FtpWebRequest = CType(WebRequest.Create(BaseUri & fileName), FtpWebRequest)
        ftp.Credentials = Credentials
        ftp.Method = method
        ftp.UseBinary = True
        ftp.KeepAlive = True
        ftp.ConnectionGroupName = GroupName
        Return ftp
    End Function

    ''' <summary>
    ''' Logs in and asks for the working directory; a wrong host, user or password throws a
    ''' WebException here.
    ''' </summary>
    Public Sub Login()
        Request("", WebRequestMethods.Ftp.PrintWorkingDirectory).GetResponse().Close()
    End Sub

    ''' <summary>
    ''' Returns the folder's long listing, one line per entry with the file name as its last word.
    ''' The mask holds the LIST options of the classic client ("-AlL": all entries in long form);
    ''' FtpWebRequest always asks for the long form.
    ''' </summary>
    Public Function GetFileList(ByVal mask As String) As String()
        Dim lines As New List(Of String)
        Using response As FtpWebResponse = CType(Request("", WebRequestMethods.Ftp.ListDirectoryDetails).GetResponse(), FtpWebResponse)
            Using reader As New StreamReader(response.GetResponseStream())
                Dim line As String = reader.ReadLine()
                While line IsNot Nothing
                    If line.Trim() <> "" Then lines.Add(line)
                    line = reader.ReadLine()
                End While
            End Using
        End Using
        Return lines.ToArray()
    End Function

    ''' <summary>
    ''' Copies a file of the folder to localFileName. With resumeTransfer the transfer continues from the
    ''' end of an existing local file; otherwise the local file is replaced.
    ''' </summary>
    Public Sub DownloadFile(ByVal remoteFileName As String, ByVal localFileName As String, ByVal resumeTransfer As Boolean)
        Dim ftp As FtpWebRequest = Request(remoteFileName.Trim(), WebRequestMethods.Ftp.DownloadFile)
        Dim mode As FileMode = FileMode.Create
        If resumeTransfer AndAlso File.Exists(localFileName) Then
            ftp.ContentOffset = New FileInfo(localFileName).Length
            mode = FileMode.Append
        End If
        Using response As FtpWebResponse = CType(ftp.GetResponse(), FtpWebResponse)
            Using output As New FileStream(localFileName, mode)
                response.GetResponseStream().CopyTo(output)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Stores a local file in the folder under its own file name.
    ''' </summary>
    Public Sub UploadFile(ByVal localFileName As String)
        Dim ftp As FtpWebRequest = Request(Path.GetFileName(localFileName), WebRequestMethods.Ftp.UploadFile)
        Using input As FileStream = File.OpenRead(localFileName)
            ftp.ContentLength = input.Length
            Using upload As Stream = ftp.GetRequestStream()
                input.CopyTo(upload)
            End Using
        End Using
        ftp.GetResponse().Close()
    End Sub

    ''' <summary>
    ''' Closes the control connection the requests of this object kept open.
    ''' </summary>
    Public Sub CloseConnection()
        ServicePointManager.FindServicePoint(New Uri(BaseUri)).CloseConnectionGroup(GroupName)
    End Sub
End Class
End Namespace
