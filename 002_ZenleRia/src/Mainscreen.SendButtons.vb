' Click and timer handlers on the main form turn button presses into capture, slide-send,
' captioning, podcast-conversion, folder-viewing and USB-copy actions. Most handlers first test
' the shared Isrecording flag and leave early unless recording is active, then set shared fields
' such as CaptureMode, PermitExternalCapture or PodcastFormat before calling a worker such as
' CaptureBitmap or PrepareFileConversion. When a precondition fails, the handler sets FormResponse
' to a sentinel, opens a message box through OpenMessageBox, and keeps the form repainting in a
' Me.Update/Sleep(1) loop until FormResponse changes to an accepted value. Almost every step has
' its own Try block, so a failing step is either ignored or reported with a short code through
' ErrorHandler, and the handler goes on to the next step.
Imports System.Threading
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Profiles
Imports System.Drawing
Imports WaveExCtrl.Net
Imports System.ServiceModel
Imports gTrackBar
Imports edtftpnetEx
Imports Microsoft.mshtml
Imports System.Text.RegularExpressions
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression
Imports System

Partial Public Class Mainscreen
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub ScreenCapture_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScreenCapture_btn.Click
        Try
            ' Only a value of 0 stops here; any non-zero Isrecording lets the screen capture go
            ' ahead, whereas the other capture handlers require exactly 1.
            If Isrecording = 0 Then Return
        Catch ex As Exception
        End Try
        Try
        Catch ex As Exception
        End Try
        Try
            ' CaptureMode is shared state set before CaptureBitmap runs; the external and browser
            ' handlers call the same CaptureBitmap after setting "External" or "Webbrowser".
            CaptureMode = "Screen"
            StreamingStatus.ForeColor = System.Drawing.Color.Black
            StreamingStatus.Text = "Capturing Screen"
            ' The button is disabled here and nothing in this handler enables it again.
            ScreenCapture_btn.Enabled = False
        Catch ex As Exception
            ErrorHandler("CAPSC1")
        End Try
        Try
        Catch ex As Exception
        End Try
        Try
            ' If CaptureBitmap throws, "CAPSC2" is reported and the refresh and layout steps below
            ' still run.
            CaptureBitmap()
        Catch ex As Exception
            ErrorHandler("CAPSC2")
        End Try
        Try
            frmSS.Refresh()
        Catch ex As Exception
        End Try
        Try
            Me.ResumeLayout()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PowerPoint_SendSlide_btn_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles PowerPoint_SendSlide_btn.Click
        Try
            If Isrecording = 0 Then Return
        Catch ex As Exception
        End Try
        Try
            ' Both gates must pass: Isrecording must be non-zero and PowerPointAppLoaded exactly
            ' 1, otherwise the click does nothing.
            If PowerPointAppLoaded <> 1 Then Return
        Catch ex As Exception
        End Try
        Try
            PreparetoSendPowerPointSlide()
        Catch ex As Exception
            ErrorHandler("SPS1")
        End Try
    End Sub
    Private Sub btnsnapshot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsnapshot.Click
        Try
            ' The device name is read fresh from the list on each click; with no selection CType
            ' yields Nothing, and in VB Nothing = "" is True, so the check below treats that as
            ' "not selected".
            CaptureDevice1 = CType(ExternalCaptureDeviceList.SelectedItem, String)
        Catch ex As Exception
        End Try

        Try
            If Isrecording <> 1 Then Return
        Catch ex As Exception
        End Try

        Try
            If CaptureDevice1 = "This Computer" Or CaptureDevice1 = "" Then
                ' 9999 matches neither exit value of the wait loop, so the loop runs until the
                ' message box sets FormResponse to 1 or 0; Me.Update keeps the form painted while
                ' it waits.
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Not Possible. A Screen Capture Source has not been Selected. ", MessageBoxButtons.OK, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Return
            End If
        Catch ex As Exception
        End Try

        Try
            ' Reuse of the video device is refused only for the VIDEO and VDESKTOP profiles; with
            ' any other profile the same device is accepted.
            If CaptureDevice1 = VideoDevice1 And (ProfileFormat = "VIDEO" Or ProfileFormat = "VDESKTOP") Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "You cannot use the the same device for external capturing and as a video source.", MessageBoxButtons.OK, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Return
            End If
        Catch ex As Exception
        End Try

        Try
            If ExternalCaptureDeviceisActivated = 0 Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "External Device is Not Activated.", MessageBoxButtons.OK, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Return
            End If
        Catch ex As Exception
        End Try

        Try
            Status_txt.Text = ""
        Catch ex As Exception
        End Try
        Try
            Status_txt.ForeColor = System.Drawing.Color.Black
            Status_txt.Text = "Sending Image"
        Catch ex As Exception
            ErrorHandler("ECAP3")
        End Try
        Try
            ' Both flags are set to 1 before the capture and this handler never resets them.
            ExternalManualCapture = 1
            PermitExternalCapture = 1
            Try
                CaptureMode = "External"
                CaptureBitmap()
                ' After a successful capture the handler exits; a capture failure is reported as
                ' "ECAP4" by the inner Catch, so "ECAP5" is reached only if setting the flags
                ' themselves throws.
                Exit Sub
            Catch ex As Exception
                ErrorHandler("ECAP4")
            End Try
        Catch ex As Exception
            ErrorHandler("ECAP5")
        End Try
    End Sub

    ''' <summary>
    ''' This handler is bound to MouseClick, so activating the button from the keyboard does not
    ''' send the image.
    ''' </summary>
    Private Sub Browser_SendImage_btn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Browser_SendImage_btn.MouseClick
        Try
            If Isrecording = 1 Then
                CaptureMode = "Webbrowser"
                ' The address typed in the URL box is copied to URLPageAddress before
                ' CaptureBitmap is called.
                URLPageAddress = Browser_URLBox.Text
                CaptureBitmap()
            End If
        Catch ex As Exception
            ErrorHandler("BSEN1")
        End Try
    End Sub
    Private Sub CapExternal_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CapExternal_btn.Click

        ' The recording check is done twice; this unguarded one leaves the handler before any Try
        ' block is entered.
        If Isrecording <> 1 Then Exit Sub
        Try
            If Isrecording <> 1 Then Return
        Catch ex As Exception
        End Try

        Try
            ' This handler does not read the device list; it tests whatever value CaptureDevice1
            ' already holds.
            If CaptureDevice1 = "This Computer" Or CaptureDevice1 = "" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Not Possible. A Screen Capture Source has not been Selected. ", MessageBoxButtons.OK, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Return
            End If
        Catch ex As Exception
        End Try

        Try
            ' This check blocks reuse of the video device for every profile except AUDIO.
            ' The snapshot button blocks it only for VIDEO and VDESKTOP.
            If CaptureDevice1 = VideoDevice1 And ProfileFormat <> "AUDIO" Then
                ' This inner test repeats the outer condition, so it is always true when reached.
                If CaptureDevice1 = VideoDevice1 Then
                    FormResponse = 9999
                    OpenMessageBox("Mainscreen", "", "You cannot use the the same device for external capturing and as a video source.", MessageBoxButtons.OK, 1)
                    Do Until FormResponse = 1 Or FormResponse = 0
                        Me.Update()
                        Sleep(1)
                    Loop
                    Return
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            If ExternalCaptureDeviceisActivated = 0 Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "External Device is Not Activated.", MessageBoxButtons.OK, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Return
            End If
        Catch ex As Exception
        End Try


        Try
            Status_txt.Text = ""
        Catch ex As Exception
        End Try
        Try
            Status_txt.ForeColor = System.Drawing.Color.Black
            Status_txt.Text = "Sending Image"
        Catch ex As Exception
            ErrorHandler("ECAP3")
        End Try

        Try
            ' A form narrower than 1016 pixels is widened with ExpandOut and repainted before the
            ' tab switch; for example a width of 800 triggers it and 1016 does not.
            If Me.Width < 1016 Then
                ExpandOut()
                Me.Update()
            End If
        Catch ex As Exception
        End Try

        Try
            ExternalManualCapture = 1
            PermitExternalCapture = 1
            Try
                ' The tab is selected by name; if that fails the error is ignored and the capture
                ' still runs.
                Mainscreen_tabcontrol.SelectTab("ExternalCaptureTab")
                Me.Update()
            Catch ex As Exception
            End Try
            Try
                CaptureMode = "External"
                CaptureBitmap()
                Exit Sub
            Catch ex As Exception
                ErrorHandler("ECAP4")
            End Try
        Catch ex As Exception
            ErrorHandler("ECAP5")
        End Try
    End Sub
    Private Sub ImageBrowser_SendFile_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImageBrowser_SendFile_btn.Click
        Try
            If Isrecording <> 1 Then Return
        Catch ex As Exception
        End Try

        Try
            ' Focus goes back to the file list afterwards, whether or not the send succeeded.
            SendImageSlide()
        Catch ex As Exception
            ErrorHandler("SSLI1")
        End Try
        Try
            ImageBrowser_File1.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ImageBack_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImageBack_btn.Click
        Try
            Try
                ImageBrowser_File1.Focus()
            Catch ex As Exception
            End Try
            ' With no selection (-1) nothing changes; index 0 stays at 0; index 3 moves to 2.
            If ImageBrowser_File1.SelectedIndex <> -1 Then
                If ImageBrowser_File1.SelectedIndex > 0 Then
                    ImageBrowser_File1.SelectedIndex = ImageBrowser_File1.SelectedIndex - 1
                Else
                    ImageBrowser_File1.SelectedIndex = 0
                End If
            End If
            Try
                ImageBrowser_File1.Focus()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ImageFwd_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImageFwd_btn.Click
        Try
            Try
                ImageBrowser_File1.Focus()
            Catch ex As Exception
            End Try
            ' With 5 items, a selection of -1 moves to 0 because 0 < 5, while index 4 stays put
            ' because 5 < 5 is false.
            If ImageBrowser_File1.SelectedIndex + 1 < ImageBrowser_File1.Items.Count Then ImageBrowser_File1.SelectedIndex = ImageBrowser_File1.SelectedIndex + 1
            Try
                ImageBrowser_File1.Focus()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SendCaption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendCaption.Click
        Try
            ' Only an exactly empty box is rejected; text made only of spaces is still sent.
            If CaptionerTextBox.Text = "" Then Return
        Catch ex As Exception
        End Try
        Try
            If Isrecording = 1 Then
                Try
                    Status_txt.ForeColor = System.Drawing.Color.Black
                    Status_txt.Text = "Captioning Sent"

                    ' IsCaptioning is set before InsertCaption runs, and the status timer is
                    ' enabled after it; if InsertCaption throws, the timer stays off, but the
                    ' status already reads "Captioning Sent" and IsCaptioning stays 1.
                    IsCaptioning = 1
                    InsertCaption()
                    CaptionStatusTImer.Enabled = True
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CreateLocalPodcast_btn_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CreateLocalPodcast_btn.Click
        Try
            ' The conversion uses whatever PodcastFormat is currently set, because this button
            ' does not set one.
            PrepareFileConversion()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With no Handles clause, this handler runs only if it is attached with AddHandler; it fixes
    ''' the format to MP3 before the conversion starts.
    ''' </summary>
    Private Sub createmp3_btn_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PodcastFormat = "MP3"
        Catch ex As Exception
        End Try

        Try
            PrepareFileConversion()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub createFlash_btn_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PodcastFormat = "FLV"
        Catch ex As Exception
        End Try

        Try
            PrepareFileConversion()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RegistrationTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RegistrationTimer.Tick
        Try
            ' The counter goes up on every tick: the first tick brings it to 1 and does nothing,
            ' the second brings it to 2 and stops the stream, and every later tick calls
            ' StopStream again because the counter is not reset here.
            RegistrationTimerActive = RegistrationTimerActive + 1
            If RegistrationTimerActive > 1 Then
                StopStreaming.Enabled = False
                StopStream()
            End If
        Catch ex As Exception
            ErrorHandler("REGT1")
        End Try
    End Sub
    Private Sub Mainscreen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated

    End Sub
    Private Sub OpenLastCaptureFolder_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenLastCaptureFolder_btn.Click
        Try


        Catch ex As Exception
        End Try
        Try
        Catch ex As Exception
        End Try
        Try
        Catch ex As Exception
        End Try
        Try

            ' The folder path is wrapped in quotes so that a path containing spaces reaches
            ' explorer.exe as one argument.
            Shell(System.Environment.GetEnvironmentVariable("SystemRoot") & "\explorer.exe """ & PreviewDirListBox1.Path & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PenMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles pptPenMode.CheckedChanged
    End Sub
    Private Sub PowerPointAppLaunch()
        Try
            ' PowerPoint is started with a hidden window and the process is kept in myProcess; if
            ' the start throws, SPreloadPowerPoint is set to 0.
            Dim pInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo("powerpnt.exe")
            pInfo.WindowStyle = ProcessWindowStyle.Hidden
            myProcess = Process.Start(pInfo)
            pInfo = Nothing
        Catch ex As Exception
            SPreloadPowerPoint = 0
        End Try
    End Sub
    Private Sub ViewBrowser_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewBrowser_btn.Click
        Try
            ' The preview page is expected inside the folder currently selected in the directory
            ' list.
            PreviewUri = PreviewDirListBox1.Path & "\" & "silverlight.html"
            StartBrowser(PreviewUri)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowseFolder_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseFolder_btn.Click
        Try
            Shell(System.Environment.GetEnvironmentVariable("SystemRoot") & "\explorer.exe """ & PreviewDirListBox1.Path & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub GTrackBar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GTrackBar1.MouseUp
        If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
            Try
            Catch ex As Exception
                If OSVersion <= 5 Then ErrorHandler("TBAR1")
            End Try
        End If
    End Sub
    Private Sub ShowAudioMixer_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowAudioMixer_btn.Click
        If OSVersion <= 5 Then
            ' Str puts a leading space before non-negative numbers, so a device number of 2 gives
            ' the command "sndvol32 /r/d 2"; later OS versions open the recording tab of the sound
            ' control panel instead.
            Shell("sndvol32 /r/d" & Str(CorrectAudioDevice), AppWinStyle.NormalNoFocus)
        Else
            Shell("rundll32.exe Shell32.dll,Control_RunDLL mmsys.cpl,,recording", AppWinStyle.NormalFocus)
        End If
    End Sub
    Private Sub ExternalAutoCapture_slider_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ExternalAutoCapture_slider.ValueChanged
        Try
            ' The slider is in seconds and the timer in milliseconds, so a value of 5 gives 5000;
            ' a value of 0 makes the Interval setter throw, the exception is ignored, and the old
            ' interval is kept.
            Me.ExternalTimer_timer.Interval = Me.ExternalAutoCapture_slider.Value * 1000
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CopyWebcastToUSB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyWebcastToUSB.Click
        Try
            CopyWebcastToUSB.Enabled = False
        Catch ex As Exception
        End Try

        Try
            ' A folder counts as a session only if it contains stream_001.wmv; otherwise the user
            ' is told and the button is enabled again.
            If System.IO.File.Exists(PreviewDirListBox1.Path & "\stream_001.wmv") = False Then
                ' This wait loop ends only when FormResponse becomes 1, unlike the capture
                ' handlers, which also accept 0.
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "This folder does not contain a ZenleRia session.", MessageBoxButtons.OK, 1)
                Do Until FormResponse = 1
                    Me.Update()
                    Sleep(1)
                Loop
                CopyWebcastToUSB.Enabled = True
                Return
            End If
        Catch ex As Exception
        End Try

        Try
            ' DriveListBox.Drive returns text such as "e: [LABEL]". The first two characters give
            ' "e:", and adding a backslash gives the root "e:\" (a root "/" gives "\").
            TempUSBPath = Mid(CopytoUsbDriveListBox.Drive, 1, 2).TrimEnd("/"c) & "\"
            ' The whole session folder is copied to the drive root under the session folder's name,
            ' overwriting existing files. Any failure goes to the Catch, which shows the failure
            ' message and re-enables the button.
            My.Computer.FileSystem.CopyDirectory(PreviewDirListBox1.Path, TempUSBPath & My.Computer.FileSystem.GetName(PreviewDirListBox1.Path), True)
            ' The button is enabled again only after the success message has been acknowledged.
            FormResponse = -9999
            OpenMessageBox("Mainscreen", "", "The session has been copied to the external drive.", MessageBoxButtons.OK, 1)
            Do Until FormResponse = 1
                Me.Update()
                Sleep(1)
            Loop
            CopyWebcastToUSB.Enabled = True

        Catch ex As Exception
            ' On failure the user is first told, the button is enabled again, and only then is
            ' "USB1" passed to ErrorHandler.
            FormResponse = -9999
            OpenMessageBox("Mainscreen", "", "Unable to copy the session to the external drive.", MessageBoxButtons.OK, 1)
            Do Until FormResponse = 1
                Me.Update()
                Sleep(1)
            Loop
            CopyWebcastToUSB.Enabled = True
            ErrorHandler("USB1")
        End Try
    End Sub
    Private Sub RefreshExternalDrive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshExternalDrive.Click
        Try
            ' Refreshing the drive list picks up drives plugged in since the form was loaded.
            CopytoUsbDriveListBox.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub LiveWebcastYes_rb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LiveWebcastYes_rb.CheckedChanged
    End Sub
    Private Sub EncoderRunstateTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
#End Region
End Class
