Namespace My
    ' The start of the program: My.Application opens LoginForm1 first.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.LoginForm1
            ' Mono sends the quit of Application.Exit to the main form's window and drops it once that
            ' window is gone (LoginForm1 closes itself by Application.Exit in its Load when the data
            ' folder is missing); with no main form, the quit goes to Mono's own window and ends the loop.
            AddHandler Me.MainForm.Disposed, Sub() Me.ApplicationContext.MainForm = Nothing
        End Sub
    End Class
End Namespace
