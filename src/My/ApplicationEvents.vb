Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Shows every exception nobody caught in the Unhandled_error dialog; the program goes on.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim ErrorDialog As New Unhandled_error
            ErrorDialog.Message = e.Exception.Message
            ErrorDialog.ExceptionText = e.Exception.ToString
            ErrorDialog.ShowDialog()
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
