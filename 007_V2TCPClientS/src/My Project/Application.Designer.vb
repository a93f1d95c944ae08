Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.V2TCPClientS.Form1
        End Sub
    End Class
End Namespace
