Namespace My
    ' The start of the program: My.Application opens LoginForm1 first.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.LoginForm1
        End Sub
    End Class
End Namespace
