Imports System.IO
Imports System
Imports System.Runtime.InteropServices
Imports System.Runtime.ExceptionServices
Imports System.Drawing.Bitmap
Imports System.Drawing
Imports SpectrumView.Net
Imports System.Threading
Imports Microsoft.Win32
Imports System.Text
Imports System.Linq
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.ScreenCapture
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Profiles
Imports System.Net.Sockets
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class Mainscreen
   Inherits System.Windows.Forms.Form

    Public WithEvents PowerPointMain_btn As System.Windows.Forms.Button
    Public WithEvents ChatURL_textbox As System.Windows.Forms.TextBox

    Public WithEvents HTML As HtmlDocument
    Public WithEvents Expand As System.Windows.Forms.Button
    Public WithEvents Shrink As System.Windows.Forms.Button
    Public WithEvents WaveExControl3 As TAPIEx.WaveExNet.WaveExControl

#Region "Events at Startup"

    Private Sub ClearCaption_Click() Handles ClearCaption.Click
        Try
            ' Temp is cleared first and then copied to the box, so the box and Temp hold the same
            ' value.
            wavelevel.Temp = ""
            CaptionerTextBox.text = wavelevel.Temp
        Catch ex As Exception
            errorhandling.ErrorHandler("CC1")
        End Try
    End Sub

    Private Sub ExitButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitButton.Click
        'These result in continued processing after the form "has closed"
        Try
            ' FormResponse is reset first so that a 1 left over from an earlier message box cannot
            ' skip the wait. The loop body always leaves the handler, so the rest of shutdown runs
            ' only if FormResponse is already 1 when checked. Nothing else in shutdown has run yet
            ' at this point.
            If (IsPreparingPodcast = True) Then
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "Please wait until the podcast is generated before exiting ZenleRia Studio .", 0, 1)
                Do Until (FormResponse = 1)
                    Me.Update()
                    Sleep(1)
                    Exit Sub
                Loop
            End If
        Catch ex As Exception
        End Try

        Try
            ' The encoder status is removed before the gain is saved and before the job is
            ' disposed further down.
            If (encoderjob IsNot Nothing) Then 'Close video encoder if it is active
                RemoveEncoderStatus()
            End If
        Catch ex As Exception
        End Try

        Try
            My.Settings.sMixerLevel = GTrackBar1.Value 'Save the set gain level
            My.Settings.Save()
        Catch ex As Exception
        End Try

        Try
            If (WaveExControl2 IsNot Nothing AndAlso WaveExControl2.IsRecording = True) Then
                WaveExControl2.RecordStop()
            End If
            WaveExControl2 = New TAPIEx.WaveExNet.WaveExControl 'Shut down the Microphone gain control
        Catch ex As Exception
        End Try

        Try
            'close encoder
            If (encoderjob IsNot Nothing) Then
                ' The video preview is turned off only when the encoder has run with a video
                ' profile, and it must be turned off before the job is disposed.
                If (HasRunEncoder = 1 And ProfileFormat = "VIDEO") Then
                    ExpressionDeactivateVideoPreview()
                End If
                encoderjob.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try
        Catch ex As Exception
        End Try

        Try
            ' A log file is written only when the counter is above 1, so a run with one entry or
            ' none leaves no file.
            If ErrorLogIncrementer > 1 Then
                Try
                    tempdate2 = Today & "-" & TimeOfDay
                    ' Slashes from the date and colons from the time are not allowed in Windows
                    ' file names, so both become dashes.
                    tempdate3 = Replace(tempdate2, ":", "-")
                    tempdate3 = Replace(tempdate3, "/", "-")
                    LogFileLocation = ZenleRiaSettingsPath & "errorlogs\" & tempdate3 & ".txt"
                    ' False overwrites any file at this path, so two exits in the same second
                    ' share one file. The errorlogs folder is made at start; any failure here is
                    ' swallowed and the log is lost.
                    Dim writer As New StreamWriter(LogFileLocation, False)
                    ' i is a Short field shared with other loops, so ErrorLogIncrementer must stay
                    ' within Short range. Entries 0 through ErrorLogIncrementer - 1 are written,
                    ' one per line.
                    For i = 0 To ErrorLogIncrementer - 1 : writer.WriteLine(ErrorLogArray.ElementAt(i).ToString) : Next
                    writer.Close() : writer = Nothing
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try

        Try
            Try

            Catch ex As Exception
            End Try

            Try
                If (PreparePendingRedirector IsNot Nothing) Then
                    PreparePendingRedirector = Nothing
                End If
            Catch ex As Exception
            End Try
            Try
                If (PrepareRedirector IsNot Nothing) Then
                    PrepareRedirector = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (CreateServerAccount IsNot Nothing) Then
                    CreateServerAccount = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (UploadBitmapStream IsNot Nothing) Then
                    UploadBitmapStream = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (TestServerAccount IsNot Nothing) Then
                    TestServerAccount = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (PreWebcastPrepare IsNot Nothing) Then
                    PreWebcastPrepare = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (PreWebcastPrepare2 IsNot Nothing) Then
                    PreWebcastPrepare2 = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (UploadPostFiles IsNot Nothing) Then
                    UploadPostFiles = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (ManualUpload IsNot Nothing) Then
                    ManualUpload = Nothing
                End If
            Catch ex As Exception
            End Try

            Try
                If (ConnectionAvailable IsNot Nothing) Then
                    ConnectionAvailable = Nothing
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            errorhandling.ErrorHandler("EXT12")
        End Try

        Try
            Try
            Catch ex As Exception
                errorhandling.ErrorHandler("EXT14")
            End Try

            Try
                If (WaveExControl2.IsRecording = True) Then
                    WaveExControl2.RecordStop()
                End If

            Catch ex As Exception
                errorhandling.ErrorHandler("EXT00")
            End Try

            Try

            Catch ex As Exception
                errorhandling.ErrorHandler("EXT02")
            End Try

            Try
                'Close PowerPoint if it is open
                local = System.Diagnostics.Process.GetProcesses
                'loop through the processes until we fine "POWERPNT" and if it is open, close the process
                For i = 0 To local.Length - 1
                    ' UCase makes the name match ignore case. ProcessName has no ".exe" suffix.
                    ' Every running PowerPoint is ended, not only one this tool opened.
                    If (UCase(local(i).ProcessName) = UCase("POWERPNT")) Then
                        local(i).Kill()
                    End If
                Next
            Catch ex As Exception
                errorhandling.ErrorHandler("EXT03")
            End Try


            Try
                'Close ffmpeg if it exists
                local = System.Diagnostics.Process.GetProcesses
                'loop through the processes until we fine "ffmpeg"
                For i = 0 To local.Length - 1
                    If (UCase(local(i).ProcessName) = UCase("ffmpeg")) Then
                        local(i).Kill()
                    End If
                Next
            Catch ex As Exception
                errorhandling.ErrorHandler("EXT04")
            End Try

            Try
                'Close qt-faststart if it exists
                local = System.Diagnostics.Process.GetProcesses
                'loop through the processes until we fine "qt-faststart"
                For i = 0 To local.Length - 1
                    If (UCase(local(i).ProcessName) = UCase("qt-faststart")) Then
                        local(i).Kill()
                    End If
                Next
            Catch ex As Exception
                ' This uses the same code as the ffmpeg step, so log entries for the two cannot be
                ' told apart.
                errorhandling.ErrorHandler("EXT04")
            End Try

            Try
                g1.Dispose()
            Catch ex As Exception
            End Try


            Try
                'kill all encoder processes
                encoderjob = Nothing
                encoderdesktopjob = Nothing
                encoderexternaljob = Nothing
            Catch ex As Exception
            End Try

            Try
                'Shut down the application. This will kill all child processes
                Application.Exit()
                'If I don't kill the parent process then there can be orphaned processes
            Catch ex As Exception
                errorhandling.ErrorHandler("EXT22")
            End Try

        Catch ex As Exception
            ' If anything outside the inner Try blocks fails, the application still exits.
            Application.Exit()
        End Try

    End Sub


#End Region

#Region "ChatBrowser Events"

    ''' <summary>
    ''' With this attribute the Catch can also receive corrupted-state exceptions such as access
    ''' violations from the browser control. Under .NET 4 those would otherwise bypass the Catch and
    ''' end the process.
    ''' </summary>
    <HandleProcessCorruptedStateExceptions()> _
    Private Sub ChatBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        Try
            ' Each loaded document has its own window, so the error handler is attached again
            ' after every load.
            AddHandler DirectCast(sender, WebBrowser).Document.Window.Error, AddressOf ChatBrowserScriptError
        Catch ex As Exception
        End Try
    End Sub


#End Region

#Region "WebBrowser Events"

    <HandleProcessCorruptedStateExceptions()> _
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        Try
            AddHandler DirectCast(sender, WebBrowser).Document.Window.Error, AddressOf WebBrowser1ScriptError
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WebBrowser1Navagated(ByVal eventSender As System.Object, ByVal e As System.EventArgs)
    End Sub


    <HandleProcessCorruptedStateExceptions()> _
    Private Sub ChatBrowserScriptError(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementErrorEventArgs)
        'This event is handeled for the browser error script event
        'Due to the difficulty of parsing through different lines of VbScript
        'in the case of these video sites, this issue of viewing a screen full of errors will be delt with within the code from now on.
        'Do all you can to parse the HTML or other operations instead of using a javascript
        Try
            ' Marking the error handled stops the browser from showing its script error dialog.
            e.Handled = True
        Catch ex As Exception
        End Try
    End Sub

    <HandleProcessCorruptedStateExceptions()> _
     Private Sub WebBrowser1ScriptError(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementErrorEventArgs)
        Try
            ' Marking the error handled stops the browser from showing its script error dialog.
            e.Handled = True
        Catch ex As Exception
        End Try
    End Sub

    <HandleProcessCorruptedStateExceptions()> _
    Public Sub WebBrowser1NewWindow(ByVal eventSender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region "Media Player Events"

    <HandleProcessCorruptedStateExceptions()> _
       Public Sub MediaPlayerError(ByVal eventSender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Stopping playback and clearing the URL leaves the player with no media loaded after
            ' an error.
            Player.URL = Nothing
            Player.Ctlcontrols.stop()
        Catch ex As Exception
        End Try
    End Sub

    <HandleProcessCorruptedStateExceptions()> _
    Public Sub MediaError(ByVal eventSender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_MediaErrorEvent)
        Try
            ' The stop comes before the URL is cleared; MediaPlayerError does the same two steps
            ' in the other order.
            Player.Ctlcontrols.stop()
            Player.URL = Nothing
        Catch ex As Exception

        End Try


    End Sub

    <HandleProcessCorruptedStateExceptions()> _
 Private Sub Player_OpenStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_OpenStateChangeEvent) Handles Player.OpenStateChange
    End Sub


#End Region

End Class
