Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices
Imports System.Runtime.InteropServices

Partial Module expressionencoder

    ''' <summary>
    ''' Each step sits in its own Try, so a failing step logs its code or is silently skipped, and
    ''' the later steps still run against whatever state it left behind.
    ''' </summary>
    Public Sub ExpressionEnableCaptureDevice()
        Try
            ' Desktop video without the external video window clears the error code, starts the
            ' error timer and moves the main screen to the top-left corner, at 1,1.
            If wavelevel.ProfileFormat = "VDESKTOP" And Not settingsmanagement.SExternalVideoWindow = 1 Then
                ExpressionEncoderError = 0
                Mainscreen.ErrorTimer.Enabled = True
                Mainscreen.Left = 1
                Mainscreen.Top = 1
            End If
        Catch ex As Exception

        End Try
        'CHECKS FOR PROFILE FORMAT AND STATS THE EXPRESSION ENCODER HAS RUN
        Try
            ' On the first call livesrc is Nothing, so nothing is removed here; the desktop source
            ' below is checked with IsActive, which throws on Nothing and the empty Catch swallows it.
            ' A source whose activation failed is removed as well.
            If livesrc IsNot Nothing Then
                encoderjob.RemoveDeviceSource(livesrc)
            End If
        Catch ex2 As Exception

        End Try
        'IF THE DEVICE SOURCE WAS RUNNING THEN STOP IT
        Try
            If videodesktopsrc.IsActive Then
                encoderdesktopjob.RemoveDeviceSource(videodesktopsrc)
            End If
        Catch ex3 As Exception

        End Try
        'IF THE DESKTOP SOURCE IS RUNNING THEN STOP IT
        Try
        Catch ex4 As Exception
            ErrorHandler("EAP07")
        End Try
        Try
            Try
                ' When unlocked, the combo box SelectedIndex is used directly as an index into
                ' FindDevices, so the combo boxes must list devices in the same order. A
                ' SelectedIndex of -1 makes the later AddDeviceSource index throw.
                If settingsmanagement.SLockDeviceDetection = 0 Then
                    RunCodeStats("EEC10")
                    VideoDeviceNumber = 0
                    AudioDeviceNumber = 0
                    ExternalDeviceNumber = 0
                    DesktopDeviceNumber = 0
                    Try
                        VideoDeviceNumber = Mainscreen.cboVideoSource1.SelectedIndex
                        AudioDeviceNumber = Mainscreen.cboAudioSource1.SelectedIndex
                        ExternalDeviceNumber = Mainscreen.cboExternalCaptureDevices.SelectedIndex
                    Catch ex As Exception
                        ErrorHandler("EAPAA")
                    End Try

                End If
            Catch ex As Exception
                ErrorHandler("EABB")
            End Try
            'INCASE USER CHANGED FROM LOCK TO UNLOCK DEVICE DETECTION, LOCK RESETS THE INPUT TO DEFAULT, MUST TAKE THE SELECTEDINDEX TO GET BACK THE USERS DESIRED DEVICE
            Try
                ' When locked, the device numbers are not reset to zero, so a name with no match
                ' in FindDevices keeps the index left by an earlier call. The scan runs once,
                ' until LockDeviceDetectionScanHasRun is cleared again.
                If settingsmanagement.SLockDeviceDetection = 1 And wavelevel.LockDeviceDetectionScanHasRun = 0 Then
                    For i = 0 To EncoderDevices.FindDevices(EncoderDeviceType.Video).Count - 1
                        If EncoderDevices.FindDevices(EncoderDeviceType.Video)(i).Name = Mainscreen.cboVideoSource1.SelectedItem.ToString Then
                            VideoDeviceNumber = i
                        End If
                        If EncoderDevices.FindDevices(EncoderDeviceType.Video)(i).Name = Mainscreen.cboExternalCaptureDevices.SelectedItem.ToString Then
                            ExternalDeviceNumber = i
                        End If
                    Next

                    If settingsmanagement.SLockDeviceDetection = 1 Then
                        For i = 0 To EncoderDevices.FindDevices(EncoderDeviceType.Audio).Count - 1
                            If EncoderDevices.FindDevices(EncoderDeviceType.Audio)(i).Name = Mainscreen.cboAudioSource1.SelectedItem.ToString Then
                                AudioDeviceNumber = i
                            End If
                        Next
                    End If
                    wavelevel.LockDeviceDetectionScanHasRun = 1
                End If
            Catch ex As Exception
                ErrorHandler("EABR")
            End Try
            'CHECKS TO SEE IF THE USER HAS DETECTED DEVICES AND IF THE DEVICE COMBO BOXES WERE BEING UPDATED, IF SO IT IS STILL POSSIBLE FOR THE SELECTED INDEX TO CHANGE LISTINGS IN THE SOURCE BROWSER BOX      
            'PICKS WHICH VIDEO AND AUDIO DEVICE SOURCES NEED TO BE USED DEPENDING ON WHAT THE USER CHOOSES
            Try
                RunCodeStats("EEC20")
                If wavelevel.ProfileFormat = "VIDEO" Then
                    If settingsmanagement.SDisableAudioPreviewing = 0 Then
                        livesrc = encoderjob.AddDeviceSource( _
                             EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber), _
                             EncoderDevices.FindDevices(EncoderDeviceType.Audio)(AudioDeviceNumber))
                    Else
                        ' With audio previewing off, the video device fills the audio argument as
                        ' well, so no device from the audio list is passed.
                        livesrc = encoderjob.AddDeviceSource( _
                             EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber), _
                             EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber))
                    End If

                End If
            Catch ex As Exception
                ErrorHandler("EAPZZ")
            End Try
            'ADDS A VIDEO DEVICE SOURCE WHICH INCLUDES AUDIO
            Try
                If wavelevel.ProfileFormat = "AUDIO" Then
                    RunCodeStats("EEC40")
                    If settingsmanagement.SDisableAudioPreviewing = 0 Then
                        livesrc = encoderjob.AddDeviceSource( _
                            EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber), _
                            EncoderDevices.FindDevices(EncoderDeviceType.Audio)(AudioDeviceNumber))
                    Else
                        livesrc = encoderjob.AddDeviceSource( _
                        EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber), _
                        EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber))
                    End If

                End If
            Catch ex As Exception
                ErrorHandler("EAPA1")
            End Try
            'ADDS A AUDIO DEVICE SOURCE WHICH INCLUDES VIDEO BUT IS NEVER USED
            Try
                If wavelevel.ProfileFormat = "VDESKTOP" Then
                    Try
                        ' The desktop preview is set up before the main source is added, and its
                        ' failures are ignored without a code.
                        ExpressionVideoDesktopDevicePreview()
                    Catch ex As Exception
                    End Try
                    If settingsmanagement.SDisableAudioPreviewing = 0 Then
                        ' Desktop formats take their video device from
                        ' MSScreenCaptureSourceDeviceNumber instead of the video combo box;
                        ' VideoDeviceNumber is only used in the audio slot when audio previewing
                        ' is off.
                        livesrc = encoderjob.AddDeviceSource( _
                        EncoderDevices.FindDevices(EncoderDeviceType.Video)(wavelevel.MSScreenCaptureSourceDeviceNumber), _
                        EncoderDevices.FindDevices(EncoderDeviceType.Audio)(AudioDeviceNumber))
                    Else
                        livesrc = encoderjob.AddDeviceSource( _
                         EncoderDevices.FindDevices(EncoderDeviceType.Video)(wavelevel.MSScreenCaptureSourceDeviceNumber), _
                        EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber))
                    End If

                    Mainscreen.Devices_btn.Enabled = True
                End If
            Catch ex As Exception
                ErrorHandler("EAPA2")
            End Try
            'ADDS A AUDIO DEVICE SOURCE WHICH INCLUDES VIDEO FOR DESKTOP VIDEO PREVIEW
            Try
                If wavelevel.ProfileFormat = "ADESKTOP" Then
                    If settingsmanagement.SDisableAudioPreviewing = 0 Then
                        livesrc = encoderjob.AddDeviceSource( _
                        EncoderDevices.FindDevices(EncoderDeviceType.Video)(wavelevel.MSScreenCaptureSourceDeviceNumber), _
                     EncoderDevices.FindDevices(EncoderDeviceType.Audio)(AudioDeviceNumber))
                    Else
                        livesrc = encoderjob.AddDeviceSource( _
                        EncoderDevices.FindDevices(EncoderDeviceType.Video)(wavelevel.MSScreenCaptureSourceDeviceNumber), _
                      EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber))
                    End If

                    Mainscreen.Devices_btn.Enabled = True

                End If

            Catch ex As Exception
                ErrorHandler("EAAA2")
            End Try
            'ADDS A AUDIO DEVICE SOURCE WHICH INCLUDES VIDEO FOR DESKTOP VIDEO PREVIEW
            Try
                ' Index 0 is taken to be the source just added, which holds only when the job had
                ' no other device sources before it.
                encoderjob.DeviceSources(0).EnableInputAudioLine(settingsmanagement.SAudioInputLine)
            Catch ex As Exception
            End Try
            'Enables audio line
            Try
                Mainscreen.cboAudioInputPins.Items.Clear()
                ' Both branches leave exactly one item in the box, so SelectedIndex 0 is always
                ' valid here.
                If encoderjob.DeviceSources(0).GetAudioLineName(settingsmanagement.SAudioInputLine).ToString = "" Then
                    Mainscreen.cboAudioInputPins.Items.Add("Input Source Not Available")
                    Mainscreen.cboAudioInputPins.SelectedIndex = 0
                Else
                    Mainscreen.cboAudioInputPins.Items.Add(encoderjob.DeviceSources(0).GetAudioLineName(settingsmanagement.SAudioInputLine).ToString)
                    Mainscreen.cboAudioInputPins.SelectedIndex = 0
                End If

            Catch ex As Exception
            End Try
            'LOADS INPUT LINE NAME TO SELECTED INPUT PIN BOX

            Try
                ' Only VIDEO with SStretchVideo = 1 is stretched; every other format, desktop
                ' included, is letterboxed.
                If wavelevel.ProfileFormat = "VIDEO" And settingsmanagement.SStretchVideo = 1 Then
                    encoderjob.DeviceSources(0).ResizeMode = VideoResizeMode.Stretch
                Else
                    encoderjob.DeviceSources(0).ResizeMode = VideoResizeMode.Letterbox
                End If
            Catch ex As Exception
            End Try
            'STRETCHES OR MAINTAINS SOURCE RASTOREZATION BEFORE ACTIVATE DEVICE SOURCE
            Try
                ' For this webcam model, every device source in the job is asked for 1280x720 at
                ' 15 fps. A non-zero custom format below runs later and overrides this.
                If wavelevel.ProfileFormat = "VIDEO" And EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber).Name = "Microsoft LifeCam Cinema" Then
                    For Each src As LiveDeviceSource In encoderjob.DeviceSources
                        src.PickBestVideoFormat(New Size(1280, 720), 15)
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("EAPB2")
            End Try
            'INCASE THE USER MOVES THEIR LIFECAM DEVICE SOURCE TO A NEW CONFIGURATION SPOT
            Try
                If wavelevel.ProfileFormat = "VIDEO" And EncoderDevices.FindDevices(EncoderDeviceType.Video)(VideoDeviceNumber).Name = "Logitech HD Pro Webcam C910" Then
                    For Each src As LiveDeviceSource In encoderjob.DeviceSources
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("EAPB2")
            End Try
            'INCASE THE USER MOVES THEIR C910 DEVICE SOURCE TO A NEW CONFIGURATION SPOT
            Try
                ' SCustomVideoFormat holds "width,height,framerate", for example "1280,720,30" for
                ' 1280x720 at 30 fps. A width of 0 means no custom format. Fewer than three fields
                ' or a non-numeric value throws and is logged as EAPBB.
                CustVidFormat = settingsmanagement.SCustomVideoFormat
                VidFormat = CustVidFormat.Split(",")
                VidFormatWidth = VidFormat(0)
                VidFormatHeight = VidFormat(1)
                VidFormatFrameRate = VidFormat(2)
                If VidFormatWidth <> 0 Then
                    For Each src As LiveDeviceSource In encoderjob.DeviceSources
                        src.PickBestVideoFormat(New Size(VidFormatWidth, VidFormatHeight), VidFormatFrameRate)
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("EAPBB")
            End Try
            'IF THE USER HAS SET A CUSTOM VIDEO FORMAT OPTION TO USE

            Try
            Catch ex As Exception

            End Try
            Try
                If wavelevel.ProfileFormat = "VIDEO" And settingsmanagement.SDeinterlace = 1 Then
                    ' Values 0 to 8 map in order to the modes below; any other value leaves the
                    ' job's deinterlace mode unchanged.
                    Select Case settingsmanagement.SDeinterlaceMode
                        Case 0
                            encoderjob.DeinterlaceMode = DeinterlaceMode.AutoSource
                        Case 1
                            encoderjob.DeinterlaceMode = DeinterlaceMode.Blend
                        Case 2
                            encoderjob.DeinterlaceMode = DeinterlaceMode.Disabled
                        Case 3
                            encoderjob.DeinterlaceMode = DeinterlaceMode.FrameFieldAdaptive
                        Case 4
                            encoderjob.DeinterlaceMode = DeinterlaceMode.FrameOnly
                        Case 5
                            encoderjob.DeinterlaceMode = DeinterlaceMode.HalfHeightBob
                        Case 6
                            encoderjob.DeinterlaceMode = DeinterlaceMode.HalfHeightWeave
                        Case 7
                            encoderjob.DeinterlaceMode = DeinterlaceMode.ProgressiveSegmentedFrame
                        Case 8
                            encoderjob.DeinterlaceMode = DeinterlaceMode.ProgressiveStitchingDVD480
                    End Select
                End If

            Catch ex As Exception
                ErrorHandler("EAPB3")
            End Try
            'DEINTERLACES IF THE USER HAS SELECTED TO DO SO
            Try
                ' VDESKTOP always has deinterlacing off whatever the setting; ADESKTOP keeps the
                ' job's current mode.
                If wavelevel.ProfileFormat = "VDESKTOP" Then
                    encoderjob.DeinterlaceMode = DeinterlaceMode.Disabled
                End If

            Catch ex As Exception

            End Try
            'DEACTIVATES DEINTERLACING IF IN DESKTOP CAPTURE MODE
            Try
                If wavelevel.ProfileFormat = "VIDEO" And settingsmanagement.SEnableVideoInputSwitching = 1 Then
                    encoderjob.DeviceSources(0).EnableInputVideoLine(settingsmanagement.SCustomVideoInput)

                End If

            Catch ex As Exception
            End Try
            'ENABLES VIDEO LINE INCASE THE USER WANTS TO SWITCH PINS
            Try
                ' The flag is reset first so that an activation that succeeded on an earlier call
                ' cannot leave it True; the preview window and the status handler below are gated
                ' on it.
                DeviceSourceActivedOK = False
                ErrorHandler("00") 'END INCASE THE BELOW CODE DOES NOT WORK, SO THE REST OF THE CODE DOES NOT EXECUTE
                encoderjob.ActivateSource(livesrc)
                DeviceSourceActivedOK = True
            Catch ex As Exception
                ErrorHandler("EAP0A")
                DeviceSourceActivedOK = False
            End Try
            'ACTIVATES DEVICE SOURCE
            Try
                ' Only VIDEO gets a preview in Panel_Preview here; desktop formats get theirs from
                ' ExpressionVideoDesktopDevicePreview.
                If wavelevel.ProfileFormat = "VIDEO" And DeviceSourceActivedOK = True Then
                    RunCodeStats("EEC66")
                    livesrc.PreviewWindow = New PreviewWindow(New HandleRef(Mainscreen.Panel_Preview, Mainscreen.Panel_Preview.Handle))
                    livesrc.PreviewWindow.Visible = True
                    RunCodeStats("EEC67")
                End If

            Catch ex As Exception
                ErrorHandler("EAP0B")
            End Try
            'WINDOWHANDLE IS USED TO DISPLAY WHERE THE SOURCE FEED SHOULD BE DISPLAYED
            Try
                If DeviceSourceActivedOK = True Then
                    ' The handler is removed first so that it is subscribed only once.
                    RemoveHandler expressionencoder.encoderjob.Status, AddressOf EncoderJobStatus
                    AddHandler expressionencoder.encoderjob.Status, AddressOf EncoderJobStatus
                End If
            Catch ex As Exception

            End Try
            '       CAPTURES ERRORS DURING THE CONVERSION PROCESS
            Try
                ' Desktop formats set HasRunEncoder to 0 and all other formats set it to 1.
                If wavelevel.ProfileFormat = "VDESKTOP" Or wavelevel.ProfileFormat = "ADESKTOP" Then
                    wavelevel.HasRunEncoder = 0
                Else
                    wavelevel.HasRunEncoder = 1
                End If
            Catch ex As Exception
            End Try
            'ONLY RUNS THE ENCODER ONLY ONCE ... IF IT HAS ALREADY BEEN ACTIVATED AND THEN DE ACTIVATED
        Catch ex As Exception

        End Try
    End Sub



    '====================================================================================
    Public Sub ExpressionDeactivateVideoPreview()
        'THIS IS ONLY USED WHEN SWITCHING FROM SOURCE TO SOURCE TO REMOVE THE CURRENT SOURCE AND LOAD A NEW SOURCE
        Try
            ' Each step has its own Try, so the source is still removed when stopping the encoding
            ' fails.
            encoderjob.StopEncoding()
        Catch ex As Exception
            ErrorHandler("DEAC1")
        End Try
        Try
            encoderjob.RemoveDeviceSource(livesrc)
        Catch ex As Exception
            ErrorHandler("DEAC2")
        End Try
        Try
            ' This checks TempProfileFormat, not ProfileFormat, to decide whether the desktop
            ' source is also removed.
            If wavelevel.TempProfileFormat = "VDESKTOP" Or wavelevel.TempProfileFormat = "ADESKTOP" Then
                RunCodeStats("EST22")
                encoderdesktopjob.RemoveDeviceSource(videodesktopsrc)
            End If
        Catch ex As Exception
            ErrorHandler("DEAC3")
        End Try
    End Sub
    '===========================================================================================


End Module
