Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The licence gate. A key on the server lets the program go on, and so does a running
        ''' trial (Validate returns False but gives the days left). Otherwise the program is locked
        ''' and Register is shown; if it is still locked when Register closes, the program ends.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim DaysLeft As String = ""
            If Services.Validate(DaysLeft) Then Exit Sub
            If DaysLeft <> "" And DaysLeft <> "-1" Then Exit Sub
            Services.Locked = True
            Services.ShowReg = True
            ' "-1" means the trial has run out, so Register offers no new one.
            Services.NoTrial = DaysLeft = "-1"
            Register.ShowDialog()
            Register.Dispose()
            If Services.Locked Then e.Cancel = True
        End Sub
    End Class
End Namespace
