Namespace My

    ' The application framework's events.
    Partial Friend Class MyApplication

        ' An exception that an event handler lets escape is shown, and the program goes on, as
        ' Windows Forms does by default where no handler is set.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
