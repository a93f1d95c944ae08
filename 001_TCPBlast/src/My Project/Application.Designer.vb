Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TCPBlast.Form1
        End Sub
    End Class
End Namespace
