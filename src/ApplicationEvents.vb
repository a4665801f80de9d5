Namespace My

    Partial Friend Class MyApplication

        ' Under Mono a form whose Load sets MdiParent keeps its first window after Close, and that window's
        ' paint and mouse messages then reach the disposed form. They are dropped here; any other fault still
        ' ends the program as before.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If TypeOf e.Exception Is ObjectDisposedException Then e.ExitApplication = False
        End Sub

    End Class

End Namespace
