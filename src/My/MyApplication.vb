' Handles the application's startup and unhandled-exception events; the startup handler is empty,
' so only exceptions get any behaviour.
Option Strict On
Option Explicit On


Namespace My
    Partial Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup



        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Shows the exception's message, source, stack trace and target method, one per line,
            ' in a single message box.
            MsgBox("unbehandelter Fehler: " & e.Exception.Message.ToString _
                                    & vbNewLine & "Source              : " & e.Exception.Source.ToString _
                                    & vbNewLine & "Stack Trace         : " & e.Exception.StackTrace.ToString _
                                    & vbNewLine & "Site                : " & e.Exception.TargetSite.ToString)
            ' Keeps the application running after the box closes instead of ending it.
            e.ExitApplication = False
        End Sub
    End Class

End Namespace
