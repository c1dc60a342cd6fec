Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.ServiceModel
Imports System.Management.ManagementObjectSearcher
Imports System.Management
Imports System.Windows.Forms.MouseEventArgs
Imports Microsoft.Win32
Imports WMPLib

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    Private Sub Config_btn_Click(sender As System.Object, e As System.EventArgs) Handles Config_btn.Click
        '' The Config Button enables the user to modify properties associated with an external capture device

        '' If the capture source is 'This Computer' then the Properties button cannot be used
        Try
            ' Only this exact name blocks the dialog here. The other handlers test "This Computer"
            ' or an empty name instead.
            If CaptureDevice1 = "Screen Capture Source" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Not Possible. A screen capture source has not been selected. ", 0, 1)
                ' FormResponse was set to 9999 just before the box opened, so the loop waits for
                ' the box to write 1 or 0 rather than ending on an earlier answer. Update and
                ' Sleep(1) keep the form painted while it waits.
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        '' If an external capturing device is not activated, then the Properties button cannot be used
        Try
            If ExternalCaptureDeviceisActivated = 0 Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Cannot display properties for a device that is not activated.", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception
           
        End Try

        Try
            DisaplyExternalCapturePropertiesDialog()
        Catch ex As Exception
            ErrorHandler("ESPP1")
        End Try
        
    End Sub

    Private Sub TopCorner_btn_Click(sender As System.Object, e As System.EventArgs) Handles TopCorner_btn.Click

        '' This will bring the Form to the top left corner of the screen (1,1)
        Try

        Catch ex As Exception

        End Try

        Try
            ' The form is placed at (1,1) rather than (0,0).
            Me.Left = 1
            Me.Top = 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TrackBar2_MouseEnter(sender As Object, e As EventArgs)
        Try
            ' MouseIsWithinVolumeSlide is 1 while the pointer is over the volume slider and 0
            ' after it leaves.
            MouseIsWithinVolumeSlide = 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrackBar2_MouseHover(sender As Object, e As EventArgs)
        Try
            MouseIsWithinVolumeSlide = 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrackBar2_MouseLeave(sender As Object, e As EventArgs)
        Try
            MouseIsWithinVolumeSlide = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrackBar2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
           
        End If
    End Sub

    Private Sub PreviewLive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewLive.Click

        '' Preview the live webcast when the LiveWebcast variable is set to 1
        Try
            If LiveWebcast = 1 Then

                Try
                    PreviewPictureBox.Image = Nothing
                    PreviewPictureBox.BackgroundImage = My.Resources.slidepreview
                Catch ex As Exception
                End Try

                Try
                    PreviewLabel.Text = "Previewing Live File"
                    
                    If LiveWebcast = 1 Then
                        Player.settings.mute = True
                    Else
                        Player.settings.mute = False
                    End If
                    PreviewingLive = 1
                    ' invokeURLs lets URL script commands in the stream open pages while it plays.
                    Player.settings.invokeURLs = True

                Catch ex As Exception
                End Try

                Try
                    If SLockStreamPrefix = 1 Then
                        Player.URL = SStreamPrefix
                    Else

                        Player.URL = SStreamPrefix & PushMountPointFirst
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ErrorHandler("LPEV1")
        End Try

        '' When running as a server without a live webcast, preview the locally served stream within the application
        Try
            If RunAsServerDynamic = 1 And LiveWebcast = 0 Then
                Player.settings.mute = True
                Player.settings.invokeURLs = True
                Player.URL = "mms://localhost:" & SStreamPort
            End If

        Catch ex As Exception

        End Try
       

    End Sub

    Private Sub Button2_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Player.settings.mute = True
            ' URL commands embedded in the stream are ignored during this preview.
            Player.settings.invokeURLs = False
        Catch ex As Exception

        End Try

        Try
            Player.URL = temppreviewlink
        Catch ex As Exception
            ErrorHandler("PRLL1")
        End Try

       
    End Sub

    Private Sub ExpandBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ExpandOut()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ContractBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ContractIn()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PowerPointFirstSlide_btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PowerPointFirstSlide_btn.MouseEnter
        Try
            Status_txt.Text = "Advance to the First Slide"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPointFirstSlide_btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PowerPointFirstSlide_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPoint_LastSlide_btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PowerPoint_LastSlide_btn.MouseEnter
        Try
            Status_txt.Text = "Advance to the Last Slide"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPoint_LastSlide_btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PowerPoint_LastSlide_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPoint_PrevSlide_btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PowerPoint_PrevSlide_btn.MouseEnter
        Try
            Status_txt.Text = "Display the Previous Slide"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPoint_PrevSlide_btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PowerPoint_PrevSlide_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPoint_NextSlide_btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PowerPoint_NextSlide_btn.MouseEnter
        Try
            Status_txt.Text = "Advance to the Next Slide"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PowerPoint_NextSlide_btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PowerPoint_NextSlide_btn.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_SendImage_btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Browser_SendImage_btn.MouseEnter
        Try
            Status_txt.Text = "Capture the Web Page"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_SendImage_btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Browser_SendImage_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_Home_btn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Browser_Home_btn.MouseEnter
        Try
            Status_txt.Text = "Home Page"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_Home_btn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Browser_Home_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StopPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' An empty URL stops whatever the preview player is playing.
            Player.URL = ""
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SendImageSlide()

        '***'' If the user clicks 'Send Image', then a bitmap from the selected browse image will be obtained and sent to the output window of the encoder

        Try
            ' Nothing is sent unless Isrecording is exactly 1.
            If Isrecording <> 1 Then
                Status_txt.ForeColor = Color.Black
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        '' Do not continue if no image has been selected
        Try
            ' The send goes ahead if either a file is selected in the list or a custom slide is
            ' loaded.
            If ImageBrowser_File1.SelectedIndex < 0 And CustomSlideLoaded = 0 Then
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "No Image Selected"
                Exit Sub
            End If
        Catch ex As Exception


        End Try

        Try
            ' For a string, VB treats Nothing and "" as equal, so an empty path is also rejected
            ' here.
            If BrowsePicLocation = Nothing Then
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "Incompatible Image"
                Exit Sub
            End If
        Catch ex As Exception


        End Try

        Try


            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Sending Image"

        Catch ex As Exception

        End Try

        Try
            ' CaptureBitmap takes no arguments, so the source is passed through CaptureMode, which
            ' must be set first.
            CaptureMode = "ImageCapture"
            CaptureBitmap()
        Catch ex As Exception

        End Try






    End Sub

    Private Sub ChatSendImage_btn_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ChatSendImage_btn.MouseUp
        '' Send Image button
        Try
            ' The mode has to be set before CaptureBitmap runs so the chat browser is captured and
            ' not the previous source.
            CaptureMode = "ChatBrowser"
            CaptureBitmap()
        Catch ex As Exception
            ErrorHandler("SCHT1")
        End Try
    End Sub
    Public Sub PreparetoSendPowerPointSlide()

        '' Check to see whether PowerPoint will be automatically captured or whether the user will be
        ''using the hotkeys to send the slide into the encoding stream based on the autosendslide checkbox's value

        Try
            ' With autocapture checked, the slide is sent for any Isrecording value except 0.
            If Isrecording = 0 And PPTAutocapture.CheckState = CheckState.Checked Then Exit Sub
        Catch ex As Exception
        End Try

        '' If the user is using the hotkeys and not the autosend feature to capture the slides (since the PowerPointPoller is not active), 
        '' then abort this procedure
        Try
            ' With autocapture unchecked, the slide is sent only when Isrecording is exactly 1. An
            ' indeterminate checkbox matches neither guard.
            If Isrecording <> 1 And PPTAutocapture.CheckState = CheckState.Unchecked Then Exit Sub
        Catch ex As Exception
        End Try

        Try
            SendPowerPointSlide()

        Catch ex As Exception
            ErrorHandler("PSSL1")
        End Try
    End Sub

    Private Sub VerfiySCaudiomixer_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '' Command below allows the user to adjust the volume of the selected external device.
        ''If do not select 0, the user might get confused thinking that they will be able to 
        ''mute their recording from their live webcast

        Try
            ' Str puts a leading space before a non-negative number, so a device index of 2 gives
            ' "sndvol32 /r/d 2".
            Shell("sndvol32 /r/d" & Str(CorrectAudioDevice), AppWinStyle.MaximizedFocus)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button3_Click_2(sender As System.Object, e As System.EventArgs)

        Try
            ' Automatic capture is turned off before the checks, so it stays off even when a check
            ' ends the handler early.
            ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
            ExternalTimer_timer.Enabled = False
        Catch ex As Exception

        End Try

        '' If the source is the screen capture source, then this button does nothing
        Try
            ' Both "This Computer" and an empty name count as having no external source.
            If CaptureDevice1 = "This Computer" Or CaptureDevice1 = "" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Not Possible. A Screen Capture Source has not been Selected. ", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        '' If an external capture device is not activated, then the Restart device button will be disabled
        Try
            If ExternalCaptureDeviceisActivated = 0 Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Cannot Refresh an External Device that is not activated.", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Devices_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Devices_btn.Click
        Try
            ' A TopMost form stays above other windows, so it is cleared first to let the
            ' properties window show over it.
            TopMost = False
            DisplayVideoProperties()

        Catch ex As Exception
            ErrorHandler("VED1")
        End Try

    End Sub

  
    Private Sub DesktopFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesktopFolder.Click
        '' Change default folder to the desktop folder 
        Try
            ' The directory and file lists are pointed at the same folder so the file list matches
            ' the directory shown.
            ImageBrowser_Dir1.Path = My.Computer.FileSystem.SpecialDirectories.Desktop
            ImageBrowser_File1.Path = My.Computer.FileSystem.SpecialDirectories.Desktop
        Catch ex As Exception

        End Try


    End Sub

    Private Sub MyDocuments_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyDocuments_btn.Click
        '' Change default folder to my documents folder
        Try
            ImageBrowser_Dir1.Path = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ImageBrowser_File1.Path = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
        End Try

    End Sub

    Private Sub LiveWebcastNo_rb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveWebcastNo_rb.Click

        '' Do not allow the user to start streaming until the mouse message is closed - because of the font size
        ''the text appears to be spanning over the edge of the screen; force the user to click the OK button
        '' for the text to appear
        Try
            StartStreaming.Enabled = False
            ' StartStreaming stays disabled for the whole wait and is enabled again only in the
            ' block below.
            FormResponse = -9999
            OpenMessageBox("Mainscreen", "", "Live webcasting disabled (local sessions only). Local recordings can be uploaded in the Viewer Tab. ", 0, 1)
            ' Only a response of 1 ends this wait. The -9999 set above keeps an earlier 0 or 1
            ' from ending it at once.
            Do Until FormResponse = 1


                Me.Update()

                Sleep(1)
            Loop

        Catch ex As Exception
            ErrorHandler("LWN1")
        End Try


        '' Change the user feedback to indicate that the application is ready to encode, but not to webcast
        Try
            StartStreaming.Enabled = True
            StreamingStatus.Text = "Ready to Record"
            ' Record-only mode always uses Pull, whatever the saved transport setting is.
            PushPull = "Pull"

            ' LiveWebcast = 0 stops PreviewLive from opening the remote stream.
            LiveWebcast = 0
            TransportIdentifier.Text = PushPull
            TransportIdentifierRight_label.Text = PushPull
            ConnectStatus.Text = "Record Mode"
        Catch ex As Exception

        End Try
       


    End Sub

    Private Sub LiveWebcastYes_rb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveWebcastYes_rb.Click

        '' Disable the button to allow the text feedback to appear before the user clicks 'Start Streaming'
        Try
            StartStreaming.Enabled = False
            FormResponse = -9999
            OpenMessageBox("Mainscreen", "", "Live webcasting enabled. Your session will be webcast and recorded locally. ", 0, 1)
            Do Until FormResponse = 1
                Me.Update()

                Sleep(1)
            Loop
        Catch ex As Exception
            
        End Try

      
        '' Change the webcast status to show that a webcast has been enabled
        Try
            StartStreaming.Enabled = True
            StreamingStatus.Text = "Ready to Record/Webcast"
            ' Webcast mode takes its transport from the saved SPushPull setting, and both labels
            ' show that value.
            PushPull = SPushPull
            TransportIdentifier.Text = PushPull
            TransportIdentifierRight_label.Text = PushPull
            ConnectStatus.Text = "Record+Webcast"
            ' PreviewLive checks this flag before it opens the remote stream.
            LiveWebcast = 1
        Catch ex As Exception
            ErrorHandler("LWY1")
        End Try

    End Sub

    Private Sub ActivateExternalDevice_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateExternalDevice_btn.Click

        '' The list box is disabled until the user clicks on the 'Activate Device' button
        Try
            ' The list becomes usable only once a device has been activated.
            ExternalCaptureDeviceList.Enabled = True
        Catch ex As Exception

        End Try

        '' Ensure the selected items are assigned to variables
        Try
            CaptureDevice1 = ExternalCaptureDeviceList.SelectedItem
        Catch ex As Exception


        End Try

        Try
            VideoDevice1 = cboVideoSource1.SelectedItem
        Catch ex As Exception


        End Try


        '' ProfileFormats: For AUDIO (track external audio played by Windows Media Player), VIDEO (track an external video or 
        ''image from an external source), ADESKTOP and VDESKTOP (track audio or video from the desktop instead of an external device)
        '' The ProfileFormat is taken from the words found in the selected target audience profile and is used to apply
        ''a profile within the expression encoder.
        RunCodeStats("SP1")
        Try
            ' The checks run in turn, so if the item holds more than one keyword the last match
            ' wins. If none matches, or nothing is selected, ProfileFormat keeps its earlier
            ' value.
            If TargetAudienceDropList.SelectedItem.ToString.Contains("AUDIO") Then ProfileFormat = "AUDIO"
            If TargetAudienceDropList.SelectedItem.ToString.Contains("VIDEO") Then ProfileFormat = "VIDEO"
            If TargetAudienceDropList.SelectedItem.ToString.Contains("ADESKTOP") Then ProfileFormat = "ADESKTOP"
            If TargetAudienceDropList.SelectedItem.ToString.Contains("VDESKTOP") Then ProfileFormat = "VDESKTOP"
        Catch ex As Exception

        End Try


        '' If the Video source LABEL and the capture Device are listed as the same value - then the user desires
        '' to record live audio (not the computers). When recording live audio from an external device, it is assumed that the
        ''user intends for the live audio to be recorded. If audio is captured from a webcam or SD card and not the audio source label, then
        '' use the code below to mute live audio when the webcast takes place  since the LABEL displayed by
        ''the Expression  source reader indicates that sound level will be greater
        '' ProfileFormat:  1) AUDIO 2) VIDEO 3) ADESKTOP, 4) VDESKTOP
        '' Capturing video from the user's machine and capturing screen captures are not compatible formats
        ''if the audio is from the user's machine. Re-capturing  the user should be forced to change the 
        ''video capture source if both of these objects are the same.
        RunCodeStats("SP2")
        Try
            ' A device that is both the capture source and the video source is allowed only with
            ' the AUDIO profile.
            If CaptureDevice1 = VideoDevice1 AndAlso ProfileFormat <> "AUDIO" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "You cannot use the the same device for external capturing and as a video source.", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        RunCodeStats("SP4")
        Try
            ' With the check above, any shared device outside the AUDIO profile has already been
            ' rejected before this point.
            If CaptureDevice1 = VideoDevice1 AndAlso (ProfileFormat <> "VDESKTOP" And ProfileFormat <> "AUDIO") Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "You cannot use the the same device for external capturing and as a video source.", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        '' If the source is the screen capture source, then this button does nothing
        RunCodeStats("SP5")
        Try
            If CaptureDevice1 = "This Computer" Or CaptureDevice1 = "" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "A Screen Capture Source has not been Selected. ", 0, 1)
                Do Until FormResponse = 1 Or FormResponse = 0
                    Me.Update()
                    Sleep(1)
                Loop
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        '' If user selects another external capture device, then turn off the autexternal capture checkbox
        ''and disable the external timer

        RunCodeStats("SP6")
        Try
            ' Switching devices always leaves automatic external capture off, and the user must
            ' turn it on again.
            ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
            ExternalTimer_timer.Enabled = False
        Catch ex As Exception
        End Try

        Try
            ExpressionEnableExternalDevicePreview()


        Catch ex As Exception
            ExternalDeviceSourceActivedOK = False

        End Try

        ' The preview routine reports its own errors and returns; a source that did not activate
        ' leaves the device inactive and the Activate button enabled.
        If Not ExternalDeviceSourceActivedOK Then
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "The external device could not be activated.", 0, 1)
            Do Until FormResponse = 1 Or FormResponse = 0
                Me.Update()
                Sleep(1)
            Loop
            Exit Sub
        End If

        Try
            ' The flag is set only once the preview has been enabled. Config_btn and the restart
            ' button check this flag.
            ExternalCaptureDeviceisActivated = 1

        Catch ex As Exception
        End Try


        RunCodeStats("SP7")
        Try
            ' Activate is disabled and the close, snapshot, capture and properties buttons are
            ' enabled, so only one device is active at a time.
            ActivateExternalDevice_btn.Enabled = False
            CloseExternalDevice_btn.Enabled = True
            btnsnapshot.Enabled = True
            CapExternal_btn.Enabled = True
            Config_btn.Enabled = True
        Catch ex As Exception

        End Try
    End Sub


    

End Class
