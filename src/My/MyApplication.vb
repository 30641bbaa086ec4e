' Shows any exception the application leaves unhandled in a critical message box, with its sender,
' message and stack trace.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MsgBox("Fehler in " & sender.ToString & ": " & e.Exception.Message & vbCrLf & e.Exception.StackTrace, MsgBoxStyle.Critical, Baustein.header)
        End Sub

    End Class

End Namespace
