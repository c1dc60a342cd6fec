Imports System.Windows
Imports System.Windows.Browser

Partial Public Class App
    Inherits Application

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Application_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
        Me.RootVisual = New Page()
    End Sub

    ''' <summary>
    ''' An exception nobody caught is marked handled, so the player keeps running, and is shown as
    ''' a script error of the host page.
    ''' </summary>
    Private Sub Application_UnhandledException(ByVal sender As Object, ByVal e As ApplicationUnhandledExceptionEventArgs) Handles Me.UnhandledException
        If Not System.Diagnostics.Debugger.IsAttached Then
            e.Handled = True
            Try
                HtmlPage.Window.Eval("throw new Error(""Unhandled Error in Silverlight Application " & e.ExceptionObject.Message.Replace("""", "'").Replace(vbCr, "").Replace(vbLf, " ") & """);")
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
