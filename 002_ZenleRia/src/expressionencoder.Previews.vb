' Sets up, tears down and configures live capture previews and publishing with the Expression
' Encoder Live library, working on module-level jobs and sources shared with the rest of the
' module. The desktop path resolves a video device index, adds it to encoderdesktopjob, applies
' format, input-line, resize and deinterlace settings, then activates it and attaches a preview
' window. The external path rebuilds encoderexternaljob on each enable, and the two deactivate
' routines stop and release that job. The remaining routines react to encoder status events,
' pre-connect a push publishing point, open device property dialogs on a separate thread, and
' derive ProfileFormat, FileType and the preset from the chosen audience profile. Nearly every
' step sits in its own Try, so a failing step is reported through ErrorHandler, or ignored, and
' the steps after it still run.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder
Partial Module expressionencoder

    Public Sub ExpressionVideoDesktopDevicePreview()

        Try
            '***********************************************************
            'Start: Get chosen video device from Listing
            '***********************************************************
            Try
                ' With detection unlocked the device index is the combo box position. It is
                ' assumed to line up with the order that FindDevices returns. An index of -1,
                ' meaning nothing is selected, makes the AddDeviceSource line below throw into the
                ' outer empty Catch, so no preview is made.
                If SLockDeviceDetection = 0 Then
                    VideoDeviceNumber = 0
                    VideoDeviceNumber = My.Forms.Mainscreen.cboVideoSource1.SelectedIndex
                End If
            Catch ex As Exception
                ErrorHandler("EDP08")
            End Try
            'End: Get chosen video device from Listing
            '***********************************************************
        Catch ex As Exception
            ErrorHandler("EDP07")
        End Try

        Try
            '***********************************************************
            'Get chosen video device from Locked Listing
            '***********************************************************

            If SLockDeviceDetection = 1 Then
                Try
                    ' With detection locked the device is matched by name against the selected
                    ' item text. If several devices share that name the last one wins. If none
                    ' match, VideoDeviceNumber keeps whatever value it already had.
                    For i = 0 To EncoderDevices.FindDevices(EncoderDeviceType.Video).Count - 1
                        If EncoderDevices.FindDevices(EncoderDeviceType.Video)(i).Name = My.Forms.Mainscreen.cboVideoSource1.SelectedItem.ToString Then
                            VideoDeviceNumber = i
                        End If
                    Next i

                Catch ex As Exception

                End Try
            End If
            '***********************************************************
        Catch ex As Exception
        End Try

        'Obtain Video Source and Add to Encoder Entity

        Try
            ' DeviceSources(0) in the steps below stands for this source only while
            ' encoderdesktopjob holds no earlier source. Otherwise those settings land on the
            ' first source that was added.
            videodesktopsrc = encoderdesktopjob.AddDeviceSource(EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber), Nothing)

            Try
                If ProfileFormat = "VDESKTOP" Then

                    ' The audio input line is only switched for the VDESKTOP profile.
                    encoderdesktopjob.DeviceSources(0).EnableInputAudioLine(SAudioInputLine)
                End If
            Catch ex As Exception

            End Try

            Try
                ' VB And evaluates both sides, so FindDevices runs even when the profile is not
                ' VDESKTOP. Only the device whose name equals this exact string gets
                ' PickBestVideoFormat with the 1280x720 size and the value 15.
                If ProfileFormat = "VDESKTOP" And EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber).Name = "Microsoft LifeCam Cinema" Then
                    For Each videosource In encoderdesktopjob.DeviceSources

                        videosource.PickBestVideoFormat(New System.Drawing.Size(1280, 720), 15)
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("EDP10")
            End Try

            Try
                ' Custom video input switching is applied only when SEnableVideoInputSwitching is
                ' exactly 1.
                If SEnableVideoInputSwitching = 1 Then

                    encoderdesktopjob.DeviceSources(0).EnableInputVideoLine(SCustomVideoInput)
                End If
            Catch ex As Exception
                ErrorHandler("EDP11")
            End Try

            Try
                ' Stretch needs both the VIDEO profile and SStretchVideo = 1. Every other
                ' combination, VDESKTOP included, falls to Letterbox.
                If ProfileFormat = "VIDEO" And SStretchVideo = 1 Then
                    CType(encoderdesktopjob.DeviceSources(0), Live.LiveSource).ResizeMode = VideoResizeMode.Stretch ' Stretches video to frame
                Else
                    CType(encoderdesktopjob.DeviceSources(0), Live.LiveSource).ResizeMode = VideoResizeMode.Letterbox ' Ensures video is not distorted
                End If
            Catch ex As Exception
                ErrorHandler("EDP12")
            End Try

            Try
                If SDeinterlace = 1 Then
                    ' Values 0 to 8 map to a deinterlace mode. Any other value leaves the job's
                    ' DeinterlaceMode as it was, and nothing is set at all unless SDeinterlace is
                    ' 1.
                    Select Case SDeinterlaceMode
                        Case 0
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.FieldBlend
                        Case 1
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.FieldResizeHeight
                        Case 2
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.Off
                        Case 3
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.RowDoubler
                        Case 4
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.RowDoublerLinearInterpolation
                        Case 5
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.RowDropper
                        Case 6
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.LumaEdgeDetect
                        Case 7
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.LumaOnly
                        Case 8
                            encoderdesktopjob.DeinterlaceMode = DeinterlaceMode.SmoothAndAwayFromBob
                    End Select
                End If
            Catch ex As Exception
                ErrorHandler("EDP9A")
            End Try

            Try
                ' The source is activated before its preview window is assigned. If activation
                ' throws, the window is not attached and the error goes to EDP10.
                encoderdesktopjob.ActivateSource(videodesktopsrc)
                'Video Window preference

                If SExternalVideoWindow <> 1 Then
                    ' Send preview to on screen viewer
                    videodesktopsrc.PreviewWindow = New PreviewWindow(New HandleRef(My.Forms.Mainscreen.Panel_Preview, My.Forms.Mainscreen.Panel_Preview.Handle))
                Else
                    ' The external capture form is shown before its frame handle is wrapped, so
                    ' the preview appears in a visible window.
                    My.Forms.vidcap.Show()
                    ' Send preview to on external window
                    videodesktopsrc.PreviewWindow = New PreviewWindow(New HandleRef(My.Forms.vidcap.vidcapFrame, My.Forms.vidcap.vidcapFrame.Handle))
                End If
                encoderdesktopjob.DeviceSources(0).PreviewWindow.Visible = True

            Catch ex As Exception
                ErrorHandler("EDP10")
            End Try

            ' Activate Preview on Selected Window

            Try
                ' A second activation of the same source, reported under its own error code EDP20.
                encoderdesktopjob.ActivateSource(videodesktopsrc)
            Catch ex As Exception
                ErrorHandler("EDP20")
            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds a fresh LiveJob for the external capture device and attaches a preview to the main
    ''' screen's pcbFrame, but only when activation succeeded.
    ''' </summary>
    Public Sub ExpressionEnableExternalDevicePreview()

        'Creates Connection to Device Attached to System

        Try
            ' Any previous external job is disposed before the field is replaced, so repeated
            ' enables do not keep old jobs and their devices open.
            If encoderexternaljob IsNot Nothing Then encoderexternaljob.Dispose()
        Catch ex As Exception
        End Try

        encoderexternaljob = New LiveJob

        Try

            '***********************************************************
            'Start: Get chosen video device from Listing
            '***********************************************************
            ExternalDeviceNumber = 0
            Try
                ' Unlike the desktop path, the list position is always read first. Locked
                ' detection below can then override it by name.
                ExternalDeviceNumber = My.Forms.Mainscreen.ExternalCaptureDeviceList.SelectedIndex
            Catch ex As Exception
                ErrorHandler("EXP08")
            End Try

            'End: Get chosen video device from Listing
            '***********************************************************
        Catch ex As Exception
            ErrorHandler("EAP07")
        End Try

        Try
            '***********************************************************
            'Get chosen video device from Locked Listing
            '***********************************************************

            If SLockDeviceDetection = 1 Then
                ' Same last-match-wins name lookup as the desktop path. A missing SelectedItem
                ' throws here and is silently ignored, leaving the list position in place.
                For i = 0 To EncoderDevices.FindDevices(EncoderDeviceType.Video).Count - 1
                    If EncoderDevices.FindDevices(EncoderDeviceType.Video)(i).Name = My.Forms.Mainscreen.ExternalCaptureDeviceList.SelectedItem.ToString Then
                        ExternalDeviceNumber = i
                    End If
                Next i
            End If
            '***********************************************************
        Catch ex As Exception
        End Try

        Try
            'Receive Video Input and Add to Encoder

            Try
                ' A failure here is swallowed, and liveexternalsrc keeps its earlier value,
                ' possibly Nothing. ActivateSource below then fails and reports EXP00.
                liveexternalsrc = encoderexternaljob.AddDeviceSource(EncoderDevices.FindDevices(EncoderDeviceType.Video)(ExternalDeviceNumber), Nothing)
            Catch ex As Exception
            End Try

            'Activates Device Attached to System

            Try
                ' The flag is cleared first, so it is True only when ActivateSource returned
                ' without throwing. The preview step further down depends on it.
                ExternalDeviceSourceActivedOK = False
                encoderexternaljob.ActivateSource(liveexternalsrc)
                ExternalDeviceSourceActivedOK = True
            Catch ex As Exception

                'Error Occurs from problems with audio device drivers. Large ambiguity.
                ' It follows that video source may be in error as well.

                ErrorHandler("EXP00")
                ExternalDeviceSourceActivedOK = False
            End Try

            Try
                ' The job is new on every call, so each job gets exactly one Status handler.
                AddHandler encoderexternaljob.Status, AddressOf ExternalEncoderError
            Catch ex As Exception
            End Try

            Try
                If ExternalDeviceSourceActivedOK Then
                    ' Without a successful activation no preview window is created or shown.
                    liveexternalsrc.PreviewWindow = New PreviewWindow(New HandleRef(My.Forms.Mainscreen.pcbFrame, My.Forms.Mainscreen.pcbFrame.Handle))

                    encoderexternaljob.DeviceSources(0).PreviewWindow.Visible = True
                End If

            Catch ex As Exception
                ErrorHandler("EXP01")
            End Try

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Fully releases the external capture: hide preview, stop encoding, detach preview, remove
    ''' source, dispose device, dispose job, and clear both fields. Each step has its own Try, so a
    ''' failure does not stop the later steps. Afterwards encoderexternaljob is Nothing, so the
    ''' other external routines fall into their Catch blocks until
    ''' ExpressionEnableExternalDevicePreview runs again.
    ''' </summary>
    Public Sub ForceDeactivateExternalDevicePreview()

        Try
            encoderexternaljob.DeviceSources(0).PreviewWindow.Visible = False
        Catch ex As Exception
            ErrorHandler("PAN01")
        End Try

        Try
            ' StopEncoding is called repeatedly until the job no longer reports capturing. There
            ' is no retry limit.
            Do While encoderexternaljob.IsCapturing
                encoderexternaljob.StopEncoding()
            Loop
        Catch ex As Exception
            ErrorHandler("PAN01")
        End Try

        Try
            encoderexternaljob.DeviceSources(0).PreviewWindow = Nothing
        Catch ex As Exception
            ErrorHandler("PAN01")
        End Try

        Try
            encoderexternaljob.RemoveDeviceSource(liveexternalsrc)

        Catch ex As Exception
            ErrorHandler("PAN05")
        End Try

        Try

            ' The video device is disposed through the source before the source reference is
            ' dropped.
            liveexternalsrc.VideoDevice.Dispose()

        Catch ex As Exception
            ErrorHandler("PAN08")
        End Try

        Try

            liveexternalsrc = Nothing

        Catch ex As Exception
            ErrorHandler("PAN10")
        End Try


        Try
            encoderexternaljob.Dispose()
        Catch ex As Exception
            ErrorHandler("PAN30")
        End Try

        Try
            encoderexternaljob = Nothing
        Catch ex As Exception
            ErrorHandler("PAN30")
        End Try

        Try

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' A lighter stop than ForceDeactivateExternalDevicePreview: the job object is kept and only
    ''' the source is removed. The next enable call disposes and rebuilds the job.
    ''' </summary>
    Public Sub DeactivateExternalDevicePreview()

        Try

            encoderexternaljob.StopEncoding()

        Catch ex As Exception
            ErrorHandler("EXPS01")
        End Try

        Try
            ' The remove is skipped when the job holds no sources, for example after an earlier
            ' deactivate already removed it.
            If encoderexternaljob.DeviceSources.Count >= 1 Then
                encoderexternaljob.RemoveDeviceSource(liveexternalsrc)
            End If
        Catch ex As Exception
            ErrorHandler("EXPS02")
        End Try

    End Sub

    Public Sub DisaplyExternalCapturePropertiesDialog()

        Try
            ' The dialog opens only when the device reports that it supports it. Any failure,
            ' including liveexternalsrc being Nothing, is ignored without a report.
            If liveexternalsrc.IsDialogSupported(ConfigurationDialog.VideoDeviceConfigurationDialog) Then
                RunCodeStats("ESC10")

                liveexternalsrc.ShowConfigurationDialog(ConfigurationDialog.VideoDeviceConfigurationDialog, DialogPreview)

            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub ExternalEncoderError(ByVal sender As Object, ByVal e As EncodeStatusEventArgs)

    End Sub

    Public Sub RemoveEncoderStatus()

        Try

        Catch ex As Exception

        End Try

    End Sub

    Public Sub EncoderJobStatus(ByVal sender As Object, ByVal e As EncodeStatusEventArgs)

        Try

            'ConnectionRestoredThenRecording - 10
            'ConnectionSevered - 3

            If e.Status = EncodeStatus.ConnectionRestoredThenRecording Then
                ' Both connection-loss statuses set the same flag and recording state and differ
                ' only in error code. Here the error flag is raised before ErrorHandler runs,
                ' while for ConnectionSevered ErrorHandler runs first.
                ExpressionEncoderError = 1
                ErrorHandler("ENCER")
                Isrecording = 0
            ElseIf e.Status = EncodeStatus.ConnectionSevered Then
                ErrorHandler("CRIT2")
                ExpressionEncoderError = 1
                Isrecording = 0
            ElseIf e.Status = EncodeStatus.Running Then

            ElseIf e.Status = EncodeStatus.Stopped Then

                ' Check direct output status.
            ElseIf e.Status = EncodeStatus.DirectOutputPaused Then

            ElseIf e.Status = EncodeStatus.DirectOutputStarted Then

            ElseIf e.Status = EncodeStatus.DirectOutputStopped Then

                ' Check push publishing status.
            ElseIf e.Status = EncodeStatus.PushBroadcastPublishingPaused Then

            ElseIf e.Status = EncodeStatus.PushBroadcastPublishingResumed Then

            ElseIf e.Status = EncodeStatus.PushBroadcastPublishingStarted Then
                ' Only the start of push publishing is timestamped. All other listed statuses have
                ' no handling.
                Encoderjopstarttime = TimeOfDay()

            End If
        Catch ex As Exception
            ErrorHandler("EST1")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the push publishing URL and password, sets the output publishing point and
    ''' pre-connects encoderjob. Any failure that reaches the outer Catch shows a firewall alert and
    ''' blocks until the user answers.
    ''' </summary>
    Public Sub ExpressionConnectToPublishingPoint()

        Try
            RunCodeStats("PUSH1")
            My.Forms.Mainscreen.StreamingStatus.ForeColor = Color.Black
            My.Forms.Mainscreen.StreamingStatus.Text = "Configuring Live (Push) Session..."

            RunCodeStats("ESS50")

            UrlforPush = "http://" & PushServerName & "/" & My.Forms.Mainscreen.UserName_tbox.Text

            ' Stores Credentials so the encoder can connect to the publishing point

            Dim PasswordCheck As String = SWMSPassword ' This pulls the password from settings management module
            ' A new SecureString is built on each call, one character at a time from the stored
            ' password. An empty password yields an empty SecureString.
            SWMSSecurePassword = New System.Security.SecureString
            Try
                RunCodeStats("ESS53")
                For Each ch As Char In PasswordCheck.ToCharArray()
                    SWMSSecurePassword.AppendChar(ch)
                Next
            Catch ex As Exception
                ErrorHandler("EXST51")
            End Try

            Dim PasswordPointer As IntPtr

            Try
                ' The BSTR copy is released in Finally whether or not the URI steps below succeed.
                PasswordPointer = System.Runtime.InteropServices.Marshal.SecureStringToBSTR(SWMSSecurePassword) ' This will start the process
                RunCodeStats("ESS60")

                PushPublink = New System.Uri(UrlforPush)
                PushPubOutputFormat.PublishingPoint = PushPublink
            Catch ex As Exception
                ErrorHandler("EXT52")
            Finally
                ' ZeroFreeBSTR clears the unmanaged copy before freeing it. The IntPtr.Zero check
                ' covers the case where SecureStringToBSTR threw before assigning.
                If PasswordPointer <> IntPtr.Zero Then System.Runtime.InteropServices.Marshal.ZeroFreeBSTR(PasswordPointer)
            End Try

            ' Pre-connect failures are passed on to the firewall message below; the other inner
            ' Try blocks report their own errors.
            Try
                ' Precconnect Publishing point

                encoderjob.PreConnectPublishingPoint()
            Catch ex As Exception
                Throw
            End Try

        Catch ex As Exception
            ' FormResponse is set to a value that is neither 0 nor 1 so the wait loop below cannot
            ' end until the message box's answer sets it.
            FormResponse = 9999
            Dim Message1 As String = "Alert! Unable to connect to server publishing point. Please check for firewall restrictions."
            OpenMessageBox("Mainscreen", "", Message1, 0, 1)
            ' The loop keeps repainting the main screen and sleeps for 1 between checks, so the
            ' caller blocks here until the user answers.
            While Not (FormResponse = 1 Or FormResponse = 0)
                My.Forms.Mainscreen.Update()
                Sleep(1)
                ' Loop until user has pressed Yes or No
            End While
        End Try

    End Sub

    ''' <summary>
    ''' Both property routines run their dialog on a new thread stored in the shared renderthread
    ''' field, which is overwritten on each call.
    ''' </summary>
    Public Sub DisplayVideoProperties()

        Try

            RunCodeStats("EDP10")
            renderthread = New Thread(New ThreadStart(AddressOf DisplayVideoDevicePropertiesPanel))
            ' A foreground thread keeps the process alive while the dialog is still open.
            renderthread.IsBackground = False
            renderthread.Priority = ThreadPriority.Lowest
            renderthread.Start()

        Catch ex As Exception
            ErrorHandler("EVP1")
        End Try

    End Sub

    Public Sub DisplayVideoPinProperties()

        Try

            RunCodeStats("EDV10")

            renderthread = New Thread(New ThreadStart(AddressOf DisplayVideoDevicePinPropertiesPanel))
            renderthread.IsBackground = False
            renderthread.Priority = ThreadPriority.Lowest
            renderthread.Start()

        Catch ex As Exception
            ErrorHandler("EDV1")
        End Try

    End Sub

    Public Sub DisplayVideoDevicePinPropertiesPanel()
        'Disaply Device Properties Panel

        Try

            RunCodeStats("PDR10")
            ' Both property dialogs act on livesrc, not on the sources created by this module's
            ' preview routines, and open only when the device supports them.
            If livesrc.IsDialogSupported(ConfigurationDialog.VideoCapturePinDialog) Then

                livesrc.ShowConfigurationDialog(ConfigurationDialog.VideoCapturePinDialog, DialogPreview)

            End If

        Catch ex As Exception
            ErrorHandler("PDVP1")
        End Try

    End Sub

    Public Sub DisplayVideoDevicePropertiesPanel()
        'Disaply Device Properties Panel
        Try
            RunCodeStats("EDR10")
            If livesrc.IsDialogSupported(ConfigurationDialog.VideoDeviceConfigurationDialog) Then

                livesrc.ShowConfigurationDialog(ConfigurationDialog.VideoDeviceConfigurationDialog, DialogPreview)

            End If

        Catch ex As Exception
            ErrorHandler("EDVP1")
        End Try


    End Sub

    ''' <summary>
    ''' ProfileFormat and FileType both come from the selected audience profile.
    ''' </summary>
    Public Sub ExpressionIdentifyProfileFormat()

        ' Begins Responsive process to selected audience profiles.
        ' Priamary purpose is to identify if LIVE audio profile is selected so GUI can respond appropriately.

        Try
            RunCodeStats("ELP10")
            ' The checks run in order and a later match overwrites an earlier one. For example, an
            ' item containing both "AUDIO" and "VDESKTOP" ends as VDESKTOP. If nothing matches,
            ' ProfileFormat keeps its previous value.
            If My.Forms.Mainscreen.TargetAudienceDropList.SelectedItem.ToString.Contains("AUDIO") Then
                ProfileFormat = "AUDIO"
            End If

            If My.Forms.Mainscreen.TargetAudienceDropList.SelectedItem.ToString.Contains("VIDEO") Then
                ProfileFormat = "VIDEO"
            End If

            If My.Forms.Mainscreen.TargetAudienceDropList.SelectedItem.ToString.Contains("ADESKTOP") Then
                ProfileFormat = "ADESKTOP"
            End If

            If My.Forms.Mainscreen.TargetAudienceDropList.SelectedItem.ToString.Contains("VDESKTOP") Then
                ProfileFormat = "VDESKTOP"
            End If

            'Establish Profile Format

            Try

                ' Column 2 of WMEProfileArray at the selected row gives the file type. Any
                ' failure, such as an index of -1, falls back to "WMV".
                FileType = WMEProfileArray.GetValue(My.Forms.Mainscreen.TargetAudienceDropList.SelectedIndex, 2).ToString
            Catch ex As Exception
                FileType = "WMV"
            End Try

            ' Ensure video canon case maintains external window if no braodcast has been initiated
            Try

                ' VB And evaluates every part, so My.Forms.vidcap is read even when the profile is
                ' not VDESKTOP. The external window closes only for VDESKTOP with external preview
                ' turned off.
                If ProfileFormat = "VDESKTOP" And SExternalVideoWindow = 0 And My.Forms.vidcap.Visible = True Then
                    My.Forms.vidcap.Close()

                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ErrorHandler("EPF08")
        End Try

    End Sub

    Public Sub ExpressionLoadPreset()

        Try

        Catch ex As Exception
            ErrorHandler("EDLP3")

        End Try

        ' The preset file name is the exact text of the selected audience item, looked up under
        ' AppPathy plus "encoderprofiles\". For example, an item "X.xml" loads AppPathy &
        ' "encoderprofiles\X.xml", so AppPathy must end with a path separator.
        Try

            RunCodeStats("ELP20")
            ' Apply selected preset

            EncoderPreset = Preset.FromFile(AppPathy & "encoderprofiles\" & My.Forms.Mainscreen.TargetAudienceDropList.SelectedItem.ToString)
            encoderjob.ApplyPreset(EncoderPreset)

        Catch ex As Exception
            ErrorHandler("EDLP5")
            ' Error in Applying Preset resulting to no settings being made.
        End Try

        Try

            RunCodeStats("ELP30")
            ' This runs in its own Try, so the audio output is unmuted and gain is reset to 1.0
            ' even when loading or applying the preset failed.
            encoderjob.MuteAudioOutput = False
            encoderjob.AudioGainLevel = 1.0

        Catch ex As Exception
            ErrorHandler("EDLP8")
        End Try
    End Sub


End Module
