Namespace My
    Partial Friend Class MyApplication
        ' Under Mono a mouse message can still reach a form that has just been closed (Form_login
        ' after a good login, a screen closed from the menu); that message is dropped instead of
        ' ending the program.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            e.ExitApplication = Not TypeOf e.Exception Is ObjectDisposedException
        End Sub
    End Class
End Namespace
