Imports System.Threading.Thread
Imports System.net
Imports System.net.Sockets
Imports System.ThreadAbortException
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


End Class
