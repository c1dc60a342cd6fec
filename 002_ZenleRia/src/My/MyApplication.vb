' Hooks the application's unhandled-exception and shutdown events with handlers that take no
' action.
Namespace My

    Partial Friend Class MyApplication

        Public Sub OnUnhandledException() Handles Me.UnhandledException
        End Sub

        Public Sub OnShutdown() Handles Me.Shutdown
        End Sub

    End Class

End Namespace
